Namespace Dalnoren
Partial Class frmNewExhaustVer2
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewExhaustVer2))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDisplay = New System.Windows.Forms.ToolStripButton()
        Me.tssCmdDisplay = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdComp = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdComp = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdStockMB = New System.Windows.Forms.ToolStripButton()
        Me.cmdEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdStockMB = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFback = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdFback = New System.Windows.Forms.ToolStripSeparator()
        Me.tsscmdEmail = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdInclude = New System.Windows.Forms.Button()
        Me.cmdShowAll = New System.Windows.Forms.Button()
        Me.cmbFilter17 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter16 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter15 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter13 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter12 = New System.Windows.Forms.ComboBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.tdbDistinct = New Dalnoren.SYBEMEXFlexGrid()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.chkAllS = New System.Windows.Forms.CheckBox()
        Me.cmdGo = New System.Windows.Forms.Button()
        Me.lstDistinct = New System.Windows.Forms.CheckedListBox()
        Me.chkSelAll0 = New System.Windows.Forms.CheckBox()
        Me.chkSelAll1 = New System.Windows.Forms.CheckBox()
        Me.chkSelAll2 = New System.Windows.Forms.CheckBox()
        Me.frmImgComp = New System.Windows.Forms.Panel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.WebComp1 = New System.Windows.Forms.WebBrowser()
        Me.GrdPrtInfo1 = New Dalnoren.SYBEMEXFlexGrid()
        Me.txtExsys1 = New System.Windows.Forms.TextBox()
        Me.GrdPrtInfoO = New Dalnoren.SYBEMEXFlexGrid()
        Me.GrdPrtInfoC = New Dalnoren.SYBEMEXFlexGrid()
        Me.tdbParts2 = New Dalnoren.SYBEMEXFlexGrid()
        Me.webCompO = New System.Windows.Forms.WebBrowser()
        Me.cmdNone = New System.Windows.Forms.Button()
        Me.cmdAll = New System.Windows.Forms.Button()
        Me.txtExhaust = New System.Windows.Forms.TextBox()
        Me.txtExsys2 = New System.Windows.Forms.TextBox()
        Me.GrdExh = New Dalnoren.SYBEMEXFlexGrid()
        Me.tdbAPartInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.GrdPrtInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.tdbParts = New Dalnoren.SYBEMEXFlexGrid()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblVehDets = New System.Windows.Forms.Label()
        Me.lblPFnd = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.tdbDistinct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmImgComp.SuspendLayout()
        CType(Me.GrdPrtInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPrtInfoO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPrtInfoC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbParts2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdExh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbParts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdDisplay, Me.tssCmdDisplay, Me.cmdComp, Me.tsscmdComp, Me.cmdStockMB, Me.cmdEmail, Me.tsscmdStockMB, Me.cmdFback, Me.tsscmdFback, Me.tsscmdEmail})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 646)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 57)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "SybemexToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'cmdQuit
        '
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(46, 56)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 57)
        '
        'cmdDisplay
        '
        Me.cmdDisplay.AutoSize = False
        Me.cmdDisplay.Image = CType(resources.GetObject("cmdDisplay.Image"), System.Drawing.Image)
        Me.cmdDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Size = New System.Drawing.Size(56, 56)
        Me.cmdDisplay.Text = "Display/2"
        Me.cmdDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssCmdDisplay
        '
        Me.tssCmdDisplay.Name = "tssCmdDisplay"
        Me.tssCmdDisplay.Size = New System.Drawing.Size(6, 57)
        '
        'cmdComp
        '
        Me.cmdComp.AutoSize = False
        Me.cmdComp.Image = CType(resources.GetObject("cmdComp.Image"), System.Drawing.Image)
        Me.cmdComp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdComp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdComp.Name = "cmdComp"
        Me.cmdComp.Size = New System.Drawing.Size(54, 56)
        Me.cmdComp.Text = "Comp/3"
        Me.cmdComp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdComp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdComp
        '
        Me.tsscmdComp.Name = "tsscmdComp"
        Me.tsscmdComp.Size = New System.Drawing.Size(6, 57)
        '
        'cmdStockMB
        '
        Me.cmdStockMB.AutoSize = False
        Me.cmdStockMB.Image = CType(resources.GetObject("cmdStockMB.Image"), System.Drawing.Image)
        Me.cmdStockMB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdStockMB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdStockMB.Name = "cmdStockMB"
        Me.cmdStockMB.Size = New System.Drawing.Size(46, 56)
        Me.cmdStockMB.Text = "Stk/4"
        Me.cmdStockMB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdStockMB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdStockMB.Visible = False
        '
        'cmdEmail
        '
        Me.cmdEmail.AutoSize = False
        Me.cmdEmail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(54, 56)
        Me.cmdEmail.Text = "Email/8"
        Me.cmdEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdStockMB
        '
        Me.tsscmdStockMB.Name = "tsscmdStockMB"
        Me.tsscmdStockMB.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdStockMB.Visible = False
        '
        'cmdFback
        '
        Me.cmdFback.AutoSize = False
        Me.cmdFback.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdFback.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFback.Name = "cmdFback"
        Me.cmdFback.Size = New System.Drawing.Size(54, 56)
        Me.cmdFback.Text = "Query/6"
        Me.cmdFback.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFback.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdFback.Visible = False
        '
        'tsscmdFback
        '
        Me.tsscmdFback.Name = "tsscmdFback"
        Me.tsscmdFback.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdFback.Visible = False
        '
        'tsscmdEmail
        '
        Me.tsscmdEmail.Name = "tsscmdEmail"
        Me.tsscmdEmail.Size = New System.Drawing.Size(6, 57)
        '
        'cmdInclude
        '
        Me.cmdInclude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInclude.Image = CType(resources.GetObject("cmdInclude.Image"), System.Drawing.Image)
        Me.cmdInclude.Location = New System.Drawing.Point(847, 538)
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(53, 53)
        Me.cmdInclude.TabIndex = 10
        Me.cmdInclude.Text = "Inc/5"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdShowAll
        '
        Me.cmdShowAll.Location = New System.Drawing.Point(618, 125)
        Me.cmdShowAll.Name = "cmdShowAll"
        Me.cmdShowAll.Size = New System.Drawing.Size(96, 19)
        Me.cmdShowAll.TabIndex = 58
        Me.cmdShowAll.TabStop = False
        Me.cmdShowAll.Text = "Show All"
        Me.cmdShowAll.Visible = False
        '
        'cmbFilter17
        '
        Me.cmbFilter17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter17.Location = New System.Drawing.Point(837, 124)
        Me.cmbFilter17.Name = "cmbFilter17"
        Me.cmbFilter17.Size = New System.Drawing.Size(63, 21)
        Me.cmbFilter17.TabIndex = 57
        Me.cmbFilter17.Visible = False
        '
        'cmbFilter16
        '
        Me.cmbFilter16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter16.Location = New System.Drawing.Point(772, 124)
        Me.cmbFilter16.Name = "cmbFilter16"
        Me.cmbFilter16.Size = New System.Drawing.Size(61, 21)
        Me.cmbFilter16.TabIndex = 56
        Me.cmbFilter16.Visible = False
        '
        'cmbFilter15
        '
        Me.cmbFilter15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter15.Location = New System.Drawing.Point(587, 124)
        Me.cmbFilter15.Name = "cmbFilter15"
        Me.cmbFilter15.Size = New System.Drawing.Size(58, 21)
        Me.cmbFilter15.TabIndex = 55
        Me.cmbFilter15.Visible = False
        '
        'cmbFilter13
        '
        Me.cmbFilter13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter13.Location = New System.Drawing.Point(705, 124)
        Me.cmbFilter13.Name = "cmbFilter13"
        Me.cmbFilter13.Size = New System.Drawing.Size(61, 21)
        Me.cmbFilter13.TabIndex = 53
        Me.cmbFilter13.Visible = False
        '
        'cmbFilter12
        '
        Me.cmbFilter12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter12.Location = New System.Drawing.Point(648, 124)
        Me.cmbFilter12.Name = "cmbFilter12"
        Me.cmbFilter12.Size = New System.Drawing.Size(55, 21)
        Me.cmbFilter12.TabIndex = 51
        Me.cmbFilter12.Visible = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.tdbDistinct)
        Me.Frame3.Controls.Add(Me.chkAll)
        Me.Frame3.Controls.Add(Me.chkAllS)
        Me.Frame3.Controls.Add(Me.cmdGo)
        Me.Frame3.Controls.Add(Me.lstDistinct)
        Me.Frame3.Controls.Add(Me.chkSelAll0)
        Me.Frame3.Controls.Add(Me.chkSelAll1)
        Me.Frame3.Controls.Add(Me.chkSelAll2)
        Me.Frame3.Location = New System.Drawing.Point(429, 194)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(445, 325)
        Me.Frame3.TabIndex = 31
        Me.Frame3.TabStop = False
        Me.Frame3.Visible = False
        '
        'tdbDistinct
        '
        Me.tdbDistinct.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbDistinct.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.tdbDistinct.ExtendLastCol = True
        Me.tdbDistinct.Location = New System.Drawing.Point(5, 33)
        Me.tdbDistinct.Name = "tdbDistinct"
        Me.tdbDistinct.Rows.DefaultSize = 18
        Me.tdbDistinct.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.tdbDistinct.Size = New System.Drawing.Size(433, 249)
        Me.tdbDistinct.StyleInfo = resources.GetString("tdbDistinct.StyleInfo")
        Me.tdbDistinct.TabIndex = 38
        Me.tdbDistinct.Visible = False
        '
        'chkAll
        '
        Me.chkAll.Location = New System.Drawing.Point(4, 334)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(97, 17)
        Me.chkAll.TabIndex = 37
        Me.chkAll.Text = "distinct fields"
        '
        'chkAllS
        '
        Me.chkAllS.Location = New System.Drawing.Point(4, 329)
        Me.chkAllS.Name = "chkAllS"
        Me.chkAllS.Size = New System.Drawing.Size(114, 17)
        Me.chkAllS.TabIndex = 36
        Me.chkAllS.Text = "Search all Suppliers"
        '
        'cmdGo
        '
        Me.cmdGo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGo.Location = New System.Drawing.Point(293, 291)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(48, 27)
        Me.cmdGo.TabIndex = 35
        Me.cmdGo.Text = "Go"
        Me.cmdGo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstDistinct
        '
        Me.lstDistinct.CheckOnClick = True
        Me.lstDistinct.Location = New System.Drawing.Point(3, 12)
        Me.lstDistinct.Name = "lstDistinct"
        Me.lstDistinct.Size = New System.Drawing.Size(438, 4)
        Me.lstDistinct.Sorted = True
        Me.lstDistinct.TabIndex = 34
        '
        'chkSelAll0
        '
        Me.chkSelAll0.Location = New System.Drawing.Point(11, 298)
        Me.chkSelAll0.Name = "chkSelAll0"
        Me.chkSelAll0.Size = New System.Drawing.Size(74, 17)
        Me.chkSelAll0.TabIndex = 33
        Me.chkSelAll0.Text = "Select All"
        '
        'chkSelAll1
        '
        Me.chkSelAll1.Location = New System.Drawing.Point(94, 298)
        Me.chkSelAll1.Name = "chkSelAll1"
        Me.chkSelAll1.Size = New System.Drawing.Size(83, 17)
        Me.chkSelAll1.TabIndex = 32
        Me.chkSelAll1.Text = "Progressive"
        '
        'chkSelAll2
        '
        Me.chkSelAll2.Location = New System.Drawing.Point(188, 298)
        Me.chkSelAll2.Name = "chkSelAll2"
        Me.chkSelAll2.Size = New System.Drawing.Size(83, 17)
        Me.chkSelAll2.TabIndex = 31
        Me.chkSelAll2.Text = "Same Field"
        '
        'frmImgComp
        '
        Me.frmImgComp.Controls.Add(Me.cmdClose)
        Me.frmImgComp.Controls.Add(Me.WebComp1)
        Me.frmImgComp.Controls.Add(Me.GrdPrtInfo1)
        Me.frmImgComp.Controls.Add(Me.txtExsys1)
        Me.frmImgComp.Controls.Add(Me.GrdPrtInfoO)
        Me.frmImgComp.Controls.Add(Me.GrdPrtInfoC)
        Me.frmImgComp.Controls.Add(Me.tdbParts2)
        Me.frmImgComp.Controls.Add(Me.webCompO)
        Me.frmImgComp.Location = New System.Drawing.Point(880, 0)
        Me.frmImgComp.Name = "frmImgComp"
        Me.frmImgComp.Size = New System.Drawing.Size(904, 705)
        Me.frmImgComp.TabIndex = 5
        Me.frmImgComp.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.Location = New System.Drawing.Point(8, 646)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(53, 53)
        Me.cmdClose.TabIndex = 26
        Me.cmdClose.Text = "Close/2"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'WebComp1
        '
        Me.WebComp1.Location = New System.Drawing.Point(94, 94)
        Me.WebComp1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebComp1.Name = "WebComp1"
        Me.WebComp1.Size = New System.Drawing.Size(735, 239)
        Me.WebComp1.TabIndex = 7
        '
        'GrdPrtInfo1
        '
        Me.GrdPrtInfo1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfo1.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.GrdPrtInfo1.ExtendLastCol = True
        Me.GrdPrtInfo1.Location = New System.Drawing.Point(298, 240)
        Me.GrdPrtInfo1.Name = "GrdPrtInfo1"
        Me.GrdPrtInfo1.Rows.DefaultSize = 18
        Me.GrdPrtInfo1.Size = New System.Drawing.Size(444, 63)
        Me.GrdPrtInfo1.StyleInfo = resources.GetString("GrdPrtInfo1.StyleInfo")
        Me.GrdPrtInfo1.TabIndex = 8
        Me.GrdPrtInfo1.TabStop = False
        '
        'txtExsys1
        '
        Me.txtExsys1.Location = New System.Drawing.Point(93, 401)
        Me.txtExsys1.Name = "txtExsys1"
        Me.txtExsys1.Size = New System.Drawing.Size(190, 21)
        Me.txtExsys1.TabIndex = 5
        Me.txtExsys1.TabStop = False
        Me.txtExsys1.Visible = False
        '
        'GrdPrtInfoO
        '
        Me.GrdPrtInfoO.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfoO.ColumnInfo = "5,0,0,0,0,90,Columns:"
        Me.GrdPrtInfoO.ExtendLastCol = True
        Me.GrdPrtInfoO.Location = New System.Drawing.Point(208, 638)
        Me.GrdPrtInfoO.Name = "GrdPrtInfoO"
        Me.GrdPrtInfoO.Rows.Count = 0
        Me.GrdPrtInfoO.Rows.DefaultSize = 18
        Me.GrdPrtInfoO.Rows.Fixed = 0
        Me.GrdPrtInfoO.Size = New System.Drawing.Size(515, 64)
        Me.GrdPrtInfoO.StyleInfo = resources.GetString("GrdPrtInfoO.StyleInfo")
        Me.GrdPrtInfoO.TabIndex = 27
        Me.GrdPrtInfoO.TabStop = False
        '
        'GrdPrtInfoC
        '
        Me.GrdPrtInfoC.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfoC.ColumnInfo = "5,0,0,0,0,90,Columns:"
        Me.GrdPrtInfoC.ExtendLastCol = True
        Me.GrdPrtInfoC.Location = New System.Drawing.Point(210, 333)
        Me.GrdPrtInfoC.Name = "GrdPrtInfoC"
        Me.GrdPrtInfoC.Rows.Count = 0
        Me.GrdPrtInfoC.Rows.DefaultSize = 18
        Me.GrdPrtInfoC.Rows.Fixed = 0
        Me.GrdPrtInfoC.Size = New System.Drawing.Size(515, 64)
        Me.GrdPrtInfoC.StyleInfo = resources.GetString("GrdPrtInfoC.StyleInfo")
        Me.GrdPrtInfoC.TabIndex = 28
        Me.GrdPrtInfoC.TabStop = False
        '
        'tdbParts2
        '
        Me.tdbParts2.AllowFiltering = True
        Me.tdbParts2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbParts2.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.tdbParts2.ExtendLastCol = True
        Me.tdbParts2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdbParts2.Location = New System.Drawing.Point(0, 0)
        Me.tdbParts2.Name = "tdbParts2"
        Me.tdbParts2.Rows.Count = 1
        Me.tdbParts2.Rows.DefaultSize = 19
        Me.tdbParts2.Size = New System.Drawing.Size(897, 92)
        Me.tdbParts2.TabIndex = 29
        '
        'webCompO
        '
        Me.webCompO.Location = New System.Drawing.Point(94, 399)
        Me.webCompO.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webCompO.Name = "webCompO"
        Me.webCompO.Size = New System.Drawing.Size(735, 239)
        Me.webCompO.TabIndex = 25
        '
        'cmdNone
        '
        Me.cmdNone.Location = New System.Drawing.Point(850, 477)
        Me.cmdNone.Name = "cmdNone"
        Me.cmdNone.Size = New System.Drawing.Size(48, 19)
        Me.cmdNone.TabIndex = 24
        Me.cmdNone.Text = "None"
        '
        'cmdAll
        '
        Me.cmdAll.Location = New System.Drawing.Point(850, 450)
        Me.cmdAll.Name = "cmdAll"
        Me.cmdAll.Size = New System.Drawing.Size(48, 19)
        Me.cmdAll.TabIndex = 23
        Me.cmdAll.Text = "All"
        '
        'txtExhaust
        '
        Me.txtExhaust.BackColor = System.Drawing.SystemColors.Window
        Me.txtExhaust.Location = New System.Drawing.Point(402, 124)
        Me.txtExhaust.Name = "txtExhaust"
        Me.txtExhaust.ReadOnly = True
        Me.txtExhaust.Size = New System.Drawing.Size(167, 21)
        Me.txtExhaust.TabIndex = 11
        '
        'txtExsys2
        '
        Me.txtExsys2.Location = New System.Drawing.Point(303, 711)
        Me.txtExsys2.Name = "txtExsys2"
        Me.txtExsys2.Size = New System.Drawing.Size(174, 21)
        Me.txtExsys2.TabIndex = 3
        Me.txtExsys2.TabStop = False
        Me.txtExsys2.Visible = False
        '
        'GrdExh
        '
        Me.GrdExh.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdExh.ColumnInfo = "10,0,0,0,0,90,Columns:9{Style:""TextAlign:LeftCenter;ImageAlign:CenterCenter;"";}" & vbTab
        Me.GrdExh.ExtendLastCol = True
        Me.GrdExh.Location = New System.Drawing.Point(4, 411)
        Me.GrdExh.Name = "GrdExh"
        Me.GrdExh.Rows.Count = 1
        Me.GrdExh.Rows.DefaultSize = 18
        Me.GrdExh.Size = New System.Drawing.Size(840, 219)
        Me.GrdExh.StyleInfo = resources.GetString("GrdExh.StyleInfo")
        Me.GrdExh.TabIndex = 15
        '
        'tdbAPartInfo
        '
        Me.tdbAPartInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbAPartInfo.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.tdbAPartInfo.ExtendLastCol = True
        Me.tdbAPartInfo.Location = New System.Drawing.Point(806, 737)
        Me.tdbAPartInfo.Name = "tdbAPartInfo"
        Me.tdbAPartInfo.Rows.DefaultSize = 18
        Me.tdbAPartInfo.Size = New System.Drawing.Size(730, 59)
        Me.tdbAPartInfo.StyleInfo = resources.GetString("tdbAPartInfo.StyleInfo")
        Me.tdbAPartInfo.TabIndex = 17
        Me.tdbAPartInfo.Visible = False
        '
        'GrdPrtInfo
        '
        Me.GrdPrtInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfo.ColumnInfo = "5,0,0,0,0,90,Columns:"
        Me.GrdPrtInfo.ExtendLastCol = True
        Me.GrdPrtInfo.Location = New System.Drawing.Point(388, 630)
        Me.GrdPrtInfo.Name = "GrdPrtInfo"
        Me.GrdPrtInfo.Rows.Count = 0
        Me.GrdPrtInfo.Rows.DefaultSize = 18
        Me.GrdPrtInfo.Rows.Fixed = 0
        Me.GrdPrtInfo.Size = New System.Drawing.Size(515, 73)
        Me.GrdPrtInfo.StyleInfo = resources.GetString("GrdPrtInfo.StyleInfo")
        Me.GrdPrtInfo.TabIndex = 18
        Me.GrdPrtInfo.TabStop = False
        '
        'tdbParts
        '
        Me.tdbParts.AllowFiltering = True
        Me.tdbParts.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbParts.ColumnInfo = "15,0,0,0,0,120,Columns:"
        Me.tdbParts.ExtendLastCol = True
        Me.tdbParts.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdbParts.Location = New System.Drawing.Point(0, -1)
        Me.tdbParts.Name = "tdbParts"
        Me.tdbParts.Rows.Count = 1
        Me.tdbParts.Rows.DefaultSize = 24
        Me.tdbParts.Size = New System.Drawing.Size(897, 122)
        Me.tdbParts.StyleInfo = resources.GetString("tdbParts.StyleInfo")
        Me.tdbParts.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(286, 633)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(274, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Exhaust system number"
        '
        'lblVehDets
        '
        Me.lblVehDets.AutoSize = True
        Me.lblVehDets.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVehDets.Location = New System.Drawing.Point(966, 719)
        Me.lblVehDets.Name = "lblVehDets"
        Me.lblVehDets.Size = New System.Drawing.Size(86, 15)
        Me.lblVehDets.TabIndex = 20
        Me.lblVehDets.Text = "Vehicle details : "
        Me.lblVehDets.Visible = False
        '
        'lblPFnd
        '
        Me.lblPFnd.AutoSize = True
        Me.lblPFnd.ForeColor = System.Drawing.Color.Navy
        Me.lblPFnd.Location = New System.Drawing.Point(5, 633)
        Me.lblPFnd.Name = "lblPFnd"
        Me.lblPFnd.Size = New System.Drawing.Size(110, 13)
        Me.lblPFnd.TabIndex = 19
        Me.lblPFnd.Text = "Total parts found = 0"
        Me.lblPFnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(5, 153)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(898, 253)
        Me.WebBrowser1.TabIndex = 59
        '
        'frmNewExhaustVer2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 703)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.frmImgComp)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.cmdShowAll)
        Me.Controls.Add(Me.cmdInclude)
        Me.Controls.Add(Me.cmbFilter17)
        Me.Controls.Add(Me.cmbFilter16)
        Me.Controls.Add(Me.cmbFilter15)
        Me.Controls.Add(Me.cmbFilter13)
        Me.Controls.Add(Me.cmbFilter12)
        Me.Controls.Add(Me.cmdNone)
        Me.Controls.Add(Me.cmdAll)
        Me.Controls.Add(Me.txtExhaust)
        Me.Controls.Add(Me.txtExsys2)
        Me.Controls.Add(Me.GrdExh)
        Me.Controls.Add(Me.tdbAPartInfo)
        Me.Controls.Add(Me.GrdPrtInfo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblVehDets)
        Me.Controls.Add(Me.lblPFnd)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.tdbParts)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewExhaustVer2"
        Me.Text = "Exhaust Components"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.tdbDistinct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmImgComp.ResumeLayout(False)
        Me.frmImgComp.PerformLayout()
        CType(Me.GrdPrtInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPrtInfoO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPrtInfoC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbParts2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdExh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbParts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
