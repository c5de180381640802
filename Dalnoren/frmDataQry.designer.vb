Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataQry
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataQry))
		Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
		Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
		Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
		Me.cmdSend = New System.Windows.Forms.ToolStripButton()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.C1Sizer2 = New C1.Win.C1Sizer.C1Sizer()
		Me.C1Sizer4 = New C1.Win.C1Sizer.C1Sizer()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.Label28 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cmbLSR = New Dalnoren.SYBEMEXCombo()
		Me.Label113 = New System.Windows.Forms.Label()
		Me.Panel6 = New System.Windows.Forms.Panel()
		Me.lblcharLeft = New System.Windows.Forms.Label()
		Me.txtDataLog = New System.Windows.Forms.TextBox()
		Me.cmbSupplier = New Dalnoren.SYBEMEXCombo()
		Me.cmbQuery = New Dalnoren.SYBEMEXCombo()
		Me.Label111 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.lblOpcode = New System.Windows.Forms.Label()
		Me.lblSecCode = New System.Windows.Forms.Label()
		Me.lblCustId = New System.Windows.Forms.Label()
		Me.grdPref = New Dalnoren.SYBEMEXFlexGrid()
		Me.C1Sizer3 = New C1.Win.C1Sizer.C1Sizer()
		Me.VRMGrid = New Dalnoren.SYBEMEXFlexGrid()
		Me.lblVrm = New System.Windows.Forms.Label()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.btnNext = New System.Windows.Forms.Button()
		Me.imgLogo = New System.Windows.Forms.PictureBox()
		Me.txtBranch = New System.Windows.Forms.TextBox()
		Me.txtCemail = New System.Windows.Forms.TextBox()
		Me.txtCCno = New System.Windows.Forms.TextBox()
		Me.txtCConn = New System.Windows.Forms.TextBox()
		Me.txtCustc = New System.Windows.Forms.TextBox()
		Me.Label36 = New System.Windows.Forms.Label()
		Me.Label35 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.lblSub = New System.Windows.Forms.Label()
		Me.lblMain = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.C1Sizer1.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.ToolStrip1.SuspendLayout()
		Me.Panel3.SuspendLayout()
		CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.C1Sizer2.SuspendLayout()
		CType(Me.C1Sizer4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.C1Sizer4.SuspendLayout()
		Me.Panel6.SuspendLayout()
		CType(Me.grdPref, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.C1Sizer3.SuspendLayout()
		CType(Me.VRMGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel2.SuspendLayout()
		CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'C1Sizer1
		'
		Me.C1Sizer1.Controls.Add(Me.Panel1)
		Me.C1Sizer1.Controls.Add(Me.Panel3)
		Me.C1Sizer1.Controls.Add(Me.Panel2)
		Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.C1Sizer1.GridDefinition = "88.1443298969072:False:False;9.79381443298969:False:False;" & vbTab & "98.9949748743719:False:False;"
		Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
		Me.C1Sizer1.Name = "C1Sizer1"
		Me.C1Sizer1.Size = New System.Drawing.Size(796, 582)
		Me.C1Sizer1.TabIndex = 0
		Me.C1Sizer1.Text = "C1Sizer1"
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.ToolStrip1)
		Me.Panel1.Location = New System.Drawing.Point(4, 521)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(788, 57)
		Me.Panel1.TabIndex = 0
		'
		'ToolStrip1
		'
		Me.ToolStrip1.AutoSize = False
		Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
		Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
		Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdSend})
		Me.ToolStrip1.Location = New System.Drawing.Point(-4, 1)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.ShowItemToolTips = False
		Me.ToolStrip1.Size = New System.Drawing.Size(796, 57)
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
		Me.cmdQuit.AutoSize = False
		Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
		Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdQuit.Name = "cmdQuit"
		Me.cmdQuit.Size = New System.Drawing.Size(47, 56)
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
		Me.cmdSend.AutoSize = False
		Me.cmdSend.Enabled = False
		Me.cmdSend.Image = CType(resources.GetObject("cmdSend.Image"), System.Drawing.Image)
		Me.cmdSend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.cmdSend.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdSend.Name = "cmdSend"
		Me.cmdSend.Size = New System.Drawing.Size(52, 56)
		Me.cmdSend.Text = "Update/2"
		Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.cmdSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'Panel3
		'
		Me.Panel3.Controls.Add(Me.C1Sizer2)
		Me.Panel3.Location = New System.Drawing.Point(4, 4)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(788, 513)
		Me.Panel3.TabIndex = 251
		'
		'C1Sizer2
		'
		Me.C1Sizer2.Controls.Add(Me.C1Sizer4)
		Me.C1Sizer2.Controls.Add(Me.C1Sizer3)
		Me.C1Sizer2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.C1Sizer2.GridDefinition = "98.4405458089669:False:False;" & vbTab & "18.9086294416244:False:False;79.5685279187817:False:F" & _
	"alse;"
		Me.C1Sizer2.Location = New System.Drawing.Point(0, 0)
		Me.C1Sizer2.Name = "C1Sizer2"
		Me.C1Sizer2.Size = New System.Drawing.Size(788, 513)
		Me.C1Sizer2.TabIndex = 0
		Me.C1Sizer2.Text = "C1Sizer2"
		'
		'C1Sizer4
		'
		Me.C1Sizer4.Controls.Add(Me.Label3)
		Me.C1Sizer4.Controls.Add(Me.Label27)
		Me.C1Sizer4.Controls.Add(Me.Label28)
		Me.C1Sizer4.Controls.Add(Me.Label2)
		Me.C1Sizer4.Controls.Add(Me.cmbLSR)
		Me.C1Sizer4.Controls.Add(Me.Label113)
		Me.C1Sizer4.Controls.Add(Me.Panel6)
		Me.C1Sizer4.Controls.Add(Me.txtDataLog)
		Me.C1Sizer4.Controls.Add(Me.cmbSupplier)
		Me.C1Sizer4.Controls.Add(Me.cmbQuery)
		Me.C1Sizer4.Controls.Add(Me.Label111)
		Me.C1Sizer4.Controls.Add(Me.Label12)
		Me.C1Sizer4.Controls.Add(Me.lblOpcode)
		Me.C1Sizer4.Controls.Add(Me.lblSecCode)
		Me.C1Sizer4.Controls.Add(Me.lblCustId)
		Me.C1Sizer4.Controls.Add(Me.grdPref)
		Me.C1Sizer4.GridDefinition = resources.GetString("C1Sizer4.GridDefinition")
		Me.C1Sizer4.Location = New System.Drawing.Point(157, 4)
		Me.C1Sizer4.Name = "C1Sizer4"
		Me.C1Sizer4.Size = New System.Drawing.Size(627, 505)
		Me.C1Sizer4.TabIndex = 1
		Me.C1Sizer4.Text = "C1Sizer4"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.ForeColor = System.Drawing.Color.Navy
		Me.Label3.Location = New System.Drawing.Point(4, 72)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(68, 13)
		Me.Label3.TabIndex = 194
		Me.Label3.Text = "Section code"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.ForeColor = System.Drawing.Color.Navy
		Me.Label27.Location = New System.Drawing.Point(4, 48)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(71, 13)
		Me.Label27.TabIndex = 190
		Me.Label27.Text = "Customer ID."
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.ForeColor = System.Drawing.Color.Navy
		Me.Label28.Location = New System.Drawing.Point(4, 96)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(77, 13)
		Me.Label28.TabIndex = 195
		Me.Label28.Text = "Operator code"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.ForeColor = System.Drawing.Color.Navy
		Me.Label2.Location = New System.Drawing.Point(4, 207)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(37, 13)
		Me.Label2.TabIndex = 196
		Me.Label2.Text = "Query"
		'
		'cmbLSR
		'
		Me.cmbLSR.DropDownHeight = 104
		Me.cmbLSR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbLSR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmbLSR.IntegralHeight = False
		Me.cmbLSR.Location = New System.Drawing.Point(159, 168)
		Me.cmbLSR.Name = "cmbLSR"
		Me.cmbLSR.Size = New System.Drawing.Size(153, 21)
		Me.cmbLSR.TabIndex = 202
		Me.cmbLSR.Visible = False
		'
		'Label113
		'
		Me.Label113.AutoSize = True
		Me.Label113.ForeColor = System.Drawing.Color.Navy
		Me.Label113.Location = New System.Drawing.Point(4, 168)
		Me.Label113.Name = "Label113"
		Me.Label113.Size = New System.Drawing.Size(89, 13)
		Me.Label113.TabIndex = 201
		Me.Label113.Text = "Lost Sale Reason"
		Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label113.Visible = False
		'
		'Panel6
		'
		Me.Panel6.Controls.Add(Me.lblcharLeft)
		Me.Panel6.Location = New System.Drawing.Point(471, 207)
		Me.Panel6.Name = "Panel6"
		Me.Panel6.Size = New System.Drawing.Size(152, 224)
		Me.Panel6.TabIndex = 200
		'
		'lblcharLeft
		'
		Me.lblcharLeft.Location = New System.Drawing.Point(-3, 0)
		Me.lblcharLeft.Name = "lblcharLeft"
		Me.lblcharLeft.Size = New System.Drawing.Size(117, 13)
		Me.lblcharLeft.TabIndex = 166
		Me.lblcharLeft.Text = "Characters Left = 245"
		'
		'txtDataLog
		'
		Me.txtDataLog.Enabled = False
		Me.txtDataLog.Location = New System.Drawing.Point(159, 207)
		Me.txtDataLog.MaxLength = 245
		Me.txtDataLog.Multiline = True
		Me.txtDataLog.Name = "txtDataLog"
		Me.txtDataLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtDataLog.Size = New System.Drawing.Size(308, 224)
		Me.txtDataLog.TabIndex = 199
		'
		'cmbSupplier
		'
		Me.cmbSupplier.DropDownHeight = 104
		Me.cmbSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSupplier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmbSupplier.IntegralHeight = False
		Me.cmbSupplier.Location = New System.Drawing.Point(159, 144)
		Me.cmbSupplier.Name = "cmbSupplier"
		Me.cmbSupplier.Size = New System.Drawing.Size(153, 21)
		Me.cmbSupplier.TabIndex = 198
		Me.cmbSupplier.Visible = False
		'
		'cmbQuery
		'
		Me.cmbQuery.DropDownHeight = 104
		Me.cmbQuery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbQuery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmbQuery.IntegralHeight = False
		Me.cmbQuery.Items.AddRange(New Object() {"Incorrect Part number", "Part Not On File", "Lost Sale", "Other"})
		Me.cmbQuery.Location = New System.Drawing.Point(159, 120)
		Me.cmbQuery.Name = "cmbQuery"
		Me.cmbQuery.Size = New System.Drawing.Size(153, 21)
		Me.cmbQuery.TabIndex = 197
		'
		'Label111
		'
		Me.Label111.AutoSize = True
		Me.Label111.ForeColor = System.Drawing.Color.Navy
		Me.Label111.Location = New System.Drawing.Point(4, 144)
		Me.Label111.Name = "Label111"
		Me.Label111.Size = New System.Drawing.Size(148, 13)
		Me.Label111.TabIndex = 196
		Me.Label111.Text = "Supplier (Query intended for)"
		Me.Label111.Visible = False
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.ForeColor = System.Drawing.Color.Navy
		Me.Label12.Location = New System.Drawing.Point(4, 120)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(86, 13)
		Me.Label12.TabIndex = 195
		Me.Label12.Text = "Data query type"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblOpcode
		'
		Me.lblOpcode.BackColor = System.Drawing.SystemColors.Window
		Me.lblOpcode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblOpcode.Location = New System.Drawing.Point(159, 96)
		Me.lblOpcode.Name = "lblOpcode"
		Me.lblOpcode.Size = New System.Drawing.Size(153, 20)
		Me.lblOpcode.TabIndex = 194
		Me.lblOpcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblSecCode
		'
		Me.lblSecCode.BackColor = System.Drawing.SystemColors.Window
		Me.lblSecCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSecCode.Location = New System.Drawing.Point(159, 72)
		Me.lblSecCode.Name = "lblSecCode"
		Me.lblSecCode.Size = New System.Drawing.Size(153, 20)
		Me.lblSecCode.TabIndex = 191
		Me.lblSecCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblCustId
		'
		Me.lblCustId.BackColor = System.Drawing.SystemColors.Window
		Me.lblCustId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblCustId.Location = New System.Drawing.Point(159, 48)
		Me.lblCustId.Name = "lblCustId"
		Me.lblCustId.Size = New System.Drawing.Size(153, 20)
		Me.lblCustId.TabIndex = 12
		Me.lblCustId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'grdPref
		'
		Me.grdPref.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.grdPref.AllowEditing = False
		Me.grdPref.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
		Me.grdPref.ColumnInfo = resources.GetString("grdPref.ColumnInfo")
		Me.grdPref.ExtendLastCol = True
		Me.grdPref.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
		Me.grdPref.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
		Me.grdPref.Location = New System.Drawing.Point(4, 4)
		Me.grdPref.Name = "grdPref"
		Me.grdPref.Rows.Count = 10
		Me.grdPref.Rows.DefaultSize = 18
		Me.grdPref.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.grdPref.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.grdPref.Size = New System.Drawing.Size(619, 40)
		Me.grdPref.StyleInfo = resources.GetString("grdPref.StyleInfo")
		Me.grdPref.TabIndex = 8
		Me.grdPref.TabStop = False
		'
		'C1Sizer3
		'
		Me.C1Sizer3.Controls.Add(Me.VRMGrid)
		Me.C1Sizer3.Controls.Add(Me.lblVrm)
		Me.C1Sizer3.GridDefinition = "3.96039603960396:False:True;93.6633663366337:False:False;" & vbTab & "94.6308724832215:False:False;"
		Me.C1Sizer3.Location = New System.Drawing.Point(4, 4)
		Me.C1Sizer3.Name = "C1Sizer3"
		Me.C1Sizer3.Size = New System.Drawing.Size(149, 505)
		Me.C1Sizer3.TabIndex = 0
		Me.C1Sizer3.Text = "C1Sizer3"
		'
		'VRMGrid
		'
		Me.VRMGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.VRMGrid.AllowEditing = False
		Me.VRMGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
		Me.VRMGrid.ColumnInfo = resources.GetString("VRMGrid.ColumnInfo")
		Me.VRMGrid.ExtendLastCol = True
		Me.VRMGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
		Me.VRMGrid.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
		Me.VRMGrid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
		Me.VRMGrid.Location = New System.Drawing.Point(4, 28)
		Me.VRMGrid.Name = "VRMGrid"
		Me.VRMGrid.Rows.Count = 2
		Me.VRMGrid.Rows.DefaultSize = 18
		Me.VRMGrid.Rows.Fixed = 0
		Me.VRMGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.VRMGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.VRMGrid.Size = New System.Drawing.Size(141, 473)
		Me.VRMGrid.StyleInfo = resources.GetString("VRMGrid.StyleInfo")
		Me.VRMGrid.TabIndex = 19
		Me.VRMGrid.TabStop = False
		'
		'lblVrm
		'
		Me.lblVrm.BackColor = System.Drawing.SystemColors.Window
		Me.lblVrm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblVrm.Location = New System.Drawing.Point(4, 4)
		Me.lblVrm.Name = "lblVrm"
		Me.lblVrm.Size = New System.Drawing.Size(141, 20)
		Me.lblVrm.TabIndex = 18
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.btnNext)
		Me.Panel2.Controls.Add(Me.imgLogo)
		Me.Panel2.Controls.Add(Me.txtBranch)
		Me.Panel2.Controls.Add(Me.txtCemail)
		Me.Panel2.Controls.Add(Me.txtCCno)
		Me.Panel2.Controls.Add(Me.txtCConn)
		Me.Panel2.Controls.Add(Me.txtCustc)
		Me.Panel2.Controls.Add(Me.Label36)
		Me.Panel2.Controls.Add(Me.Label35)
		Me.Panel2.Controls.Add(Me.Label24)
		Me.Panel2.Controls.Add(Me.Label23)
		Me.Panel2.Controls.Add(Me.Label22)
		Me.Panel2.Controls.Add(Me.Label21)
		Me.Panel2.Controls.Add(Me.Label20)
		Me.Panel2.Controls.Add(Me.lblSub)
		Me.Panel2.Controls.Add(Me.lblMain)
		Me.Panel2.Controls.Add(Me.Label16)
		Me.Panel2.Controls.Add(Me.Label17)
		Me.Panel2.Controls.Add(Me.Label18)
		Me.Panel2.Controls.Add(Me.Label19)
		Me.Panel2.Location = New System.Drawing.Point(4, 4)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(788, 513)
		Me.Panel2.TabIndex = 1
		'
		'btnNext
		'
		Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
		Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
		Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.btnNext.Location = New System.Drawing.Point(363, 338)
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Size = New System.Drawing.Size(62, 54)
		Me.btnNext.TabIndex = 173
		Me.btnNext.Text = "Next/5"
		Me.btnNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnNext.UseVisualStyleBackColor = False
		'
		'imgLogo
		'
		Me.imgLogo.Image = CType(resources.GetObject("imgLogo.Image"), System.Drawing.Image)
		Me.imgLogo.Location = New System.Drawing.Point(264, 53)
		Me.imgLogo.Name = "imgLogo"
		Me.imgLogo.Size = New System.Drawing.Size(32, 32)
		Me.imgLogo.TabIndex = 172
		Me.imgLogo.TabStop = False
		'
		'txtBranch
		'
		Me.txtBranch.Location = New System.Drawing.Point(338, 278)
		Me.txtBranch.MaxLength = 20
		Me.txtBranch.Name = "txtBranch"
		Me.txtBranch.Size = New System.Drawing.Size(254, 21)
		Me.txtBranch.TabIndex = 162
		Me.txtBranch.Visible = False
		'
		'txtCemail
		'
		Me.txtCemail.Location = New System.Drawing.Point(337, 220)
		Me.txtCemail.MaxLength = 80
		Me.txtCemail.Name = "txtCemail"
		Me.txtCemail.Size = New System.Drawing.Size(254, 21)
		Me.txtCemail.TabIndex = 160
		'
		'txtCCno
		'
		Me.txtCCno.Location = New System.Drawing.Point(337, 190)
		Me.txtCCno.MaxLength = 20
		Me.txtCCno.Name = "txtCCno"
		Me.txtCCno.Size = New System.Drawing.Size(254, 21)
		Me.txtCCno.TabIndex = 159
		'
		'txtCConn
		'
		Me.txtCConn.Location = New System.Drawing.Point(336, 160)
		Me.txtCConn.MaxLength = 20
		Me.txtCConn.Name = "txtCConn"
		Me.txtCConn.Size = New System.Drawing.Size(254, 21)
		Me.txtCConn.TabIndex = 158
		'
		'txtCustc
		'
		Me.txtCustc.Location = New System.Drawing.Point(337, 249)
		Me.txtCustc.MaxLength = 80
		Me.txtCustc.Name = "txtCustc"
		Me.txtCustc.Size = New System.Drawing.Size(255, 21)
		Me.txtCustc.TabIndex = 161
		'
		'Label36
		'
		Me.Label36.AutoSize = True
		Me.Label36.ForeColor = System.Drawing.Color.Navy
		Me.Label36.Location = New System.Drawing.Point(197, 281)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(40, 13)
		Me.Label36.TabIndex = 171
		Me.Label36.Text = "Branch"
		Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label36.Visible = False
		'
		'Label35
		'
		Me.Label35.AutoSize = True
		Me.Label35.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.Color.Red
		Me.Label35.Location = New System.Drawing.Point(315, 272)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(29, 40)
		Me.Label35.TabIndex = 170
		Me.Label35.Text = "*"
		Me.Label35.Visible = False
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.Location = New System.Drawing.Point(228, 107)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(305, 13)
		Me.Label24.TabIndex = 169
		Me.Label24.Text = "SYBEMEX may need to contact you regarding your query."
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.Location = New System.Drawing.Point(344, 312)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(127, 13)
		Me.Label23.TabIndex = 168
		Me.Label23.Text = "Fields are mandatory"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.Color.Red
		Me.Label22.Location = New System.Drawing.Point(315, 303)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(29, 40)
		Me.Label22.TabIndex = 167
		Me.Label22.Text = "*"
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.Color.Red
		Me.Label21.Location = New System.Drawing.Point(315, 154)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(29, 40)
		Me.Label21.TabIndex = 166
		Me.Label21.Text = "*"
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.Color.Red
		Me.Label20.Location = New System.Drawing.Point(315, 184)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(29, 40)
		Me.Label20.TabIndex = 165
		Me.Label20.Text = "*"
		'
		'lblSub
		'
		Me.lblSub.AutoSize = True
		Me.lblSub.Location = New System.Drawing.Point(314, 63)
		Me.lblSub.Name = "lblSub"
		Me.lblSub.Size = New System.Drawing.Size(177, 13)
		Me.lblSub.TabIndex = 164
		Me.lblSub.Text = "Please enter your customer details."
		'
		'lblMain
		'
		Me.lblMain.AutoSize = True
		Me.lblMain.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMain.Location = New System.Drawing.Point(317, 33)
		Me.lblMain.Name = "lblMain"
		Me.lblMain.Size = New System.Drawing.Size(118, 16)
		Me.lblMain.TabIndex = 163
		Me.lblMain.Text = "Customer Details"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.ForeColor = System.Drawing.Color.Navy
		Me.Label16.Location = New System.Drawing.Point(196, 252)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(116, 13)
		Me.Label16.TabIndex = 153
		Me.Label16.Text = "Confirm e-mail address"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.ForeColor = System.Drawing.Color.Navy
		Me.Label17.Location = New System.Drawing.Point(196, 163)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(75, 13)
		Me.Label17.TabIndex = 155
		Me.Label17.Text = "Contact Name"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.ForeColor = System.Drawing.Color.Navy
		Me.Label18.Location = New System.Drawing.Point(196, 193)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(85, 13)
		Me.Label18.TabIndex = 156
		Me.Label18.Text = "Contact Number"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.ForeColor = System.Drawing.Color.Navy
		Me.Label19.Location = New System.Drawing.Point(196, 223)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(117, 13)
		Me.Label19.TabIndex = 157
		Me.Label19.Text = "Contact e-mail address"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmDataQry
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(796, 582)
		Me.Controls.Add(Me.C1Sizer1)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Name = "frmDataQry"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Catalogue Data Query"
		Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
		CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.C1Sizer1.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.Panel3.ResumeLayout(False)
		CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.C1Sizer2.ResumeLayout(False)
		CType(Me.C1Sizer4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.C1Sizer4.ResumeLayout(False)
		Me.C1Sizer4.PerformLayout()
		Me.Panel6.ResumeLayout(False)
		CType(Me.grdPref, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.C1Sizer3.ResumeLayout(False)
		CType(Me.VRMGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel2.ResumeLayout(False)
		Me.Panel2.PerformLayout()
		CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdSend As System.Windows.Forms.ToolStripButton
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents imgLogo As System.Windows.Forms.PictureBox
	Friend WithEvents txtBranch As System.Windows.Forms.TextBox
	Friend WithEvents txtCemail As System.Windows.Forms.TextBox
	Friend WithEvents txtCCno As System.Windows.Forms.TextBox
	Friend WithEvents txtCConn As System.Windows.Forms.TextBox
	Friend WithEvents txtCustc As System.Windows.Forms.TextBox
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents Label35 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents lblSub As System.Windows.Forms.Label
	Friend WithEvents lblMain As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents btnNext As System.Windows.Forms.Button
	Friend WithEvents C1Sizer2 As C1.Win.C1Sizer.C1Sizer
	Friend WithEvents C1Sizer4 As C1.Win.C1Sizer.C1Sizer
	Friend WithEvents C1Sizer3 As C1.Win.C1Sizer.C1Sizer
	Friend WithEvents grdPref As SYBEMEXFlexGrid
	Friend WithEvents lblCustId As System.Windows.Forms.Label
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents lblSecCode As System.Windows.Forms.Label
	Friend WithEvents lblOpcode As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label111 As System.Windows.Forms.Label
	Friend WithEvents cmbQuery As SYBEMEXCombo
	Friend WithEvents cmbSupplier As SYBEMEXCombo
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtDataLog As System.Windows.Forms.TextBox
	Friend WithEvents Panel6 As System.Windows.Forms.Panel
	Friend WithEvents lblcharLeft As System.Windows.Forms.Label
	Friend WithEvents Label113 As System.Windows.Forms.Label
	Friend WithEvents cmbLSR As SYBEMEXCombo
	Friend WithEvents lblVrm As System.Windows.Forms.Label
	Friend WithEvents VRMGrid As SYBEMEXFlexGrid
End Class
End Namespace
