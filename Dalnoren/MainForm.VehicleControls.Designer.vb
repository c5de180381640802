Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstSelMod As System.Windows.Forms.ListBox
    Friend WithEvents lstSelMake As System.Windows.Forms.ListBox
    Friend WithEvents cmdPageShow As System.Windows.Forms.Button
    Friend WithEvents cmdFitTimes As System.Windows.Forms.Button
    Friend WithEvents cmdEPSDQ4 As System.Windows.Forms.Button
    Friend WithEvents cmdEPSDQ3 As System.Windows.Forms.Button
    Friend WithEvents frmVIN As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLookup As System.Windows.Forms.Button
    Friend WithEvents cmbVRMMod2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVRMMod As System.Windows.Forms.ComboBox
    Friend WithEvents tdbVRM As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tdbVRMhist As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblHistory As System.Windows.Forms.Label
    Friend WithEvents cmdIMGRec As System.Windows.Forms.Button
    Friend WithEvents cmdEPSDQ2 As System.Windows.Forms.Button
    Friend WithEvents cmdEPSDQ0 As System.Windows.Forms.Button
    Friend WithEvents frmPword As System.Windows.Forms.Panel
    Friend WithEvents txtPword As System.Windows.Forms.TextBox
    Friend WithEvents lblPword As System.Windows.Forms.Label
    Friend WithEvents frmVinD As System.Windows.Forms.GroupBox
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents lblBod As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblMB As System.Windows.Forms.Label
    Friend WithEvents lblYRB As System.Windows.Forms.Label
    Friend WithEvents lblMod As System.Windows.Forms.Label
    Friend WithEvents lblAP As System.Windows.Forms.Label
    Friend WithEvents lblProd As System.Windows.Forms.Label
    Friend WithEvents lblMFG As System.Windows.Forms.Label
    Friend WithEvents lblNO As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdEPSDQ1 As System.Windows.Forms.Button
    Friend WithEvents frmGrpS As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button

End Class
End Namespace
