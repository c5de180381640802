Namespace Dalnoren.Consumables
Partial Class frmConsumables
	Inherits System.Windows.Forms.Form

    Friend WithEvents txtQty8 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus7 As System.Windows.Forms.Button
    Friend WithEvents btnPlus7 As System.Windows.Forms.Button
    Friend WithEvents txtQty7 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus6 As System.Windows.Forms.Button
    Friend WithEvents btnPlus6 As System.Windows.Forms.Button
    Friend WithEvents txtQty6 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus5 As System.Windows.Forms.Button
    Friend WithEvents btnPlus5 As System.Windows.Forms.Button
    Friend WithEvents txtQty5 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus4 As System.Windows.Forms.Button
    Friend WithEvents btnPlus4 As System.Windows.Forms.Button
    Friend WithEvents txtQty4 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus3 As System.Windows.Forms.Button
    Friend WithEvents btnPlus3 As System.Windows.Forms.Button
    Friend WithEvents txtQty3 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus2 As System.Windows.Forms.Button
    Friend WithEvents btnPlus2 As System.Windows.Forms.Button
    Friend WithEvents txtQty2 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnPlus1 As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents lblGapSeperator2 As System.Windows.Forms.Label
    Friend WithEvents btnPage5 As System.Windows.Forms.Button
    Friend WithEvents btnPage4 As System.Windows.Forms.Button
    Friend WithEvents btnPage3 As System.Windows.Forms.Button
    Friend WithEvents btnPage2 As System.Windows.Forms.Button
    Friend WithEvents btnPage1 As System.Windows.Forms.Button
    Friend WithEvents lblGapSeperator1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bwAPConsumables1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdQuit As System.Windows.Forms.Button
    Friend WithEvents pnlButtonFilters As System.Windows.Forms.Panel
    Friend WithEvents lblPageNo As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnAdd10 As System.Windows.Forms.Button
    Friend WithEvents btnAdd9 As System.Windows.Forms.Button
    Friend WithEvents btnAdd8 As System.Windows.Forms.Button
    Friend WithEvents btnAdd7 As System.Windows.Forms.Button
    Friend WithEvents btnAdd6 As System.Windows.Forms.Button
    Friend WithEvents btnAdd5 As System.Windows.Forms.Button

End Class
End Namespace
