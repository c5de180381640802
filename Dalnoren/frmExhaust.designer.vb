Namespace Dalnoren
Partial Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExhaust))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.GrdPrtInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtExsys2 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDisplay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdComp = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdComp = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdStockMB = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdStockMB = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFback = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdFback = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdEmail = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdEmail = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdXref = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdXref = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.C1Sizer3 = New C1.Win.C1Sizer.C1Sizer()
        Me.txtSupp = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblPFnd = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtExhaust = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmdInclude = New System.Windows.Forms.Button()
        Me.tdbAPartInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.lblVehDets = New System.Windows.Forms.Label()
        Me.GrdExh = New Dalnoren.SYBEMEXFlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.C1Sizer2 = New C1.Win.C1Sizer.C1Sizer()
        Me.cmdExhaust = New System.Windows.Forms.LinkLabel()
        Me.cmdUse = New System.Windows.Forms.LinkLabel()
        Me.txtExsys1 = New System.Windows.Forms.TextBox()
        Me.GrdComp = New Dalnoren.SYBEMEXFlexGrid()
        Me.GrdPrtInfo1 = New Dalnoren.SYBEMEXFlexGrid()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdExh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer2.SuspendLayout()
        CType(Me.GrdComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPrtInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.WebBrowser1)
        Me.C1Sizer1.Controls.Add(Me.GrdPrtInfo)
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Controls.Add(Me.Panel4)
        Me.C1Sizer1.Controls.Add(Me.Panel2)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "37.5:False:False;44.7916666666667:False:False;15.327380952381:False:False;" & vbTab & "43.7" & _
            "5:False:False;54.75:False:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(800, 672)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(4, 260)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(792, 301)
        Me.WebBrowser1.TabIndex = 287
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'GrdPrtInfo
        '
        Me.GrdPrtInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdPrtInfo.AllowEditing = False
        Me.GrdPrtInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrdPrtInfo.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.GrdPrtInfo.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.GrdPrtInfo.ExtendLastCol = True
        Me.GrdPrtInfo.Location = New System.Drawing.Point(358, 565)
        Me.GrdPrtInfo.Name = "GrdPrtInfo"
        Me.GrdPrtInfo.Rows.Count = 0
        Me.GrdPrtInfo.Rows.DefaultSize = 19
        Me.GrdPrtInfo.Rows.Fixed = 0
        Me.GrdPrtInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.GrdPrtInfo.Size = New System.Drawing.Size(438, 103)
        Me.GrdPrtInfo.StyleInfo = resources.GetString("GrdPrtInfo.StyleInfo")
        Me.GrdPrtInfo.TabIndex = 268
        Me.GrdPrtInfo.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtExsys2)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(4, 565)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 103)
        Me.Panel1.TabIndex = 0
        '
        'txtExsys2
        '
        Me.txtExsys2.BackColor = System.Drawing.SystemColors.Window
        Me.txtExsys2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExsys2.ForeColor = System.Drawing.Color.Navy
        Me.txtExsys2.Location = New System.Drawing.Point(18, 3)
        Me.txtExsys2.Name = "txtExsys2"
        Me.txtExsys2.ReadOnly = True
        Me.txtExsys2.Size = New System.Drawing.Size(100, 15)
        Me.txtExsys2.TabIndex = 266
        Me.txtExsys2.TabStop = False
        Me.txtExsys2.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdDisplay, Me.ToolStripSeparator1, Me.cmdComp, Me.tsscmdComp, Me.cmdStockMB, Me.tsscmdStockMB, Me.cmdFback, Me.tsscmdFback, Me.cmdEmail, Me.tsscmdEmail, Me.cmdXref, Me.tsscmdXref})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 46)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(350, 57)
        Me.ToolStrip1.TabIndex = 264
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.cmdQuit.Size = New System.Drawing.Size(44, 56)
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
        Me.cmdDisplay.Size = New System.Drawing.Size(54, 56)
        Me.cmdDisplay.Text = "Display/2"
        Me.cmdDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 57)
        '
        'cmdComp
        '
        Me.cmdComp.AutoSize = False
        Me.cmdComp.Image = CType(resources.GetObject("cmdComp.Image"), System.Drawing.Image)
        Me.cmdComp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdComp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdComp.Name = "cmdComp"
        Me.cmdComp.Size = New System.Drawing.Size(52, 56)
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
        Me.cmdStockMB.Size = New System.Drawing.Size(48, 56)
        Me.cmdStockMB.Text = "Stk/4"
        Me.cmdStockMB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdStockMB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'cmdEmail
        '
        Me.cmdEmail.AutoSize = False
        Me.cmdEmail.Image = CType(resources.GetObject("cmdEmail.Image"), System.Drawing.Image)
        Me.cmdEmail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(50, 56)
        Me.cmdEmail.Text = "Email/8"
        Me.cmdEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEmail.ToolTipText = "Email"
        '
        'tsscmdEmail
        '
        Me.tsscmdEmail.Name = "tsscmdEmail"
        Me.tsscmdEmail.Size = New System.Drawing.Size(6, 57)
        '
        'cmdXref
        '
        Me.cmdXref.AutoSize = False
        Me.cmdXref.Name = "cmdXref"
        Me.cmdXref.Size = New System.Drawing.Size(48, 56)
        Me.cmdXref.Text = "Xref/9"
        Me.cmdXref.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdXref.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdXref.Visible = False
        '
        'tsscmdXref
        '
        Me.tsscmdXref.Name = "tsscmdXref"
        Me.tsscmdXref.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdXref.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.C1Sizer3)
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(792, 252)
        Me.Panel4.TabIndex = 272
        '
        'C1Sizer3
        '
        Me.C1Sizer3.Controls.Add(Me.txtSupp)
        Me.C1Sizer3.Controls.Add(Me.Panel5)
        Me.C1Sizer3.Controls.Add(Me.Label1)
        Me.C1Sizer3.Controls.Add(Me.txtExhaust)
        Me.C1Sizer3.Controls.Add(Me.Panel6)
        Me.C1Sizer3.Controls.Add(Me.tdbAPartInfo)
        Me.C1Sizer3.Controls.Add(Me.lblVehDets)
        Me.C1Sizer3.Controls.Add(Me.GrdExh)
        Me.C1Sizer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer3.GridDefinition = resources.GetString("C1Sizer3.GridDefinition")
        Me.C1Sizer3.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer3.Name = "C1Sizer3"
        Me.C1Sizer3.Padding = New System.Windows.Forms.Padding(0)
        Me.C1Sizer3.Size = New System.Drawing.Size(792, 252)
        Me.C1Sizer3.TabIndex = 0
        Me.C1Sizer3.Text = "C1Sizer3"
        '
        'txtSupp
        '
        Me.txtSupp.Location = New System.Drawing.Point(343, 0)
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Size = New System.Drawing.Size(163, 22)
        Me.txtSupp.TabIndex = 267
        Me.txtSupp.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblPFnd)
        Me.Panel5.Location = New System.Drawing.Point(510, 232)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(282, 20)
        Me.Panel5.TabIndex = 265
        '
        'lblPFnd
        '
        Me.lblPFnd.AutoSize = True
        Me.lblPFnd.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblPFnd.ForeColor = System.Drawing.Color.Navy
        Me.lblPFnd.Location = New System.Drawing.Point(166, 0)
        Me.lblPFnd.Name = "lblPFnd"
        Me.lblPFnd.Size = New System.Drawing.Size(116, 13)
        Me.lblPFnd.TabIndex = 260
        Me.lblPFnd.Text = "Total parts found = 0"
        Me.lblPFnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(201, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 264
        Me.Label1.Text = "Exhaust system number"
        '
        'txtExhaust
        '
        Me.txtExhaust.Location = New System.Drawing.Point(343, 232)
        Me.txtExhaust.Name = "txtExhaust"
        Me.txtExhaust.Size = New System.Drawing.Size(163, 22)
        Me.txtExhaust.TabIndex = 263
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.cmdInclude)
        Me.Panel6.Location = New System.Drawing.Point(734, 25)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(58, 73)
        Me.Panel6.TabIndex = 262
        '
        'cmdInclude
        '
        Me.cmdInclude.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdInclude.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdInclude.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdInclude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInclude.Image = CType(resources.GetObject("cmdInclude.Image"), System.Drawing.Image)
        Me.cmdInclude.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdInclude.Location = New System.Drawing.Point(3, 14)
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(52, 54)
        Me.cmdInclude.TabIndex = 266
        Me.cmdInclude.Text = "Inc/5"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.UseVisualStyleBackColor = True
        '
        'tdbAPartInfo
        '
        Me.tdbAPartInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tdbAPartInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbAPartInfo.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.tdbAPartInfo.ExtendLastCol = True
        Me.tdbAPartInfo.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.tdbAPartInfo.Location = New System.Drawing.Point(0, 25)
        Me.tdbAPartInfo.Name = "tdbAPartInfo"
        Me.tdbAPartInfo.Rows.Count = 1
        Me.tdbAPartInfo.Rows.DefaultSize = 19
        Me.tdbAPartInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.tdbAPartInfo.Size = New System.Drawing.Size(730, 73)
        Me.tdbAPartInfo.StyleInfo = resources.GetString("tdbAPartInfo.StyleInfo")
        Me.tdbAPartInfo.TabIndex = 260
        '
        'lblVehDets
        '
        Me.lblVehDets.AutoSize = True
        Me.lblVehDets.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVehDets.ForeColor = System.Drawing.Color.Navy
        Me.lblVehDets.Location = New System.Drawing.Point(0, 0)
        Me.lblVehDets.Name = "lblVehDets"
        Me.lblVehDets.Size = New System.Drawing.Size(92, 15)
        Me.lblVehDets.TabIndex = 259
        Me.lblVehDets.Text = "Vehicle details : "
        '
        'GrdExh
        '
        Me.GrdExh.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdExh.AllowEditing = False
        Me.GrdExh.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdExh.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.GrdExh.ExtendLastCol = True
        Me.GrdExh.Location = New System.Drawing.Point(0, 102)
        Me.GrdExh.Name = "GrdExh"
        Me.GrdExh.Rows.Count = 1
        Me.GrdExh.Rows.DefaultSize = 19
        Me.GrdExh.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.GrdExh.Size = New System.Drawing.Size(730, 126)
        Me.GrdExh.StyleInfo = resources.GetString("GrdExh.StyleInfo")
        Me.GrdExh.TabIndex = 261
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.C1Sizer2)
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(792, 252)
        Me.Panel2.TabIndex = 270
        '
        'C1Sizer2
        '
        Me.C1Sizer2.Controls.Add(Me.cmdExhaust)
        Me.C1Sizer2.Controls.Add(Me.cmdUse)
        Me.C1Sizer2.Controls.Add(Me.txtExsys1)
        Me.C1Sizer2.Controls.Add(Me.GrdComp)
        Me.C1Sizer2.Controls.Add(Me.GrdPrtInfo1)
        Me.C1Sizer2.Controls.Add(Me.WebBrowser2)
        Me.C1Sizer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer2.GridDefinition = resources.GetString("C1Sizer2.GridDefinition")
        Me.C1Sizer2.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer2.Name = "C1Sizer2"
        Me.C1Sizer2.Padding = New System.Windows.Forms.Padding(0)
        Me.C1Sizer2.Size = New System.Drawing.Size(792, 252)
        Me.C1Sizer2.TabIndex = 0
        Me.C1Sizer2.Text = "C1Sizer2"
        '
        'cmdExhaust
        '
        Me.cmdExhaust.AutoSize = True
        Me.cmdExhaust.BackColor = System.Drawing.Color.White
        Me.cmdExhaust.Location = New System.Drawing.Point(692, 105)
        Me.cmdExhaust.Name = "cmdExhaust"
        Me.cmdExhaust.Size = New System.Drawing.Size(57, 13)
        Me.cmdExhaust.TabIndex = 0
        Me.cmdExhaust.TabStop = True
        Me.cmdExhaust.Text = "Exhaust/7"
        '
        'cmdUse
        '
        Me.cmdUse.AutoSize = True
        Me.cmdUse.BackColor = System.Drawing.Color.White
        Me.cmdUse.Location = New System.Drawing.Point(692, 86)
        Me.cmdUse.Name = "cmdUse"
        Me.cmdUse.Size = New System.Drawing.Size(36, 13)
        Me.cmdUse.TabIndex = 1
        Me.cmdUse.TabStop = True
        Me.cmdUse.Text = "Use/6"
        '
        'txtExsys1
        '
        Me.txtExsys1.BackColor = System.Drawing.SystemColors.Window
        Me.txtExsys1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExsys1.ForeColor = System.Drawing.Color.Navy
        Me.txtExsys1.Location = New System.Drawing.Point(0, 105)
        Me.txtExsys1.Name = "txtExsys1"
        Me.txtExsys1.ReadOnly = True
        Me.txtExsys1.Size = New System.Drawing.Size(688, 15)
        Me.txtExsys1.TabIndex = 273
        Me.txtExsys1.TabStop = False
        Me.txtExsys1.Visible = False
        '
        'GrdComp
        '
        Me.GrdComp.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdComp.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdComp.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.GrdComp.ExtendLastCol = True
        Me.GrdComp.Location = New System.Drawing.Point(0, 0)
        Me.GrdComp.Name = "GrdComp"
        Me.GrdComp.Rows.Count = 1
        Me.GrdComp.Rows.DefaultSize = 19
        Me.GrdComp.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.GrdComp.Size = New System.Drawing.Size(792, 82)
        Me.GrdComp.StyleInfo = resources.GetString("GrdComp.StyleInfo")
        Me.GrdComp.TabIndex = 15
        '
        'GrdPrtInfo1
        '
        Me.GrdPrtInfo1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdPrtInfo1.AllowEditing = False
        Me.GrdPrtInfo1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfo1.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.GrdPrtInfo1.ExtendLastCol = True
        Me.GrdPrtInfo1.Location = New System.Drawing.Point(438, 177)
        Me.GrdPrtInfo1.Name = "GrdPrtInfo1"
        Me.GrdPrtInfo1.Rows.Count = 0
        Me.GrdPrtInfo1.Rows.DefaultSize = 19
        Me.GrdPrtInfo1.Rows.Fixed = 0
        Me.GrdPrtInfo1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.GrdPrtInfo1.Size = New System.Drawing.Size(354, 75)
        Me.GrdPrtInfo1.StyleInfo = resources.GetString("GrdPrtInfo1.StyleInfo")
        Me.GrdPrtInfo1.TabIndex = 20
        Me.GrdPrtInfo1.TabStop = False
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(0, 86)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(792, 166)
        Me.WebBrowser2.TabIndex = 253
        '
        'frmExhaust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 672)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 700)
        Me.Name = "frmExhaust"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exhaust Components"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer3.ResumeLayout(False)
        Me.C1Sizer3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdExh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer2.ResumeLayout(False)
        Me.C1Sizer2.PerformLayout()
        CType(Me.GrdComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPrtInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
