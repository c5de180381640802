Namespace Dalnoren
Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents szLeft As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents C1Sizer3 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents txtVRM As System.Windows.Forms.TextBox
    Friend WithEvents picVrm As System.Windows.Forms.PictureBox
    Friend WithEvents ddCarList As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents grdVRMnew As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents lstSubGrp As System.Windows.Forms.ListBox
    Friend WithEvents lstMulti As System.Windows.Forms.ListBox
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents c1CommandMenu1 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents Alternator As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandMenu2 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command2 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command3 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command4 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command5 As C1.Win.C1Command.C1Command
    Friend WithEvents C1Command6 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command8 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1Command7 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandMenu3 As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents c1Command1 As C1.Win.C1Command.C1Command
    Friend WithEvents C1ContextMenu1 As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblRSS As System.Windows.Forms.Label
    Friend WithEvents btnTiles As System.Windows.Forms.Button
    Friend WithEvents pnlIcon1 As System.Windows.Forms.Panel
    Friend WithEvents FlashyButton1 As Dalnoren.FlashyButton
    Friend WithEvents lstSearch As System.Windows.Forms.ListBox
    Friend WithEvents test As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnBuyers As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents pnlCatParts As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer4 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnFwd As System.Windows.Forms.Button
    Friend WithEvents btnBk As System.Windows.Forms.Button
    Friend WithEvents flxPartInfo As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
End Class
End Namespace
