Namespace Dalnoren
Partial Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSharedNotes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSharedNotes As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSend As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDelNote As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDelNote As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents frmUCAT As System.Windows.Forms.GroupBox
    Friend WithEvents frmList As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLSub As System.Windows.Forms.ComboBox
    Friend WithEvents cmblPart As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLMod As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLMake As System.Windows.Forms.ComboBox
    Friend WithEvents tdbList As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lblStat As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lstEng As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmbPos As System.Windows.Forms.ComboBox
    Friend WithEvents lstSubGrp As System.Windows.Forms.ListBox
    Friend WithEvents lstPrgGrp As System.Windows.Forms.ListBox
    Friend WithEvents txtInfo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSupp As System.Windows.Forms.TextBox
    Friend WithEvents txtEndYr As System.Windows.Forms.TextBox
    Friend WithEvents txtPrt As System.Windows.Forms.TextBox
    Friend WithEvents txtModDet As System.Windows.Forms.TextBox
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lstSMod As System.Windows.Forms.ListBox
    Friend WithEvents lstMod As System.Windows.Forms.ListBox
    Friend WithEvents lstMake As System.Windows.Forms.ListBox
    Friend WithEvents lblUcat13 As System.Windows.Forms.Label
End Class
End Namespace
