Namespace Dalnoren
Partial Class frmWhatsNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWhatsNew))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator
        Me.cmdUserg = New System.Windows.Forms.ToolStripButton
        Me.tsscmdUserg = New System.Windows.Forms.ToolStripSeparator
        Me.CmdEmail = New System.Windows.Forms.ToolStripButton
        Me.tsscmdPrint = New System.Windows.Forms.ToolStripSeparator
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.tssCmdEmail = New System.Windows.Forms.ToolStripSeparator
        Me.cmdPrev = New System.Windows.Forms.ToolStripButton
        Me.tsscmdPrev = New System.Windows.Forms.ToolStripSeparator
        Me.cmdNext = New System.Windows.Forms.ToolStripButton
        Me.tsscmdNext = New System.Windows.Forms.ToolStripSeparator
        Me.cmdAPPrint = New System.Windows.Forms.ToolStripButton
        Me.tssCmdAPPrint = New System.Windows.Forms.ToolStripSeparator
        Me.cmdSend = New System.Windows.Forms.ToolStripButton
        Me.tsscmdSend = New System.Windows.Forms.ToolStripSeparator
        Me.cmdBackup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdRunBackup = New System.Windows.Forms.Button
        Me.chkVelvoto = New System.Windows.Forms.CheckBox
        Me.lstEmails = New System.Windows.Forms.CheckedListBox
        Me.lstQuickBranch = New System.Windows.Forms.CheckedListBox
        Me.lblDisc = New System.Windows.Forms.TextBox
        Me.frmSMS = New System.Windows.Forms.GroupBox
        Me.imgLogo = New System.Windows.Forms.PictureBox
        Me.txtMsg = New System.Windows.Forms.TextBox
        Me.txtMob = New System.Windows.Forms.TextBox
        Me.lblSub = New System.Windows.Forms.Label
        Me.lblSMSText = New System.Windows.Forms.Label
        Me.lblSMSMobileNo = New System.Windows.Forms.Label
        Me.lstSupp = New System.Windows.Forms.ListBox
        Me.cmdClearECPLog = New System.Windows.Forms.Button
        Me.cmdClearLV = New System.Windows.Forms.Button
        Me.fraServerTesting = New System.Windows.Forms.GroupBox
        Me.lstMan = New System.Windows.Forms.ListBox
        Me.lstTime = New System.Windows.Forms.ListBox
        Me.txtUrl = New System.Windows.Forms.TextBox
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.cmdTest = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.cmdWriteLog = New System.Windows.Forms.Button
        Me.lblServer2 = New System.Windows.Forms.Label
        Me.lblScanning = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.lstNew = New System.Windows.Forms.ListBox
        Me.lblpdfDoc = New System.Windows.Forms.Label
        Me.lblVrmPath17 = New System.Windows.Forms.Label
        Me.lblVrmPath16 = New System.Windows.Forms.Label
        Me.lblVrmPath15 = New System.Windows.Forms.Label
        Me.lblVrmPath14 = New System.Windows.Forms.Label
        Me.lblVrmPath13 = New System.Windows.Forms.Label
        Me.lblVrmPath12 = New System.Windows.Forms.Label
        Me.lblOnesSelect = New System.Windows.Forms.Label
        Me.lblOnes1 = New System.Windows.Forms.Label
        Me.lblOnes = New System.Windows.Forms.Label
        Me.lblVrmPath11 = New System.Windows.Forms.Label
        Me.lblVrmPath10 = New System.Windows.Forms.Label
        Me.lblVrmPath9 = New System.Windows.Forms.Label
        Me.lblVrmPath8 = New System.Windows.Forms.Label
        Me.lblCatType = New System.Windows.Forms.Label
        Me.lblVrmPath7 = New System.Windows.Forms.Label
        Me.lblVrmPath6 = New System.Windows.Forms.Label
        Me.lblServer4 = New System.Windows.Forms.Label
        Me.lblServer3 = New System.Windows.Forms.Label
        Me.lblVrmPath5 = New System.Windows.Forms.Label
        Me.lblVrmPath4 = New System.Windows.Forms.Label
        Me.lblVrmPath3 = New System.Windows.Forms.Label
        Me.lblVrmPath2 = New System.Windows.Forms.Label
        Me.lblVrmPath1 = New System.Windows.Forms.Label
        Me.lblVrm1 = New System.Windows.Forms.Label
        Me.lblServer1 = New System.Windows.Forms.Label
        Me.lblCustAc1 = New System.Windows.Forms.Label
        Me.lblVrmPath0 = New System.Windows.Forms.Label
        Me.lblServer0 = New System.Windows.Forms.Label
        Me.lblCustAc0 = New System.Windows.Forms.Label
        Me.lblVrm0 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.WnewBr = New System.Windows.Forms.WebBrowser
        Me.lblLegendGreen = New System.Windows.Forms.Label
        Me.lblLegendGreen1 = New System.Windows.Forms.Label
        Me.lblLegendGreen2 = New System.Windows.Forms.Label
        Me.lblLegendCyan = New System.Windows.Forms.Label
        Me.lblLegendCyan1 = New System.Windows.Forms.Label
        Me.lblLegendCyan2 = New System.Windows.Forms.Label
        Me.lblLegendBold = New System.Windows.Forms.Label
        Me.lblLegendBold1 = New System.Windows.Forms.Label
        Me.lblLegendBold2 = New System.Windows.Forms.Label
        Me.lblLegendYellow = New System.Windows.Forms.Label
        Me.lblLegendYellow1 = New System.Windows.Forms.Label
        Me.lblLegendYellow2 = New System.Windows.Forms.Label
        Me.lblLegendRed = New System.Windows.Forms.Label
        Me.lblLegendRed1 = New System.Windows.Forms.Label
        Me.lblLegendRed2 = New System.Windows.Forms.Label
        Me.lblLegendPaleGreen = New System.Windows.Forms.Label
        Me.lblLegendPaleGreen1 = New System.Windows.Forms.Label
        Me.lblLegendPaleGreen2 = New System.Windows.Forms.Label
        Me.lblLegendSearch = New System.Windows.Forms.Label
        Me.lblLegendSearch1 = New System.Windows.Forms.Label
        Me.cmdSprod = New System.Windows.Forms.Button
        Me.pnlLegend = New System.Windows.Forms.Panel
        Me.pnlSplash = New System.Windows.Forms.Panel
        Me.lblVrm3 = New System.Windows.Forms.Label
        Me.lblVrm2 = New System.Windows.Forms.Label
        Me.lblCustAc4 = New System.Windows.Forms.Label
        Me.lblCustAc2 = New System.Windows.Forms.Label
        Me.lblCustAc3 = New System.Windows.Forms.Label
        Me.PicDisc = New System.Windows.Forms.PictureBox
        Me.imgUpart = New System.Windows.Forms.PictureBox
        Me.imgEcp = New System.Windows.Forms.PictureBox
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.imgAutocat = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.frmSMS.SuspendLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraServerTesting.SuspendLayout()
        Me.pnlLegend.SuspendLayout()
        Me.pnlSplash.SuspendLayout()
        CType(Me.PicDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUpart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAutocat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdUserg, Me.tsscmdUserg, Me.CmdEmail, Me.tsscmdPrint, Me.cmdPrint, Me.tssCmdEmail, Me.cmdPrev, Me.tsscmdPrev, Me.cmdNext, Me.tsscmdNext, Me.cmdAPPrint, Me.tssCmdAPPrint, Me.cmdSend, Me.tsscmdSend, Me.cmdBackup, Me.ToolStripSeparator1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 443)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(492, 55)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 55)
        '
        'cmdQuit
        '
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(47, 54)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 55)
        '
        'cmdUserg
        '
        Me.cmdUserg.AutoSize = False
        Me.cmdUserg.Image = CType(resources.GetObject("cmdUserg.Image"), System.Drawing.Image)
        Me.cmdUserg.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUserg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUserg.Name = "cmdUserg"
        Me.cmdUserg.Size = New System.Drawing.Size(62, 54)
        Me.cmdUserg.Text = "UserGuide"
        Me.cmdUserg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUserg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdUserg
        '
        Me.tsscmdUserg.Name = "tsscmdUserg"
        Me.tsscmdUserg.Size = New System.Drawing.Size(6, 55)
        '
        'CmdEmail
        '
        Me.CmdEmail.AutoSize = False
        Me.CmdEmail.Image = CType(resources.GetObject("CmdEmail.Image"), System.Drawing.Image)
        Me.CmdEmail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdEmail.Name = "CmdEmail"
        Me.CmdEmail.Size = New System.Drawing.Size(47, 54)
        Me.CmdEmail.Text = "Email/2"
        Me.CmdEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdEmail.Visible = False
        '
        'tsscmdPrint
        '
        Me.tsscmdPrint.Name = "tsscmdPrint"
        Me.tsscmdPrint.Size = New System.Drawing.Size(6, 55)
        '
        'cmdPrint
        '
        Me.cmdPrint.AutoSize = False
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(47, 54)
        Me.cmdPrint.Text = "&Print/3"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssCmdEmail
        '
        Me.tssCmdEmail.Name = "tssCmdEmail"
        Me.tssCmdEmail.Size = New System.Drawing.Size(6, 55)
        '
        'cmdPrev
        '
        Me.cmdPrev.AutoSize = False
        Me.cmdPrev.Image = CType(resources.GetObject("cmdPrev.Image"), System.Drawing.Image)
        Me.cmdPrev.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(54, 54)
        Me.cmdPrev.Text = "Prev/3"
        Me.cmdPrev.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrev.Visible = False
        '
        'tsscmdPrev
        '
        Me.tsscmdPrev.Name = "tsscmdPrev"
        Me.tsscmdPrev.Size = New System.Drawing.Size(6, 55)
        Me.tsscmdPrev.Visible = False
        '
        'cmdNext
        '
        Me.cmdNext.AutoSize = False
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(54, 54)
        Me.cmdNext.Text = "Next/4"
        Me.cmdNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNext.Visible = False
        '
        'tsscmdNext
        '
        Me.tsscmdNext.Name = "tsscmdNext"
        Me.tsscmdNext.Size = New System.Drawing.Size(6, 55)
        Me.tsscmdNext.Visible = False
        '
        'cmdAPPrint
        '
        Me.cmdAPPrint.AutoSize = False
        Me.cmdAPPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAPPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAPPrint.Name = "cmdAPPrint"
        Me.cmdAPPrint.Size = New System.Drawing.Size(48, 54)
        Me.cmdAPPrint.Text = "&Print"
        Me.cmdAPPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAPPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAPPrint.Visible = False
        '
        'tssCmdAPPrint
        '
        Me.tssCmdAPPrint.Name = "tssCmdAPPrint"
        Me.tssCmdAPPrint.Size = New System.Drawing.Size(6, 55)
        '
        'cmdSend
        '
        Me.cmdSend.AutoSize = False
        Me.cmdSend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(54, 54)
        Me.cmdSend.Text = "Send"
        Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSend.Visible = False
        '
        'tsscmdSend
        '
        Me.tsscmdSend.Name = "tsscmdSend"
        Me.tsscmdSend.Size = New System.Drawing.Size(6, 55)
        '
        'cmdBackup
        '
        Me.cmdBackup.Image = CType(resources.GetObject("cmdBackup.Image"), System.Drawing.Image)
        Me.cmdBackup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdBackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdBackup.Name = "cmdBackup"
        Me.cmdBackup.Size = New System.Drawing.Size(103, 52)
        Me.cmdBackup.Text = "Switch To Backup"
        Me.cmdBackup.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBackup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        Me.ToolStripSeparator1.Visible = False
        '
        'cmdRunBackup
        '
        Me.cmdRunBackup.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.cmdRunBackup.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdRunBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRunBackup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRunBackup.Location = New System.Drawing.Point(73, 821)
        Me.cmdRunBackup.Name = "cmdRunBackup"
        Me.cmdRunBackup.Size = New System.Drawing.Size(506, 40)
        Me.cmdRunBackup.TabIndex = 98
        Me.cmdRunBackup.TabStop = False
        Me.cmdRunBackup.Text = "If you are experiencing connection problems click here to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "connect to the Backup Serve" & _
            "r"
        Me.cmdRunBackup.UseVisualStyleBackColor = False
        '
        'chkVelvoto
        '
        Me.chkVelvoto.Location = New System.Drawing.Point(348, 531)
        Me.chkVelvoto.Name = "chkVelvoto"
        Me.chkVelvoto.Size = New System.Drawing.Size(138, 17)
        Me.chkVelvoto.TabIndex = 97
        Me.chkVelvoto.Text = "Velvoto Obvinix Branch"
        Me.chkVelvoto.Visible = False
        '
        'lstEmails
        '
        Me.lstEmails.CheckOnClick = True
        Me.lstEmails.Location = New System.Drawing.Point(260, 531)
        Me.lstEmails.Name = "lstEmails"
        Me.lstEmails.Size = New System.Drawing.Size(58, 4)
        Me.lstEmails.TabIndex = 96
        Me.lstEmails.Visible = False
        '
        'lstQuickBranch
        '
        Me.lstQuickBranch.CheckOnClick = True
        Me.lstQuickBranch.Location = New System.Drawing.Point(257, 510)
        Me.lstQuickBranch.Name = "lstQuickBranch"
        Me.lstQuickBranch.Size = New System.Drawing.Size(58, 4)
        Me.lstQuickBranch.TabIndex = 95
        Me.lstQuickBranch.Visible = False
        '
        'lblDisc
        '
        Me.lblDisc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDisc.Location = New System.Drawing.Point(318, 458)
        Me.lblDisc.Multiline = True
        Me.lblDisc.Name = "lblDisc"
        Me.lblDisc.Size = New System.Drawing.Size(59, 20)
        Me.lblDisc.TabIndex = 66
        Me.lblDisc.TabStop = False
        Me.lblDisc.Text = "Text3"
        Me.lblDisc.Visible = False
        '
        'frmSMS
        '
        Me.frmSMS.Controls.Add(Me.imgLogo)
        Me.frmSMS.Controls.Add(Me.txtMsg)
        Me.frmSMS.Controls.Add(Me.txtMob)
        Me.frmSMS.Controls.Add(Me.lblSub)
        Me.frmSMS.Controls.Add(Me.lblSMSText)
        Me.frmSMS.Controls.Add(Me.lblSMSMobileNo)
        Me.frmSMS.Location = New System.Drawing.Point(29, 947)
        Me.frmSMS.Name = "frmSMS"
        Me.frmSMS.Size = New System.Drawing.Size(499, 305)
        Me.frmSMS.TabIndex = 50
        Me.frmSMS.TabStop = False
        Me.frmSMS.Visible = False
        '
        'imgLogo
        '
        Me.imgLogo.Image = CType(resources.GetObject("imgLogo.Image"), System.Drawing.Image)
        Me.imgLogo.InitialImage = Nothing
        Me.imgLogo.Location = New System.Drawing.Point(66, 17)
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Size = New System.Drawing.Size(32, 32)
        Me.imgLogo.TabIndex = 254
        Me.imgLogo.TabStop = False
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(125, 106)
        Me.txtMsg.MaxLength = 100
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(301, 105)
        Me.txtMsg.TabIndex = 52
        Me.txtMsg.Text = "Image sent from AutocatPlus"
        '
        'txtMob
        '
        Me.txtMob.Location = New System.Drawing.Point(125, 75)
        Me.txtMob.Name = "txtMob"
        Me.txtMob.Size = New System.Drawing.Size(114, 22)
        Me.txtMob.TabIndex = 51
        '
        'lblSub
        '
        Me.lblSub.AutoSize = True
        Me.lblSub.Location = New System.Drawing.Point(122, 25)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Size = New System.Drawing.Size(291, 13)
        Me.lblSub.TabIndex = 56
        Me.lblSub.Text = "To send Image via SMS please enter the Mobile number"
        '
        'lblSMSText
        '
        Me.lblSMSText.AutoSize = True
        Me.lblSMSText.Location = New System.Drawing.Point(56, 108)
        Me.lblSMSText.Name = "lblSMSText"
        Me.lblSMSText.Size = New System.Drawing.Size(27, 13)
        Me.lblSMSText.TabIndex = 54
        Me.lblSMSText.Text = "Text"
        '
        'lblSMSMobileNo
        '
        Me.lblSMSMobileNo.AutoSize = True
        Me.lblSMSMobileNo.Location = New System.Drawing.Point(56, 78)
        Me.lblSMSMobileNo.Name = "lblSMSMobileNo"
        Me.lblSMSMobileNo.Size = New System.Drawing.Size(61, 13)
        Me.lblSMSMobileNo.TabIndex = 53
        Me.lblSMSMobileNo.Text = "Mobile No"
        '
        'lstSupp
        '
        Me.lstSupp.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSupp.ItemHeight = 14
        Me.lstSupp.Location = New System.Drawing.Point(14, 608)
        Me.lstSupp.Name = "lstSupp"
        Me.lstSupp.Size = New System.Drawing.Size(231, 18)
        Me.lstSupp.TabIndex = 42
        Me.lstSupp.Visible = False
        '
        'cmdClearECPLog
        '
        Me.cmdClearECPLog.Location = New System.Drawing.Point(394, 436)
        Me.cmdClearECPLog.Name = "cmdClearECPLog"
        Me.cmdClearECPLog.Size = New System.Drawing.Size(95, 22)
        Me.cmdClearECPLog.TabIndex = 39
        Me.cmdClearECPLog.Text = "Clear ECP Log"
        Me.cmdClearECPLog.Visible = False
        '
        'cmdClearLV
        '
        Me.cmdClearLV.Location = New System.Drawing.Point(394, 465)
        Me.cmdClearLV.Name = "cmdClearLV"
        Me.cmdClearLV.Size = New System.Drawing.Size(95, 22)
        Me.cmdClearLV.TabIndex = 34
        Me.cmdClearLV.Text = "Clear VRM Data"
        Me.cmdClearLV.Visible = False
        '
        'fraServerTesting
        '
        Me.fraServerTesting.Controls.Add(Me.lstMan)
        Me.fraServerTesting.Controls.Add(Me.lstTime)
        Me.fraServerTesting.Controls.Add(Me.txtUrl)
        Me.fraServerTesting.Controls.Add(Me.Option1)
        Me.fraServerTesting.Controls.Add(Me.Option2)
        Me.fraServerTesting.Controls.Add(Me.cmdTest)
        Me.fraServerTesting.Controls.Add(Me.cmdStop)
        Me.fraServerTesting.Controls.Add(Me.cmdStart)
        Me.fraServerTesting.Controls.Add(Me.txtInterval)
        Me.fraServerTesting.Controls.Add(Me.cmdWriteLog)
        Me.fraServerTesting.Controls.Add(Me.lblServer2)
        Me.fraServerTesting.Controls.Add(Me.lblScanning)
        Me.fraServerTesting.Location = New System.Drawing.Point(435, 1000)
        Me.fraServerTesting.Name = "fraServerTesting"
        Me.fraServerTesting.Size = New System.Drawing.Size(499, 497)
        Me.fraServerTesting.TabIndex = 15
        Me.fraServerTesting.TabStop = False
        Me.fraServerTesting.Text = "Server Testing"
        Me.fraServerTesting.Visible = False
        '
        'lstMan
        '
        Me.lstMan.Location = New System.Drawing.Point(563, 78)
        Me.lstMan.Name = "lstMan"
        Me.lstMan.Size = New System.Drawing.Size(319, 368)
        Me.lstMan.TabIndex = 25
        Me.lstMan.Visible = False
        '
        'lstTime
        '
        Me.lstTime.Location = New System.Drawing.Point(22, 119)
        Me.lstTime.Name = "lstTime"
        Me.lstTime.Size = New System.Drawing.Size(356, 277)
        Me.lstTime.TabIndex = 23
        '
        'txtUrl
        '
        Me.txtUrl.Location = New System.Drawing.Point(22, 18)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(354, 22)
        Me.txtUrl.TabIndex = 22
        Me.txtUrl.Text = "http://vrm2.server.example:81/ACWebX/acweb.asmx/"
        '
        'Option1
        '
        Me.Option1.Checked = True
        Me.Option1.Location = New System.Drawing.Point(40, 45)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(127, 17)
        Me.Option1.TabIndex = 21
        Me.Option1.TabStop = True
        Me.Option1.Text = "Hello World Test"
        '
        'Option2
        '
        Me.Option2.Location = New System.Drawing.Point(187, 45)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(127, 17)
        Me.Option2.TabIndex = 20
        Me.Option2.Text = "Autocat + Test"
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(30, 441)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(77, 23)
        Me.cmdTest.TabIndex = 19
        Me.cmdTest.Text = "Start"
        '
        'cmdStop
        '
        Me.cmdStop.Location = New System.Drawing.Point(112, 441)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(77, 23)
        Me.cmdStop.TabIndex = 18
        Me.cmdStop.Text = "Stop"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(489, 542)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(103, 19)
        Me.cmdStart.TabIndex = 17
        Me.cmdStart.Text = "start manchester"
        Me.cmdStart.Visible = False
        '
        'txtInterval
        '
        Me.txtInterval.Location = New System.Drawing.Point(181, 410)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(32, 22)
        Me.txtInterval.TabIndex = 16
        Me.txtInterval.Text = "10"
        '
        'cmdWriteLog
        '
        Me.cmdWriteLog.Location = New System.Drawing.Point(194, 441)
        Me.cmdWriteLog.Name = "cmdWriteLog"
        Me.cmdWriteLog.Size = New System.Drawing.Size(77, 23)
        Me.cmdWriteLog.TabIndex = 15
        Me.cmdWriteLog.Text = "Write Log"
        '
        'lblServer2
        '
        Me.lblServer2.AutoSize = True
        Me.lblServer2.Location = New System.Drawing.Point(86, 414)
        Me.lblServer2.Name = "lblServer2"
        Me.lblServer2.Size = New System.Drawing.Size(91, 13)
        Me.lblServer2.TabIndex = 26
        Me.lblServer2.Text = "Seconds Interval"
        Me.lblServer2.Visible = False
        '
        'lblScanning
        '
        Me.lblScanning.AutoSize = True
        Me.lblScanning.Location = New System.Drawing.Point(137, 85)
        Me.lblScanning.Name = "lblScanning"
        Me.lblScanning.Size = New System.Drawing.Size(55, 13)
        Me.lblScanning.TabIndex = 24
        Me.lblScanning.Text = "Scanning"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(695, 801)
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(441, 392)
        Me.Text1.TabIndex = 1
        Me.Text1.Visible = False
        '
        'lstNew
        '
        Me.lstNew.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNew.ItemHeight = 14
        Me.lstNew.Location = New System.Drawing.Point(544, 481)
        Me.lstNew.Name = "lstNew"
        Me.lstNew.Size = New System.Drawing.Size(492, 228)
        Me.lstNew.TabIndex = 0
        Me.lstNew.Visible = False
        '
        'lblpdfDoc
        '
        Me.lblpdfDoc.AutoSize = True
        Me.lblpdfDoc.Location = New System.Drawing.Point(263, 919)
        Me.lblpdfDoc.Name = "lblpdfDoc"
        Me.lblpdfDoc.Size = New System.Drawing.Size(0, 13)
        Me.lblpdfDoc.TabIndex = 65
        Me.lblpdfDoc.Visible = False
        '
        'lblVrmPath17
        '
        Me.lblVrmPath17.AutoSize = True
        Me.lblVrmPath17.Location = New System.Drawing.Point(318, 408)
        Me.lblVrmPath17.Name = "lblVrmPath17"
        Me.lblVrmPath17.Size = New System.Drawing.Size(45, 13)
        Me.lblVrmPath17.TabIndex = 62
        Me.lblVrmPath17.Text = "Version"
        Me.lblVrmPath17.Visible = False
        '
        'lblVrmPath16
        '
        Me.lblVrmPath16.AutoSize = True
        Me.lblVrmPath16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath16.Location = New System.Drawing.Point(318, 387)
        Me.lblVrmPath16.Name = "lblVrmPath16"
        Me.lblVrmPath16.Size = New System.Drawing.Size(119, 13)
        Me.lblVrmPath16.TabIndex = 61
        Me.lblVrmPath16.Text = "APConnection details"
        Me.lblVrmPath16.Visible = False
        '
        'lblVrmPath15
        '
        Me.lblVrmPath15.AutoSize = True
        Me.lblVrmPath15.Location = New System.Drawing.Point(165, 408)
        Me.lblVrmPath15.Name = "lblVrmPath15"
        Me.lblVrmPath15.Size = New System.Drawing.Size(45, 13)
        Me.lblVrmPath15.TabIndex = 58
        Me.lblVrmPath15.Text = "Version"
        Me.lblVrmPath15.Visible = False
        '
        'lblVrmPath14
        '
        Me.lblVrmPath14.AutoSize = True
        Me.lblVrmPath14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath14.Location = New System.Drawing.Point(11, 407)
        Me.lblVrmPath14.Name = "lblVrmPath14"
        Me.lblVrmPath14.Size = New System.Drawing.Size(100, 13)
        Me.lblVrmPath14.TabIndex = 57
        Me.lblVrmPath14.Text = "Screen Resolution"
        Me.lblVrmPath14.Visible = False
        '
        'lblVrmPath13
        '
        Me.lblVrmPath13.AutoSize = True
        Me.lblVrmPath13.Location = New System.Drawing.Point(164, 385)
        Me.lblVrmPath13.Name = "lblVrmPath13"
        Me.lblVrmPath13.Size = New System.Drawing.Size(45, 13)
        Me.lblVrmPath13.TabIndex = 47
        Me.lblVrmPath13.Text = "Version"
        Me.lblVrmPath13.Visible = False
        '
        'lblVrmPath12
        '
        Me.lblVrmPath12.AutoSize = True
        Me.lblVrmPath12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath12.Location = New System.Drawing.Point(11, 385)
        Me.lblVrmPath12.Name = "lblVrmPath12"
        Me.lblVrmPath12.Size = New System.Drawing.Size(71, 13)
        Me.lblVrmPath12.TabIndex = 46
        Me.lblVrmPath12.Text = "Client Name"
        Me.lblVrmPath12.Visible = False
        '
        'lblOnesSelect
        '
        Me.lblOnesSelect.AutoSize = True
        Me.lblOnesSelect.Location = New System.Drawing.Point(6, 701)
        Me.lblOnesSelect.Name = "lblOnesSelect"
        Me.lblOnesSelect.Size = New System.Drawing.Size(284, 13)
        Me.lblOnesSelect.TabIndex = 45
        Me.lblOnesSelect.Text = "Double Click or Use arrow cursor keys and press Enter"
        Me.lblOnesSelect.Visible = False
        '
        'lblOnes1
        '
        Me.lblOnes1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnes1.Location = New System.Drawing.Point(4, 809)
        Me.lblOnes1.Name = "lblOnes1"
        Me.lblOnes1.Size = New System.Drawing.Size(503, 20)
        Me.lblOnes1.TabIndex = 44
        Me.lblOnes1.Text = "Please note selecting one supplier with no Engine Size or Year may still not retur" & _
            "n data."
        Me.lblOnes1.Visible = False
        '
        'lblOnes
        '
        Me.lblOnes.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnes.Location = New System.Drawing.Point(6, 727)
        Me.lblOnes.Name = "lblOnes"
        Me.lblOnes.Size = New System.Drawing.Size(494, 79)
        Me.lblOnes.TabIndex = 43
        Me.lblOnes.Text = resources.GetString("lblOnes.Text")
        Me.lblOnes.Visible = False
        '
        'lblVrmPath11
        '
        Me.lblVrmPath11.AutoSize = True
        Me.lblVrmPath11.Location = New System.Drawing.Point(164, 342)
        Me.lblVrmPath11.Name = "lblVrmPath11"
        Me.lblVrmPath11.Size = New System.Drawing.Size(45, 13)
        Me.lblVrmPath11.TabIndex = 41
        Me.lblVrmPath11.Text = "Version"
        Me.lblVrmPath11.Visible = False
        '
        'lblVrmPath10
        '
        Me.lblVrmPath10.AutoSize = True
        Me.lblVrmPath10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath10.Location = New System.Drawing.Point(12, 341)
        Me.lblVrmPath10.Name = "lblVrmPath10"
        Me.lblVrmPath10.Size = New System.Drawing.Size(86, 13)
        Me.lblVrmPath10.TabIndex = 40
        Me.lblVrmPath10.Text = "Machine Name"
        Me.lblVrmPath10.Visible = False
        '
        'lblVrmPath9
        '
        Me.lblVrmPath9.AutoSize = True
        Me.lblVrmPath9.Location = New System.Drawing.Point(164, 364)
        Me.lblVrmPath9.Name = "lblVrmPath9"
        Me.lblVrmPath9.Size = New System.Drawing.Size(45, 13)
        Me.lblVrmPath9.TabIndex = 36
        Me.lblVrmPath9.Text = "Version"
        Me.lblVrmPath9.Visible = False
        '
        'lblVrmPath8
        '
        Me.lblVrmPath8.AutoSize = True
        Me.lblVrmPath8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath8.Location = New System.Drawing.Point(13, 363)
        Me.lblVrmPath8.Name = "lblVrmPath8"
        Me.lblVrmPath8.Size = New System.Drawing.Size(95, 13)
        Me.lblVrmPath8.TabIndex = 35
        Me.lblVrmPath8.Text = "Autopart Version"
        Me.lblVrmPath8.Visible = False
        '
        'lblCatType
        '
        Me.lblCatType.AutoSize = True
        Me.lblCatType.Location = New System.Drawing.Point(241, 476)
        Me.lblCatType.Name = "lblCatType"
        Me.lblCatType.Size = New System.Drawing.Size(55, 13)
        Me.lblCatType.TabIndex = 31
        Me.lblCatType.Text = "cattype ="
        Me.lblCatType.Visible = False
        '
        'lblVrmPath7
        '
        Me.lblVrmPath7.AutoSize = True
        Me.lblVrmPath7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath7.Location = New System.Drawing.Point(14, 272)
        Me.lblVrmPath7.Name = "lblVrmPath7"
        Me.lblVrmPath7.Size = New System.Drawing.Size(72, 13)
        Me.lblVrmPath7.TabIndex = 30
        Me.lblVrmPath7.Text = "Params Path"
        Me.lblVrmPath7.Visible = False
        '
        'lblVrmPath6
        '
        Me.lblVrmPath6.AutoSize = True
        Me.lblVrmPath6.Location = New System.Drawing.Point(164, 274)
        Me.lblVrmPath6.Name = "lblVrmPath6"
        Me.lblVrmPath6.Size = New System.Drawing.Size(69, 13)
        Me.lblVrmPath6.TabIndex = 29
        Me.lblVrmPath6.Text = "Params Path"
        Me.lblVrmPath6.Visible = False
        '
        'lblServer4
        '
        Me.lblServer4.AutoSize = True
        Me.lblServer4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer4.Location = New System.Drawing.Point(98, 542)
        Me.lblServer4.Name = "lblServer4"
        Me.lblServer4.Size = New System.Drawing.Size(110, 21)
        Me.lblServer4.TabIndex = 28
        Me.lblServer4.Text = "Please Wait..."
        Me.lblServer4.Visible = False
        '
        'lblServer3
        '
        Me.lblServer3.AutoSize = True
        Me.lblServer3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer3.Location = New System.Drawing.Point(12, 576)
        Me.lblServer3.Name = "lblServer3"
        Me.lblServer3.Size = New System.Drawing.Size(258, 17)
        Me.lblServer3.TabIndex = 27
        Me.lblServer3.Text = "Downloading Latest Vehicle Information"
        Me.lblServer3.Visible = False
        '
        'lblVrmPath5
        '
        Me.lblVrmPath5.AutoSize = True
        Me.lblVrmPath5.Location = New System.Drawing.Point(164, 321)
        Me.lblVrmPath5.Name = "lblVrmPath5"
        Me.lblVrmPath5.Size = New System.Drawing.Size(45, 13)
        Me.lblVrmPath5.TabIndex = 13
        Me.lblVrmPath5.Text = "Version"
        Me.lblVrmPath5.Visible = False
        '
        'lblVrmPath4
        '
        Me.lblVrmPath4.AutoSize = True
        Me.lblVrmPath4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath4.Location = New System.Drawing.Point(14, 318)
        Me.lblVrmPath4.Name = "lblVrmPath4"
        Me.lblVrmPath4.Size = New System.Drawing.Size(45, 13)
        Me.lblVrmPath4.TabIndex = 12
        Me.lblVrmPath4.Text = "Version"
        Me.lblVrmPath4.Visible = False
        '
        'lblVrmPath3
        '
        Me.lblVrmPath3.AutoSize = True
        Me.lblVrmPath3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath3.Location = New System.Drawing.Point(14, 295)
        Me.lblVrmPath3.Name = "lblVrmPath3"
        Me.lblVrmPath3.Size = New System.Drawing.Size(43, 13)
        Me.lblVrmPath3.TabIndex = 11
        Me.lblVrmPath3.Text = "Branch"
        Me.lblVrmPath3.Visible = False
        '
        'lblVrmPath2
        '
        Me.lblVrmPath2.AutoSize = True
        Me.lblVrmPath2.Location = New System.Drawing.Point(164, 297)
        Me.lblVrmPath2.Name = "lblVrmPath2"
        Me.lblVrmPath2.Size = New System.Drawing.Size(42, 13)
        Me.lblVrmPath2.TabIndex = 10
        Me.lblVrmPath2.Text = "Branch"
        Me.lblVrmPath2.Visible = False
        '
        'lblVrmPath1
        '
        Me.lblVrmPath1.AutoSize = True
        Me.lblVrmPath1.Location = New System.Drawing.Point(163, 248)
        Me.lblVrmPath1.Name = "lblVrmPath1"
        Me.lblVrmPath1.Size = New System.Drawing.Size(57, 13)
        Me.lblVrmPath1.TabIndex = 9
        Me.lblVrmPath1.Text = "VRM Path"
        Me.lblVrmPath1.Visible = False
        '
        'lblVrm1
        '
        Me.lblVrm1.AutoSize = True
        Me.lblVrm1.Location = New System.Drawing.Point(163, 221)
        Me.lblVrm1.Name = "lblVrm1"
        Me.lblVrm1.Size = New System.Drawing.Size(69, 13)
        Me.lblVrm1.TabIndex = 8
        Me.lblVrm1.Text = "VRM Details"
        Me.lblVrm1.Visible = False
        '
        'lblServer1
        '
        Me.lblServer1.AutoSize = True
        Me.lblServer1.Location = New System.Drawing.Point(163, 197)
        Me.lblServer1.Name = "lblServer1"
        Me.lblServer1.Size = New System.Drawing.Size(76, 13)
        Me.lblServer1.TabIndex = 7
        Me.lblServer1.Text = "Server Details"
        Me.lblServer1.Visible = False
        '
        'lblCustAc1
        '
        Me.lblCustAc1.AutoSize = True
        Me.lblCustAc1.BackColor = System.Drawing.Color.Transparent
        Me.lblCustAc1.Location = New System.Drawing.Point(163, 173)
        Me.lblCustAc1.Name = "lblCustAc1"
        Me.lblCustAc1.Size = New System.Drawing.Size(101, 13)
        Me.lblCustAc1.TabIndex = 6
        Me.lblCustAc1.Text = "Customer Account"
        Me.lblCustAc1.Visible = False
        '
        'lblVrmPath0
        '
        Me.lblVrmPath0.AutoSize = True
        Me.lblVrmPath0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmPath0.Location = New System.Drawing.Point(13, 246)
        Me.lblVrmPath0.Name = "lblVrmPath0"
        Me.lblVrmPath0.Size = New System.Drawing.Size(59, 13)
        Me.lblVrmPath0.TabIndex = 5
        Me.lblVrmPath0.Text = "VRM Path"
        Me.lblVrmPath0.Visible = False
        '
        'lblServer0
        '
        Me.lblServer0.AutoSize = True
        Me.lblServer0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer0.Location = New System.Drawing.Point(13, 195)
        Me.lblServer0.Name = "lblServer0"
        Me.lblServer0.Size = New System.Drawing.Size(72, 13)
        Me.lblServer0.TabIndex = 4
        Me.lblServer0.Text = "Server Detail"
        Me.lblServer0.Visible = False
        '
        'lblCustAc0
        '
        Me.lblCustAc0.AutoSize = True
        Me.lblCustAc0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustAc0.Location = New System.Drawing.Point(13, 171)
        Me.lblCustAc0.Name = "lblCustAc0"
        Me.lblCustAc0.Size = New System.Drawing.Size(103, 13)
        Me.lblCustAc0.TabIndex = 3
        Me.lblCustAc0.Text = "Customer Account"
        Me.lblCustAc0.Visible = False
        '
        'lblVrm0
        '
        Me.lblVrm0.AutoSize = True
        Me.lblVrm0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrm0.Location = New System.Drawing.Point(13, 219)
        Me.lblVrm0.Name = "lblVrm0"
        Me.lblVrm0.Size = New System.Drawing.Size(65, 13)
        Me.lblVrm0.TabIndex = 2
        Me.lblVrm0.Text = "VRM Detail"
        Me.lblVrm0.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(366, 255)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(61, 26)
        Me.WebBrowser1.TabIndex = 255
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'WnewBr
        '
        Me.WnewBr.Location = New System.Drawing.Point(778, 463)
        Me.WnewBr.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WnewBr.Name = "WnewBr"
        Me.WnewBr.Size = New System.Drawing.Size(802, 434)
        Me.WnewBr.TabIndex = 256
        Me.WnewBr.TabStop = False
        Me.WnewBr.WebBrowserShortcutsEnabled = False
        '
        'lblLegendGreen
        '
        Me.lblLegendGreen.BackColor = System.Drawing.Color.Lime
        Me.lblLegendGreen.Location = New System.Drawing.Point(14, 7)
        Me.lblLegendGreen.Name = "lblLegendGreen"
        Me.lblLegendGreen.Size = New System.Drawing.Size(46, 18)
        Me.lblLegendGreen.TabIndex = 100
        '
        'lblLegendGreen1
        '
        Me.lblLegendGreen1.AutoSize = True
        Me.lblLegendGreen1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendGreen1.Location = New System.Drawing.Point(69, 10)
        Me.lblLegendGreen1.Name = "lblLegendGreen1"
        Me.lblLegendGreen1.Size = New System.Drawing.Size(160, 13)
        Me.lblLegendGreen1.TabIndex = 101
        Me.lblLegendGreen1.Text = "Green Highlighted Data Lines"
        '
        'lblLegendGreen2
        '
        Me.lblLegendGreen2.Location = New System.Drawing.Point(70, 28)
        Me.lblLegendGreen2.Name = "lblLegendGreen2"
        Me.lblLegendGreen2.Size = New System.Drawing.Size(417, 35)
        Me.lblLegendGreen2.TabIndex = 102
        Me.lblLegendGreen2.Text = "V7 Compliant data - Supplier's have mapped their data to the SYBEMEX Model Index whic" & _
            "h ensures a better match between CarWeb's VRM and Supplier data."
        '
        'lblLegendCyan
        '
        Me.lblLegendCyan.BackColor = System.Drawing.Color.Cyan
        Me.lblLegendCyan.Location = New System.Drawing.Point(14, 65)
        Me.lblLegendCyan.Name = "lblLegendCyan"
        Me.lblLegendCyan.Size = New System.Drawing.Size(46, 18)
        Me.lblLegendCyan.TabIndex = 103
        '
        'lblLegendCyan1
        '
        Me.lblLegendCyan1.AutoSize = True
        Me.lblLegendCyan1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendCyan1.Location = New System.Drawing.Point(69, 69)
        Me.lblLegendCyan1.Name = "lblLegendCyan1"
        Me.lblLegendCyan1.Size = New System.Drawing.Size(155, 13)
        Me.lblLegendCyan1.TabIndex = 104
        Me.lblLegendCyan1.Text = "Cyan Highlighted Data Lines"
        '
        'lblLegendCyan2
        '
        Me.lblLegendCyan2.Location = New System.Drawing.Point(70, 89)
        Me.lblLegendCyan2.Name = "lblLegendCyan2"
        Me.lblLegendCyan2.Size = New System.Drawing.Size(417, 41)
        Me.lblLegendCyan2.TabIndex = 105
        Me.lblLegendCyan2.Text = "Close Match - Data lines are highlighted as the best match based on Supplier/VRM " & _
            "data using the following fields - Engine Code, ExactCC, Valve, Body Style, Fuel " & _
            "Type, BHP."
        '
        'lblLegendBold
        '
        Me.lblLegendBold.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendBold.Location = New System.Drawing.Point(14, 138)
        Me.lblLegendBold.Name = "lblLegendBold"
        Me.lblLegendBold.Size = New System.Drawing.Size(46, 18)
        Me.lblLegendBold.TabIndex = 106
        Me.lblLegendBold.Text = "  BOLD"
        '
        'lblLegendBold1
        '
        Me.lblLegendBold1.AutoSize = True
        Me.lblLegendBold1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendBold1.Location = New System.Drawing.Point(69, 138)
        Me.lblLegendBold1.Name = "lblLegendBold1"
        Me.lblLegendBold1.Size = New System.Drawing.Size(153, 13)
        Me.lblLegendBold1.TabIndex = 107
        Me.lblLegendBold1.Text = "Bold Highlighted Data Lines"
        '
        'lblLegendBold2
        '
        Me.lblLegendBold2.Location = New System.Drawing.Point(70, 157)
        Me.lblLegendBold2.Name = "lblLegendBold2"
        Me.lblLegendBold2.Size = New System.Drawing.Size(417, 35)
        Me.lblLegendBold2.TabIndex = 108
        Me.lblLegendBold2.Text = "BHP Match - Data lines appear in bold font when the VRM BHP figure matches the BHP" & _
            " figure returned in Supplier's data.  This uses a tolerance of 3%."
        '
        'lblLegendYellow
        '
        Me.lblLegendYellow.BackColor = System.Drawing.Color.Yellow
        Me.lblLegendYellow.Location = New System.Drawing.Point(14, 194)
        Me.lblLegendYellow.Name = "lblLegendYellow"
        Me.lblLegendYellow.Size = New System.Drawing.Size(46, 18)
        Me.lblLegendYellow.TabIndex = 109
        '
        'lblLegendYellow1
        '
        Me.lblLegendYellow1.AutoSize = True
        Me.lblLegendYellow1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendYellow1.Location = New System.Drawing.Point(69, 197)
        Me.lblLegendYellow1.Name = "lblLegendYellow1"
        Me.lblLegendYellow1.Size = New System.Drawing.Size(163, 13)
        Me.lblLegendYellow1.TabIndex = 110
        Me.lblLegendYellow1.Text = "Yellow Highlighted Data Lines"
        '
        'lblLegendYellow2
        '
        Me.lblLegendYellow2.Location = New System.Drawing.Point(70, 216)
        Me.lblLegendYellow2.Name = "lblLegendYellow2"
        Me.lblLegendYellow2.Size = New System.Drawing.Size(417, 35)
        Me.lblLegendYellow2.TabIndex = 111
        Me.lblLegendYellow2.Text = "Distinct Match - Right click the Supplier extra information box to select details" & _
            " to filter on, matched results are highlighted in Yellow."
        '
        'lblLegendRed
        '
        Me.lblLegendRed.BackColor = System.Drawing.Color.Red
        Me.lblLegendRed.Location = New System.Drawing.Point(14, 250)
        Me.lblLegendRed.Name = "lblLegendRed"
        Me.lblLegendRed.Size = New System.Drawing.Size(46, 18)
        Me.lblLegendRed.TabIndex = 112
        '
        'lblLegendRed1
        '
        Me.lblLegendRed1.AutoSize = True
        Me.lblLegendRed1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendRed1.Location = New System.Drawing.Point(69, 254)
        Me.lblLegendRed1.Name = "lblLegendRed1"
        Me.lblLegendRed1.Size = New System.Drawing.Size(149, 13)
        Me.lblLegendRed1.TabIndex = 113
        Me.lblLegendRed1.Text = "Red Highlighted Data Lines"
        '
        'lblLegendRed2
        '
        Me.lblLegendRed2.Location = New System.Drawing.Point(70, 275)
        Me.lblLegendRed2.Name = "lblLegendRed2"
        Me.lblLegendRed2.Size = New System.Drawing.Size(417, 32)
        Me.lblLegendRed2.TabIndex = 114
        Me.lblLegendRed2.Text = "Date Check - Red date cells appear when the VRM first registered date is before th" & _
            "e Supplier's date range.  Caution should be used when selecting parts."
        '
        'lblLegendPaleGreen
        '
        Me.lblLegendPaleGreen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblLegendPaleGreen.Location = New System.Drawing.Point(14, 316)
        Me.lblLegendPaleGreen.Name = "lblLegendPaleGreen"
        Me.lblLegendPaleGreen.Size = New System.Drawing.Size(46, 18)
        Me.lblLegendPaleGreen.TabIndex = 115
        '
        'lblLegendPaleGreen1
        '
        Me.lblLegendPaleGreen1.AutoSize = True
        Me.lblLegendPaleGreen1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendPaleGreen1.Location = New System.Drawing.Point(69, 320)
        Me.lblLegendPaleGreen1.Name = "lblLegendPaleGreen1"
        Me.lblLegendPaleGreen1.Size = New System.Drawing.Size(185, 13)
        Me.lblLegendPaleGreen1.TabIndex = 116
        Me.lblLegendPaleGreen1.Text = "Pale Green Highlighted Data Lines"
        '
        'lblLegendPaleGreen2
        '
        Me.lblLegendPaleGreen2.Location = New System.Drawing.Point(70, 338)
        Me.lblLegendPaleGreen2.Name = "lblLegendPaleGreen2"
        Me.lblLegendPaleGreen2.Size = New System.Drawing.Size(417, 32)
        Me.lblLegendPaleGreen2.TabIndex = 117
        Me.lblLegendPaleGreen2.Text = "User Catalogue - These data lines have been entered using the User Catalogue scre" & _
            "en.  Designed to in fill potential supplier data gaps."
        '
        'lblLegendSearch
        '
        Me.lblLegendSearch.AutoSize = True
        Me.lblLegendSearch.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendSearch.Location = New System.Drawing.Point(70, 372)
        Me.lblLegendSearch.Name = "lblLegendSearch"
        Me.lblLegendSearch.Size = New System.Drawing.Size(80, 13)
        Me.lblLegendSearch.TabIndex = 118
        Me.lblLegendSearch.Text = "Search Button"
        '
        'lblLegendSearch1
        '
        Me.lblLegendSearch1.Location = New System.Drawing.Point(69, 390)
        Me.lblLegendSearch1.Name = "lblLegendSearch1"
        Me.lblLegendSearch1.Size = New System.Drawing.Size(417, 39)
        Me.lblLegendSearch1.TabIndex = 119
        Me.lblLegendSearch1.Text = resources.GetString("lblLegendSearch1.Text")
        '
        'cmdSprod
        '
        Me.cmdSprod.Location = New System.Drawing.Point(13, 377)
        Me.cmdSprod.Name = "cmdSprod"
        Me.cmdSprod.Size = New System.Drawing.Size(47, 31)
        Me.cmdSprod.TabIndex = 120
        Me.cmdSprod.TabStop = False
        '
        'pnlLegend
        '
        Me.pnlLegend.Controls.Add(Me.lblLegendSearch1)
        Me.pnlLegend.Controls.Add(Me.cmdSprod)
        Me.pnlLegend.Controls.Add(Me.lblLegendSearch)
        Me.pnlLegend.Controls.Add(Me.lblLegendPaleGreen2)
        Me.pnlLegend.Controls.Add(Me.lblLegendPaleGreen1)
        Me.pnlLegend.Controls.Add(Me.lblLegendPaleGreen)
        Me.pnlLegend.Controls.Add(Me.lblLegendRed2)
        Me.pnlLegend.Controls.Add(Me.lblLegendRed1)
        Me.pnlLegend.Controls.Add(Me.lblLegendRed)
        Me.pnlLegend.Controls.Add(Me.lblLegendYellow2)
        Me.pnlLegend.Controls.Add(Me.lblLegendYellow1)
        Me.pnlLegend.Controls.Add(Me.lblLegendYellow)
        Me.pnlLegend.Controls.Add(Me.lblLegendBold2)
        Me.pnlLegend.Controls.Add(Me.lblLegendBold1)
        Me.pnlLegend.Controls.Add(Me.lblLegendBold)
        Me.pnlLegend.Controls.Add(Me.lblLegendCyan2)
        Me.pnlLegend.Controls.Add(Me.lblLegendCyan1)
        Me.pnlLegend.Controls.Add(Me.lblLegendCyan)
        Me.pnlLegend.Controls.Add(Me.lblLegendGreen2)
        Me.pnlLegend.Controls.Add(Me.lblLegendGreen1)
        Me.pnlLegend.Controls.Add(Me.lblLegendGreen)
        Me.pnlLegend.Location = New System.Drawing.Point(610, 456)
        Me.pnlLegend.Name = "pnlLegend"
        Me.pnlLegend.Size = New System.Drawing.Size(504, 499)
        Me.pnlLegend.TabIndex = 258
        Me.pnlLegend.Visible = False
        '
        'pnlSplash
        '
        Me.pnlSplash.Controls.Add(Me.lblVrm3)
        Me.pnlSplash.Controls.Add(Me.lblVrm2)
        Me.pnlSplash.Controls.Add(Me.lblCustAc4)
        Me.pnlSplash.Controls.Add(Me.lblCustAc2)
        Me.pnlSplash.Controls.Add(Me.lblCustAc3)
        Me.pnlSplash.Location = New System.Drawing.Point(71, 585)
        Me.pnlSplash.Name = "pnlSplash"
        Me.pnlSplash.Size = New System.Drawing.Size(526, 326)
        Me.pnlSplash.TabIndex = 259
        Me.pnlSplash.Visible = False
        '
        'lblVrm3
        '
        Me.lblVrm3.Location = New System.Drawing.Point(-5, 164)
        Me.lblVrm3.Name = "lblVrm3"
        Me.lblVrm3.Size = New System.Drawing.Size(490, 24)
        Me.lblVrm3.TabIndex = 99
        Me.lblVrm3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVrm2
        '
        Me.lblVrm2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrm2.Location = New System.Drawing.Point(0, 113)
        Me.lblVrm2.Name = "lblVrm2"
        Me.lblVrm2.Size = New System.Drawing.Size(516, 60)
        Me.lblVrm2.TabIndex = 98
        Me.lblVrm2.Text = "Should the Primary connection fail, Autocat+ will automatically try to connect to" & _
            " alternative servers." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                " & _
            "                                    This process may take several seconds."
        '
        'lblCustAc4
        '
        Me.lblCustAc4.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustAc4.ForeColor = System.Drawing.Color.Red
        Me.lblCustAc4.Location = New System.Drawing.Point(-4, 272)
        Me.lblCustAc4.Name = "lblCustAc4"
        Me.lblCustAc4.Size = New System.Drawing.Size(488, 24)
        Me.lblCustAc4.TabIndex = 97
        Me.lblCustAc4.Text = "Please Wait...   "
        Me.lblCustAc4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCustAc2
        '
        Me.lblCustAc2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustAc2.Location = New System.Drawing.Point(-8, 30)
        Me.lblCustAc2.Name = "lblCustAc2"
        Me.lblCustAc2.Size = New System.Drawing.Size(492, 17)
        Me.lblCustAc2.TabIndex = 96
        Me.lblCustAc2.Text = "Primary Server"
        Me.lblCustAc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCustAc2.Visible = False
        '
        'lblCustAc3
        '
        Me.lblCustAc3.AutoSize = True
        Me.lblCustAc3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustAc3.Location = New System.Drawing.Point(189, 64)
        Me.lblCustAc3.Name = "lblCustAc3"
        Me.lblCustAc3.Size = New System.Drawing.Size(95, 17)
        Me.lblCustAc3.TabIndex = 95
        Me.lblCustAc3.Text = "Backup Server"
        Me.lblCustAc3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCustAc3.Visible = False
        '
        'PicDisc
        '
        Me.PicDisc.Image = CType(resources.GetObject("PicDisc.Image"), System.Drawing.Image)
        Me.PicDisc.Location = New System.Drawing.Point(1173, 910)
        Me.PicDisc.Name = "PicDisc"
        Me.PicDisc.Size = New System.Drawing.Size(495, 187)
        Me.PicDisc.TabIndex = 257
        Me.PicDisc.TabStop = False
        Me.PicDisc.Visible = False
        '
        'imgUpart
        '
        Me.imgUpart.Location = New System.Drawing.Point(520, 865)
        Me.imgUpart.Name = "imgUpart"
        Me.imgUpart.Size = New System.Drawing.Size(500, 102)
        Me.imgUpart.TabIndex = 254
        Me.imgUpart.TabStop = False
        Me.imgUpart.Visible = False
        '
        'imgEcp
        '
        Me.imgEcp.Location = New System.Drawing.Point(762, 1)
        Me.imgEcp.Name = "imgEcp"
        Me.imgEcp.Size = New System.Drawing.Size(500, 435)
        Me.imgEcp.TabIndex = 252
        Me.imgEcp.TabStop = False
        Me.imgEcp.Visible = False
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(507, 3)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(500, 432)
        Me.Image1.TabIndex = 250
        Me.Image1.TabStop = False
        '
        'imgAutocat
        '
        Me.imgAutocat.Image = CType(resources.GetObject("imgAutocat.Image"), System.Drawing.Image)
        Me.imgAutocat.Location = New System.Drawing.Point(0, -1)
        Me.imgAutocat.Name = "imgAutocat"
        Me.imgAutocat.Size = New System.Drawing.Size(495, 406)
        Me.imgAutocat.TabIndex = 251
        Me.imgAutocat.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(223, 240)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 260
        Me.Label1.Text = "Version"
        Me.Label1.Visible = False
        '
        'frmWhatsNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 498)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdRunBackup)
        Me.Controls.Add(Me.pnlSplash)
        Me.Controls.Add(Me.pnlLegend)
        Me.Controls.Add(Me.PicDisc)
        Me.Controls.Add(Me.WnewBr)
        Me.Controls.Add(Me.imgUpart)
        Me.Controls.Add(Me.imgEcp)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.chkVelvoto)
        Me.Controls.Add(Me.lstEmails)
        Me.Controls.Add(Me.lstQuickBranch)
        Me.Controls.Add(Me.lblDisc)
        Me.Controls.Add(Me.frmSMS)
        Me.Controls.Add(Me.lstSupp)
        Me.Controls.Add(Me.cmdClearECPLog)
        Me.Controls.Add(Me.cmdClearLV)
        Me.Controls.Add(Me.fraServerTesting)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.lstNew)
        Me.Controls.Add(Me.lblpdfDoc)
        Me.Controls.Add(Me.lblVrmPath17)
        Me.Controls.Add(Me.lblVrmPath16)
        Me.Controls.Add(Me.lblVrmPath15)
        Me.Controls.Add(Me.lblVrmPath14)
        Me.Controls.Add(Me.lblVrmPath13)
        Me.Controls.Add(Me.lblVrmPath12)
        Me.Controls.Add(Me.lblOnesSelect)
        Me.Controls.Add(Me.lblOnes1)
        Me.Controls.Add(Me.lblOnes)
        Me.Controls.Add(Me.lblVrmPath11)
        Me.Controls.Add(Me.lblVrmPath10)
        Me.Controls.Add(Me.lblVrmPath9)
        Me.Controls.Add(Me.lblVrmPath8)
        Me.Controls.Add(Me.lblCatType)
        Me.Controls.Add(Me.lblVrmPath7)
        Me.Controls.Add(Me.lblVrmPath6)
        Me.Controls.Add(Me.lblServer4)
        Me.Controls.Add(Me.lblServer3)
        Me.Controls.Add(Me.lblVrmPath5)
        Me.Controls.Add(Me.lblVrmPath4)
        Me.Controls.Add(Me.lblVrmPath3)
        Me.Controls.Add(Me.lblVrmPath2)
        Me.Controls.Add(Me.lblVrmPath1)
        Me.Controls.Add(Me.lblVrm1)
        Me.Controls.Add(Me.lblServer1)
        Me.Controls.Add(Me.lblCustAc1)
        Me.Controls.Add(Me.lblVrmPath0)
        Me.Controls.Add(Me.lblServer0)
        Me.Controls.Add(Me.lblCustAc0)
        Me.Controls.Add(Me.lblVrm0)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.imgAutocat)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmWhatsNew"
        Me.ShowIcon = False
        Me.Text = "System Information"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.frmSMS.ResumeLayout(False)
        Me.frmSMS.PerformLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraServerTesting.ResumeLayout(False)
        Me.fraServerTesting.PerformLayout()
        Me.pnlLegend.ResumeLayout(False)
        Me.pnlLegend.PerformLayout()
        Me.pnlSplash.ResumeLayout(False)
        Me.pnlSplash.PerformLayout()
        CType(Me.PicDisc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUpart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgAutocat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
