Namespace Dalnoren
Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents btnViewMore As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClearFacet As System.Windows.Forms.LinkLabel
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdCopy As C1.Win.C1Command.C1Command
    Friend WithEvents btnPartsCmp As System.Windows.Forms.Button
    Friend WithEvents C1ContextMenu2 As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents CmdRemoveRedDates As C1.Win.C1Command.C1CommandLink
    Friend WithEvents RemoveRedDates As C1.Win.C1Command.C1Command
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnRefreah As System.Windows.Forms.Button
    Friend WithEvents btnBuyGuide As System.Windows.Forms.Button
    Friend WithEvents btnExhaust As System.Windows.Forms.Button
    Friend WithEvents btnXRef As System.Windows.Forms.Button
    Friend WithEvents btnStock As System.Windows.Forms.Button
    Friend WithEvents pnlAutoPrt As System.Windows.Forms.Panel
    Friend WithEvents btnIncluded As System.Windows.Forms.Button
    Friend WithEvents btnPOS As System.Windows.Forms.Button
    Friend WithEvents btnQuit As System.Windows.Forms.Button
    Friend WithEvents lblCustAccount As System.Windows.Forms.Label
    Friend WithEvents CopyText As C1.Win.C1Command.C1Command
    Friend WithEvents C1ContextMenu3 As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdCopyVin As C1.Win.C1Command.C1Command
    Friend WithEvents Copy As C1.Win.C1Command.C1Command
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents cmdFPS As System.Windows.Forms.Button
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdShowMatched As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdShowA As C1.Win.C1Command.C1Command
    Friend WithEvents cmbVrm As System.Windows.Forms.ComboBox
    Friend WithEvents lblMrkSeries As System.Windows.Forms.Label
    Friend WithEvents btnShowAll As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lstSelYear As SYBEMEXCombo
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdShowCatNote As C1.Win.C1Command.C1Command
    Friend WithEvents btnLegend As System.Windows.Forms.Button
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents btnProdSearch As System.Windows.Forms.Button
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents btnQuickGuide As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser

End Class
End Namespace
