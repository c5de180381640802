Namespace Dalnoren
Partial Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExhaust_copy))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.C1Sizer3 = New C1.Win.C1Sizer.C1Sizer
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblPFnd = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtExhaust = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.cmdInclude = New System.Windows.Forms.Button
        Me.tdbAPartInfo = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblVehDets = New System.Windows.Forms.Label
        Me.GrdExh = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GrdPrtInfo = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton
        Me.tsscmdHelp = New System.Windows.Forms.ToolStripSeparator
        Me.cmdDisplay = New System.Windows.Forms.ToolStripButton
        Me.tsscmdDisplay = New System.Windows.Forms.ToolStripSeparator
        Me.cmdComp = New System.Windows.Forms.ToolStripButton
        Me.tsscmdComp = New System.Windows.Forms.ToolStripSeparator
        Me.cmdStockMB = New System.Windows.Forms.ToolStripButton
        Me.tsscmdStockMB = New System.Windows.Forms.ToolStripSeparator
        Me.cmdFback = New System.Windows.Forms.ToolStripButton
        Me.tsscmdFback = New System.Windows.Forms.ToolStripSeparator
        Me.cmdEmail = New System.Windows.Forms.ToolStripButton
        Me.tsscmdEmail = New System.Windows.Forms.ToolStripSeparator
        Me.cmdXref = New System.Windows.Forms.ToolStripButton
        Me.tsscmdXref = New System.Windows.Forms.ToolStripSeparator
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.C1Sizer2 = New C1.Win.C1Sizer.C1Sizer
        Me.txtExsys1 = New System.Windows.Forms.TextBox
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.GrdPrtInfo1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GrdComp = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmdCompInfo = New System.Windows.Forms.Button
        Me.cmdExhaust = New System.Windows.Forms.Button
        Me.cmdUse = New System.Windows.Forms.Button
        Me.txtExsys2 = New System.Windows.Forms.TextBox
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdExh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer2.SuspendLayout()
        CType(Me.GrdPrtInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.Panel4)
        Me.C1Sizer1.Controls.Add(Me.C1FlexGrid1)
        Me.C1Sizer1.Controls.Add(Me.GrdPrtInfo)
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Controls.Add(Me.Panel2)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "40.6028368794326:False:False;43.6170212765957:False:False;12.9432624113475:False:" & _
            "False;" & vbTab & "43.8047559449312:False:False;54.6933667083855:False:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(799, 564)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.C1Sizer3)
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(791, 229)
        Me.Panel4.TabIndex = 272
        '
        'C1Sizer3
        '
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
        Me.C1Sizer3.Size = New System.Drawing.Size(791, 229)
        Me.C1Sizer3.TabIndex = 0
        Me.C1Sizer3.Text = "C1Sizer3"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblPFnd)
        Me.Panel5.Location = New System.Drawing.Point(508, 205)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(279, 20)
        Me.Panel5.TabIndex = 265
        '
        'lblPFnd
        '
        Me.lblPFnd.AutoSize = True
        Me.lblPFnd.ForeColor = System.Drawing.Color.Navy
        Me.lblPFnd.Location = New System.Drawing.Point(162, 3)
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
        Me.Label1.Location = New System.Drawing.Point(203, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 264
        Me.Label1.Text = "Exhaust system number"
        '
        'txtExhaust
        '
        Me.txtExhaust.Location = New System.Drawing.Point(344, 205)
        Me.txtExhaust.Name = "txtExhaust"
        Me.txtExhaust.Size = New System.Drawing.Size(160, 22)
        Me.txtExhaust.TabIndex = 263
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.cmdInclude)
        Me.Panel6.Location = New System.Drawing.Point(730, 29)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(57, 62)
        Me.Panel6.TabIndex = 262
        '
        'cmdInclude
        '
        Me.cmdInclude.Location = New System.Drawing.Point(2, 2)
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(54, 57)
        Me.cmdInclude.TabIndex = 265
        Me.cmdInclude.Text = "Inc/5"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tdbAPartInfo
        '
        Me.tdbAPartInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tdbAPartInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbAPartInfo.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.tdbAPartInfo.ExtendLastCol = True
        Me.tdbAPartInfo.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.tdbAPartInfo.Location = New System.Drawing.Point(4, 29)
        Me.tdbAPartInfo.Name = "tdbAPartInfo"
        Me.tdbAPartInfo.Rows.Count = 1
        Me.tdbAPartInfo.Rows.DefaultSize = 19
        Me.tdbAPartInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.tdbAPartInfo.Size = New System.Drawing.Size(722, 62)
        Me.tdbAPartInfo.StyleInfo = resources.GetString("tdbAPartInfo.StyleInfo")
        Me.tdbAPartInfo.TabIndex = 260
        '
        'lblVehDets
        '
        Me.lblVehDets.AutoSize = True
        Me.lblVehDets.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVehDets.ForeColor = System.Drawing.Color.Navy
        Me.lblVehDets.Location = New System.Drawing.Point(4, 4)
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
        Me.GrdExh.Location = New System.Drawing.Point(4, 95)
        Me.GrdExh.Name = "GrdExh"
        Me.GrdExh.Rows.Count = 1
        Me.GrdExh.Rows.DefaultSize = 19
        Me.GrdExh.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.GrdExh.Size = New System.Drawing.Size(722, 106)
        Me.GrdExh.StyleInfo = resources.GetString("GrdExh.StyleInfo")
        Me.GrdExh.TabIndex = 261
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.C1FlexGrid1.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.Location = New System.Drawing.Point(4, 237)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 0
        Me.C1FlexGrid1.Rows.DefaultSize = 19
        Me.C1FlexGrid1.Rows.Fixed = 0
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.C1FlexGrid1.Size = New System.Drawing.Size(791, 246)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 269
        Me.C1FlexGrid1.TabStop = False
        '
        'GrdPrtInfo
        '
        Me.GrdPrtInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdPrtInfo.AllowEditing = False
        Me.GrdPrtInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrdPrtInfo.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.GrdPrtInfo.ExtendLastCol = True
        Me.GrdPrtInfo.Location = New System.Drawing.Point(358, 487)
        Me.GrdPrtInfo.Name = "GrdPrtInfo"
        Me.GrdPrtInfo.Rows.Count = 0
        Me.GrdPrtInfo.Rows.DefaultSize = 19
        Me.GrdPrtInfo.Rows.Fixed = 0
        Me.GrdPrtInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.GrdPrtInfo.Size = New System.Drawing.Size(437, 73)
        Me.GrdPrtInfo.StyleInfo = resources.GetString("GrdPrtInfo.StyleInfo")
        Me.GrdPrtInfo.TabIndex = 268
        Me.GrdPrtInfo.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(4, 487)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 73)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdHelp, Me.tsscmdHelp, Me.cmdDisplay, Me.tsscmdDisplay, Me.cmdComp, Me.tsscmdComp, Me.cmdStockMB, Me.tsscmdStockMB, Me.cmdFback, Me.tsscmdFback, Me.cmdEmail, Me.tsscmdEmail, Me.cmdXref, Me.tsscmdXref})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 16)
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
        'cmdHelp
        '
        Me.cmdHelp.AutoSize = False
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(48, 56)
        Me.cmdHelp.Text = "Help/1"
        Me.cmdHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdHelp
        '
        Me.tsscmdHelp.Name = "tsscmdHelp"
        Me.tsscmdHelp.Size = New System.Drawing.Size(6, 57)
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
        'tsscmdDisplay
        '
        Me.tsscmdDisplay.Name = "tsscmdDisplay"
        Me.tsscmdDisplay.Size = New System.Drawing.Size(6, 57)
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
        Me.cmdStockMB.Visible = False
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.C1Sizer2)
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(791, 229)
        Me.Panel2.TabIndex = 270
        '
        'C1Sizer2
        '
        Me.C1Sizer2.Controls.Add(Me.txtExsys1)
        Me.C1Sizer2.Controls.Add(Me.WebBrowser1)
        Me.C1Sizer2.Controls.Add(Me.GrdPrtInfo1)
        Me.C1Sizer2.Controls.Add(Me.GrdComp)
        Me.C1Sizer2.Controls.Add(Me.Panel3)
        Me.C1Sizer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer2.GridDefinition = "33.6244541484716:False:False;31.8777292576419:False:False;27.5109170305677:False:" & _
            "False;" & vbTab & "38.0530973451327:False:False;51.0745891276865:False:False;8.84955752212389:False:" & _
            "False;"
        Me.C1Sizer2.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer2.Name = "C1Sizer2"
        Me.C1Sizer2.Size = New System.Drawing.Size(791, 229)
        Me.C1Sizer2.TabIndex = 0
        Me.C1Sizer2.Text = "C1Sizer2"
        '
        'txtExsys1
        '
        Me.txtExsys1.BackColor = System.Drawing.SystemColors.Window
        Me.txtExsys1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExsys1.ForeColor = System.Drawing.Color.Navy
        Me.txtExsys1.Location = New System.Drawing.Point(309, 85)
        Me.txtExsys1.Name = "txtExsys1"
        Me.txtExsys1.ReadOnly = True
        Me.txtExsys1.Size = New System.Drawing.Size(404, 15)
        Me.txtExsys1.TabIndex = 273
        Me.txtExsys1.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(4, 85)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(709, 140)
        Me.WebBrowser1.TabIndex = 253
        '
        'GrdPrtInfo1
        '
        Me.GrdPrtInfo1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdPrtInfo1.AllowEditing = False
        Me.GrdPrtInfo1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfo1.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.GrdPrtInfo1.ExtendLastCol = True
        Me.GrdPrtInfo1.Location = New System.Drawing.Point(309, 162)
        Me.GrdPrtInfo1.Name = "GrdPrtInfo1"
        Me.GrdPrtInfo1.Rows.Count = 0
        Me.GrdPrtInfo1.Rows.DefaultSize = 19
        Me.GrdPrtInfo1.Rows.Fixed = 0
        Me.GrdPrtInfo1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.GrdPrtInfo1.Size = New System.Drawing.Size(404, 63)
        Me.GrdPrtInfo1.StyleInfo = resources.GetString("GrdPrtInfo1.StyleInfo")
        Me.GrdPrtInfo1.TabIndex = 20
        Me.GrdPrtInfo1.TabStop = False
        '
        'GrdComp
        '
        Me.GrdComp.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdComp.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdComp.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.GrdComp.ExtendLastCol = True
        Me.GrdComp.Location = New System.Drawing.Point(4, 4)
        Me.GrdComp.Name = "GrdComp"
        Me.GrdComp.Rows.Count = 1
        Me.GrdComp.Rows.DefaultSize = 19
        Me.GrdComp.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.GrdComp.Size = New System.Drawing.Size(709, 77)
        Me.GrdComp.StyleInfo = resources.GetString("GrdComp.StyleInfo")
        Me.GrdComp.TabIndex = 15
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmdCompInfo)
        Me.Panel3.Controls.Add(Me.cmdExhaust)
        Me.Panel3.Controls.Add(Me.cmdUse)
        Me.Panel3.Location = New System.Drawing.Point(717, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(70, 221)
        Me.Panel3.TabIndex = 0
        '
        'cmdCompInfo
        '
        Me.cmdCompInfo.Location = New System.Drawing.Point(11, 130)
        Me.cmdCompInfo.Name = "cmdCompInfo"
        Me.cmdCompInfo.Size = New System.Drawing.Size(56, 57)
        Me.cmdCompInfo.TabIndex = 252
        Me.cmdCompInfo.Text = "Info/7"
        Me.cmdCompInfo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCompInfo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCompInfo.Visible = False
        '
        'cmdExhaust
        '
        Me.cmdExhaust.Location = New System.Drawing.Point(11, 67)
        Me.cmdExhaust.Name = "cmdExhaust"
        Me.cmdExhaust.Size = New System.Drawing.Size(56, 57)
        Me.cmdExhaust.TabIndex = 22
        Me.cmdExhaust.Text = "Image/7"
        Me.cmdExhaust.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExhaust.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExhaust.Visible = False
        '
        'cmdUse
        '
        Me.cmdUse.Location = New System.Drawing.Point(10, 4)
        Me.cmdUse.Name = "cmdUse"
        Me.cmdUse.Size = New System.Drawing.Size(56, 57)
        Me.cmdUse.TabIndex = 21
        Me.cmdUse.Text = "Use/6"
        Me.cmdUse.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtExsys2
        '
        Me.txtExsys2.BackColor = System.Drawing.SystemColors.Window
        Me.txtExsys2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExsys2.ForeColor = System.Drawing.Color.Navy
        Me.txtExsys2.Location = New System.Drawing.Point(304, 275)
        Me.txtExsys2.Name = "txtExsys2"
        Me.txtExsys2.ReadOnly = True
        Me.txtExsys2.Size = New System.Drawing.Size(190, 15)
        Me.txtExsys2.TabIndex = 262
        Me.txtExsys2.TabStop = False
        Me.txtExsys2.Visible = False
        '
        'frmExhaust_copy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 564)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtExsys2)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmExhaust_copy"
        Me.Text = "Exhaust Components"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer3.ResumeLayout(False)
        Me.C1Sizer3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdExh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer2.ResumeLayout(False)
        Me.C1Sizer2.PerformLayout()
        CType(Me.GrdPrtInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
