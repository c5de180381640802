Namespace Dalnoren
Partial Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdComp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdComp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdStockMB As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdStockMB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdFback As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdFback As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdEmail As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdInclude As System.Windows.Forms.Button
    Friend WithEvents cmdShowAll As System.Windows.Forms.Button
    Friend WithEvents cmbFilter17 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter16 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter15 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter14 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter13 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter12 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter11 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter5 As System.Windows.Forms.ComboBox
End Class
End Namespace
