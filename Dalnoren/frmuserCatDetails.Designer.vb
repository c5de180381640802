Namespace Dalnoren

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserCatDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserCatDetails))
        Me.frmUCAT = New System.Windows.Forms.GroupBox()
        Me.frmList = New System.Windows.Forms.GroupBox()
        Me.cmbLSub = New Dalnoren.SYBEMEXCombo()
        Me.cmblPart = New Dalnoren.SYBEMEXCombo()
        Me.cmbLMake = New Dalnoren.SYBEMEXCombo()
        Me.tdbList = New Dalnoren.SYBEMEXFlexGrid()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblStat = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cmbLMod = New Dalnoren.SYBEMEXCombo()
        Me.lblUcat14 = New System.Windows.Forms.Label()
        Me.lblUcat3 = New System.Windows.Forms.Label()
        Me.lblUcat8 = New System.Windows.Forms.Label()
        Me.lblUcat5 = New System.Windows.Forms.Label()
        Me.lblUcat6 = New System.Windows.Forms.Label()
        Me.lblUcat7 = New System.Windows.Forms.Label()
        Me.lblUcat9 = New System.Windows.Forms.Label()
        Me.imgInfo = New System.Windows.Forms.PictureBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lstEng = New System.Windows.Forms.CheckedListBox()
        Me.cmbPos = New Dalnoren.SYBEMEXCombo()
        Me.lstSubGrp = New System.Windows.Forms.ListBox()
        Me.lstPrgGrp = New System.Windows.Forms.ListBox()
        Me.txtInfo3 = New System.Windows.Forms.TextBox()
        Me.txtInfo2 = New System.Windows.Forms.TextBox()
        Me.txtInfo1 = New System.Windows.Forms.TextBox()
        Me.txtSupp = New System.Windows.Forms.TextBox()
        Me.txtEndYr = New System.Windows.Forms.TextBox()
        Me.txtPrt = New System.Windows.Forms.TextBox()
        Me.txtModDet = New System.Windows.Forms.TextBox()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.lstSMod = New System.Windows.Forms.ListBox()
        Me.lstMod = New System.Windows.Forms.ListBox()
        Me.lstMake = New System.Windows.Forms.ListBox()
        Me.lblUcat13 = New System.Windows.Forms.Label()
        Me.lblUcat12 = New System.Windows.Forms.Label()
        Me.lblUcat33 = New System.Windows.Forms.Label()
        Me.lblUcat32 = New System.Windows.Forms.Label()
        Me.lblUcat10 = New System.Windows.Forms.Label()
        Me.lblUcat31 = New System.Windows.Forms.Label()
        Me.lblUcat30 = New System.Windows.Forms.Label()
        Me.lblUcat29 = New System.Windows.Forms.Label()
        Me.lblUcat28 = New System.Windows.Forms.Label()
        Me.lblUcat27 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSend = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSend = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.tssCmdDisplay = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdList = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdDelNote = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDisplay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExport = New System.Windows.Forms.ToolStripButton()
        Me.frmUCAT.SuspendLayout()
        Me.frmList.SuspendLayout()
        CType(Me.tdbList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmUCAT
        '
        Me.frmUCAT.Controls.Add(Me.frmList)
        Me.frmUCAT.Controls.Add(Me.lblUcat14)
        Me.frmUCAT.Controls.Add(Me.lblUcat3)
        Me.frmUCAT.Controls.Add(Me.lblUcat8)
        Me.frmUCAT.Controls.Add(Me.lblUcat5)
        Me.frmUCAT.Controls.Add(Me.lblUcat6)
        Me.frmUCAT.Controls.Add(Me.lblUcat7)
        Me.frmUCAT.Controls.Add(Me.lblUcat9)
        Me.frmUCAT.Controls.Add(Me.imgInfo)
        Me.frmUCAT.Controls.Add(Me.txtDescription)
        Me.frmUCAT.Controls.Add(Me.lstEng)
        Me.frmUCAT.Controls.Add(Me.cmbPos)
        Me.frmUCAT.Controls.Add(Me.lstSubGrp)
        Me.frmUCAT.Controls.Add(Me.lstPrgGrp)
        Me.frmUCAT.Controls.Add(Me.txtInfo3)
        Me.frmUCAT.Controls.Add(Me.txtInfo2)
        Me.frmUCAT.Controls.Add(Me.txtInfo1)
        Me.frmUCAT.Controls.Add(Me.txtSupp)
        Me.frmUCAT.Controls.Add(Me.txtEndYr)
        Me.frmUCAT.Controls.Add(Me.txtPrt)
        Me.frmUCAT.Controls.Add(Me.txtModDet)
        Me.frmUCAT.Controls.Add(Me.txtYear)
        Me.frmUCAT.Controls.Add(Me.lstSMod)
        Me.frmUCAT.Controls.Add(Me.lstMod)
        Me.frmUCAT.Controls.Add(Me.lstMake)
        Me.frmUCAT.Controls.Add(Me.lblUcat13)
        Me.frmUCAT.Controls.Add(Me.lblUcat12)
        Me.frmUCAT.Controls.Add(Me.lblUcat33)
        Me.frmUCAT.Controls.Add(Me.lblUcat32)
        Me.frmUCAT.Controls.Add(Me.lblUcat10)
        Me.frmUCAT.Controls.Add(Me.lblUcat31)
        Me.frmUCAT.Controls.Add(Me.lblUcat30)
        Me.frmUCAT.Controls.Add(Me.lblUcat29)
        Me.frmUCAT.Controls.Add(Me.lblUcat28)
        Me.frmUCAT.Controls.Add(Me.lblUcat27)
        Me.frmUCAT.Location = New System.Drawing.Point(2, 1)
        Me.frmUCAT.Name = "frmUCAT"
        Me.frmUCAT.Size = New System.Drawing.Size(806, 495)
        Me.frmUCAT.TabIndex = 107
        Me.frmUCAT.TabStop = False
        Me.frmUCAT.Visible = False
        '
        'frmList
        '
        Me.frmList.Controls.Add(Me.cmbLSub)
        Me.frmList.Controls.Add(Me.cmblPart)
        Me.frmList.Controls.Add(Me.cmbLMake)
        Me.frmList.Controls.Add(Me.tdbList)
        Me.frmList.Controls.Add(Me.Label43)
        Me.frmList.Controls.Add(Me.lblStat)
        Me.frmList.Controls.Add(Me.Label34)
        Me.frmList.Controls.Add(Me.cmbLMod)
        Me.frmList.Location = New System.Drawing.Point(0, 0)
        Me.frmList.Name = "frmList"
        Me.frmList.Size = New System.Drawing.Size(795, 492)
        Me.frmList.TabIndex = 139
        Me.frmList.TabStop = False
        Me.frmList.Visible = False
        '
        'cmbLSub
        '
        Me.cmbLSub.Location = New System.Drawing.Point(5, 11)
        Me.cmbLSub.Name = "cmbLSub"
        Me.cmbLSub.Size = New System.Drawing.Size(67, 21)
        Me.cmbLSub.Sorted = True
        Me.cmbLSub.TabIndex = 169
        Me.cmbLSub.Visible = False
        '
        'cmblPart
        '
        Me.cmblPart.Location = New System.Drawing.Point(400, 11)
        Me.cmblPart.Name = "cmblPart"
        Me.cmblPart.Size = New System.Drawing.Size(67, 21)
        Me.cmblPart.Sorted = True
        Me.cmblPart.TabIndex = 168
        Me.cmblPart.Visible = False
        '
        'cmbLMake
        '
        Me.cmbLMake.Location = New System.Drawing.Point(74, 11)
        Me.cmbLMake.Name = "cmbLMake"
        Me.cmbLMake.Size = New System.Drawing.Size(61, 21)
        Me.cmbLMake.Sorted = True
        Me.cmbLMake.TabIndex = 166
        Me.cmbLMake.Visible = False
        '
        'tdbList
        '
        Me.tdbList.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tdbList.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbList.ColumnInfo = resources.GetString("tdbList.ColumnInfo")
        Me.tdbList.EditOptions = CType(96, C1.Win.C1FlexGrid.EditFlags)
        Me.tdbList.ExtendLastCol = True
        Me.tdbList.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.tdbList.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.tdbList.Location = New System.Drawing.Point(5, 33)
        Me.tdbList.Name = "tdbList"
        Me.tdbList.Rows.DefaultSize = 18
        Me.tdbList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.tdbList.Size = New System.Drawing.Size(785, 394)
        Me.tdbList.StyleInfo = resources.GetString("tdbList.StyleInfo")
        Me.tdbList.TabIndex = 142
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Navy
        Me.Label43.Location = New System.Drawing.Point(363, 440)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(182, 43)
        Me.Label43.TabIndex = 183
        Me.Label43.Text = "You can multi select lines by holding down the CTRL key when selecting"
        '
        'lblStat
        '
        Me.lblStat.ForeColor = System.Drawing.Color.Navy
        Me.lblStat.Location = New System.Drawing.Point(263, 444)
        Me.lblStat.Name = "lblStat"
        Me.lblStat.Size = New System.Drawing.Size(75, 30)
        Me.lblStat.TabIndex = 172
        Me.lblStat.Text = "0 = Visible" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 = Invisible     "
        Me.lblStat.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(650, 452)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(113, 13)
        Me.Label34.TabIndex = 141
        Me.Label34.Text = "Applications Found : 0"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbLMod
        '
        Me.cmbLMod.Location = New System.Drawing.Point(137, 11)
        Me.cmbLMod.Name = "cmbLMod"
        Me.cmbLMod.Size = New System.Drawing.Size(67, 21)
        Me.cmbLMod.Sorted = True
        Me.cmbLMod.TabIndex = 167
        Me.cmbLMod.Visible = False
        '
        'lblUcat14
        '
        Me.lblUcat14.AutoSize = True
        Me.lblUcat14.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat14.Location = New System.Drawing.Point(315, 68)
        Me.lblUcat14.Name = "lblUcat14"
        Me.lblUcat14.Size = New System.Drawing.Size(60, 13)
        Me.lblUcat14.TabIndex = 190
        Me.lblUcat14.Text = "Engine size"
        '
        'lblUcat3
        '
        Me.lblUcat3.AutoSize = True
        Me.lblUcat3.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat3.Location = New System.Drawing.Point(413, 243)
        Me.lblUcat3.Name = "lblUcat3"
        Me.lblUcat3.Size = New System.Drawing.Size(56, 13)
        Me.lblUcat3.TabIndex = 189
        Me.lblUcat3.Text = "Start Year"
        '
        'lblUcat8
        '
        Me.lblUcat8.AutoSize = True
        Me.lblUcat8.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat8.Location = New System.Drawing.Point(413, 268)
        Me.lblUcat8.Name = "lblUcat8"
        Me.lblUcat8.Size = New System.Drawing.Size(50, 13)
        Me.lblUcat8.TabIndex = 188
        Me.lblUcat8.Text = "End Year"
        '
        'lblUcat5
        '
        Me.lblUcat5.AutoSize = True
        Me.lblUcat5.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat5.Location = New System.Drawing.Point(413, 290)
        Me.lblUcat5.Name = "lblUcat5"
        Me.lblUcat5.Size = New System.Drawing.Size(65, 13)
        Me.lblUcat5.TabIndex = 187
        Me.lblUcat5.Text = "Model Detail"
        '
        'lblUcat6
        '
        Me.lblUcat6.AutoSize = True
        Me.lblUcat6.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat6.Location = New System.Drawing.Point(413, 314)
        Me.lblUcat6.Name = "lblUcat6"
        Me.lblUcat6.Size = New System.Drawing.Size(67, 13)
        Me.lblUcat6.TabIndex = 186
        Me.lblUcat6.Text = "Part Number"
        '
        'lblUcat7
        '
        Me.lblUcat7.AutoSize = True
        Me.lblUcat7.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat7.Location = New System.Drawing.Point(413, 337)
        Me.lblUcat7.Name = "lblUcat7"
        Me.lblUcat7.Size = New System.Drawing.Size(75, 13)
        Me.lblUcat7.TabIndex = 185
        Me.lblUcat7.Text = "Supplier Name"
        '
        'lblUcat9
        '
        Me.lblUcat9.AutoSize = True
        Me.lblUcat9.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat9.Location = New System.Drawing.Point(413, 361)
        Me.lblUcat9.Name = "lblUcat9"
        Me.lblUcat9.Size = New System.Drawing.Size(62, 13)
        Me.lblUcat9.TabIndex = 184
        Me.lblUcat9.Text = "Extra Info1"
        '
        'imgInfo
        '
        Me.imgInfo.Image = CType(resources.GetObject("imgInfo.Image"), System.Drawing.Image)
        Me.imgInfo.Location = New System.Drawing.Point(196, 22)
        Me.imgInfo.Name = "imgInfo"
        Me.imgInfo.Size = New System.Drawing.Size(32, 32)
        Me.imgInfo.TabIndex = 183
        Me.imgInfo.TabStop = False
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(522, 430)
        Me.txtDescription.MaxLength = 50
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(266, 21)
        Me.txtDescription.TabIndex = 132
        '
        'lstEng
        '
        Me.lstEng.CheckOnClick = True
        Me.lstEng.Location = New System.Drawing.Point(315, 85)
        Me.lstEng.Name = "lstEng"
        Me.lstEng.Size = New System.Drawing.Size(95, 228)
        Me.lstEng.Sorted = True
        Me.lstEng.TabIndex = 145
        '
        'cmbPos
        '
        Me.cmbPos.Location = New System.Drawing.Point(523, 404)
        Me.cmbPos.Name = "cmbPos"
        Me.cmbPos.Size = New System.Drawing.Size(118, 21)
        Me.cmbPos.TabIndex = 131
        '
        'lstSubGrp
        '
        Me.lstSubGrp.Location = New System.Drawing.Point(601, 84)
        Me.lstSubGrp.Name = "lstSubGrp"
        Me.lstSubGrp.Size = New System.Drawing.Size(188, 147)
        Me.lstSubGrp.Sorted = True
        Me.lstSubGrp.TabIndex = 134
        '
        'lstPrgGrp
        '
        Me.lstPrgGrp.Location = New System.Drawing.Point(412, 85)
        Me.lstPrgGrp.Name = "lstPrgGrp"
        Me.lstPrgGrp.Size = New System.Drawing.Size(188, 147)
        Me.lstPrgGrp.TabIndex = 133
        '
        'txtInfo3
        '
        Me.txtInfo3.Location = New System.Drawing.Point(433, 460)
        Me.txtInfo3.MaxLength = 50
        Me.txtInfo3.Name = "txtInfo3"
        Me.txtInfo3.Size = New System.Drawing.Size(266, 21)
        Me.txtInfo3.TabIndex = 130
        Me.txtInfo3.Visible = False
        '
        'txtInfo2
        '
        Me.txtInfo2.Location = New System.Drawing.Point(523, 381)
        Me.txtInfo2.MaxLength = 50
        Me.txtInfo2.Name = "txtInfo2"
        Me.txtInfo2.Size = New System.Drawing.Size(266, 21)
        Me.txtInfo2.TabIndex = 129
        '
        'txtInfo1
        '
        Me.txtInfo1.Location = New System.Drawing.Point(523, 358)
        Me.txtInfo1.MaxLength = 50
        Me.txtInfo1.Name = "txtInfo1"
        Me.txtInfo1.Size = New System.Drawing.Size(266, 21)
        Me.txtInfo1.TabIndex = 127
        '
        'txtSupp
        '
        Me.txtSupp.Location = New System.Drawing.Point(523, 334)
        Me.txtSupp.MaxLength = 40
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Size = New System.Drawing.Size(266, 21)
        Me.txtSupp.TabIndex = 116
        '
        'txtEndYr
        '
        Me.txtEndYr.Location = New System.Drawing.Point(523, 265)
        Me.txtEndYr.MaxLength = 4
        Me.txtEndYr.Name = "txtEndYr"
        Me.txtEndYr.Size = New System.Drawing.Size(118, 21)
        Me.txtEndYr.TabIndex = 113
        '
        'txtPrt
        '
        Me.txtPrt.Location = New System.Drawing.Point(523, 311)
        Me.txtPrt.MaxLength = 25
        Me.txtPrt.Name = "txtPrt"
        Me.txtPrt.Size = New System.Drawing.Size(266, 21)
        Me.txtPrt.TabIndex = 115
        '
        'txtModDet
        '
        Me.txtModDet.Location = New System.Drawing.Point(523, 287)
        Me.txtModDet.MaxLength = 25
        Me.txtModDet.Name = "txtModDet"
        Me.txtModDet.Size = New System.Drawing.Size(265, 21)
        Me.txtModDet.TabIndex = 114
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(523, 240)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(118, 21)
        Me.txtYear.TabIndex = 112
        '
        'lstSMod
        '
        Me.lstSMod.Location = New System.Drawing.Point(212, 85)
        Me.lstSMod.Name = "lstSMod"
        Me.lstSMod.Size = New System.Drawing.Size(102, 407)
        Me.lstSMod.Sorted = True
        Me.lstSMod.TabIndex = 111
        '
        'lstMod
        '
        Me.lstMod.Location = New System.Drawing.Point(107, 85)
        Me.lstMod.Name = "lstMod"
        Me.lstMod.Size = New System.Drawing.Size(105, 407)
        Me.lstMod.TabIndex = 110
        '
        'lstMake
        '
        Me.lstMake.Location = New System.Drawing.Point(6, 85)
        Me.lstMake.Name = "lstMake"
        Me.lstMake.Size = New System.Drawing.Size(100, 407)
        Me.lstMake.Sorted = True
        Me.lstMake.TabIndex = 109
        '
        'lblUcat13
        '
        Me.lblUcat13.AutoSize = True
        Me.lblUcat13.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat13.Location = New System.Drawing.Point(412, 433)
        Me.lblUcat13.Name = "lblUcat13"
        Me.lblUcat13.Size = New System.Drawing.Size(60, 13)
        Me.lblUcat13.TabIndex = 182
        Me.lblUcat13.Text = "Description"
        '
        'lblUcat12
        '
        Me.lblUcat12.AutoSize = True
        Me.lblUcat12.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat12.Location = New System.Drawing.Point(413, 407)
        Me.lblUcat12.Name = "lblUcat12"
        Me.lblUcat12.Size = New System.Drawing.Size(44, 13)
        Me.lblUcat12.TabIndex = 144
        Me.lblUcat12.Text = "Position"
        '
        'lblUcat33
        '
        Me.lblUcat33.AutoSize = True
        Me.lblUcat33.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat33.Location = New System.Drawing.Point(602, 68)
        Me.lblUcat33.Name = "lblUcat33"
        Me.lblUcat33.Size = New System.Drawing.Size(57, 13)
        Me.lblUcat33.TabIndex = 136
        Me.lblUcat33.Text = "Sub Group"
        '
        'lblUcat32
        '
        Me.lblUcat32.AutoSize = True
        Me.lblUcat32.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat32.Location = New System.Drawing.Point(412, 68)
        Me.lblUcat32.Name = "lblUcat32"
        Me.lblUcat32.Size = New System.Drawing.Size(76, 13)
        Me.lblUcat32.TabIndex = 135
        Me.lblUcat32.Text = "Product Group"
        '
        'lblUcat10
        '
        Me.lblUcat10.AutoSize = True
        Me.lblUcat10.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat10.Location = New System.Drawing.Point(413, 384)
        Me.lblUcat10.Name = "lblUcat10"
        Me.lblUcat10.Size = New System.Drawing.Size(62, 13)
        Me.lblUcat10.TabIndex = 128
        Me.lblUcat10.Text = "Extra Info2"
        '
        'lblUcat31
        '
        Me.lblUcat31.AutoSize = True
        Me.lblUcat31.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat31.Location = New System.Drawing.Point(212, 68)
        Me.lblUcat31.Name = "lblUcat31"
        Me.lblUcat31.Size = New System.Drawing.Size(56, 13)
        Me.lblUcat31.TabIndex = 119
        Me.lblUcat31.Text = "Sub model"
        Me.lblUcat31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUcat30
        '
        Me.lblUcat30.AutoSize = True
        Me.lblUcat30.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat30.Location = New System.Drawing.Point(109, 68)
        Me.lblUcat30.Name = "lblUcat30"
        Me.lblUcat30.Size = New System.Drawing.Size(35, 13)
        Me.lblUcat30.TabIndex = 118
        Me.lblUcat30.Text = "Model"
        Me.lblUcat30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUcat29
        '
        Me.lblUcat29.AutoSize = True
        Me.lblUcat29.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat29.Location = New System.Drawing.Point(6, 68)
        Me.lblUcat29.Name = "lblUcat29"
        Me.lblUcat29.Size = New System.Drawing.Size(32, 13)
        Me.lblUcat29.TabIndex = 117
        Me.lblUcat29.Text = "Make"
        Me.lblUcat29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUcat28
        '
        Me.lblUcat28.Location = New System.Drawing.Point(252, 30)
        Me.lblUcat28.Name = "lblUcat28"
        Me.lblUcat28.Size = New System.Drawing.Size(426, 26)
        Me.lblUcat28.TabIndex = 106
        Me.lblUcat28.Text = "Select the application details, Product and Sub Group - Enter your part number an" & _
    "d Update the details to make the part available from the lookup."
        '
        'lblUcat27
        '
        Me.lblUcat27.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUcat27.Location = New System.Drawing.Point(349, 10)
        Me.lblUcat27.Name = "lblUcat27"
        Me.lblUcat27.Size = New System.Drawing.Size(199, 16)
        Me.lblUcat27.TabIndex = 105
        Me.lblUcat27.Text = "User Catalogue Data Upload"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdSend, Me.tsscmdSend, Me.CmdCancel, Me.tssCmdDisplay, Me.cmdList, Me.tsscmdDelNote, Me.cmdDisplay, Me.ToolStripSeparator1, Me.cmdDel, Me.ToolStripSeparator2, Me.cmdExport})
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 499)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(825, 57)
        Me.ToolStrip1.TabIndex = 250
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
        'cmdSend
        '
        Me.cmdSend.Image = CType(resources.GetObject("cmdSend.Image"), System.Drawing.Image)
        Me.cmdSend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(60, 54)
        Me.cmdSend.Text = "Update/2"
        Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdSend
        '
        Me.tsscmdSend.Name = "tsscmdSend"
        Me.tsscmdSend.Size = New System.Drawing.Size(6, 57)
        '
        'CmdCancel
        '
        Me.CmdCancel.Image = CType(resources.GetObject("CmdCancel.Image"), System.Drawing.Image)
        Me.CmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(58, 54)
        Me.CmdCancel.Text = "Cancel/3"
        Me.CmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssCmdDisplay
        '
        Me.tssCmdDisplay.Name = "tssCmdDisplay"
        Me.tssCmdDisplay.Size = New System.Drawing.Size(6, 57)
        '
        'cmdList
        '
        Me.cmdList.Image = CType(resources.GetObject("cmdList.Image"), System.Drawing.Image)
        Me.cmdList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdList.Name = "cmdList"
        Me.cmdList.Size = New System.Drawing.Size(40, 54)
        Me.cmdList.Text = "List/4"
        Me.cmdList.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdDelNote
        '
        Me.tsscmdDelNote.Name = "tsscmdDelNote"
        Me.tsscmdDelNote.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdDelNote.Visible = False
        '
        'cmdDisplay
        '
        Me.cmdDisplay.Image = CType(resources.GetObject("cmdDisplay.Image"), System.Drawing.Image)
        Me.cmdDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Size = New System.Drawing.Size(60, 54)
        Me.cmdDisplay.Text = "Display/2"
        Me.cmdDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDisplay.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 57)
        '
        'cmdDel
        '
        Me.cmdDel.Image = CType(resources.GetObject("cmdDel.Image"), System.Drawing.Image)
        Me.cmdDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(55, 54)
        Me.cmdDel.Text = "Delete/3"
        Me.cmdDel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDel.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 57)
        '
        'cmdExport
        '
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(55, 54)
        Me.cmdExport.Text = "Export/5"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExport.Visible = False
        '
        'frmUserCatDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(801, 560)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.frmUCAT)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmUserCatDetails"
        Me.Text = " User Catalogue Details"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.frmUCAT.ResumeLayout(False)
        Me.frmUCAT.PerformLayout()
        Me.frmList.ResumeLayout(False)
        Me.frmList.PerformLayout()
        CType(Me.tdbList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents frmUCAT As System.Windows.Forms.GroupBox
    Friend WithEvents frmList As System.Windows.Forms.GroupBox
    Friend WithEvents tdbList As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lblStat As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblUcat14 As System.Windows.Forms.Label
    Friend WithEvents lblUcat3 As System.Windows.Forms.Label
    Friend WithEvents lblUcat8 As System.Windows.Forms.Label
    Friend WithEvents lblUcat5 As System.Windows.Forms.Label
    Friend WithEvents lblUcat6 As System.Windows.Forms.Label
    Friend WithEvents lblUcat7 As System.Windows.Forms.Label
    Friend WithEvents lblUcat9 As System.Windows.Forms.Label
    Friend WithEvents imgInfo As System.Windows.Forms.PictureBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lstEng As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstSubGrp As System.Windows.Forms.ListBox
    Friend WithEvents lstPrgGrp As System.Windows.Forms.ListBox
    Friend WithEvents txtInfo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSupp As System.Windows.Forms.TextBox
    Friend WithEvents txtEndYr As System.Windows.Forms.TextBox
    Friend WithEvents txtPrt As System.Windows.Forms.TextBox
    Friend WithEvents txtModDet As System.Windows.Forms.TextBox
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lstSMod As System.Windows.Forms.ListBox
    Friend WithEvents lstMod As System.Windows.Forms.ListBox
    Friend WithEvents lstMake As System.Windows.Forms.ListBox
    Friend WithEvents lblUcat13 As System.Windows.Forms.Label
    Friend WithEvents lblUcat12 As System.Windows.Forms.Label
    Friend WithEvents lblUcat33 As System.Windows.Forms.Label
    Friend WithEvents lblUcat32 As System.Windows.Forms.Label
    Friend WithEvents lblUcat10 As System.Windows.Forms.Label
    Friend WithEvents lblUcat31 As System.Windows.Forms.Label
    Friend WithEvents lblUcat30 As System.Windows.Forms.Label
    Friend WithEvents lblUcat29 As System.Windows.Forms.Label
    Friend WithEvents lblUcat28 As System.Windows.Forms.Label
    Friend WithEvents lblUcat27 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSend As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdList As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDelNote As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmblPart As Dalnoren.SYBEMEXCombo
    Friend WithEvents cmbLMake As Dalnoren.SYBEMEXCombo
    Friend WithEvents cmbLMod As Dalnoren.SYBEMEXCombo
    Friend WithEvents cmbPos As Dalnoren.SYBEMEXCombo
    Friend WithEvents cmdDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbLSub As Dalnoren.SYBEMEXCombo
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton

End Class
End Namespace
