Namespace Dalnoren
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdSclose As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lstPg As System.Windows.Forms.ListBox
    Friend WithEvents lstSg As System.Windows.Forms.ListBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents txtECPSC1 As System.Windows.Forms.TextBox
    Friend WithEvents lstProdCodeLevel As System.Windows.Forms.ListBox
    Friend WithEvents cmdPrintVRM As System.Windows.Forms.Button
    Friend WithEvents cmbFilter15 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter14 As System.Windows.Forms.ComboBox
    Friend WithEvents txtECPSC0 As System.Windows.Forms.TextBox
    Friend WithEvents txtWebS As System.Windows.Forms.TextBox
    Friend WithEvents cmdWS As System.Windows.Forms.Button
    Friend WithEvents cmdTestNet As System.Windows.Forms.Button
    Friend WithEvents cmdVIND As System.Windows.Forms.Button
    Friend WithEvents cmdMoreVRM As System.Windows.Forms.Button
    Friend WithEvents cmdXref As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdComp As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtPrtFly As System.Windows.Forms.TextBox
    Friend WithEvents cmdPicF As System.Windows.Forms.Button
    Friend WithEvents cmbFilter13 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter12 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter11 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdHclose As System.Windows.Forms.Button
    Friend WithEvents cmdHistory As System.Windows.Forms.Button
    Friend WithEvents cmdRVRM As System.Windows.Forms.Button
    Friend WithEvents cmbFilter9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter8 As System.Windows.Forms.ComboBox
    Friend WithEvents VRMGrid As C1.Win.C1FlexGrid.C1FlexGrid
End Class
End Namespace
