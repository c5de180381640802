Namespace Dalnoren
Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As Global.System.ComponentModel.ComponentResourceManager = New Global.System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCons = New System.Windows.Forms.Button()
        Me.btnMisc = New System.Windows.Forms.Button()
        Me.btnAPNews = New System.Windows.Forms.Button()
        Me.btnPrintVRM = New System.Windows.Forms.Button()
        Me.btnQuickGuide = New System.Windows.Forms.Button()
        Me.btnVRM = New System.Windows.Forms.Button()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.btnPOS = New System.Windows.Forms.Button()
        Me.btnWebSites = New System.Windows.Forms.Button()
        Me.btnTiles = New System.Windows.Forms.Button()
        Me.picMail = New System.Windows.Forms.PictureBox()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.lblRSS = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.szLeft = New C1.Win.C1Sizer.C1Sizer()
        Me.pnlIcon2 = New System.Windows.Forms.Panel()
        Me.lblMrkSeries = New System.Windows.Forms.Label()
        Me.cmbVrm = New System.Windows.Forms.ComboBox()
        Me.pnlIcon1 = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.ddCarList = New C1.Win.C1Input.C1DropDownControl()
        Me.txtVRM = New System.Windows.Forms.TextBox()
        Me.picVrm = New System.Windows.Forms.PictureBox()
        Me.C1Sizer3 = New C1.Win.C1Sizer.C1Sizer()
        Me.tlpShortcuts = New System.Windows.Forms.TableLayoutPanel()
        Me.lstNewProds = New System.Windows.Forms.ListBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.rbOperator = New System.Windows.Forms.RadioButton()
        Me.rbSelectAll = New System.Windows.Forms.RadioButton()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.C1Sizer2 = New C1.Win.C1Sizer.C1Sizer()
        Me.lstSearch = New System.Windows.Forms.ListBox()
        Me.lstMulti = New System.Windows.Forms.ListBox()
        Me.lstSubGrp = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnListSwitch = New System.Windows.Forms.Button()
        Me.btnMainPos = New System.Windows.Forms.Button()
        Me.btnMainXref = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnBuyers = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnMainBuyers = New System.Windows.Forms.Button()
        Me.lstPrgGrp = New System.Windows.Forms.ListBox()
        Me.pnlCatParts = New System.Windows.Forms.Panel()
        Me.C1Sizer4 = New C1.Win.C1Sizer.C1Sizer()
        Me.pnlCatNote = New System.Windows.Forms.Panel()
        Me.C1Sizer6 = New C1.Win.C1Sizer.C1Sizer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblShared = New System.Windows.Forms.Label()
        Me.btnCloseNote = New System.Windows.Forms.Button()
        Me.pnlAutoPrt = New System.Windows.Forms.Panel()
        Me.pnlFacet = New System.Windows.Forms.Panel()
        Me.szFacet = New C1.Win.C1Sizer.C1Sizer()
        Me.szFacet3 = New C1.Win.C1Sizer.C1Sizer()
        Me.btnClearFacet = New System.Windows.Forms.LinkLabel()
        Me.btnViewMore = New System.Windows.Forms.LinkLabel()
        Me.szFacet2 = New C1.Win.C1Sizer.C1Sizer()
        Me.chkLstPos = New System.Windows.Forms.CheckedListBox()
        Me.lblPos = New System.Windows.Forms.Label()
        Me.szFacet1 = New C1.Win.C1Sizer.C1Sizer()
        Me.chkLstSupp = New System.Windows.Forms.CheckedListBox()
        Me.lblFacetSupp = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnXrefAlts = New System.Windows.Forms.Button()
        Me.chkShowStock = New System.Windows.Forms.CheckBox()
        Me.btnFwd = New System.Windows.Forms.Button()
        Me.btnBk = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtRowNo = New System.Windows.Forms.TextBox()
        Me.btnPartsPos = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnProdSearch = New System.Windows.Forms.Button()
        Me.btnLegend = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnShowAll = New System.Windows.Forms.Button()
        Me.cmdFPS = New System.Windows.Forms.Button()
        Me.lblCustAccount = New System.Windows.Forms.Label()
        Me.btnIncluded = New System.Windows.Forms.Button()
        Me.btnStock = New System.Windows.Forms.Button()
        Me.btnXRef = New System.Windows.Forms.Button()
        Me.btnBuyGuide = New System.Windows.Forms.Button()
        Me.btnExhaust = New System.Windows.Forms.Button()
        Me.btnRefreah = New System.Windows.Forms.Button()
        Me.btnPartsCmp = New System.Windows.Forms.Button()
        Me.btnFacet = New System.Windows.Forms.Button()
        Me.btnFull = New System.Windows.Forms.Button()
        Me.btnImgCmp = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnInclude = New System.Windows.Forms.Button()
        Me.ddlProdGrp = New C1.Win.C1Input.C1DropDownControl()
        Me.webPartPic = New System.Windows.Forms.WebBrowser()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.C1ContextMenu4 = New C1.Win.C1Command.C1ContextMenu()
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink()
        Me.cmdReset = New C1.Win.C1Command.C1Command()
        Me.C1ContextMenu1 = New C1.Win.C1Command.C1ContextMenu()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        Me.cmdAddHeader = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink()
        Me.cmdCopy = New C1.Win.C1Command.C1Command()
        Me.C1ContextMenu2 = New C1.Win.C1Command.C1ContextMenu()
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink()
        Me.CmdRemove = New C1.Win.C1Command.C1Command()
        Me.CmdRemoveRedDates = New C1.Win.C1Command.C1CommandLink()
        Me.RemoveRedDates = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink()
        Me.cmdShowMatched = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink()
        Me.cmdShowA = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink()
        Me.cmdShowCatNote = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink()
        Me.cmdRefresh = New C1.Win.C1Command.C1Command()
        Me.c1CommandMenu1 = New C1.Win.C1Command.C1CommandMenu()
        Me.Alternator = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandMenu2 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink()
        Me.C1Command2 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink()
        Me.C1Command3 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink()
        Me.C1Command4 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink()
        Me.C1Command5 = New C1.Win.C1Command.C1Command()
        Me.C1Command6 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink()
        Me.C1Command8 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink()
        Me.C1Command7 = New C1.Win.C1Command.C1Command()
        Me.C1CommandMenu3 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.c1Command1 = New C1.Win.C1Command.C1Command()
        Me.C1Command9 = New C1.Win.C1Command.C1Command()
        Me.c1Command10 = New C1.Win.C1Command.C1Command()
        Me.CopyText = New C1.Win.C1Command.C1Command()
        Me.C1ContextMenu3 = New C1.Win.C1Command.C1ContextMenu()
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink()
        Me.cmdCopyVin = New C1.Win.C1Command.C1Command()
        Me.Copy = New C1.Win.C1Command.C1Command()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.tmrVrmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAP = New System.Windows.Forms.Timer(Me.components)
        Me.bwAPPrices = New System.ComponentModel.BackgroundWorker()
        Me.tmrRefreshGrid = New System.Windows.Forms.Timer(Me.components)
        Me.btnMOT = New Dalnoren.FlashyButton()
        Me.lstSelYear = New Dalnoren.SYBEMEXCombo()
        Me.lstSelEng = New Dalnoren.SYBEMEXCombo()
        Me.lstSelSmod = New Dalnoren.SYBEMEXCombo()
        Me.lstSelMod = New Dalnoren.SYBEMEXCombo()
        Me.FlashyButton1 = New Dalnoren.FlashyButton()
        Me.grdVRMnew = New Dalnoren.SYBEMEXFlexGrid()
        Me.tvSubGrp = New Dalnoren.SYBEMEXTreeView()
        Me.txtVehProdSearch = New Dalnoren.SearchBox()
        Me.flxLookHistory = New Dalnoren.C1FlexDataTree()
        Me.tvProdSel = New Dalnoren.SYBEMEXTreeView()
        Me.flxCatNotes = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxAutoPartDets = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxPartInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxCatParts = New Dalnoren.SYBEMEXFlexGrid()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.szLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szLeft.SuspendLayout()
        Me.pnlIcon2.SuspendLayout()
        Me.pnlIcon1.SuspendLayout()
        CType(Me.ddCarList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer3.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlCatParts.SuspendLayout()
        CType(Me.C1Sizer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer4.SuspendLayout()
        Me.pnlCatNote.SuspendLayout()
        CType(Me.C1Sizer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlAutoPrt.SuspendLayout()
        Me.pnlFacet.SuspendLayout()
        CType(Me.szFacet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szFacet.SuspendLayout()
        CType(Me.szFacet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szFacet3.SuspendLayout()
        CType(Me.szFacet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szFacet2.SuspendLayout()
        CType(Me.szFacet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szFacet1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.ddlProdGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVRMnew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxLookHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxCatNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxAutoPartDets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxCatParts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.Panel2)
        Me.C1Sizer1.Controls.Add(Me.Panel3)
        Me.C1Sizer1.Controls.Add(Me.szLeft)
        Me.C1Sizer1.Controls.Add(Me.C1Sizer3)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "3.64864864864865:False:True;87.8378378378378:False:False;2.16216216216216:False:F" & _
            "alse;3.64864864864865:False:True;" & Global.Microsoft.VisualBasic.ChrW(9) & "13.7026239067055:False:False;85.131195335277" & _
            ":False:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(1029, 740)
        Me.C1Sizer1.TabIndex = 256
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel2.Controls.Add(Me.btnCons)
        Me.Panel2.Controls.Add(Me.btnMisc)
        Me.Panel2.Controls.Add(Me.btnAPNews)
        Me.Panel2.Controls.Add(Me.btnPrintVRM)
        Me.Panel2.Controls.Add(Me.btnQuickGuide)
        Me.Panel2.Controls.Add(Me.btnVRM)
        Me.Panel2.Controls.Add(Me.btnQuit)
        Me.Panel2.Controls.Add(Me.btnPOS)
        Me.Panel2.Controls.Add(Me.btnWebSites)
        Me.Panel2.Controls.Add(Me.btnTiles)
        Me.Panel2.Controls.Add(Me.picMail)
        Me.Panel2.Controls.Add(Me.WebBrowser2)
        Me.Panel2.Controls.Add(Me.lblRSS)
        Me.Panel2.Location = New System.Drawing.Point(4, 709)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1021, 27)
        Me.Panel2.TabIndex = 156
        '
        'btnCons
        '
        Me.btnCons.BackColor = System.Drawing.Color.Transparent
        Me.btnCons.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnCons.FlatAppearance.BorderSize = 0
        Me.btnCons.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCons.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnCons.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCons.Font = New System.Drawing.Font("Segoe UI Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCons.Location = New System.Drawing.Point(275, 0)
        Me.btnCons.Name = "btnCons"
        Me.btnCons.Size = New System.Drawing.Size(49, 27)
        Me.btnCons.TabIndex = 167
        Me.btnCons.Text = "Cons"
        Me.btnCons.UseVisualStyleBackColor = False
        '
        'btnMisc
        '
        Me.btnMisc.BackColor = System.Drawing.Color.Transparent
        Me.btnMisc.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnMisc.FlatAppearance.BorderSize = 0
        Me.btnMisc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnMisc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnMisc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMisc.Font = New System.Drawing.Font("Segoe UI Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMisc.Location = New System.Drawing.Point(372, 0)
        Me.btnMisc.Name = "btnMisc"
        Me.btnMisc.Size = New System.Drawing.Size(49, 27)
        Me.btnMisc.TabIndex = 166
        Me.btnMisc.Text = "Misc"
        Me.btnMisc.UseVisualStyleBackColor = False
        Me.btnMisc.Visible = False
        '
        'btnAPNews
        '
        Me.btnAPNews.BackColor = System.Drawing.Color.Transparent
        Me.btnAPNews.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnAPNews.FlatAppearance.BorderSize = 0
        Me.btnAPNews.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnAPNews.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnAPNews.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAPNews.Image = CType(resources.GetObject("btnAPNews.Image"), System.Drawing.Image)
        Me.btnAPNews.Location = New System.Drawing.Point(326, 0)
        Me.btnAPNews.Name = "btnAPNews"
        Me.btnAPNews.Size = New System.Drawing.Size(35, 27)
        Me.btnAPNews.TabIndex = 165
        Me.btnAPNews.UseVisualStyleBackColor = False
        Me.btnAPNews.Visible = False
        '
        'btnPrintVRM
        '
        Me.btnPrintVRM.BackColor = System.Drawing.Color.Transparent
        Me.btnPrintVRM.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnPrintVRM.FlatAppearance.BorderSize = 0
        Me.btnPrintVRM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnPrintVRM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnPrintVRM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintVRM.Image = CType(resources.GetObject("btnPrintVRM.Image"), System.Drawing.Image)
        Me.btnPrintVRM.Location = New System.Drawing.Point(426, 0)
        Me.btnPrintVRM.Name = "btnPrintVRM"
        Me.btnPrintVRM.Size = New System.Drawing.Size(35, 27)
        Me.btnPrintVRM.TabIndex = 164
        Me.btnPrintVRM.UseVisualStyleBackColor = False
        Me.btnPrintVRM.Visible = False
        '
        'btnQuickGuide
        '
        Me.btnQuickGuide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuickGuide.BackColor = System.Drawing.Color.White
        Me.btnQuickGuide.Image = CType(resources.GetObject("btnQuickGuide.Image"), System.Drawing.Image)
        Me.btnQuickGuide.Location = New System.Drawing.Point(898, -1)
        Me.btnQuickGuide.Name = "btnQuickGuide"
        Me.btnQuickGuide.Size = New System.Drawing.Size(124, 29)
        Me.btnQuickGuide.TabIndex = 163
        Me.btnQuickGuide.UseVisualStyleBackColor = False
        '
        'btnVRM
        '
        Me.btnVRM.BackColor = System.Drawing.Color.Transparent
        Me.btnVRM.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnVRM.FlatAppearance.BorderSize = 0
        Me.btnVRM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnVRM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnVRM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVRM.Image = CType(resources.GetObject("btnVRM.Image"), System.Drawing.Image)
        Me.btnVRM.Location = New System.Drawing.Point(111, 0)
        Me.btnVRM.Name = "btnVRM"
        Me.btnVRM.Size = New System.Drawing.Size(37, 27)
        Me.btnVRM.TabIndex = 159
        Me.btnVRM.UseVisualStyleBackColor = False
        '
        'btnQuit
        '
        Me.btnQuit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnQuit.BackColor = System.Drawing.Color.White
        Me.btnQuit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuit.ForeColor = System.Drawing.Color.White
        Me.btnQuit.Image = CType(resources.GetObject("btnQuit.Image"), System.Drawing.Image)
        Me.btnQuit.Location = New System.Drawing.Point(0, 0)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(34, 27)
        Me.btnQuit.TabIndex = 162
        Me.btnQuit.UseVisualStyleBackColor = False
        '
        'btnPOS
        '
        Me.btnPOS.BackColor = System.Drawing.Color.Transparent
        Me.btnPOS.Enabled = False
        Me.btnPOS.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnPOS.FlatAppearance.BorderSize = 0
        Me.btnPOS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnPOS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPOS.Font = New System.Drawing.Font("Segoe UI Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPOS.Location = New System.Drawing.Point(183, 0)
        Me.btnPOS.Name = "btnPOS"
        Me.btnPOS.Size = New System.Drawing.Size(49, 27)
        Me.btnPOS.TabIndex = 161
        Me.btnPOS.Text = "POS"
        Me.btnPOS.UseVisualStyleBackColor = False
        '
        'btnWebSites
        '
        Me.btnWebSites.BackColor = System.Drawing.Color.Transparent
        Me.btnWebSites.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnWebSites.FlatAppearance.BorderSize = 0
        Me.btnWebSites.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnWebSites.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnWebSites.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWebSites.Image = CType(resources.GetObject("btnWebSites.Image"), System.Drawing.Image)
        Me.btnWebSites.Location = New System.Drawing.Point(148, 0)
        Me.btnWebSites.Name = "btnWebSites"
        Me.btnWebSites.Size = New System.Drawing.Size(35, 27)
        Me.btnWebSites.TabIndex = 160
        Me.btnWebSites.UseVisualStyleBackColor = False
        '
        'btnTiles
        '
        Me.btnTiles.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTiles.BackColor = System.Drawing.Color.Black
        Me.btnTiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTiles.Image = CType(resources.GetObject("btnTiles.Image"), System.Drawing.Image)
        Me.btnTiles.Location = New System.Drawing.Point(34, 0)
        Me.btnTiles.Name = "btnTiles"
        Me.btnTiles.Size = New System.Drawing.Size(34, 27)
        Me.btnTiles.TabIndex = 157
        Me.btnTiles.UseVisualStyleBackColor = False
        '
        'picMail
        '
        Me.picMail.BackColor = System.Drawing.Color.Transparent
        Me.picMail.ErrorImage = Nothing
        Me.picMail.Image = CType(resources.GetObject("picMail.Image"), System.Drawing.Image)
        Me.picMail.Location = New System.Drawing.Point(64, 0)
        Me.picMail.Name = "picMail"
        Me.picMail.Size = New System.Drawing.Size(59, 27)
        Me.picMail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMail.TabIndex = 158
        Me.picMail.TabStop = False
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser2.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser2.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser2.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScrollBarsEnabled = False
        Me.WebBrowser2.Size = New System.Drawing.Size(1021, 27)
        Me.WebBrowser2.TabIndex = 1
        Me.WebBrowser2.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowser2.Visible = False
        '
        'lblRSS
        '
        Me.lblRSS.BackColor = System.Drawing.Color.Transparent
        Me.lblRSS.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lblRSS.Location = New System.Drawing.Point(326, 0)
        Me.lblRSS.Name = "lblRSS"
        Me.lblRSS.Size = New System.Drawing.Size(578, 27)
        Me.lblRSS.TabIndex = 154
        Me.lblRSS.Text = "Label1"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.WebBrowser1)
        Me.Panel3.Location = New System.Drawing.Point(4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1021, 27)
        Me.Panel3.TabIndex = 155
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1021, 27)
        Me.Label1.TabIndex = 154
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(1021, 27)
        Me.WebBrowser1.TabIndex = 199
        Me.WebBrowser1.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowser1.Visible = False
        '
        'szLeft
        '
        Me.szLeft.Controls.Add(Me.pnlIcon2)
        Me.szLeft.Controls.Add(Me.lblMrkSeries)
        Me.szLeft.Controls.Add(Me.cmbVrm)
        Me.szLeft.Controls.Add(Me.lstSelYear)
        Me.szLeft.Controls.Add(Me.lstSelEng)
        Me.szLeft.Controls.Add(Me.lstSelSmod)
        Me.szLeft.Controls.Add(Me.lstSelMod)
        Me.szLeft.Controls.Add(Me.pnlIcon1)
        Me.szLeft.Controls.Add(Me.lblInfo)
        Me.szLeft.Controls.Add(Me.ddCarList)
        Me.szLeft.Controls.Add(Me.txtVRM)
        Me.szLeft.Controls.Add(Me.picVrm)
        Me.szLeft.Controls.Add(Me.grdVRMnew)
        Me.szLeft.GridDefinition = resources.GetString("szLeft.GridDefinition")
        Me.szLeft.Location = New System.Drawing.Point(4, 35)
        Me.szLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.szLeft.Name = "szLeft"
        Me.szLeft.Padding = New System.Windows.Forms.Padding(1)
        Me.szLeft.Size = New System.Drawing.Size(141, 650)
        Me.szLeft.SplitterWidth = 1
        Me.szLeft.TabIndex = 201
        Me.szLeft.Text = "C1Sizer2"
        '
        'pnlIcon2
        '
        Me.pnlIcon2.Controls.Add(Me.btnMOT)
        Me.pnlIcon2.Location = New System.Drawing.Point(100, 1)
        Me.pnlIcon2.Name = "pnlIcon2"
        Me.pnlIcon2.Size = New System.Drawing.Size(21, 31)
        Me.pnlIcon2.TabIndex = 180
        Me.pnlIcon2.Visible = False
        '
        'lblMrkSeries
        '
        Me.lblMrkSeries.AutoSize = True
        Me.lblMrkSeries.Location = New System.Drawing.Point(1, 130)
        Me.lblMrkSeries.Name = "lblMrkSeries"
        Me.lblMrkSeries.Size = New System.Drawing.Size(0, 13)
        Me.lblMrkSeries.TabIndex = 179
        '
        'cmbVrm
        '
        Me.cmbVrm.DropDownWidth = 150
        Me.cmbVrm.FormattingEnabled = True
        Me.cmbVrm.Location = New System.Drawing.Point(5, 6)
        Me.cmbVrm.MaxDropDownItems = 20
        Me.cmbVrm.Name = "cmbVrm"
        Me.cmbVrm.Size = New System.Drawing.Size(111, 21)
        Me.cmbVrm.TabIndex = 0
        '
        'pnlIcon1
        '
        Me.pnlIcon1.Controls.Add(Me.FlashyButton1)
        Me.pnlIcon1.Location = New System.Drawing.Point(122, 1)
        Me.pnlIcon1.Name = "pnlIcon1"
        Me.pnlIcon1.Size = New System.Drawing.Size(18, 31)
        Me.pnlIcon1.TabIndex = 172
        Me.pnlIcon1.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(1, 149)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 171
        Me.lblInfo.Visible = False
        '
        'ddCarList
        '
        Me.ddCarList.BorderColor = System.Drawing.Color.FromArgb(CType(CType(164, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.ddCarList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ddCarList.DisabledForeColor = System.Drawing.Color.White
        Me.ddCarList.DropDownFormClassName = "Dalnoren.CarList"
        Me.ddCarList.Location = New System.Drawing.Point(1, 33)
        Me.ddCarList.Name = "ddCarList"
        Me.ddCarList.Size = New System.Drawing.Size(139, 19)
        Me.ddCarList.TabIndex = 158
        Me.ddCarList.Tag = Nothing
        Me.ddCarList.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.ddCarList.VisualStyleBaseStyle = CType(7, C1.Win.C1Input.VisualStyle)
        '
        'txtVRM
        '
        Me.txtVRM.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVRM.Location = New System.Drawing.Point(5, 6)
        Me.txtVRM.Name = "txtVRM"
        Me.txtVRM.Size = New System.Drawing.Size(88, 21)
        Me.txtVRM.TabIndex = 131
        '
        'picVrm
        '
        Me.picVrm.Image = CType(resources.GetObject("picVrm.Image"), System.Drawing.Image)
        Me.picVrm.Location = New System.Drawing.Point(1, 1)
        Me.picVrm.Name = "picVrm"
        Me.picVrm.Size = New System.Drawing.Size(120, 31)
        Me.picVrm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVrm.TabIndex = 132
        Me.picVrm.TabStop = False
        '
        'C1Sizer3
        '
        Me.C1Sizer3.Controls.Add(Me.tlpShortcuts)
        Me.C1Sizer3.Controls.Add(Me.tvSubGrp)
        Me.C1Sizer3.Controls.Add(Me.lstNewProds)
        Me.C1Sizer3.Controls.Add(Me.Panel9)
        Me.C1Sizer3.Controls.Add(Me.Panel8)
        Me.C1Sizer3.Controls.Add(Me.lstMulti)
        Me.C1Sizer3.Controls.Add(Me.lstSubGrp)
        Me.C1Sizer3.Controls.Add(Me.flxLookHistory)
        Me.C1Sizer3.Controls.Add(Me.Panel1)
        Me.C1Sizer3.Controls.Add(Me.lstPrgGrp)
        Me.C1Sizer3.Controls.Add(Me.tvProdSel)
        Me.C1Sizer3.Controls.Add(Me.pnlCatParts)
        Me.C1Sizer3.GridDefinition = resources.GetString("C1Sizer3.GridDefinition")
        Me.C1Sizer3.Location = New System.Drawing.Point(149, 35)
        Me.C1Sizer3.Name = "C1Sizer3"
        Me.C1Sizer3.Size = New System.Drawing.Size(876, 701)
        Me.C1Sizer3.SplitterWidth = 1
        Me.C1Sizer3.TabIndex = 1
        Me.C1Sizer3.Text = "C1Sizer3"
        '
        'tlpShortcuts
        '
        Me.tlpShortcuts.AutoSize = True
        Me.tlpShortcuts.ColumnCount = 10
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShortcuts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 812.0!))
        Me.tlpShortcuts.Location = New System.Drawing.Point(4, 4)
        Me.tlpShortcuts.Name = "tlpShortcuts"
        Me.tlpShortcuts.RowCount = 1
        Me.tlpShortcuts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpShortcuts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpShortcuts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpShortcuts.Size = New System.Drawing.Size(868, 50)
        Me.tlpShortcuts.TabIndex = 274
        '
        'lstNewProds
        '
        Me.lstNewProds.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstNewProds.FormattingEnabled = True
        Me.lstNewProds.IntegralHeight = False
        Me.lstNewProds.Location = New System.Drawing.Point(4, 55)
        Me.lstNewProds.Margin = New System.Windows.Forms.Padding(0)
        Me.lstNewProds.Name = "lstNewProds"
        Me.lstNewProds.Size = New System.Drawing.Size(163, 392)
        Me.lstNewProds.TabIndex = 165
        Me.lstNewProds.Visible = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.rbOperator)
        Me.Panel9.Controls.Add(Me.rbSelectAll)
        Me.Panel9.Location = New System.Drawing.Point(4, 448)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(868, 28)
        Me.Panel9.TabIndex = 162
        '
        'rbOperator
        '
        Me.rbOperator.AutoSize = True
        Me.rbOperator.Location = New System.Drawing.Point(57, 2)
        Me.rbOperator.Name = "rbOperator"
        Me.rbOperator.Size = New System.Drawing.Size(69, 17)
        Me.rbOperator.TabIndex = 1
        Me.rbOperator.Text = "Operator"
        Me.rbOperator.UseVisualStyleBackColor = True
        Me.rbOperator.Visible = False
        '
        'rbSelectAll
        '
        Me.rbSelectAll.AutoSize = True
        Me.rbSelectAll.Checked = True
        Me.rbSelectAll.Location = New System.Drawing.Point(3, 2)
        Me.rbSelectAll.Name = "rbSelectAll"
        Me.rbSelectAll.Size = New System.Drawing.Size(36, 17)
        Me.rbSelectAll.TabIndex = 0
        Me.rbSelectAll.TabStop = True
        Me.rbSelectAll.Text = "All"
        Me.rbSelectAll.UseVisualStyleBackColor = True
        Me.rbSelectAll.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.C1Sizer2)
        Me.Panel8.Location = New System.Drawing.Point(578, 55)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(294, 392)
        Me.Panel8.TabIndex = 161
        '
        'C1Sizer2
        '
        Me.C1Sizer2.Controls.Add(Me.lstSearch)
        Me.C1Sizer2.Controls.Add(Me.txtVehProdSearch)
        Me.C1Sizer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer2.GridDefinition = "5.10204081632653:False:True;93.8775510204082:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "100:False:False;"
        Me.C1Sizer2.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer2.Margin = New System.Windows.Forms.Padding(0)
        Me.C1Sizer2.Name = "C1Sizer2"
        Me.C1Sizer2.Padding = New System.Windows.Forms.Padding(0)
        Me.C1Sizer2.Size = New System.Drawing.Size(294, 392)
        Me.C1Sizer2.TabIndex = 300
        Me.C1Sizer2.Text = "C1Sizer2"
        '
        'lstSearch
        '
        Me.lstSearch.FormattingEnabled = True
        Me.lstSearch.IntegralHeight = False
        Me.lstSearch.Location = New System.Drawing.Point(0, 24)
        Me.lstSearch.Name = "lstSearch"
        Me.lstSearch.Size = New System.Drawing.Size(294, 368)
        Me.lstSearch.TabIndex = 156
        '
        'lstMulti
        '
        Me.lstMulti.FormattingEnabled = True
        Me.lstMulti.IntegralHeight = False
        Me.lstMulti.Location = New System.Drawing.Point(336, 55)
        Me.lstMulti.Margin = New System.Windows.Forms.Padding(0)
        Me.lstMulti.Name = "lstMulti"
        Me.lstMulti.Size = New System.Drawing.Size(162, 392)
        Me.lstMulti.TabIndex = 154
        '
        'lstSubGrp
        '
        Me.lstSubGrp.FormattingEnabled = True
        Me.lstSubGrp.IntegralHeight = False
        Me.lstSubGrp.Location = New System.Drawing.Point(168, 55)
        Me.lstSubGrp.Name = "lstSubGrp"
        Me.lstSubGrp.Size = New System.Drawing.Size(167, 392)
        Me.lstSubGrp.TabIndex = 153
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btnListSwitch)
        Me.Panel1.Controls.Add(Me.btnMainPos)
        Me.Panel1.Controls.Add(Me.btnMainXref)
        Me.Panel1.Controls.Add(Me.btnClear)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnBuyers)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.btnMainBuyers)
        Me.Panel1.Location = New System.Drawing.Point(499, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(78, 392)
        Me.Panel1.TabIndex = 159
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(0, 315)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 27)
        Me.Button1.TabIndex = 167
        Me.Button1.Text = "Consum"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnListSwitch
        '
        Me.btnListSwitch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnListSwitch.Image = CType(resources.GetObject("btnListSwitch.Image"), System.Drawing.Image)
        Me.btnListSwitch.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnListSwitch.Location = New System.Drawing.Point(0, 212)
        Me.btnListSwitch.Name = "btnListSwitch"
        Me.btnListSwitch.Size = New System.Drawing.Size(76, 54)
        Me.btnListSwitch.TabIndex = 166
        Me.btnListSwitch.Text = "Tree View"
        Me.btnListSwitch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnListSwitch.UseVisualStyleBackColor = True
        '
        'btnMainPos
        '
        Me.btnMainPos.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnMainPos.Enabled = False
        Me.btnMainPos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainPos.Image = CType(resources.GetObject("btnMainPos.Image"), System.Drawing.Image)
        Me.btnMainPos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMainPos.Location = New System.Drawing.Point(0, 265)
        Me.btnMainPos.Name = "btnMainPos"
        Me.btnMainPos.Size = New System.Drawing.Size(76, 54)
        Me.btnMainPos.TabIndex = 165
        Me.btnMainPos.Text = "POS"
        Me.btnMainPos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMainPos.UseVisualStyleBackColor = True
        '
        'btnMainXref
        '
        Me.btnMainXref.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnMainXref.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainXref.Image = CType(resources.GetObject("btnMainXref.Image"), System.Drawing.Image)
        Me.btnMainXref.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMainXref.Location = New System.Drawing.Point(0, 106)
        Me.btnMainXref.Name = "btnMainXref"
        Me.btnMainXref.Size = New System.Drawing.Size(38, 54)
        Me.btnMainXref.TabIndex = 163
        Me.btnMainXref.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMainXref.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(0, 53)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(76, 54)
        Me.btnClear.TabIndex = 161
        Me.btnClear.Text = "Clear List/6"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(0, 159)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 54)
        Me.btnCancel.TabIndex = 154
        Me.btnCancel.Text = "Clear All/4"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnBuyers
        '
        Me.btnBuyers.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnBuyers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuyers.Image = CType(resources.GetObject("btnBuyers.Image"), System.Drawing.Image)
        Me.btnBuyers.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBuyers.Location = New System.Drawing.Point(0, 215)
        Me.btnBuyers.Name = "btnBuyers"
        Me.btnBuyers.Size = New System.Drawing.Size(76, 54)
        Me.btnBuyers.TabIndex = 153
        Me.btnBuyers.Text = "Buy/X Ref/5"
        Me.btnBuyers.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuyers.UseVisualStyleBackColor = True
        Me.btnBuyers.Visible = False
        '
        'btnNext
        '
        Me.btnNext.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNext.Location = New System.Drawing.Point(0, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(76, 54)
        Me.btnNext.TabIndex = 152
        Me.btnNext.Text = "Display/2"
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnMainBuyers
        '
        Me.btnMainBuyers.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnMainBuyers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainBuyers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainBuyers.Image = CType(resources.GetObject("btnMainBuyers.Image"), System.Drawing.Image)
        Me.btnMainBuyers.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMainBuyers.Location = New System.Drawing.Point(37, 106)
        Me.btnMainBuyers.Name = "btnMainBuyers"
        Me.btnMainBuyers.Size = New System.Drawing.Size(39, 54)
        Me.btnMainBuyers.TabIndex = 164
        Me.btnMainBuyers.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMainBuyers.UseVisualStyleBackColor = False
        '
        'lstPrgGrp
        '
        Me.lstPrgGrp.FormattingEnabled = True
        Me.lstPrgGrp.IntegralHeight = False
        Me.lstPrgGrp.Location = New System.Drawing.Point(4, 55)
        Me.lstPrgGrp.Name = "lstPrgGrp"
        Me.lstPrgGrp.Size = New System.Drawing.Size(163, 392)
        Me.lstPrgGrp.TabIndex = 152
        '
        'pnlCatParts
        '
        Me.pnlCatParts.Controls.Add(Me.C1Sizer4)
        Me.pnlCatParts.Location = New System.Drawing.Point(4, 55)
        Me.pnlCatParts.Name = "pnlCatParts"
        Me.pnlCatParts.Size = New System.Drawing.Size(868, 615)
        Me.pnlCatParts.TabIndex = 159
        Me.pnlCatParts.Visible = False
        '
        'C1Sizer4
        '
        Me.C1Sizer4.Controls.Add(Me.pnlCatNote)
        Me.C1Sizer4.Controls.Add(Me.pnlAutoPrt)
        Me.C1Sizer4.Controls.Add(Me.Panel6)
        Me.C1Sizer4.Controls.Add(Me.flxPartInfo)
        Me.C1Sizer4.Controls.Add(Me.Panel5)
        Me.C1Sizer4.Controls.Add(Me.flxCatParts)
        Me.C1Sizer4.Controls.Add(Me.ddlProdGrp)
        Me.C1Sizer4.Controls.Add(Me.webPartPic)
        Me.C1Sizer4.Controls.Add(Me.Label2)
        Me.C1Sizer4.Controls.Add(Me.Panel10)
        Me.C1Sizer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer4.GridDefinition = resources.GetString("C1Sizer4.GridDefinition")
        Me.C1Sizer4.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer4.Name = "C1Sizer4"
        Me.C1Sizer4.Size = New System.Drawing.Size(868, 615)
        Me.C1Sizer4.SplitterWidth = 1
        Me.C1Sizer4.TabIndex = 301
        Me.C1Sizer4.Text = "C1Sizer4"
        '
        'pnlCatNote
        '
        Me.pnlCatNote.Controls.Add(Me.C1Sizer6)
        Me.pnlCatNote.Location = New System.Drawing.Point(4, 411)
        Me.pnlCatNote.Name = "pnlCatNote"
        Me.pnlCatNote.Size = New System.Drawing.Size(860, 102)
        Me.pnlCatNote.TabIndex = 160
        Me.pnlCatNote.Visible = False
        '
        'C1Sizer6
        '
        Me.C1Sizer6.Controls.Add(Me.flxCatNotes)
        Me.C1Sizer6.Controls.Add(Me.Panel4)
        Me.C1Sizer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer6.GridDefinition = "59.8039215686275:False:False;36.2745098039216:False:True;" & Global.Microsoft.VisualBasic.ChrW(9) & "100:False:False;"
        Me.C1Sizer6.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer6.Name = "C1Sizer6"
        Me.C1Sizer6.Padding = New System.Windows.Forms.Padding(0)
        Me.C1Sizer6.Size = New System.Drawing.Size(860, 102)
        Me.C1Sizer6.TabIndex = 306
        Me.C1Sizer6.Text = "C1Sizer6"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblShared)
        Me.Panel4.Controls.Add(Me.btnCloseNote)
        Me.Panel4.Location = New System.Drawing.Point(0, 65)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(860, 37)
        Me.Panel4.TabIndex = 307
        '
        'lblShared
        '
        Me.lblShared.AutoSize = True
        Me.lblShared.Location = New System.Drawing.Point(410, 17)
        Me.lblShared.Name = "lblShared"
        Me.lblShared.Size = New System.Drawing.Size(0, 13)
        Me.lblShared.TabIndex = 157
        Me.lblShared.Visible = False
        '
        'btnCloseNote
        '
        Me.btnCloseNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnCloseNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseNote.Image = CType(resources.GetObject("btnCloseNote.Image"), System.Drawing.Image)
        Me.btnCloseNote.Location = New System.Drawing.Point(0, 1)
        Me.btnCloseNote.Name = "btnCloseNote"
        Me.btnCloseNote.Size = New System.Drawing.Size(43, 34)
        Me.btnCloseNote.TabIndex = 156
        Me.btnCloseNote.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCloseNote.UseVisualStyleBackColor = False
        '
        'pnlAutoPrt
        '
        Me.pnlAutoPrt.Controls.Add(Me.pnlFacet)
        Me.pnlAutoPrt.Controls.Add(Me.flxAutoPartDets)
        Me.pnlAutoPrt.Location = New System.Drawing.Point(4, 25)
        Me.pnlAutoPrt.Name = "pnlAutoPrt"
        Me.pnlAutoPrt.Size = New System.Drawing.Size(629, 165)
        Me.pnlAutoPrt.TabIndex = 162
        '
        'pnlFacet
        '
        Me.pnlFacet.Controls.Add(Me.szFacet)
        Me.pnlFacet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFacet.Location = New System.Drawing.Point(0, 0)
        Me.pnlFacet.Name = "pnlFacet"
        Me.pnlFacet.Size = New System.Drawing.Size(629, 165)
        Me.pnlFacet.TabIndex = 177
        '
        'szFacet
        '
        Me.szFacet.BackColor = System.Drawing.Color.White
        Me.szFacet.Border.Thickness = New System.Windows.Forms.Padding(1)
        Me.szFacet.Controls.Add(Me.szFacet3)
        Me.szFacet.Controls.Add(Me.szFacet2)
        Me.szFacet.Controls.Add(Me.szFacet1)
        Me.szFacet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.szFacet.GridDefinition = "30.3030303030303:False:False;28.4848484848485:False:False;30.3030303030303:False" & _
            ":False;" & Global.Microsoft.VisualBasic.ChrW(9) & "98.4101748807631:False:False;"
        Me.szFacet.Location = New System.Drawing.Point(0, 0)
        Me.szFacet.Name = "szFacet"
        Me.szFacet.Size = New System.Drawing.Size(629, 165)
        Me.szFacet.TabIndex = 303
        Me.szFacet.Text = "C1Sizer7"
        '
        'szFacet3
        '
        Me.szFacet3.BackColor = System.Drawing.Color.White
        Me.szFacet3.Controls.Add(Me.btnClearFacet)
        Me.szFacet3.Controls.Add(Me.btnViewMore)
        Me.szFacet3.GridDefinition = "84:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "98.7075928917609:False:False;"
        Me.szFacet3.Location = New System.Drawing.Point(5, 110)
        Me.szFacet3.Name = "szFacet3"
        Me.szFacet3.Size = New System.Drawing.Size(619, 50)
        Me.szFacet3.TabIndex = 2
        Me.szFacet3.Text = "C1Sizer7"
        '
        'btnClearFacet
        '
        Me.btnClearFacet.AutoSize = True
        Me.btnClearFacet.Location = New System.Drawing.Point(3, 25)
        Me.btnClearFacet.Name = "btnClearFacet"
        Me.btnClearFacet.Size = New System.Drawing.Size(32, 13)
        Me.btnClearFacet.TabIndex = 1
        Me.btnClearFacet.TabStop = True
        Me.btnClearFacet.Text = "Clear"
        '
        'btnViewMore
        '
        Me.btnViewMore.AutoSize = True
        Me.btnViewMore.Location = New System.Drawing.Point(0, 0)
        Me.btnViewMore.Name = "btnViewMore"
        Me.btnViewMore.Size = New System.Drawing.Size(75, 13)
        Me.btnViewMore.TabIndex = 303
        Me.btnViewMore.TabStop = True
        Me.btnViewMore.Text = "View More >>"
        '
        'szFacet2
        '
        Me.szFacet2.BackColor = System.Drawing.Color.White
        Me.szFacet2.Border.Color = System.Drawing.Color.LightGray
        Me.szFacet2.Border.Thickness = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.szFacet2.Controls.Add(Me.chkLstPos)
        Me.szFacet2.Controls.Add(Me.lblPos)
        Me.szFacet2.GridDefinition = "44.6808510638298:False:False;44.6808510638298:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "100:False:False;"
        Me.szFacet2.Location = New System.Drawing.Point(5, 59)
        Me.szFacet2.Name = "szFacet2"
        Me.szFacet2.Padding = New System.Windows.Forms.Padding(0)
        Me.szFacet2.Size = New System.Drawing.Size(619, 47)
        Me.szFacet2.TabIndex = 1
        Me.szFacet2.Text = "C1Sizer7"
        '
        'chkLstPos
        '
        Me.chkLstPos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkLstPos.CheckOnClick = True
        Me.chkLstPos.FormattingEnabled = True
        Me.chkLstPos.Location = New System.Drawing.Point(0, 25)
        Me.chkLstPos.Name = "chkLstPos"
        Me.chkLstPos.Size = New System.Drawing.Size(619, 16)
        Me.chkLstPos.TabIndex = 2
        '
        'lblPos
        '
        Me.lblPos.AutoSize = True
        Me.lblPos.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPos.Location = New System.Drawing.Point(0, 0)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(52, 13)
        Me.lblPos.TabIndex = 1
        Me.lblPos.Text = "Position"
        '
        'szFacet1
        '
        Me.szFacet1.BackColor = System.Drawing.Color.White
        Me.szFacet1.Border.Color = System.Drawing.Color.LightGray
        Me.szFacet1.Border.Thickness = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.szFacet1.Controls.Add(Me.chkLstSupp)
        Me.szFacet1.Controls.Add(Me.lblFacetSupp)
        Me.szFacet1.GridDefinition = "40:False:True;50:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "100:False:False;"
        Me.szFacet1.Location = New System.Drawing.Point(5, 5)
        Me.szFacet1.Name = "szFacet1"
        Me.szFacet1.Padding = New System.Windows.Forms.Padding(0)
        Me.szFacet1.Size = New System.Drawing.Size(619, 50)
        Me.szFacet1.TabIndex = 304
        Me.szFacet1.Text = "C1Sizer7"
        '
        'chkLstSupp
        '
        Me.chkLstSupp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkLstSupp.CheckOnClick = True
        Me.chkLstSupp.FormattingEnabled = True
        Me.chkLstSupp.Location = New System.Drawing.Point(0, 24)
        Me.chkLstSupp.MinimumSize = New System.Drawing.Size(0, 20)
        Me.chkLstSupp.Name = "chkLstSupp"
        Me.chkLstSupp.Size = New System.Drawing.Size(619, 16)
        Me.chkLstSupp.TabIndex = 1
        '
        'lblFacetSupp
        '
        Me.lblFacetSupp.AutoSize = True
        Me.lblFacetSupp.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFacetSupp.Location = New System.Drawing.Point(0, 0)
        Me.lblFacetSupp.Name = "lblFacetSupp"
        Me.lblFacetSupp.Size = New System.Drawing.Size(59, 13)
        Me.lblFacetSupp.TabIndex = 305
        Me.lblFacetSupp.Text = "Suppliers"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btnXrefAlts)
        Me.Panel6.Controls.Add(Me.chkShowStock)
        Me.Panel6.Controls.Add(Me.btnFwd)
        Me.Panel6.Controls.Add(Me.btnBk)
        Me.Panel6.Location = New System.Drawing.Point(456, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(177, 20)
        Me.Panel6.TabIndex = 159
        '
        'btnXrefAlts
        '
        Me.btnXrefAlts.Location = New System.Drawing.Point(115, 0)
        Me.btnXrefAlts.Name = "btnXrefAlts"
        Me.btnXrefAlts.Size = New System.Drawing.Size(61, 20)
        Me.btnXrefAlts.TabIndex = 159
        Me.btnXrefAlts.Text = "ALT"
        Me.btnXrefAlts.UseVisualStyleBackColor = True
        Me.btnXrefAlts.Visible = False
        '
        'chkShowStock
        '
        Me.chkShowStock.AutoSize = True
        Me.chkShowStock.Location = New System.Drawing.Point(52, 3)
        Me.chkShowStock.Name = "chkShowStock"
        Me.chkShowStock.Size = New System.Drawing.Size(66, 17)
        Me.chkShowStock.TabIndex = 158
        Me.chkShowStock.Text = "Show All"
        Me.chkShowStock.UseVisualStyleBackColor = True
        Me.chkShowStock.Visible = False
        '
        'btnFwd
        '
        Me.btnFwd.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnFwd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFwd.Image = CType(resources.GetObject("btnFwd.Image"), System.Drawing.Image)
        Me.btnFwd.Location = New System.Drawing.Point(24, 0)
        Me.btnFwd.Name = "btnFwd"
        Me.btnFwd.Size = New System.Drawing.Size(25, 20)
        Me.btnFwd.TabIndex = 157
        Me.btnFwd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFwd.UseVisualStyleBackColor = False
        '
        'btnBk
        '
        Me.btnBk.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnBk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBk.Image = CType(resources.GetObject("btnBk.Image"), System.Drawing.Image)
        Me.btnBk.Location = New System.Drawing.Point(0, 0)
        Me.btnBk.Name = "btnBk"
        Me.btnBk.Size = New System.Drawing.Size(25, 20)
        Me.btnBk.TabIndex = 156
        Me.btnBk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBk.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtRowNo)
        Me.Panel5.Controls.Add(Me.btnPartsPos)
        Me.Panel5.Controls.Add(Me.btnPrint)
        Me.Panel5.Controls.Add(Me.btnProdSearch)
        Me.Panel5.Controls.Add(Me.btnLegend)
        Me.Panel5.Controls.Add(Me.btnReset)
        Me.Panel5.Controls.Add(Me.btnShowAll)
        Me.Panel5.Controls.Add(Me.cmdFPS)
        Me.Panel5.Controls.Add(Me.lblCustAccount)
        Me.Panel5.Controls.Add(Me.btnIncluded)
        Me.Panel5.Controls.Add(Me.btnStock)
        Me.Panel5.Controls.Add(Me.btnXRef)
        Me.Panel5.Controls.Add(Me.btnBuyGuide)
        Me.Panel5.Controls.Add(Me.btnExhaust)
        Me.Panel5.Controls.Add(Me.btnRefreah)
        Me.Panel5.Controls.Add(Me.btnPartsCmp)
        Me.Panel5.Controls.Add(Me.btnFacet)
        Me.Panel5.Controls.Add(Me.btnFull)
        Me.Panel5.Controls.Add(Me.btnImgCmp)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.btnInclude)
        Me.Panel5.Location = New System.Drawing.Point(4, 514)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(860, 97)
        Me.Panel5.TabIndex = 158
        '
        'txtRowNo
        '
        Me.txtRowNo.Location = New System.Drawing.Point(427, 3)
        Me.txtRowNo.Name = "txtRowNo"
        Me.txtRowNo.Size = New System.Drawing.Size(100, 21)
        Me.txtRowNo.TabIndex = 174
        Me.txtRowNo.Visible = False
        '
        'btnPartsPos
        '
        Me.btnPartsPos.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPartsPos.Enabled = False
        Me.btnPartsPos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartsPos.Image = CType(resources.GetObject("btnPartsPos.Image"), System.Drawing.Image)
        Me.btnPartsPos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPartsPos.Location = New System.Drawing.Point(769, 26)
        Me.btnPartsPos.Name = "btnPartsPos"
        Me.btnPartsPos.Size = New System.Drawing.Size(76, 54)
        Me.btnPartsPos.TabIndex = 173
        Me.btnPartsPos.Text = "POS"
        Me.btnPartsPos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPartsPos.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrint.Location = New System.Drawing.Point(300, 2)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(101, 23)
        Me.btnPrint.TabIndex = 172
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnProdSearch
        '
        Me.btnProdSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProdSearch.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnProdSearch.Location = New System.Drawing.Point(200, 2)
        Me.btnProdSearch.Name = "btnProdSearch"
        Me.btnProdSearch.Size = New System.Drawing.Size(101, 23)
        Me.btnProdSearch.TabIndex = 171
        Me.btnProdSearch.Text = "Product Search"
        Me.btnProdSearch.UseVisualStyleBackColor = True
        '
        'btnLegend
        '
        Me.btnLegend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLegend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLegend.Location = New System.Drawing.Point(100, 2)
        Me.btnLegend.Name = "btnLegend"
        Me.btnLegend.Size = New System.Drawing.Size(101, 23)
        Me.btnLegend.TabIndex = 170
        Me.btnLegend.Text = "Legend"
        Me.btnLegend.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Image = CType(resources.GetObject("btnReset.Image"), System.Drawing.Image)
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReset.Location = New System.Drawing.Point(61, 26)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(62, 54)
        Me.btnReset.TabIndex = 169
        Me.btnReset.Text = "Reset/4"
        Me.btnReset.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'btnShowAll
        '
        Me.btnShowAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowAll.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnShowAll.Location = New System.Drawing.Point(0, 2)
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(101, 23)
        Me.btnShowAll.TabIndex = 168
        Me.btnShowAll.Text = "Show Matched"
        Me.btnShowAll.UseVisualStyleBackColor = True
        '
        'cmdFPS
        '
        Me.cmdFPS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFPS.Image = CType(resources.GetObject("cmdFPS.Image"), System.Drawing.Image)
        Me.cmdFPS.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdFPS.Location = New System.Drawing.Point(714, 26)
        Me.cmdFPS.Name = "cmdFPS"
        Me.cmdFPS.Size = New System.Drawing.Size(56, 54)
        Me.cmdFPS.TabIndex = 167
        Me.cmdFPS.Text = "FPS"
        Me.cmdFPS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFPS.UseVisualStyleBackColor = True
        Me.cmdFPS.Visible = False
        '
        'lblCustAccount
        '
        Me.lblCustAccount.AutoSize = True
        Me.lblCustAccount.Location = New System.Drawing.Point(732, 46)
        Me.lblCustAccount.Name = "lblCustAccount"
        Me.lblCustAccount.Size = New System.Drawing.Size(38, 13)
        Me.lblCustAccount.TabIndex = 166
        Me.lblCustAccount.Text = "Label3"
        Me.lblCustAccount.Visible = False
        '
        'btnIncluded
        '
        Me.btnIncluded.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIncluded.Image = CType(resources.GetObject("btnIncluded.Image"), System.Drawing.Image)
        Me.btnIncluded.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnIncluded.Location = New System.Drawing.Point(433, 26)
        Me.btnIncluded.Name = "btnIncluded"
        Me.btnIncluded.Size = New System.Drawing.Size(68, 54)
        Me.btnIncluded.TabIndex = 165
        Me.btnIncluded.Text = "Included/8"
        Me.btnIncluded.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIncluded.UseVisualStyleBackColor = True
        '
        'btnStock
        '
        Me.btnStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStock.Image = CType(resources.GetObject("btnStock.Image"), System.Drawing.Image)
        Me.btnStock.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStock.Location = New System.Drawing.Point(500, 26)
        Me.btnStock.Name = "btnStock"
        Me.btnStock.Size = New System.Drawing.Size(65, 54)
        Me.btnStock.TabIndex = 164
        Me.btnStock.Text = "Stock/9"
        Me.btnStock.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStock.UseVisualStyleBackColor = True
        '
        'btnXRef
        '
        Me.btnXRef.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnXRef.Image = CType(resources.GetObject("btnXRef.Image"), System.Drawing.Image)
        Me.btnXRef.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnXRef.Location = New System.Drawing.Point(183, 26)
        Me.btnXRef.Name = "btnXRef"
        Me.btnXRef.Size = New System.Drawing.Size(63, 54)
        Me.btnXRef.TabIndex = 163
        Me.btnXRef.Text = "X Ref/3"
        Me.btnXRef.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnXRef.UseVisualStyleBackColor = True
        '
        'btnBuyGuide
        '
        Me.btnBuyGuide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuyGuide.Image = CType(resources.GetObject("btnBuyGuide.Image"), System.Drawing.Image)
        Me.btnBuyGuide.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBuyGuide.Location = New System.Drawing.Point(244, 26)
        Me.btnBuyGuide.Name = "btnBuyGuide"
        Me.btnBuyGuide.Size = New System.Drawing.Size(63, 54)
        Me.btnBuyGuide.TabIndex = 162
        Me.btnBuyGuide.Text = "Buyers/5"
        Me.btnBuyGuide.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuyGuide.UseVisualStyleBackColor = True
        '
        'btnExhaust
        '
        Me.btnExhaust.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExhaust.Image = CType(resources.GetObject("btnExhaust.Image"), System.Drawing.Image)
        Me.btnExhaust.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExhaust.Location = New System.Drawing.Point(367, 26)
        Me.btnExhaust.Name = "btnExhaust"
        Me.btnExhaust.Size = New System.Drawing.Size(67, 54)
        Me.btnExhaust.TabIndex = 161
        Me.btnExhaust.Text = "Exhaust/7"
        Me.btnExhaust.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExhaust.UseVisualStyleBackColor = True
        '
        'btnRefreah
        '
        Me.btnRefreah.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreah.Image = CType(resources.GetObject("btnRefreah.Image"), System.Drawing.Image)
        Me.btnRefreah.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefreah.Location = New System.Drawing.Point(564, 26)
        Me.btnRefreah.Name = "btnRefreah"
        Me.btnRefreah.Size = New System.Drawing.Size(76, 54)
        Me.btnRefreah.TabIndex = 160
        Me.btnRefreah.Text = "Refresh/10"
        Me.btnRefreah.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefreah.UseVisualStyleBackColor = True
        '
        'btnPartsCmp
        '
        Me.btnPartsCmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPartsCmp.Image = CType(resources.GetObject("btnPartsCmp.Image"), System.Drawing.Image)
        Me.btnPartsCmp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPartsCmp.Location = New System.Drawing.Point(306, 26)
        Me.btnPartsCmp.Name = "btnPartsCmp"
        Me.btnPartsCmp.Size = New System.Drawing.Size(62, 54)
        Me.btnPartsCmp.TabIndex = 159
        Me.btnPartsCmp.Text = "Parts/6"
        Me.btnPartsCmp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPartsCmp.UseVisualStyleBackColor = True
        '
        'btnFacet
        '
        Me.btnFacet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFacet.Image = CType(resources.GetObject("btnFacet.Image"), System.Drawing.Image)
        Me.btnFacet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFacet.Location = New System.Drawing.Point(122, 26)
        Me.btnFacet.Name = "btnFacet"
        Me.btnFacet.Size = New System.Drawing.Size(62, 54)
        Me.btnFacet.TabIndex = 158
        Me.btnFacet.Text = "&Filter"
        Me.btnFacet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFacet.UseVisualStyleBackColor = True
        '
        'btnFull
        '
        Me.btnFull.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFull.Image = CType(resources.GetObject("btnFull.Image"), System.Drawing.Image)
        Me.btnFull.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFull.Location = New System.Drawing.Point(754, 3)
        Me.btnFull.Name = "btnFull"
        Me.btnFull.Size = New System.Drawing.Size(62, 54)
        Me.btnFull.TabIndex = 157
        Me.btnFull.Text = "Full Img"
        Me.btnFull.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFull.UseVisualStyleBackColor = True
        Me.btnFull.Visible = False
        '
        'btnImgCmp
        '
        Me.btnImgCmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImgCmp.Image = CType(resources.GetObject("btnImgCmp.Image"), System.Drawing.Image)
        Me.btnImgCmp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImgCmp.Location = New System.Drawing.Point(742, 0)
        Me.btnImgCmp.Name = "btnImgCmp"
        Me.btnImgCmp.Size = New System.Drawing.Size(72, 54)
        Me.btnImgCmp.TabIndex = 156
        Me.btnImgCmp.Text = "Compare/8"
        Me.btnImgCmp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImgCmp.UseVisualStyleBackColor = True
        Me.btnImgCmp.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(0, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 54)
        Me.Button2.TabIndex = 155
        Me.Button2.Text = "Back/2"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btnInclude
        '
        Me.btnInclude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInclude.Image = CType(resources.GetObject("btnInclude.Image"), System.Drawing.Image)
        Me.btnInclude.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnInclude.Location = New System.Drawing.Point(639, 26)
        Me.btnInclude.Name = "btnInclude"
        Me.btnInclude.Size = New System.Drawing.Size(76, 54)
        Me.btnInclude.TabIndex = 154
        Me.btnInclude.Text = "Include/11"
        Me.btnInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnInclude.UseVisualStyleBackColor = True
        '
        'ddlProdGrp
        '
        Me.ddlProdGrp.AutoSize = False
        Me.ddlProdGrp.BorderColor = System.Drawing.Color.FromArgb(CType(CType(164, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.ddlProdGrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ddlProdGrp.DisabledForeColor = System.Drawing.Color.White
        Me.ddlProdGrp.DropDownFormClassName = "Dalnoren.DropDown.PartsList"
        Me.ddlProdGrp.Location = New System.Drawing.Point(205, 4)
        Me.ddlProdGrp.Name = "ddlProdGrp"
        Me.ddlProdGrp.Size = New System.Drawing.Size(250, 20)
        Me.ddlProdGrp.TabIndex = 2
        Me.ddlProdGrp.Tag = Nothing
        Me.ddlProdGrp.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.ddlProdGrp.VisualStyleBaseStyle = CType(7, C1.Win.C1Input.VisualStyle)
        '
        'webPartPic
        '
        Me.webPartPic.Location = New System.Drawing.Point(634, 4)
        Me.webPartPic.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPartPic.Name = "webPartPic"
        Me.webPartPic.ScrollBarsEnabled = False
        Me.webPartPic.Size = New System.Drawing.Size(230, 186)
        Me.webPartPic.TabIndex = 155
        Me.webPartPic.WebBrowserShortcutsEnabled = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 13)
        Me.Label2.TabIndex = 161
        Me.Label2.Text = "Product Group Selection"
        '
        'Panel10
        '
        Me.Panel10.Location = New System.Drawing.Point(4, 191)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(860, 219)
        Me.Panel10.TabIndex = 163
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.c1CommandMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.Alternator)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandMenu2)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command2)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command3)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command4)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command5)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command6)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command8)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command7)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandMenu3)
        Me.C1CommandHolder1.Commands.Add(Me.c1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command9)
        Me.C1CommandHolder1.Commands.Add(Me.c1Command10)
        Me.C1CommandHolder1.Commands.Add(Me.cmdAddHeader)
        Me.C1CommandHolder1.Commands.Add(Me.cmdCopy)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu2)
        Me.C1CommandHolder1.Commands.Add(Me.RemoveRedDates)
        Me.C1CommandHolder1.Commands.Add(Me.CopyText)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu3)
        Me.C1CommandHolder1.Commands.Add(Me.Copy)
        Me.C1CommandHolder1.Commands.Add(Me.cmdCopyVin)
        Me.C1CommandHolder1.Commands.Add(Me.cmdShowMatched)
        Me.C1CommandHolder1.Commands.Add(Me.cmdShowA)
        Me.C1CommandHolder1.Commands.Add(Me.cmdShowCatNote)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu4)
        Me.C1CommandHolder1.Commands.Add(Me.cmdReset)
        Me.C1CommandHolder1.Commands.Add(Me.cmdRefresh)
        Me.C1CommandHolder1.Commands.Add(Me.CmdRemove)
        Me.C1CommandHolder1.Owner = Me
        '
        'C1ContextMenu4
        '
        Me.C1ContextMenu4.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink18})
        Me.C1ContextMenu4.Name = "C1ContextMenu4"
        Me.C1ContextMenu4.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.cmdReset
        '
        'cmdReset
        '
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Text = "Reset All Filters"
        '
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink11})
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        Me.C1ContextMenu1.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.cmdAddHeader
        '
        'cmdAddHeader
        '
        Me.cmdAddHeader.Image = CType(resources.GetObject("cmdAddHeader.Image"), System.Drawing.Image)
        Me.cmdAddHeader.Name = "cmdAddHeader"
        Me.cmdAddHeader.Text = "Add Header"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.cmdCopy
        Me.C1CommandLink11.SortOrder = 1
        Me.C1CommandLink11.Text = "Copy"
        '
        'cmdCopy
        '
        Me.cmdCopy.Image = CType(resources.GetObject("cmdCopy.Image"), System.Drawing.Image)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Text = "Copy"
        '
        'C1ContextMenu2
        '
        Me.C1ContextMenu2.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink17, Me.CmdRemoveRedDates, Me.C1CommandLink14, Me.C1CommandLink15, Me.C1CommandLink16, Me.C1CommandLink12})
        Me.C1ContextMenu2.Name = "C1ContextMenu2"
        Me.C1ContextMenu2.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.CmdRemove
        Me.C1CommandLink17.Text = "Remove Line"
        '
        'CmdRemove
        '
        Me.CmdRemove.Name = "CmdRemove"
        Me.CmdRemove.Text = "Remove"
        '
        'CmdRemoveRedDates
        '
        Me.CmdRemoveRedDates.Command = Me.RemoveRedDates
        Me.CmdRemoveRedDates.SortOrder = 1
        Me.CmdRemoveRedDates.Text = "Remove Red Dates"
        '
        'RemoveRedDates
        '
        Me.RemoveRedDates.Name = "RemoveRedDates"
        Me.RemoveRedDates.Text = "Remove Red Dates"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.cmdShowMatched
        Me.C1CommandLink14.SortOrder = 2
        '
        'cmdShowMatched
        '
        Me.cmdShowMatched.Name = "cmdShowMatched"
        Me.cmdShowMatched.Text = "Show Matched"
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.cmdShowA
        Me.C1CommandLink15.SortOrder = 3
        '
        'cmdShowA
        '
        Me.cmdShowA.Name = "cmdShowA"
        Me.cmdShowA.Text = "Show All"
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.cmdShowCatNote
        Me.C1CommandLink16.SortOrder = 4
        '
        'cmdShowCatNote
        '
        Me.cmdShowCatNote.Name = "cmdShowCatNote"
        Me.cmdShowCatNote.Text = "Catalogue Notes"
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.cmdRefresh
        Me.C1CommandLink12.SortOrder = 5
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Text = "Refresh"
        '
        'c1CommandMenu1
        '
        Me.c1CommandMenu1.HideNonRecentLinks = False
        Me.c1CommandMenu1.Name = "c1CommandMenu1"
        Me.c1CommandMenu1.Text = "&File"
        Me.c1CommandMenu1.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'Alternator
        '
        Me.Alternator.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink3})
        Me.Alternator.HideNonRecentLinks = False
        Me.Alternator.Name = "Alternator"
        Me.Alternator.Text = "Alternator"
        Me.Alternator.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Text = "New Command"
        '
        'C1CommandMenu2
        '
        Me.C1CommandMenu2.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink4})
        Me.C1CommandMenu2.HideNonRecentLinks = False
        Me.C1CommandMenu2.Name = "C1CommandMenu2"
        Me.C1CommandMenu2.Text = "Alternator"
        Me.C1CommandMenu2.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Text = "New Command"
        '
        'C1Command2
        '
        Me.C1Command2.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink5, Me.C1CommandLink6, Me.C1CommandLink7})
        Me.C1Command2.HideNonRecentLinks = False
        Me.C1Command2.Name = "C1Command2"
        Me.C1Command2.Text = "Engine Parts"
        Me.C1Command2.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.C1Command3
        Me.C1CommandLink5.Text = "Belts, Chains"
        '
        'C1Command3
        '
        Me.C1Command3.Name = "C1Command3"
        Me.C1Command3.Text = "Test"
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.C1Command4
        Me.C1CommandLink6.SortOrder = 1
        '
        'C1Command4
        '
        Me.C1Command4.Name = "C1Command4"
        Me.C1Command4.Text = "Breather Caps, Hoses, Valves"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.C1Command5
        Me.C1CommandLink7.SortOrder = 2
        '
        'C1Command5
        '
        Me.C1Command5.Name = "C1Command5"
        Me.C1Command5.Text = "Dampers, Idlers, Pulleys, Tensioners"
        '
        'C1Command6
        '
        Me.C1Command6.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink9, Me.C1CommandLink10})
        Me.C1Command6.HideNonRecentLinks = False
        Me.C1Command6.Name = "C1Command6"
        Me.C1Command6.Text = "Brake Friction"
        Me.C1Command6.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.C1Command8
        Me.C1CommandLink9.Text = "Discs"
        '
        'C1Command8
        '
        Me.C1Command8.Name = "C1Command8"
        Me.C1Command8.Text = "New Command"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.C1Command7
        Me.C1CommandLink10.SortOrder = 1
        Me.C1CommandLink10.Text = "Pads"
        '
        'C1Command7
        '
        Me.C1Command7.Name = "C1Command7"
        Me.C1Command7.Text = "New Command"
        '
        'C1CommandMenu3
        '
        Me.C1CommandMenu3.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink8, Me.C1CommandLink2})
        Me.C1CommandMenu3.HideNonRecentLinks = False
        Me.C1CommandMenu3.Image = CType(resources.GetObject("C1CommandMenu3.Image"), System.Drawing.Image)
        Me.C1CommandMenu3.Name = "C1CommandMenu3"
        Me.C1CommandMenu3.Text = "Parts Category"
        Me.C1CommandMenu3.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.C1Command6
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.C1Command2
        Me.C1CommandLink2.SortOrder = 1
        '
        'c1Command1
        '
        Me.c1Command1.Image = CType(resources.GetObject("c1Command1.Image"), System.Drawing.Image)
        Me.c1Command1.Name = "c1Command1"
        Me.c1Command1.Text = "Cancel"
        '
        'C1Command9
        '
        Me.C1Command9.Name = "C1Command9"
        Me.C1Command9.Text = "New Command"
        '
        'c1Command10
        '
        Me.c1Command10.Image = CType(resources.GetObject("c1Command10.Image"), System.Drawing.Image)
        Me.c1Command10.Name = "c1Command10"
        Me.c1Command10.Text = "Prior"
        '
        'CopyText
        '
        Me.CopyText.Name = "CopyText"
        Me.CopyText.Text = "Copy"
        '
        'C1ContextMenu3
        '
        Me.C1ContextMenu3.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink13})
        Me.C1ContextMenu3.Name = "C1ContextMenu3"
        Me.C1ContextMenu3.Text = "Copy"
        Me.C1ContextMenu3.VisualStyleBase = CType(8, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.cmdCopyVin
        '
        'cmdCopyVin
        '
        Me.cmdCopyVin.Name = "cmdCopyVin"
        Me.cmdCopyVin.Text = "Copy"
        '
        'Copy
        '
        Me.Copy.Name = "Copy"
        Me.Copy.Text = "cmdCopyVin"
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Location = New System.Drawing.Point(474, 355)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(76, 4)
        Me.ListBox4.TabIndex = 153
        Me.ListBox4.Visible = False
        '
        'Timer3
        '
        Me.Timer3.Interval = 2500
        '
        'Timer4
        '
        Me.Timer4.Interval = 60000
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.AutomaticDelay = 100
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.IsBalloon = True
        Me.C1SuperTooltip1.Opacity = 1.0R
        '
        'tmrAP
        '
        Me.tmrAP.Interval = 250
        '
        'bwAPPrices
        '
        Me.bwAPPrices.WorkerSupportsCancellation = True
        '
        'tmrRefreshGrid
        '
        Me.tmrRefreshGrid.Interval = 1000
        '
        'btnMOT
        '
        Me.btnMOT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMOT.FlashCount = "1"
        Me.btnMOT.FlashForThisManySeconds = 1
        Me.btnMOT.FlatAppearance.BorderSize = 0
        Me.btnMOT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnMOT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnMOT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMOT.Image = CType(resources.GetObject("btnMOT.Image"), System.Drawing.Image)
        Me.btnMOT.Location = New System.Drawing.Point(0, 0)
        Me.btnMOT.Name = "btnMOT"
        Me.btnMOT.SetFlash = False
        Me.btnMOT.Size = New System.Drawing.Size(21, 31)
        Me.btnMOT.TabIndex = 290
        Me.btnMOT.UseVisualStyleBackColor = True
        '
        'lstSelYear
        '
        Me.lstSelYear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstSelYear.FormattingEnabled = True
        Me.lstSelYear.Location = New System.Drawing.Point(1, 109)
        Me.lstSelYear.Name = "lstSelYear"
        Me.lstSelYear.Size = New System.Drawing.Size(139, 21)
        Me.lstSelYear.TabIndex = 176
        '
        'lstSelEng
        '
        Me.lstSelEng.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstSelEng.FormattingEnabled = True
        Me.lstSelEng.Location = New System.Drawing.Point(1, 90)
        Me.lstSelEng.Name = "lstSelEng"
        Me.lstSelEng.Size = New System.Drawing.Size(139, 21)
        Me.lstSelEng.TabIndex = 175
        '
        'lstSelSmod
        '
        Me.lstSelSmod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstSelSmod.FormattingEnabled = True
        Me.lstSelSmod.Location = New System.Drawing.Point(1, 71)
        Me.lstSelSmod.Name = "lstSelSmod"
        Me.lstSelSmod.Size = New System.Drawing.Size(139, 21)
        Me.lstSelSmod.TabIndex = 174
        '
        'lstSelMod
        '
        Me.lstSelMod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstSelMod.FormattingEnabled = True
        Me.lstSelMod.Location = New System.Drawing.Point(1, 51)
        Me.lstSelMod.Name = "lstSelMod"
        Me.lstSelMod.Size = New System.Drawing.Size(139, 21)
        Me.lstSelMod.TabIndex = 173
        '
        'FlashyButton1
        '
        Me.FlashyButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlashyButton1.FlashCount = "1"
        Me.FlashyButton1.FlashForThisManySeconds = 1
        Me.FlashyButton1.FlatAppearance.BorderSize = 0
        Me.FlashyButton1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.FlashyButton1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.FlashyButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlashyButton1.Image = CType(resources.GetObject("FlashyButton1.Image"), System.Drawing.Image)
        Me.FlashyButton1.Location = New System.Drawing.Point(0, 0)
        Me.FlashyButton1.Name = "FlashyButton1"
        Me.FlashyButton1.SetFlash = False
        Me.FlashyButton1.Size = New System.Drawing.Size(18, 31)
        Me.FlashyButton1.TabIndex = 290
        Me.FlashyButton1.UseVisualStyleBackColor = True
        '
        'grdVRMnew
        '
        Me.grdVRMnew.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.grdVRMnew.AllowEditing = False
        Me.grdVRMnew.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.grdVRMnew.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.grdVRMnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdVRMnew.Location = New System.Drawing.Point(1, 149)
        Me.grdVRMnew.Margin = New System.Windows.Forms.Padding(0)
        Me.grdVRMnew.Name = "grdVRMnew"
        Me.grdVRMnew.Rows.DefaultSize = 17
        Me.grdVRMnew.Size = New System.Drawing.Size(139, 500)
        Me.grdVRMnew.StyleInfo = resources.GetString("grdVRMnew.StyleInfo")
        Me.grdVRMnew.TabIndex = 170
        '
        'tvSubGrp
        '
        Me.tvSubGrp.CheckBoxes = True
        Me.tvSubGrp.Location = New System.Drawing.Point(168, 55)
        Me.tvSubGrp.Name = "tvSubGrp"
        Me.tvSubGrp.Size = New System.Drawing.Size(330, 392)
        Me.tvSubGrp.TabIndex = 163
        '
        'txtVehProdSearch
        '
        Me.txtVehProdSearch.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVehProdSearch.Location = New System.Drawing.Point(0, 0)
        Me.txtVehProdSearch.MaxLength = 200
        Me.txtVehProdSearch.Name = "txtVehProdSearch"
        Me.txtVehProdSearch.Size = New System.Drawing.Size(294, 23)
        Me.txtVehProdSearch.TabIndex = 155
        Me.txtVehProdSearch.Text = "Product Search"
        '
        'flxLookHistory
        '
        Me.flxLookHistory.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxLookHistory.AllowEditing = False
        Me.flxLookHistory.AllowFiltering = True
        Me.flxLookHistory.AutoResize = True
        Me.flxLookHistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.flxLookHistory.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1CommandHolder1.SetC1ContextMenu(Me.flxLookHistory, Me.C1ContextMenu4)
        Me.flxLookHistory.ColumnInfo = "10,1,0,0,0,90,Columns:0{Width:36;Style:""ImageAlign:RightCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxLookHistory.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxLookHistory.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxLookHistory.Location = New System.Drawing.Point(4, 477)
        Me.flxLookHistory.Name = "flxLookHistory"
        Me.flxLookHistory.RowNo = 0
        Me.flxLookHistory.Rows.DefaultSize = 18
        Me.flxLookHistory.RowValue = ""
        Me.flxLookHistory.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxLookHistory.Size = New System.Drawing.Size(868, 193)
        Me.flxLookHistory.StyleInfo = resources.GetString("flxLookHistory.StyleInfo")
        Me.flxLookHistory.TabIndex = 160
        '
        'tvProdSel
        '
        Me.tvProdSel.Location = New System.Drawing.Point(336, 55)
        Me.tvProdSel.Name = "tvProdSel"
        Me.tvProdSel.Size = New System.Drawing.Size(162, 392)
        Me.tvProdSel.TabIndex = 164
        Me.tvProdSel.Visible = False
        '
        'flxCatNotes
        '
        Me.flxCatNotes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxCatNotes.AllowEditing = False
        Me.flxCatNotes.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxCatNotes.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.flxCatNotes.Location = New System.Drawing.Point(0, 0)
        Me.flxCatNotes.Name = "flxCatNotes"
        Me.flxCatNotes.Rows.DefaultSize = 18
        Me.flxCatNotes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.flxCatNotes.Size = New System.Drawing.Size(860, 61)
        Me.flxCatNotes.StyleInfo = resources.GetString("flxCatNotes.StyleInfo")
        Me.flxCatNotes.TabIndex = 157
        '
        'flxAutoPartDets
        '
        Me.flxAutoPartDets.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxAutoPartDets.AllowEditing = False
        Me.flxAutoPartDets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxAutoPartDets.ColumnInfo = "12,1,0,0,0,85,Columns:"
        Me.flxAutoPartDets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flxAutoPartDets.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxAutoPartDets.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxAutoPartDets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flxAutoPartDets.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.flxAutoPartDets.Location = New System.Drawing.Point(0, 0)
        Me.flxAutoPartDets.Name = "flxAutoPartDets"
        Me.flxAutoPartDets.Rows.DefaultSize = 17
        Me.flxAutoPartDets.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxAutoPartDets.Size = New System.Drawing.Size(629, 165)
        Me.flxAutoPartDets.StyleInfo = resources.GetString("flxAutoPartDets.StyleInfo")
        Me.flxAutoPartDets.TabIndex = 148
        '
        'flxPartInfo
        '
        Me.flxPartInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxPartInfo.AllowEditing = False
        Me.flxPartInfo.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1CommandHolder1.SetC1ContextMenu(Me.flxPartInfo, Me.C1ContextMenu1)
        Me.flxPartInfo.ColumnInfo = "10,1,0,0,0,85,Columns:1{Style:""Font:Segoe UI, 8.25pt, style=Bold;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Style:""Font:Segoe UI, 8.25pt, style=Bold;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxPartInfo.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxPartInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.flxPartInfo.Location = New System.Drawing.Point(4, 411)
        Me.flxPartInfo.Name = "flxPartInfo"
        Me.flxPartInfo.Rows.DefaultSize = 17
        Me.flxPartInfo.Size = New System.Drawing.Size(860, 102)
        Me.flxPartInfo.StyleInfo = resources.GetString("flxPartInfo.StyleInfo")
        Me.flxPartInfo.TabIndex = 157
        '
        'flxCatParts
        '
        Me.flxCatParts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxCatParts.AllowEditing = False
        Me.flxCatParts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1CommandHolder1.SetC1ContextMenu(Me.flxCatParts, Me.C1ContextMenu2)
        Me.flxCatParts.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.flxCatParts.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxCatParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flxCatParts.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.flxCatParts.Location = New System.Drawing.Point(4, 191)
        Me.flxCatParts.Name = "flxCatParts"
        Me.flxCatParts.Rows.DefaultSize = 17
        Me.flxCatParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxCatParts.Size = New System.Drawing.Size(860, 219)
        Me.flxCatParts.StyleInfo = resources.GetString("flxCatParts.StyleInfo")
        Me.flxCatParts.TabIndex = 156
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1029, 740)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Controls.Add(Me.ListBox4)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(935, 703)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Autocat Ver"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.picMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.szLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szLeft.ResumeLayout(False)
        Me.szLeft.PerformLayout()
        Me.pnlIcon2.ResumeLayout(False)
        Me.pnlIcon1.ResumeLayout(False)
        CType(Me.ddCarList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer3.ResumeLayout(False)
        Me.C1Sizer3.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer2.ResumeLayout(False)
        Me.C1Sizer2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlCatParts.ResumeLayout(False)
        CType(Me.C1Sizer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer4.ResumeLayout(False)
        Me.C1Sizer4.PerformLayout()
        Me.pnlCatNote.ResumeLayout(False)
        CType(Me.C1Sizer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlAutoPrt.ResumeLayout(False)
        Me.pnlFacet.ResumeLayout(False)
        CType(Me.szFacet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szFacet.ResumeLayout(False)
        CType(Me.szFacet3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szFacet3.ResumeLayout(False)
        Me.szFacet3.PerformLayout()
        CType(Me.szFacet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szFacet2.ResumeLayout(False)
        Me.szFacet2.PerformLayout()
        CType(Me.szFacet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szFacet1.ResumeLayout(False)
        Me.szFacet1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.ddlProdGrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVRMnew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxLookHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxCatNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxAutoPartDets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxCatParts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
