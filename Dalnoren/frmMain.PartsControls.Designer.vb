Namespace Dalnoren
Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnInclude As System.Windows.Forms.Button
    Friend WithEvents flxCatParts As SYBEMEXFlexGrid
    Friend WithEvents webPartPic As System.Windows.Forms.WebBrowser
    Friend WithEvents flxAutoPartDets As SYBEMEXFlexGrid
    Friend WithEvents ddlProdGrp As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents txtVehProdSearch As Dalnoren.SearchBox
    Friend WithEvents picMail As System.Windows.Forms.PictureBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents lstSelMod As Dalnoren.SYBEMEXCombo
    Friend WithEvents lstSelSmod As Dalnoren.SYBEMEXCombo
    Friend WithEvents lstSelEng As Dalnoren.SYBEMEXCombo
    Friend WithEvents btnVRM As System.Windows.Forms.Button
    Friend WithEvents flxLookHistory As C1FlexDataTree
    Friend WithEvents btnWebSites As System.Windows.Forms.Button
    Friend WithEvents C1Command9 As C1.Win.C1Command.C1Command
    Friend WithEvents c1Command10 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdAddHeader As C1.Win.C1Command.C1Command
    Friend WithEvents btnImgCmp As System.Windows.Forms.Button
    Friend WithEvents btnFull As System.Windows.Forms.Button
    Friend WithEvents pnlCatNote As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer6 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents flxCatNotes As SYBEMEXFlexGrid
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnCloseNote As System.Windows.Forms.Button
    Friend WithEvents btnFacet As System.Windows.Forms.Button
    Friend WithEvents pnlFacet As System.Windows.Forms.Panel
    Friend WithEvents szFacet As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents szFacet3 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents szFacet2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents szFacet1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents lblFacetSupp As System.Windows.Forms.Label
    Friend WithEvents chkLstPos As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkLstSupp As System.Windows.Forms.CheckedListBox
End Class
End Namespace
