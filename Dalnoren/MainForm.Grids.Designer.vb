Namespace Dalnoren
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbEng As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMod As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMake As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVrmLast As System.Windows.Forms.ComboBox
    Friend WithEvents tdbAPartInfo As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tdbParts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Frame1 As System.Windows.Forms.Panel
    Friend WithEvents GrdPrtInfo As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents frmGlass As GroupBox
    Friend WithEvents GrdGlass As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmbGLab As System.Windows.Forms.ComboBox
    Friend WithEvents lstGitems As System.Windows.Forms.ListBox
    Friend WithEvents lstGCompS As System.Windows.Forms.ListBox
    Friend WithEvents lstGComp As System.Windows.Forms.ListBox
    Friend WithEvents cmdJob As System.Windows.Forms.Button
    Friend WithEvents lstGlassDer As System.Windows.Forms.ListBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblMdlGrp As System.Windows.Forms.Label
    Friend WithEvents lblGlass As System.Windows.Forms.Label
    Friend WithEvents GrdHistory As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblECPCar As System.Windows.Forms.Label
    Friend WithEvents lblECPCust As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblTotRec As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents lblRegno As System.Windows.Forms.Label
End Class
End Namespace
