Namespace Dalnoren.Consumables
Partial Class frmConsumables
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.typMain = New System.Windows.Forms.TableLayoutPanel
        Me.pnlNav = New System.Windows.Forms.Panel
        Me.lblPageNo = New System.Windows.Forms.Label
        Me.btnBasket = New System.Windows.Forms.Button
        Me.btnPage1 = New System.Windows.Forms.Button
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPage5 = New System.Windows.Forms.Button
        Me.lblGapSeperator2 = New System.Windows.Forms.Label
        Me.btnPage4 = New System.Windows.Forms.Button
        Me.lblGapSeperator1 = New System.Windows.Forms.Label
        Me.btnPage3 = New System.Windows.Forms.Button
        Me.btnPage2 = New System.Windows.Forms.Button
        Me.typProdGrid = New System.Windows.Forms.TableLayoutPanel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.btnAdd10 = New System.Windows.Forms.Button
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.btnMinus10 = New System.Windows.Forms.Button
        Me.btnPlus10 = New System.Windows.Forms.Button
        Me.txtQty10 = New System.Windows.Forms.TextBox
        Me.lblPrice10 = New System.Windows.Forms.Label
        Me.txtAvailable10 = New System.Windows.Forms.TextBox
        Me.lblAvailable10 = New System.Windows.Forms.Label
        Me.lblPartNo10 = New System.Windows.Forms.Label
        Me.lblPart10 = New System.Windows.Forms.Label
        Me.lblBrand10 = New System.Windows.Forms.Label
        Me.lblBrd10 = New System.Windows.Forms.Label
        Me.lblSupplier10 = New System.Windows.Forms.Label
        Me.lblSupp10 = New System.Windows.Forms.Label
        Me.lblProdDesc10 = New System.Windows.Forms.Label
        Me.btnSelect10 = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.btnAdd9 = New System.Windows.Forms.Button
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.btnMinus9 = New System.Windows.Forms.Button
        Me.btnPlus9 = New System.Windows.Forms.Button
        Me.txtQty9 = New System.Windows.Forms.TextBox
        Me.lblPrice9 = New System.Windows.Forms.Label
        Me.txtAvailable9 = New System.Windows.Forms.TextBox
        Me.lblAvailable9 = New System.Windows.Forms.Label
        Me.lblPartNo9 = New System.Windows.Forms.Label
        Me.lblPart9 = New System.Windows.Forms.Label
        Me.lblBrand9 = New System.Windows.Forms.Label
        Me.lblBrd9 = New System.Windows.Forms.Label
        Me.lblSupplier9 = New System.Windows.Forms.Label
        Me.lblSupp9 = New System.Windows.Forms.Label
        Me.lblProdDesc9 = New System.Windows.Forms.Label
        Me.btnSelect9 = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.btnAdd8 = New System.Windows.Forms.Button
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.btnMinus8 = New System.Windows.Forms.Button
        Me.btnPlus8 = New System.Windows.Forms.Button
        Me.txtQty8 = New System.Windows.Forms.TextBox
        Me.lblPrice8 = New System.Windows.Forms.Label
        Me.txtAvailable8 = New System.Windows.Forms.TextBox
        Me.lblAvailable8 = New System.Windows.Forms.Label
        Me.lblPartNo8 = New System.Windows.Forms.Label
        Me.lblPart8 = New System.Windows.Forms.Label
        Me.lblBrand8 = New System.Windows.Forms.Label
        Me.lblBrd8 = New System.Windows.Forms.Label
        Me.lblSupplier8 = New System.Windows.Forms.Label
        Me.lblSupp8 = New System.Windows.Forms.Label
        Me.lblProdDesc8 = New System.Windows.Forms.Label
        Me.btnSelect8 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.btnAdd7 = New System.Windows.Forms.Button
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.btnMinus7 = New System.Windows.Forms.Button
        Me.btnPlus7 = New System.Windows.Forms.Button
        Me.txtQty7 = New System.Windows.Forms.TextBox
        Me.lblPrice7 = New System.Windows.Forms.Label
        Me.txtAvailable7 = New System.Windows.Forms.TextBox
        Me.lblAvailable7 = New System.Windows.Forms.Label
        Me.lblPartNo7 = New System.Windows.Forms.Label
        Me.lblPart7 = New System.Windows.Forms.Label
        Me.lblBrand7 = New System.Windows.Forms.Label
        Me.lblBrd7 = New System.Windows.Forms.Label
        Me.lblSupplier7 = New System.Windows.Forms.Label
        Me.lblSupp7 = New System.Windows.Forms.Label
        Me.lblProdDesc7 = New System.Windows.Forms.Label
        Me.btnSelect7 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.btnAdd6 = New System.Windows.Forms.Button
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.btnMinus6 = New System.Windows.Forms.Button
        Me.btnPlus6 = New System.Windows.Forms.Button
        Me.txtQty6 = New System.Windows.Forms.TextBox
        Me.lblPrice6 = New System.Windows.Forms.Label
        Me.btnSelect6 = New System.Windows.Forms.Button
        Me.txtAvailable6 = New System.Windows.Forms.TextBox
        Me.lblProdDesc6 = New System.Windows.Forms.Label
        Me.lblAvailable6 = New System.Windows.Forms.Label
        Me.lblSupp6 = New System.Windows.Forms.Label
        Me.lblPartNo6 = New System.Windows.Forms.Label
        Me.lblSupplier6 = New System.Windows.Forms.Label
        Me.lblPart6 = New System.Windows.Forms.Label
        Me.lblBrd6 = New System.Windows.Forms.Label
        Me.lblBrand6 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnAdd5 = New System.Windows.Forms.Button
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.btnMinus5 = New System.Windows.Forms.Button
        Me.btnPlus5 = New System.Windows.Forms.Button
        Me.txtQty5 = New System.Windows.Forms.TextBox
        Me.lblPrice5 = New System.Windows.Forms.Label
        Me.txtAvailable5 = New System.Windows.Forms.TextBox
        Me.lblAvailable5 = New System.Windows.Forms.Label
        Me.lblPartNo5 = New System.Windows.Forms.Label
        Me.lblPart5 = New System.Windows.Forms.Label
        Me.lblBrand5 = New System.Windows.Forms.Label
        Me.lblBrd5 = New System.Windows.Forms.Label
        Me.lblSupplier5 = New System.Windows.Forms.Label
        Me.lblSupp5 = New System.Windows.Forms.Label
        Me.lblProdDesc5 = New System.Windows.Forms.Label
        Me.btnSelect5 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.btnAdd4 = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.btnMinus4 = New System.Windows.Forms.Button
        Me.btnPlus4 = New System.Windows.Forms.Button
        Me.txtQty4 = New System.Windows.Forms.TextBox
        Me.lblPrice4 = New System.Windows.Forms.Label
        Me.txtAvailable4 = New System.Windows.Forms.TextBox
        Me.lblAvailable4 = New System.Windows.Forms.Label
        Me.lblPartNo4 = New System.Windows.Forms.Label
        Me.lblPart4 = New System.Windows.Forms.Label
        Me.lblBrand4 = New System.Windows.Forms.Label
        Me.lblBrd4 = New System.Windows.Forms.Label
        Me.lblSupplier4 = New System.Windows.Forms.Label
        Me.lblSupp4 = New System.Windows.Forms.Label
        Me.lblProdDesc4 = New System.Windows.Forms.Label
        Me.btnSelect4 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnAdd3 = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.btnMinus3 = New System.Windows.Forms.Button
        Me.btnPlus3 = New System.Windows.Forms.Button
        Me.txtQty3 = New System.Windows.Forms.TextBox
        Me.lblPrice3 = New System.Windows.Forms.Label
        Me.txtAvailable3 = New System.Windows.Forms.TextBox
        Me.lblAvailable3 = New System.Windows.Forms.Label
        Me.lblPartNo3 = New System.Windows.Forms.Label
        Me.lblPart3 = New System.Windows.Forms.Label
        Me.lblBrand3 = New System.Windows.Forms.Label
        Me.lblBrd3 = New System.Windows.Forms.Label
        Me.lblSupplier3 = New System.Windows.Forms.Label
        Me.lblSupp3 = New System.Windows.Forms.Label
        Me.lblProdDesc3 = New System.Windows.Forms.Label
        Me.btnSelect3 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnAdd2 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnMinus2 = New System.Windows.Forms.Button
        Me.btnPlus2 = New System.Windows.Forms.Button
        Me.txtQty2 = New System.Windows.Forms.TextBox
        Me.lblPrice2 = New System.Windows.Forms.Label
        Me.txtAvailable2 = New System.Windows.Forms.TextBox
        Me.lblAvailable2 = New System.Windows.Forms.Label
        Me.lblPartNo2 = New System.Windows.Forms.Label
        Me.lblPart2 = New System.Windows.Forms.Label
        Me.lblBrand2 = New System.Windows.Forms.Label
        Me.lblBrd2 = New System.Windows.Forms.Label
        Me.lblSupplier2 = New System.Windows.Forms.Label
        Me.lblSupp2 = New System.Windows.Forms.Label
        Me.lblProdDesc2 = New System.Windows.Forms.Label
        Me.btnSelect2 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAdd1 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnMinus1 = New System.Windows.Forms.Button
        Me.btnPlus1 = New System.Windows.Forms.Button
        Me.txtQty1 = New System.Windows.Forms.TextBox
        Me.lblPrice1 = New System.Windows.Forms.Label
        Me.txtAvailable1 = New System.Windows.Forms.TextBox
        Me.lblAvailable1 = New System.Windows.Forms.Label
        Me.lblPartNo1 = New System.Windows.Forms.Label
        Me.lblPart1 = New System.Windows.Forms.Label
        Me.lblBrand1 = New System.Windows.Forms.Label
        Me.lblBrd1 = New System.Windows.Forms.Label
        Me.lblSupplier1 = New System.Windows.Forms.Label
        Me.lblSupp1 = New System.Windows.Forms.Label
        Me.lblProdDesc1 = New System.Windows.Forms.Label
        Me.btnSelect1 = New System.Windows.Forms.Button
        Me.pnlButtonFilters = New System.Windows.Forms.Panel
        Me.pnlFilter = New System.Windows.Forms.Panel
        Me.pnlFilterHeader = New System.Windows.Forms.Panel
        Me.lblFilters = New System.Windows.Forms.Label
        Me.lblFiltNo = New System.Windows.Forms.Label
        Me.llClearAll = New System.Windows.Forms.LinkLabel
        Me.pnlToolBar = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblChevronHome = New System.Windows.Forms.Label
        Me.llHome = New System.Windows.Forms.LinkLabel
        Me.lbl2ndTier = New System.Windows.Forms.Label
        Me.lblChevron2 = New System.Windows.Forms.Label
        Me.ll1stTier = New System.Windows.Forms.LinkLabel
        Me.lblChevron1 = New System.Windows.Forms.Label
        Me.llMainTier = New System.Windows.Forms.LinkLabel
        Me.txtCustomer = New System.Windows.Forms.TextBox
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.SearchBox = New Dalnoren.SearchBox
        Me.bwAPConsumables1 = New System.ComponentModel.BackgroundWorker
        Me.tlpHome = New System.Windows.Forms.TableLayoutPanel
        Me.HomePanel10 = New System.Windows.Forms.Panel
        Me.HomePictureBox10 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc10 = New System.Windows.Forms.Label
        Me.HomePanel9 = New System.Windows.Forms.Panel
        Me.HomePictureBox9 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc9 = New System.Windows.Forms.Label
        Me.HomePanel8 = New System.Windows.Forms.Panel
        Me.HomePictureBox8 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc8 = New System.Windows.Forms.Label
        Me.HomePanel7 = New System.Windows.Forms.Panel
        Me.HomePictureBox7 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc7 = New System.Windows.Forms.Label
        Me.HomePanel6 = New System.Windows.Forms.Panel
        Me.HomePictureBox6 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc6 = New System.Windows.Forms.Label
        Me.HomePanel5 = New System.Windows.Forms.Panel
        Me.pnlNoSupps = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdQuit2 = New System.Windows.Forms.Button
        Me.HomePictureBox5 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc5 = New System.Windows.Forms.Label
        Me.HomePanel4 = New System.Windows.Forms.Panel
        Me.HomePictureBox4 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc4 = New System.Windows.Forms.Label
        Me.HomePanel3 = New System.Windows.Forms.Panel
        Me.HomePictureBox3 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc3 = New System.Windows.Forms.Label
        Me.HomePanel2 = New System.Windows.Forms.Panel
        Me.HomePictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc2 = New System.Windows.Forms.Label
        Me.HomePanel1 = New System.Windows.Forms.Panel
        Me.HomePictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSupplierDesc1 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.btnHomeQuit = New System.Windows.Forms.Button
        Me.lblHomePageNo = New System.Windows.Forms.Label
        Me.btnHomePrev = New System.Windows.Forms.Button
        Me.btnHomeNext = New System.Windows.Forms.Button
        Me.typMain.SuspendLayout()
        Me.pnlNav.SuspendLayout()
        Me.typProdGrid.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFilter.SuspendLayout()
        Me.pnlFilterHeader.SuspendLayout()
        Me.pnlToolBar.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpHome.SuspendLayout()
        Me.HomePanel10.SuspendLayout()
        CType(Me.HomePictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel9.SuspendLayout()
        CType(Me.HomePictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel8.SuspendLayout()
        CType(Me.HomePictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel7.SuspendLayout()
        CType(Me.HomePictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel6.SuspendLayout()
        CType(Me.HomePictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel5.SuspendLayout()
        Me.pnlNoSupps.SuspendLayout()
        CType(Me.HomePictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel4.SuspendLayout()
        CType(Me.HomePictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel3.SuspendLayout()
        CType(Me.HomePictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel2.SuspendLayout()
        CType(Me.HomePictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HomePanel1.SuspendLayout()
        CType(Me.HomePictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'typMain
        '
        Me.typMain.ColumnCount = 2
        Me.typMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.typMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.typMain.Controls.Add(Me.pnlNav, 0, 3)
        Me.typMain.Controls.Add(Me.typProdGrid, 1, 2)
        Me.typMain.Controls.Add(Me.pnlButtonFilters, 0, 1)
        Me.typMain.Controls.Add(Me.pnlFilter, 0, 2)
        Me.typMain.Controls.Add(Me.pnlToolBar, 0, 0)
        Me.typMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.typMain.Location = New System.Drawing.Point(0, 0)
        Me.typMain.Name = "typMain"
        Me.typMain.RowCount = 4
        Me.typMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.409751!))
        Me.typMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.typMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.59025!))
        Me.typMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.typMain.Size = New System.Drawing.Size(1077, 711)
        Me.typMain.TabIndex = 0
        '
        'pnlNav
        '
        Me.typMain.SetColumnSpan(Me.pnlNav, 2)
        Me.pnlNav.Controls.Add(Me.lblPageNo)
        Me.pnlNav.Controls.Add(Me.btnBasket)
        Me.pnlNav.Controls.Add(Me.btnPage1)
        Me.pnlNav.Controls.Add(Me.cmdQuit)
        Me.pnlNav.Controls.Add(Me.btnPrev)
        Me.pnlNav.Controls.Add(Me.btnNext)
        Me.pnlNav.Controls.Add(Me.btnPage5)
        Me.pnlNav.Controls.Add(Me.lblGapSeperator2)
        Me.pnlNav.Controls.Add(Me.btnPage4)
        Me.pnlNav.Controls.Add(Me.lblGapSeperator1)
        Me.pnlNav.Controls.Add(Me.btnPage3)
        Me.pnlNav.Controls.Add(Me.btnPage2)
        Me.pnlNav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNav.Location = New System.Drawing.Point(3, 680)
        Me.pnlNav.Name = "pnlNav"
        Me.pnlNav.Size = New System.Drawing.Size(1071, 28)
        Me.pnlNav.TabIndex = 0
        '
        'lblPageNo
        '
        Me.lblPageNo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPageNo.AutoSize = True
        Me.lblPageNo.Location = New System.Drawing.Point(761, 8)
        Me.lblPageNo.Name = "lblPageNo"
        Me.lblPageNo.Size = New System.Drawing.Size(62, 13)
        Me.lblPageNo.TabIndex = 40
        Me.lblPageNo.Text = "Page 0 of 0"
        '
        'btnBasket
        '
        Me.btnBasket.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBasket.BackColor = System.Drawing.Color.SteelBlue
        Me.btnBasket.FlatAppearance.BorderSize = 0
        Me.btnBasket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBasket.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBasket.ForeColor = System.Drawing.Color.White
        Me.btnBasket.Location = New System.Drawing.Point(939, 0)
        Me.btnBasket.Name = "btnBasket"
        Me.btnBasket.Size = New System.Drawing.Size(130, 27)
        Me.btnBasket.TabIndex = 0
        Me.btnBasket.Text = "VIEW BASKET (0)"
        Me.btnBasket.UseVisualStyleBackColor = False
        '
        'btnPage1
        '
        Me.btnPage1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnPage1.FlatAppearance.BorderSize = 0
        Me.btnPage1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage1.ForeColor = System.Drawing.Color.White
        Me.btnPage1.Location = New System.Drawing.Point(157, 1)
        Me.btnPage1.Name = "btnPage1"
        Me.btnPage1.Size = New System.Drawing.Size(22, 27)
        Me.btnPage1.TabIndex = 31
        Me.btnPage1.Text = "1"
        Me.btnPage1.UseVisualStyleBackColor = False
        Me.btnPage1.Visible = False
        '
        'cmdQuit
        '
        Me.cmdQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdQuit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdQuit.FlatAppearance.BorderSize = 0
        Me.cmdQuit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuit.ForeColor = System.Drawing.Color.White
        Me.cmdQuit.Location = New System.Drawing.Point(0, 0)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(122, 28)
        Me.cmdQuit.TabIndex = 39
        Me.cmdQuit.Text = "QUIT"
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'btnPrev
        '
        Me.btnPrev.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPrev.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnPrev.Enabled = False
        Me.btnPrev.FlatAppearance.BorderSize = 0
        Me.btnPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.ForeColor = System.Drawing.Color.White
        Me.btnPrev.Location = New System.Drawing.Point(404, 0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(127, 27)
        Me.btnPrev.TabIndex = 29
        Me.btnPrev.Text = "<< Previous Page"
        Me.btnPrev.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnNext.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnNext.Enabled = False
        Me.btnNext.FlatAppearance.BorderSize = 0
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(539, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(127, 27)
        Me.btnNext.TabIndex = 30
        Me.btnNext.Text = "Next Page >>"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnPage5
        '
        Me.btnPage5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnPage5.FlatAppearance.BorderSize = 0
        Me.btnPage5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage5.ForeColor = System.Drawing.Color.White
        Me.btnPage5.Location = New System.Drawing.Point(319, 1)
        Me.btnPage5.Name = "btnPage5"
        Me.btnPage5.Size = New System.Drawing.Size(22, 27)
        Me.btnPage5.TabIndex = 36
        Me.btnPage5.Text = "9"
        Me.btnPage5.UseVisualStyleBackColor = False
        Me.btnPage5.Visible = False
        '
        'lblGapSeperator2
        '
        Me.lblGapSeperator2.AutoSize = True
        Me.lblGapSeperator2.Location = New System.Drawing.Point(294, 8)
        Me.lblGapSeperator2.Name = "lblGapSeperator2"
        Me.lblGapSeperator2.Size = New System.Drawing.Size(19, 13)
        Me.lblGapSeperator2.TabIndex = 37
        Me.lblGapSeperator2.Text = "..."
        Me.lblGapSeperator2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGapSeperator2.Visible = False
        '
        'btnPage4
        '
        Me.btnPage4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnPage4.FlatAppearance.BorderSize = 0
        Me.btnPage4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage4.ForeColor = System.Drawing.Color.White
        Me.btnPage4.Location = New System.Drawing.Point(266, 1)
        Me.btnPage4.Name = "btnPage4"
        Me.btnPage4.Size = New System.Drawing.Size(22, 27)
        Me.btnPage4.TabIndex = 35
        Me.btnPage4.Text = "5"
        Me.btnPage4.UseVisualStyleBackColor = False
        Me.btnPage4.Visible = False
        '
        'lblGapSeperator1
        '
        Me.lblGapSeperator1.AutoSize = True
        Me.lblGapSeperator1.Location = New System.Drawing.Point(185, 8)
        Me.lblGapSeperator1.Name = "lblGapSeperator1"
        Me.lblGapSeperator1.Size = New System.Drawing.Size(19, 13)
        Me.lblGapSeperator1.TabIndex = 38
        Me.lblGapSeperator1.Text = "..."
        Me.lblGapSeperator1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGapSeperator1.Visible = False
        '
        'btnPage3
        '
        Me.btnPage3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnPage3.FlatAppearance.BorderSize = 0
        Me.btnPage3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage3.ForeColor = System.Drawing.Color.White
        Me.btnPage3.Location = New System.Drawing.Point(238, 1)
        Me.btnPage3.Name = "btnPage3"
        Me.btnPage3.Size = New System.Drawing.Size(22, 27)
        Me.btnPage3.TabIndex = 34
        Me.btnPage3.Text = "4"
        Me.btnPage3.UseVisualStyleBackColor = False
        Me.btnPage3.Visible = False
        '
        'btnPage2
        '
        Me.btnPage2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnPage2.FlatAppearance.BorderSize = 0
        Me.btnPage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPage2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPage2.ForeColor = System.Drawing.Color.White
        Me.btnPage2.Location = New System.Drawing.Point(210, 1)
        Me.btnPage2.Name = "btnPage2"
        Me.btnPage2.Size = New System.Drawing.Size(22, 27)
        Me.btnPage2.TabIndex = 33
        Me.btnPage2.Text = "3"
        Me.btnPage2.UseVisualStyleBackColor = False
        Me.btnPage2.Visible = False
        '
        'typProdGrid
        '
        Me.typProdGrid.ColumnCount = 5
        Me.typProdGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.typProdGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.typProdGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.typProdGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.typProdGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.typProdGrid.Controls.Add(Me.Panel10, 4, 1)
        Me.typProdGrid.Controls.Add(Me.Panel9, 3, 1)
        Me.typProdGrid.Controls.Add(Me.Panel8, 2, 1)
        Me.typProdGrid.Controls.Add(Me.Panel7, 1, 1)
        Me.typProdGrid.Controls.Add(Me.Panel6, 0, 1)
        Me.typProdGrid.Controls.Add(Me.Panel5, 4, 0)
        Me.typProdGrid.Controls.Add(Me.Panel4, 3, 0)
        Me.typProdGrid.Controls.Add(Me.Panel3, 2, 0)
        Me.typProdGrid.Controls.Add(Me.Panel2, 1, 0)
        Me.typProdGrid.Controls.Add(Me.Panel1, 0, 0)
        Me.typProdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.typProdGrid.Location = New System.Drawing.Point(216, 80)
        Me.typProdGrid.Margin = New System.Windows.Forms.Padding(1)
        Me.typProdGrid.Name = "typProdGrid"
        Me.typProdGrid.RowCount = 2
        Me.typProdGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.typProdGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.typProdGrid.Size = New System.Drawing.Size(860, 596)
        Me.typProdGrid.TabIndex = 3
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.btnAdd10)
        Me.Panel10.Controls.Add(Me.PictureBox10)
        Me.Panel10.Controls.Add(Me.btnMinus10)
        Me.Panel10.Controls.Add(Me.btnPlus10)
        Me.Panel10.Controls.Add(Me.txtQty10)
        Me.Panel10.Controls.Add(Me.lblPrice10)
        Me.Panel10.Controls.Add(Me.txtAvailable10)
        Me.Panel10.Controls.Add(Me.lblAvailable10)
        Me.Panel10.Controls.Add(Me.lblPartNo10)
        Me.Panel10.Controls.Add(Me.lblPart10)
        Me.Panel10.Controls.Add(Me.lblBrand10)
        Me.Panel10.Controls.Add(Me.lblBrd10)
        Me.Panel10.Controls.Add(Me.lblSupplier10)
        Me.Panel10.Controls.Add(Me.lblSupp10)
        Me.Panel10.Controls.Add(Me.lblProdDesc10)
        Me.Panel10.Controls.Add(Me.btnSelect10)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(691, 301)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(166, 292)
        Me.Panel10.TabIndex = 9
        '
        'btnAdd10
        '
        Me.btnAdd10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd10.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd10.FlatAppearance.BorderSize = 0
        Me.btnAdd10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd10.ForeColor = System.Drawing.Color.White
        Me.btnAdd10.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd10.Name = "btnAdd10"
        Me.btnAdd10.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd10.TabIndex = 31
        Me.btnAdd10.Text = "Add"
        Me.btnAdd10.UseVisualStyleBackColor = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox10.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox10.TabIndex = 30
        Me.PictureBox10.TabStop = False
        '
        'btnMinus10
        '
        Me.btnMinus10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus10.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus10.Name = "btnMinus10"
        Me.btnMinus10.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus10.TabIndex = 28
        Me.btnMinus10.Text = "-"
        Me.btnMinus10.UseVisualStyleBackColor = True
        '
        'btnPlus10
        '
        Me.btnPlus10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus10.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus10.Name = "btnPlus10"
        Me.btnPlus10.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus10.TabIndex = 27
        Me.btnPlus10.Text = "+"
        Me.btnPlus10.UseVisualStyleBackColor = True
        '
        'txtQty10
        '
        Me.txtQty10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty10.Location = New System.Drawing.Point(109, 204)
        Me.txtQty10.Name = "txtQty10"
        Me.txtQty10.Size = New System.Drawing.Size(26, 21)
        Me.txtQty10.TabIndex = 26
        Me.txtQty10.Text = "1"
        Me.txtQty10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice10
        '
        Me.lblPrice10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice10.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice10.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice10.Name = "lblPrice10"
        Me.lblPrice10.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice10.TabIndex = 25
        Me.lblPrice10.Text = "£0.00"
        Me.lblPrice10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable10
        '
        Me.txtAvailable10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable10.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable10.Name = "txtAvailable10"
        Me.txtAvailable10.ReadOnly = True
        Me.txtAvailable10.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable10.TabIndex = 23
        Me.txtAvailable10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable10
        '
        Me.lblAvailable10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable10.AutoSize = True
        Me.lblAvailable10.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable10.Name = "lblAvailable10"
        Me.lblAvailable10.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable10.TabIndex = 22
        Me.lblAvailable10.Text = "Free"
        '
        'lblPartNo10
        '
        Me.lblPartNo10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo10.AutoSize = True
        Me.lblPartNo10.Location = New System.Drawing.Point(58, 178)
        Me.lblPartNo10.Name = "lblPartNo10"
        Me.lblPartNo10.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo10.TabIndex = 21
        Me.lblPartNo10.Text = "Part Number"
        '
        'lblPart10
        '
        Me.lblPart10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart10.AutoSize = True
        Me.lblPart10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart10.Location = New System.Drawing.Point(5, 178)
        Me.lblPart10.Name = "lblPart10"
        Me.lblPart10.Size = New System.Drawing.Size(54, 13)
        Me.lblPart10.TabIndex = 20
        Me.lblPart10.Text = "Part No.:"
        '
        'lblBrand10
        '
        Me.lblBrand10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand10.AutoSize = True
        Me.lblBrand10.Location = New System.Drawing.Point(58, 165)
        Me.lblBrand10.Name = "lblBrand10"
        Me.lblBrand10.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand10.TabIndex = 19
        Me.lblBrand10.Text = "Brand"
        '
        'lblBrd10
        '
        Me.lblBrd10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd10.AutoSize = True
        Me.lblBrd10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd10.Location = New System.Drawing.Point(16, 165)
        Me.lblBrd10.Name = "lblBrd10"
        Me.lblBrd10.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd10.TabIndex = 18
        Me.lblBrd10.Text = "Brand:"
        '
        'lblSupplier10
        '
        Me.lblSupplier10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier10.AutoSize = True
        Me.lblSupplier10.Location = New System.Drawing.Point(58, 152)
        Me.lblSupplier10.Name = "lblSupplier10"
        Me.lblSupplier10.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier10.TabIndex = 17
        Me.lblSupplier10.Text = "Supplier"
        '
        'lblSupp10
        '
        Me.lblSupp10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp10.AutoSize = True
        Me.lblSupp10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp10.Location = New System.Drawing.Point(3, 152)
        Me.lblSupp10.Name = "lblSupp10"
        Me.lblSupp10.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp10.TabIndex = 16
        Me.lblSupp10.Text = "Supplier:"
        '
        'lblProdDesc10
        '
        Me.lblProdDesc10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc10.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc10.Name = "lblProdDesc10"
        Me.lblProdDesc10.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc10.TabIndex = 15
        Me.lblProdDesc10.Text = "Product Description"
        Me.lblProdDesc10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect10
        '
        Me.btnSelect10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect10.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect10.FlatAppearance.BorderSize = 0
        Me.btnSelect10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect10.ForeColor = System.Drawing.Color.White
        Me.btnSelect10.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect10.Name = "btnSelect10"
        Me.btnSelect10.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect10.TabIndex = 2
        Me.btnSelect10.Text = "more info"
        Me.btnSelect10.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.btnAdd9)
        Me.Panel9.Controls.Add(Me.PictureBox9)
        Me.Panel9.Controls.Add(Me.btnMinus9)
        Me.Panel9.Controls.Add(Me.btnPlus9)
        Me.Panel9.Controls.Add(Me.txtQty9)
        Me.Panel9.Controls.Add(Me.lblPrice9)
        Me.Panel9.Controls.Add(Me.txtAvailable9)
        Me.Panel9.Controls.Add(Me.lblAvailable9)
        Me.Panel9.Controls.Add(Me.lblPartNo9)
        Me.Panel9.Controls.Add(Me.lblPart9)
        Me.Panel9.Controls.Add(Me.lblBrand9)
        Me.Panel9.Controls.Add(Me.lblBrd9)
        Me.Panel9.Controls.Add(Me.lblSupplier9)
        Me.Panel9.Controls.Add(Me.lblSupp9)
        Me.Panel9.Controls.Add(Me.lblProdDesc9)
        Me.Panel9.Controls.Add(Me.btnSelect9)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(519, 301)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(166, 292)
        Me.Panel9.TabIndex = 8
        '
        'btnAdd9
        '
        Me.btnAdd9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd9.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd9.FlatAppearance.BorderSize = 0
        Me.btnAdd9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd9.ForeColor = System.Drawing.Color.White
        Me.btnAdd9.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd9.Name = "btnAdd9"
        Me.btnAdd9.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd9.TabIndex = 31
        Me.btnAdd9.Text = "Add"
        Me.btnAdd9.UseVisualStyleBackColor = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox9.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox9.TabIndex = 30
        Me.PictureBox9.TabStop = False
        '
        'btnMinus9
        '
        Me.btnMinus9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus9.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus9.Name = "btnMinus9"
        Me.btnMinus9.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus9.TabIndex = 28
        Me.btnMinus9.Text = "-"
        Me.btnMinus9.UseVisualStyleBackColor = True
        '
        'btnPlus9
        '
        Me.btnPlus9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus9.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus9.Name = "btnPlus9"
        Me.btnPlus9.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus9.TabIndex = 27
        Me.btnPlus9.Text = "+"
        Me.btnPlus9.UseVisualStyleBackColor = True
        '
        'txtQty9
        '
        Me.txtQty9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty9.Location = New System.Drawing.Point(109, 204)
        Me.txtQty9.Name = "txtQty9"
        Me.txtQty9.Size = New System.Drawing.Size(26, 21)
        Me.txtQty9.TabIndex = 26
        Me.txtQty9.Text = "1"
        Me.txtQty9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice9
        '
        Me.lblPrice9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice9.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice9.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice9.Name = "lblPrice9"
        Me.lblPrice9.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice9.TabIndex = 25
        Me.lblPrice9.Text = "£0.00"
        Me.lblPrice9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable9
        '
        Me.txtAvailable9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable9.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable9.Name = "txtAvailable9"
        Me.txtAvailable9.ReadOnly = True
        Me.txtAvailable9.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable9.TabIndex = 23
        Me.txtAvailable9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable9
        '
        Me.lblAvailable9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable9.AutoSize = True
        Me.lblAvailable9.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable9.Name = "lblAvailable9"
        Me.lblAvailable9.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable9.TabIndex = 22
        Me.lblAvailable9.Text = "Free"
        '
        'lblPartNo9
        '
        Me.lblPartNo9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo9.AutoSize = True
        Me.lblPartNo9.Location = New System.Drawing.Point(57, 178)
        Me.lblPartNo9.Name = "lblPartNo9"
        Me.lblPartNo9.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo9.TabIndex = 21
        Me.lblPartNo9.Text = "Part Number"
        '
        'lblPart9
        '
        Me.lblPart9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart9.AutoSize = True
        Me.lblPart9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart9.Location = New System.Drawing.Point(5, 178)
        Me.lblPart9.Name = "lblPart9"
        Me.lblPart9.Size = New System.Drawing.Size(54, 13)
        Me.lblPart9.TabIndex = 20
        Me.lblPart9.Text = "Part No.:"
        '
        'lblBrand9
        '
        Me.lblBrand9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand9.AutoSize = True
        Me.lblBrand9.Location = New System.Drawing.Point(57, 165)
        Me.lblBrand9.Name = "lblBrand9"
        Me.lblBrand9.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand9.TabIndex = 19
        Me.lblBrand9.Text = "Brand"
        '
        'lblBrd9
        '
        Me.lblBrd9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd9.AutoSize = True
        Me.lblBrd9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd9.Location = New System.Drawing.Point(16, 165)
        Me.lblBrd9.Name = "lblBrd9"
        Me.lblBrd9.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd9.TabIndex = 18
        Me.lblBrd9.Text = "Brand:"
        '
        'lblSupplier9
        '
        Me.lblSupplier9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier9.AutoSize = True
        Me.lblSupplier9.Location = New System.Drawing.Point(57, 152)
        Me.lblSupplier9.Name = "lblSupplier9"
        Me.lblSupplier9.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier9.TabIndex = 17
        Me.lblSupplier9.Text = "Supplier"
        '
        'lblSupp9
        '
        Me.lblSupp9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp9.AutoSize = True
        Me.lblSupp9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp9.Location = New System.Drawing.Point(3, 152)
        Me.lblSupp9.Name = "lblSupp9"
        Me.lblSupp9.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp9.TabIndex = 16
        Me.lblSupp9.Text = "Supplier:"
        '
        'lblProdDesc9
        '
        Me.lblProdDesc9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc9.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc9.Name = "lblProdDesc9"
        Me.lblProdDesc9.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc9.TabIndex = 15
        Me.lblProdDesc9.Text = "Product Description"
        Me.lblProdDesc9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect9
        '
        Me.btnSelect9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect9.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect9.FlatAppearance.BorderSize = 0
        Me.btnSelect9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect9.ForeColor = System.Drawing.Color.White
        Me.btnSelect9.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect9.Name = "btnSelect9"
        Me.btnSelect9.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect9.TabIndex = 2
        Me.btnSelect9.Text = "more info"
        Me.btnSelect9.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.btnAdd8)
        Me.Panel8.Controls.Add(Me.PictureBox8)
        Me.Panel8.Controls.Add(Me.btnMinus8)
        Me.Panel8.Controls.Add(Me.btnPlus8)
        Me.Panel8.Controls.Add(Me.txtQty8)
        Me.Panel8.Controls.Add(Me.lblPrice8)
        Me.Panel8.Controls.Add(Me.txtAvailable8)
        Me.Panel8.Controls.Add(Me.lblAvailable8)
        Me.Panel8.Controls.Add(Me.lblPartNo8)
        Me.Panel8.Controls.Add(Me.lblPart8)
        Me.Panel8.Controls.Add(Me.lblBrand8)
        Me.Panel8.Controls.Add(Me.lblBrd8)
        Me.Panel8.Controls.Add(Me.lblSupplier8)
        Me.Panel8.Controls.Add(Me.lblSupp8)
        Me.Panel8.Controls.Add(Me.lblProdDesc8)
        Me.Panel8.Controls.Add(Me.btnSelect8)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(347, 301)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(166, 292)
        Me.Panel8.TabIndex = 7
        '
        'btnAdd8
        '
        Me.btnAdd8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd8.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd8.FlatAppearance.BorderSize = 0
        Me.btnAdd8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd8.ForeColor = System.Drawing.Color.White
        Me.btnAdd8.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd8.Name = "btnAdd8"
        Me.btnAdd8.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd8.TabIndex = 31
        Me.btnAdd8.Text = "Add"
        Me.btnAdd8.UseVisualStyleBackColor = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox8.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox8.TabIndex = 30
        Me.PictureBox8.TabStop = False
        '
        'btnMinus8
        '
        Me.btnMinus8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus8.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus8.Name = "btnMinus8"
        Me.btnMinus8.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus8.TabIndex = 28
        Me.btnMinus8.Text = "-"
        Me.btnMinus8.UseVisualStyleBackColor = True
        '
        'btnPlus8
        '
        Me.btnPlus8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus8.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus8.Name = "btnPlus8"
        Me.btnPlus8.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus8.TabIndex = 27
        Me.btnPlus8.Text = "+"
        Me.btnPlus8.UseVisualStyleBackColor = True
        '
        'txtQty8
        '
        Me.txtQty8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty8.Location = New System.Drawing.Point(109, 204)
        Me.txtQty8.Name = "txtQty8"
        Me.txtQty8.Size = New System.Drawing.Size(26, 21)
        Me.txtQty8.TabIndex = 26
        Me.txtQty8.Text = "1"
        Me.txtQty8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice8
        '
        Me.lblPrice8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice8.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice8.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice8.Name = "lblPrice8"
        Me.lblPrice8.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice8.TabIndex = 25
        Me.lblPrice8.Text = "£0.00"
        Me.lblPrice8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable8
        '
        Me.txtAvailable8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable8.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable8.Name = "txtAvailable8"
        Me.txtAvailable8.ReadOnly = True
        Me.txtAvailable8.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable8.TabIndex = 23
        Me.txtAvailable8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable8
        '
        Me.lblAvailable8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable8.AutoSize = True
        Me.lblAvailable8.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable8.Name = "lblAvailable8"
        Me.lblAvailable8.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable8.TabIndex = 22
        Me.lblAvailable8.Text = "Free"
        '
        'lblPartNo8
        '
        Me.lblPartNo8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo8.AutoSize = True
        Me.lblPartNo8.Location = New System.Drawing.Point(58, 178)
        Me.lblPartNo8.Name = "lblPartNo8"
        Me.lblPartNo8.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo8.TabIndex = 21
        Me.lblPartNo8.Text = "Part Number"
        '
        'lblPart8
        '
        Me.lblPart8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart8.AutoSize = True
        Me.lblPart8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart8.Location = New System.Drawing.Point(5, 178)
        Me.lblPart8.Name = "lblPart8"
        Me.lblPart8.Size = New System.Drawing.Size(54, 13)
        Me.lblPart8.TabIndex = 20
        Me.lblPart8.Text = "Part No.:"
        '
        'lblBrand8
        '
        Me.lblBrand8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand8.AutoSize = True
        Me.lblBrand8.Location = New System.Drawing.Point(58, 165)
        Me.lblBrand8.Name = "lblBrand8"
        Me.lblBrand8.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand8.TabIndex = 19
        Me.lblBrand8.Text = "Brand"
        '
        'lblBrd8
        '
        Me.lblBrd8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd8.AutoSize = True
        Me.lblBrd8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd8.Location = New System.Drawing.Point(15, 165)
        Me.lblBrd8.Name = "lblBrd8"
        Me.lblBrd8.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd8.TabIndex = 18
        Me.lblBrd8.Text = "Brand:"
        '
        'lblSupplier8
        '
        Me.lblSupplier8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier8.AutoSize = True
        Me.lblSupplier8.Location = New System.Drawing.Point(58, 152)
        Me.lblSupplier8.Name = "lblSupplier8"
        Me.lblSupplier8.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier8.TabIndex = 17
        Me.lblSupplier8.Text = "Supplier"
        '
        'lblSupp8
        '
        Me.lblSupp8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp8.AutoSize = True
        Me.lblSupp8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp8.Location = New System.Drawing.Point(2, 152)
        Me.lblSupp8.Name = "lblSupp8"
        Me.lblSupp8.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp8.TabIndex = 16
        Me.lblSupp8.Text = "Supplier:"
        '
        'lblProdDesc8
        '
        Me.lblProdDesc8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc8.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc8.Name = "lblProdDesc8"
        Me.lblProdDesc8.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc8.TabIndex = 15
        Me.lblProdDesc8.Text = "Product Description"
        Me.lblProdDesc8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect8
        '
        Me.btnSelect8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect8.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect8.FlatAppearance.BorderSize = 0
        Me.btnSelect8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect8.ForeColor = System.Drawing.Color.White
        Me.btnSelect8.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect8.Name = "btnSelect8"
        Me.btnSelect8.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect8.TabIndex = 2
        Me.btnSelect8.Text = "more info"
        Me.btnSelect8.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.btnAdd7)
        Me.Panel7.Controls.Add(Me.PictureBox7)
        Me.Panel7.Controls.Add(Me.btnMinus7)
        Me.Panel7.Controls.Add(Me.btnPlus7)
        Me.Panel7.Controls.Add(Me.txtQty7)
        Me.Panel7.Controls.Add(Me.lblPrice7)
        Me.Panel7.Controls.Add(Me.txtAvailable7)
        Me.Panel7.Controls.Add(Me.lblAvailable7)
        Me.Panel7.Controls.Add(Me.lblPartNo7)
        Me.Panel7.Controls.Add(Me.lblPart7)
        Me.Panel7.Controls.Add(Me.lblBrand7)
        Me.Panel7.Controls.Add(Me.lblBrd7)
        Me.Panel7.Controls.Add(Me.lblSupplier7)
        Me.Panel7.Controls.Add(Me.lblSupp7)
        Me.Panel7.Controls.Add(Me.lblProdDesc7)
        Me.Panel7.Controls.Add(Me.btnSelect7)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(175, 301)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(166, 292)
        Me.Panel7.TabIndex = 6
        '
        'btnAdd7
        '
        Me.btnAdd7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd7.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd7.FlatAppearance.BorderSize = 0
        Me.btnAdd7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd7.ForeColor = System.Drawing.Color.White
        Me.btnAdd7.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd7.Name = "btnAdd7"
        Me.btnAdd7.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd7.TabIndex = 31
        Me.btnAdd7.Text = "Add"
        Me.btnAdd7.UseVisualStyleBackColor = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox7.TabIndex = 30
        Me.PictureBox7.TabStop = False
        '
        'btnMinus7
        '
        Me.btnMinus7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus7.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus7.Name = "btnMinus7"
        Me.btnMinus7.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus7.TabIndex = 28
        Me.btnMinus7.Text = "-"
        Me.btnMinus7.UseVisualStyleBackColor = True
        '
        'btnPlus7
        '
        Me.btnPlus7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus7.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus7.Name = "btnPlus7"
        Me.btnPlus7.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus7.TabIndex = 27
        Me.btnPlus7.Text = "+"
        Me.btnPlus7.UseVisualStyleBackColor = True
        '
        'txtQty7
        '
        Me.txtQty7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty7.Location = New System.Drawing.Point(109, 204)
        Me.txtQty7.Name = "txtQty7"
        Me.txtQty7.Size = New System.Drawing.Size(26, 21)
        Me.txtQty7.TabIndex = 26
        Me.txtQty7.Text = "1"
        Me.txtQty7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice7
        '
        Me.lblPrice7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice7.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice7.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice7.Name = "lblPrice7"
        Me.lblPrice7.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice7.TabIndex = 25
        Me.lblPrice7.Text = "£0.00"
        Me.lblPrice7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable7
        '
        Me.txtAvailable7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable7.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable7.Name = "txtAvailable7"
        Me.txtAvailable7.ReadOnly = True
        Me.txtAvailable7.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable7.TabIndex = 23
        Me.txtAvailable7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable7
        '
        Me.lblAvailable7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable7.AutoSize = True
        Me.lblAvailable7.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable7.Name = "lblAvailable7"
        Me.lblAvailable7.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable7.TabIndex = 22
        Me.lblAvailable7.Text = "Free"
        '
        'lblPartNo7
        '
        Me.lblPartNo7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo7.AutoSize = True
        Me.lblPartNo7.Location = New System.Drawing.Point(57, 178)
        Me.lblPartNo7.Name = "lblPartNo7"
        Me.lblPartNo7.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo7.TabIndex = 21
        Me.lblPartNo7.Text = "Part Number"
        '
        'lblPart7
        '
        Me.lblPart7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart7.AutoSize = True
        Me.lblPart7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart7.Location = New System.Drawing.Point(5, 178)
        Me.lblPart7.Name = "lblPart7"
        Me.lblPart7.Size = New System.Drawing.Size(54, 13)
        Me.lblPart7.TabIndex = 20
        Me.lblPart7.Text = "Part No.:"
        '
        'lblBrand7
        '
        Me.lblBrand7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand7.AutoSize = True
        Me.lblBrand7.Location = New System.Drawing.Point(57, 165)
        Me.lblBrand7.Name = "lblBrand7"
        Me.lblBrand7.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand7.TabIndex = 19
        Me.lblBrand7.Text = "Brand"
        '
        'lblBrd7
        '
        Me.lblBrd7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd7.AutoSize = True
        Me.lblBrd7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd7.Location = New System.Drawing.Point(16, 165)
        Me.lblBrd7.Name = "lblBrd7"
        Me.lblBrd7.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd7.TabIndex = 18
        Me.lblBrd7.Text = "Brand:"
        '
        'lblSupplier7
        '
        Me.lblSupplier7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier7.AutoSize = True
        Me.lblSupplier7.Location = New System.Drawing.Point(57, 152)
        Me.lblSupplier7.Name = "lblSupplier7"
        Me.lblSupplier7.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier7.TabIndex = 17
        Me.lblSupplier7.Text = "Supplier"
        '
        'lblSupp7
        '
        Me.lblSupp7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp7.AutoSize = True
        Me.lblSupp7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp7.Location = New System.Drawing.Point(3, 152)
        Me.lblSupp7.Name = "lblSupp7"
        Me.lblSupp7.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp7.TabIndex = 16
        Me.lblSupp7.Text = "Supplier:"
        '
        'lblProdDesc7
        '
        Me.lblProdDesc7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc7.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc7.Name = "lblProdDesc7"
        Me.lblProdDesc7.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc7.TabIndex = 15
        Me.lblProdDesc7.Text = "Product Description"
        Me.lblProdDesc7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect7
        '
        Me.btnSelect7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect7.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect7.FlatAppearance.BorderSize = 0
        Me.btnSelect7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect7.ForeColor = System.Drawing.Color.White
        Me.btnSelect7.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect7.Name = "btnSelect7"
        Me.btnSelect7.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect7.TabIndex = 2
        Me.btnSelect7.Text = "more info"
        Me.btnSelect7.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btnAdd6)
        Me.Panel6.Controls.Add(Me.PictureBox6)
        Me.Panel6.Controls.Add(Me.btnMinus6)
        Me.Panel6.Controls.Add(Me.btnPlus6)
        Me.Panel6.Controls.Add(Me.txtQty6)
        Me.Panel6.Controls.Add(Me.lblPrice6)
        Me.Panel6.Controls.Add(Me.btnSelect6)
        Me.Panel6.Controls.Add(Me.txtAvailable6)
        Me.Panel6.Controls.Add(Me.lblProdDesc6)
        Me.Panel6.Controls.Add(Me.lblAvailable6)
        Me.Panel6.Controls.Add(Me.lblSupp6)
        Me.Panel6.Controls.Add(Me.lblPartNo6)
        Me.Panel6.Controls.Add(Me.lblSupplier6)
        Me.Panel6.Controls.Add(Me.lblPart6)
        Me.Panel6.Controls.Add(Me.lblBrd6)
        Me.Panel6.Controls.Add(Me.lblBrand6)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 301)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(166, 292)
        Me.Panel6.TabIndex = 5
        '
        'btnAdd6
        '
        Me.btnAdd6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd6.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd6.FlatAppearance.BorderSize = 0
        Me.btnAdd6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd6.ForeColor = System.Drawing.Color.White
        Me.btnAdd6.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd6.Name = "btnAdd6"
        Me.btnAdd6.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd6.TabIndex = 31
        Me.btnAdd6.Text = "Add"
        Me.btnAdd6.UseVisualStyleBackColor = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox6.TabIndex = 30
        Me.PictureBox6.TabStop = False
        '
        'btnMinus6
        '
        Me.btnMinus6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus6.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus6.Name = "btnMinus6"
        Me.btnMinus6.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus6.TabIndex = 28
        Me.btnMinus6.Text = "-"
        Me.btnMinus6.UseVisualStyleBackColor = True
        '
        'btnPlus6
        '
        Me.btnPlus6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus6.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus6.Name = "btnPlus6"
        Me.btnPlus6.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus6.TabIndex = 27
        Me.btnPlus6.Text = "+"
        Me.btnPlus6.UseVisualStyleBackColor = True
        '
        'txtQty6
        '
        Me.txtQty6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty6.Location = New System.Drawing.Point(109, 204)
        Me.txtQty6.Name = "txtQty6"
        Me.txtQty6.Size = New System.Drawing.Size(26, 21)
        Me.txtQty6.TabIndex = 26
        Me.txtQty6.Text = "1"
        Me.txtQty6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice6
        '
        Me.lblPrice6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice6.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice6.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice6.Name = "lblPrice6"
        Me.lblPrice6.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice6.TabIndex = 25
        Me.lblPrice6.Text = "£0.00"
        Me.lblPrice6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect6
        '
        Me.btnSelect6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect6.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect6.FlatAppearance.BorderSize = 0
        Me.btnSelect6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect6.ForeColor = System.Drawing.Color.White
        Me.btnSelect6.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect6.Name = "btnSelect6"
        Me.btnSelect6.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect6.TabIndex = 2
        Me.btnSelect6.Text = "more info"
        Me.btnSelect6.UseVisualStyleBackColor = False
        '
        'txtAvailable6
        '
        Me.txtAvailable6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable6.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable6.Name = "txtAvailable6"
        Me.txtAvailable6.ReadOnly = True
        Me.txtAvailable6.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable6.TabIndex = 23
        Me.txtAvailable6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblProdDesc6
        '
        Me.lblProdDesc6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc6.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc6.Name = "lblProdDesc6"
        Me.lblProdDesc6.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc6.TabIndex = 15
        Me.lblProdDesc6.Text = "Product Description"
        Me.lblProdDesc6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAvailable6
        '
        Me.lblAvailable6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable6.AutoSize = True
        Me.lblAvailable6.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable6.Name = "lblAvailable6"
        Me.lblAvailable6.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable6.TabIndex = 22
        Me.lblAvailable6.Text = "Free"
        '
        'lblSupp6
        '
        Me.lblSupp6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp6.AutoSize = True
        Me.lblSupp6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp6.Location = New System.Drawing.Point(2, 152)
        Me.lblSupp6.Name = "lblSupp6"
        Me.lblSupp6.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp6.TabIndex = 16
        Me.lblSupp6.Text = "Supplier:"
        '
        'lblPartNo6
        '
        Me.lblPartNo6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo6.AutoSize = True
        Me.lblPartNo6.Location = New System.Drawing.Point(57, 178)
        Me.lblPartNo6.Name = "lblPartNo6"
        Me.lblPartNo6.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo6.TabIndex = 21
        Me.lblPartNo6.Text = "Part Number"
        '
        'lblSupplier6
        '
        Me.lblSupplier6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier6.AutoSize = True
        Me.lblSupplier6.Location = New System.Drawing.Point(57, 152)
        Me.lblSupplier6.Name = "lblSupplier6"
        Me.lblSupplier6.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier6.TabIndex = 17
        Me.lblSupplier6.Text = "Supplier"
        '
        'lblPart6
        '
        Me.lblPart6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart6.AutoSize = True
        Me.lblPart6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart6.Location = New System.Drawing.Point(5, 178)
        Me.lblPart6.Name = "lblPart6"
        Me.lblPart6.Size = New System.Drawing.Size(54, 13)
        Me.lblPart6.TabIndex = 20
        Me.lblPart6.Text = "Part No.:"
        '
        'lblBrd6
        '
        Me.lblBrd6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd6.AutoSize = True
        Me.lblBrd6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd6.Location = New System.Drawing.Point(15, 165)
        Me.lblBrd6.Name = "lblBrd6"
        Me.lblBrd6.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd6.TabIndex = 18
        Me.lblBrd6.Text = "Brand:"
        '
        'lblBrand6
        '
        Me.lblBrand6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand6.AutoSize = True
        Me.lblBrand6.Location = New System.Drawing.Point(57, 165)
        Me.lblBrand6.Name = "lblBrand6"
        Me.lblBrand6.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand6.TabIndex = 19
        Me.lblBrand6.Text = "Brand"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.btnAdd5)
        Me.Panel5.Controls.Add(Me.PictureBox5)
        Me.Panel5.Controls.Add(Me.btnMinus5)
        Me.Panel5.Controls.Add(Me.btnPlus5)
        Me.Panel5.Controls.Add(Me.txtQty5)
        Me.Panel5.Controls.Add(Me.lblPrice5)
        Me.Panel5.Controls.Add(Me.txtAvailable5)
        Me.Panel5.Controls.Add(Me.lblAvailable5)
        Me.Panel5.Controls.Add(Me.lblPartNo5)
        Me.Panel5.Controls.Add(Me.lblPart5)
        Me.Panel5.Controls.Add(Me.lblBrand5)
        Me.Panel5.Controls.Add(Me.lblBrd5)
        Me.Panel5.Controls.Add(Me.lblSupplier5)
        Me.Panel5.Controls.Add(Me.lblSupp5)
        Me.Panel5.Controls.Add(Me.lblProdDesc5)
        Me.Panel5.Controls.Add(Me.btnSelect5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(691, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(166, 292)
        Me.Panel5.TabIndex = 4
        '
        'btnAdd5
        '
        Me.btnAdd5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd5.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd5.FlatAppearance.BorderSize = 0
        Me.btnAdd5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd5.ForeColor = System.Drawing.Color.White
        Me.btnAdd5.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd5.Name = "btnAdd5"
        Me.btnAdd5.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd5.TabIndex = 31
        Me.btnAdd5.Text = "Add"
        Me.btnAdd5.UseVisualStyleBackColor = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox5.TabIndex = 30
        Me.PictureBox5.TabStop = False
        '
        'btnMinus5
        '
        Me.btnMinus5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus5.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus5.Name = "btnMinus5"
        Me.btnMinus5.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus5.TabIndex = 28
        Me.btnMinus5.Text = "-"
        Me.btnMinus5.UseVisualStyleBackColor = True
        '
        'btnPlus5
        '
        Me.btnPlus5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus5.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus5.Name = "btnPlus5"
        Me.btnPlus5.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus5.TabIndex = 27
        Me.btnPlus5.Text = "+"
        Me.btnPlus5.UseVisualStyleBackColor = True
        '
        'txtQty5
        '
        Me.txtQty5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty5.Location = New System.Drawing.Point(109, 204)
        Me.txtQty5.Name = "txtQty5"
        Me.txtQty5.Size = New System.Drawing.Size(26, 21)
        Me.txtQty5.TabIndex = 26
        Me.txtQty5.Text = "1"
        Me.txtQty5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice5
        '
        Me.lblPrice5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice5.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice5.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice5.Name = "lblPrice5"
        Me.lblPrice5.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice5.TabIndex = 25
        Me.lblPrice5.Text = "£0.00"
        Me.lblPrice5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable5
        '
        Me.txtAvailable5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable5.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable5.Name = "txtAvailable5"
        Me.txtAvailable5.ReadOnly = True
        Me.txtAvailable5.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable5.TabIndex = 23
        Me.txtAvailable5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable5
        '
        Me.lblAvailable5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable5.AutoSize = True
        Me.lblAvailable5.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable5.Name = "lblAvailable5"
        Me.lblAvailable5.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable5.TabIndex = 22
        Me.lblAvailable5.Text = "Free"
        '
        'lblPartNo5
        '
        Me.lblPartNo5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo5.AutoSize = True
        Me.lblPartNo5.Location = New System.Drawing.Point(58, 178)
        Me.lblPartNo5.Name = "lblPartNo5"
        Me.lblPartNo5.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo5.TabIndex = 21
        Me.lblPartNo5.Text = "Part Number"
        '
        'lblPart5
        '
        Me.lblPart5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart5.AutoSize = True
        Me.lblPart5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart5.Location = New System.Drawing.Point(5, 178)
        Me.lblPart5.Name = "lblPart5"
        Me.lblPart5.Size = New System.Drawing.Size(54, 13)
        Me.lblPart5.TabIndex = 20
        Me.lblPart5.Text = "Part No.:"
        '
        'lblBrand5
        '
        Me.lblBrand5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand5.AutoSize = True
        Me.lblBrand5.Location = New System.Drawing.Point(58, 165)
        Me.lblBrand5.Name = "lblBrand5"
        Me.lblBrand5.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand5.TabIndex = 19
        Me.lblBrand5.Text = "Brand"
        '
        'lblBrd5
        '
        Me.lblBrd5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd5.AutoSize = True
        Me.lblBrd5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd5.Location = New System.Drawing.Point(16, 165)
        Me.lblBrd5.Name = "lblBrd5"
        Me.lblBrd5.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd5.TabIndex = 18
        Me.lblBrd5.Text = "Brand:"
        '
        'lblSupplier5
        '
        Me.lblSupplier5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier5.AutoSize = True
        Me.lblSupplier5.Location = New System.Drawing.Point(58, 152)
        Me.lblSupplier5.Name = "lblSupplier5"
        Me.lblSupplier5.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier5.TabIndex = 17
        Me.lblSupplier5.Text = "Supplier"
        '
        'lblSupp5
        '
        Me.lblSupp5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp5.AutoSize = True
        Me.lblSupp5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp5.Location = New System.Drawing.Point(3, 152)
        Me.lblSupp5.Name = "lblSupp5"
        Me.lblSupp5.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp5.TabIndex = 16
        Me.lblSupp5.Text = "Supplier:"
        '
        'lblProdDesc5
        '
        Me.lblProdDesc5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc5.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc5.Name = "lblProdDesc5"
        Me.lblProdDesc5.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc5.TabIndex = 15
        Me.lblProdDesc5.Text = "Product Description"
        Me.lblProdDesc5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect5
        '
        Me.btnSelect5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect5.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect5.FlatAppearance.BorderSize = 0
        Me.btnSelect5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect5.ForeColor = System.Drawing.Color.White
        Me.btnSelect5.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect5.Name = "btnSelect5"
        Me.btnSelect5.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect5.TabIndex = 3
        Me.btnSelect5.Text = "more info"
        Me.btnSelect5.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.btnAdd4)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Controls.Add(Me.btnMinus4)
        Me.Panel4.Controls.Add(Me.btnPlus4)
        Me.Panel4.Controls.Add(Me.txtQty4)
        Me.Panel4.Controls.Add(Me.lblPrice4)
        Me.Panel4.Controls.Add(Me.txtAvailable4)
        Me.Panel4.Controls.Add(Me.lblAvailable4)
        Me.Panel4.Controls.Add(Me.lblPartNo4)
        Me.Panel4.Controls.Add(Me.lblPart4)
        Me.Panel4.Controls.Add(Me.lblBrand4)
        Me.Panel4.Controls.Add(Me.lblBrd4)
        Me.Panel4.Controls.Add(Me.lblSupplier4)
        Me.Panel4.Controls.Add(Me.lblSupp4)
        Me.Panel4.Controls.Add(Me.lblProdDesc4)
        Me.Panel4.Controls.Add(Me.btnSelect4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(519, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(166, 292)
        Me.Panel4.TabIndex = 3
        '
        'btnAdd4
        '
        Me.btnAdd4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd4.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd4.FlatAppearance.BorderSize = 0
        Me.btnAdd4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd4.ForeColor = System.Drawing.Color.White
        Me.btnAdd4.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd4.Name = "btnAdd4"
        Me.btnAdd4.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd4.TabIndex = 31
        Me.btnAdd4.Text = "Add"
        Me.btnAdd4.UseVisualStyleBackColor = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox4.TabIndex = 30
        Me.PictureBox4.TabStop = False
        '
        'btnMinus4
        '
        Me.btnMinus4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus4.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus4.Name = "btnMinus4"
        Me.btnMinus4.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus4.TabIndex = 28
        Me.btnMinus4.Text = "-"
        Me.btnMinus4.UseVisualStyleBackColor = True
        '
        'btnPlus4
        '
        Me.btnPlus4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus4.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus4.Name = "btnPlus4"
        Me.btnPlus4.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus4.TabIndex = 27
        Me.btnPlus4.Text = "+"
        Me.btnPlus4.UseVisualStyleBackColor = True
        '
        'txtQty4
        '
        Me.txtQty4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty4.Location = New System.Drawing.Point(109, 204)
        Me.txtQty4.Name = "txtQty4"
        Me.txtQty4.Size = New System.Drawing.Size(26, 21)
        Me.txtQty4.TabIndex = 26
        Me.txtQty4.Text = "1"
        Me.txtQty4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice4
        '
        Me.lblPrice4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice4.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice4.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice4.Name = "lblPrice4"
        Me.lblPrice4.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice4.TabIndex = 25
        Me.lblPrice4.Text = "£0.00"
        Me.lblPrice4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable4
        '
        Me.txtAvailable4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable4.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable4.Name = "txtAvailable4"
        Me.txtAvailable4.ReadOnly = True
        Me.txtAvailable4.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable4.TabIndex = 23
        Me.txtAvailable4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable4
        '
        Me.lblAvailable4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable4.AutoSize = True
        Me.lblAvailable4.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable4.Name = "lblAvailable4"
        Me.lblAvailable4.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable4.TabIndex = 22
        Me.lblAvailable4.Text = "Free"
        '
        'lblPartNo4
        '
        Me.lblPartNo4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo4.AutoSize = True
        Me.lblPartNo4.Location = New System.Drawing.Point(57, 178)
        Me.lblPartNo4.Name = "lblPartNo4"
        Me.lblPartNo4.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo4.TabIndex = 21
        Me.lblPartNo4.Text = "Part Number"
        '
        'lblPart4
        '
        Me.lblPart4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart4.AutoSize = True
        Me.lblPart4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart4.Location = New System.Drawing.Point(5, 178)
        Me.lblPart4.Name = "lblPart4"
        Me.lblPart4.Size = New System.Drawing.Size(54, 13)
        Me.lblPart4.TabIndex = 20
        Me.lblPart4.Text = "Part No.:"
        '
        'lblBrand4
        '
        Me.lblBrand4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand4.AutoSize = True
        Me.lblBrand4.Location = New System.Drawing.Point(57, 165)
        Me.lblBrand4.Name = "lblBrand4"
        Me.lblBrand4.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand4.TabIndex = 19
        Me.lblBrand4.Text = "Brand"
        '
        'lblBrd4
        '
        Me.lblBrd4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd4.AutoSize = True
        Me.lblBrd4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd4.Location = New System.Drawing.Point(16, 165)
        Me.lblBrd4.Name = "lblBrd4"
        Me.lblBrd4.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd4.TabIndex = 18
        Me.lblBrd4.Text = "Brand:"
        '
        'lblSupplier4
        '
        Me.lblSupplier4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier4.AutoSize = True
        Me.lblSupplier4.Location = New System.Drawing.Point(57, 152)
        Me.lblSupplier4.Name = "lblSupplier4"
        Me.lblSupplier4.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier4.TabIndex = 17
        Me.lblSupplier4.Text = "Supplier"
        '
        'lblSupp4
        '
        Me.lblSupp4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp4.AutoSize = True
        Me.lblSupp4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp4.Location = New System.Drawing.Point(3, 152)
        Me.lblSupp4.Name = "lblSupp4"
        Me.lblSupp4.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp4.TabIndex = 16
        Me.lblSupp4.Text = "Supplier:"
        '
        'lblProdDesc4
        '
        Me.lblProdDesc4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc4.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc4.Name = "lblProdDesc4"
        Me.lblProdDesc4.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc4.TabIndex = 15
        Me.lblProdDesc4.Text = "Product Description"
        Me.lblProdDesc4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect4
        '
        Me.btnSelect4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect4.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect4.FlatAppearance.BorderSize = 0
        Me.btnSelect4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect4.ForeColor = System.Drawing.Color.White
        Me.btnSelect4.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect4.Name = "btnSelect4"
        Me.btnSelect4.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect4.TabIndex = 2
        Me.btnSelect4.Text = "more info"
        Me.btnSelect4.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnAdd3)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Controls.Add(Me.btnMinus3)
        Me.Panel3.Controls.Add(Me.btnPlus3)
        Me.Panel3.Controls.Add(Me.txtQty3)
        Me.Panel3.Controls.Add(Me.lblPrice3)
        Me.Panel3.Controls.Add(Me.txtAvailable3)
        Me.Panel3.Controls.Add(Me.lblAvailable3)
        Me.Panel3.Controls.Add(Me.lblPartNo3)
        Me.Panel3.Controls.Add(Me.lblPart3)
        Me.Panel3.Controls.Add(Me.lblBrand3)
        Me.Panel3.Controls.Add(Me.lblBrd3)
        Me.Panel3.Controls.Add(Me.lblSupplier3)
        Me.Panel3.Controls.Add(Me.lblSupp3)
        Me.Panel3.Controls.Add(Me.lblProdDesc3)
        Me.Panel3.Controls.Add(Me.btnSelect3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(347, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(166, 292)
        Me.Panel3.TabIndex = 2
        '
        'btnAdd3
        '
        Me.btnAdd3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd3.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd3.FlatAppearance.BorderSize = 0
        Me.btnAdd3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd3.ForeColor = System.Drawing.Color.White
        Me.btnAdd3.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd3.Name = "btnAdd3"
        Me.btnAdd3.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd3.TabIndex = 31
        Me.btnAdd3.Text = "Add"
        Me.btnAdd3.UseVisualStyleBackColor = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox3.TabIndex = 30
        Me.PictureBox3.TabStop = False
        '
        'btnMinus3
        '
        Me.btnMinus3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus3.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus3.Name = "btnMinus3"
        Me.btnMinus3.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus3.TabIndex = 28
        Me.btnMinus3.Text = "-"
        Me.btnMinus3.UseVisualStyleBackColor = True
        '
        'btnPlus3
        '
        Me.btnPlus3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus3.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus3.Name = "btnPlus3"
        Me.btnPlus3.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus3.TabIndex = 27
        Me.btnPlus3.Text = "+"
        Me.btnPlus3.UseVisualStyleBackColor = True
        '
        'txtQty3
        '
        Me.txtQty3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty3.Location = New System.Drawing.Point(109, 204)
        Me.txtQty3.Name = "txtQty3"
        Me.txtQty3.Size = New System.Drawing.Size(26, 21)
        Me.txtQty3.TabIndex = 26
        Me.txtQty3.Text = "1"
        Me.txtQty3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice3
        '
        Me.lblPrice3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice3.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice3.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice3.Name = "lblPrice3"
        Me.lblPrice3.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice3.TabIndex = 25
        Me.lblPrice3.Text = "£0.00"
        Me.lblPrice3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable3
        '
        Me.txtAvailable3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable3.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable3.Name = "txtAvailable3"
        Me.txtAvailable3.ReadOnly = True
        Me.txtAvailable3.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable3.TabIndex = 23
        Me.txtAvailable3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable3
        '
        Me.lblAvailable3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable3.AutoSize = True
        Me.lblAvailable3.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable3.Name = "lblAvailable3"
        Me.lblAvailable3.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable3.TabIndex = 22
        Me.lblAvailable3.Text = "Free"
        '
        'lblPartNo3
        '
        Me.lblPartNo3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo3.AutoSize = True
        Me.lblPartNo3.Location = New System.Drawing.Point(58, 178)
        Me.lblPartNo3.Name = "lblPartNo3"
        Me.lblPartNo3.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo3.TabIndex = 21
        Me.lblPartNo3.Text = "Part Number"
        '
        'lblPart3
        '
        Me.lblPart3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart3.AutoSize = True
        Me.lblPart3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart3.Location = New System.Drawing.Point(5, 178)
        Me.lblPart3.Name = "lblPart3"
        Me.lblPart3.Size = New System.Drawing.Size(54, 13)
        Me.lblPart3.TabIndex = 20
        Me.lblPart3.Text = "Part No.:"
        '
        'lblBrand3
        '
        Me.lblBrand3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand3.AutoSize = True
        Me.lblBrand3.Location = New System.Drawing.Point(58, 165)
        Me.lblBrand3.Name = "lblBrand3"
        Me.lblBrand3.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand3.TabIndex = 19
        Me.lblBrand3.Text = "Brand"
        '
        'lblBrd3
        '
        Me.lblBrd3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd3.AutoSize = True
        Me.lblBrd3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd3.Location = New System.Drawing.Point(16, 165)
        Me.lblBrd3.Name = "lblBrd3"
        Me.lblBrd3.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd3.TabIndex = 18
        Me.lblBrd3.Text = "Brand:"
        '
        'lblSupplier3
        '
        Me.lblSupplier3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier3.AutoSize = True
        Me.lblSupplier3.Location = New System.Drawing.Point(58, 152)
        Me.lblSupplier3.Name = "lblSupplier3"
        Me.lblSupplier3.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier3.TabIndex = 17
        Me.lblSupplier3.Text = "Supplier"
        '
        'lblSupp3
        '
        Me.lblSupp3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp3.AutoSize = True
        Me.lblSupp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp3.Location = New System.Drawing.Point(3, 152)
        Me.lblSupp3.Name = "lblSupp3"
        Me.lblSupp3.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp3.TabIndex = 16
        Me.lblSupp3.Text = "Supplier:"
        '
        'lblProdDesc3
        '
        Me.lblProdDesc3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc3.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc3.Name = "lblProdDesc3"
        Me.lblProdDesc3.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc3.TabIndex = 15
        Me.lblProdDesc3.Text = "Product Description"
        Me.lblProdDesc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect3
        '
        Me.btnSelect3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect3.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect3.FlatAppearance.BorderSize = 0
        Me.btnSelect3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect3.ForeColor = System.Drawing.Color.White
        Me.btnSelect3.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect3.Name = "btnSelect3"
        Me.btnSelect3.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect3.TabIndex = 2
        Me.btnSelect3.Text = "more info"
        Me.btnSelect3.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnAdd2)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.btnMinus2)
        Me.Panel2.Controls.Add(Me.btnPlus2)
        Me.Panel2.Controls.Add(Me.txtQty2)
        Me.Panel2.Controls.Add(Me.lblPrice2)
        Me.Panel2.Controls.Add(Me.txtAvailable2)
        Me.Panel2.Controls.Add(Me.lblAvailable2)
        Me.Panel2.Controls.Add(Me.lblPartNo2)
        Me.Panel2.Controls.Add(Me.lblPart2)
        Me.Panel2.Controls.Add(Me.lblBrand2)
        Me.Panel2.Controls.Add(Me.lblBrd2)
        Me.Panel2.Controls.Add(Me.lblSupplier2)
        Me.Panel2.Controls.Add(Me.lblSupp2)
        Me.Panel2.Controls.Add(Me.lblProdDesc2)
        Me.Panel2.Controls.Add(Me.btnSelect2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(175, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(166, 292)
        Me.Panel2.TabIndex = 1
        '
        'btnAdd2
        '
        Me.btnAdd2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd2.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd2.FlatAppearance.BorderSize = 0
        Me.btnAdd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd2.ForeColor = System.Drawing.Color.White
        Me.btnAdd2.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd2.Name = "btnAdd2"
        Me.btnAdd2.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd2.TabIndex = 31
        Me.btnAdd2.Text = "Add"
        Me.btnAdd2.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox2.TabIndex = 30
        Me.PictureBox2.TabStop = False
        '
        'btnMinus2
        '
        Me.btnMinus2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus2.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus2.Name = "btnMinus2"
        Me.btnMinus2.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus2.TabIndex = 28
        Me.btnMinus2.Text = "-"
        Me.btnMinus2.UseVisualStyleBackColor = True
        '
        'btnPlus2
        '
        Me.btnPlus2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus2.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus2.Name = "btnPlus2"
        Me.btnPlus2.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus2.TabIndex = 27
        Me.btnPlus2.Text = "+"
        Me.btnPlus2.UseVisualStyleBackColor = True
        '
        'txtQty2
        '
        Me.txtQty2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty2.Location = New System.Drawing.Point(109, 204)
        Me.txtQty2.Name = "txtQty2"
        Me.txtQty2.Size = New System.Drawing.Size(26, 21)
        Me.txtQty2.TabIndex = 26
        Me.txtQty2.Text = "1"
        Me.txtQty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice2
        '
        Me.lblPrice2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice2.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice2.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice2.Name = "lblPrice2"
        Me.lblPrice2.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice2.TabIndex = 25
        Me.lblPrice2.Text = "£0.00"
        Me.lblPrice2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable2
        '
        Me.txtAvailable2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable2.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable2.Name = "txtAvailable2"
        Me.txtAvailable2.ReadOnly = True
        Me.txtAvailable2.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable2.TabIndex = 23
        Me.txtAvailable2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable2
        '
        Me.lblAvailable2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable2.AutoSize = True
        Me.lblAvailable2.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable2.Name = "lblAvailable2"
        Me.lblAvailable2.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable2.TabIndex = 22
        Me.lblAvailable2.Text = "Free"
        '
        'lblPartNo2
        '
        Me.lblPartNo2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo2.AutoSize = True
        Me.lblPartNo2.Location = New System.Drawing.Point(57, 178)
        Me.lblPartNo2.Name = "lblPartNo2"
        Me.lblPartNo2.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo2.TabIndex = 21
        Me.lblPartNo2.Text = "Part Number"
        '
        'lblPart2
        '
        Me.lblPart2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart2.AutoSize = True
        Me.lblPart2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart2.Location = New System.Drawing.Point(5, 178)
        Me.lblPart2.Name = "lblPart2"
        Me.lblPart2.Size = New System.Drawing.Size(54, 13)
        Me.lblPart2.TabIndex = 20
        Me.lblPart2.Text = "Part No.:"
        '
        'lblBrand2
        '
        Me.lblBrand2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand2.AutoSize = True
        Me.lblBrand2.Location = New System.Drawing.Point(57, 165)
        Me.lblBrand2.Name = "lblBrand2"
        Me.lblBrand2.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand2.TabIndex = 19
        Me.lblBrand2.Text = "Brand"
        '
        'lblBrd2
        '
        Me.lblBrd2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd2.AutoSize = True
        Me.lblBrd2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd2.Location = New System.Drawing.Point(16, 165)
        Me.lblBrd2.Name = "lblBrd2"
        Me.lblBrd2.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd2.TabIndex = 18
        Me.lblBrd2.Text = "Brand:"
        '
        'lblSupplier2
        '
        Me.lblSupplier2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier2.AutoSize = True
        Me.lblSupplier2.Location = New System.Drawing.Point(57, 152)
        Me.lblSupplier2.Name = "lblSupplier2"
        Me.lblSupplier2.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier2.TabIndex = 17
        Me.lblSupplier2.Text = "Supplier"
        '
        'lblSupp2
        '
        Me.lblSupp2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp2.AutoSize = True
        Me.lblSupp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp2.Location = New System.Drawing.Point(3, 152)
        Me.lblSupp2.Name = "lblSupp2"
        Me.lblSupp2.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp2.TabIndex = 16
        Me.lblSupp2.Text = "Supplier:"
        '
        'lblProdDesc2
        '
        Me.lblProdDesc2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc2.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc2.Name = "lblProdDesc2"
        Me.lblProdDesc2.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc2.TabIndex = 15
        Me.lblProdDesc2.Text = "Product Description"
        Me.lblProdDesc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect2
        '
        Me.btnSelect2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect2.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect2.FlatAppearance.BorderSize = 0
        Me.btnSelect2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect2.ForeColor = System.Drawing.Color.White
        Me.btnSelect2.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect2.Name = "btnSelect2"
        Me.btnSelect2.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect2.TabIndex = 2
        Me.btnSelect2.Text = "more info"
        Me.btnSelect2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnAdd1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.btnMinus1)
        Me.Panel1.Controls.Add(Me.btnPlus1)
        Me.Panel1.Controls.Add(Me.txtQty1)
        Me.Panel1.Controls.Add(Me.lblPrice1)
        Me.Panel1.Controls.Add(Me.txtAvailable1)
        Me.Panel1.Controls.Add(Me.lblAvailable1)
        Me.Panel1.Controls.Add(Me.lblPartNo1)
        Me.Panel1.Controls.Add(Me.lblPart1)
        Me.Panel1.Controls.Add(Me.lblBrand1)
        Me.Panel1.Controls.Add(Me.lblBrd1)
        Me.Panel1.Controls.Add(Me.lblSupplier1)
        Me.Panel1.Controls.Add(Me.lblSupp1)
        Me.Panel1.Controls.Add(Me.lblProdDesc1)
        Me.Panel1.Controls.Add(Me.btnSelect1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(166, 292)
        Me.Panel1.TabIndex = 0
        '
        'btnAdd1
        '
        Me.btnAdd1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd1.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd1.FlatAppearance.BorderSize = 0
        Me.btnAdd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd1.ForeColor = System.Drawing.Color.White
        Me.btnAdd1.Location = New System.Drawing.Point(83, 263)
        Me.btnAdd1.Name = "btnAdd1"
        Me.btnAdd1.Size = New System.Drawing.Size(78, 27)
        Me.btnAdd1.TabIndex = 30
        Me.btnAdd1.Text = "Add"
        Me.btnAdd1.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(159, 97)
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        '
        'btnMinus1
        '
        Me.btnMinus1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMinus1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinus1.Location = New System.Drawing.Point(84, 204)
        Me.btnMinus1.Name = "btnMinus1"
        Me.btnMinus1.Size = New System.Drawing.Size(26, 21)
        Me.btnMinus1.TabIndex = 16
        Me.btnMinus1.Text = "-"
        Me.btnMinus1.UseVisualStyleBackColor = True
        '
        'btnPlus1
        '
        Me.btnPlus1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlus1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlus1.Location = New System.Drawing.Point(134, 204)
        Me.btnPlus1.Name = "btnPlus1"
        Me.btnPlus1.Size = New System.Drawing.Size(26, 21)
        Me.btnPlus1.TabIndex = 15
        Me.btnPlus1.Text = "+"
        Me.btnPlus1.UseVisualStyleBackColor = True
        '
        'txtQty1
        '
        Me.txtQty1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtQty1.Location = New System.Drawing.Point(109, 204)
        Me.txtQty1.Name = "txtQty1"
        Me.txtQty1.Size = New System.Drawing.Size(26, 21)
        Me.txtQty1.TabIndex = 14
        Me.txtQty1.Text = "1"
        Me.txtQty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrice1
        '
        Me.lblPrice1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPrice1.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice1.Location = New System.Drawing.Point(4, 232)
        Me.lblPrice1.Name = "lblPrice1"
        Me.lblPrice1.Size = New System.Drawing.Size(157, 23)
        Me.lblPrice1.TabIndex = 13
        Me.lblPrice1.Text = "£0.00"
        Me.lblPrice1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAvailable1
        '
        Me.txtAvailable1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAvailable1.Location = New System.Drawing.Point(39, 204)
        Me.txtAvailable1.Name = "txtAvailable1"
        Me.txtAvailable1.ReadOnly = True
        Me.txtAvailable1.Size = New System.Drawing.Size(27, 21)
        Me.txtAvailable1.TabIndex = 11
        Me.txtAvailable1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAvailable1
        '
        Me.lblAvailable1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblAvailable1.AutoSize = True
        Me.lblAvailable1.Location = New System.Drawing.Point(4, 207)
        Me.lblAvailable1.Name = "lblAvailable1"
        Me.lblAvailable1.Size = New System.Drawing.Size(29, 13)
        Me.lblAvailable1.TabIndex = 10
        Me.lblAvailable1.Text = "Free"
        '
        'lblPartNo1
        '
        Me.lblPartNo1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPartNo1.AutoSize = True
        Me.lblPartNo1.Location = New System.Drawing.Point(57, 178)
        Me.lblPartNo1.Name = "lblPartNo1"
        Me.lblPartNo1.Size = New System.Drawing.Size(67, 13)
        Me.lblPartNo1.TabIndex = 9
        Me.lblPartNo1.Text = "Part Number"
        '
        'lblPart1
        '
        Me.lblPart1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPart1.AutoSize = True
        Me.lblPart1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart1.Location = New System.Drawing.Point(5, 178)
        Me.lblPart1.Name = "lblPart1"
        Me.lblPart1.Size = New System.Drawing.Size(54, 13)
        Me.lblPart1.TabIndex = 8
        Me.lblPart1.Text = "Part No.:"
        '
        'lblBrand1
        '
        Me.lblBrand1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrand1.AutoSize = True
        Me.lblBrand1.Location = New System.Drawing.Point(57, 165)
        Me.lblBrand1.Name = "lblBrand1"
        Me.lblBrand1.Size = New System.Drawing.Size(35, 13)
        Me.lblBrand1.TabIndex = 7
        Me.lblBrand1.Text = "Brand"
        '
        'lblBrd1
        '
        Me.lblBrd1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblBrd1.AutoSize = True
        Me.lblBrd1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrd1.Location = New System.Drawing.Point(16, 165)
        Me.lblBrd1.Name = "lblBrd1"
        Me.lblBrd1.Size = New System.Drawing.Size(43, 13)
        Me.lblBrd1.TabIndex = 6
        Me.lblBrd1.Text = "Brand:"
        '
        'lblSupplier1
        '
        Me.lblSupplier1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupplier1.AutoSize = True
        Me.lblSupplier1.Location = New System.Drawing.Point(57, 152)
        Me.lblSupplier1.Name = "lblSupplier1"
        Me.lblSupplier1.Size = New System.Drawing.Size(45, 13)
        Me.lblSupplier1.TabIndex = 5
        Me.lblSupplier1.Text = "Supplier"
        '
        'lblSupp1
        '
        Me.lblSupp1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSupp1.AutoSize = True
        Me.lblSupp1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp1.Location = New System.Drawing.Point(3, 152)
        Me.lblSupp1.Name = "lblSupp1"
        Me.lblSupp1.Size = New System.Drawing.Size(56, 13)
        Me.lblSupp1.TabIndex = 4
        Me.lblSupp1.Text = "Supplier:"
        '
        'lblProdDesc1
        '
        Me.lblProdDesc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdDesc1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdDesc1.Location = New System.Drawing.Point(3, 103)
        Me.lblProdDesc1.Name = "lblProdDesc1"
        Me.lblProdDesc1.Size = New System.Drawing.Size(157, 49)
        Me.lblProdDesc1.TabIndex = 3
        Me.lblProdDesc1.Text = "Product Description"
        Me.lblProdDesc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSelect1
        '
        Me.btnSelect1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect1.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSelect1.FlatAppearance.BorderSize = 0
        Me.btnSelect1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect1.ForeColor = System.Drawing.Color.White
        Me.btnSelect1.Location = New System.Drawing.Point(2, 263)
        Me.btnSelect1.Name = "btnSelect1"
        Me.btnSelect1.Size = New System.Drawing.Size(78, 27)
        Me.btnSelect1.TabIndex = 1
        Me.btnSelect1.Text = "more info"
        Me.btnSelect1.UseVisualStyleBackColor = False
        '
        'pnlButtonFilters
        '
        Me.pnlButtonFilters.AutoScroll = True
        Me.typMain.SetColumnSpan(Me.pnlButtonFilters, 2)
        Me.pnlButtonFilters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlButtonFilters.Location = New System.Drawing.Point(3, 37)
        Me.pnlButtonFilters.Name = "pnlButtonFilters"
        Me.pnlButtonFilters.Size = New System.Drawing.Size(1071, 39)
        Me.pnlButtonFilters.TabIndex = 4
        '
        'pnlFilter
        '
        Me.pnlFilter.AutoScroll = True
        Me.pnlFilter.BackColor = System.Drawing.Color.White
        Me.pnlFilter.Controls.Add(Me.pnlFilterHeader)
        Me.pnlFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFilter.Location = New System.Drawing.Point(3, 82)
        Me.pnlFilter.Name = "pnlFilter"
        Me.pnlFilter.Size = New System.Drawing.Size(209, 592)
        Me.pnlFilter.TabIndex = 0
        '
        'pnlFilterHeader
        '
        Me.pnlFilterHeader.Controls.Add(Me.lblFilters)
        Me.pnlFilterHeader.Controls.Add(Me.lblFiltNo)
        Me.pnlFilterHeader.Controls.Add(Me.llClearAll)
        Me.pnlFilterHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFilterHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlFilterHeader.Name = "pnlFilterHeader"
        Me.pnlFilterHeader.Size = New System.Drawing.Size(209, 30)
        Me.pnlFilterHeader.TabIndex = 3
        '
        'lblFilters
        '
        Me.lblFilters.AutoSize = True
        Me.lblFilters.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilters.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblFilters.Location = New System.Drawing.Point(-1, 5)
        Me.lblFilters.Name = "lblFilters"
        Me.lblFilters.Size = New System.Drawing.Size(60, 19)
        Me.lblFilters.TabIndex = 1
        Me.lblFilters.Text = "Filters"
        '
        'lblFiltNo
        '
        Me.lblFiltNo.AutoSize = True
        Me.lblFiltNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltNo.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblFiltNo.Location = New System.Drawing.Point(56, 9)
        Me.lblFiltNo.Name = "lblFiltNo"
        Me.lblFiltNo.Size = New System.Drawing.Size(24, 13)
        Me.lblFiltNo.TabIndex = 2
        Me.lblFiltNo.Text = "(0)"
        '
        'llClearAll
        '
        Me.llClearAll.AutoSize = True
        Me.llClearAll.Location = New System.Drawing.Point(137, 5)
        Me.llClearAll.Name = "llClearAll"
        Me.llClearAll.Size = New System.Drawing.Size(46, 13)
        Me.llClearAll.TabIndex = 0
        Me.llClearAll.TabStop = True
        Me.llClearAll.Text = "Clear All"
        '
        'pnlToolBar
        '
        Me.typMain.SetColumnSpan(Me.pnlToolBar, 2)
        Me.pnlToolBar.Controls.Add(Me.picLogo)
        Me.pnlToolBar.Controls.Add(Me.lblChevronHome)
        Me.pnlToolBar.Controls.Add(Me.llHome)
        Me.pnlToolBar.Controls.Add(Me.lbl2ndTier)
        Me.pnlToolBar.Controls.Add(Me.lblChevron2)
        Me.pnlToolBar.Controls.Add(Me.ll1stTier)
        Me.pnlToolBar.Controls.Add(Me.lblChevron1)
        Me.pnlToolBar.Controls.Add(Me.llMainTier)
        Me.pnlToolBar.Controls.Add(Me.txtCustomer)
        Me.pnlToolBar.Controls.Add(Me.lblCustomer)
        Me.pnlToolBar.Controls.Add(Me.SearchBox)
        Me.pnlToolBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlToolBar.Location = New System.Drawing.Point(3, 3)
        Me.pnlToolBar.Name = "pnlToolBar"
        Me.pnlToolBar.Size = New System.Drawing.Size(1071, 28)
        Me.pnlToolBar.TabIndex = 2
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.Location = New System.Drawing.Point(869, -3)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(202, 31)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 3
        Me.picLogo.TabStop = False
        '
        'lblChevronHome
        '
        Me.lblChevronHome.AutoSize = True
        Me.lblChevronHome.Location = New System.Drawing.Point(381, 5)
        Me.lblChevronHome.Name = "lblChevronHome"
        Me.lblChevronHome.Size = New System.Drawing.Size(15, 13)
        Me.lblChevronHome.TabIndex = 11
        Me.lblChevronHome.Text = "<"
        Me.lblChevronHome.Visible = False
        '
        'llHome
        '
        Me.llHome.AutoSize = True
        Me.llHome.Location = New System.Drawing.Point(347, 5)
        Me.llHome.Name = "llHome"
        Me.llHome.Size = New System.Drawing.Size(34, 13)
        Me.llHome.TabIndex = 10
        Me.llHome.TabStop = True
        Me.llHome.Text = "Home"
        '
        'lbl2ndTier
        '
        Me.lbl2ndTier.AutoEllipsis = True
        Me.lbl2ndTier.Location = New System.Drawing.Point(530, 5)
        Me.lbl2ndTier.Name = "lbl2ndTier"
        Me.lbl2ndTier.Size = New System.Drawing.Size(46, 13)
        Me.lbl2ndTier.TabIndex = 8
        Me.lbl2ndTier.Text = "2nd Tier"
        Me.lbl2ndTier.Visible = False
        '
        'lblChevron2
        '
        Me.lblChevron2.AutoSize = True
        Me.lblChevron2.Location = New System.Drawing.Point(509, 5)
        Me.lblChevron2.Name = "lblChevron2"
        Me.lblChevron2.Size = New System.Drawing.Size(15, 13)
        Me.lblChevron2.TabIndex = 7
        Me.lblChevron2.Text = "<"
        Me.lblChevron2.Visible = False
        '
        'll1stTier
        '
        Me.ll1stTier.AutoSize = True
        Me.ll1stTier.Location = New System.Drawing.Point(461, 5)
        Me.ll1stTier.Name = "ll1stTier"
        Me.ll1stTier.Size = New System.Drawing.Size(43, 13)
        Me.ll1stTier.TabIndex = 6
        Me.ll1stTier.TabStop = True
        Me.ll1stTier.Text = "1st Tier"
        Me.ll1stTier.Visible = False
        '
        'lblChevron1
        '
        Me.lblChevron1.AutoSize = True
        Me.lblChevron1.Location = New System.Drawing.Point(443, 5)
        Me.lblChevron1.Name = "lblChevron1"
        Me.lblChevron1.Size = New System.Drawing.Size(15, 13)
        Me.lblChevron1.TabIndex = 5
        Me.lblChevron1.Text = "<"
        Me.lblChevron1.Visible = False
        '
        'llMainTier
        '
        Me.llMainTier.AutoSize = True
        Me.llMainTier.Location = New System.Drawing.Point(397, 5)
        Me.llMainTier.Name = "llMainTier"
        Me.llMainTier.Size = New System.Drawing.Size(47, 13)
        Me.llMainTier.TabIndex = 4
        Me.llMainTier.TabStop = True
        Me.llMainTier.Text = "MainTier"
        Me.llMainTier.Visible = False
        '
        'txtCustomer
        '
        Me.txtCustomer.Location = New System.Drawing.Point(244, 2)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.ReadOnly = True
        Me.txtCustomer.Size = New System.Drawing.Size(97, 21)
        Me.txtCustomer.TabIndex = 2
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(185, 5)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(53, 13)
        Me.lblCustomer.TabIndex = 1
        Me.lblCustomer.Text = "Customer"
        '
        'SearchBox
        '
        Me.SearchBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchBox.Location = New System.Drawing.Point(3, 2)
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(176, 21)
        Me.SearchBox.TabIndex = 0
        Me.SearchBox.Text = "Search by Product Description"
        '
        'bwAPConsumables1
        '
        Me.bwAPConsumables1.WorkerReportsProgress = True
        Me.bwAPConsumables1.WorkerSupportsCancellation = True
        '
        'tlpHome
        '
        Me.tlpHome.ColumnCount = 5
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHome.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpHome.Controls.Add(Me.HomePanel10, 4, 1)
        Me.tlpHome.Controls.Add(Me.HomePanel9, 3, 1)
        Me.tlpHome.Controls.Add(Me.HomePanel8, 2, 1)
        Me.tlpHome.Controls.Add(Me.HomePanel7, 1, 1)
        Me.tlpHome.Controls.Add(Me.HomePanel6, 0, 1)
        Me.tlpHome.Controls.Add(Me.HomePanel5, 4, 0)
        Me.tlpHome.Controls.Add(Me.HomePanel4, 3, 0)
        Me.tlpHome.Controls.Add(Me.HomePanel3, 2, 0)
        Me.tlpHome.Controls.Add(Me.HomePanel2, 1, 0)
        Me.tlpHome.Controls.Add(Me.HomePanel1, 0, 0)
        Me.tlpHome.Controls.Add(Me.Panel11, 0, 2)
        Me.tlpHome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpHome.Location = New System.Drawing.Point(0, 0)
        Me.tlpHome.Name = "tlpHome"
        Me.tlpHome.RowCount = 3
        Me.tlpHome.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHome.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpHome.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpHome.Size = New System.Drawing.Size(1077, 711)
        Me.tlpHome.TabIndex = 1
        '
        'HomePanel10
        '
        Me.HomePanel10.BackColor = System.Drawing.Color.White
        Me.HomePanel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel10.Controls.Add(Me.HomePictureBox10)
        Me.HomePanel10.Controls.Add(Me.lblSupplierDesc10)
        Me.HomePanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel10.Location = New System.Drawing.Point(863, 342)
        Me.HomePanel10.Name = "HomePanel10"
        Me.HomePanel10.Size = New System.Drawing.Size(211, 333)
        Me.HomePanel10.TabIndex = 11
        '
        'HomePictureBox10
        '
        Me.HomePictureBox10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox10.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox10.Name = "HomePictureBox10"
        Me.HomePictureBox10.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox10.TabIndex = 29
        Me.HomePictureBox10.TabStop = False
        '
        'lblSupplierDesc10
        '
        Me.lblSupplierDesc10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc10.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc10.Name = "lblSupplierDesc10"
        Me.lblSupplierDesc10.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc10.TabIndex = 3
        Me.lblSupplierDesc10.Text = "Supplier"
        Me.lblSupplierDesc10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel9
        '
        Me.HomePanel9.BackColor = System.Drawing.Color.White
        Me.HomePanel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel9.Controls.Add(Me.HomePictureBox9)
        Me.HomePanel9.Controls.Add(Me.lblSupplierDesc9)
        Me.HomePanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel9.Location = New System.Drawing.Point(648, 342)
        Me.HomePanel9.Name = "HomePanel9"
        Me.HomePanel9.Size = New System.Drawing.Size(209, 333)
        Me.HomePanel9.TabIndex = 10
        '
        'HomePictureBox9
        '
        Me.HomePictureBox9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox9.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox9.Name = "HomePictureBox9"
        Me.HomePictureBox9.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox9.TabIndex = 29
        Me.HomePictureBox9.TabStop = False
        '
        'lblSupplierDesc9
        '
        Me.lblSupplierDesc9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc9.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc9.Name = "lblSupplierDesc9"
        Me.lblSupplierDesc9.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc9.TabIndex = 3
        Me.lblSupplierDesc9.Text = "Supplier"
        Me.lblSupplierDesc9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel8
        '
        Me.HomePanel8.BackColor = System.Drawing.Color.White
        Me.HomePanel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel8.Controls.Add(Me.HomePictureBox8)
        Me.HomePanel8.Controls.Add(Me.lblSupplierDesc8)
        Me.HomePanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel8.Location = New System.Drawing.Point(433, 342)
        Me.HomePanel8.Name = "HomePanel8"
        Me.HomePanel8.Size = New System.Drawing.Size(209, 333)
        Me.HomePanel8.TabIndex = 9
        '
        'HomePictureBox8
        '
        Me.HomePictureBox8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox8.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox8.Name = "HomePictureBox8"
        Me.HomePictureBox8.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox8.TabIndex = 29
        Me.HomePictureBox8.TabStop = False
        '
        'lblSupplierDesc8
        '
        Me.lblSupplierDesc8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc8.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc8.Name = "lblSupplierDesc8"
        Me.lblSupplierDesc8.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc8.TabIndex = 3
        Me.lblSupplierDesc8.Text = "Supplier"
        Me.lblSupplierDesc8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel7
        '
        Me.HomePanel7.BackColor = System.Drawing.Color.White
        Me.HomePanel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel7.Controls.Add(Me.HomePictureBox7)
        Me.HomePanel7.Controls.Add(Me.lblSupplierDesc7)
        Me.HomePanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel7.Location = New System.Drawing.Point(218, 342)
        Me.HomePanel7.Name = "HomePanel7"
        Me.HomePanel7.Size = New System.Drawing.Size(209, 333)
        Me.HomePanel7.TabIndex = 8
        '
        'HomePictureBox7
        '
        Me.HomePictureBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox7.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox7.Name = "HomePictureBox7"
        Me.HomePictureBox7.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox7.TabIndex = 29
        Me.HomePictureBox7.TabStop = False
        '
        'lblSupplierDesc7
        '
        Me.lblSupplierDesc7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc7.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc7.Name = "lblSupplierDesc7"
        Me.lblSupplierDesc7.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc7.TabIndex = 3
        Me.lblSupplierDesc7.Text = "Supplier"
        Me.lblSupplierDesc7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel6
        '
        Me.HomePanel6.BackColor = System.Drawing.Color.White
        Me.HomePanel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel6.Controls.Add(Me.HomePictureBox6)
        Me.HomePanel6.Controls.Add(Me.lblSupplierDesc6)
        Me.HomePanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel6.Location = New System.Drawing.Point(3, 342)
        Me.HomePanel6.Name = "HomePanel6"
        Me.HomePanel6.Size = New System.Drawing.Size(209, 333)
        Me.HomePanel6.TabIndex = 7
        '
        'HomePictureBox6
        '
        Me.HomePictureBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox6.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox6.Name = "HomePictureBox6"
        Me.HomePictureBox6.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox6.TabIndex = 29
        Me.HomePictureBox6.TabStop = False
        '
        'lblSupplierDesc6
        '
        Me.lblSupplierDesc6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc6.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc6.Name = "lblSupplierDesc6"
        Me.lblSupplierDesc6.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc6.TabIndex = 3
        Me.lblSupplierDesc6.Text = "Supplier"
        Me.lblSupplierDesc6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel5
        '
        Me.HomePanel5.BackColor = System.Drawing.Color.White
        Me.HomePanel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel5.Controls.Add(Me.pnlNoSupps)
        Me.HomePanel5.Controls.Add(Me.HomePictureBox5)
        Me.HomePanel5.Controls.Add(Me.lblSupplierDesc5)
        Me.HomePanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel5.Location = New System.Drawing.Point(863, 3)
        Me.HomePanel5.Name = "HomePanel5"
        Me.HomePanel5.Size = New System.Drawing.Size(211, 333)
        Me.HomePanel5.TabIndex = 6
        '
        'pnlNoSupps
        '
        Me.pnlNoSupps.Controls.Add(Me.Label2)
        Me.pnlNoSupps.Controls.Add(Me.lnkWebsite)
        Me.pnlNoSupps.Controls.Add(Me.Label1)
        Me.pnlNoSupps.Controls.Add(Me.cmdQuit2)
        Me.pnlNoSupps.Location = New System.Drawing.Point(200, 271)
        Me.pnlNoSupps.Name = "pnlNoSupps"
        Me.pnlNoSupps.Size = New System.Drawing.Size(1077, 739)
        Me.pnlNoSupps.TabIndex = 30
        Me.pnlNoSupps.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(454, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 23)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "To find out more"
        '
        'lnkWebsite
        '
        Me.lnkWebsite.AutoSize = True
        Me.lnkWebsite.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkWebsite.Location = New System.Drawing.Point(234, 239)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(549, 23)
        Me.lnkWebsite.TabIndex = 44
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "http://www.catalogue-vendor.example/download/cons.html"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(480, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 23)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Please visit"
        '
        'cmdQuit2
        '
        Me.cmdQuit2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdQuit2.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdQuit2.FlatAppearance.BorderSize = 0
        Me.cmdQuit2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuit2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuit2.ForeColor = System.Drawing.Color.White
        Me.cmdQuit2.Location = New System.Drawing.Point(6, 705)
        Me.cmdQuit2.Name = "cmdQuit2"
        Me.cmdQuit2.Size = New System.Drawing.Size(122, 28)
        Me.cmdQuit2.TabIndex = 42
        Me.cmdQuit2.Text = "QUIT"
        Me.cmdQuit2.UseVisualStyleBackColor = False
        '
        'HomePictureBox5
        '
        Me.HomePictureBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox5.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox5.Name = "HomePictureBox5"
        Me.HomePictureBox5.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox5.TabIndex = 29
        Me.HomePictureBox5.TabStop = False
        '
        'lblSupplierDesc5
        '
        Me.lblSupplierDesc5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc5.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc5.Name = "lblSupplierDesc5"
        Me.lblSupplierDesc5.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc5.TabIndex = 3
        Me.lblSupplierDesc5.Text = "Supplier"
        Me.lblSupplierDesc5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel4
        '
        Me.HomePanel4.BackColor = System.Drawing.Color.White
        Me.HomePanel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel4.Controls.Add(Me.HomePictureBox4)
        Me.HomePanel4.Controls.Add(Me.lblSupplierDesc4)
        Me.HomePanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel4.Location = New System.Drawing.Point(648, 3)
        Me.HomePanel4.Name = "HomePanel4"
        Me.HomePanel4.Size = New System.Drawing.Size(209, 333)
        Me.HomePanel4.TabIndex = 5
        '
        'HomePictureBox4
        '
        Me.HomePictureBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox4.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox4.Name = "HomePictureBox4"
        Me.HomePictureBox4.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox4.TabIndex = 29
        Me.HomePictureBox4.TabStop = False
        '
        'lblSupplierDesc4
        '
        Me.lblSupplierDesc4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc4.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc4.Name = "lblSupplierDesc4"
        Me.lblSupplierDesc4.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc4.TabIndex = 3
        Me.lblSupplierDesc4.Text = "Supplier"
        Me.lblSupplierDesc4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel3
        '
        Me.HomePanel3.BackColor = System.Drawing.Color.White
        Me.HomePanel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel3.Controls.Add(Me.HomePictureBox3)
        Me.HomePanel3.Controls.Add(Me.lblSupplierDesc3)
        Me.HomePanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel3.Location = New System.Drawing.Point(433, 3)
        Me.HomePanel3.Name = "HomePanel3"
        Me.HomePanel3.Size = New System.Drawing.Size(209, 333)
        Me.HomePanel3.TabIndex = 4
        '
        'HomePictureBox3
        '
        Me.HomePictureBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox3.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox3.Name = "HomePictureBox3"
        Me.HomePictureBox3.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox3.TabIndex = 29
        Me.HomePictureBox3.TabStop = False
        '
        'lblSupplierDesc3
        '
        Me.lblSupplierDesc3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc3.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc3.Name = "lblSupplierDesc3"
        Me.lblSupplierDesc3.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc3.TabIndex = 3
        Me.lblSupplierDesc3.Text = "Supplier"
        Me.lblSupplierDesc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel2
        '
        Me.HomePanel2.BackColor = System.Drawing.Color.White
        Me.HomePanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel2.Controls.Add(Me.HomePictureBox2)
        Me.HomePanel2.Controls.Add(Me.lblSupplierDesc2)
        Me.HomePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel2.Location = New System.Drawing.Point(218, 3)
        Me.HomePanel2.Name = "HomePanel2"
        Me.HomePanel2.Size = New System.Drawing.Size(209, 333)
        Me.HomePanel2.TabIndex = 3
        '
        'HomePictureBox2
        '
        Me.HomePictureBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox2.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox2.Name = "HomePictureBox2"
        Me.HomePictureBox2.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox2.TabIndex = 29
        Me.HomePictureBox2.TabStop = False
        '
        'lblSupplierDesc2
        '
        Me.lblSupplierDesc2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc2.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc2.Name = "lblSupplierDesc2"
        Me.lblSupplierDesc2.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc2.TabIndex = 3
        Me.lblSupplierDesc2.Text = "Supplier"
        Me.lblSupplierDesc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HomePanel1
        '
        Me.HomePanel1.BackColor = System.Drawing.Color.White
        Me.HomePanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HomePanel1.Controls.Add(Me.HomePictureBox1)
        Me.HomePanel1.Controls.Add(Me.lblSupplierDesc1)
        Me.HomePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomePanel1.Location = New System.Drawing.Point(3, 3)
        Me.HomePanel1.Name = "HomePanel1"
        Me.HomePanel1.Size = New System.Drawing.Size(209, 333)
        Me.HomePanel1.TabIndex = 2
        '
        'HomePictureBox1
        '
        Me.HomePictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HomePictureBox1.Location = New System.Drawing.Point(24, 64)
        Me.HomePictureBox1.Name = "HomePictureBox1"
        Me.HomePictureBox1.Size = New System.Drawing.Size(159, 109)
        Me.HomePictureBox1.TabIndex = 29
        Me.HomePictureBox1.TabStop = False
        '
        'lblSupplierDesc1
        '
        Me.lblSupplierDesc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupplierDesc1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplierDesc1.Location = New System.Drawing.Point(21, 209)
        Me.lblSupplierDesc1.Name = "lblSupplierDesc1"
        Me.lblSupplierDesc1.Size = New System.Drawing.Size(157, 49)
        Me.lblSupplierDesc1.TabIndex = 3
        Me.lblSupplierDesc1.Text = "Supplier"
        Me.lblSupplierDesc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.tlpHome.SetColumnSpan(Me.Panel11, 5)
        Me.Panel11.Controls.Add(Me.btnHomeQuit)
        Me.Panel11.Controls.Add(Me.lblHomePageNo)
        Me.Panel11.Controls.Add(Me.btnHomePrev)
        Me.Panel11.Controls.Add(Me.btnHomeNext)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 681)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1071, 27)
        Me.Panel11.TabIndex = 1
        '
        'btnHomeQuit
        '
        Me.btnHomeQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHomeQuit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnHomeQuit.FlatAppearance.BorderSize = 0
        Me.btnHomeQuit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHomeQuit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeQuit.ForeColor = System.Drawing.Color.White
        Me.btnHomeQuit.Location = New System.Drawing.Point(1, 0)
        Me.btnHomeQuit.Name = "btnHomeQuit"
        Me.btnHomeQuit.Size = New System.Drawing.Size(122, 28)
        Me.btnHomeQuit.TabIndex = 41
        Me.btnHomeQuit.Text = "QUIT"
        Me.btnHomeQuit.UseVisualStyleBackColor = False
        '
        'lblHomePageNo
        '
        Me.lblHomePageNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHomePageNo.AutoSize = True
        Me.lblHomePageNo.Location = New System.Drawing.Point(761, 8)
        Me.lblHomePageNo.Name = "lblHomePageNo"
        Me.lblHomePageNo.Size = New System.Drawing.Size(62, 13)
        Me.lblHomePageNo.TabIndex = 40
        Me.lblHomePageNo.Text = "Page 0 of 0"
        '
        'btnHomePrev
        '
        Me.btnHomePrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.btnHomePrev.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnHomePrev.Enabled = False
        Me.btnHomePrev.FlatAppearance.BorderSize = 0
        Me.btnHomePrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHomePrev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomePrev.ForeColor = System.Drawing.Color.White
        Me.btnHomePrev.Location = New System.Drawing.Point(404, 0)
        Me.btnHomePrev.Name = "btnHomePrev"
        Me.btnHomePrev.Size = New System.Drawing.Size(127, 27)
        Me.btnHomePrev.TabIndex = 29
        Me.btnHomePrev.Text = "<< Previous Page"
        Me.btnHomePrev.UseVisualStyleBackColor = False
        '
        'btnHomeNext
        '
        Me.btnHomeNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.btnHomeNext.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnHomeNext.Enabled = False
        Me.btnHomeNext.FlatAppearance.BorderSize = 0
        Me.btnHomeNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHomeNext.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeNext.ForeColor = System.Drawing.Color.White
        Me.btnHomeNext.Location = New System.Drawing.Point(539, 0)
        Me.btnHomeNext.Name = "btnHomeNext"
        Me.btnHomeNext.Size = New System.Drawing.Size(127, 27)
        Me.btnHomeNext.TabIndex = 30
        Me.btnHomeNext.Text = "Next Page >>"
        Me.btnHomeNext.UseVisualStyleBackColor = False
        '
        'frmConsumables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1077, 711)
        Me.Controls.Add(Me.tlpHome)
        Me.Controls.Add(Me.typMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1093, 750)
        Me.Name = "frmConsumables"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SYBEMEX Trader Catalogue v1"
        Me.typMain.ResumeLayout(False)
        Me.pnlNav.ResumeLayout(False)
        Me.pnlNav.PerformLayout()
        Me.typProdGrid.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFilter.ResumeLayout(False)
        Me.pnlFilterHeader.ResumeLayout(False)
        Me.pnlFilterHeader.PerformLayout()
        Me.pnlToolBar.ResumeLayout(False)
        Me.pnlToolBar.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpHome.ResumeLayout(False)
        Me.HomePanel10.ResumeLayout(False)
        CType(Me.HomePictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel9.ResumeLayout(False)
        CType(Me.HomePictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel8.ResumeLayout(False)
        CType(Me.HomePictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel7.ResumeLayout(False)
        CType(Me.HomePictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel6.ResumeLayout(False)
        CType(Me.HomePictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel5.ResumeLayout(False)
        Me.pnlNoSupps.ResumeLayout(False)
        Me.pnlNoSupps.PerformLayout()
        CType(Me.HomePictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel4.ResumeLayout(False)
        CType(Me.HomePictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel3.ResumeLayout(False)
        CType(Me.HomePictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel2.ResumeLayout(False)
        CType(Me.HomePictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HomePanel1.ResumeLayout(False)
        CType(Me.HomePictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
