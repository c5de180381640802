Namespace Dalnoren
    Partial Class FrmSecUpdate
        Inherits C1.Win.C1Ribbon.C1RibbonForm

        Friend WithEvents fraPword As System.Windows.Forms.Panel
        Friend WithEvents cmdOk As System.Windows.Forms.Button
        Friend WithEvents cmdCancel As System.Windows.Forms.Button
        Friend WithEvents txtPword As System.Windows.Forms.TextBox
        Friend WithEvents Label12 As System.Windows.Forms.Label
        Friend WithEvents frmDQ As System.Windows.Forms.GroupBox
        Friend WithEvents cmdCopy As System.Windows.Forms.Button
        Friend WithEvents txtID As System.Windows.Forms.TextBox
        Friend WithEvents Option2 As System.Windows.Forms.RadioButton
        Friend WithEvents Option1 As System.Windows.Forms.RadioButton
        Friend WithEvents Text2 As System.Windows.Forms.TextBox
        Friend WithEvents Text1 As System.Windows.Forms.TextBox
        Friend WithEvents lblVeh As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents fraSuppRep As System.Windows.Forms.GroupBox
        Friend WithEvents lstNewVeh As System.Windows.Forms.ListBox
        Friend WithEvents lstDelPrt As System.Windows.Forms.ListBox
        Friend WithEvents lstNewPrt As System.Windows.Forms.ListBox
        Friend WithEvents lblNewVeh As System.Windows.Forms.Label
        Friend WithEvents lblDelPrt As System.Windows.Forms.Label
        Friend WithEvents lblNewPrt As System.Windows.Forms.Label
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents lblDet As System.Windows.Forms.Label
        Friend WithEvents cmbBranch As System.Windows.Forms.ComboBox
        Friend WithEvents cmbSec As System.Windows.Forms.ComboBox
        Friend WithEvents cmbMake As System.Windows.Forms.ComboBox
        Friend WithEvents cmbPGrp As System.Windows.Forms.ComboBox
        Friend WithEvents cmbRep As System.Windows.Forms.ComboBox
        Friend WithEvents optIncomp As System.Windows.Forms.RadioButton
        Friend WithEvents optComp As System.Windows.Forms.RadioButton
        Friend WithEvents cmbMonth As System.Windows.Forms.ComboBox
        Friend WithEvents cmbSubGroup As System.Windows.Forms.ComboBox
        Friend WithEvents cmbSortby As System.Windows.Forms.ComboBox
        Friend WithEvents grdPref As Dalnoren.SYBEMEXFlexGrid
        Friend WithEvents tdbAPartInfo As Dalnoren.SYBEMEXFlexGrid
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label21 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents MSChart1 As C1.Win.C1Chart.C1Chart
        Friend WithEvents lblEPSmail As System.Windows.Forms.Label
        Friend WithEvents List1 As System.Windows.Forms.ListBox
        Friend WithEvents cmdQuit2 As System.Windows.Forms.Button
    End Class
End Namespace
