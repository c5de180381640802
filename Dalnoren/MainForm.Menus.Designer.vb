Namespace Dalnoren
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblVin As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents picCross As System.Windows.Forms.PictureBox
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuExit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAllSupp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCurrSupp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDistinct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRem As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemRed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExpandGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMultiSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDrillDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSuppDiff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGeneral As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSuppPref As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUserG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuy As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnusinfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuzy As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLogData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVRMq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuz As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuECPResponse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVRMresp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnux As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLogVrm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCatM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuzx As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuStat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuzz As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSysInf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuzw As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnudisc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWhatsnew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Image3 As System.Windows.Forms.PictureBox
    Friend WithEvents Image5 As System.Windows.Forms.PictureBox
    Friend WithEvents picWhatsn0 As System.Windows.Forms.PictureBox
    Friend WithEvents picWhatsn1 As System.Windows.Forms.PictureBox
End Class
End Namespace
