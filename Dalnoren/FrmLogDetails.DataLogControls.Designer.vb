Namespace Dalnoren
Partial Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents txtCConn As System.Windows.Forms.TextBox
    Friend WithEvents txtCustc As System.Windows.Forms.TextBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblSub As System.Windows.Forms.Label
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents chkGeneral As System.Windows.Forms.CheckBox
    Friend WithEvents chkYr As System.Windows.Forms.CheckBox
    Friend WithEvents chkEngS As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubModel As System.Windows.Forms.CheckBox
    Friend WithEvents chkModel As System.Windows.Forms.CheckBox
    Friend WithEvents chkMake As System.Windows.Forms.CheckBox
    Friend WithEvents txtDataLog As System.Windows.Forms.TextBox
    Friend WithEvents grdPref As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents VRMGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtYr As System.Windows.Forms.TextBox
    Friend WithEvents txtEDYR As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lblcharLeft As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblOpcode As System.Windows.Forms.Label
    Friend WithEvents lblYrOLD As System.Windows.Forms.Label
    Friend WithEvents lblSModel As System.Windows.Forms.Label
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents lblMake As System.Windows.Forms.Label
    Friend WithEvents lblVrm As System.Windows.Forms.Label
    Friend WithEvents lblSecCode As System.Windows.Forms.Label
    Friend WithEvents lblCustId As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblEngS As System.Windows.Forms.Label
    Friend WithEvents frmVrm As System.Windows.Forms.Panel
    Friend WithEvents chkVRM15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVRM0 As System.Windows.Forms.CheckBox
    Friend WithEvents txtVrmcom As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
End Namespace
