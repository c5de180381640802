Namespace Dalnoren.Consumables
Partial Class frmConsumables
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnAdd4 As System.Windows.Forms.Button
    Friend WithEvents btnAdd3 As System.Windows.Forms.Button
    Friend WithEvents btnAdd2 As System.Windows.Forms.Button
    Friend WithEvents btnAdd1 As System.Windows.Forms.Button
    Friend WithEvents llClearAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFilters As System.Windows.Forms.Label
    Friend WithEvents lblFiltNo As System.Windows.Forms.Label
    Friend WithEvents pnlFilterHeader As System.Windows.Forms.Panel
    Friend WithEvents lblChevron2 As System.Windows.Forms.Label
    Friend WithEvents ll1stTier As System.Windows.Forms.LinkLabel
    Friend WithEvents lblChevron1 As System.Windows.Forms.Label
    Friend WithEvents llMainTier As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl2ndTier As System.Windows.Forms.Label
    Friend WithEvents lblChevronHome As System.Windows.Forms.Label
    Friend WithEvents llHome As System.Windows.Forms.LinkLabel
    Friend WithEvents tlpHome As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents lblHomePageNo As System.Windows.Forms.Label
    Friend WithEvents btnHomePrev As System.Windows.Forms.Button
    Friend WithEvents btnHomeNext As System.Windows.Forms.Button
    Friend WithEvents btnHomeQuit As System.Windows.Forms.Button
    Friend WithEvents HomePanel10 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc10 As System.Windows.Forms.Label
    Friend WithEvents HomePanel9 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc9 As System.Windows.Forms.Label
    Friend WithEvents HomePanel8 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc8 As System.Windows.Forms.Label
    Friend WithEvents HomePanel7 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc7 As System.Windows.Forms.Label
    Friend WithEvents HomePanel6 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc6 As System.Windows.Forms.Label
    Friend WithEvents HomePanel5 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc5 As System.Windows.Forms.Label
    Friend WithEvents HomePanel4 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc4 As System.Windows.Forms.Label
    Friend WithEvents HomePanel3 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc3 As System.Windows.Forms.Label
    Friend WithEvents HomePanel2 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc2 As System.Windows.Forms.Label
    Friend WithEvents HomePanel1 As System.Windows.Forms.Panel
    Friend WithEvents HomePictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSupplierDesc1 As System.Windows.Forms.Label
    Friend WithEvents pnlNoSupps As System.Windows.Forms.Panel
    Friend WithEvents cmdQuit2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
