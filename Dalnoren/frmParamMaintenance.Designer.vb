Namespace Dalnoren
Partial Class frmParamMaintenance
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamMaintenance))
        Me.fraBlank = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtExPW = New System.Windows.Forms.TextBox()
        Me.txtNPW = New System.Windows.Forms.TextBox()
        Me.fraCtrMsg = New System.Windows.Forms.GroupBox()
        Me.lstMsg = New System.Windows.Forms.ListBox()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.fraECP = New System.Windows.Forms.GroupBox()
        Me.chkLOCAL = New System.Windows.Forms.CheckBox()
        Me.txtMCHUrl = New System.Windows.Forms.TextBox()
        Me.txtKURL = New System.Windows.Forms.TextBox()
        Me.txtECPID = New System.Windows.Forms.TextBox()
        Me.txtECPPW = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.fraFPS = New System.Windows.Forms.GroupBox()
        Me.txtFPSurl = New System.Windows.Forms.TextBox()
        Me.txtFPSPword = New System.Windows.Forms.TextBox()
        Me.txtFPSUname = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.fraLoadPrices = New System.Windows.Forms.GroupBox()
        Me.cmdClearSupp = New System.Windows.Forms.Button()
        Me.cmbLPSupp = New System.Windows.Forms.ComboBox()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdSprod = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.fraParams = New System.Windows.Forms.GroupBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.PicFPS = New System.Windows.Forms.PictureBox()
        Me.fraSuppField = New System.Windows.Forms.GroupBox()
        Me.cmbSIDes = New System.Windows.Forms.ComboBox()
        Me.lstSIF = New System.Windows.Forms.ListBox()
        Me.lstSI = New System.Windows.Forms.ListBox()
        Me.cmbSI = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkOneClick = New System.Windows.Forms.CheckBox()
        Me.chkAmendPrice = New System.Windows.Forms.CheckBox()
        Me.chkRemStock = New System.Windows.Forms.CheckBox()
        Me.chkCachePrice = New System.Windows.Forms.CheckBox()
        Me.cmdLoadPrice = New System.Windows.Forms.Button()
        Me.chkAPReturn = New System.Windows.Forms.CheckBox()
        Me.chkFPSON = New System.Windows.Forms.CheckBox()
        Me.chkVRMPrint = New System.Windows.Forms.CheckBox()
        Me.chkVRMLast = New System.Windows.Forms.CheckBox()
        Me.chkDatQOP = New System.Windows.Forms.CheckBox()
        Me.chkShowNote = New System.Windows.Forms.CheckBox()
        Me.chkUseHPI = New System.Windows.Forms.CheckBox()
        Me.chkInclude = New System.Windows.Forms.CheckBox()
        Me.cmbCorteco = New System.Windows.Forms.ComboBox()
        Me.chkSHWCST = New System.Windows.Forms.CheckBox()
        Me.chkOther = New System.Windows.Forms.CheckBox()
        Me.chkNotes = New System.Windows.Forms.CheckBox()
        Me.chkRes1024 = New System.Windows.Forms.CheckBox()
        Me.chkCompCol = New System.Windows.Forms.CheckBox()
        Me.chkQuit = New System.Windows.Forms.CheckBox()
        Me.chkRes = New System.Windows.Forms.CheckBox()
        Me.chkMsgScroll = New System.Windows.Forms.CheckBox()
        Me.chkMSG = New System.Windows.Forms.CheckBox()
        Me.chkQJI = New System.Windows.Forms.CheckBox()
        Me.chkShAll = New System.Windows.Forms.CheckBox()
        Me.chkUpd = New System.Windows.Forms.CheckBox()
        Me.cmbDEN = New System.Windows.Forms.ComboBox()
        Me.txtlVrm = New System.Windows.Forms.TextBox()
        Me.cmbNGK = New System.Windows.Forms.ComboBox()
        Me.cmbCHP = New System.Windows.Forms.ComboBox()
        Me.chkPrnNote = New System.Windows.Forms.CheckBox()
        Me.chkImg = New System.Windows.Forms.CheckBox()
        Me.chkFPS = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.fraWeb = New System.Windows.Forms.Panel()
        Me.cmdWebRem = New System.Windows.Forms.Button()
        Me.cmdInsWeb = New System.Windows.Forms.Button()
        Me.lstWeb = New System.Windows.Forms.ListBox()
        Me.txtWebAdd = New System.Windows.Forms.TextBox()
        Me.cmbSupp = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.fraTrace = New System.Windows.Forms.GroupBox()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.List3 = New System.Windows.Forms.ListBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.chkTraceImages = New System.Windows.Forms.CheckBox()
        Me.txtInterval = New System.Windows.Forms.TextBox()
        Me.chkShowScreen = New System.Windows.Forms.CheckBox()
        Me.cmdTrace = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.fraVeh = New System.Windows.Forms.Panel()
        Me.lstV = New System.Windows.Forms.CheckedListBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.chkExplorer = New System.Windows.Forms.CheckBox()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.cmdSetup = New System.Windows.Forms.Button()
        Me.txtUname = New System.Windows.Forms.TextBox()
        Me.txtPword = New System.Windows.Forms.TextBox()
        Me.txtVrmuname = New System.Windows.Forms.TextBox()
        Me.txtVrmPword = New System.Windows.Forms.TextBox()
        Me.txtVrmPath = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdUpdate = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPword = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdPword = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdCtrMsg = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdCtrMsg = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdVeh = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdVeh = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSuppWeb = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSuppWeb = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSI = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSI = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdCancel = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdTestNet = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdTestNet = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.fraBlank.SuspendLayout()
        Me.fraCtrMsg.SuspendLayout()
        Me.fraECP.SuspendLayout()
        Me.fraFPS.SuspendLayout()
        Me.fraLoadPrices.SuspendLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraParams.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSuppField.SuspendLayout()
        Me.fraWeb.SuspendLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTrace.SuspendLayout()
        Me.fraVeh.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraBlank
        '
        Me.fraBlank.Controls.Add(Me.Label11)
        Me.fraBlank.Controls.Add(Me.Label12)
        Me.fraBlank.Controls.Add(Me.txtExPW)
        Me.fraBlank.Controls.Add(Me.txtNPW)
        Me.fraBlank.Location = New System.Drawing.Point(543, 560)
        Me.fraBlank.Name = "fraBlank"
        Me.fraBlank.Size = New System.Drawing.Size(553, 324)
        Me.fraBlank.TabIndex = 116
        Me.fraBlank.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "Existing Password"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(0, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 13)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "New Password"
        '
        'txtExPW
        '
        Me.txtExPW.Location = New System.Drawing.Point(200, 0)
        Me.txtExPW.Name = "txtExPW"
        Me.txtExPW.Size = New System.Drawing.Size(211, 22)
        Me.txtExPW.TabIndex = 28
        '
        'txtNPW
        '
        Me.txtNPW.Location = New System.Drawing.Point(200, 24)
        Me.txtNPW.Name = "txtNPW"
        Me.txtNPW.Size = New System.Drawing.Size(211, 22)
        Me.txtNPW.TabIndex = 29
        '
        'fraCtrMsg
        '
        Me.fraCtrMsg.Controls.Add(Me.lstMsg)
        Me.fraCtrMsg.Controls.Add(Me.txtMsg)
        Me.fraCtrMsg.Controls.Add(Me.Label14)
        Me.fraCtrMsg.Controls.Add(Me.Label13)
        Me.fraCtrMsg.Controls.Add(Me.cmdRemove)
        Me.fraCtrMsg.Controls.Add(Me.cmdAdd)
        Me.fraCtrMsg.Location = New System.Drawing.Point(648, 131)
        Me.fraCtrMsg.Name = "fraCtrMsg"
        Me.fraCtrMsg.Size = New System.Drawing.Size(571, 602)
        Me.fraCtrMsg.TabIndex = 34
        Me.fraCtrMsg.TabStop = False
        Me.fraCtrMsg.Text = "Counter messages"
        Me.fraCtrMsg.Visible = False
        '
        'lstMsg
        '
        Me.lstMsg.Location = New System.Drawing.Point(102, 112)
        Me.lstMsg.Name = "lstMsg"
        Me.lstMsg.Size = New System.Drawing.Size(375, 420)
        Me.lstMsg.TabIndex = 35
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(102, 35)
        Me.txtMsg.MaxLength = 255
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(373, 53)
        Me.txtMsg.TabIndex = 34
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(104, 96)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 13)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "All current messsages"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(103, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "New message"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(484, 110)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(70, 54)
        Me.cmdRemove.TabIndex = 23
        Me.cmdRemove.TabStop = False
        Me.cmdRemove.Text = "Remove/4"
        Me.cmdRemove.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(484, 34)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(70, 54)
        Me.cmdAdd.TabIndex = 22
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.Text = "Insert/3"
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'fraECP
        '
        Me.fraECP.Controls.Add(Me.chkLOCAL)
        Me.fraECP.Controls.Add(Me.txtMCHUrl)
        Me.fraECP.Controls.Add(Me.txtKURL)
        Me.fraECP.Controls.Add(Me.txtECPID)
        Me.fraECP.Controls.Add(Me.txtECPPW)
        Me.fraECP.Controls.Add(Me.Label25)
        Me.fraECP.Controls.Add(Me.Label24)
        Me.fraECP.Controls.Add(Me.Label23)
        Me.fraECP.Controls.Add(Me.Label22)
        Me.fraECP.Location = New System.Drawing.Point(451, 613)
        Me.fraECP.Name = "fraECP"
        Me.fraECP.Size = New System.Drawing.Size(571, 538)
        Me.fraECP.TabIndex = 80
        Me.fraECP.TabStop = False
        Me.fraECP.Text = "ECP Parameter Setup"
        Me.fraECP.Visible = False
        '
        'chkLOCAL
        '
        Me.chkLOCAL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLOCAL.Location = New System.Drawing.Point(12, 182)
        Me.chkLOCAL.Name = "chkLOCAL"
        Me.chkLOCAL.Size = New System.Drawing.Size(112, 17)
        Me.chkLOCAL.TabIndex = 90
        Me.chkLOCAL.Text = "Use Machine URL"
        '
        'txtMCHUrl
        '
        Me.txtMCHUrl.Location = New System.Drawing.Point(109, 142)
        Me.txtMCHUrl.Name = "txtMCHUrl"
        Me.txtMCHUrl.Size = New System.Drawing.Size(455, 22)
        Me.txtMCHUrl.TabIndex = 86
        '
        'txtKURL
        '
        Me.txtKURL.Location = New System.Drawing.Point(109, 103)
        Me.txtKURL.Name = "txtKURL"
        Me.txtKURL.Size = New System.Drawing.Size(455, 22)
        Me.txtKURL.TabIndex = 85
        '
        'txtECPID
        '
        Me.txtECPID.Location = New System.Drawing.Point(211, 44)
        Me.txtECPID.MaxLength = 25
        Me.txtECPID.Name = "txtECPID"
        Me.txtECPID.Size = New System.Drawing.Size(211, 22)
        Me.txtECPID.TabIndex = 82
        '
        'txtECPPW
        '
        Me.txtECPPW.Location = New System.Drawing.Point(211, 70)
        Me.txtECPPW.MaxLength = 25
        Me.txtECPPW.Name = "txtECPPW"
        Me.txtECPPW.Size = New System.Drawing.Size(211, 22)
        Me.txtECPPW.TabIndex = 84
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(14, 146)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(74, 13)
        Me.Label25.TabIndex = 89
        Me.Label25.Text = "Machine URL"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(14, 106)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(81, 13)
        Me.Label24.TabIndex = 88
        Me.Label24.Text = "ECP-ADP - URL"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(112, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 13)
        Me.Label23.TabIndex = 87
        Me.Label23.Text = "System ID"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(112, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(94, 13)
        Me.Label22.TabIndex = 83
        Me.Label22.Text = "System Password"
        '
        'fraFPS
        '
        Me.fraFPS.Controls.Add(Me.txtFPSurl)
        Me.fraFPS.Controls.Add(Me.txtFPSPword)
        Me.fraFPS.Controls.Add(Me.txtFPSUname)
        Me.fraFPS.Controls.Add(Me.Label28)
        Me.fraFPS.Controls.Add(Me.Label27)
        Me.fraFPS.Controls.Add(Me.Label26)
        Me.fraFPS.Location = New System.Drawing.Point(502, 598)
        Me.fraFPS.Name = "fraFPS"
        Me.fraFPS.Size = New System.Drawing.Size(573, 545)
        Me.fraFPS.TabIndex = 92
        Me.fraFPS.TabStop = False
        Me.fraFPS.Text = "FPS Parameter Setup"
        Me.fraFPS.Visible = False
        '
        'txtFPSurl
        '
        Me.txtFPSurl.Location = New System.Drawing.Point(104, 119)
        Me.txtFPSurl.Name = "txtFPSurl"
        Me.txtFPSurl.Size = New System.Drawing.Size(455, 22)
        Me.txtFPSurl.TabIndex = 96
        '
        'txtFPSPword
        '
        Me.txtFPSPword.Location = New System.Drawing.Point(215, 76)
        Me.txtFPSPword.MaxLength = 25
        Me.txtFPSPword.Name = "txtFPSPword"
        Me.txtFPSPword.Size = New System.Drawing.Size(211, 22)
        Me.txtFPSPword.TabIndex = 93
        '
        'txtFPSUname
        '
        Me.txtFPSUname.Location = New System.Drawing.Point(215, 50)
        Me.txtFPSUname.MaxLength = 25
        Me.txtFPSUname.Name = "txtFPSUname"
        Me.txtFPSUname.Size = New System.Drawing.Size(211, 22)
        Me.txtFPSUname.TabIndex = 92
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 122)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 13)
        Me.Label28.TabIndex = 97
        Me.Label28.Text = "FPS-ADP - URL"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(116, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(94, 13)
        Me.Label27.TabIndex = 95
        Me.Label27.Text = "System Password"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(116, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 13)
        Me.Label26.TabIndex = 94
        Me.Label26.Text = "System ID"
        '
        'fraLoadPrices
        '
        Me.fraLoadPrices.Controls.Add(Me.cmdClearSupp)
        Me.fraLoadPrices.Controls.Add(Me.cmbLPSupp)
        Me.fraLoadPrices.Controls.Add(Me.cmdLoad)
        Me.fraLoadPrices.Controls.Add(Me.cmdSprod)
        Me.fraLoadPrices.Controls.Add(Me.Label37)
        Me.fraLoadPrices.Controls.Add(Me.Label36)
        Me.fraLoadPrices.Controls.Add(Me.lblLine)
        Me.fraLoadPrices.Controls.Add(Me.Label35)
        Me.fraLoadPrices.Controls.Add(Me.Label33)
        Me.fraLoadPrices.Controls.Add(Me.Label34)
        Me.fraLoadPrices.Controls.Add(Me.Label32)
        Me.fraLoadPrices.Controls.Add(Me.Label31)
        Me.fraLoadPrices.Controls.Add(Me.Image4)
        Me.fraLoadPrices.Location = New System.Drawing.Point(1121, 714)
        Me.fraLoadPrices.Name = "fraLoadPrices"
        Me.fraLoadPrices.Size = New System.Drawing.Size(580, 602)
        Me.fraLoadPrices.TabIndex = 129
        Me.fraLoadPrices.TabStop = False
        Me.fraLoadPrices.Text = "Load Price Information"
        Me.fraLoadPrices.Visible = False
        '
        'cmdClearSupp
        '
        Me.cmdClearSupp.Location = New System.Drawing.Point(247, 173)
        Me.cmdClearSupp.Name = "cmdClearSupp"
        Me.cmdClearSupp.Size = New System.Drawing.Size(90, 53)
        Me.cmdClearSupp.TabIndex = 147
        Me.cmdClearSupp.TabStop = False
        Me.cmdClearSupp.Text = "Clear Supplier"
        Me.cmdClearSupp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmbLPSupp
        '
        Me.cmbLPSupp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLPSupp.Location = New System.Drawing.Point(142, 134)
        Me.cmbLPSupp.Name = "cmbLPSupp"
        Me.cmbLPSupp.Size = New System.Drawing.Size(322, 21)
        Me.cmbLPSupp.TabIndex = 142
        '
        'cmdLoad
        '
        Me.cmdLoad.Location = New System.Drawing.Point(195, 173)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(53, 53)
        Me.cmdLoad.TabIndex = 132
        Me.cmdLoad.TabStop = False
        Me.cmdLoad.Text = "Load"
        Me.cmdLoad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdSprod
        '
        Me.cmdSprod.Location = New System.Drawing.Point(143, 173)
        Me.cmdSprod.Name = "cmdSprod"
        Me.cmdSprod.Size = New System.Drawing.Size(53, 53)
        Me.cmdSprod.TabIndex = 134
        Me.cmdSprod.TabStop = False
        Me.cmdSprod.Text = "Browse"
        Me.cmdSprod.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(33, 242)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(105, 13)
        Me.Label37.TabIndex = 144
        Me.Label37.Text = "Current Record = 0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(33, 138)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(82, 13)
        Me.Label36.TabIndex = 143
        Me.Label36.Text = "Supplier Name"
        '
        'lblLine
        '
        Me.lblLine.Location = New System.Drawing.Point(37, 261)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(412, 18)
        Me.lblLine.TabIndex = 138
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(151, 354)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(226, 13)
        Me.Label35.TabIndex = 136
        Me.Label35.Text = "Date last loaded"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(151, 392)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(234, 13)
        Me.Label33.TabIndex = 135
        Me.Label33.Text = "Current price records loaded"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(33, 191)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(95, 13)
        Me.Label34.TabIndex = 133
        Me.Label34.Text = "Price file location"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(146, 77)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(934, 13)
        Me.Label32.TabIndex = 130
        Me.Label32.Text = resources.GetString("Label32.Text")
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(145, 42)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(309, 31)
        Me.Label31.TabIndex = 129
        Me.Label31.Text = "This routine will allow you to load price information."
        '
        'Image4
        '
        Me.Image4.Image = My.Resources.Resources.imgInfo
        Me.Image4.Location = New System.Drawing.Point(135, 140)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(32, 32)
        Me.Image4.TabIndex = 152
        Me.Image4.TabStop = False
        '
        'fraParams
        '
        Me.fraParams.Controls.Add(Me.picLogo)
        Me.fraParams.Controls.Add(Me.PicFPS)
        Me.fraParams.Controls.Add(Me.chkOneClick)
        Me.fraParams.Controls.Add(Me.chkAmendPrice)
        Me.fraParams.Controls.Add(Me.chkRemStock)
        Me.fraParams.Controls.Add(Me.chkCachePrice)
        Me.fraParams.Controls.Add(Me.cmdLoadPrice)
        Me.fraParams.Controls.Add(Me.chkAPReturn)
        Me.fraParams.Controls.Add(Me.chkFPSON)
        Me.fraParams.Controls.Add(Me.chkVRMPrint)
        Me.fraParams.Controls.Add(Me.chkVRMLast)
        Me.fraParams.Controls.Add(Me.chkDatQOP)
        Me.fraParams.Controls.Add(Me.chkShowNote)
        Me.fraParams.Controls.Add(Me.chkUseHPI)
        Me.fraParams.Controls.Add(Me.chkInclude)
        Me.fraParams.Controls.Add(Me.cmbCorteco)
        Me.fraParams.Controls.Add(Me.chkSHWCST)
        Me.fraParams.Controls.Add(Me.chkOther)
        Me.fraParams.Controls.Add(Me.chkNotes)
        Me.fraParams.Controls.Add(Me.chkRes1024)
        Me.fraParams.Controls.Add(Me.chkCompCol)
        Me.fraParams.Controls.Add(Me.chkQuit)
        Me.fraParams.Controls.Add(Me.chkRes)
        Me.fraParams.Controls.Add(Me.chkMsgScroll)
        Me.fraParams.Controls.Add(Me.chkMSG)
        Me.fraParams.Controls.Add(Me.chkQJI)
        Me.fraParams.Controls.Add(Me.chkShAll)
        Me.fraParams.Controls.Add(Me.chkUpd)
        Me.fraParams.Controls.Add(Me.cmbDEN)
        Me.fraParams.Controls.Add(Me.txtlVrm)
        Me.fraParams.Controls.Add(Me.cmbNGK)
        Me.fraParams.Controls.Add(Me.cmbCHP)
        Me.fraParams.Controls.Add(Me.chkPrnNote)
        Me.fraParams.Controls.Add(Me.chkImg)
        Me.fraParams.Controls.Add(Me.chkFPS)
        Me.fraParams.Controls.Add(Me.Label29)
        Me.fraParams.Controls.Add(Me.Label10)
        Me.fraParams.Controls.Add(Me.Label9)
        Me.fraParams.Controls.Add(Me.Label8)
        Me.fraParams.Controls.Add(Me.Label7)
        Me.fraParams.Location = New System.Drawing.Point(0, 0)
        Me.fraParams.Name = "fraParams"
        Me.fraParams.Size = New System.Drawing.Size(575, 550)
        Me.fraParams.TabIndex = 15
        Me.fraParams.TabStop = False
        Me.fraParams.Visible = False
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Location = New System.Drawing.Point(462, 217)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(111, 61)
        Me.picLogo.TabIndex = 153
        Me.picLogo.TabStop = False
        Me.picLogo.Visible = False
        '
        'PicFPS
        '
        Me.PicFPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicFPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicFPS.Location = New System.Drawing.Point(411, 167)
        Me.PicFPS.Name = "PicFPS"
        Me.PicFPS.Size = New System.Drawing.Size(162, 51)
        Me.PicFPS.TabIndex = 152
        Me.PicFPS.TabStop = False
        Me.PicFPS.Visible = False
        '
        'fraSuppField
        '
        Me.fraSuppField.Controls.Add(Me.cmbSIDes)
        Me.fraSuppField.Controls.Add(Me.lstSIF)
        Me.fraSuppField.Controls.Add(Me.lstSI)
        Me.fraSuppField.Controls.Add(Me.cmbSI)
        Me.fraSuppField.Controls.Add(Me.Label21)
        Me.fraSuppField.Controls.Add(Me.Label20)
        Me.fraSuppField.Location = New System.Drawing.Point(30, 10)
        Me.fraSuppField.Name = "fraSuppField"
        Me.fraSuppField.Size = New System.Drawing.Size(571, 601)
        Me.fraSuppField.TabIndex = 71
        Me.fraSuppField.TabStop = False
        Me.fraSuppField.Text = "Supplier Information Field Setup"
        Me.fraSuppField.Visible = False
        '
        'cmbSIDes
        '
        Me.cmbSIDes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSIDes.Location = New System.Drawing.Point(219, 53)
        Me.cmbSIDes.Name = "cmbSIDes"
        Me.cmbSIDes.Size = New System.Drawing.Size(322, 21)
        Me.cmbSIDes.TabIndex = 72
        '
        'lstSIF
        '
        Me.lstSIF.Location = New System.Drawing.Point(355, 87)
        Me.lstSIF.Name = "lstSIF"
        Me.lstSIF.Size = New System.Drawing.Size(258, 30)
        Me.lstSIF.TabIndex = 74
        '
        'lstSI
        '
        Me.lstSI.Location = New System.Drawing.Point(62, 87)
        Me.lstSI.Name = "lstSI"
        Me.lstSI.Size = New System.Drawing.Size(291, 446)
        Me.lstSI.Sorted = True
        Me.lstSI.TabIndex = 73
        '
        'cmbSI
        '
        Me.cmbSI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSI.Location = New System.Drawing.Point(219, 23)
        Me.cmbSI.Name = "cmbSI"
        Me.cmbSI.Size = New System.Drawing.Size(322, 21)
        Me.cmbSI.TabIndex = 71
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(122, 58)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(66, 13)
        Me.Label21.TabIndex = 78
        Me.Label21.Text = "Description"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(122, 29)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 13)
        Me.Label20.TabIndex = 75
        Me.Label20.Text = "Supplier Name"
        '
        'chkOneClick
        '
        Me.chkOneClick.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOneClick.Location = New System.Drawing.Point(120, 529)
        Me.chkOneClick.Name = "chkOneClick"
        Me.chkOneClick.Size = New System.Drawing.Size(275, 17)
        Me.chkOneClick.TabIndex = 150
        Me.chkOneClick.Text = "One click product selection"
        '
        'chkAmendPrice
        '
        Me.chkAmendPrice.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAmendPrice.Location = New System.Drawing.Point(120, 513)
        Me.chkAmendPrice.Name = "chkAmendPrice"
        Me.chkAmendPrice.Size = New System.Drawing.Size(275, 17)
        Me.chkAmendPrice.TabIndex = 149
        Me.chkAmendPrice.Text = "Amend prices in grid"
        '
        'chkRemStock
        '
        Me.chkRemStock.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRemStock.Location = New System.Drawing.Point(120, 497)
        Me.chkRemStock.Name = "chkRemStock"
        Me.chkRemStock.Size = New System.Drawing.Size(275, 17)
        Me.chkRemStock.TabIndex = 148
        Me.chkRemStock.Text = "Remove Stock button"
        '
        'chkCachePrice
        '
        Me.chkCachePrice.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCachePrice.Location = New System.Drawing.Point(120, 481)
        Me.chkCachePrice.Name = "chkCachePrice"
        Me.chkCachePrice.Size = New System.Drawing.Size(275, 17)
        Me.chkCachePrice.TabIndex = 145
        Me.chkCachePrice.Text = "Turn GetPrice Cache off"
        Me.chkCachePrice.Visible = False
        '
        'cmdLoadPrice
        '
        Me.cmdLoadPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLoadPrice.Location = New System.Drawing.Point(457, 397)
        Me.cmdLoadPrice.Name = "cmdLoadPrice"
        Me.cmdLoadPrice.Size = New System.Drawing.Size(92, 53)
        Me.cmdLoadPrice.TabIndex = 137
        Me.cmdLoadPrice.TabStop = False
        Me.cmdLoadPrice.Text = "Load Price File"
        Me.cmdLoadPrice.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdLoadPrice.Visible = False
        '
        'chkAPReturn
        '
        Me.chkAPReturn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAPReturn.Location = New System.Drawing.Point(120, 465)
        Me.chkAPReturn.Name = "chkAPReturn"
        Me.chkAPReturn.Size = New System.Drawing.Size(275, 17)
        Me.chkAPReturn.TabIndex = 119
        Me.chkAPReturn.Text = "Use Enter key to return Autopart prices"
        Me.chkAPReturn.Visible = False
        '
        'chkFPSON
        '
        Me.chkFPSON.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFPSON.Location = New System.Drawing.Point(120, 448)
        Me.chkFPSON.Name = "chkFPSON"
        Me.chkFPSON.Size = New System.Drawing.Size(275, 17)
        Me.chkFPSON.TabIndex = 118
        Me.chkFPSON.Text = "Use online order/enquiry"
        Me.chkFPSON.Visible = False
        '
        'chkVRMPrint
        '
        Me.chkVRMPrint.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVRMPrint.Location = New System.Drawing.Point(120, 430)
        Me.chkVRMPrint.Name = "chkVRMPrint"
        Me.chkVRMPrint.Size = New System.Drawing.Size(275, 17)
        Me.chkVRMPrint.TabIndex = 115
        Me.chkVRMPrint.Text = "Prompt to print VRM on Invoice"
        '
        'chkVRMLast
        '
        Me.chkVRMLast.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVRMLast.Location = New System.Drawing.Point(120, 412)
        Me.chkVRMLast.Name = "chkVRMLast"
        Me.chkVRMLast.Size = New System.Drawing.Size(275, 17)
        Me.chkVRMLast.TabIndex = 114
        Me.chkVRMLast.Text = "Show Last VRM at top of the list"
        '
        'chkDatQOP
        '
        Me.chkDatQOP.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDatQOP.Location = New System.Drawing.Point(120, 395)
        Me.chkDatQOP.Name = "chkDatQOP"
        Me.chkDatQOP.Size = New System.Drawing.Size(275, 17)
        Me.chkDatQOP.TabIndex = 113
        Me.chkDatQOP.Text = "Prompt for Operator Code for Data Query/Notes"
        '
        'chkShowNote
        '
        Me.chkShowNote.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowNote.Location = New System.Drawing.Point(120, 376)
        Me.chkShowNote.Name = "chkShowNote"
        Me.chkShowNote.Size = New System.Drawing.Size(275, 17)
        Me.chkShowNote.TabIndex = 112
        Me.chkShowNote.Text = "Show Note when Including Parts"
        '
        'chkUseHPI
        '
        Me.chkUseHPI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseHPI.Location = New System.Drawing.Point(120, 358)
        Me.chkUseHPI.Name = "chkUseHPI"
        Me.chkUseHPI.Size = New System.Drawing.Size(275, 17)
        Me.chkUseHPI.TabIndex = 111
        Me.chkUseHPI.Text = "Use HPI for VRM"
        Me.chkUseHPI.Visible = False
        '
        'chkInclude
        '
        Me.chkInclude.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInclude.Location = New System.Drawing.Point(120, 338)
        Me.chkInclude.Name = "chkInclude"
        Me.chkInclude.Size = New System.Drawing.Size(275, 17)
        Me.chkInclude.TabIndex = 110
        Me.chkInclude.Text = "Set Focus to Grid After Including Parts"
        '
        'cmbCorteco
        '
        Me.cmbCorteco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCorteco.Items.AddRange(New Object() {"Both", "Long", "Short"})
        Me.cmbCorteco.Location = New System.Drawing.Point(381, 316)
        Me.cmbCorteco.Name = "cmbCorteco"
        Me.cmbCorteco.Size = New System.Drawing.Size(76, 21)
        Me.cmbCorteco.TabIndex = 108
        '
        'chkSHWCST
        '
        Me.chkSHWCST.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSHWCST.Location = New System.Drawing.Point(120, 300)
        Me.chkSHWCST.Name = "chkSHWCST"
        Me.chkSHWCST.Size = New System.Drawing.Size(275, 17)
        Me.chkSHWCST.TabIndex = 106
        Me.chkSHWCST.Text = "Show Cost Price On Header Click"
        '
        'chkOther
        '
        Me.chkOther.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOther.Location = New System.Drawing.Point(121, 265)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(274, 17)
        Me.chkOther.TabIndex = 103
        Me.chkOther.Text = "Remove Other from alternative supplier"
        '
        'chkNotes
        '
        Me.chkNotes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNotes.Location = New System.Drawing.Point(121, 248)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.Size = New System.Drawing.Size(274, 17)
        Me.chkNotes.TabIndex = 101
        Me.chkNotes.Text = "Make notes available when entered"
        '
        'chkRes1024
        '
        Me.chkRes1024.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRes1024.Location = New System.Drawing.Point(121, 210)
        Me.chkRes1024.Name = "chkRes1024"
        Me.chkRes1024.Size = New System.Drawing.Size(274, 17)
        Me.chkRes1024.TabIndex = 100
        Me.chkRes1024.Text = "Run Dalnoren Plus in 1024x768 resolution"
        '
        'chkCompCol
        '
        Me.chkCompCol.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompCol.Location = New System.Drawing.Point(121, 229)
        Me.chkCompCol.Name = "chkCompCol"
        Me.chkCompCol.Size = New System.Drawing.Size(274, 17)
        Me.chkCompCol.TabIndex = 68
        Me.chkCompCol.Text = "Use Company free stock column (Comp)"
        '
        'chkQuit
        '
        Me.chkQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkQuit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkQuit.Location = New System.Drawing.Point(510, 83)
        Me.chkQuit.Name = "chkQuit"
        Me.chkQuit.Size = New System.Drawing.Size(33, 17)
        Me.chkQuit.TabIndex = 54
        Me.chkQuit.Text = "Prompt when quitting Dalnoren Plus"
        Me.chkQuit.Visible = False
        '
        'chkRes
        '
        Me.chkRes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRes.Location = New System.Drawing.Point(121, 192)
        Me.chkRes.Name = "chkRes"
        Me.chkRes.Size = New System.Drawing.Size(274, 17)
        Me.chkRes.TabIndex = 53
        Me.chkRes.Text = "Run Dalnoren Plus in 800x600 resolution"
        '
        'chkMsgScroll
        '
        Me.chkMsgScroll.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMsgScroll.Location = New System.Drawing.Point(121, 174)
        Me.chkMsgScroll.Name = "chkMsgScroll"
        Me.chkMsgScroll.Size = New System.Drawing.Size(274, 17)
        Me.chkMsgScroll.TabIndex = 52
        Me.chkMsgScroll.Text = "Scroll counter messages"
        '
        'chkMSG
        '
        Me.chkMSG.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMSG.Location = New System.Drawing.Point(121, 156)
        Me.chkMSG.Name = "chkMSG"
        Me.chkMSG.Size = New System.Drawing.Size(274, 17)
        Me.chkMSG.TabIndex = 51
        Me.chkMSG.Text = "Turn counter messages off"
        '
        'chkQJI
        '
        Me.chkQJI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkQJI.Location = New System.Drawing.Point(122, 138)
        Me.chkQJI.Name = "chkQJI"
        Me.chkQJI.Size = New System.Drawing.Size(273, 17)
        Me.chkQJI.TabIndex = 50
        Me.chkQJI.Text = "Pass vehicle details to QJI"
        Me.chkQJI.Visible = False
        '
        'chkShAll
        '
        Me.chkShAll.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShAll.Location = New System.Drawing.Point(122, 120)
        Me.chkShAll.Name = "chkShAll"
        Me.chkShAll.Size = New System.Drawing.Size(273, 17)
        Me.chkShAll.TabIndex = 31
        Me.chkShAll.Text = "Show all data lines"
        '
        'chkUpd
        '
        Me.chkUpd.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUpd.Location = New System.Drawing.Point(122, 102)
        Me.chkUpd.Name = "chkUpd"
        Me.chkUpd.Size = New System.Drawing.Size(273, 17)
        Me.chkUpd.TabIndex = 30
        Me.chkUpd.Text = "Download latest version automatically"
        '
        'cmbDEN
        '
        Me.cmbDEN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDEN.Items.AddRange(New Object() {"Both", "Part No", "Stock No"})
        Me.cmbDEN.Location = New System.Drawing.Point(381, 54)
        Me.cmbDEN.Name = "cmbDEN"
        Me.cmbDEN.Size = New System.Drawing.Size(76, 21)
        Me.cmbDEN.TabIndex = 18
        '
        'txtlVrm
        '
        Me.txtlVrm.Location = New System.Drawing.Point(381, 77)
        Me.txtlVrm.Name = "txtlVrm"
        Me.txtlVrm.Size = New System.Drawing.Size(75, 22)
        Me.txtlVrm.TabIndex = 19
        '
        'cmbNGK
        '
        Me.cmbNGK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNGK.Items.AddRange(New Object() {"Both", "Part No", "Stock No"})
        Me.cmbNGK.Location = New System.Drawing.Point(381, 27)
        Me.cmbNGK.Name = "cmbNGK"
        Me.cmbNGK.Size = New System.Drawing.Size(76, 21)
        Me.cmbNGK.TabIndex = 16
        '
        'cmbCHP
        '
        Me.cmbCHP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCHP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCHP.Items.AddRange(New Object() {"Both", "Part No", "Stock No"})
        Me.cmbCHP.Location = New System.Drawing.Point(472, 27)
        Me.cmbCHP.Name = "cmbCHP"
        Me.cmbCHP.Size = New System.Drawing.Size(76, 21)
        Me.cmbCHP.TabIndex = 17
        Me.cmbCHP.Visible = False
        '
        'chkPrnNote
        '
        Me.chkPrnNote.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPrnNote.Location = New System.Drawing.Point(122, 11)
        Me.chkPrnNote.Name = "chkPrnNote"
        Me.chkPrnNote.Size = New System.Drawing.Size(273, 17)
        Me.chkPrnNote.TabIndex = 15
        Me.chkPrnNote.Text = "Prompt to print catalogue note on Invoice"
        '
        'chkImg
        '
        Me.chkImg.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkImg.Location = New System.Drawing.Point(121, 282)
        Me.chkImg.Name = "chkImg"
        Me.chkImg.Size = New System.Drawing.Size(274, 17)
        Me.chkImg.TabIndex = 104
        Me.chkImg.Text = "Allow Image properties"
        '
        'chkFPS
        '
        Me.chkFPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFPS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFPS.Location = New System.Drawing.Point(442, 293)
        Me.chkFPS.Name = "chkFPS"
        Me.chkFPS.Size = New System.Drawing.Size(247, 17)
        Me.chkFPS.TabIndex = 105
        Me.chkFPS.Text = "Highlight FPS Stocked Parts"
        Me.chkFPS.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(122, 319)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(187, 13)
        Me.Label29.TabIndex = 107
        Me.Label29.Text = "Corteco Part number type selection"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(124, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(180, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Denso Part number type selection"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(124, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Number of VRM ""Lookups"" to show in list"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(450, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Champion Part number type selection"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(124, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(169, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "NGK Part number type selection"
        '
        'fraWeb
        '
        Me.fraWeb.Controls.Add(Me.cmdWebRem)
        Me.fraWeb.Controls.Add(Me.cmdInsWeb)
        Me.fraWeb.Controls.Add(Me.lstWeb)
        Me.fraWeb.Controls.Add(Me.txtWebAdd)
        Me.fraWeb.Controls.Add(Me.cmbSupp)
        Me.fraWeb.Controls.Add(Me.Label19)
        Me.fraWeb.Controls.Add(Me.Label18)
        Me.fraWeb.Controls.Add(Me.Label17)
        Me.fraWeb.Controls.Add(Me.Image3)
        Me.fraWeb.Location = New System.Drawing.Point(654, 116)
        Me.fraWeb.Name = "fraWeb"
        Me.fraWeb.Size = New System.Drawing.Size(571, 580)
        Me.fraWeb.TabIndex = 58
        Me.fraWeb.Visible = False
        '
        'cmdWebRem
        '
        Me.cmdWebRem.Location = New System.Drawing.Point(500, 70)
        Me.cmdWebRem.Name = "cmdWebRem"
        Me.cmdWebRem.Size = New System.Drawing.Size(63, 54)
        Me.cmdWebRem.TabIndex = 67
        Me.cmdWebRem.TabStop = False
        Me.cmdWebRem.Text = "Remove"
        Me.cmdWebRem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdInsWeb
        '
        Me.cmdInsWeb.Location = New System.Drawing.Point(438, 70)
        Me.cmdInsWeb.Name = "cmdInsWeb"
        Me.cmdInsWeb.Size = New System.Drawing.Size(63, 54)
        Me.cmdInsWeb.TabIndex = 66
        Me.cmdInsWeb.TabStop = False
        Me.cmdInsWeb.Text = "Insert"
        Me.cmdInsWeb.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lstWeb
        '
        Me.lstWeb.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstWeb.ItemHeight = 14
        Me.lstWeb.Location = New System.Drawing.Point(7, 134)
        Me.lstWeb.Name = "lstWeb"
        Me.lstWeb.Size = New System.Drawing.Size(556, 396)
        Me.lstWeb.Sorted = True
        Me.lstWeb.TabIndex = 64
        '
        'txtWebAdd
        '
        Me.txtWebAdd.Location = New System.Drawing.Point(107, 104)
        Me.txtWebAdd.Name = "txtWebAdd"
        Me.txtWebAdd.Size = New System.Drawing.Size(322, 22)
        Me.txtWebAdd.TabIndex = 59
        '
        'cmbSupp
        '
        Me.cmbSupp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSupp.Location = New System.Drawing.Point(107, 70)
        Me.cmbSupp.Name = "cmbSupp"
        Me.cmbSupp.Size = New System.Drawing.Size(322, 21)
        Me.cmbSupp.TabIndex = 58
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(224, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(209, 41)
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "Select a supplier from the list and enter their website address to access from th" & _
    "e Catalogue"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 108)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 13)
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "Web site Address"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 77)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 13)
        Me.Label17.TabIndex = 60
        Me.Label17.Text = "Supplier Name"
        '
        'Image3
        '
        Me.Image3.Image = My.Resources.Resources.imgInfo
        Me.Image3.Location = New System.Drawing.Point(138, 14)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(32, 32)
        Me.Image3.TabIndex = 152
        Me.Image3.TabStop = False
        '
        'fraTrace
        '
        Me.fraTrace.Controls.Add(Me.txtURL)
        Me.fraTrace.Controls.Add(Me.List3)
        Me.fraTrace.Controls.Add(Me.Check2)
        Me.fraTrace.Controls.Add(Me.Check1)
        Me.fraTrace.Controls.Add(Me.chkTraceImages)
        Me.fraTrace.Controls.Add(Me.txtInterval)
        Me.fraTrace.Controls.Add(Me.chkShowScreen)
        Me.fraTrace.Controls.Add(Me.cmdTrace)
        Me.fraTrace.Controls.Add(Me.Label30)
        Me.fraTrace.Controls.Add(Me.WebBrowser1)
        Me.fraTrace.Location = New System.Drawing.Point(-181, 780)
        Me.fraTrace.Name = "fraTrace"
        Me.fraTrace.Size = New System.Drawing.Size(571, 601)
        Me.fraTrace.TabIndex = 121
        Me.fraTrace.TabStop = False
        Me.fraTrace.Text = "Trace Logging"
        Me.fraTrace.Visible = False
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(52, 348)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(552, 22)
        Me.txtURL.TabIndex = 141
        Me.txtURL.Text = "https://www.parts-catalogue.example/ACWeb/images/A08/PAD1051.jpg"
        '
        'List3
        '
        Me.List3.Location = New System.Drawing.Point(284, 381)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(320, 160)
        Me.List3.TabIndex = 140
        '
        'Check2
        '
        Me.Check2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check2.Location = New System.Drawing.Point(56, 170)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(174, 17)
        Me.Check2.TabIndex = 127
        Me.Check2.Text = "Remove Images displaying"
        '
        'Check1
        '
        Me.Check1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check1.Location = New System.Drawing.Point(56, 137)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(174, 17)
        Me.Check1.TabIndex = 126
        Me.Check1.Text = "Use Sleep (instead of Timer)"
        '
        'chkTraceImages
        '
        Me.chkTraceImages.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTraceImages.Location = New System.Drawing.Point(58, 31)
        Me.chkTraceImages.Name = "chkTraceImages"
        Me.chkTraceImages.Size = New System.Drawing.Size(141, 17)
        Me.chkTraceImages.TabIndex = 125
        Me.chkTraceImages.Text = "Hide Part Images"
        '
        'txtInterval
        '
        Me.txtInterval.Location = New System.Drawing.Point(185, 97)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(86, 22)
        Me.txtInterval.TabIndex = 123
        Me.txtInterval.Text = "1"
        '
        'chkShowScreen
        '
        Me.chkShowScreen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowScreen.Location = New System.Drawing.Point(57, 62)
        Me.chkShowScreen.Name = "chkShowScreen"
        Me.chkShowScreen.Size = New System.Drawing.Size(142, 17)
        Me.chkShowScreen.TabIndex = 122
        Me.chkShowScreen.Text = "Hide Screen"
        '
        'cmdTrace
        '
        Me.cmdTrace.Location = New System.Drawing.Point(224, 203)
        Me.cmdTrace.Name = "cmdTrace"
        Me.cmdTrace.Size = New System.Drawing.Size(187, 32)
        Me.cmdTrace.TabIndex = 121
        Me.cmdTrace.Text = "Run Trace"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(58, 101)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(121, 13)
        Me.Label30.TabIndex = 124
        Me.Label30.Text = "Timer Interval Seconds"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(54, 382)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(229, 158)
        Me.WebBrowser1.TabIndex = 96
        '
        'fraVeh
        '
        Me.fraVeh.Controls.Add(Me.lstV)
        Me.fraVeh.Controls.Add(Me.Label16)
        Me.fraVeh.Controls.Add(Me.Label15)
        Me.fraVeh.Controls.Add(Me.Image2)
        Me.fraVeh.Location = New System.Drawing.Point(677, 130)
        Me.fraVeh.Name = "fraVeh"
        Me.fraVeh.Size = New System.Drawing.Size(571, 602)
        Me.fraVeh.TabIndex = 47
        Me.fraVeh.Visible = False
        '
        'lstV
        '
        Me.lstV.CheckOnClick = True
        Me.lstV.Location = New System.Drawing.Point(298, 13)
        Me.lstV.Name = "lstV"
        Me.lstV.Size = New System.Drawing.Size(266, 531)
        Me.lstV.Sorted = True
        Me.lstV.TabIndex = 47
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(28, 193)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(0, 13)
        Me.Label16.TabIndex = 49
        Me.Label16.Visible = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(82, 145)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(208, 31)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "All selected manufacturers will be available for selection"
        '
        'Image2
        '
        Me.Image2.Image = My.Resources.Resources.imgInfo
        Me.Image2.Location = New System.Drawing.Point(14, 138)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(32, 32)
        Me.Image2.TabIndex = 152
        Me.Image2.TabStop = False
        '
        'chkExplorer
        '
        Me.chkExplorer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkExplorer.Location = New System.Drawing.Point(202, 575)
        Me.chkExplorer.Name = "chkExplorer"
        Me.chkExplorer.Size = New System.Drawing.Size(180, 17)
        Me.chkExplorer.TabIndex = 102
        Me.chkExplorer.Text = "Show sites in same window"
        '
        'List2
        '
        Me.List2.Location = New System.Drawing.Point(401, 282)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(32, 17)
        Me.List2.TabIndex = 13
        Me.List2.Visible = False
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(401, 265)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(32, 17)
        Me.List1.TabIndex = 12
        Me.List1.Visible = False
        '
        'cmdSetup
        '
        Me.cmdSetup.Location = New System.Drawing.Point(192, 275)
        Me.cmdSetup.Name = "cmdSetup"
        Me.cmdSetup.Size = New System.Drawing.Size(182, 25)
        Me.cmdSetup.TabIndex = 5
        Me.cmdSetup.TabStop = False
        Me.cmdSetup.Text = "Generate Dalnoren Plus Settings"
        '
        'txtUname
        '
        Me.txtUname.Location = New System.Drawing.Point(223, 136)
        Me.txtUname.Name = "txtUname"
        Me.txtUname.Size = New System.Drawing.Size(211, 22)
        Me.txtUname.TabIndex = 0
        '
        'txtPword
        '
        Me.txtPword.Location = New System.Drawing.Point(223, 160)
        Me.txtPword.Name = "txtPword"
        Me.txtPword.Size = New System.Drawing.Size(211, 22)
        Me.txtPword.TabIndex = 1
        '
        'txtVrmuname
        '
        Me.txtVrmuname.Location = New System.Drawing.Point(223, 183)
        Me.txtVrmuname.Name = "txtVrmuname"
        Me.txtVrmuname.Size = New System.Drawing.Size(211, 22)
        Me.txtVrmuname.TabIndex = 2
        Me.txtVrmuname.Visible = False
        '
        'txtVrmPword
        '
        Me.txtVrmPword.Location = New System.Drawing.Point(223, 208)
        Me.txtVrmPword.Name = "txtVrmPword"
        Me.txtVrmPword.Size = New System.Drawing.Size(211, 22)
        Me.txtVrmPword.TabIndex = 3
        Me.txtVrmPword.Visible = False
        '
        'txtVrmPath
        '
        Me.txtVrmPath.Location = New System.Drawing.Point(223, 231)
        Me.txtVrmPath.Name = "txtVrmPath"
        Me.txtVrmPath.Size = New System.Drawing.Size(211, 22)
        Me.txtVrmPath.TabIndex = 4
        Me.txtVrmPath.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(208, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(214, 27)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Please enter the following settings to start using Dalnoren Plus."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(135, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "User name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(135, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(135, 187)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Vrm user name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(134, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Vrm password"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(133, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Vrm path"
        Me.Label5.Visible = False
        '
        'Image1
        '
        Me.Image1.Image = My.Resources.Resources.imgInfo
        Me.Image1.Location = New System.Drawing.Point(66, 40)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 152
        Me.Image1.TabStop = False
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'cmdQuit
        '
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(44, 55)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdQuit.Visible = False
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 57)
        '
        'cmdHelp
        '
        Me.cmdHelp.AutoSize = False
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(48, 56)
        Me.cmdHelp.Text = "Help/1"
        Me.cmdHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdHelp.Visible = False
        '
        'tsscmdHelp
        '
        Me.tsscmdHelp.Name = "tsscmdHelp"
        Me.tsscmdHelp.Size = New System.Drawing.Size(6, 57)
        '
        'cmdUpdate
        '
        Me.cmdUpdate.AutoSize = False
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(54, 56)
        Me.cmdUpdate.Text = "Update/2"
        Me.cmdUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdUpdate.Visible = False
        '
        'tsscmdUpdate
        '
        Me.tsscmdUpdate.Name = "tsscmdUpdate"
        Me.tsscmdUpdate.Size = New System.Drawing.Size(6, 57)
        '
        'cmdPword
        '
        Me.cmdPword.AutoSize = False
        Me.cmdPword.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPword.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPword.Name = "cmdPword"
        Me.cmdPword.Size = New System.Drawing.Size(93, 56)
        Me.cmdPword.Text = "Set Password/3"
        Me.cmdPword.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPword.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPword.Visible = False
        '
        'tsscmdPword
        '
        Me.tsscmdPword.Name = "tsscmdPword"
        Me.tsscmdPword.Size = New System.Drawing.Size(6, 57)
        '
        'cmdCtrMsg
        '
        Me.cmdCtrMsg.AutoSize = False
        Me.cmdCtrMsg.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCtrMsg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCtrMsg.Name = "cmdCtrMsg"
        Me.cmdCtrMsg.Size = New System.Drawing.Size(116, 56)
        Me.cmdCtrMsg.Text = "Counter Messages/4"
        Me.cmdCtrMsg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCtrMsg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCtrMsg.Visible = False
        '
        'tsscmdCtrMsg
        '
        Me.tsscmdCtrMsg.Name = "tsscmdCtrMsg"
        Me.tsscmdCtrMsg.Size = New System.Drawing.Size(6, 57)
        '
        'cmdVeh
        '
        Me.cmdVeh.AutoSize = False
        Me.cmdVeh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdVeh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdVeh.Name = "cmdVeh"
        Me.cmdVeh.Size = New System.Drawing.Size(90, 56)
        Me.cmdVeh.Text = "Vehicle Setup/5"
        Me.cmdVeh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdVeh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdVeh.Visible = False
        '
        'tsscmdVeh
        '
        Me.tsscmdVeh.Name = "tsscmdVeh"
        Me.tsscmdVeh.Size = New System.Drawing.Size(6, 57)
        '
        'cmdSuppWeb
        '
        Me.cmdSuppWeb.AutoSize = False
        Me.cmdSuppWeb.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSuppWeb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSuppWeb.Name = "cmdSuppWeb"
        Me.cmdSuppWeb.Size = New System.Drawing.Size(110, 56)
        Me.cmdSuppWeb.Text = "Supplier Website/6"
        Me.cmdSuppWeb.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSuppWeb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSuppWeb.Visible = False
        '
        'tsscmdSuppWeb
        '
        Me.tsscmdSuppWeb.Name = "tsscmdSuppWeb"
        Me.tsscmdSuppWeb.Size = New System.Drawing.Size(6, 57)
        '
        'cmdSI
        '
        Me.cmdSI.AutoSize = False
        Me.cmdSI.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSI.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSI.Name = "cmdSI"
        Me.cmdSI.Size = New System.Drawing.Size(54, 56)
        Me.cmdSI.Text = "S.Info/7"
        Me.cmdSI.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSI.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSI.Visible = False
        '
        'tsscmdSI
        '
        Me.tsscmdSI.Name = "tsscmdSI"
        Me.tsscmdSI.Size = New System.Drawing.Size(6, 57)
        '
        'cmdCancel
        '
        Me.cmdCancel.AutoSize = False
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(98, 56)
        Me.cmdCancel.Text = "Clear All Pricing/2"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCancel.Visible = False
        '
        'tsscmdCancel
        '
        Me.tsscmdCancel.Name = "tsscmdCancel"
        Me.tsscmdCancel.Size = New System.Drawing.Size(6, 57)
        '
        'cmdTestNet
        '
        Me.cmdTestNet.AutoSize = False
        Me.cmdTestNet.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdTestNet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdTestNet.Name = "cmdTestNet"
        Me.cmdTestNet.Size = New System.Drawing.Size(77, 56)
        Me.cmdTestNet.Text = "Test Website"
        Me.cmdTestNet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdTestNet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdTestNet.Visible = False
        '
        'tsscmdTestNet
        '
        Me.tsscmdTestNet.Name = "tsscmdTestNet"
        Me.tsscmdTestNet.Size = New System.Drawing.Size(6, 57)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdHelp, Me.tsscmdHelp, Me.cmdUpdate, Me.tsscmdUpdate, Me.cmdPword, Me.tsscmdPword, Me.cmdCtrMsg, Me.tsscmdCtrMsg, Me.cmdVeh, Me.tsscmdVeh, Me.cmdSuppWeb, Me.tsscmdSuppWeb, Me.cmdSI, Me.tsscmdSI, Me.cmdCancel, Me.tsscmdCancel, Me.cmdTestNet, Me.tsscmdTestNet})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 554)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(674, 57)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 611)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.fraLoadPrices)
        Me.Controls.Add(Me.fraWeb)
        Me.Controls.Add(Me.fraTrace)
        Me.Controls.Add(Me.fraVeh)
        Me.Controls.Add(Me.fraCtrMsg)
        Me.Controls.Add(Me.fraParams)
        Me.Controls.Add(Me.fraBlank)
        Me.Controls.Add(Me.fraFPS)
        Me.Controls.Add(Me.fraECP)
        Me.Controls.Add(Me.fraSuppField)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.cmdSetup)
        Me.Controls.Add(Me.txtUname)
        Me.Controls.Add(Me.txtPword)
        Me.Controls.Add(Me.txtVrmuname)
        Me.Controls.Add(Me.txtVrmPword)
        Me.Controls.Add(Me.txtVrmPath)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.chkExplorer)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSetup"
        Me.ShowIcon = False
        Me.Text = "Setup"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.fraBlank.ResumeLayout(False)
        Me.fraBlank.PerformLayout()
        Me.fraCtrMsg.ResumeLayout(False)
        Me.fraCtrMsg.PerformLayout()
        Me.fraECP.ResumeLayout(False)
        Me.fraECP.PerformLayout()
        Me.fraFPS.ResumeLayout(False)
        Me.fraFPS.PerformLayout()
        Me.fraLoadPrices.ResumeLayout(False)
        Me.fraLoadPrices.PerformLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraParams.ResumeLayout(False)
        Me.fraParams.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSuppField.ResumeLayout(False)
        Me.fraSuppField.PerformLayout()
        Me.fraWeb.ResumeLayout(False)
        Me.fraWeb.PerformLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTrace.ResumeLayout(False)
        Me.fraTrace.PerformLayout()
        Me.fraVeh.ResumeLayout(False)
        Me.fraVeh.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
