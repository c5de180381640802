Namespace Dalnoren
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdCancel = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdBuyGuide = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdBuyGuide = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNotes = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdNotes = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdGen = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdGen = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExhaust = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdExhaust = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdIncParts = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdIncParts = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdStockMB = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdStockMB = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdComp = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdComp = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdPrint = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdXref = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdXRef = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFback = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdFback = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdWsT = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdWsT = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSecondLineSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRepNext = New System.Windows.Forms.Button()
        Me.cmdCatPart = New System.Windows.Forms.Button()
        Me.cmdGcancel = New System.Windows.Forms.Button()
        Me.cmdInclude = New System.Windows.Forms.Button()
        Me.cmdEPSDQ7 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdSprod = New System.Windows.Forms.Button()
        Me.tdbCart = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cmdPOS7 = New System.Windows.Forms.Button()
        Me.cmdPOS6 = New System.Windows.Forms.Button()
        Me.cmdPOS5 = New System.Windows.Forms.Button()
        Me.cmdPOS4 = New System.Windows.Forms.Button()
        Me.cmdPOS3 = New System.Windows.Forms.Button()
        Me.cmdPOS2 = New System.Windows.Forms.Button()
        Me.cmdPOS1 = New System.Windows.Forms.Button()
        Me.cmdFPS = New System.Windows.Forms.Button()
        Me.cmdPOS0 = New System.Windows.Forms.Button()
        Me.frmSel = New System.Windows.Forms.GroupBox()
        Me.txtYr = New System.Windows.Forms.TextBox()
        Me.lstSelYear = New System.Windows.Forms.ListBox()
        Me.lstSelEng = New System.Windows.Forms.ListBox()
        Me.lstSelSmod = New System.Windows.Forms.ListBox()
        Me.lstSelMod = New System.Windows.Forms.ListBox()
        Me.lstSelMake = New System.Windows.Forms.ListBox()
        Me.cmdPageShow = New System.Windows.Forms.Button()
        Me.cmdFitTimes = New System.Windows.Forms.Button()
        Me.cmdEPSDQ4 = New System.Windows.Forms.Button()
        Me.cmdEPSDQ3 = New System.Windows.Forms.Button()
        Me.frmVIN = New System.Windows.Forms.GroupBox()
        Me.cmdLookup = New System.Windows.Forms.Button()
        Me.cmbVRMMod2 = New System.Windows.Forms.ComboBox()
        Me.cmbVRMMod = New System.Windows.Forms.ComboBox()
        Me.tdbVRM = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tdbVRMhist = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.lblHistory = New System.Windows.Forms.Label()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.cmdIMGRec = New System.Windows.Forms.Button()
        Me.cmdEPSDQ2 = New System.Windows.Forms.Button()
        Me.cmdEPSDQ0 = New System.Windows.Forms.Button()
        Me.frmPword = New System.Windows.Forms.Panel()
        Me.cmdPWok = New System.Windows.Forms.Button()
        Me.cmdPWCncl = New System.Windows.Forms.Button()
        Me.txtPword = New System.Windows.Forms.TextBox()
        Me.lblPword = New System.Windows.Forms.Label()
        Me.frmVinD = New System.Windows.Forms.GroupBox()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.lblBod = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblMB = New System.Windows.Forms.Label()
        Me.lblYRB = New System.Windows.Forms.Label()
        Me.lblMod = New System.Windows.Forms.Label()
        Me.lblAP = New System.Windows.Forms.Label()
        Me.lblProd = New System.Windows.Forms.Label()
        Me.lblMFG = New System.Windows.Forms.Label()
        Me.lblNO = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdEPSDQ1 = New System.Windows.Forms.Button()
        Me.frmGrpS = New System.Windows.Forms.GroupBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdSclose = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lstPg = New System.Windows.Forms.ListBox()
        Me.lstSg = New System.Windows.Forms.ListBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.txtECPSC1 = New System.Windows.Forms.TextBox()
        Me.lstProdCodeLevel = New System.Windows.Forms.ListBox()
        Me.cmdPrintVRM = New System.Windows.Forms.Button()
        Me.cmbFilter15 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter14 = New System.Windows.Forms.ComboBox()
        Me.txtECPSC0 = New System.Windows.Forms.TextBox()
        Me.txtWebS = New System.Windows.Forms.TextBox()
        Me.cmdWS = New System.Windows.Forms.Button()
        Me.cmdTestNet = New System.Windows.Forms.Button()
        Me.cmdVIND = New System.Windows.Forms.Button()
        Me.cmdMoreVRM = New System.Windows.Forms.Button()
        Me.txtPrtFly = New System.Windows.Forms.TextBox()
        Me.cmdPicF = New System.Windows.Forms.Button()
        Me.cmbFilter13 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter12 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter11 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter10 = New System.Windows.Forms.ComboBox()
        Me.cmdHclose = New System.Windows.Forms.Button()
        Me.cmdHistory = New System.Windows.Forms.Button()
        Me.cmdRVRM = New System.Windows.Forms.Button()
        Me.cmbFilter9 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter8 = New System.Windows.Forms.ComboBox()
        Me.VRMGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cmdVented = New System.Windows.Forms.Button()
        Me.cmdSolid = New System.Windows.Forms.Button()
        Me.cmdShowAll = New System.Windows.Forms.Button()
        Me.cmdAllSubGrps = New System.Windows.Forms.Button()
        Me.cmbOeTypes = New System.Windows.Forms.ComboBox()
        Me.cmbBrSup = New System.Windows.Forms.ComboBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.cmdDummy = New System.Windows.Forms.Button()
        Me.cmdAddtoMulti = New System.Windows.Forms.Button()
        Me.cmdVrm = New System.Windows.Forms.Button()
        Me.lstPrgGrp = New System.Windows.Forms.ListBox()
        Me.lstSubGrp = New System.Windows.Forms.ListBox()
        Me.cmbSubGrp = New System.Windows.Forms.ComboBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.lstMulti = New System.Windows.Forms.ListBox()
        Me.cmdFull = New System.Windows.Forms.Button()
        Me.cmdZoom = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.Image9 = New System.Windows.Forms.PictureBox()
        Me.lstSupplier = New System.Windows.Forms.ListBox()
        Me.cmbFilter7 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter6 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter5 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter0 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter1 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter2 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter3 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter4 = New System.Windows.Forms.ComboBox()
        Me.cmbSubMod = New System.Windows.Forms.ComboBox()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.cmbPrgGrp = New System.Windows.Forms.ComboBox()
        Me.cmbEng = New System.Windows.Forms.ComboBox()
        Me.cmbMod = New System.Windows.Forms.ComboBox()
        Me.cmbMake = New System.Windows.Forms.ComboBox()
        Me.cmbVrmLast = New System.Windows.Forms.ComboBox()
        Me.tdbAPartInfo = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tdbParts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.GrdPrtInfo = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.frmGlass = New System.Windows.Forms.GroupBox()
        Me.GrdGlass = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cmbGLab = New System.Windows.Forms.ComboBox()
        Me.lstGitems = New System.Windows.Forms.ListBox()
        Me.lstGCompS = New System.Windows.Forms.ListBox()
        Me.lstGComp = New System.Windows.Forms.ListBox()
        Me.cmdJob = New System.Windows.Forms.Button()
        Me.lstGlassDer = New System.Windows.Forms.ListBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblMdlGrp = New System.Windows.Forms.Label()
        Me.lblGlass = New System.Windows.Forms.Label()
        Me.GrdHistory = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblECPCar = New System.Windows.Forms.Label()
        Me.lblECPCust = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblTotRec = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblRegno = New System.Windows.Forms.Label()
        Me.lblVin = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.mnuExit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAllSupp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCurrSupp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDistinct = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRem = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemRed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExpandGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMultiSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDrillDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSuppDiff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGeneral = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSuppPref = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuy = New System.Windows.Forms.ToolStripSeparator()
        Me.mnusinfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuzy = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLogData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVRMq = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuz = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuResp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuECPResponse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVRMresp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnux = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLogVrm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCatM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuzx = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLost = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuzz = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSysInf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParam = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuzw = New System.Windows.Forms.ToolStripSeparator()
        Me.mnudisc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWhatsnew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFax = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimLbl = New System.Windows.Forms.Timer(Me.components)
        Me.TimGen = New System.Windows.Forms.Timer(Me.components)
        Me.cmdClearMulti = New System.Windows.Forms.Button()
        Me.cmdDisplay = New System.Windows.Forms.Button()
        Me.imgSYBEMEX = New System.Windows.Forms.PictureBox()
        Me.picFPS = New System.Windows.Forms.PictureBox()
        Me.imgUPART = New System.Windows.Forms.PictureBox()
        Me.picWhatsn2 = New System.Windows.Forms.PictureBox()
        Me.picWhatsn1 = New System.Windows.Forms.PictureBox()
        Me.picWhatsn0 = New System.Windows.Forms.PictureBox()
        Me.picCross = New System.Windows.Forms.PictureBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.tdbCart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmSel.SuspendLayout()
        Me.frmVIN.SuspendLayout()
        CType(Me.tdbVRM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbVRMhist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmPword.SuspendLayout()
        Me.frmVinD.SuspendLayout()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmGrpS.SuspendLayout()
        CType(Me.VRMGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame9.SuspendLayout()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbParts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmGlass.SuspendLayout()
        CType(Me.GrdGlass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuExit.SuspendLayout()
        Me.mnuRem.SuspendLayout()
        Me.mnuGeneral.SuspendLayout()
        CType(Me.imgSYBEMEX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUPART, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWhatsn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWhatsn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWhatsn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCross, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picCross.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdCancel, Me.tsscmdCancel, Me.cmdBuyGuide, Me.tsscmdBuyGuide, Me.cmdNotes, Me.tsscmdNotes, Me.cmdGen, Me.tsscmdGen, Me.cmdExhaust, Me.tsscmdExhaust, Me.cmdIncParts, Me.tsscmdIncParts, Me.cmdStockMB, Me.tsscmdStockMB, Me.cmdComp, Me.tsscmdComp, Me.cmdPrint, Me.tsscmdPrint, Me.cmdXref, Me.tsscmdXRef, Me.cmdFback, Me.tsscmdFback, Me.cmdWsT, Me.tsscmdWsT, Me.ToolStripSecondLineSeparator0})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 488)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(724, 110)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.AutoSize = False
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(1, 53)
        '
        'cmdQuit
        '
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(41, 53)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.AutoSize = False
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(1, 53)
        '
        'cmdCancel
        '
        Me.cmdCancel.AutoSize = False
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(52, 53)
        Me.cmdCancel.Text = "Cancel/4"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdCancel
        '
        Me.tsscmdCancel.AutoSize = False
        Me.tsscmdCancel.Name = "tsscmdCancel"
        Me.tsscmdCancel.Size = New System.Drawing.Size(1, 53)
        '
        'cmdBuyGuide
        '
        Me.cmdBuyGuide.AutoSize = False
        Me.cmdBuyGuide.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdBuyGuide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdBuyGuide.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdBuyGuide.Name = "cmdBuyGuide"
        Me.cmdBuyGuide.Size = New System.Drawing.Size(53, 53)
        Me.cmdBuyGuide.Text = "Buyers/5"
        Me.cmdBuyGuide.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBuyGuide.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdBuyGuide
        '
        Me.tsscmdBuyGuide.AutoSize = False
        Me.tsscmdBuyGuide.Name = "tsscmdBuyGuide"
        Me.tsscmdBuyGuide.Size = New System.Drawing.Size(1, 53)
        '
        'cmdNotes
        '
        Me.cmdNotes.AutoSize = False
        Me.cmdNotes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNotes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdNotes.Name = "cmdNotes"
        Me.cmdNotes.Size = New System.Drawing.Size(54, 53)
        Me.cmdNotes.Text = "Notes/4"
        Me.cmdNotes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNotes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNotes.Visible = False
        '
        'tsscmdNotes
        '
        Me.tsscmdNotes.AutoSize = False
        Me.tsscmdNotes.Name = "tsscmdNotes"
        Me.tsscmdNotes.Size = New System.Drawing.Size(1, 53)
        Me.tsscmdNotes.Visible = False
        '
        'cmdGen
        '
        Me.cmdGen.AutoSize = False
        Me.cmdGen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdGen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdGen.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdGen.Name = "cmdGen"
        Me.cmdGen.Size = New System.Drawing.Size(56, 53)
        Me.cmdGen.Text = "General/6"
        Me.cmdGen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdGen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdGen
        '
        Me.tsscmdGen.AutoSize = False
        Me.tsscmdGen.Name = "tsscmdGen"
        Me.tsscmdGen.Size = New System.Drawing.Size(1, 53)
        '
        'cmdExhaust
        '
        Me.cmdExhaust.AutoSize = False
        Me.cmdExhaust.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExhaust.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExhaust.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdExhaust.Name = "cmdExhaust"
        Me.cmdExhaust.Size = New System.Drawing.Size(57, 53)
        Me.cmdExhaust.Text = "Exhaust/7"
        Me.cmdExhaust.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExhaust.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdExhaust
        '
        Me.tsscmdExhaust.AutoSize = False
        Me.tsscmdExhaust.Name = "tsscmdExhaust"
        Me.tsscmdExhaust.Size = New System.Drawing.Size(1, 53)
        '
        'cmdIncParts
        '
        Me.cmdIncParts.AutoSize = False
        Me.cmdIncParts.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdIncParts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdIncParts.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdIncParts.Name = "cmdIncParts"
        Me.cmdIncParts.Size = New System.Drawing.Size(61, 53)
        Me.cmdIncParts.Text = "Included/8"
        Me.cmdIncParts.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdIncParts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdIncParts.Visible = False
        '
        'tsscmdIncParts
        '
        Me.tsscmdIncParts.AutoSize = False
        Me.tsscmdIncParts.Name = "tsscmdIncParts"
        Me.tsscmdIncParts.Size = New System.Drawing.Size(1, 53)
        '
        'cmdStockMB
        '
        Me.cmdStockMB.AutoSize = False
        Me.cmdStockMB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdStockMB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdStockMB.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdStockMB.Name = "cmdStockMB"
        Me.cmdStockMB.Size = New System.Drawing.Size(43, 53)
        Me.cmdStockMB.Text = "Stk/9"
        Me.cmdStockMB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdStockMB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdStockMB.Visible = False
        '
        'tsscmdStockMB
        '
        Me.tsscmdStockMB.AutoSize = False
        Me.tsscmdStockMB.Name = "tsscmdStockMB"
        Me.tsscmdStockMB.Size = New System.Drawing.Size(1, 53)
        Me.tsscmdStockMB.Visible = False
        '
        'cmdComp
        '
        Me.cmdComp.AutoSize = False
        Me.cmdComp.Enabled = False
        Me.cmdComp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdComp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdComp.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdComp.Name = "cmdComp"
        Me.cmdComp.Size = New System.Drawing.Size(41, 53)
        Me.cmdComp.Text = "&Comp"
        Me.cmdComp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdComp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdComp
        '
        Me.tsscmdComp.AutoSize = False
        Me.tsscmdComp.Name = "tsscmdComp"
        Me.tsscmdComp.Size = New System.Drawing.Size(1, 53)
        '
        'cmdPrint
        '
        Me.cmdPrint.AutoSize = False
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(41, 53)
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdPrint
        '
        Me.tsscmdPrint.AutoSize = False
        Me.tsscmdPrint.Name = "tsscmdPrint"
        Me.tsscmdPrint.Size = New System.Drawing.Size(1, 53)
        '
        'cmdXref
        '
        Me.cmdXref.AutoSize = False
        Me.cmdXref.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdXref.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdXref.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdXref.Name = "cmdXref"
        Me.cmdXref.Size = New System.Drawing.Size(36, 53)
        Me.cmdXref.Text = "&X ref"
        Me.cmdXref.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdXref.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdXRef
        '
        Me.tsscmdXRef.AutoSize = False
        Me.tsscmdXRef.Name = "tsscmdXRef"
        Me.tsscmdXRef.Size = New System.Drawing.Size(1, 53)
        '
        'cmdFback
        '
        Me.cmdFback.AutoSize = False
        Me.cmdFback.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdFback.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFback.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdFback.Name = "cmdFback"
        Me.cmdFback.Size = New System.Drawing.Size(54, 53)
        Me.cmdFback.Text = "F-B/9"
        Me.cmdFback.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFback.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdFback.Visible = False
        '
        'tsscmdFback
        '
        Me.tsscmdFback.AutoSize = False
        Me.tsscmdFback.Name = "tsscmdFback"
        Me.tsscmdFback.Size = New System.Drawing.Size(1, 53)
        Me.tsscmdFback.Visible = False
        '
        'cmdWsT
        '
        Me.cmdWsT.AutoSize = False
        Me.cmdWsT.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdWsT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdWsT.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdWsT.Name = "cmdWsT"
        Me.cmdWsT.Size = New System.Drawing.Size(46, 53)
        Me.cmdWsT.Text = "Supplier"
        Me.cmdWsT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdWsT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdWsT.Visible = False
        '
        'tsscmdWsT
        '
        Me.tsscmdWsT.AutoSize = False
        Me.tsscmdWsT.Name = "tsscmdWsT"
        Me.tsscmdWsT.Size = New System.Drawing.Size(1, 53)
        Me.tsscmdWsT.Visible = False
        '
        'ToolStripSecondLineSeparator0
        '
        Me.ToolStripSecondLineSeparator0.AutoSize = False
        Me.ToolStripSecondLineSeparator0.Name = "ToolStripSecondLineSeparator0"
        Me.ToolStripSecondLineSeparator0.Size = New System.Drawing.Size(1, 53)
        Me.ToolStripSecondLineSeparator0.Visible = False
        '
        'cmdRepNext
        '
        Me.cmdRepNext.Location = New System.Drawing.Point(321, 515)
        Me.cmdRepNext.Name = "cmdRepNext"
        Me.cmdRepNext.Size = New System.Drawing.Size(54, 57)
        Me.cmdRepNext.TabIndex = 0
        Me.cmdRepNext.Text = "Next/3"
        Me.cmdRepNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRepNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCatPart
        '
        Me.cmdCatPart.Location = New System.Drawing.Point(374, 515)
        Me.cmdCatPart.Name = "cmdCatPart"
        Me.cmdCatPart.Size = New System.Drawing.Size(54, 57)
        Me.cmdCatPart.TabIndex = 1
        Me.cmdCatPart.Text = "Inc/4"
        Me.cmdCatPart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCatPart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCatPart.Visible = False
        '
        'cmdGcancel
        '
        Me.cmdGcancel.Location = New System.Drawing.Point(263, 515)
        Me.cmdGcancel.Name = "cmdGcancel"
        Me.cmdGcancel.Size = New System.Drawing.Size(59, 57)
        Me.cmdGcancel.TabIndex = 0
        Me.cmdGcancel.Text = "Cancel/2"
        Me.cmdGcancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdGcancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdInclude
        '
        Me.cmdInclude.Location = New System.Drawing.Point(741, 91)
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(53, 53)
        Me.cmdInclude.TabIndex = 0
        Me.cmdInclude.Text = "Inc/11"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInclude.Visible = False
        '
        'cmdEPSDQ7
        '
        Me.cmdEPSDQ7.Location = New System.Drawing.Point(708, 653)
        Me.cmdEPSDQ7.Name = "cmdEPSDQ7"
        Me.cmdEPSDQ7.Size = New System.Drawing.Size(72, 20)
        Me.cmdEPSDQ7.TabIndex = 266
        Me.cmdEPSDQ7.TabStop = False
        Me.cmdEPSDQ7.Text = "SYBEMEX"
        Me.cmdEPSDQ7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEPSDQ7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEPSDQ7.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(1259, 138)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "Supplier"
        Me.Label16.Visible = False
        '
        'cmdSprod
        '
        Me.cmdSprod.Location = New System.Drawing.Point(834, 263)
        Me.cmdSprod.Name = "cmdSprod"
        Me.cmdSprod.Size = New System.Drawing.Size(47, 31)
        Me.cmdSprod.TabIndex = 264
        Me.cmdSprod.TabStop = False
        Me.cmdSprod.Visible = False
        '
        'tdbCart
        '
        Me.tdbCart.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbCart.ColumnInfo = "5,0,0,0,0,95,Columns:"
        Me.tdbCart.ExtendLastCol = True
        Me.tdbCart.Location = New System.Drawing.Point(435, 802)
        Me.tdbCart.Name = "tdbCart"
        Me.tdbCart.Rows.Count = 1
        Me.tdbCart.Rows.DefaultSize = 19
        Me.tdbCart.Size = New System.Drawing.Size(578, 83)
        Me.tdbCart.StyleInfo = resources.GetString("tdbCart.StyleInfo")
        Me.tdbCart.TabIndex = 262
        Me.tdbCart.Visible = False
        '
        'cmdPOS7
        '
        Me.cmdPOS7.Location = New System.Drawing.Point(842, 745)
        Me.cmdPOS7.Name = "cmdPOS7"
        Me.cmdPOS7.Size = New System.Drawing.Size(113, 21)
        Me.cmdPOS7.TabIndex = 261
        Me.cmdPOS7.Text = "Latest Section Data"
        Me.cmdPOS7.Visible = False
        '
        'cmdPOS6
        '
        Me.cmdPOS6.Location = New System.Drawing.Point(954, 745)
        Me.cmdPOS6.Name = "cmdPOS6"
        Me.cmdPOS6.Size = New System.Drawing.Size(53, 21)
        Me.cmdPOS6.TabIndex = 260
        Me.cmdPOS6.Text = "Legend"
        Me.cmdPOS6.Visible = False
        '
        'cmdPOS5
        '
        Me.cmdPOS5.Location = New System.Drawing.Point(702, 745)
        Me.cmdPOS5.Name = "cmdPOS5"
        Me.cmdPOS5.Size = New System.Drawing.Size(141, 21)
        Me.cmdPOS5.TabIndex = 259
        Me.cmdPOS5.Text = "Supplier Data Difference"
        Me.cmdPOS5.Visible = False
        '
        'cmdPOS4
        '
        Me.cmdPOS4.Location = New System.Drawing.Point(568, 745)
        Me.cmdPOS4.Name = "cmdPOS4"
        Me.cmdPOS4.Size = New System.Drawing.Size(135, 21)
        Me.cmdPOS4.TabIndex = 258
        Me.cmdPOS4.Text = "Part Number Difference"
        Me.cmdPOS4.Visible = False
        '
        'cmdPOS3
        '
        Me.cmdPOS3.Location = New System.Drawing.Point(494, 745)
        Me.cmdPOS3.Name = "cmdPOS3"
        Me.cmdPOS3.Size = New System.Drawing.Size(75, 21)
        Me.cmdPOS3.TabIndex = 257
        Me.cmdPOS3.Text = "Multi Select"
        Me.cmdPOS3.Visible = False
        '
        'cmdPOS2
        '
        Me.cmdPOS2.Location = New System.Drawing.Point(368, 745)
        Me.cmdPOS2.Name = "cmdPOS2"
        Me.cmdPOS2.Size = New System.Drawing.Size(127, 21)
        Me.cmdPOS2.TabIndex = 256
        Me.cmdPOS2.Text = "Expand Model Details"
        Me.cmdPOS2.Visible = False
        '
        'cmdPOS1
        '
        Me.cmdPOS1.Location = New System.Drawing.Point(259, 745)
        Me.cmdPOS1.Name = "cmdPOS1"
        Me.cmdPOS1.Size = New System.Drawing.Size(110, 21)
        Me.cmdPOS1.TabIndex = 255
        Me.cmdPOS1.Text = "Remove Red Dates"
        Me.cmdPOS1.Visible = False
        '
        'cmdFPS
        '
        Me.cmdFPS.Location = New System.Drawing.Point(574, 645)
        Me.cmdFPS.Name = "cmdFPS"
        Me.cmdFPS.Size = New System.Drawing.Size(53, 54)
        Me.cmdFPS.TabIndex = 145
        Me.cmdFPS.TabStop = False
        Me.cmdFPS.Text = "&FPS"
        Me.cmdFPS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFPS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdFPS.Visible = False
        '
        'cmdPOS0
        '
        Me.cmdPOS0.Location = New System.Drawing.Point(347, 549)
        Me.cmdPOS0.Name = "cmdPOS0"
        Me.cmdPOS0.Size = New System.Drawing.Size(42, 21)
        Me.cmdPOS0.TabIndex = 253
        Me.cmdPOS0.Text = "POS"
        Me.cmdPOS0.Visible = False
        '
        'frmSel
        '
        Me.frmSel.Controls.Add(Me.txtYr)
        Me.frmSel.Controls.Add(Me.lstSelYear)
        Me.frmSel.Controls.Add(Me.lstSelEng)
        Me.frmSel.Controls.Add(Me.lstSelSmod)
        Me.frmSel.Controls.Add(Me.lstSelMod)
        Me.frmSel.Controls.Add(Me.lstSelMake)
        Me.frmSel.Location = New System.Drawing.Point(676, 885)
        Me.frmSel.Name = "frmSel"
        Me.frmSel.Size = New System.Drawing.Size(597, 440)
        Me.frmSel.TabIndex = 2
        Me.frmSel.TabStop = False
        Me.frmSel.Text = "Select Vehicle"
        Me.frmSel.Visible = False
        '
        'txtYr
        '
        Me.txtYr.Location = New System.Drawing.Point(475, 14)
        Me.txtYr.Name = "txtYr"
        Me.txtYr.Size = New System.Drawing.Size(117, 22)
        Me.txtYr.TabIndex = 6
        '
        'lstSelYear
        '
        Me.lstSelYear.Location = New System.Drawing.Point(475, 40)
        Me.lstSelYear.Name = "lstSelYear"
        Me.lstSelYear.Size = New System.Drawing.Size(118, 394)
        Me.lstSelYear.TabIndex = 7
        '
        'lstSelEng
        '
        Me.lstSelEng.Location = New System.Drawing.Point(357, 14)
        Me.lstSelEng.Name = "lstSelEng"
        Me.lstSelEng.Size = New System.Drawing.Size(118, 420)
        Me.lstSelEng.TabIndex = 5
        '
        'lstSelSmod
        '
        Me.lstSelSmod.Location = New System.Drawing.Point(239, 14)
        Me.lstSelSmod.Name = "lstSelSmod"
        Me.lstSelSmod.Size = New System.Drawing.Size(118, 420)
        Me.lstSelSmod.TabIndex = 4
        '
        'lstSelMod
        '
        Me.lstSelMod.Location = New System.Drawing.Point(121, 14)
        Me.lstSelMod.Name = "lstSelMod"
        Me.lstSelMod.Size = New System.Drawing.Size(118, 420)
        Me.lstSelMod.TabIndex = 3
        '
        'lstSelMake
        '
        Me.lstSelMake.Location = New System.Drawing.Point(3, 14)
        Me.lstSelMake.Name = "lstSelMake"
        Me.lstSelMake.Size = New System.Drawing.Size(118, 420)
        Me.lstSelMake.TabIndex = 2
        '
        'cmdPageShow
        '
        Me.cmdPageShow.Location = New System.Drawing.Point(45, 889)
        Me.cmdPageShow.Name = "cmdPageShow"
        Me.cmdPageShow.Size = New System.Drawing.Size(96, 19)
        Me.cmdPageShow.TabIndex = 251
        Me.cmdPageShow.TabStop = False
        Me.cmdPageShow.Text = "Show All"
        Me.cmdPageShow.Visible = False
        '
        'cmdFitTimes
        '
        Me.cmdFitTimes.Location = New System.Drawing.Point(476, 482)
        Me.cmdFitTimes.Name = "cmdFitTimes"
        Me.cmdFitTimes.Size = New System.Drawing.Size(59, 53)
        Me.cmdFitTimes.TabIndex = 250
        Me.cmdFitTimes.TabStop = False
        Me.cmdFitTimes.Text = "Fit Times"
        Me.cmdFitTimes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFitTimes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdFitTimes.Visible = False
        '
        'cmdEPSDQ4
        '
        Me.cmdEPSDQ4.Location = New System.Drawing.Point(912, 564)
        Me.cmdEPSDQ4.Name = "cmdEPSDQ4"
        Me.cmdEPSDQ4.Size = New System.Drawing.Size(60, 53)
        Me.cmdEPSDQ4.TabIndex = 247
        Me.cmdEPSDQ4.TabStop = False
        Me.cmdEPSDQ4.Text = "A. Sales"
        Me.cmdEPSDQ4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEPSDQ4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEPSDQ4.Visible = False
        '
        'cmdEPSDQ3
        '
        Me.cmdEPSDQ3.Location = New System.Drawing.Point(737, 803)
        Me.cmdEPSDQ3.Name = "cmdEPSDQ3"
        Me.cmdEPSDQ3.Size = New System.Drawing.Size(53, 53)
        Me.cmdEPSDQ3.TabIndex = 243
        Me.cmdEPSDQ3.TabStop = False
        Me.cmdEPSDQ3.Text = "History"
        Me.cmdEPSDQ3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEPSDQ3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEPSDQ3.Visible = False
        '
        'frmVIN
        '
        Me.frmVIN.Controls.Add(Me.cmdLookup)
        Me.frmVIN.Controls.Add(Me.cmbVRMMod2)
        Me.frmVIN.Controls.Add(Me.cmbVRMMod)
        Me.frmVIN.Controls.Add(Me.tdbVRM)
        Me.frmVIN.Controls.Add(Me.tdbVRMhist)
        Me.frmVIN.Controls.Add(Me.lblHistory)
        Me.frmVIN.Controls.Add(Me.Image3)
        Me.frmVIN.Location = New System.Drawing.Point(1167, 780)
        Me.frmVIN.Name = "frmVIN"
        Me.frmVIN.Size = New System.Drawing.Size(616, 519)
        Me.frmVIN.TabIndex = 149
        Me.frmVIN.TabStop = False
        Me.frmVIN.Visible = False
        '
        'cmdLookup
        '
        Me.cmdLookup.Location = New System.Drawing.Point(426, 460)
        Me.cmdLookup.Name = "cmdLookup"
        Me.cmdLookup.Size = New System.Drawing.Size(54, 53)
        Me.cmdLookup.TabIndex = 241
        Me.cmdLookup.TabStop = False
        Me.cmdLookup.Text = "Lookup"
        Me.cmdLookup.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdLookup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmbVRMMod2
        '
        Me.cmbVRMMod2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVRMMod2.Location = New System.Drawing.Point(186, 44)
        Me.cmbVRMMod2.Name = "cmbVRMMod2"
        Me.cmbVRMMod2.Size = New System.Drawing.Size(106, 21)
        Me.cmbVRMMod2.TabIndex = 152
        '
        'cmbVRMMod
        '
        Me.cmbVRMMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVRMMod.Location = New System.Drawing.Point(80, 44)
        Me.cmbVRMMod.Name = "cmbVRMMod"
        Me.cmbVRMMod.Size = New System.Drawing.Size(110, 21)
        Me.cmbVRMMod.TabIndex = 150
        '
        'tdbVRM
        '
        Me.tdbVRM.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbVRM.ColumnInfo = "3,0,0,0,0,95,Columns:"
        Me.tdbVRM.ExtendLastCol = True
        Me.tdbVRM.Location = New System.Drawing.Point(7, 28)
        Me.tdbVRM.Name = "tdbVRM"
        Me.tdbVRM.Rows.Count = 1
        Me.tdbVRM.Rows.DefaultSize = 19
        Me.tdbVRM.Size = New System.Drawing.Size(286, 487)
        Me.tdbVRM.StyleInfo = resources.GetString("tdbVRM.StyleInfo")
        Me.tdbVRM.TabIndex = 149
        Me.tdbVRM.Visible = False
        '
        'tdbVRMhist
        '
        Me.tdbVRMhist.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbVRMhist.ColumnInfo = "3,0,0,0,0,95,Columns:"
        Me.tdbVRMhist.ExtendLastCol = True
        Me.tdbVRMhist.Location = New System.Drawing.Point(295, 28)
        Me.tdbVRMhist.Name = "tdbVRMhist"
        Me.tdbVRMhist.Rows.Count = 1
        Me.tdbVRMhist.Rows.DefaultSize = 19
        Me.tdbVRMhist.Size = New System.Drawing.Size(315, 426)
        Me.tdbVRMhist.StyleInfo = resources.GetString("tdbVRMhist.StyleInfo")
        Me.tdbVRMhist.TabIndex = 242
        '
        'lblHistory
        '
        Me.lblHistory.AutoSize = True
        Me.lblHistory.ForeColor = System.Drawing.Color.Navy
        Me.lblHistory.Location = New System.Drawing.Point(297, 13)
        Me.lblHistory.Name = "lblHistory"
        Me.lblHistory.Size = New System.Drawing.Size(43, 13)
        Me.lblHistory.TabIndex = 240
        Me.lblHistory.Text = "History"
        '
        'Image3
        '
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(3, 8)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(22, 20)
        Me.Image3.TabIndex = 271
        Me.Image3.TabStop = False
        '
        'cmdIMGRec
        '
        Me.cmdIMGRec.Enabled = False
        Me.cmdIMGRec.Location = New System.Drawing.Point(665, 614)
        Me.cmdIMGRec.Name = "cmdIMGRec"
        Me.cmdIMGRec.Size = New System.Drawing.Size(35, 25)
        Me.cmdIMGRec.TabIndex = 239
        Me.cmdIMGRec.TabStop = False
        Me.cmdIMGRec.Visible = False
        '
        'cmdEPSDQ2
        '
        Me.cmdEPSDQ2.Location = New System.Drawing.Point(853, 564)
        Me.cmdEPSDQ2.Name = "cmdEPSDQ2"
        Me.cmdEPSDQ2.Size = New System.Drawing.Size(60, 53)
        Me.cmdEPSDQ2.TabIndex = 237
        Me.cmdEPSDQ2.TabStop = False
        Me.cmdEPSDQ2.Text = "Prod News"
        Me.cmdEPSDQ2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEPSDQ2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEPSDQ2.Visible = False
        '
        'cmdEPSDQ0
        '
        Me.cmdEPSDQ0.Location = New System.Drawing.Point(793, 564)
        Me.cmdEPSDQ0.Name = "cmdEPSDQ0"
        Me.cmdEPSDQ0.Size = New System.Drawing.Size(61, 53)
        Me.cmdEPSDQ0.TabIndex = 236
        Me.cmdEPSDQ0.TabStop = False
        Me.cmdEPSDQ0.Text = "Misc Parts"
        Me.cmdEPSDQ0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEPSDQ0.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEPSDQ0.Visible = False
        '
        'frmPword
        '
        Me.frmPword.Controls.Add(Me.cmdPWok)
        Me.frmPword.Controls.Add(Me.cmdPWCncl)
        Me.frmPword.Controls.Add(Me.txtPword)
        Me.frmPword.Controls.Add(Me.lblPword)
        Me.frmPword.Location = New System.Drawing.Point(875, 930)
        Me.frmPword.Name = "frmPword"
        Me.frmPword.Size = New System.Drawing.Size(800, 579)
        Me.frmPword.TabIndex = 106
        Me.frmPword.Visible = False
        '
        'cmdPWok
        '
        Me.cmdPWok.Location = New System.Drawing.Point(393, 295)
        Me.cmdPWok.Name = "cmdPWok"
        Me.cmdPWok.Size = New System.Drawing.Size(52, 53)
        Me.cmdPWok.TabIndex = 252
        Me.cmdPWok.TabStop = False
        Me.cmdPWok.Text = "OK/3"
        Me.cmdPWok.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPWok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPWCncl
        '
        Me.cmdPWCncl.Location = New System.Drawing.Point(335, 295)
        Me.cmdPWCncl.Name = "cmdPWCncl"
        Me.cmdPWCncl.Size = New System.Drawing.Size(59, 53)
        Me.cmdPWCncl.TabIndex = 251
        Me.cmdPWCncl.TabStop = False
        Me.cmdPWCncl.Text = "Cancel/2"
        Me.cmdPWCncl.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPWCncl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtPword
        '
        Me.txtPword.Location = New System.Drawing.Point(346, 252)
        Me.txtPword.MaxLength = 20
        Me.txtPword.Name = "txtPword"
        Me.txtPword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPword.Size = New System.Drawing.Size(91, 22)
        Me.txtPword.TabIndex = 106
        '
        'lblPword
        '
        Me.lblPword.AutoSize = True
        Me.lblPword.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPword.Location = New System.Drawing.Point(324, 218)
        Me.lblPword.Name = "lblPword"
        Me.lblPword.Size = New System.Drawing.Size(140, 17)
        Me.lblPword.TabIndex = 107
        Me.lblPword.Text = "Please enter password"
        '
        'frmVinD
        '
        Me.frmVinD.Controls.Add(Me.Label148)
        Me.frmVinD.Controls.Add(Me.Label157)
        Me.frmVinD.Controls.Add(Me.Label156)
        Me.frmVinD.Controls.Add(Me.Label155)
        Me.frmVinD.Controls.Add(Me.Label154)
        Me.frmVinD.Controls.Add(Me.Label153)
        Me.frmVinD.Controls.Add(Me.Label152)
        Me.frmVinD.Controls.Add(Me.Label151)
        Me.frmVinD.Controls.Add(Me.Label150)
        Me.frmVinD.Controls.Add(Me.Label147)
        Me.frmVinD.Controls.Add(Me.Label146)
        Me.frmVinD.Controls.Add(Me.Label145)
        Me.frmVinD.Controls.Add(Me.Label144)
        Me.frmVinD.Controls.Add(Me.Label143)
        Me.frmVinD.Controls.Add(Me.Label142)
        Me.frmVinD.Controls.Add(Me.Label141)
        Me.frmVinD.Controls.Add(Me.Label140)
        Me.frmVinD.Controls.Add(Me.lblBod)
        Me.frmVinD.Controls.Add(Me.Label8)
        Me.frmVinD.Controls.Add(Me.lblMB)
        Me.frmVinD.Controls.Add(Me.lblYRB)
        Me.frmVinD.Controls.Add(Me.lblMod)
        Me.frmVinD.Controls.Add(Me.lblAP)
        Me.frmVinD.Controls.Add(Me.lblProd)
        Me.frmVinD.Controls.Add(Me.lblMFG)
        Me.frmVinD.Controls.Add(Me.lblNO)
        Me.frmVinD.Controls.Add(Me.Label93)
        Me.frmVinD.Controls.Add(Me.Label12)
        Me.frmVinD.Controls.Add(Me.Label91)
        Me.frmVinD.Controls.Add(Me.Label10)
        Me.frmVinD.Controls.Add(Me.Label9)
        Me.frmVinD.Controls.Add(Me.Label7)
        Me.frmVinD.Controls.Add(Me.Label6)
        Me.frmVinD.Controls.Add(Me.Image5)
        Me.frmVinD.Location = New System.Drawing.Point(1140, 771)
        Me.frmVinD.Name = "frmVinD"
        Me.frmVinD.Size = New System.Drawing.Size(515, 320)
        Me.frmVinD.TabIndex = 164
        Me.frmVinD.TabStop = False
        Me.frmVinD.Text = "VIN Decode"
        Me.frmVinD.Visible = False
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label148.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label148.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.Location = New System.Drawing.Point(372, 42)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(20, 19)
        Me.Label148.TabIndex = 199
        Me.Label148.Text = "w"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.Location = New System.Drawing.Point(168, 267)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(15, 17)
        Me.Label157.TabIndex = 198
        Me.Label157.Text = "a"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(168, 245)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(15, 17)
        Me.Label156.TabIndex = 197
        Me.Label156.Text = "a"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.Location = New System.Drawing.Point(168, 224)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(15, 17)
        Me.Label155.TabIndex = 196
        Me.Label155.Text = "a"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.Location = New System.Drawing.Point(168, 201)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(15, 17)
        Me.Label154.TabIndex = 195
        Me.Label154.Text = "a"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.Location = New System.Drawing.Point(168, 179)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(15, 17)
        Me.Label153.TabIndex = 194
        Me.Label153.Text = "a"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.Location = New System.Drawing.Point(168, 155)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(15, 17)
        Me.Label152.TabIndex = 193
        Me.Label152.Text = "a"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.Location = New System.Drawing.Point(168, 133)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(15, 17)
        Me.Label151.TabIndex = 192
        Me.Label151.Text = "a"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.Location = New System.Drawing.Point(168, 110)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(15, 17)
        Me.Label150.TabIndex = 191
        Me.Label150.Text = "a"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.Color.Fuchsia
        Me.Label147.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label147.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.Location = New System.Drawing.Point(327, 42)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(20, 19)
        Me.Label147.TabIndex = 190
        Me.Label147.Text = "w"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label146.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label146.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(285, 42)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(20, 19)
        Me.Label146.TabIndex = 189
        Me.Label146.Text = "w"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Cyan
        Me.Label145.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label145.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.Location = New System.Drawing.Point(239, 42)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(20, 19)
        Me.Label145.TabIndex = 188
        Me.Label145.Text = "w"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.Color.Lime
        Me.Label144.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label144.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(195, 42)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(20, 19)
        Me.Label144.TabIndex = 187
        Me.Label144.Text = "w"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.Color.Yellow
        Me.Label143.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label143.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(154, 42)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(20, 19)
        Me.Label143.TabIndex = 186
        Me.Label143.Text = "w"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label142.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label142.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(110, 42)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(20, 19)
        Me.Label142.TabIndex = 185
        Me.Label142.Text = "w"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.Color.Red
        Me.Label141.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label141.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(66, 42)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(20, 19)
        Me.Label141.TabIndex = 184
        Me.Label141.Text = "w"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.Color.Silver
        Me.Label140.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label140.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(23, 42)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(20, 19)
        Me.Label140.TabIndex = 183
        Me.Label140.Text = "w"
        '
        'lblBod
        '
        Me.lblBod.AutoSize = True
        Me.lblBod.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBod.Location = New System.Drawing.Point(434, 153)
        Me.lblBod.Name = "lblBod"
        Me.lblBod.Size = New System.Drawing.Size(15, 17)
        Me.lblBod.TabIndex = 180
        Me.lblBod.Text = "a"
        Me.lblBod.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 17)
        Me.Label8.TabIndex = 179
        Me.Label8.Text = "Body"
        '
        'lblMB
        '
        Me.lblMB.AutoSize = True
        Me.lblMB.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMB.Location = New System.Drawing.Point(434, 267)
        Me.lblMB.Name = "lblMB"
        Me.lblMB.Size = New System.Drawing.Size(15, 17)
        Me.lblMB.TabIndex = 178
        Me.lblMB.Text = "a"
        Me.lblMB.Visible = False
        '
        'lblYRB
        '
        Me.lblYRB.AutoSize = True
        Me.lblYRB.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYRB.Location = New System.Drawing.Point(434, 245)
        Me.lblYRB.Name = "lblYRB"
        Me.lblYRB.Size = New System.Drawing.Size(15, 17)
        Me.lblYRB.TabIndex = 177
        Me.lblYRB.Text = "a"
        Me.lblYRB.Visible = False
        '
        'lblMod
        '
        Me.lblMod.AutoSize = True
        Me.lblMod.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMod.Location = New System.Drawing.Point(434, 222)
        Me.lblMod.Name = "lblMod"
        Me.lblMod.Size = New System.Drawing.Size(15, 17)
        Me.lblMod.TabIndex = 176
        Me.lblMod.Text = "a"
        Me.lblMod.Visible = False
        '
        'lblAP
        '
        Me.lblAP.AutoSize = True
        Me.lblAP.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAP.Location = New System.Drawing.Point(434, 199)
        Me.lblAP.Name = "lblAP"
        Me.lblAP.Size = New System.Drawing.Size(15, 17)
        Me.lblAP.TabIndex = 175
        Me.lblAP.Text = "a"
        Me.lblAP.Visible = False
        '
        'lblProd
        '
        Me.lblProd.AutoSize = True
        Me.lblProd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProd.Location = New System.Drawing.Point(434, 175)
        Me.lblProd.Name = "lblProd"
        Me.lblProd.Size = New System.Drawing.Size(15, 17)
        Me.lblProd.TabIndex = 174
        Me.lblProd.Text = "a"
        Me.lblProd.Visible = False
        '
        'lblMFG
        '
        Me.lblMFG.AutoSize = True
        Me.lblMFG.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMFG.Location = New System.Drawing.Point(434, 130)
        Me.lblMFG.Name = "lblMFG"
        Me.lblMFG.Size = New System.Drawing.Size(15, 17)
        Me.lblMFG.TabIndex = 173
        Me.lblMFG.Text = "a"
        Me.lblMFG.Visible = False
        '
        'lblNO
        '
        Me.lblNO.AutoSize = True
        Me.lblNO.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNO.Location = New System.Drawing.Point(434, 108)
        Me.lblNO.Name = "lblNO"
        Me.lblNO.Size = New System.Drawing.Size(15, 17)
        Me.lblNO.TabIndex = 172
        Me.lblNO.Text = "a"
        Me.lblNO.Visible = False
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Fuchsia
        Me.Label93.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(15, 268)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(102, 17)
        Me.Label93.TabIndex = 170
        Me.Label93.Text = "Month of Build"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 246)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 17)
        Me.Label12.TabIndex = 169
        Me.Label12.Text = "Year of Build"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Cyan
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(16, 225)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(47, 17)
        Me.Label91.TabIndex = 168
        Me.Label91.Text = "Model"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Lime
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 202)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 17)
        Me.Label10.TabIndex = 167
        Me.Label10.Text = "Assembly Plant"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Yellow
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 179)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 17)
        Me.Label9.TabIndex = 166
        Me.Label9.Text = "Product Source"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Red
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 17)
        Me.Label7.TabIndex = 165
        Me.Label7.Text = "Manufacturer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 17)
        Me.Label6.TabIndex = 164
        Me.Label6.Text = "Nation of Origin"
        '
        'Image5
        '
        Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
        Me.Image5.Location = New System.Drawing.Point(490, 8)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(22, 20)
        Me.Image5.TabIndex = 271
        Me.Image5.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(2, 168)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Year"
        Me.Label13.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(1198, 212)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "&Product group"
        Me.Label11.Visible = False
        '
        'cmdEPSDQ1
        '
        Me.cmdEPSDQ1.Location = New System.Drawing.Point(522, 645)
        Me.cmdEPSDQ1.Name = "cmdEPSDQ1"
        Me.cmdEPSDQ1.Size = New System.Drawing.Size(53, 53)
        Me.cmdEPSDQ1.TabIndex = 235
        Me.cmdEPSDQ1.TabStop = False
        Me.cmdEPSDQ1.Text = "Alt + Q"
        Me.cmdEPSDQ1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEPSDQ1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdEPSDQ1.Visible = False
        '
        'frmGrpS
        '
        Me.frmGrpS.Controls.Add(Me.cmdOk)
        Me.frmGrpS.Controls.Add(Me.cmdSclose)
        Me.frmGrpS.Controls.Add(Me.txtSearch)
        Me.frmGrpS.Controls.Add(Me.lstPg)
        Me.frmGrpS.Controls.Add(Me.lstSg)
        Me.frmGrpS.Controls.Add(Me.Label127)
        Me.frmGrpS.Location = New System.Drawing.Point(169, 873)
        Me.frmGrpS.Name = "frmGrpS"
        Me.frmGrpS.Size = New System.Drawing.Size(487, 358)
        Me.frmGrpS.TabIndex = 139
        Me.frmGrpS.TabStop = False
        Me.frmGrpS.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(235, 297)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(52, 53)
        Me.cmdOk.TabIndex = 139
        Me.cmdOk.TabStop = False
        Me.cmdOk.Text = "Use"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdSclose
        '
        Me.cmdSclose.Location = New System.Drawing.Point(183, 297)
        Me.cmdSclose.Name = "cmdSclose"
        Me.cmdSclose.Size = New System.Drawing.Size(53, 53)
        Me.cmdSclose.TabIndex = 144
        Me.cmdSclose.Text = "Close"
        Me.cmdSclose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSclose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.cmdSclose, "Clear screen, no save")
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(234, 25)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(237, 22)
        Me.txtSearch.TabIndex = 142
        '
        'lstPg
        '
        Me.lstPg.Location = New System.Drawing.Point(6, 47)
        Me.lstPg.Name = "lstPg"
        Me.lstPg.Size = New System.Drawing.Size(227, 238)
        Me.lstPg.Sorted = True
        Me.lstPg.TabIndex = 141
        Me.lstPg.Visible = False
        '
        'lstSg
        '
        Me.lstSg.Location = New System.Drawing.Point(235, 47)
        Me.lstSg.Name = "lstSg"
        Me.lstSg.Size = New System.Drawing.Size(236, 238)
        Me.lstSg.TabIndex = 140
        Me.lstSg.Visible = False
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(87, 26)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(64, 13)
        Me.Label127.TabIndex = 143
        Me.Label127.Text = "Search Text"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtECPSC1
        '
        Me.txtECPSC1.Location = New System.Drawing.Point(97, 546)
        Me.txtECPSC1.MaxLength = 20
        Me.txtECPSC1.Name = "txtECPSC1"
        Me.txtECPSC1.Size = New System.Drawing.Size(44, 22)
        Me.txtECPSC1.TabIndex = 233
        Me.txtECPSC1.Text = "Copied"
        Me.txtECPSC1.Visible = False
        '
        'lstProdCodeLevel
        '
        Me.lstProdCodeLevel.Location = New System.Drawing.Point(1120, 486)
        Me.lstProdCodeLevel.Name = "lstProdCodeLevel"
        Me.lstProdCodeLevel.Size = New System.Drawing.Size(157, 56)
        Me.lstProdCodeLevel.TabIndex = 232
        Me.lstProdCodeLevel.Visible = False
        '
        'cmdPrintVRM
        '
        Me.cmdPrintVRM.Location = New System.Drawing.Point(240, 548)
        Me.cmdPrintVRM.Name = "cmdPrintVRM"
        Me.cmdPrintVRM.Size = New System.Drawing.Size(33, 17)
        Me.cmdPrintVRM.TabIndex = 224
        Me.cmdPrintVRM.TabStop = False
        Me.cmdPrintVRM.Text = "Print"
        Me.cmdPrintVRM.Visible = False
        '
        'cmbFilter15
        '
        Me.cmbFilter15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter15.Location = New System.Drawing.Point(534, 168)
        Me.cmbFilter15.Name = "cmbFilter15"
        Me.cmbFilter15.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter15.TabIndex = 206
        Me.cmbFilter15.Visible = False
        '
        'cmbFilter14
        '
        Me.cmbFilter14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter14.Location = New System.Drawing.Point(505, 168)
        Me.cmbFilter14.Name = "cmbFilter14"
        Me.cmbFilter14.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter14.TabIndex = 205
        Me.cmbFilter14.Visible = False
        '
        'txtECPSC0
        '
        Me.txtECPSC0.Location = New System.Drawing.Point(656, 554)
        Me.txtECPSC0.MaxLength = 20
        Me.txtECPSC0.Name = "txtECPSC0"
        Me.txtECPSC0.Size = New System.Drawing.Size(90, 22)
        Me.txtECPSC0.TabIndex = 12
        Me.txtECPSC0.Visible = False
        '
        'txtWebS
        '
        Me.txtWebS.Location = New System.Drawing.Point(1136, 427)
        Me.txtWebS.Name = "txtWebS"
        Me.txtWebS.Size = New System.Drawing.Size(117, 22)
        Me.txtWebS.TabIndex = 201
        Me.txtWebS.TabStop = False
        Me.txtWebS.Visible = False
        '
        'cmdWS
        '
        Me.cmdWS.Location = New System.Drawing.Point(939, 212)
        Me.cmdWS.Name = "cmdWS"
        Me.cmdWS.Size = New System.Drawing.Size(45, 53)
        Me.cmdWS.TabIndex = 200
        Me.cmdWS.TabStop = False
        Me.cmdWS.Text = "Supplier"
        Me.cmdWS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdWS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdWS.Visible = False
        '
        'cmdTestNet
        '
        Me.cmdTestNet.Location = New System.Drawing.Point(25, 376)
        Me.cmdTestNet.Name = "cmdTestNet"
        Me.cmdTestNet.Size = New System.Drawing.Size(72, 54)
        Me.cmdTestNet.TabIndex = 181
        Me.cmdTestNet.TabStop = False
        Me.cmdTestNet.Text = "Test Internet"
        Me.cmdTestNet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdTestNet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdTestNet.Visible = False
        '
        'cmdVIND
        '
        Me.cmdVIND.Location = New System.Drawing.Point(580, 584)
        Me.cmdVIND.Name = "cmdVIND"
        Me.cmdVIND.Size = New System.Drawing.Size(19, 19)
        Me.cmdVIND.TabIndex = 171
        Me.cmdVIND.TabStop = False
        Me.cmdVIND.Visible = False
        '
        'cmdMoreVRM
        '
        Me.cmdMoreVRM.Location = New System.Drawing.Point(103, 461)
        Me.cmdMoreVRM.Name = "cmdMoreVRM"
        Me.cmdMoreVRM.Size = New System.Drawing.Size(19, 19)
        Me.cmdMoreVRM.TabIndex = 156
        Me.cmdMoreVRM.TabStop = False
        Me.cmdMoreVRM.Visible = False
        '
        'txtPrtFly
        '
        Me.txtPrtFly.Location = New System.Drawing.Point(952, 329)
        Me.txtPrtFly.Name = "txtPrtFly"
        Me.txtPrtFly.Size = New System.Drawing.Size(117, 22)
        Me.txtPrtFly.TabIndex = 147
        Me.txtPrtFly.TabStop = False
        Me.txtPrtFly.Visible = False
        '
        'cmdPicF
        '
        Me.cmdPicF.Enabled = False
        Me.cmdPicF.Location = New System.Drawing.Point(613, 556)
        Me.cmdPicF.Name = "cmdPicF"
        Me.cmdPicF.Size = New System.Drawing.Size(21, 21)
        Me.cmdPicF.TabIndex = 146
        Me.cmdPicF.TabStop = False
        Me.cmdPicF.Visible = False
        '
        'cmbFilter13
        '
        Me.cmbFilter13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter13.Location = New System.Drawing.Point(476, 168)
        Me.cmbFilter13.Name = "cmbFilter13"
        Me.cmbFilter13.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter13.TabIndex = 130
        Me.cmbFilter13.Visible = False
        '
        'cmbFilter12
        '
        Me.cmbFilter12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter12.Location = New System.Drawing.Point(448, 168)
        Me.cmbFilter12.Name = "cmbFilter12"
        Me.cmbFilter12.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter12.TabIndex = 129
        Me.cmbFilter12.Visible = False
        '
        'cmbFilter11
        '
        Me.cmbFilter11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter11.Location = New System.Drawing.Point(420, 168)
        Me.cmbFilter11.Name = "cmbFilter11"
        Me.cmbFilter11.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter11.TabIndex = 128
        Me.cmbFilter11.Visible = False
        '
        'cmbFilter10
        '
        Me.cmbFilter10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter10.Location = New System.Drawing.Point(392, 168)
        Me.cmbFilter10.Name = "cmbFilter10"
        Me.cmbFilter10.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter10.TabIndex = 127
        Me.cmbFilter10.Visible = False
        '
        'cmdHclose
        '
        Me.cmdHclose.Location = New System.Drawing.Point(885, 211)
        Me.cmdHclose.Name = "cmdHclose"
        Me.cmdHclose.Size = New System.Drawing.Size(53, 53)
        Me.cmdHclose.TabIndex = 137
        Me.cmdHclose.Text = "Close"
        Me.cmdHclose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdHclose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdHclose.Visible = False
        '
        'cmdHistory
        '
        Me.cmdHistory.Location = New System.Drawing.Point(833, 211)
        Me.cmdHistory.Name = "cmdHistory"
        Me.cmdHistory.Size = New System.Drawing.Size(53, 53)
        Me.cmdHistory.TabIndex = 136
        Me.cmdHistory.TabStop = False
        Me.cmdHistory.Text = "&History"
        Me.cmdHistory.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdHistory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdHistory.Visible = False
        '
        'cmdRVRM
        '
        Me.cmdRVRM.Location = New System.Drawing.Point(77, 0)
        Me.cmdRVRM.Name = "cmdRVRM"
        Me.cmdRVRM.Size = New System.Drawing.Size(43, 14)
        Me.cmdRVRM.TabIndex = 131
        Me.cmdRVRM.Text = "VRM"
        Me.cmdRVRM.Visible = False
        '
        'cmbFilter9
        '
        Me.cmbFilter9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter9.Location = New System.Drawing.Point(366, 166)
        Me.cmbFilter9.Name = "cmbFilter9"
        Me.cmbFilter9.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter9.TabIndex = 126
        Me.cmbFilter9.Visible = False
        '
        'cmbFilter8
        '
        Me.cmbFilter8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter8.Location = New System.Drawing.Point(338, 166)
        Me.cmbFilter8.Name = "cmbFilter8"
        Me.cmbFilter8.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter8.TabIndex = 125
        Me.cmbFilter8.Visible = False
        '
        'VRMGrid
        '
        Me.VRMGrid.AllowEditing = False
        Me.VRMGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.VRMGrid.ColumnInfo = "3,0,0,0,0,95,Columns:0{Width:91;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Visible:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Visible:False;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.VRMGrid.ExtendLastCol = True
        Me.VRMGrid.Location = New System.Drawing.Point(-3, 184)
        Me.VRMGrid.Name = "VRMGrid"
        Me.VRMGrid.Rows.Count = 0
        Me.VRMGrid.Rows.DefaultSize = 19
        Me.VRMGrid.Rows.Fixed = 0
        Me.VRMGrid.Size = New System.Drawing.Size(126, 303)
        Me.VRMGrid.StyleInfo = resources.GetString("VRMGrid.StyleInfo")
        Me.VRMGrid.TabIndex = 39
        Me.VRMGrid.TabStop = False
        Me.VRMGrid.Visible = False
        '
        'cmdVented
        '
        Me.cmdVented.Location = New System.Drawing.Point(513, 365)
        Me.cmdVented.Name = "cmdVented"
        Me.cmdVented.Size = New System.Drawing.Size(54, 21)
        Me.cmdVented.TabIndex = 98
        Me.cmdVented.TabStop = False
        Me.cmdVented.Text = "Vented"
        Me.cmdVented.Visible = False
        '
        'cmdSolid
        '
        Me.cmdSolid.Location = New System.Drawing.Point(460, 365)
        Me.cmdSolid.Name = "cmdSolid"
        Me.cmdSolid.Size = New System.Drawing.Size(54, 21)
        Me.cmdSolid.TabIndex = 97
        Me.cmdSolid.TabStop = False
        Me.cmdSolid.Text = "Solid"
        Me.cmdSolid.Visible = False
        '
        'cmdShowAll
        '
        Me.cmdShowAll.Location = New System.Drawing.Point(365, 365)
        Me.cmdShowAll.Name = "cmdShowAll"
        Me.cmdShowAll.Size = New System.Drawing.Size(96, 21)
        Me.cmdShowAll.TabIndex = 122
        Me.cmdShowAll.TabStop = False
        Me.cmdShowAll.Text = "Show All"
        Me.cmdShowAll.Visible = False
        '
        'cmdAllSubGrps
        '
        Me.cmdAllSubGrps.Location = New System.Drawing.Point(505, 13)
        Me.cmdAllSubGrps.Name = "cmdAllSubGrps"
        Me.cmdAllSubGrps.Size = New System.Drawing.Size(23, 24)
        Me.cmdAllSubGrps.TabIndex = 101
        Me.cmdAllSubGrps.TabStop = False
        Me.cmdAllSubGrps.Text = "All"
        '
        'cmbOeTypes
        '
        Me.cmbOeTypes.Items.AddRange(New Object() {"AC Delco", "Aisin", "Akebono", "ATE", "Bendix (DBA)", "Bosch", "Brembo", "Citroen", "DAC", "Delphi", "Dunlop", "FAG", "Ferodo", "Fiat", "GM (Delco)", "Hitachi", "Jurid", "Kelsey Hayes", "Lockheed (AP)", "Lotus", "Lucas/TRW", "Mando", "Mitsubishi", "Nabco", "Nichrin", "Nissin", "Opel", "PAL", "PBR", "Perrot", "Roadhouse", "Skoda", "Sumitomo", "Textar", "Tokico", "Toyota", "VAG", "Wabco", "Wagner"})
        Me.cmbOeTypes.Location = New System.Drawing.Point(813, 64)
        Me.cmbOeTypes.Name = "cmbOeTypes"
        Me.cmbOeTypes.Size = New System.Drawing.Size(114, 21)
        Me.cmbOeTypes.TabIndex = 100
        Me.cmbOeTypes.Visible = False
        '
        'cmbBrSup
        '
        Me.cmbBrSup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBrSup.Location = New System.Drawing.Point(568, 363)
        Me.cmbBrSup.Name = "cmbBrSup"
        Me.cmbBrSup.Size = New System.Drawing.Size(97, 21)
        Me.cmbBrSup.TabIndex = 99
        Me.cmbBrSup.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(228, 151)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(52, 19)
        Me.cmdSearch.TabIndex = 96
        Me.cmdSearch.TabStop = False
        Me.cmdSearch.Text = "&Search"
        Me.cmdSearch.Visible = False
        '
        'cmdDummy
        '
        Me.cmdDummy.Location = New System.Drawing.Point(1102, 107)
        Me.cmdDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdDummy.Name = "cmdDummy"
        Me.cmdDummy.Size = New System.Drawing.Size(21, 39)
        Me.cmdDummy.TabIndex = 93
        Me.cmdDummy.TabStop = False
        Me.cmdDummy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDummy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDummy.Visible = False
        '
        'cmdAddtoMulti
        '
        Me.cmdAddtoMulti.Location = New System.Drawing.Point(505, 46)
        Me.cmdAddtoMulti.Name = "cmdAddtoMulti"
        Me.cmdAddtoMulti.Size = New System.Drawing.Size(23, 23)
        Me.cmdAddtoMulti.TabIndex = 91
        Me.cmdAddtoMulti.TabStop = False
        Me.cmdAddtoMulti.Text = ">>"
        '
        'cmdVrm
        '
        Me.cmdVrm.Location = New System.Drawing.Point(194, 791)
        Me.cmdVrm.Name = "cmdVrm"
        Me.cmdVrm.Size = New System.Drawing.Size(53, 53)
        Me.cmdVrm.TabIndex = 20
        Me.cmdVrm.TabStop = False
        Me.cmdVrm.Text = "VRM"
        Me.cmdVrm.Visible = False
        '
        'lstPrgGrp
        '
        Me.lstPrgGrp.Location = New System.Drawing.Point(125, 13)
        Me.lstPrgGrp.Name = "lstPrgGrp"
        Me.lstPrgGrp.Size = New System.Drawing.Size(188, 56)
        Me.lstPrgGrp.TabIndex = 13
        '
        'lstSubGrp
        '
        Me.lstSubGrp.Location = New System.Drawing.Point(315, 13)
        Me.lstSubGrp.Name = "lstSubGrp"
        Me.lstSubGrp.Size = New System.Drawing.Size(188, 56)
        Me.lstSubGrp.Sorted = True
        Me.lstSubGrp.TabIndex = 14
        '
        'cmbSubGrp
        '
        Me.cmbSubGrp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubGrp.Location = New System.Drawing.Point(1344, 32)
        Me.cmbSubGrp.Name = "cmbSubGrp"
        Me.cmbSubGrp.Size = New System.Drawing.Size(178, 21)
        Me.cmbSubGrp.TabIndex = 19
        Me.cmbSubGrp.Visible = False
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(1084, 107)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(21, 39)
        Me.cmdRefresh.TabIndex = 87
        Me.cmdRefresh.TabStop = False
        Me.cmdRefresh.Text = "&R"
        Me.cmdRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefresh.Visible = False
        '
        'lstMulti
        '
        Me.lstMulti.Location = New System.Drawing.Point(530, 13)
        Me.lstMulti.Name = "lstMulti"
        Me.lstMulti.Size = New System.Drawing.Size(157, 56)
        Me.lstMulti.TabIndex = 15
        '
        'cmdFull
        '
        Me.cmdFull.Enabled = False
        Me.cmdFull.Location = New System.Drawing.Point(573, 556)
        Me.cmdFull.Name = "cmdFull"
        Me.cmdFull.Size = New System.Drawing.Size(21, 21)
        Me.cmdFull.TabIndex = 43
        Me.cmdFull.TabStop = False
        '
        'cmdZoom
        '
        Me.cmdZoom.Enabled = False
        Me.cmdZoom.Location = New System.Drawing.Point(367, 819)
        Me.cmdZoom.Name = "cmdZoom"
        Me.cmdZoom.Size = New System.Drawing.Size(22, 23)
        Me.cmdZoom.TabIndex = 56
        Me.cmdZoom.TabStop = False
        Me.cmdZoom.Visible = False
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(-200, 36)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(34, 22)
        Me.Text1.TabIndex = 52
        Me.Text1.TabStop = False
        Me.Text1.Text = "Text1"
        Me.Text1.Visible = False
        '
        'Frame9
        '
        Me.Frame9.Controls.Add(Me.Image9)
        Me.Frame9.Location = New System.Drawing.Point(1253, 106)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(18, 23)
        Me.Frame9.TabIndex = 51
        Me.Frame9.TabStop = False
        Me.Frame9.Visible = False
        '
        'Image9
        '
        Me.Image9.Location = New System.Drawing.Point(-150, 210)
        Me.Image9.Name = "Image9"
        Me.Image9.Size = New System.Drawing.Size(165, 150)
        Me.Image9.TabIndex = 277
        Me.Image9.TabStop = False
        '
        'lstSupplier
        '
        Me.lstSupplier.Location = New System.Drawing.Point(1344, 80)
        Me.lstSupplier.Name = "lstSupplier"
        Me.lstSupplier.Size = New System.Drawing.Size(171, 17)
        Me.lstSupplier.Sorted = True
        Me.lstSupplier.TabIndex = 29
        Me.lstSupplier.Visible = False
        '
        'cmbFilter7
        '
        Me.cmbFilter7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter7.Location = New System.Drawing.Point(310, 166)
        Me.cmbFilter7.Name = "cmbFilter7"
        Me.cmbFilter7.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter7.TabIndex = 28
        Me.cmbFilter7.Visible = False
        '
        'cmbFilter6
        '
        Me.cmbFilter6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter6.Location = New System.Drawing.Point(282, 166)
        Me.cmbFilter6.Name = "cmbFilter6"
        Me.cmbFilter6.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter6.TabIndex = 27
        Me.cmbFilter6.Visible = False
        '
        'cmbFilter5
        '
        Me.cmbFilter5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter5.Location = New System.Drawing.Point(254, 166)
        Me.cmbFilter5.Name = "cmbFilter5"
        Me.cmbFilter5.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter5.TabIndex = 26
        Me.cmbFilter5.Visible = False
        '
        'cmbFilter0
        '
        Me.cmbFilter0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter0.Location = New System.Drawing.Point(124, 166)
        Me.cmbFilter0.Name = "cmbFilter0"
        Me.cmbFilter0.Size = New System.Drawing.Size(28, 21)
        Me.cmbFilter0.TabIndex = 21
        Me.cmbFilter0.Visible = False
        '
        'cmbFilter1
        '
        Me.cmbFilter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter1.Location = New System.Drawing.Point(149, 166)
        Me.cmbFilter1.Name = "cmbFilter1"
        Me.cmbFilter1.Size = New System.Drawing.Size(24, 21)
        Me.cmbFilter1.TabIndex = 22
        Me.cmbFilter1.Visible = False
        '
        'cmbFilter2
        '
        Me.cmbFilter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter2.Location = New System.Drawing.Point(172, 166)
        Me.cmbFilter2.Name = "cmbFilter2"
        Me.cmbFilter2.Size = New System.Drawing.Size(29, 21)
        Me.cmbFilter2.TabIndex = 23
        Me.cmbFilter2.Visible = False
        '
        'cmbFilter3
        '
        Me.cmbFilter3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter3.Location = New System.Drawing.Point(199, 166)
        Me.cmbFilter3.Name = "cmbFilter3"
        Me.cmbFilter3.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter3.TabIndex = 24
        Me.cmbFilter3.Visible = False
        '
        'cmbFilter4
        '
        Me.cmbFilter4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter4.Location = New System.Drawing.Point(226, 166)
        Me.cmbFilter4.Name = "cmbFilter4"
        Me.cmbFilter4.Size = New System.Drawing.Size(31, 21)
        Me.cmbFilter4.TabIndex = 25
        Me.cmbFilter4.Visible = False
        '
        'cmbSubMod
        '
        Me.cmbSubMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubMod.Location = New System.Drawing.Point(2, 90)
        Me.cmbSubMod.Name = "cmbSubMod"
        Me.cmbSubMod.Size = New System.Drawing.Size(118, 21)
        Me.cmbSubMod.TabIndex = 9
        '
        'cmbYear
        '
        Me.cmbYear.Location = New System.Drawing.Point(2, 141)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(118, 21)
        Me.cmbYear.TabIndex = 11
        Me.cmbYear.Text = "cmbYear"
        '
        'cmbPrgGrp
        '
        Me.cmbPrgGrp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrgGrp.Location = New System.Drawing.Point(1344, 56)
        Me.cmbPrgGrp.Name = "cmbPrgGrp"
        Me.cmbPrgGrp.Size = New System.Drawing.Size(142, 21)
        Me.cmbPrgGrp.TabIndex = 18
        Me.cmbPrgGrp.Visible = False
        '
        'cmbEng
        '
        Me.cmbEng.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEng.Location = New System.Drawing.Point(2, 116)
        Me.cmbEng.Name = "cmbEng"
        Me.cmbEng.Size = New System.Drawing.Size(118, 21)
        Me.cmbEng.TabIndex = 10
        '
        'cmbMod
        '
        Me.cmbMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMod.Location = New System.Drawing.Point(2, 64)
        Me.cmbMod.Name = "cmbMod"
        Me.cmbMod.Size = New System.Drawing.Size(118, 21)
        Me.cmbMod.TabIndex = 8
        '
        'cmbMake
        '
        Me.cmbMake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMake.Location = New System.Drawing.Point(2, 39)
        Me.cmbMake.Name = "cmbMake"
        Me.cmbMake.Size = New System.Drawing.Size(118, 21)
        Me.cmbMake.TabIndex = 1
        '
        'cmbVrmLast
        '
        Me.cmbVrmLast.Location = New System.Drawing.Point(2, 13)
        Me.cmbVrmLast.Name = "cmbVrmLast"
        Me.cmbVrmLast.Size = New System.Drawing.Size(117, 21)
        Me.cmbVrmLast.TabIndex = 0
        '
        'tdbAPartInfo
        '
        Me.tdbAPartInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbAPartInfo.ColumnInfo = "13,0,0,0,0,95,Columns:"
        Me.tdbAPartInfo.ExtendLastCol = True
        Me.tdbAPartInfo.Location = New System.Drawing.Point(126, 71)
        Me.tdbAPartInfo.Name = "tdbAPartInfo"
        Me.tdbAPartInfo.Rows.Count = 1
        Me.tdbAPartInfo.Rows.DefaultSize = 19
        Me.tdbAPartInfo.Size = New System.Drawing.Size(615, 70)
        Me.tdbAPartInfo.StyleInfo = resources.GetString("tdbAPartInfo.StyleInfo")
        Me.tdbAPartInfo.TabIndex = 16
        Me.tdbAPartInfo.Visible = False
        '
        'tdbParts
        '
        Me.tdbParts.AllowEditing = False
        Me.tdbParts.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbParts.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.tdbParts.ExtendLastCol = True
        Me.tdbParts.Location = New System.Drawing.Point(124, 142)
        Me.tdbParts.Name = "tdbParts"
        Me.tdbParts.Rows.Count = 2
        Me.tdbParts.Rows.DefaultSize = 19
        Me.tdbParts.Size = New System.Drawing.Size(672, 223)
        Me.tdbParts.StyleInfo = resources.GetString("tdbParts.StyleInfo")
        Me.tdbParts.TabIndex = 17
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.GrdPrtInfo)
        Me.Frame1.Location = New System.Drawing.Point(123, 372)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(445, 108)
        Me.Frame1.TabIndex = 53
        '
        'GrdPrtInfo
        '
        Me.GrdPrtInfo.AllowEditing = False
        Me.GrdPrtInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfo.ColumnInfo = "5,0,0,0,0,95,Columns:"
        Me.GrdPrtInfo.ExtendLastCol = True
        Me.GrdPrtInfo.Location = New System.Drawing.Point(2, 13)
        Me.GrdPrtInfo.Name = "GrdPrtInfo"
        Me.GrdPrtInfo.Rows.Count = 0
        Me.GrdPrtInfo.Rows.DefaultSize = 19
        Me.GrdPrtInfo.Rows.Fixed = 0
        Me.GrdPrtInfo.Size = New System.Drawing.Size(442, 93)
        Me.GrdPrtInfo.StyleInfo = resources.GetString("GrdPrtInfo.StyleInfo")
        Me.GrdPrtInfo.TabIndex = 53
        Me.GrdPrtInfo.TabStop = False
        '
        'frmGlass
        '
        Me.frmGlass.Controls.Add(Me.cmdRepNext)
        Me.frmGlass.Controls.Add(Me.cmdCatPart)
        Me.frmGlass.Controls.Add(Me.cmdGcancel)
        Me.frmGlass.Controls.Add(Me.GrdGlass)
        Me.frmGlass.Controls.Add(Me.cmbGLab)
        Me.frmGlass.Controls.Add(Me.lstGitems)
        Me.frmGlass.Controls.Add(Me.lstGCompS)
        Me.frmGlass.Controls.Add(Me.lstGComp)
        Me.frmGlass.Controls.Add(Me.cmdJob)
        Me.frmGlass.Controls.Add(Me.lstGlassDer)
        Me.frmGlass.Controls.Add(Me.lblType)
        Me.frmGlass.Controls.Add(Me.lblMdlGrp)
        Me.frmGlass.Controls.Add(Me.lblGlass)
        Me.frmGlass.Location = New System.Drawing.Point(930, 858)
        Me.frmGlass.Name = "frmGlass"
        Me.frmGlass.Size = New System.Drawing.Size(680, 577)
        Me.frmGlass.TabIndex = 109
        Me.frmGlass.TabStop = False
        Me.frmGlass.Text = "Repair Times"
        Me.frmGlass.Visible = False
        '
        'GrdGlass
        '
        Me.GrdGlass.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdGlass.ColumnInfo = resources.GetString("GrdGlass.ColumnInfo")
        Me.GrdGlass.ExtendLastCol = True
        Me.GrdGlass.Location = New System.Drawing.Point(21, 57)
        Me.GrdGlass.Name = "GrdGlass"
        Me.GrdGlass.Rows.Count = 1
        Me.GrdGlass.Rows.DefaultSize = 19
        Me.GrdGlass.Size = New System.Drawing.Size(624, 130)
        Me.GrdGlass.StyleInfo = resources.GetString("GrdGlass.StyleInfo")
        Me.GrdGlass.TabIndex = 119
        Me.GrdGlass.Visible = False
        '
        'cmbGLab
        '
        Me.cmbGLab.Location = New System.Drawing.Point(495, 553)
        Me.cmbGLab.Name = "cmbGLab"
        Me.cmbGLab.Size = New System.Drawing.Size(181, 21)
        Me.cmbGLab.TabIndex = 118
        Me.cmbGLab.Text = "cmbGLab"
        Me.cmbGLab.Visible = False
        '
        'lstGitems
        '
        Me.lstGitems.Location = New System.Drawing.Point(596, 496)
        Me.lstGitems.Name = "lstGitems"
        Me.lstGitems.Size = New System.Drawing.Size(73, 17)
        Me.lstGitems.TabIndex = 117
        Me.lstGitems.Visible = False
        '
        'lstGCompS
        '
        Me.lstGCompS.Location = New System.Drawing.Point(345, 57)
        Me.lstGCompS.Name = "lstGCompS"
        Me.lstGCompS.Size = New System.Drawing.Size(325, 212)
        Me.lstGCompS.TabIndex = 116
        Me.lstGCompS.Visible = False
        '
        'lstGComp
        '
        Me.lstGComp.Location = New System.Drawing.Point(11, 57)
        Me.lstGComp.Name = "lstGComp"
        Me.lstGComp.Size = New System.Drawing.Size(330, 212)
        Me.lstGComp.TabIndex = 115
        Me.lstGComp.Visible = False
        '
        'cmdJob
        '
        Me.cmdJob.Location = New System.Drawing.Point(627, 535)
        Me.cmdJob.Name = "cmdJob"
        Me.cmdJob.Size = New System.Drawing.Size(46, 19)
        Me.cmdJob.TabIndex = 112
        Me.cmdJob.Text = "Job"
        Me.cmdJob.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdJob.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdJob.Visible = False
        '
        'lstGlassDer
        '
        Me.lstGlassDer.Location = New System.Drawing.Point(2, 2)
        Me.lstGlassDer.Name = "lstGlassDer"
        Me.lstGlassDer.Size = New System.Drawing.Size(90, 17)
        Me.lstGlassDer.TabIndex = 109
        Me.lstGlassDer.Visible = False
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(16, 482)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(0, 13)
        Me.lblType.TabIndex = 120
        Me.lblType.Visible = False
        '
        'lblMdlGrp
        '
        Me.lblMdlGrp.Location = New System.Drawing.Point(16, 496)
        Me.lblMdlGrp.Name = "lblMdlGrp"
        Me.lblMdlGrp.Size = New System.Drawing.Size(73, 13)
        Me.lblMdlGrp.TabIndex = 114
        Me.lblMdlGrp.Text = "lblMdlGrp"
        Me.lblMdlGrp.Visible = False
        '
        'lblGlass
        '
        Me.lblGlass.Location = New System.Drawing.Point(14, 26)
        Me.lblGlass.Name = "lblGlass"
        Me.lblGlass.Size = New System.Drawing.Size(654, 13)
        Me.lblGlass.TabIndex = 110
        Me.lblGlass.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GrdHistory
        '
        Me.GrdHistory.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdHistory.ColumnInfo = "11,0,0,0,0,95,Columns:"
        Me.GrdHistory.ExtendLastCol = True
        Me.GrdHistory.Location = New System.Drawing.Point(11, 576)
        Me.GrdHistory.Name = "GrdHistory"
        Me.GrdHistory.Rows.Count = 1
        Me.GrdHistory.Rows.DefaultSize = 19
        Me.GrdHistory.Size = New System.Drawing.Size(490, 137)
        Me.GrdHistory.StyleInfo = resources.GetString("GrdHistory.StyleInfo")
        Me.GrdHistory.TabIndex = 134
        Me.GrdHistory.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(438, 553)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 14)
        Me.Label3.TabIndex = 228
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.ForeColor = System.Drawing.Color.Navy
        Me.Label112.Location = New System.Drawing.Point(295, 555)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(41, 13)
        Me.Label112.TabIndex = 227
        Me.Label112.Text = "Search"
        Me.Label112.Visible = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(657, 542)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 15)
        Me.Label23.TabIndex = 226
        Me.Label23.Text = "Search"
        Me.Label23.Visible = False
        '
        'Label111
        '
        Me.Label111.ForeColor = System.Drawing.Color.Red
        Me.Label111.Location = New System.Drawing.Point(813, 411)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(126, 13)
        Me.Label111.TabIndex = 212
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Location = New System.Drawing.Point(1136, 447)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(126, 39)
        Me.Label21.TabIndex = 209
        Me.Label21.Visible = False
        '
        'lblECPCar
        '
        Me.lblECPCar.AutoSize = True
        Me.lblECPCar.Location = New System.Drawing.Point(459, 1)
        Me.lblECPCar.Name = "lblECPCar"
        Me.lblECPCar.Size = New System.Drawing.Size(0, 13)
        Me.lblECPCar.TabIndex = 203
        Me.lblECPCar.Visible = False
        '
        'lblECPCust
        '
        Me.lblECPCust.AutoSize = True
        Me.lblECPCust.ForeColor = System.Drawing.Color.Red
        Me.lblECPCust.Location = New System.Drawing.Point(413, 1)
        Me.lblECPCust.Name = "lblECPCust"
        Me.lblECPCust.Size = New System.Drawing.Size(62, 13)
        Me.lblECPCust.TabIndex = 202
        Me.lblECPCust.Text = "lblECPCust"
        Me.lblECPCust.Visible = False
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.ForeColor = System.Drawing.Color.Navy
        Me.Label125.Location = New System.Drawing.Point(852, 367)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(105, 13)
        Me.Label125.TabIndex = 148
        Me.Label125.Text = "Image part number"
        Me.Label125.Visible = False
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.Yellow
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(131, 722)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(843, 19)
        Me.lblMsg.TabIndex = 135
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMsg.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(1197, 248)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 13)
        Me.Label19.TabIndex = 88
        Me.Label19.Text = "Selected items"
        Me.Label19.Visible = False
        '
        'lblTotRec
        '
        Me.lblTotRec.AutoSize = True
        Me.lblTotRec.ForeColor = System.Drawing.Color.Navy
        Me.lblTotRec.Location = New System.Drawing.Point(680, 366)
        Me.lblTotRec.Name = "lblTotRec"
        Me.lblTotRec.Size = New System.Drawing.Size(116, 13)
        Me.lblTotRec.TabIndex = 85
        Me.lblTotRec.Text = "Total parts found = 0"
        Me.lblTotRec.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(2, 357)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 38
        Me.lblInfo.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(1196, 228)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 13)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "S&ub group"
        Me.Label15.Visible = False
        '
        'lblRegno
        '
        Me.lblRegno.AutoSize = True
        Me.lblRegno.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegno.ForeColor = System.Drawing.Color.Navy
        Me.lblRegno.Location = New System.Drawing.Point(4, 0)
        Me.lblRegno.Name = "lblRegno"
        Me.lblRegno.Size = New System.Drawing.Size(32, 13)
        Me.lblRegno.TabIndex = 31
        Me.lblRegno.Text = "&VRM"
        '
        'lblVin
        '
        Me.lblVin.AutoSize = True
        Me.lblVin.Location = New System.Drawing.Point(103, 436)
        Me.lblVin.Name = "lblVin"
        Me.lblVin.Size = New System.Drawing.Size(0, 13)
        Me.lblVin.TabIndex = 40
        Me.lblVin.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(275, 390)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(568, 385)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(229, 155)
        Me.WebBrowser1.TabIndex = 267
        '
        'mnuExit
        '
        Me.mnuExit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllSupp, Me.mnuCurrSupp, Me.mnuDistinct})
        Me.mnuExit.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(196, 70)
        Me.mnuExit.Text = "a"
        '
        'mnuAllSupp
        '
        Me.mnuAllSupp.Name = "mnuAllSupp"
        Me.mnuAllSupp.Size = New System.Drawing.Size(195, 22)
        Me.mnuAllSupp.Text = "Search all suppliers"
        '
        'mnuCurrSupp
        '
        Me.mnuCurrSupp.Name = "mnuCurrSupp"
        Me.mnuCurrSupp.Size = New System.Drawing.Size(195, 22)
        Me.mnuCurrSupp.Text = "Search current supplier"
        '
        'mnuDistinct
        '
        Me.mnuDistinct.Name = "mnuDistinct"
        Me.mnuDistinct.Size = New System.Drawing.Size(195, 22)
        Me.mnuDistinct.Text = "Show Distinct"
        '
        'mnuRem
        '
        Me.mnuRem.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemD, Me.mnuRemove, Me.mnuRemRed, Me.mnuExpandGrid, Me.mnuMultiSelect, Me.mnuDrillDown, Me.mnuSuppDiff})
        Me.mnuRem.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.mnuRem.Name = "mnuRem"
        Me.mnuRem.Size = New System.Drawing.Size(213, 158)
        Me.mnuRem.Text = "b"
        '
        'mnuRemD
        '
        Me.mnuRemD.Name = "mnuRemD"
        Me.mnuRemD.Size = New System.Drawing.Size(212, 22)
        Me.mnuRemD.Text = "Remove Same Description"
        '
        'mnuRemove
        '
        Me.mnuRemove.Name = "mnuRemove"
        Me.mnuRemove.Size = New System.Drawing.Size(212, 22)
        Me.mnuRemove.Text = "Remove"
        '
        'mnuRemRed
        '
        Me.mnuRemRed.Name = "mnuRemRed"
        Me.mnuRemRed.Size = New System.Drawing.Size(212, 22)
        Me.mnuRemRed.Text = "Remove Red Dates"
        '
        'mnuExpandGrid
        '
        Me.mnuExpandGrid.Name = "mnuExpandGrid"
        Me.mnuExpandGrid.Size = New System.Drawing.Size(212, 22)
        Me.mnuExpandGrid.Text = "Expand Model Details"
        '
        'mnuMultiSelect
        '
        Me.mnuMultiSelect.Name = "mnuMultiSelect"
        Me.mnuMultiSelect.Size = New System.Drawing.Size(212, 22)
        Me.mnuMultiSelect.Text = "Multi Select"
        '
        'mnuDrillDown
        '
        Me.mnuDrillDown.Name = "mnuDrillDown"
        Me.mnuDrillDown.Size = New System.Drawing.Size(212, 22)
        Me.mnuDrillDown.Text = "Part Number Difference"
        '
        'mnuSuppDiff
        '
        Me.mnuSuppDiff.Name = "mnuSuppDiff"
        Me.mnuSuppDiff.Size = New System.Drawing.Size(212, 22)
        Me.mnuSuppDiff.Text = "Supplier Data Difference"
        '
        'mnuGeneral
        '
        Me.mnuGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSuppPref, Me.mnuUserG, Me.mnuUCat, Me.mnuy, Me.mnusinfo, Me.mnuzy, Me.mnuLogData, Me.mnuVRMq, Me.mnuz, Me.mnuResp, Me.mnuECPResponse, Me.mnuVRMresp, Me.mnux, Me.mnuLogVrm, Me.mnuLogCat, Me.mnuCatM, Me.mnuzx, Me.mnuStat, Me.mnuLost, Me.mnuzz, Me.mnuSysInf, Me.mnuParam, Me.mnuzw, Me.mnudisc, Me.mnuWhatsnew, Me.mnuPrint, Me.mnuFax, Me.mnuEmail})
        Me.mnuGeneral.Name = "mnuGeneral"
        Me.mnuGeneral.Size = New System.Drawing.Size(230, 508)
        Me.mnuGeneral.Text = "General"
        '
        'mnuSuppPref
        '
        Me.mnuSuppPref.Name = "mnuSuppPref"
        Me.mnuSuppPref.Size = New System.Drawing.Size(229, 22)
        Me.mnuSuppPref.Text = "&Supplier Preferences"
        '
        'mnuUserG
        '
        Me.mnuUserG.Name = "mnuUserG"
        Me.mnuUserG.Size = New System.Drawing.Size(229, 22)
        Me.mnuUserG.Text = "User Groups"
        '
        'mnuUCat
        '
        Me.mnuUCat.Name = "mnuUCat"
        Me.mnuUCat.Size = New System.Drawing.Size(229, 22)
        Me.mnuUCat.Text = "User Catalogue"
        '
        'mnuy
        '
        Me.mnuy.Name = "mnuy"
        Me.mnuy.Size = New System.Drawing.Size(226, 6)
        Me.mnuy.Visible = False
        '
        'mnusinfo
        '
        Me.mnusinfo.Name = "mnusinfo"
        Me.mnusinfo.Size = New System.Drawing.Size(229, 22)
        Me.mnusinfo.Text = "Latest Section Data"
        Me.mnusinfo.Visible = False
        '
        'mnuzy
        '
        Me.mnuzy.Name = "mnuzy"
        Me.mnuzy.Size = New System.Drawing.Size(226, 6)
        '
        'mnuLogData
        '
        Me.mnuLogData.Name = "mnuLogData"
        Me.mnuLogData.Size = New System.Drawing.Size(229, 22)
        Me.mnuLogData.Text = "Catalogue Data Query"
        '
        'mnuVRMq
        '
        Me.mnuVRMq.Enabled = False
        Me.mnuVRMq.Name = "mnuVRMq"
        Me.mnuVRMq.Size = New System.Drawing.Size(229, 22)
        Me.mnuVRMq.Text = "&VRM Query"
        '
        'mnuz
        '
        Me.mnuz.Name = "mnuz"
        Me.mnuz.Size = New System.Drawing.Size(226, 6)
        '
        'mnuResp
        '
        Me.mnuResp.Name = "mnuResp"
        Me.mnuResp.Size = New System.Drawing.Size(229, 22)
        Me.mnuResp.Text = "Data Query Response"
        '
        'mnuECPResponse
        '
        Me.mnuECPResponse.Name = "mnuECPResponse"
        Me.mnuECPResponse.Size = New System.Drawing.Size(229, 22)
        Me.mnuECPResponse.Text = "Data Query Response"
        Me.mnuECPResponse.Visible = False
        '
        'mnuVRMresp
        '
        Me.mnuVRMresp.Name = "mnuVRMresp"
        Me.mnuVRMresp.Size = New System.Drawing.Size(229, 22)
        Me.mnuVRMresp.Text = "VRM Query Response"
        '
        'mnux
        '
        Me.mnux.Name = "mnux"
        Me.mnux.Size = New System.Drawing.Size(226, 6)
        '
        'mnuLogVrm
        '
        Me.mnuLogVrm.Name = "mnuLogVrm"
        Me.mnuLogVrm.Size = New System.Drawing.Size(229, 22)
        Me.mnuLogVrm.Text = "Log &VRM Details"
        Me.mnuLogVrm.Visible = False
        '
        'mnuLogCat
        '
        Me.mnuLogCat.Name = "mnuLogCat"
        Me.mnuLogCat.Size = New System.Drawing.Size(229, 22)
        Me.mnuLogCat.Text = "Catalogue Notes"
        '
        'mnuCatM
        '
        Me.mnuCatM.Name = "mnuCatM"
        Me.mnuCatM.Size = New System.Drawing.Size(229, 22)
        Me.mnuCatM.Text = "Catalogue Note Maintenance"
        '
        'mnuzx
        '
        Me.mnuzx.Name = "mnuzx"
        Me.mnuzx.Size = New System.Drawing.Size(226, 6)
        '
        'mnuStat
        '
        Me.mnuStat.Name = "mnuStat"
        Me.mnuStat.Size = New System.Drawing.Size(229, 22)
        Me.mnuStat.Text = "Statistics Reports"
        '
        'mnuLost
        '
        Me.mnuLost.Name = "mnuLost"
        Me.mnuLost.Size = New System.Drawing.Size(229, 22)
        Me.mnuLost.Text = "Lost Sale Report"
        '
        'mnuzz
        '
        Me.mnuzz.Name = "mnuzz"
        Me.mnuzz.Size = New System.Drawing.Size(226, 6)
        '
        'mnuSysInf
        '
        Me.mnuSysInf.Name = "mnuSysInf"
        Me.mnuSysInf.Size = New System.Drawing.Size(229, 22)
        Me.mnuSysInf.Text = "System Information"
        Me.mnuSysInf.Visible = False
        '
        'mnuParam
        '
        Me.mnuParam.Name = "mnuParam"
        Me.mnuParam.Size = New System.Drawing.Size(229, 22)
        Me.mnuParam.Text = "Parameter Maintenance"
        '
        'mnuzw
        '
        Me.mnuzw.Name = "mnuzw"
        Me.mnuzw.Size = New System.Drawing.Size(226, 6)
        '
        'mnudisc
        '
        Me.mnudisc.Name = "mnudisc"
        Me.mnudisc.Size = New System.Drawing.Size(229, 22)
        Me.mnudisc.Text = "Disclaimer"
        '
        'mnuWhatsnew
        '
        Me.mnuWhatsnew.Name = "mnuWhatsnew"
        Me.mnuWhatsnew.Size = New System.Drawing.Size(229, 22)
        Me.mnuWhatsnew.Text = "Whats New"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(229, 22)
        Me.mnuPrint.Text = "Print"
        '
        'mnuFax
        '
        Me.mnuFax.Name = "mnuFax"
        Me.mnuFax.Size = New System.Drawing.Size(229, 22)
        Me.mnuFax.Text = "Fax"
        '
        'mnuEmail
        '
        Me.mnuEmail.Name = "mnuEmail"
        Me.mnuEmail.Size = New System.Drawing.Size(229, 22)
        Me.mnuEmail.Text = "E-mail"
        '
        'TimLbl
        '
        Me.TimLbl.Interval = 8000
        '
        'TimGen
        '
        Me.TimGen.Interval = 600
        '
        'cmdClearMulti
        '
        Me.cmdClearMulti.Location = New System.Drawing.Point(745, 17)
        Me.cmdClearMulti.Name = "cmdClearMulti"
        Me.cmdClearMulti.Size = New System.Drawing.Size(62, 53)
        Me.cmdClearMulti.TabIndex = 279
        Me.cmdClearMulti.TabStop = False
        Me.cmdClearMulti.Text = "Cancel/3"
        Me.cmdClearMulti.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdClearMulti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdDisplay
        '
        Me.cmdDisplay.Location = New System.Drawing.Point(684, 17)
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Size = New System.Drawing.Size(62, 53)
        Me.cmdDisplay.TabIndex = 280
        Me.cmdDisplay.TabStop = False
        Me.cmdDisplay.Text = "Display/2"
        Me.cmdDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'imgSYBEMEX
        '
        Me.imgSYBEMEX.Location = New System.Drawing.Point(1057, 429)
        Me.imgSYBEMEX.Name = "imgSYBEMEX"
        Me.imgSYBEMEX.Size = New System.Drawing.Size(151, 43)
        Me.imgSYBEMEX.TabIndex = 278
        Me.imgSYBEMEX.TabStop = False
        Me.imgSYBEMEX.Visible = False
        '
        'picFPS
        '
        Me.picFPS.Location = New System.Drawing.Point(864, 491)
        Me.picFPS.Name = "picFPS"
        Me.picFPS.Size = New System.Drawing.Size(162, 51)
        Me.picFPS.TabIndex = 276
        Me.picFPS.TabStop = False
        Me.picFPS.Visible = False
        '
        'imgUPART
        '
        Me.imgUPART.Location = New System.Drawing.Point(864, 432)
        Me.imgUPART.Name = "imgUPART"
        Me.imgUPART.Size = New System.Drawing.Size(186, 42)
        Me.imgUPART.TabIndex = 275
        Me.imgUPART.TabStop = False
        Me.imgUPART.Visible = False
        '
        'picWhatsn2
        '
        Me.picWhatsn2.Image = My.Resources.Resources.imgQuestionMark
        Me.picWhatsn2.Location = New System.Drawing.Point(528, 778)
        Me.picWhatsn2.Name = "picWhatsn2"
        Me.picWhatsn2.Size = New System.Drawing.Size(16, 14)
        Me.picWhatsn2.TabIndex = 274
        Me.picWhatsn2.TabStop = False
        Me.picWhatsn2.Visible = False
        '
        'picWhatsn1
        '
        Me.picWhatsn1.Location = New System.Drawing.Point(426, 828)
        Me.picWhatsn1.Name = "picWhatsn1"
        Me.picWhatsn1.Size = New System.Drawing.Size(120, 72)
        Me.picWhatsn1.TabIndex = 273
        Me.picWhatsn1.TabStop = False
        Me.picWhatsn1.Visible = False
        '
        'picWhatsn0
        '
        Me.picWhatsn0.Location = New System.Drawing.Point(-2, 250)
        Me.picWhatsn0.Name = "picWhatsn0"
        Me.picWhatsn0.Size = New System.Drawing.Size(125, 69)
        Me.picWhatsn0.TabIndex = 272
        Me.picWhatsn0.TabStop = False
        Me.picWhatsn0.Visible = False
        '
        'picCross
        '
        Me.picCross.Controls.Add(Me.Image1)
        Me.picCross.Location = New System.Drawing.Point(583, 391)
        Me.picCross.Name = "picCross"
        Me.picCross.Size = New System.Drawing.Size(35, 29)
        Me.picCross.TabIndex = 268
        Me.picCross.TabStop = False
        Me.picCross.Visible = False
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(2, 1)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(22, 20)
        Me.Image1.TabIndex = 269
        Me.Image1.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1142, 580)
        Me.Controls.Add(Me.frmVinD)
        Me.Controls.Add(Me.frmVIN)
        Me.Controls.Add(Me.frmGlass)
        Me.Controls.Add(Me.cmdFitTimes)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.cmdInclude)
        Me.Controls.Add(Me.cmdDisplay)
        Me.Controls.Add(Me.cmdClearMulti)
        Me.Controls.Add(Me.imgSYBEMEX)
        Me.Controls.Add(Me.picFPS)
        Me.Controls.Add(Me.imgUPART)
        Me.Controls.Add(Me.picWhatsn2)
        Me.Controls.Add(Me.picWhatsn1)
        Me.Controls.Add(Me.picWhatsn0)
        Me.Controls.Add(Me.picCross)
        Me.Controls.Add(Me.cmdEPSDQ7)
        Me.Controls.Add(Me.cmdSprod)
        Me.Controls.Add(Me.tdbCart)
        Me.Controls.Add(Me.cmdPOS7)
        Me.Controls.Add(Me.cmdPOS6)
        Me.Controls.Add(Me.cmdPOS5)
        Me.Controls.Add(Me.cmdPOS4)
        Me.Controls.Add(Me.cmdPOS3)
        Me.Controls.Add(Me.cmdPOS2)
        Me.Controls.Add(Me.cmdPOS1)
        Me.Controls.Add(Me.cmdFPS)
        Me.Controls.Add(Me.cmdPOS0)
        Me.Controls.Add(Me.frmSel)
        Me.Controls.Add(Me.cmdPageShow)
        Me.Controls.Add(Me.cmdEPSDQ4)
        Me.Controls.Add(Me.cmdEPSDQ3)
        Me.Controls.Add(Me.cmdIMGRec)
        Me.Controls.Add(Me.cmdEPSDQ2)
        Me.Controls.Add(Me.cmdEPSDQ0)
        Me.Controls.Add(Me.frmPword)
        Me.Controls.Add(Me.cmdEPSDQ1)
        Me.Controls.Add(Me.frmGrpS)
        Me.Controls.Add(Me.txtECPSC1)
        Me.Controls.Add(Me.lstProdCodeLevel)
        Me.Controls.Add(Me.cmdPrintVRM)
        Me.Controls.Add(Me.cmbFilter15)
        Me.Controls.Add(Me.cmbFilter14)
        Me.Controls.Add(Me.txtECPSC0)
        Me.Controls.Add(Me.txtWebS)
        Me.Controls.Add(Me.cmdWS)
        Me.Controls.Add(Me.cmdTestNet)
        Me.Controls.Add(Me.cmdVIND)
        Me.Controls.Add(Me.cmdMoreVRM)
        Me.Controls.Add(Me.txtPrtFly)
        Me.Controls.Add(Me.cmdPicF)
        Me.Controls.Add(Me.cmbFilter13)
        Me.Controls.Add(Me.cmbFilter12)
        Me.Controls.Add(Me.cmbFilter11)
        Me.Controls.Add(Me.cmbFilter10)
        Me.Controls.Add(Me.cmdHclose)
        Me.Controls.Add(Me.cmdHistory)
        Me.Controls.Add(Me.cmdRVRM)
        Me.Controls.Add(Me.cmbFilter9)
        Me.Controls.Add(Me.cmbFilter8)
        Me.Controls.Add(Me.VRMGrid)
        Me.Controls.Add(Me.cmdVented)
        Me.Controls.Add(Me.cmdSolid)
        Me.Controls.Add(Me.cmdShowAll)
        Me.Controls.Add(Me.cmdAllSubGrps)
        Me.Controls.Add(Me.cmbOeTypes)
        Me.Controls.Add(Me.cmbBrSup)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cmdDummy)
        Me.Controls.Add(Me.cmdAddtoMulti)
        Me.Controls.Add(Me.cmdVrm)
        Me.Controls.Add(Me.lstPrgGrp)
        Me.Controls.Add(Me.lstSubGrp)
        Me.Controls.Add(Me.cmbSubGrp)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.lstMulti)
        Me.Controls.Add(Me.cmdFull)
        Me.Controls.Add(Me.cmdZoom)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Frame9)
        Me.Controls.Add(Me.lstSupplier)
        Me.Controls.Add(Me.cmbFilter7)
        Me.Controls.Add(Me.cmbFilter6)
        Me.Controls.Add(Me.cmbFilter5)
        Me.Controls.Add(Me.cmbFilter0)
        Me.Controls.Add(Me.cmbFilter1)
        Me.Controls.Add(Me.cmbFilter2)
        Me.Controls.Add(Me.cmbFilter3)
        Me.Controls.Add(Me.cmbFilter4)
        Me.Controls.Add(Me.cmbSubMod)
        Me.Controls.Add(Me.cmbYear)
        Me.Controls.Add(Me.cmbPrgGrp)
        Me.Controls.Add(Me.cmbEng)
        Me.Controls.Add(Me.cmbMod)
        Me.Controls.Add(Me.cmbMake)
        Me.Controls.Add(Me.cmbVrmLast)
        Me.Controls.Add(Me.tdbAPartInfo)
        Me.Controls.Add(Me.tdbParts)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label112)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label111)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.lblECPCar)
        Me.Controls.Add(Me.lblECPCust)
        Me.Controls.Add(Me.Label125)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lblTotRec)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblRegno)
        Me.Controls.Add(Me.lblVin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GrdHistory)
        Me.Controls.Add(Me.Frame1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "Autocat Plus v7"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.tdbCart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmSel.ResumeLayout(False)
        Me.frmSel.PerformLayout()
        Me.frmVIN.ResumeLayout(False)
        Me.frmVIN.PerformLayout()
        CType(Me.tdbVRM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbVRMhist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmPword.ResumeLayout(False)
        Me.frmPword.PerformLayout()
        Me.frmVinD.ResumeLayout(False)
        Me.frmVinD.PerformLayout()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmGrpS.ResumeLayout(False)
        Me.frmGrpS.PerformLayout()
        CType(Me.VRMGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame9.ResumeLayout(False)
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbParts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmGlass.ResumeLayout(False)
        Me.frmGlass.PerformLayout()
        CType(Me.GrdGlass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuExit.ResumeLayout(False)
        Me.mnuRem.ResumeLayout(False)
        Me.mnuGeneral.ResumeLayout(False)
        CType(Me.imgSYBEMEX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUPART, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWhatsn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWhatsn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWhatsn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCross, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picCross.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
