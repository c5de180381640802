Namespace Dalnoren
Partial Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents tssSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdUpdate As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUserGroups As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdUserGroups As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdLostSale As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdLostSale As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUse As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdUse As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdExport As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
