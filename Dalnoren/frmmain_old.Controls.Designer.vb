Namespace Dalnoren
Partial Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents lblCrossRef As System.Windows.Forms.Label
    Friend WithEvents lblBuyers As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCompare As System.Windows.Forms.Label
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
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
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblRSS As System.Windows.Forms.Label
    Friend WithEvents lstSelYear As C1.Win.C1List.C1Combo
    Friend WithEvents lstSelMod As C1.Win.C1List.C1Combo
    Friend WithEvents lstSelSmod As C1.Win.C1List.C1Combo
    Friend WithEvents lstSelEng As C1.Win.C1List.C1Combo
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents ddCarList As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ddlProdGrp As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents webPartPic As System.Windows.Forms.WebBrowser
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnInclude As System.Windows.Forms.Button
    Friend WithEvents flxPartInfo As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents flxAutoPartDets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents flxCatParts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnDisplay As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents flxLookHistory As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstMulti As System.Windows.Forms.ListBox
    Friend WithEvents grdVRMnew As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstSubGrp As System.Windows.Forms.ListBox
End Class
End Namespace
