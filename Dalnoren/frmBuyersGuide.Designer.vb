Namespace Dalnoren
Partial Class frmBuyersGuide
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents tdbBuyG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tdbInter As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tdbProdBuy As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents lblECPxref As System.Windows.Forms.Label
    Friend WithEvents lblXref As System.Windows.Forms.Label
    Friend WithEvents lblBuyRFnd As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents frmDiscl As System.Windows.Forms.Panel
    Friend WithEvents lblDtxt2 As System.Windows.Forms.Label
    Friend WithEvents lblDtxt As System.Windows.Forms.Label
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdBuyClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdBuyClose As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDisBuy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDisBuy As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdXbuy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdXbuy As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdBack As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdEPSDQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdEPSDQ As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdInterchange As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdInterchange As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDisc As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDisc As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lstDistinct As System.Windows.Forms.ListBox
    Friend WithEvents cmdFull As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents picCross As System.Windows.Forms.PictureBox
    Friend WithEvents imgLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipGrid As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuyersGuide))
        Me.fraBuy = New System.Windows.Forms.GroupBox()
        Me.picCross = New System.Windows.Forms.PictureBox()
        Me.cmdFull = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.lblBuyRFnd = New System.Windows.Forms.Label()
        Me.lstDistinct = New System.Windows.Forms.ListBox()
        Me.cmbXrefProd = New System.Windows.Forms.ComboBox()
        Me.cmbXrefSupp = New System.Windows.Forms.ComboBox()
        Me.txtBuyPrt = New System.Windows.Forms.TextBox()
        Me.tdbBuyG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tdbInter = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tdbProdBuy = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.lblECPxref = New System.Windows.Forms.Label()
        Me.lblXref = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.frmDiscl = New System.Windows.Forms.Panel()
        Me.lblDtxt = New System.Windows.Forms.Label()
        Me.imgLogo = New System.Windows.Forms.PictureBox()
        Me.lblDtxt2 = New System.Windows.Forms.Label()
        Me.lblMain = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdBuyClose = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdBuyClose = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDisBuy = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdDisBuy = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdXbuy = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdXbuy = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdEPSDQ = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdEPSDQ = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdPrint = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdBack = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdBack = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdInterchange = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdInterchange = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDisc = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdDisc = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolTipGrid = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraBuy.SuspendLayout()
        CType(Me.picCross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbBuyG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbInter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbProdBuy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmDiscl.SuspendLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraBuy
        '
        Me.fraBuy.Controls.Add(Me.picCross)
        Me.fraBuy.Controls.Add(Me.cmdFull)
        Me.fraBuy.Controls.Add(Me.WebBrowser1)
        Me.fraBuy.Controls.Add(Me.lblBuyRFnd)
        Me.fraBuy.Controls.Add(Me.lstDistinct)
        Me.fraBuy.Controls.Add(Me.cmbXrefProd)
        Me.fraBuy.Controls.Add(Me.cmbXrefSupp)
        Me.fraBuy.Controls.Add(Me.txtBuyPrt)
        Me.fraBuy.Controls.Add(Me.tdbBuyG)
        Me.fraBuy.Controls.Add(Me.tdbInter)
        Me.fraBuy.Controls.Add(Me.tdbProdBuy)
        Me.fraBuy.Controls.Add(Me.Label96)
        Me.fraBuy.Controls.Add(Me.lblECPxref)
        Me.fraBuy.Controls.Add(Me.lblXref)
        Me.fraBuy.Controls.Add(Me.Label5)
        Me.fraBuy.Controls.Add(Me.frmDiscl)
        Me.fraBuy.Location = New System.Drawing.Point(0, 0)
        Me.fraBuy.Name = "fraBuy"
        Me.fraBuy.Size = New System.Drawing.Size(1020, 250)
        Me.fraBuy.TabIndex = 76
        Me.fraBuy.TabStop = False
        Me.fraBuy.Text = "Buyers Guide"
        '
        'picCross
        '
        Me.picCross.BackColor = System.Drawing.Color.Transparent
        Me.picCross.Image = CType(resources.GetObject("picCross.Image"), System.Drawing.Image)
        Me.picCross.Location = New System.Drawing.Point(692, 31)
        Me.picCross.Name = "picCross"
        Me.picCross.Size = New System.Drawing.Size(23, 21)
        Me.picCross.TabIndex = 271
        Me.picCross.TabStop = False
        Me.picCross.Visible = False
        '
        'cmdFull
        '
        Me.cmdFull.Enabled = False
        Me.cmdFull.Location = New System.Drawing.Point(725, 167)
        Me.cmdFull.Name = "cmdFull"
        Me.cmdFull.Size = New System.Drawing.Size(21, 21)
        Me.cmdFull.TabIndex = 269
        Me.cmdFull.TabStop = False
        Me.cmdFull.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(692, 31)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(250, 157)
        Me.WebBrowser1.TabIndex = 270
        Me.WebBrowser1.Visible = False
        '
        'lblBuyRFnd
        '
        Me.lblBuyRFnd.AutoSize = True
        Me.lblBuyRFnd.ForeColor = System.Drawing.Color.Navy
        Me.lblBuyRFnd.Location = New System.Drawing.Point(546, 25)
        Me.lblBuyRFnd.Name = "lblBuyRFnd"
        Me.lblBuyRFnd.Size = New System.Drawing.Size(116, 13)
        Me.lblBuyRFnd.TabIndex = 80
        Me.lblBuyRFnd.Text = "Total parts found = 0"
        Me.lblBuyRFnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lstDistinct
        '
        Me.lstDistinct.Location = New System.Drawing.Point(549, 8)
        Me.lstDistinct.Name = "lstDistinct"
        Me.lstDistinct.Size = New System.Drawing.Size(41, 17)
        Me.lstDistinct.TabIndex = 247
        Me.lstDistinct.Visible = False
        '
        'cmbXrefProd
        '
        Me.cmbXrefProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXrefProd.Location = New System.Drawing.Point(589, 26)
        Me.cmbXrefProd.Name = "cmbXrefProd"
        Me.cmbXrefProd.Size = New System.Drawing.Size(87, 21)
        Me.cmbXrefProd.TabIndex = 208
        Me.cmbXrefProd.Visible = False
        '
        'cmbXrefSupp
        '
        Me.cmbXrefSupp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXrefSupp.Location = New System.Drawing.Point(589, 7)
        Me.cmbXrefSupp.Name = "cmbXrefSupp"
        Me.cmbXrefSupp.Size = New System.Drawing.Size(87, 21)
        Me.cmbXrefSupp.TabIndex = 207
        Me.cmbXrefSupp.Visible = False
        '
        'txtBuyPrt
        '
        Me.txtBuyPrt.Location = New System.Drawing.Point(82, 20)
        Me.txtBuyPrt.Name = "txtBuyPrt"
        Me.txtBuyPrt.Size = New System.Drawing.Size(129, 22)
        Me.txtBuyPrt.TabIndex = 76
        '
        'tdbBuyG
        '
        Me.tdbBuyG.AllowEditing = False
        Me.tdbBuyG.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbBuyG.ColumnInfo = "12,0,0,0,0,95,Columns:"
        Me.tdbBuyG.ExtendLastCol = True
        Me.tdbBuyG.Location = New System.Drawing.Point(17, 50)
        Me.tdbBuyG.Name = "tdbBuyG"
        Me.tdbBuyG.Rows.Count = 1
        Me.tdbBuyG.Rows.DefaultSize = 19
        Me.tdbBuyG.Size = New System.Drawing.Size(664, 141)
        Me.tdbBuyG.StyleInfo = resources.GetString("tdbBuyG.StyleInfo")
        Me.tdbBuyG.TabIndex = 79
        Me.tdbBuyG.TabStop = False
        Me.tdbBuyG.Visible = False
        '
        'tdbInter
        '
        Me.tdbInter.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbInter.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.tdbInter.ExtendLastCol = True
        Me.tdbInter.Location = New System.Drawing.Point(16, 53)
        Me.tdbInter.Name = "tdbInter"
        Me.tdbInter.Rows.DefaultSize = 19
        Me.tdbInter.Size = New System.Drawing.Size(661, 137)
        Me.tdbInter.StyleInfo = resources.GetString("tdbInter.StyleInfo")
        Me.tdbInter.TabIndex = 154
        Me.tdbInter.Visible = False
        '
        'tdbProdBuy
        '
        Me.tdbProdBuy.AllowEditing = False
        Me.tdbProdBuy.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbProdBuy.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.tdbProdBuy.ExtendLastCol = True
        Me.tdbProdBuy.Location = New System.Drawing.Point(566, 195)
        Me.tdbProdBuy.Name = "tdbProdBuy"
        Me.tdbProdBuy.Rows.DefaultSize = 21
        Me.tdbProdBuy.Size = New System.Drawing.Size(442, 75)
        Me.tdbProdBuy.StyleInfo = resources.GetString("tdbProdBuy.StyleInfo")
        Me.tdbProdBuy.TabIndex = 223
        Me.tdbProdBuy.TabStop = False
        Me.tdbProdBuy.Visible = False
        '
        'Label96
        '
        Me.Label96.ForeColor = System.Drawing.Color.Navy
        Me.Label96.Location = New System.Drawing.Point(290, 18)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(260, 29)
        Me.Label96.TabIndex = 246
        Me.Label96.Text = "You can use Wild Cards for searching parts - Example = PAD102*        Note: Limit" & _
            "ed to 20 rows"
        Me.Label96.Visible = False
        '
        'lblECPxref
        '
        Me.lblECPxref.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblECPxref.Location = New System.Drawing.Point(272, 197)
        Me.lblECPxref.Name = "lblECPxref"
        Me.lblECPxref.Size = New System.Drawing.Size(198, 43)
        Me.lblECPxref.TabIndex = 221
        Me.lblECPxref.Text = "Search With/Without gaps or special characters  (e.g ABC123,ABC-123,ABC 123).                     "
        Me.lblECPxref.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblECPxref.Visible = False
        '
        'lblXref
        '
        Me.lblXref.AutoSize = True
        Me.lblXref.Location = New System.Drawing.Point(499, 223)
        Me.lblXref.Name = "lblXref"
        Me.lblXref.Size = New System.Drawing.Size(0, 13)
        Me.lblXref.TabIndex = 214
        Me.lblXref.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblXref.Visible = False
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(11, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 18)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Part number"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDiscl
        '
        Me.frmDiscl.Controls.Add(Me.lblDtxt)
        Me.frmDiscl.Controls.Add(Me.imgLogo)
        Me.frmDiscl.Controls.Add(Me.lblDtxt2)
        Me.frmDiscl.Controls.Add(Me.lblMain)
        Me.frmDiscl.Location = New System.Drawing.Point(653, 120)
        Me.frmDiscl.Name = "frmDiscl"
        Me.frmDiscl.Size = New System.Drawing.Size(679, 233)
        Me.frmDiscl.TabIndex = 218
        Me.frmDiscl.Visible = False
        '
        'lblDtxt
        '
        Me.lblDtxt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDtxt.Location = New System.Drawing.Point(70, 27)
        Me.lblDtxt.Name = "lblDtxt"
        Me.lblDtxt.Size = New System.Drawing.Size(589, 111)
        Me.lblDtxt.TabIndex = 218
        Me.lblDtxt.Text = resources.GetString("lblDtxt.Text")
        '
        'imgLogo
        '
        Me.imgLogo.Location = New System.Drawing.Point(17, 28)
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Size = New System.Drawing.Size(32, 32)
        Me.imgLogo.TabIndex = 275
        Me.imgLogo.TabStop = False
        Me.imgLogo.Visible = False
        '
        'lblDtxt2
        '
        Me.lblDtxt2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDtxt2.ForeColor = System.Drawing.Color.Red
        Me.lblDtxt2.Location = New System.Drawing.Point(12, 138)
        Me.lblDtxt2.Name = "lblDtxt2"
        Me.lblDtxt2.Size = New System.Drawing.Size(670, 20)
        Me.lblDtxt2.TabIndex = 220
        Me.lblDtxt2.Text = "Errors in data are not the responsibility of Contoso Data"
        Me.lblDtxt2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMain
        '
        Me.lblMain.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMain.ForeColor = System.Drawing.Color.Red
        Me.lblMain.Location = New System.Drawing.Point(4, 4)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Size = New System.Drawing.Size(671, 20)
        Me.lblMain.TabIndex = 217
        Me.lblMain.Text = "Cross reference data disclaimer"
        Me.lblMain.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdBuyClose, Me.tsscmdBuyClose, Me.cmdDisBuy, Me.tsscmdDisBuy, Me.cmdXbuy, Me.tsscmdXbuy, Me.cmdEPSDQ, Me.tsscmdEPSDQ, Me.cmdPrint, Me.tsscmdPrint, Me.cmdBack, Me.tsscmdBack, Me.cmdInterchange, Me.tsscmdInterchange, Me.cmdDisc, Me.tsscmdDisc})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 251)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(1042, 57)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'cmdBuyClose
        '
        Me.cmdBuyClose.AutoSize = False
        Me.cmdBuyClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdBuyClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdBuyClose.Name = "cmdBuyClose"
        Me.cmdBuyClose.Size = New System.Drawing.Size(54, 56)
        Me.cmdBuyClose.Text = "Close"
        Me.cmdBuyClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBuyClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdBuyClose
        '
        Me.tsscmdBuyClose.Name = "tsscmdBuyClose"
        Me.tsscmdBuyClose.Size = New System.Drawing.Size(6, 57)
        '
        'cmdDisBuy
        '
        Me.cmdDisBuy.AutoSize = False
        Me.cmdDisBuy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDisBuy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDisBuy.Name = "cmdDisBuy"
        Me.cmdDisBuy.Size = New System.Drawing.Size(54, 56)
        Me.cmdDisBuy.Text = "Display/2"
        Me.cmdDisBuy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisBuy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdDisBuy
        '
        Me.tsscmdDisBuy.Name = "tsscmdDisBuy"
        Me.tsscmdDisBuy.Size = New System.Drawing.Size(6, 57)
        '
        'cmdXbuy
        '
        Me.cmdXbuy.AutoSize = False
        Me.cmdXbuy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdXbuy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdXbuy.Name = "cmdXbuy"
        Me.cmdXbuy.Size = New System.Drawing.Size(54, 56)
        Me.cmdXbuy.Text = "Buyers/3"
        Me.cmdXbuy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdXbuy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdXbuy.Visible = False
        '
        'tsscmdXbuy
        '
        Me.tsscmdXbuy.Name = "tsscmdXbuy"
        Me.tsscmdXbuy.Size = New System.Drawing.Size(6, 57)
        '
        'cmdEPSDQ
        '
        Me.cmdEPSDQ.AutoSize = False
        Me.cmdEPSDQ.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEPSDQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEPSDQ.Name = "cmdEPSDQ"
        Me.cmdEPSDQ.Size = New System.Drawing.Size(54, 56)
        Me.cmdEPSDQ.Text = "Export"
        Me.cmdEPSDQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEPSDQ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEPSDQ.Visible = False
        '
        'tsscmdEPSDQ
        '
        Me.tsscmdEPSDQ.Name = "tsscmdEPSDQ"
        Me.tsscmdEPSDQ.Size = New System.Drawing.Size(6, 57)
        '
        'cmdPrint
        '
        Me.cmdPrint.AutoSize = False
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(54, 56)
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrint.Visible = False
        '
        'tsscmdPrint
        '
        Me.tsscmdPrint.Name = "tsscmdPrint"
        Me.tsscmdPrint.Size = New System.Drawing.Size(6, 57)
        '
        'cmdBack
        '
        Me.cmdBack.AutoSize = False
        Me.cmdBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(54, 56)
        Me.cmdBack.Text = "Back/4"
        Me.cmdBack.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdBack.Visible = False
        '
        'tsscmdBack
        '
        Me.tsscmdBack.Name = "tsscmdBack"
        Me.tsscmdBack.Size = New System.Drawing.Size(6, 57)
        '
        'cmdInterchange
        '
        Me.cmdInterchange.AutoSize = False
        Me.cmdInterchange.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInterchange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInterchange.Name = "cmdInterchange"
        Me.cmdInterchange.Size = New System.Drawing.Size(86, 56)
        Me.cmdInterchange.Text = "Interchange/4"
        Me.cmdInterchange.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInterchange.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInterchange.Visible = False
        '
        'tsscmdInterchange
        '
        Me.tsscmdInterchange.Name = "tsscmdInterchange"
        Me.tsscmdInterchange.Size = New System.Drawing.Size(6, 57)
        '
        'cmdDisc
        '
        Me.cmdDisc.AutoSize = False
        Me.cmdDisc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDisc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDisc.Name = "cmdDisc"
        Me.cmdDisc.Size = New System.Drawing.Size(70, 56)
        Me.cmdDisc.Text = "Disclaimer"
        Me.cmdDisc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDisc.Visible = False
        '
        'tsscmdDisc
        '
        Me.tsscmdDisc.Name = "tsscmdDisc"
        Me.tsscmdDisc.Size = New System.Drawing.Size(6, 57)
        '
        'frmBuyersGuide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1042, 308)
        Me.Controls.Add(Me.fraBuy)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuyersGuide"
        Me.Text = "frmBuyersGuide"
        Me.fraBuy.ResumeLayout(False)
        Me.fraBuy.PerformLayout()
        CType(Me.picCross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbBuyG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbInter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbProdBuy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmDiscl.ResumeLayout(False)
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fraBuy As System.Windows.Forms.GroupBox
    Friend WithEvents cmbXrefProd As System.Windows.Forms.ComboBox
    Friend WithEvents cmbXrefSupp As System.Windows.Forms.ComboBox
    Friend WithEvents txtBuyPrt As System.Windows.Forms.TextBox
End Class
End Namespace
