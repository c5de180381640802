Namespace Dalnoren
Partial Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents frmStatus As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents frmPword As System.Windows.Forms.GroupBox
    Friend WithEvents txtPword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPrintNote As System.Windows.Forms.Label
    Friend WithEvents lblStatusFlags1 As System.Windows.Forms.Label
    Friend WithEvents lblStatusFlags2 As System.Windows.Forms.Label
    Friend WithEvents lblRecFnd As System.Windows.Forms.Label
    Friend WithEvents imgLogo As System.Windows.Forms.PictureBox
    Friend WithEvents imgInfo As System.Windows.Forms.PictureBox
    Friend WithEvents lblUcat3 As System.Windows.Forms.Label
    Friend WithEvents lblUcat8 As System.Windows.Forms.Label
    Friend WithEvents lblUcat5 As System.Windows.Forms.Label
    Friend WithEvents lblUcat6 As System.Windows.Forms.Label
    Friend WithEvents lblUcat7 As System.Windows.Forms.Label
    Friend WithEvents lblUcat9 As System.Windows.Forms.Label
    Friend WithEvents lblUcat14 As System.Windows.Forms.Label
    Friend WithEvents ToolStripUcat As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUcatQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdUcatQ As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUserCU As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdUserCU As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdClear As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdList As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdList As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSharedLines As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSharedLines As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripList As System.Windows.Forms.ToolStrip
    Friend WithEvents tssList As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdListQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdListQ As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdGetList As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdGetList As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDelUC As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDelUC As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUShared As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdUShared As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdFbackNext As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSN As System.Windows.Forms.ToolStrip
    Friend WithEvents tssSN As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSNQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSNQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSNDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSNDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSNUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSNUpdate As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTipGrid As System.Windows.Forms.ToolTip
End Class
End Namespace
