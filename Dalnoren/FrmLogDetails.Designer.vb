Namespace Dalnoren
Partial Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLogDetails))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSend = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSend = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdDisplay = New System.Windows.Forms.ToolStripButton()
        Me.tssCmdDisplay = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDelNote = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdDelNote = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSharedNotes = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSharedNotes = New System.Windows.Forms.ToolStripSeparator()
        Me.frmUCAT = New System.Windows.Forms.GroupBox()
        Me.frmList = New System.Windows.Forms.GroupBox()
        Me.cmbLSub = New System.Windows.Forms.ComboBox()
        Me.cmblPart = New System.Windows.Forms.ComboBox()
        Me.cmbLMake = New System.Windows.Forms.ComboBox()
        Me.tdbList = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblStat = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ToolStripList = New System.Windows.Forms.ToolStrip()
        Me.tssList = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdListQ = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdListQ = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdGetList = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdGetList = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDelUC = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdDelUC = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdUShared = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdUShared = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbLMod = New System.Windows.Forms.ComboBox()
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
        Me.cmbPos = New System.Windows.Forms.ComboBox()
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
        Me.ToolStripUcat = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdUcatQ = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdUcatQ = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdUserCU = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdUserCU = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdClear = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdClear = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdList = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdList = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSharedLines = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSharedLines = New System.Windows.Forms.ToolStripSeparator()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.fraSharedNote = New System.Windows.Forms.GroupBox()
        Me.tdbListNotes = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ToolStripSN = New System.Windows.Forms.ToolStrip()
        Me.tssSN = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSNQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSNQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSNDisplay = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSNDisplay = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSNUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSNUpdate = New System.Windows.Forms.ToolStripSeparator()
        Me.frmFback = New System.Windows.Forms.Panel()
        Me.cmdFbackNext = New System.Windows.Forms.Button()
        Me.optVRM = New System.Windows.Forms.RadioButton()
        Me.optData = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.frmDataLog = New System.Windows.Forms.Panel()
        Me.imgLogo = New System.Windows.Forms.PictureBox()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.txtCemail = New System.Windows.Forms.TextBox()
        Me.txtCCno = New System.Windows.Forms.TextBox()
        Me.txtCConn = New System.Windows.Forms.TextBox()
        Me.txtCustc = New System.Windows.Forms.TextBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblSub = New System.Windows.Forms.Label()
        Me.lblMain = New System.Windows.Forms.Label()
        Me.frmCatM = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbBranch = New System.Windows.Forms.ComboBox()
        Me.cmbNType = New System.Windows.Forms.ComboBox()
        Me.cmbSec = New System.Windows.Forms.ComboBox()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.cmbPrgp = New System.Windows.Forms.ComboBox()
        Me.cmbWeek = New System.Windows.Forms.ComboBox()
        Me.cmbSubgrp = New System.Windows.Forms.ComboBox()
        Me.cmbStat = New System.Windows.Forms.ComboBox()
        Me.Check5 = New System.Windows.Forms.CheckBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.txtUComm = New System.Windows.Forms.TextBox()
        Me.cmbPrt = New System.Windows.Forms.ComboBox()
        Me.cmbMake = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TdbNotes = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.FrmData = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.frmVrm = New System.Windows.Forms.Panel()
        Me.chkVRM15 = New System.Windows.Forms.CheckBox()
        Me.frmQuery = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbLSR = New System.Windows.Forms.ComboBox()
        Me.cmbSupplier = New System.Windows.Forms.ComboBox()
        Me.cmbQuery = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkVRM14 = New System.Windows.Forms.CheckBox()
        Me.chkVRM13 = New System.Windows.Forms.CheckBox()
        Me.chkVRM12 = New System.Windows.Forms.CheckBox()
        Me.chkYr = New System.Windows.Forms.CheckBox()
        Me.chkVRM11 = New System.Windows.Forms.CheckBox()
        Me.chkEngS = New System.Windows.Forms.CheckBox()
        Me.chkVRM10 = New System.Windows.Forms.CheckBox()
        Me.chkVRM9 = New System.Windows.Forms.CheckBox()
        Me.chkVRM8 = New System.Windows.Forms.CheckBox()
        Me.chkVRM7 = New System.Windows.Forms.CheckBox()
        Me.chkVRM6 = New System.Windows.Forms.CheckBox()
        Me.chkVRM5 = New System.Windows.Forms.CheckBox()
        Me.chkVRM4 = New System.Windows.Forms.CheckBox()
        Me.chkVRM3 = New System.Windows.Forms.CheckBox()
        Me.chkVRM2 = New System.Windows.Forms.CheckBox()
        Me.chkVRM1 = New System.Windows.Forms.CheckBox()
        Me.chkVRM0 = New System.Windows.Forms.CheckBox()
        Me.txtVrmcom = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkSubModel = New System.Windows.Forms.CheckBox()
        Me.chkModel = New System.Windows.Forms.CheckBox()
        Me.chkMake = New System.Windows.Forms.CheckBox()
        Me.txtDataLog = New System.Windows.Forms.TextBox()
        Me.grdPref = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.VRMGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.txtYr = New System.Windows.Forms.TextBox()
        Me.txtEDYR = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblcharLeft = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblOpcode = New System.Windows.Forms.Label()
        Me.lblYrOLD = New System.Windows.Forms.Label()
        Me.lblSModel = New System.Windows.Forms.Label()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.lblMake = New System.Windows.Forms.Label()
        Me.lblVrm = New System.Windows.Forms.Label()
        Me.lblSecCode = New System.Windows.Forms.Label()
        Me.lblCustId = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEngS = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkGeneral = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.frmStatus = New System.Windows.Forms.GroupBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.frmPword = New System.Windows.Forms.GroupBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtPword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPrintNote = New System.Windows.Forms.Label()
        Me.lblStatusFlags1 = New System.Windows.Forms.Label()
        Me.lblStatusFlags2 = New System.Windows.Forms.Label()
        Me.lblRecFnd = New System.Windows.Forms.Label()
        Me.ToolTipGrid = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblStatusFlags0 = New System.Windows.Forms.Label()
        Me.lblStatusFlags = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.frmUCAT.SuspendLayout()
        Me.frmList.SuspendLayout()
        CType(Me.tdbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripList.SuspendLayout()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripUcat.SuspendLayout()
        Me.fraSharedNote.SuspendLayout()
        CType(Me.tdbListNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripSN.SuspendLayout()
        Me.frmFback.SuspendLayout()
        Me.frmDataLog.SuspendLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmCatM.SuspendLayout()
        CType(Me.TdbNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrmData.SuspendLayout()
        Me.frmVrm.SuspendLayout()
        Me.frmQuery.SuspendLayout()
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VRMGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmStatus.SuspendLayout()
        Me.frmPword.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdHelp, Me.tsscmdHelp, Me.cmdSend, Me.tsscmdSend, Me.CmdDisplay, Me.tssCmdDisplay, Me.cmdDelNote, Me.tsscmdDelNote, Me.cmdSharedNotes, Me.tsscmdSharedNotes})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 439)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(796, 57)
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
        Me.cmdQuit.AutoSize = False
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
        'cmdHelp
        '
        Me.cmdHelp.AutoSize = False
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(47, 56)
        Me.cmdHelp.Text = "Help/1"
        Me.cmdHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdHelp
        '
        Me.tsscmdHelp.Name = "tsscmdHelp"
        Me.tsscmdHelp.Size = New System.Drawing.Size(6, 57)
        '
        'cmdSend
        '
        Me.cmdSend.AutoSize = False
        Me.cmdSend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(52, 56)
        Me.cmdSend.Text = "Update/2"
        Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdSend
        '
        Me.tsscmdSend.Name = "tsscmdSend"
        Me.tsscmdSend.Size = New System.Drawing.Size(6, 57)
        '
        'CmdDisplay
        '
        Me.CmdDisplay.AutoSize = False
        Me.CmdDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdDisplay.Name = "CmdDisplay"
        Me.CmdDisplay.Size = New System.Drawing.Size(52, 56)
        Me.CmdDisplay.Text = "Display/3"
        Me.CmdDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssCmdDisplay
        '
        Me.tssCmdDisplay.Name = "tssCmdDisplay"
        Me.tssCmdDisplay.Size = New System.Drawing.Size(6, 57)
        '
        'cmdDelNote
        '
        Me.cmdDelNote.AutoSize = False
        Me.cmdDelNote.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelNote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelNote.Name = "cmdDelNote"
        Me.cmdDelNote.Size = New System.Drawing.Size(48, 56)
        Me.cmdDelNote.Text = "Delete/4"
        Me.cmdDelNote.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDelNote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDelNote.Visible = False
        '
        'tsscmdDelNote
        '
        Me.tsscmdDelNote.Name = "tsscmdDelNote"
        Me.tsscmdDelNote.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdDelNote.Visible = False
        '
        'cmdSharedNotes
        '
        Me.cmdSharedNotes.AutoSize = False
        Me.cmdSharedNotes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSharedNotes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSharedNotes.Name = "cmdSharedNotes"
        Me.cmdSharedNotes.Size = New System.Drawing.Size(80, 56)
        Me.cmdSharedNotes.Text = "Shared Lines/8"
        Me.cmdSharedNotes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSharedNotes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSharedNotes.Visible = False
        '
        'tsscmdSharedNotes
        '
        Me.tsscmdSharedNotes.Name = "tsscmdSharedNotes"
        Me.tsscmdSharedNotes.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdSharedNotes.Visible = False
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
        Me.frmUCAT.Controls.Add(Me.ToolStripUcat)
        Me.frmUCAT.Location = New System.Drawing.Point(757, 933)
        Me.frmUCAT.Name = "frmUCAT"
        Me.frmUCAT.Size = New System.Drawing.Size(795, 492)
        Me.frmUCAT.TabIndex = 105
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
        Me.frmList.Controls.Add(Me.ToolStripList)
        Me.frmList.Controls.Add(Me.cmbLMod)
        Me.frmList.Location = New System.Drawing.Point(389, 45)
        Me.frmList.Name = "frmList"
        Me.frmList.Size = New System.Drawing.Size(795, 492)
        Me.frmList.TabIndex = 139
        Me.frmList.TabStop = False
        Me.frmList.Visible = False
        '
        'cmbLSub
        '
        Me.cmbLSub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLSub.Location = New System.Drawing.Point(5, 11)
        Me.cmbLSub.Name = "cmbLSub"
        Me.cmbLSub.Size = New System.Drawing.Size(67, 21)
        Me.cmbLSub.Sorted = True
        Me.cmbLSub.TabIndex = 169
        Me.cmbLSub.Visible = False
        '
        'cmblPart
        '
        Me.cmblPart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblPart.Location = New System.Drawing.Point(467, 11)
        Me.cmblPart.Name = "cmblPart"
        Me.cmblPart.Size = New System.Drawing.Size(67, 21)
        Me.cmblPart.Sorted = True
        Me.cmblPart.TabIndex = 168
        Me.cmblPart.Visible = False
        '
        'cmbLMake
        '
        Me.cmbLMake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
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
        Me.tdbList.Rows.DefaultSize = 19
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
        Me.Label34.Size = New System.Drawing.Size(123, 13)
        Me.Label34.TabIndex = 141
        Me.Label34.Text = "Applications Found : 0"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStripList
        '
        Me.ToolStripList.AutoSize = False
        Me.ToolStripList.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripList.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripList.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStripList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssList, Me.cmdListQ, Me.tsscmdListQ, Me.cmdGetList, Me.tsscmdGetList, Me.cmdDelUC, Me.tsscmdDelUC, Me.cmdUShared, Me.tsscmdUShared})
        Me.ToolStripList.Location = New System.Drawing.Point(0, 432)
        Me.ToolStripList.Name = "ToolStripList"
        Me.ToolStripList.ShowItemToolTips = False
        Me.ToolStripList.Size = New System.Drawing.Size(796, 57)
        Me.ToolStripList.TabIndex = 251
        Me.ToolStripList.Text = "ToolStrip2"
        '
        'tssList
        '
        Me.tssList.Name = "tssList"
        Me.tssList.Size = New System.Drawing.Size(6, 57)
        '
        'cmdListQ
        '
        Me.cmdListQ.AutoSize = False
        Me.cmdListQ.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdListQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdListQ.Name = "cmdListQ"
        Me.cmdListQ.Size = New System.Drawing.Size(47, 56)
        Me.cmdListQ.Text = "Quit"
        Me.cmdListQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdListQ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdListQ
        '
        Me.tsscmdListQ.Name = "tsscmdListQ"
        Me.tsscmdListQ.Size = New System.Drawing.Size(6, 57)
        '
        'cmdGetList
        '
        Me.cmdGetList.AutoSize = False
        Me.cmdGetList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdGetList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdGetList.Name = "cmdGetList"
        Me.cmdGetList.Size = New System.Drawing.Size(53, 56)
        Me.cmdGetList.Text = "Display/2"
        Me.cmdGetList.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdGetList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdGetList
        '
        Me.tsscmdGetList.Name = "tsscmdGetList"
        Me.tsscmdGetList.Size = New System.Drawing.Size(6, 57)
        '
        'cmdDelUC
        '
        Me.cmdDelUC.AutoSize = False
        Me.cmdDelUC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelUC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelUC.Name = "cmdDelUC"
        Me.cmdDelUC.Size = New System.Drawing.Size(53, 56)
        Me.cmdDelUC.Text = "Delete/3"
        Me.cmdDelUC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDelUC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdDelUC
        '
        Me.tsscmdDelUC.Name = "tsscmdDelUC"
        Me.tsscmdDelUC.Size = New System.Drawing.Size(6, 57)
        '
        'cmdUShared
        '
        Me.cmdUShared.AutoSize = False
        Me.cmdUShared.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUShared.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUShared.Name = "cmdUShared"
        Me.cmdUShared.Size = New System.Drawing.Size(54, 56)
        Me.cmdUShared.Text = "Update/7"
        Me.cmdUShared.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUShared.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdUShared.Visible = False
        '
        'tsscmdUShared
        '
        Me.tsscmdUShared.Name = "tsscmdUShared"
        Me.tsscmdUShared.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdUShared.Visible = False
        '
        'cmbLMod
        '
        Me.cmbLMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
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
        Me.lblUcat14.Size = New System.Drawing.Size(65, 13)
        Me.lblUcat14.TabIndex = 190
        Me.lblUcat14.Text = "Engine size"
        '
        'lblUcat3
        '
        Me.lblUcat3.AutoSize = True
        Me.lblUcat3.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat3.Location = New System.Drawing.Point(413, 243)
        Me.lblUcat3.Name = "lblUcat3"
        Me.lblUcat3.Size = New System.Drawing.Size(55, 13)
        Me.lblUcat3.TabIndex = 189
        Me.lblUcat3.Text = "Start Year"
        '
        'lblUcat8
        '
        Me.lblUcat8.AutoSize = True
        Me.lblUcat8.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat8.Location = New System.Drawing.Point(413, 268)
        Me.lblUcat8.Name = "lblUcat8"
        Me.lblUcat8.Size = New System.Drawing.Size(51, 13)
        Me.lblUcat8.TabIndex = 188
        Me.lblUcat8.Text = "End Year"
        '
        'lblUcat5
        '
        Me.lblUcat5.AutoSize = True
        Me.lblUcat5.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat5.Location = New System.Drawing.Point(413, 290)
        Me.lblUcat5.Name = "lblUcat5"
        Me.lblUcat5.Size = New System.Drawing.Size(73, 13)
        Me.lblUcat5.TabIndex = 187
        Me.lblUcat5.Text = "Model Detail"
        '
        'lblUcat6
        '
        Me.lblUcat6.AutoSize = True
        Me.lblUcat6.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat6.Location = New System.Drawing.Point(413, 314)
        Me.lblUcat6.Name = "lblUcat6"
        Me.lblUcat6.Size = New System.Drawing.Size(71, 13)
        Me.lblUcat6.TabIndex = 186
        Me.lblUcat6.Text = "Part Number"
        '
        'lblUcat7
        '
        Me.lblUcat7.AutoSize = True
        Me.lblUcat7.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat7.Location = New System.Drawing.Point(413, 337)
        Me.lblUcat7.Name = "lblUcat7"
        Me.lblUcat7.Size = New System.Drawing.Size(82, 13)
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
        Me.txtDescription.Size = New System.Drawing.Size(266, 22)
        Me.txtDescription.TabIndex = 132
        '
        'lstEng
        '
        Me.lstEng.CheckOnClick = True
        Me.lstEng.Location = New System.Drawing.Point(315, 85)
        Me.lstEng.Name = "lstEng"
        Me.lstEng.Size = New System.Drawing.Size(95, 242)
        Me.lstEng.Sorted = True
        Me.lstEng.TabIndex = 145
        '
        'cmbPos
        '
        Me.cmbPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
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
        Me.txtInfo3.Size = New System.Drawing.Size(266, 22)
        Me.txtInfo3.TabIndex = 130
        Me.txtInfo3.Visible = False
        '
        'txtInfo2
        '
        Me.txtInfo2.Location = New System.Drawing.Point(523, 381)
        Me.txtInfo2.MaxLength = 50
        Me.txtInfo2.Name = "txtInfo2"
        Me.txtInfo2.Size = New System.Drawing.Size(266, 22)
        Me.txtInfo2.TabIndex = 129
        '
        'txtInfo1
        '
        Me.txtInfo1.Location = New System.Drawing.Point(523, 358)
        Me.txtInfo1.MaxLength = 50
        Me.txtInfo1.Name = "txtInfo1"
        Me.txtInfo1.Size = New System.Drawing.Size(266, 22)
        Me.txtInfo1.TabIndex = 127
        '
        'txtSupp
        '
        Me.txtSupp.Location = New System.Drawing.Point(523, 334)
        Me.txtSupp.MaxLength = 40
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Size = New System.Drawing.Size(266, 22)
        Me.txtSupp.TabIndex = 116
        '
        'txtEndYr
        '
        Me.txtEndYr.Location = New System.Drawing.Point(523, 265)
        Me.txtEndYr.MaxLength = 4
        Me.txtEndYr.Name = "txtEndYr"
        Me.txtEndYr.Size = New System.Drawing.Size(118, 22)
        Me.txtEndYr.TabIndex = 113
        '
        'txtPrt
        '
        Me.txtPrt.Location = New System.Drawing.Point(523, 311)
        Me.txtPrt.MaxLength = 25
        Me.txtPrt.Name = "txtPrt"
        Me.txtPrt.Size = New System.Drawing.Size(266, 22)
        Me.txtPrt.TabIndex = 115
        '
        'txtModDet
        '
        Me.txtModDet.Location = New System.Drawing.Point(523, 287)
        Me.txtModDet.MaxLength = 25
        Me.txtModDet.Name = "txtModDet"
        Me.txtModDet.Size = New System.Drawing.Size(265, 22)
        Me.txtModDet.TabIndex = 114
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(523, 240)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(118, 22)
        Me.txtYear.TabIndex = 112
        '
        'lstSMod
        '
        Me.lstSMod.Location = New System.Drawing.Point(212, 85)
        Me.lstSMod.Name = "lstSMod"
        Me.lstSMod.Size = New System.Drawing.Size(102, 342)
        Me.lstSMod.Sorted = True
        Me.lstSMod.TabIndex = 111
        '
        'lstMod
        '
        Me.lstMod.Location = New System.Drawing.Point(107, 85)
        Me.lstMod.Name = "lstMod"
        Me.lstMod.Size = New System.Drawing.Size(105, 342)
        Me.lstMod.Sorted = True
        Me.lstMod.TabIndex = 110
        '
        'lstMake
        '
        Me.lstMake.Location = New System.Drawing.Point(6, 85)
        Me.lstMake.Name = "lstMake"
        Me.lstMake.Size = New System.Drawing.Size(100, 342)
        Me.lstMake.Sorted = True
        Me.lstMake.TabIndex = 109
        '
        'lblUcat13
        '
        Me.lblUcat13.AutoSize = True
        Me.lblUcat13.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat13.Location = New System.Drawing.Point(412, 433)
        Me.lblUcat13.Name = "lblUcat13"
        Me.lblUcat13.Size = New System.Drawing.Size(66, 13)
        Me.lblUcat13.TabIndex = 182
        Me.lblUcat13.Text = "Description"
        '
        'lblUcat12
        '
        Me.lblUcat12.AutoSize = True
        Me.lblUcat12.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat12.Location = New System.Drawing.Point(413, 407)
        Me.lblUcat12.Name = "lblUcat12"
        Me.lblUcat12.Size = New System.Drawing.Size(49, 13)
        Me.lblUcat12.TabIndex = 144
        Me.lblUcat12.Text = "Position"
        '
        'lblUcat33
        '
        Me.lblUcat33.AutoSize = True
        Me.lblUcat33.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat33.Location = New System.Drawing.Point(602, 68)
        Me.lblUcat33.Name = "lblUcat33"
        Me.lblUcat33.Size = New System.Drawing.Size(63, 13)
        Me.lblUcat33.TabIndex = 136
        Me.lblUcat33.Text = "Sub Group"
        '
        'lblUcat32
        '
        Me.lblUcat32.AutoSize = True
        Me.lblUcat32.ForeColor = System.Drawing.Color.Navy
        Me.lblUcat32.Location = New System.Drawing.Point(412, 68)
        Me.lblUcat32.Name = "lblUcat32"
        Me.lblUcat32.Size = New System.Drawing.Size(83, 13)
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
        Me.lblUcat31.Size = New System.Drawing.Size(62, 13)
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
        Me.lblUcat30.Size = New System.Drawing.Size(40, 13)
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
        Me.lblUcat29.Size = New System.Drawing.Size(35, 13)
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
        'ToolStripUcat
        '
        Me.ToolStripUcat.AutoSize = False
        Me.ToolStripUcat.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripUcat.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripUcat.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStripUcat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.cmdUcatQ, Me.tsscmdUcatQ, Me.cmdUserCU, Me.tsscmdUserCU, Me.cmdClear, Me.tsscmdClear, Me.cmdList, Me.tsscmdList, Me.cmdSharedLines, Me.tsscmdSharedLines})
        Me.ToolStripUcat.Location = New System.Drawing.Point(0, 433)
        Me.ToolStripUcat.Name = "ToolStripUcat"
        Me.ToolStripUcat.ShowItemToolTips = False
        Me.ToolStripUcat.Size = New System.Drawing.Size(796, 57)
        Me.ToolStripUcat.TabIndex = 250
        Me.ToolStripUcat.Text = "ToolStrip2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 57)
        '
        'cmdUcatQ
        '
        Me.cmdUcatQ.AutoSize = False
        Me.cmdUcatQ.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUcatQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUcatQ.Name = "cmdUcatQ"
        Me.cmdUcatQ.Size = New System.Drawing.Size(47, 56)
        Me.cmdUcatQ.Text = "Quit"
        Me.cmdUcatQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUcatQ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdUcatQ
        '
        Me.tsscmdUcatQ.Name = "tsscmdUcatQ"
        Me.tsscmdUcatQ.Size = New System.Drawing.Size(6, 57)
        '
        'cmdUserCU
        '
        Me.cmdUserCU.AutoSize = False
        Me.cmdUserCU.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUserCU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUserCU.Name = "cmdUserCU"
        Me.cmdUserCU.Size = New System.Drawing.Size(54, 56)
        Me.cmdUserCU.Text = "Update/2"
        Me.cmdUserCU.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUserCU.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdUserCU
        '
        Me.tsscmdUserCU.Name = "tsscmdUserCU"
        Me.tsscmdUserCU.Size = New System.Drawing.Size(6, 57)
        '
        'cmdClear
        '
        Me.cmdClear.AutoSize = False
        Me.cmdClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(54, 56)
        Me.cmdClear.Text = "Cancel/3"
        Me.cmdClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdClear
        '
        Me.tsscmdClear.Name = "tsscmdClear"
        Me.tsscmdClear.Size = New System.Drawing.Size(6, 57)
        '
        'cmdList
        '
        Me.cmdList.AutoSize = False
        Me.cmdList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdList.Name = "cmdList"
        Me.cmdList.Size = New System.Drawing.Size(54, 56)
        Me.cmdList.Text = "List/4"
        Me.cmdList.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdList
        '
        Me.tsscmdList.Name = "tsscmdList"
        Me.tsscmdList.Size = New System.Drawing.Size(6, 57)
        '
        'cmdSharedLines
        '
        Me.cmdSharedLines.AutoSize = False
        Me.cmdSharedLines.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSharedLines.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSharedLines.Name = "cmdSharedLines"
        Me.cmdSharedLines.Size = New System.Drawing.Size(81, 56)
        Me.cmdSharedLines.Text = "Shared Lines/6"
        Me.cmdSharedLines.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSharedLines.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdSharedLines
        '
        Me.tsscmdSharedLines.Name = "tsscmdSharedLines"
        Me.tsscmdSharedLines.Size = New System.Drawing.Size(6, 57)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(172, 205)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(124, 13)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "Contact e-mail address"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(172, 175)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 13)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Contact Number"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(172, 145)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 67
        Me.Label17.Text = "Contact Name"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(172, 234)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(125, 13)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "Confirm e-mail address"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(539, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 13)
        Me.Label14.TabIndex = 60
        Me.Label14.Text = "Week Commencing"
        Me.Label14.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(145, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "Status Flag"
        '
        'fraSharedNote
        '
        Me.fraSharedNote.Controls.Add(Me.ToolStripSN)
        Me.fraSharedNote.Controls.Add(Me.frmCatM)
        Me.fraSharedNote.Controls.Add(Me.tdbListNotes)
        Me.fraSharedNote.Controls.Add(Me.Label42)
        Me.fraSharedNote.Location = New System.Drawing.Point(87, 68)
        Me.fraSharedNote.Name = "fraSharedNote"
        Me.fraSharedNote.Size = New System.Drawing.Size(795, 540)
        Me.fraSharedNote.TabIndex = 176
        Me.fraSharedNote.TabStop = False
        Me.fraSharedNote.Visible = False
        '
        'tdbListNotes
        '
        Me.tdbListNotes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tdbListNotes.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbListNotes.ColumnInfo = resources.GetString("tdbListNotes.ColumnInfo")
        Me.tdbListNotes.EditOptions = CType(96, C1.Win.C1FlexGrid.EditFlags)
        Me.tdbListNotes.ExtendLastCol = True
        Me.tdbListNotes.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.tdbListNotes.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.tdbListNotes.Location = New System.Drawing.Point(2, 37)
        Me.tdbListNotes.Name = "tdbListNotes"
        Me.tdbListNotes.Rows.Count = 2
        Me.tdbListNotes.Rows.DefaultSize = 19
        Me.tdbListNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tdbListNotes.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.AlwaysVisible
        Me.tdbListNotes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.tdbListNotes.Size = New System.Drawing.Size(787, 438)
        Me.tdbListNotes.StyleInfo = resources.GetString("tdbListNotes.StyleInfo")
        Me.tdbListNotes.TabIndex = 178
        Me.tdbListNotes.TabStop = False
        Me.tdbListNotes.Visible = False
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.Color.Navy
        Me.Label42.Location = New System.Drawing.Point(295, 490)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(75, 30)
        Me.Label42.TabIndex = 179
        Me.Label42.Text = "0 = Visible" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 = Invisible     "
        '
        'ToolStripSN
        '
        Me.ToolStripSN.AutoSize = False
        Me.ToolStripSN.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSN.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripSN.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStripSN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssSN, Me.cmdSNQuit, Me.tsscmdSNQuit, Me.cmdSNDisplay, Me.tsscmdSNDisplay, Me.cmdSNUpdate, Me.tsscmdSNUpdate})
        Me.ToolStripSN.Location = New System.Drawing.Point(511, 354)
        Me.ToolStripSN.Name = "ToolStripSN"
        Me.ToolStripSN.ShowItemToolTips = False
        Me.ToolStripSN.Size = New System.Drawing.Size(796, 57)
        Me.ToolStripSN.TabIndex = 250
        Me.ToolStripSN.Text = "ToolStripSN"
        '
        'tssSN
        '
        Me.tssSN.Name = "tssSN"
        Me.tssSN.Size = New System.Drawing.Size(6, 57)
        '
        'cmdSNQuit
        '
        Me.cmdSNQuit.AutoSize = False
        Me.cmdSNQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSNQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSNQuit.Name = "cmdSNQuit"
        Me.cmdSNQuit.Size = New System.Drawing.Size(47, 56)
        Me.cmdSNQuit.Text = "Quit"
        Me.cmdSNQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSNQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdSNQuit
        '
        Me.tsscmdSNQuit.Name = "tsscmdSNQuit"
        Me.tsscmdSNQuit.Size = New System.Drawing.Size(6, 57)
        '
        'cmdSNDisplay
        '
        Me.cmdSNDisplay.AutoSize = False
        Me.cmdSNDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSNDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSNDisplay.Name = "cmdSNDisplay"
        Me.cmdSNDisplay.Size = New System.Drawing.Size(54, 56)
        Me.cmdSNDisplay.Text = "Display"
        Me.cmdSNDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSNDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdSNDisplay
        '
        Me.tsscmdSNDisplay.Name = "tsscmdSNDisplay"
        Me.tsscmdSNDisplay.Size = New System.Drawing.Size(6, 57)
        '
        'cmdSNUpdate
        '
        Me.cmdSNUpdate.AutoSize = False
        Me.cmdSNUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSNUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSNUpdate.Name = "cmdSNUpdate"
        Me.cmdSNUpdate.Size = New System.Drawing.Size(54, 56)
        Me.cmdSNUpdate.Text = "Update"
        Me.cmdSNUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSNUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSNUpdate.Visible = False
        '
        'tsscmdSNUpdate
        '
        Me.tsscmdSNUpdate.Name = "tsscmdSNUpdate"
        Me.tsscmdSNUpdate.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdSNUpdate.Visible = False
        '
        'frmFback
        '
        Me.frmFback.Controls.Add(Me.cmdFbackNext)
        Me.frmFback.Controls.Add(Me.optVRM)
        Me.frmFback.Controls.Add(Me.optData)
        Me.frmFback.Controls.Add(Me.Label40)
        Me.frmFback.Location = New System.Drawing.Point(1132, 533)
        Me.frmFback.Name = "frmFback"
        Me.frmFback.Size = New System.Drawing.Size(790, 494)
        Me.frmFback.TabIndex = 159
        Me.frmFback.Text = "frmSelect"
        Me.frmFback.Visible = False
        '
        'cmdFbackNext
        '
        Me.cmdFbackNext.Location = New System.Drawing.Point(346, 262)
        Me.cmdFbackNext.Name = "cmdFbackNext"
        Me.cmdFbackNext.Size = New System.Drawing.Size(53, 53)
        Me.cmdFbackNext.TabIndex = 162
        Me.cmdFbackNext.TabStop = False
        Me.cmdFbackNext.Text = "Next/5"
        Me.cmdFbackNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFbackNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'optVRM
        '
        Me.optVRM.Location = New System.Drawing.Point(331, 203)
        Me.optVRM.Name = "optVRM"
        Me.optVRM.Size = New System.Drawing.Size(163, 20)
        Me.optVRM.TabIndex = 160
        Me.optVRM.Text = "VRM Query"
        '
        'optData
        '
        Me.optData.Checked = True
        Me.optData.Location = New System.Drawing.Point(331, 172)
        Me.optData.Name = "optData"
        Me.optData.Size = New System.Drawing.Size(163, 20)
        Me.optData.TabIndex = 159
        Me.optData.TabStop = True
        Me.optData.Text = "Data Query"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(202, 84)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(362, 27)
        Me.Label40.TabIndex = 161
        Me.Label40.Text = "Please select the feedback you wish to use"
        '
        'frmDataLog
        '
        Me.frmDataLog.Controls.Add(Me.imgLogo)
        Me.frmDataLog.Controls.Add(Me.txtBranch)
        Me.frmDataLog.Controls.Add(Me.txtCemail)
        Me.frmDataLog.Controls.Add(Me.txtCCno)
        Me.frmDataLog.Controls.Add(Me.txtCConn)
        Me.frmDataLog.Controls.Add(Me.txtCustc)
        Me.frmDataLog.Controls.Add(Me.cmdNext)
        Me.frmDataLog.Controls.Add(Me.Label36)
        Me.frmDataLog.Controls.Add(Me.Label35)
        Me.frmDataLog.Controls.Add(Me.Label24)
        Me.frmDataLog.Controls.Add(Me.Label23)
        Me.frmDataLog.Controls.Add(Me.Label22)
        Me.frmDataLog.Controls.Add(Me.Label21)
        Me.frmDataLog.Controls.Add(Me.Label20)
        Me.frmDataLog.Controls.Add(Me.lblSub)
        Me.frmDataLog.Controls.Add(Me.lblMain)
        Me.frmDataLog.Controls.Add(Me.Label16)
        Me.frmDataLog.Controls.Add(Me.Label17)
        Me.frmDataLog.Controls.Add(Me.Label18)
        Me.frmDataLog.Controls.Add(Me.Label19)
        Me.frmDataLog.Location = New System.Drawing.Point(756, 278)
        Me.frmDataLog.Name = "frmDataLog"
        Me.frmDataLog.Size = New System.Drawing.Size(742, 420)
        Me.frmDataLog.TabIndex = 65
        Me.frmDataLog.Visible = False
        '
        'imgLogo
        '
        Me.imgLogo.Image = CType(resources.GetObject("imgLogo.Image"), System.Drawing.Image)
        Me.imgLogo.Location = New System.Drawing.Point(240, 35)
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Size = New System.Drawing.Size(32, 32)
        Me.imgLogo.TabIndex = 152
        Me.imgLogo.TabStop = False
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(314, 260)
        Me.txtBranch.MaxLength = 20
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(254, 22)
        Me.txtBranch.TabIndex = 74
        Me.txtBranch.Visible = False
        '
        'txtCemail
        '
        Me.txtCemail.Location = New System.Drawing.Point(313, 202)
        Me.txtCemail.MaxLength = 80
        Me.txtCemail.Name = "txtCemail"
        Me.txtCemail.Size = New System.Drawing.Size(254, 22)
        Me.txtCemail.TabIndex = 72
        '
        'txtCCno
        '
        Me.txtCCno.Location = New System.Drawing.Point(313, 172)
        Me.txtCCno.MaxLength = 20
        Me.txtCCno.Name = "txtCCno"
        Me.txtCCno.Size = New System.Drawing.Size(254, 22)
        Me.txtCCno.TabIndex = 71
        '
        'txtCConn
        '
        Me.txtCConn.Location = New System.Drawing.Point(312, 142)
        Me.txtCConn.MaxLength = 20
        Me.txtCConn.Name = "txtCConn"
        Me.txtCConn.Size = New System.Drawing.Size(254, 22)
        Me.txtCConn.TabIndex = 70
        '
        'txtCustc
        '
        Me.txtCustc.Location = New System.Drawing.Point(313, 231)
        Me.txtCustc.MaxLength = 80
        Me.txtCustc.Name = "txtCustc"
        Me.txtCustc.Size = New System.Drawing.Size(255, 22)
        Me.txtCustc.TabIndex = 73
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(345, 320)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(53, 53)
        Me.cmdNext.TabIndex = 66
        Me.cmdNext.TabStop = False
        Me.cmdNext.Text = "Next/5"
        Me.cmdNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(173, 263)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(43, 13)
        Me.Label36.TabIndex = 151
        Me.Label36.Text = "Branch"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label36.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Location = New System.Drawing.Point(291, 254)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 40)
        Me.Label35.TabIndex = 150
        Me.Label35.Text = "*"
        Me.Label35.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(204, 89)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(285, 13)
        Me.Label24.TabIndex = 84
        Me.Label24.Text = "SYBEMEX may need to contact you regarding your query."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(320, 294)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(116, 13)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "Fields are mandatory"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(291, 285)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 40)
        Me.Label22.TabIndex = 82
        Me.Label22.Text = "*"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(291, 136)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 40)
        Me.Label21.TabIndex = 81
        Me.Label21.Text = "*"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(291, 166)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 40)
        Me.Label20.TabIndex = 80
        Me.Label20.Text = "*"
        '
        'lblSub
        '
        Me.lblSub.AutoSize = True
        Me.lblSub.Location = New System.Drawing.Point(290, 45)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Size = New System.Drawing.Size(185, 13)
        Me.lblSub.TabIndex = 76
        Me.lblSub.Text = "Please enter your customer details."
        '
        'lblMain
        '
        Me.lblMain.AutoSize = True
        Me.lblMain.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMain.Location = New System.Drawing.Point(293, 15)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Size = New System.Drawing.Size(114, 17)
        Me.lblMain.TabIndex = 75
        Me.lblMain.Text = "Customer Details"
        '
        'frmCatM
        '
        Me.frmCatM.Controls.Add(Me.Label15)
        Me.frmCatM.Controls.Add(Me.cmbBranch)
        Me.frmCatM.Controls.Add(Me.cmbNType)
        Me.frmCatM.Controls.Add(Me.cmbSec)
        Me.frmCatM.Controls.Add(Me.cmbStatus)
        Me.frmCatM.Controls.Add(Me.cmbPrgp)
        Me.frmCatM.Controls.Add(Me.cmbWeek)
        Me.frmCatM.Controls.Add(Me.cmbSubgrp)
        Me.frmCatM.Controls.Add(Me.cmbStat)
        Me.frmCatM.Controls.Add(Me.Check5)
        Me.frmCatM.Controls.Add(Me.Check4)
        Me.frmCatM.Controls.Add(Me.Check3)
        Me.frmCatM.Controls.Add(Me.Check2)
        Me.frmCatM.Controls.Add(Me.Check1)
        Me.frmCatM.Controls.Add(Me.txtUComm)
        Me.frmCatM.Controls.Add(Me.cmbPrt)
        Me.frmCatM.Controls.Add(Me.cmbMake)
        Me.frmCatM.Controls.Add(Me.Label13)
        Me.frmCatM.Controls.Add(Me.Label41)
        Me.frmCatM.Controls.Add(Me.Label37)
        Me.frmCatM.Controls.Add(Me.Label14)
        Me.frmCatM.Controls.Add(Me.TdbNotes)
        Me.frmCatM.Location = New System.Drawing.Point(588, 74)
        Me.frmCatM.Name = "frmCatM"
        Me.frmCatM.Size = New System.Drawing.Size(795, 480)
        Me.frmCatM.TabIndex = 40
        Me.frmCatM.TabStop = False
        Me.frmCatM.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(269, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 13)
        Me.Label15.TabIndex = 165
        Me.Label15.Text = "Product Group"
        '
        'cmbBranch
        '
        Me.cmbBranch.DropDownHeight = 104
        Me.cmbBranch.IntegralHeight = False
        Me.cmbBranch.Location = New System.Drawing.Point(49, 34)
        Me.cmbBranch.Name = "cmbBranch"
        Me.cmbBranch.Size = New System.Drawing.Size(98, 21)
        Me.cmbBranch.TabIndex = 163
        Me.cmbBranch.Text = "Combo1"
        Me.cmbBranch.Visible = False
        '
        'cmbNType
        '
        Me.cmbNType.DropDownHeight = 104
        Me.cmbNType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNType.IntegralHeight = False
        Me.cmbNType.Items.AddRange(New Object() {"Normal", "General"})
        Me.cmbNType.Location = New System.Drawing.Point(49, 11)
        Me.cmbNType.Name = "cmbNType"
        Me.cmbNType.Size = New System.Drawing.Size(74, 21)
        Me.cmbNType.TabIndex = 154
        '
        'cmbSec
        '
        Me.cmbSec.DropDownHeight = 104
        Me.cmbSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSec.IntegralHeight = False
        Me.cmbSec.Location = New System.Drawing.Point(728, 59)
        Me.cmbSec.Name = "cmbSec"
        Me.cmbSec.Size = New System.Drawing.Size(58, 21)
        Me.cmbSec.Sorted = True
        Me.cmbSec.TabIndex = 47
        Me.cmbSec.Visible = False
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownHeight = 104
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.IntegralHeight = False
        Me.cmbStatus.Location = New System.Drawing.Point(634, 59)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(94, 21)
        Me.cmbStatus.Sorted = True
        Me.cmbStatus.TabIndex = 46
        Me.cmbStatus.Visible = False
        '
        'cmbPrgp
        '
        Me.cmbPrgp.DropDownHeight = 104
        Me.cmbPrgp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrgp.IntegralHeight = False
        Me.cmbPrgp.Location = New System.Drawing.Point(400, 59)
        Me.cmbPrgp.Name = "cmbPrgp"
        Me.cmbPrgp.Size = New System.Drawing.Size(93, 21)
        Me.cmbPrgp.Sorted = True
        Me.cmbPrgp.TabIndex = 45
        Me.cmbPrgp.Visible = False
        '
        'cmbWeek
        '
        Me.cmbWeek.DropDownHeight = 104
        Me.cmbWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeek.IntegralHeight = False
        Me.cmbWeek.Location = New System.Drawing.Point(647, 10)
        Me.cmbWeek.Name = "cmbWeek"
        Me.cmbWeek.Size = New System.Drawing.Size(139, 21)
        Me.cmbWeek.TabIndex = 59
        Me.cmbWeek.Visible = False
        '
        'cmbSubgrp
        '
        Me.cmbSubgrp.DropDownHeight = 104
        Me.cmbSubgrp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubgrp.IntegralHeight = False
        Me.cmbSubgrp.Location = New System.Drawing.Point(353, 10)
        Me.cmbSubgrp.Name = "cmbSubgrp"
        Me.cmbSubgrp.Size = New System.Drawing.Size(139, 21)
        Me.cmbSubgrp.TabIndex = 41
        '
        'cmbStat
        '
        Me.cmbStat.DropDownHeight = 104
        Me.cmbStat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStat.IntegralHeight = False
        Me.cmbStat.Location = New System.Drawing.Point(209, 10)
        Me.cmbStat.Name = "cmbStat"
        Me.cmbStat.Size = New System.Drawing.Size(52, 21)
        Me.cmbStat.TabIndex = 40
        '
        'Check5
        '
        Me.Check5.Location = New System.Drawing.Point(824, 402)
        Me.Check5.Name = "Check5"
        Me.Check5.Size = New System.Drawing.Size(75, 17)
        Me.Check5.TabIndex = 53
        Me.Check5.Text = "Make"
        Me.Check5.Visible = False
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(824, 425)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(75, 17)
        Me.Check4.TabIndex = 52
        Me.Check4.Text = "Model"
        Me.Check4.Visible = False
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(824, 448)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(75, 17)
        Me.Check3.TabIndex = 51
        Me.Check3.Text = "Sub Model"
        Me.Check3.Visible = False
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(824, 470)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(77, 17)
        Me.Check2.TabIndex = 50
        Me.Check2.Text = "Engine Size"
        Me.Check2.Visible = False
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(824, 493)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(77, 17)
        Me.Check1.TabIndex = 49
        Me.Check1.Text = "Year"
        Me.Check1.Visible = False
        '
        'txtUComm
        '
        Me.txtUComm.Location = New System.Drawing.Point(447, 414)
        Me.txtUComm.MaxLength = 255
        Me.txtUComm.Multiline = True
        Me.txtUComm.Name = "txtUComm"
        Me.txtUComm.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtUComm.Size = New System.Drawing.Size(337, 61)
        Me.txtUComm.TabIndex = 48
        '
        'cmbPrt
        '
        Me.cmbPrt.DropDownHeight = 104
        Me.cmbPrt.IntegralHeight = False
        Me.cmbPrt.Location = New System.Drawing.Point(324, 59)
        Me.cmbPrt.Name = "cmbPrt"
        Me.cmbPrt.Size = New System.Drawing.Size(76, 21)
        Me.cmbPrt.Sorted = True
        Me.cmbPrt.TabIndex = 44
        Me.cmbPrt.Text = "cmbPrt"
        Me.cmbPrt.Visible = False
        '
        'cmbMake
        '
        Me.cmbMake.DropDownHeight = 104
        Me.cmbMake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMake.IntegralHeight = False
        Me.cmbMake.Location = New System.Drawing.Point(3, 59)
        Me.cmbMake.Name = "cmbMake"
        Me.cmbMake.Size = New System.Drawing.Size(88, 21)
        Me.cmbMake.Sorted = True
        Me.cmbMake.TabIndex = 43
        Me.cmbMake.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Navy
        Me.Label41.Location = New System.Drawing.Point(7, 38)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(43, 13)
        Me.Label41.TabIndex = 164
        Me.Label41.Text = "Branch"
        Me.Label41.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(6, 15)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 13)
        Me.Label37.TabIndex = 155
        Me.Label37.Text = "Type"
        '
        'TdbNotes
        '
        Me.TdbNotes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.TdbNotes.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.TdbNotes.ColumnInfo = resources.GetString("TdbNotes.ColumnInfo")
        Me.TdbNotes.EditOptions = CType(96, C1.Win.C1FlexGrid.EditFlags)
        Me.TdbNotes.ExtendLastCol = True
        Me.TdbNotes.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.TdbNotes.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.TdbNotes.Location = New System.Drawing.Point(3, 15)
        Me.TdbNotes.Name = "TdbNotes"
        Me.TdbNotes.Rows.Count = 2
        Me.TdbNotes.Rows.DefaultSize = 19
        Me.TdbNotes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.TdbNotes.Size = New System.Drawing.Size(787, 329)
        Me.TdbNotes.StyleInfo = resources.GetString("TdbNotes.StyleInfo")
        Me.TdbNotes.TabIndex = 42
        Me.TdbNotes.TabStop = False
        '
        'FrmData
        '
        Me.FrmData.Controls.Add(Me.frmQuery)
        Me.FrmData.Controls.Add(Me.frmVrm)
        Me.FrmData.Controls.Add(Me.Label38)
        Me.FrmData.Controls.Add(Me.chkSubModel)
        Me.FrmData.Controls.Add(Me.chkModel)
        Me.FrmData.Controls.Add(Me.txtDataLog)
        Me.FrmData.Controls.Add(Me.grdPref)
        Me.FrmData.Controls.Add(Me.VRMGrid)
        Me.FrmData.Controls.Add(Me.txtYr)
        Me.FrmData.Controls.Add(Me.txtEDYR)
        Me.FrmData.Controls.Add(Me.Label44)
        Me.FrmData.Controls.Add(Me.lblcharLeft)
        Me.FrmData.Controls.Add(Me.Label39)
        Me.FrmData.Controls.Add(Me.lblInfo)
        Me.FrmData.Controls.Add(Me.lblOpcode)
        Me.FrmData.Controls.Add(Me.lblYrOLD)
        Me.FrmData.Controls.Add(Me.lblSModel)
        Me.FrmData.Controls.Add(Me.lblModel)
        Me.FrmData.Controls.Add(Me.lblMake)
        Me.FrmData.Controls.Add(Me.lblVrm)
        Me.FrmData.Controls.Add(Me.lblSecCode)
        Me.FrmData.Controls.Add(Me.lblCustId)
        Me.FrmData.Controls.Add(Me.Label3)
        Me.FrmData.Controls.Add(Me.Label2)
        Me.FrmData.Controls.Add(Me.lblEngS)
        Me.FrmData.Controls.Add(Me.Label29)
        Me.FrmData.Controls.Add(Me.chkGeneral)
        Me.FrmData.Location = New System.Drawing.Point(3, 2)
        Me.FrmData.Name = "FrmData"
        Me.FrmData.Size = New System.Drawing.Size(749, 436)
        Me.FrmData.TabIndex = 0
        Me.FrmData.TabStop = False
        Me.FrmData.Text = "Data Details"
        Me.FrmData.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(440, 95)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(40, 13)
        Me.Label38.TabIndex = 188
        Me.Label38.Text = "ECP ID"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label38.Visible = False
        '
        'frmVrm
        '
        Me.frmVrm.Controls.Add(Me.chkVRM15)
        Me.frmVrm.Controls.Add(Me.Label28)
        Me.frmVrm.Controls.Add(Me.Label27)
        Me.frmVrm.Controls.Add(Me.chkVRM14)
        Me.frmVrm.Controls.Add(Me.chkVRM13)
        Me.frmVrm.Controls.Add(Me.chkVRM12)
        Me.frmVrm.Controls.Add(Me.chkYr)
        Me.frmVrm.Controls.Add(Me.chkVRM11)
        Me.frmVrm.Controls.Add(Me.chkEngS)
        Me.frmVrm.Controls.Add(Me.chkVRM10)
        Me.frmVrm.Controls.Add(Me.chkVRM9)
        Me.frmVrm.Controls.Add(Me.chkVRM8)
        Me.frmVrm.Controls.Add(Me.chkVRM7)
        Me.frmVrm.Controls.Add(Me.chkVRM6)
        Me.frmVrm.Controls.Add(Me.chkVRM5)
        Me.frmVrm.Controls.Add(Me.chkVRM4)
        Me.frmVrm.Controls.Add(Me.chkVRM3)
        Me.frmVrm.Controls.Add(Me.chkVRM2)
        Me.frmVrm.Controls.Add(Me.chkVRM1)
        Me.frmVrm.Controls.Add(Me.chkVRM0)
        Me.frmVrm.Controls.Add(Me.txtVrmcom)
        Me.frmVrm.Controls.Add(Me.Label26)
        Me.frmVrm.Controls.Add(Me.Label25)
        Me.frmVrm.Controls.Add(Me.Label8)
        Me.frmVrm.Controls.Add(Me.Label7)
        Me.frmVrm.Controls.Add(Me.Label5)
        Me.frmVrm.Location = New System.Drawing.Point(12, 120)
        Me.frmVrm.Name = "frmVrm"
        Me.frmVrm.Size = New System.Drawing.Size(587, 423)
        Me.frmVrm.TabIndex = 2
        Me.frmVrm.Visible = False
        '
        'chkVRM15
        '
        Me.chkVRM15.Location = New System.Drawing.Point(325, 192)
        Me.chkVRM15.Name = "chkVRM15"
        Me.chkVRM15.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM15.TabIndex = 101
        Me.chkVRM15.Text = "KW"
        '
        'frmQuery
        '
        Me.frmQuery.Controls.Add(Me.Label12)
        Me.frmQuery.Controls.Add(Me.cmbLSR)
        Me.frmQuery.Controls.Add(Me.cmbSupplier)
        Me.frmQuery.Controls.Add(Me.cmbQuery)
        Me.frmQuery.Controls.Add(Me.Label113)
        Me.frmQuery.Controls.Add(Me.Label111)
        Me.frmQuery.Location = New System.Drawing.Point(492, 127)
        Me.frmQuery.Name = "frmQuery"
        Me.frmQuery.Size = New System.Drawing.Size(582, 158)
        Me.frmQuery.TabIndex = 78
        Me.frmQuery.TabStop = False
        Me.frmQuery.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(17, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 13)
        Me.Label12.TabIndex = 150
        Me.Label12.Text = "Data query type"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbLSR
        '
        Me.cmbLSR.DropDownHeight = 104
        Me.cmbLSR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLSR.IntegralHeight = False
        Me.cmbLSR.Location = New System.Drawing.Point(171, 93)
        Me.cmbLSR.Name = "cmbLSR"
        Me.cmbLSR.Size = New System.Drawing.Size(170, 21)
        Me.cmbLSR.TabIndex = 148
        Me.cmbLSR.Visible = False
        '
        'cmbSupplier
        '
        Me.cmbSupplier.DropDownHeight = 104
        Me.cmbSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSupplier.IntegralHeight = False
        Me.cmbSupplier.Location = New System.Drawing.Point(171, 55)
        Me.cmbSupplier.Name = "cmbSupplier"
        Me.cmbSupplier.Size = New System.Drawing.Size(170, 21)
        Me.cmbSupplier.TabIndex = 146
        Me.cmbSupplier.Visible = False
        '
        'cmbQuery
        '
        Me.cmbQuery.DropDownHeight = 104
        Me.cmbQuery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQuery.IntegralHeight = False
        Me.cmbQuery.Items.AddRange(New Object() {"Incorrect Part number", "Part Not On File", "Lost Sale", "Other"})
        Me.cmbQuery.Location = New System.Drawing.Point(171, 19)
        Me.cmbQuery.Name = "cmbQuery"
        Me.cmbQuery.Size = New System.Drawing.Size(170, 21)
        Me.cmbQuery.TabIndex = 78
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.ForeColor = System.Drawing.Color.Navy
        Me.Label113.Location = New System.Drawing.Point(17, 97)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(93, 13)
        Me.Label113.TabIndex = 149
        Me.Label113.Text = "Lost Sale Reason"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label113.Visible = False
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.ForeColor = System.Drawing.Color.Navy
        Me.Label111.Location = New System.Drawing.Point(16, 59)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(157, 13)
        Me.Label111.TabIndex = 147
        Me.Label111.Text = "Supplier (Query intended for)"
        Me.Label111.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(518, 93)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(82, 13)
        Me.Label28.TabIndex = 190
        Me.Label28.Text = "Operator code"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(489, 138)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(73, 13)
        Me.Label27.TabIndex = 189
        Me.Label27.Text = "Customer ID."
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkVRM14
        '
        Me.chkVRM14.Location = New System.Drawing.Point(325, 172)
        Me.chkVRM14.Name = "chkVRM14"
        Me.chkVRM14.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM14.TabIndex = 100
        Me.chkVRM14.Text = "BHP"
        '
        'chkVRM13
        '
        Me.chkVRM13.Location = New System.Drawing.Point(325, 153)
        Me.chkVRM13.Name = "chkVRM13"
        Me.chkVRM13.Size = New System.Drawing.Size(136, 17)
        Me.chkVRM13.TabIndex = 99
        Me.chkVRM13.Text = "Number of Gears"
        '
        'chkVRM12
        '
        Me.chkVRM12.Location = New System.Drawing.Point(325, 135)
        Me.chkVRM12.Name = "chkVRM12"
        Me.chkVRM12.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM12.TabIndex = 98
        Me.chkVRM12.Text = "Colour"
        '
        'chkYr
        '
        Me.chkYr.Checked = True
        Me.chkYr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkYr.ForeColor = System.Drawing.Color.Navy
        Me.chkYr.Location = New System.Drawing.Point(507, 257)
        Me.chkYr.Name = "chkYr"
        Me.chkYr.Size = New System.Drawing.Size(77, 18)
        Me.chkYr.TabIndex = 26
        Me.chkYr.Text = "Start Year"
        '
        'chkVRM11
        '
        Me.chkVRM11.Location = New System.Drawing.Point(325, 117)
        Me.chkVRM11.Name = "chkVRM11"
        Me.chkVRM11.Size = New System.Drawing.Size(135, 17)
        Me.chkVRM11.TabIndex = 97
        Me.chkVRM11.Text = "Date First Registered"
        '
        'chkEngS
        '
        Me.chkEngS.Checked = True
        Me.chkEngS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEngS.ForeColor = System.Drawing.Color.Navy
        Me.chkEngS.Location = New System.Drawing.Point(482, 215)
        Me.chkEngS.Name = "chkEngS"
        Me.chkEngS.Size = New System.Drawing.Size(86, 18)
        Me.chkEngS.TabIndex = 21
        Me.chkEngS.Text = "Engine Size"
        '
        'chkVRM10
        '
        Me.chkVRM10.Location = New System.Drawing.Point(325, 98)
        Me.chkVRM10.Name = "chkVRM10"
        Me.chkVRM10.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM10.TabIndex = 96
        Me.chkVRM10.Text = "Door Plan"
        '
        'chkVRM9
        '
        Me.chkVRM9.Location = New System.Drawing.Point(325, 80)
        Me.chkVRM9.Name = "chkVRM9"
        Me.chkVRM9.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM9.TabIndex = 95
        Me.chkVRM9.Text = "VIN"
        '
        'chkVRM8
        '
        Me.chkVRM8.Location = New System.Drawing.Point(325, 61)
        Me.chkVRM8.Name = "chkVRM8"
        Me.chkVRM8.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM8.TabIndex = 94
        Me.chkVRM8.Text = "Engine No"
        '
        'chkVRM7
        '
        Me.chkVRM7.Location = New System.Drawing.Point(124, 195)
        Me.chkVRM7.Name = "chkVRM7"
        Me.chkVRM7.Size = New System.Drawing.Size(93, 17)
        Me.chkVRM7.TabIndex = 93
        Me.chkVRM7.Text = "Transmission"
        '
        'chkVRM6
        '
        Me.chkVRM6.Location = New System.Drawing.Point(124, 175)
        Me.chkVRM6.Name = "chkVRM6"
        Me.chkVRM6.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM6.TabIndex = 92
        Me.chkVRM6.Text = "Engine CC"
        '
        'chkVRM5
        '
        Me.chkVRM5.Location = New System.Drawing.Point(124, 155)
        Me.chkVRM5.Name = "chkVRM5"
        Me.chkVRM5.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM5.TabIndex = 91
        Me.chkVRM5.Text = "Fuel Type"
        '
        'chkVRM4
        '
        Me.chkVRM4.Location = New System.Drawing.Point(124, 136)
        Me.chkVRM4.Name = "chkVRM4"
        Me.chkVRM4.Size = New System.Drawing.Size(132, 17)
        Me.chkVRM4.TabIndex = 90
        Me.chkVRM4.Text = "Year of Manufacture"
        '
        'chkVRM3
        '
        Me.chkVRM3.Location = New System.Drawing.Point(124, 117)
        Me.chkVRM3.Name = "chkVRM3"
        Me.chkVRM3.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM3.TabIndex = 89
        Me.chkVRM3.Text = "Engine Size"
        '
        'chkVRM2
        '
        Me.chkVRM2.Location = New System.Drawing.Point(124, 99)
        Me.chkVRM2.Name = "chkVRM2"
        Me.chkVRM2.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM2.TabIndex = 88
        Me.chkVRM2.Text = "Sub Model"
        '
        'chkVRM1
        '
        Me.chkVRM1.Location = New System.Drawing.Point(124, 80)
        Me.chkVRM1.Name = "chkVRM1"
        Me.chkVRM1.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM1.TabIndex = 87
        Me.chkVRM1.Text = "Model"
        '
        'chkVRM0
        '
        Me.chkVRM0.Location = New System.Drawing.Point(124, 61)
        Me.chkVRM0.Name = "chkVRM0"
        Me.chkVRM0.Size = New System.Drawing.Size(89, 17)
        Me.chkVRM0.TabIndex = 86
        Me.chkVRM0.Text = "Make"
        '
        'txtVrmcom
        '
        Me.txtVrmcom.Location = New System.Drawing.Point(124, 256)
        Me.txtVrmcom.MaxLength = 220
        Me.txtVrmcom.Multiline = True
        Me.txtVrmcom.Name = "txtVrmcom"
        Me.txtVrmcom.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtVrmcom.Size = New System.Drawing.Size(325, 61)
        Me.txtVrmcom.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(39, 256)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(84, 13)
        Me.Label26.TabIndex = 102
        Me.Label26.Text = "Field Comment"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(111, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(318, 17)
        Me.Label25.TabIndex = 85
        Me.Label25.Text = "Please select the query type from the fields below"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(39, 352)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Customer ID."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(411, 378)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "User comments if applicable"
        Me.Label7.Visible = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(124, 350)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 18)
        Me.Label5.TabIndex = 13
        '
        'chkSubModel
        '
        Me.chkSubModel.Checked = True
        Me.chkSubModel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubModel.ForeColor = System.Drawing.Color.Navy
        Me.chkSubModel.Location = New System.Drawing.Point(353, 182)
        Me.chkSubModel.Name = "chkSubModel"
        Me.chkSubModel.Size = New System.Drawing.Size(82, 18)
        Me.chkSubModel.TabIndex = 20
        Me.chkSubModel.Text = "Sub Model"
        '
        'chkModel
        '
        Me.chkModel.Checked = True
        Me.chkModel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkModel.ForeColor = System.Drawing.Color.Navy
        Me.chkModel.Location = New System.Drawing.Point(353, 157)
        Me.chkModel.Name = "chkModel"
        Me.chkModel.Size = New System.Drawing.Size(75, 18)
        Me.chkModel.TabIndex = 19
        Me.chkModel.Text = "Model"
        '
        'chkMake
        '
        Me.chkMake.Checked = True
        Me.chkMake.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMake.ForeColor = System.Drawing.Color.Navy
        Me.chkMake.Location = New System.Drawing.Point(836, 244)
        Me.chkMake.Name = "chkMake"
        Me.chkMake.Size = New System.Drawing.Size(10, 10)
        Me.chkMake.TabIndex = 18
        Me.chkMake.Text = "Make"
        Me.chkMake.Visible = False
        '
        'txtDataLog
        '
        Me.txtDataLog.Location = New System.Drawing.Point(293, 298)
        Me.txtDataLog.MaxLength = 245
        Me.txtDataLog.Multiline = True
        Me.txtDataLog.Name = "txtDataLog"
        Me.txtDataLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDataLog.Size = New System.Drawing.Size(337, 61)
        Me.txtDataLog.TabIndex = 0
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
        Me.grdPref.Location = New System.Drawing.Point(166, 19)
        Me.grdPref.Name = "grdPref"
        Me.grdPref.Rows.Count = 10
        Me.grdPref.Rows.DefaultSize = 19
        Me.grdPref.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.grdPref.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.grdPref.Size = New System.Drawing.Size(575, 38)
        Me.grdPref.StyleInfo = resources.GetString("grdPref.StyleInfo")
        Me.grdPref.TabIndex = 7
        Me.grdPref.TabStop = False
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
        Me.VRMGrid.KeyActionTab = CType(3, C1.Win.C1FlexGrid.KeyActionEnum)
        Me.VRMGrid.Location = New System.Drawing.Point(5, 41)
        Me.VRMGrid.Name = "VRMGrid"
        Me.VRMGrid.Rows.Count = 2
        Me.VRMGrid.Rows.DefaultSize = 19
        Me.VRMGrid.Rows.Fixed = 0
        Me.VRMGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.VRMGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.VRMGrid.Size = New System.Drawing.Size(149, 393)
        Me.VRMGrid.StyleInfo = resources.GetString("VRMGrid.StyleInfo")
        Me.VRMGrid.TabIndex = 16
        Me.VRMGrid.TabStop = False
        '
        'txtYr
        '
        Me.txtYr.Location = New System.Drawing.Point(440, 230)
        Me.txtYr.MaxLength = 20
        Me.txtYr.Name = "txtYr"
        Me.txtYr.Size = New System.Drawing.Size(113, 22)
        Me.txtYr.TabIndex = 184
        '
        'txtEDYR
        '
        Me.txtEDYR.Location = New System.Drawing.Point(440, 254)
        Me.txtEDYR.Name = "txtEDYR"
        Me.txtEDYR.Size = New System.Drawing.Size(113, 22)
        Me.txtEDYR.TabIndex = 181
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Navy
        Me.Label44.Location = New System.Drawing.Point(371, 257)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(51, 13)
        Me.Label44.TabIndex = 180
        Me.Label44.Text = "End Year"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcharLeft
        '
        Me.lblcharLeft.Location = New System.Drawing.Point(630, 277)
        Me.lblcharLeft.Name = "lblcharLeft"
        Me.lblcharLeft.Size = New System.Drawing.Size(117, 13)
        Me.lblcharLeft.TabIndex = 165
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Window
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label39.Location = New System.Drawing.Point(522, 92)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(116, 18)
        Me.Label39.TabIndex = 157
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.ForeColor = System.Drawing.Color.Red
        Me.lblInfo.Location = New System.Drawing.Point(293, 370)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(375, 35)
        Me.lblInfo.TabIndex = 153
        Me.lblInfo.Text = "General Note for Part Number is non application specific.   The note will appear " & _
            "for this part number against every application for this supplier."
        Me.lblInfo.Visible = False
        '
        'lblOpcode
        '
        Me.lblOpcode.BackColor = System.Drawing.SystemColors.Window
        Me.lblOpcode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOpcode.Location = New System.Drawing.Point(293, 92)
        Me.lblOpcode.Name = "lblOpcode"
        Me.lblOpcode.Size = New System.Drawing.Size(116, 18)
        Me.lblOpcode.TabIndex = 62
        Me.lblOpcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblYrOLD
        '
        Me.lblYrOLD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYrOLD.Location = New System.Drawing.Point(675, 459)
        Me.lblYrOLD.Name = "lblYrOLD"
        Me.lblYrOLD.Size = New System.Drawing.Size(116, 18)
        Me.lblYrOLD.TabIndex = 27
        Me.lblYrOLD.Visible = False
        '
        'lblSModel
        '
        Me.lblSModel.BackColor = System.Drawing.SystemColors.Window
        Me.lblSModel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSModel.Location = New System.Drawing.Point(440, 180)
        Me.lblSModel.Name = "lblSModel"
        Me.lblSModel.Size = New System.Drawing.Size(116, 18)
        Me.lblSModel.TabIndex = 24
        Me.lblSModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblModel
        '
        Me.lblModel.BackColor = System.Drawing.SystemColors.Window
        Me.lblModel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblModel.Location = New System.Drawing.Point(440, 155)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(116, 18)
        Me.lblModel.TabIndex = 23
        Me.lblModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMake
        '
        Me.lblMake.BackColor = System.Drawing.SystemColors.Window
        Me.lblMake.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMake.Location = New System.Drawing.Point(440, 130)
        Me.lblMake.Name = "lblMake"
        Me.lblMake.Size = New System.Drawing.Size(116, 18)
        Me.lblMake.TabIndex = 22
        Me.lblMake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVrm
        '
        Me.lblVrm.BackColor = System.Drawing.SystemColors.Window
        Me.lblVrm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVrm.Location = New System.Drawing.Point(5, 19)
        Me.lblVrm.Name = "lblVrm"
        Me.lblVrm.Size = New System.Drawing.Size(152, 17)
        Me.lblVrm.TabIndex = 17
        '
        'lblSecCode
        '
        Me.lblSecCode.BackColor = System.Drawing.SystemColors.Window
        Me.lblSecCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSecCode.Location = New System.Drawing.Point(522, 68)
        Me.lblSecCode.Name = "lblSecCode"
        Me.lblSecCode.Size = New System.Drawing.Size(116, 18)
        Me.lblSecCode.TabIndex = 12
        Me.lblSecCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustId
        '
        Me.lblCustId.BackColor = System.Drawing.SystemColors.Window
        Me.lblCustId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCustId.Location = New System.Drawing.Point(293, 68)
        Me.lblCustId.Name = "lblCustId"
        Me.lblCustId.Size = New System.Drawing.Size(116, 18)
        Me.lblCustId.TabIndex = 11
        Me.lblCustId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(440, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Section code"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(210, 301)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Note"
        '
        'lblEngS
        '
        Me.lblEngS.BackColor = System.Drawing.SystemColors.Window
        Me.lblEngS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEngS.Location = New System.Drawing.Point(440, 205)
        Me.lblEngS.Name = "lblEngS"
        Me.lblEngS.Size = New System.Drawing.Size(116, 18)
        Me.lblEngS.TabIndex = 25
        Me.lblEngS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(371, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 13)
        Me.Label29.TabIndex = 187
        Me.Label29.Text = "Make"
        '
        'chkGeneral
        '
        Me.chkGeneral.ForeColor = System.Drawing.Color.Navy
        Me.chkGeneral.Location = New System.Drawing.Point(353, 276)
        Me.chkGeneral.Name = "chkGeneral"
        Me.chkGeneral.Size = New System.Drawing.Size(183, 18)
        Me.chkGeneral.TabIndex = 152
        Me.chkGeneral.Text = "General Note For Part Number"
        Me.chkGeneral.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(210, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 13)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Operator code"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(210, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Customer ID."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label11.Visible = False
        '
        'frmStatus
        '
        Me.frmStatus.Controls.Add(Me.lblStatus)
        Me.frmStatus.Location = New System.Drawing.Point(868, 264)
        Me.frmStatus.Name = "frmStatus"
        Me.frmStatus.Size = New System.Drawing.Size(350, 46)
        Me.frmStatus.TabIndex = 33
        Me.frmStatus.TabStop = False
        Me.frmStatus.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.Navy
        Me.lblStatus.Location = New System.Drawing.Point(5, 21)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(342, 13)
        Me.lblStatus.TabIndex = 33
        Me.lblStatus.Text = "Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmPword
        '
        Me.frmPword.Controls.Add(Me.fraSharedNote)
        Me.frmPword.Controls.Add(Me.cmdOk)
        Me.frmPword.Controls.Add(Me.cmdCancel)
        Me.frmPword.Controls.Add(Me.txtPword)
        Me.frmPword.Controls.Add(Me.Label4)
        Me.frmPword.Location = New System.Drawing.Point(836, 6)
        Me.frmPword.Name = "frmPword"
        Me.frmPword.Size = New System.Drawing.Size(300, 196)
        Me.frmPword.TabIndex = 30
        Me.frmPword.TabStop = False
        Me.frmPword.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(153, 135)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(53, 53)
        Me.cmdOk.TabIndex = 164
        Me.cmdOk.TabStop = False
        Me.cmdOk.Text = "OK/4"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(95, 135)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(59, 53)
        Me.cmdCancel.TabIndex = 163
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel/3"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtPword
        '
        Me.txtPword.Location = New System.Drawing.Point(106, 92)
        Me.txtPword.MaxLength = 20
        Me.txtPword.Name = "txtPword"
        Me.txtPword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPword.Size = New System.Drawing.Size(91, 22)
        Me.txtPword.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(84, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 17)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Please enter password"
        '
        'lblPrintNote
        '
        Me.lblPrintNote.AutoSize = True
        Me.lblPrintNote.ForeColor = System.Drawing.Color.Navy
        Me.lblPrintNote.Location = New System.Drawing.Point(380, 524)
        Me.lblPrintNote.Name = "lblPrintNote"
        Me.lblPrintNote.Size = New System.Drawing.Size(150, 13)
        Me.lblPrintNote.TabIndex = 185
        Me.lblPrintNote.Text = "Print note on Invoice - P = 1"
        Me.lblPrintNote.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPrintNote.Visible = False
        '
        'lblStatusFlags1
        '
        Me.lblStatusFlags1.AutoSize = True
        Me.lblStatusFlags1.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusFlags1.Location = New System.Drawing.Point(497, 494)
        Me.lblStatusFlags1.Name = "lblStatusFlags1"
        Me.lblStatusFlags1.Size = New System.Drawing.Size(73, 13)
        Me.lblStatusFlags1.TabIndex = 37
        Me.lblStatusFlags1.Text = "1 = Live note"
        Me.lblStatusFlags1.Visible = False
        '
        'lblStatusFlags2
        '
        Me.lblStatusFlags2.AutoSize = True
        Me.lblStatusFlags2.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusFlags2.Location = New System.Drawing.Point(497, 507)
        Me.lblStatusFlags2.Name = "lblStatusFlags2"
        Me.lblStatusFlags2.Size = New System.Drawing.Size(101, 13)
        Me.lblStatusFlags2.TabIndex = 36
        Me.lblStatusFlags2.Text = "2 = Obsolete note"
        Me.lblStatusFlags2.Visible = False
        '
        'lblRecFnd
        '
        Me.lblRecFnd.AutoSize = True
        Me.lblRecFnd.ForeColor = System.Drawing.Color.Navy
        Me.lblRecFnd.Location = New System.Drawing.Point(670, 494)
        Me.lblRecFnd.Name = "lblRecFnd"
        Me.lblRecFnd.Size = New System.Drawing.Size(87, 13)
        Me.lblRecFnd.TabIndex = 35
        Me.lblRecFnd.Text = "Notes found : 0"
        Me.lblRecFnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblRecFnd.Visible = False
        '
        'ToolTipGrid
        '
        Me.ToolTipGrid.AutomaticDelay = 10
        Me.ToolTipGrid.AutoPopDelay = 5000
        Me.ToolTipGrid.InitialDelay = 10
        Me.ToolTipGrid.ReshowDelay = 2
        '
        'lblStatusFlags0
        '
        Me.lblStatusFlags0.AutoSize = True
        Me.lblStatusFlags0.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusFlags0.Location = New System.Drawing.Point(497, 481)
        Me.lblStatusFlags0.Name = "lblStatusFlags0"
        Me.lblStatusFlags0.Size = New System.Drawing.Size(114, 13)
        Me.lblStatusFlags0.TabIndex = 250
        Me.lblStatusFlags0.Text = "0 = Need verification"
        Me.lblStatusFlags0.Visible = False
        '
        'lblStatusFlags
        '
        Me.lblStatusFlags.AutoSize = True
        Me.lblStatusFlags.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusFlags.Location = New System.Drawing.Point(420, 494)
        Me.lblStatusFlags.Name = "lblStatusFlags"
        Me.lblStatusFlags.Size = New System.Drawing.Size(67, 13)
        Me.lblStatusFlags.TabIndex = 251
        Me.lblStatusFlags.Text = "Status flags"
        Me.lblStatusFlags.Visible = False
        '
        'FrmLogDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1426, 496)
        Me.Controls.Add(Me.lblStatusFlags)
        Me.Controls.Add(Me.lblStatusFlags0)
        Me.Controls.Add(Me.frmFback)
        Me.Controls.Add(Me.frmDataLog)
        Me.Controls.Add(Me.frmPword)
        Me.Controls.Add(Me.frmUCAT)
        Me.Controls.Add(Me.frmStatus)
        Me.Controls.Add(Me.chkMake)
        Me.Controls.Add(Me.lblPrintNote)
        Me.Controls.Add(Me.lblStatusFlags1)
        Me.Controls.Add(Me.lblStatusFlags2)
        Me.Controls.Add(Me.lblRecFnd)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.FrmData)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmLogDetails"
        Me.ShowIcon = False
        Me.Text = " "
        Me.VisualStyleHolder = CType(0, C1.Win.C1Ribbon.VisualStyle)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.frmUCAT.ResumeLayout(False)
        Me.frmUCAT.PerformLayout()
        Me.frmList.ResumeLayout(False)
        Me.frmList.PerformLayout()
        CType(Me.tdbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripList.ResumeLayout(False)
        Me.ToolStripList.PerformLayout()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripUcat.ResumeLayout(False)
        Me.ToolStripUcat.PerformLayout()
        Me.fraSharedNote.ResumeLayout(False)
        CType(Me.tdbListNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripSN.ResumeLayout(False)
        Me.ToolStripSN.PerformLayout()
        Me.frmFback.ResumeLayout(False)
        Me.frmDataLog.ResumeLayout(False)
        Me.frmDataLog.PerformLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmCatM.ResumeLayout(False)
        Me.frmCatM.PerformLayout()
        CType(Me.TdbNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrmData.ResumeLayout(False)
        Me.FrmData.PerformLayout()
        Me.frmVrm.ResumeLayout(False)
        Me.frmVrm.PerformLayout()
        Me.frmQuery.ResumeLayout(False)
        Me.frmQuery.PerformLayout()
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VRMGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmStatus.ResumeLayout(False)
        Me.frmPword.ResumeLayout(False)
        Me.frmPword.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
