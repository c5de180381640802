Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIMGRecog
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIMGRecog))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdPrev = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdNext = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdShowAll = New System.Windows.Forms.Button()
        Me.lstPos = New System.Windows.Forms.CheckedListBox()
        Me.lstSupp = New System.Windows.Forms.CheckedListBox()
        Me.lstDesc = New System.Windows.Forms.CheckedListBox()
        Me.cmbPos = New System.Windows.Forms.ComboBox()
        Me.cmbSupp = New System.Windows.Forms.ComboBox()
        Me.cmbDesc = New System.Windows.Forms.ComboBox()
        Me.lstImg = New System.Windows.Forms.ListBox()
        Me.grdPrtLEFT = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.grdPrtRIGHT = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.lblModDets7 = New System.Windows.Forms.Label()
        Me.lblModDets6 = New System.Windows.Forms.Label()
        Me.lblModDets5 = New System.Windows.Forms.Label()
        Me.lblModDets4 = New System.Windows.Forms.Label()
        Me.lblModDets3 = New System.Windows.Forms.Label()
        Me.lblModDets2 = New System.Windows.Forms.Label()
        Me.lblModDets1 = New System.Windows.Forms.Label()
        Me.lblModDets0 = New System.Windows.Forms.Label()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.shaLeft = New System.Windows.Forms.Panel()
        Me.shaRight = New System.Windows.Forms.Panel()
        Me.cmdGo = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdPrtLEFT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPrtRIGHT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdPrev, Me.tsscmdPrev, Me.cmdNext, Me.tsscmdNext})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 660)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(952, 57)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'cmdQuit
        '
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(36, 54)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 57)
        '
        'cmdPrev
        '
        Me.cmdPrev.Image = CType(resources.GetObject("cmdPrev.Image"), System.Drawing.Image)
        Me.cmdPrev.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(45, 54)
        Me.cmdPrev.Text = "Prev/3"
        Me.cmdPrev.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdPrev
        '
        Me.tsscmdPrev.Name = "tsscmdPrev"
        Me.tsscmdPrev.Size = New System.Drawing.Size(6, 57)
        '
        'cmdNext
        '
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(46, 54)
        Me.cmdNext.Text = "Next/4"
        Me.cmdNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdNext
        '
        Me.tsscmdNext.Name = "tsscmdNext"
        Me.tsscmdNext.Size = New System.Drawing.Size(6, 57)
        '
        'cmdShowAll
        '
        Me.cmdShowAll.Location = New System.Drawing.Point(662, 39)
        Me.cmdShowAll.Name = "cmdShowAll"
        Me.cmdShowAll.Size = New System.Drawing.Size(96, 20)
        Me.cmdShowAll.TabIndex = 43
        Me.cmdShowAll.TabStop = False
        Me.cmdShowAll.Text = "Show All"
        Me.cmdShowAll.Visible = False
        '
        'lstPos
        '
        Me.lstPos.CheckOnClick = True
        Me.lstPos.Location = New System.Drawing.Point(527, 1)
        Me.lstPos.Name = "lstPos"
        Me.lstPos.Size = New System.Drawing.Size(125, 68)
        Me.lstPos.TabIndex = 39
        '
        'lstSupp
        '
        Me.lstSupp.CheckOnClick = True
        Me.lstSupp.Location = New System.Drawing.Point(344, 1)
        Me.lstSupp.Name = "lstSupp"
        Me.lstSupp.Size = New System.Drawing.Size(124, 68)
        Me.lstSupp.TabIndex = 38
        '
        'lstDesc
        '
        Me.lstDesc.CheckOnClick = True
        Me.lstDesc.Location = New System.Drawing.Point(79, 1)
        Me.lstDesc.Name = "lstDesc"
        Me.lstDesc.Size = New System.Drawing.Size(204, 68)
        Me.lstDesc.TabIndex = 37
        '
        'cmbPos
        '
        Me.cmbPos.Location = New System.Drawing.Point(1082, 172)
        Me.cmbPos.Name = "cmbPos"
        Me.cmbPos.Size = New System.Drawing.Size(151, 21)
        Me.cmbPos.TabIndex = 25
        Me.cmbPos.Text = "Combo1"
        '
        'cmbSupp
        '
        Me.cmbSupp.Location = New System.Drawing.Point(1079, 139)
        Me.cmbSupp.Name = "cmbSupp"
        Me.cmbSupp.Size = New System.Drawing.Size(151, 21)
        Me.cmbSupp.TabIndex = 23
        Me.cmbSupp.Text = "Combo1"
        '
        'cmbDesc
        '
        Me.cmbDesc.Location = New System.Drawing.Point(1080, 99)
        Me.cmbDesc.Name = "cmbDesc"
        Me.cmbDesc.Size = New System.Drawing.Size(151, 21)
        Me.cmbDesc.TabIndex = 20
        Me.cmbDesc.Text = "Combo1"
        '
        'lstImg
        '
        Me.lstImg.Location = New System.Drawing.Point(781, 684)
        Me.lstImg.Name = "lstImg"
        Me.lstImg.Size = New System.Drawing.Size(73, 17)
        Me.lstImg.TabIndex = 0
        Me.lstImg.Visible = False
        '
        'grdPrtLEFT
        '
        Me.grdPrtLEFT.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.grdPrtLEFT.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.grdPrtLEFT.ExtendLastCol = True
        Me.grdPrtLEFT.Location = New System.Drawing.Point(5, 584)
        Me.grdPrtLEFT.Name = "grdPrtLEFT"
        Me.grdPrtLEFT.Rows.DefaultSize = 18
        Me.grdPrtLEFT.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.grdPrtLEFT.Size = New System.Drawing.Size(465, 69)
        Me.grdPrtLEFT.StyleInfo = resources.GetString("grdPrtLEFT.StyleInfo")
        Me.grdPrtLEFT.TabIndex = 35
        Me.grdPrtLEFT.TabStop = False
        '
        'grdPrtRIGHT
        '
        Me.grdPrtRIGHT.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.grdPrtRIGHT.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.grdPrtRIGHT.ExtendLastCol = True
        Me.grdPrtRIGHT.Location = New System.Drawing.Point(480, 584)
        Me.grdPrtRIGHT.Name = "grdPrtRIGHT"
        Me.grdPrtRIGHT.Rows.DefaultSize = 18
        Me.grdPrtRIGHT.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.grdPrtRIGHT.Size = New System.Drawing.Size(465, 69)
        Me.grdPrtRIGHT.StyleInfo = resources.GetString("grdPrtRIGHT.StyleInfo")
        Me.grdPrtRIGHT.TabIndex = 36
        Me.grdPrtRIGHT.TabStop = False
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.BackColor = System.Drawing.SystemColors.Control
        Me.Label211.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label211.ForeColor = System.Drawing.Color.Navy
        Me.Label211.Location = New System.Drawing.Point(315, 684)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(235, 17)
        Me.Label211.TabIndex = 42
        Me.Label211.Text = "Click part number to view larger image"
        '
        'lblModDets7
        '
        Me.lblModDets7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModDets7.Location = New System.Drawing.Point(712, 363)
        Me.lblModDets7.Name = "lblModDets7"
        Me.lblModDets7.Size = New System.Drawing.Size(234, 17)
        Me.lblModDets7.TabIndex = 34
        Me.lblModDets7.Text = "Label3"
        Me.lblModDets7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblModDets6
        '
        Me.lblModDets6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModDets6.Location = New System.Drawing.Point(475, 363)
        Me.lblModDets6.Name = "lblModDets6"
        Me.lblModDets6.Size = New System.Drawing.Size(234, 17)
        Me.lblModDets6.TabIndex = 33
        Me.lblModDets6.Text = "Label3"
        Me.lblModDets6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblModDets5
        '
        Me.lblModDets5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModDets5.Location = New System.Drawing.Point(238, 363)
        Me.lblModDets5.Name = "lblModDets5"
        Me.lblModDets5.Size = New System.Drawing.Size(234, 17)
        Me.lblModDets5.TabIndex = 32
        Me.lblModDets5.Text = "Label3"
        Me.lblModDets5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblModDets4
        '
        Me.lblModDets4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModDets4.Location = New System.Drawing.Point(1, 363)
        Me.lblModDets4.Name = "lblModDets4"
        Me.lblModDets4.Size = New System.Drawing.Size(234, 17)
        Me.lblModDets4.TabIndex = 31
        Me.lblModDets4.Text = "Label3"
        Me.lblModDets4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblModDets3
        '
        Me.lblModDets3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModDets3.Location = New System.Drawing.Point(712, 119)
        Me.lblModDets3.Name = "lblModDets3"
        Me.lblModDets3.Size = New System.Drawing.Size(234, 17)
        Me.lblModDets3.TabIndex = 30
        Me.lblModDets3.Text = "Label3"
        Me.lblModDets3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblModDets2
        '
        Me.lblModDets2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModDets2.Location = New System.Drawing.Point(475, 119)
        Me.lblModDets2.Name = "lblModDets2"
        Me.lblModDets2.Size = New System.Drawing.Size(234, 17)
        Me.lblModDets2.TabIndex = 29
        Me.lblModDets2.Text = "Label3"
        Me.lblModDets2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblModDets1
        '
        Me.lblModDets1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModDets1.Location = New System.Drawing.Point(238, 119)
        Me.lblModDets1.Name = "lblModDets1"
        Me.lblModDets1.Size = New System.Drawing.Size(234, 17)
        Me.lblModDets1.TabIndex = 28
        Me.lblModDets1.Text = "Label3"
        Me.lblModDets1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblModDets0
        '
        Me.lblModDets0.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModDets0.Location = New System.Drawing.Point(1, 119)
        Me.lblModDets0.Name = "lblModDets0"
        Me.lblModDets0.Size = New System.Drawing.Size(234, 17)
        Me.lblModDets0.TabIndex = 27
        Me.lblModDets0.Text = "Label3"
        Me.lblModDets0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.BackColor = System.Drawing.SystemColors.Control
        Me.Label210.ForeColor = System.Drawing.Color.Navy
        Me.Label210.Location = New System.Drawing.Point(475, 3)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(44, 13)
        Me.Label210.TabIndex = 24
        Me.Label210.Text = "Position"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(290, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(45, 13)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "Supplier"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(7, 4)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 13)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "Description"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(712, 344)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(234, 16)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "Part number"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(475, 344)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(234, 16)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "Part number"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(238, 344)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(234, 16)
        Me.Label25.TabIndex = 17
        Me.Label25.Text = "Part number"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(1, 344)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(234, 16)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "Part number"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(712, 98)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(234, 16)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "Part number"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(475, 98)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(234, 16)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Part number"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(238, 98)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(234, 16)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Part number"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(1, 98)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(234, 16)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Part number"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(1000, 686)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 17)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Label1"
        Me.Label10.Visible = False
        '
        'shaLeft
        '
        Me.shaLeft.BackColor = System.Drawing.Color.Red
        Me.shaLeft.Location = New System.Drawing.Point(2, 581)
        Me.shaLeft.Name = "shaLeft"
        Me.shaLeft.Size = New System.Drawing.Size(472, 76)
        Me.shaLeft.TabIndex = 250
        Me.shaLeft.Visible = False
        '
        'shaRight
        '
        Me.shaRight.BackColor = System.Drawing.Color.Navy
        Me.shaRight.Location = New System.Drawing.Point(477, 581)
        Me.shaRight.Name = "shaRight"
        Me.shaRight.Size = New System.Drawing.Size(472, 76)
        Me.shaRight.TabIndex = 251
        Me.shaRight.Visible = False
        '
        'cmdGo
        '
        Me.cmdGo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGo.Image = CType(resources.GetObject("cmdGo.Image"), System.Drawing.Image)
        Me.cmdGo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdGo.Location = New System.Drawing.Point(771, 23)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(63, 53)
        Me.cmdGo.TabIndex = 252
        Me.cmdGo.Text = "Go/2"
        Me.cmdGo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdGo.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(1, 139)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 197)
        Me.Panel1.TabIndex = 254
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.MinimumSize = New System.Drawing.Size(232, 195)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(232, 195)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 254
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Location = New System.Drawing.Point(238, 139)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(234, 197)
        Me.Panel2.TabIndex = 255
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.MinimumSize = New System.Drawing.Size(232, 195)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(232, 195)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 254
        Me.PictureBox2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Location = New System.Drawing.Point(475, 139)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(234, 197)
        Me.Panel3.TabIndex = 256
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.MinimumSize = New System.Drawing.Size(232, 195)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(232, 195)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 254
        Me.PictureBox3.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Location = New System.Drawing.Point(712, 139)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(234, 197)
        Me.Panel4.TabIndex = 255
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.MinimumSize = New System.Drawing.Size(232, 195)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(232, 195)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 254
        Me.PictureBox4.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.AutoScroll = True
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.PictureBox8)
        Me.Panel8.Location = New System.Drawing.Point(712, 381)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(234, 197)
        Me.Panel8.TabIndex = 258
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.White
        Me.PictureBox8.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox8.MinimumSize = New System.Drawing.Size(232, 195)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(232, 195)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 254
        Me.PictureBox8.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox5.MinimumSize = New System.Drawing.Size(232, 195)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(232, 195)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 254
        Me.PictureBox5.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.AutoScroll = True
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.PictureBox7)
        Me.Panel7.Location = New System.Drawing.Point(475, 381)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(234, 197)
        Me.Panel7.TabIndex = 260
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.White
        Me.PictureBox7.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox7.MinimumSize = New System.Drawing.Size(232, 195)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(232, 195)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 254
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.White
        Me.PictureBox6.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox6.MinimumSize = New System.Drawing.Size(232, 195)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(232, 195)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 254
        Me.PictureBox6.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.AutoScroll = True
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.PictureBox6)
        Me.Panel6.Location = New System.Drawing.Point(238, 381)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(234, 197)
        Me.Panel6.TabIndex = 259
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.PictureBox5)
        Me.Panel5.Location = New System.Drawing.Point(1, 381)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(234, 197)
        Me.Panel5.TabIndex = 257
        '
        'frmIMGRecog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 717)
        Me.Controls.Add(Me.grdPrtLEFT)
        Me.Controls.Add(Me.grdPrtRIGHT)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdGo)
        Me.Controls.Add(Me.shaRight)
        Me.Controls.Add(Me.shaLeft)
        Me.Controls.Add(Me.cmdShowAll)
        Me.Controls.Add(Me.lstPos)
        Me.Controls.Add(Me.lstSupp)
        Me.Controls.Add(Me.lstDesc)
        Me.Controls.Add(Me.cmbPos)
        Me.Controls.Add(Me.cmbSupp)
        Me.Controls.Add(Me.cmbDesc)
        Me.Controls.Add(Me.lstImg)
        Me.Controls.Add(Me.Label211)
        Me.Controls.Add(Me.lblModDets7)
        Me.Controls.Add(Me.lblModDets6)
        Me.Controls.Add(Me.lblModDets5)
        Me.Controls.Add(Me.lblModDets4)
        Me.Controls.Add(Me.lblModDets3)
        Me.Controls.Add(Me.lblModDets2)
        Me.Controls.Add(Me.lblModDets1)
        Me.Controls.Add(Me.lblModDets0)
        Me.Controls.Add(Me.Label210)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIMGRecog"
        Me.Text = "Image Browser Recognition"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdPrtLEFT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPrtRIGHT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdPrev As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdNext As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdShowAll As System.Windows.Forms.Button
    Friend WithEvents lstPos As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstSupp As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstDesc As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmbPos As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSupp As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDesc As System.Windows.Forms.ComboBox
    Friend WithEvents lstImg As System.Windows.Forms.ListBox
    Friend WithEvents grdPrtLEFT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents grdPrtRIGHT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents lblModDets7 As System.Windows.Forms.Label
    Friend WithEvents lblModDets6 As System.Windows.Forms.Label
    Friend WithEvents lblModDets5 As System.Windows.Forms.Label
    Friend WithEvents lblModDets4 As System.Windows.Forms.Label
    Friend WithEvents lblModDets3 As System.Windows.Forms.Label
    Friend WithEvents lblModDets2 As System.Windows.Forms.Label
    Friend WithEvents lblModDets1 As System.Windows.Forms.Label
    Friend WithEvents lblModDets0 As System.Windows.Forms.Label
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents shaLeft As System.Windows.Forms.Panel
    Friend WithEvents shaRight As System.Windows.Forms.Panel
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox

End Class
End Namespace
