Namespace Dalnoren
Partial Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain_old))
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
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
        Me.C1ContextMenu1 = New C1.Win.C1Command.C1ContextMenu()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        Me.lstSubGrp = New System.Windows.Forms.ListBox()
        Me.lstPrgGrp = New System.Windows.Forms.ListBox()
        Me.grdVRMnew = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.lstMulti = New System.Windows.Forms.ListBox()
        Me.flxCatParts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flxAutoPartDets = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flxPartInfo = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnInclude = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.webPartPic = New System.Windows.Forms.WebBrowser()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ddlProdGrp = New C1.Win.C1Input.C1DropDownControl()
        Me.txtVRM = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar()
        Me.flxLookHistory = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ddCarList = New C1.Win.C1Input.C1DropDownControl()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblRSS = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink()
        Me.lstSelEng = New C1.Win.C1List.C1Combo()
        Me.lstSelSmod = New C1.Win.C1List.C1Combo()
        Me.lstSelMod = New C1.Win.C1List.C1Combo()
        Me.lstSelYear = New C1.Win.C1List.C1Combo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnTiles = New System.Windows.Forms.Button()
        Me.btnDisplay = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.C1CommandMenu3 = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.c1Command1 = New C1.Win.C1Command.C1Command()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVRMnew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxCatParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxAutoPartDets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ddlProdGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxLookHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddCarList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.lstSelEng, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstSelSmod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstSelMod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstSelYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.c1CommandMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.Alternator)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandMenu2)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command2)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command3)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command6)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command7)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command8)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command4)
        Me.C1CommandHolder1.Commands.Add(Me.C1CommandMenu3)
        Me.C1CommandHolder1.Commands.Add(Me.c1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command5)
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Owner = Me
        '
        'c1CommandMenu1
        '
        Me.c1CommandMenu1.HideNonRecentLinks = False
        Me.c1CommandMenu1.Name = "c1CommandMenu1"
        Me.c1CommandMenu1.Text = "&File"
        Me.c1CommandMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
        '
        'Alternator
        '
        Me.Alternator.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink3})
        Me.Alternator.HideNonRecentLinks = False
        Me.Alternator.Name = "Alternator"
        Me.Alternator.Text = "Alternator"
        Me.Alternator.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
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
        Me.C1CommandMenu2.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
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
        Me.C1Command2.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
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
        Me.C1Command6.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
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
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1})
        Me.C1ContextMenu1.Enabled = False
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        Me.C1ContextMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Text = "New Command"
        '
        'lstSubGrp
        '
        Me.lstSubGrp.FormattingEnabled = True
        Me.lstSubGrp.Location = New System.Drawing.Point(592, 38)
        Me.lstSubGrp.Name = "lstSubGrp"
        Me.lstSubGrp.Size = New System.Drawing.Size(211, 290)
        Me.lstSubGrp.TabIndex = 138
        '
        'lstPrgGrp
        '
        Me.lstPrgGrp.FormattingEnabled = True
        Me.lstPrgGrp.Location = New System.Drawing.Point(377, 38)
        Me.lstPrgGrp.Name = "lstPrgGrp"
        Me.lstPrgGrp.Size = New System.Drawing.Size(211, 290)
        Me.lstPrgGrp.TabIndex = 137
        '
        'grdVRMnew
        '
        Me.grdVRMnew.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.grdVRMnew.AllowEditing = False
        Me.grdVRMnew.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.grdVRMnew.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.grdVRMnew.Location = New System.Drawing.Point(3, 191)
        Me.grdVRMnew.Name = "grdVRMnew"
        Me.grdVRMnew.Rows.DefaultSize = 19
        Me.grdVRMnew.Size = New System.Drawing.Size(126, 492)
        Me.grdVRMnew.StyleInfo = resources.GetString("grdVRMnew.StyleInfo")
        Me.grdVRMnew.TabIndex = 140
        '
        'lstMulti
        '
        Me.lstMulti.FormattingEnabled = True
        Me.lstMulti.Location = New System.Drawing.Point(808, 38)
        Me.lstMulti.Name = "lstMulti"
        Me.lstMulti.Size = New System.Drawing.Size(211, 160)
        Me.lstMulti.TabIndex = 141
        '
        'flxCatParts
        '
        Me.flxCatParts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxCatParts.AllowEditing = False
        Me.flxCatParts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxCatParts.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.flxCatParts.Location = New System.Drawing.Point(0, 194)
        Me.flxCatParts.Name = "flxCatParts"
        Me.flxCatParts.Rows.DefaultSize = 19
        Me.flxCatParts.Size = New System.Drawing.Size(885, 321)
        Me.flxCatParts.StyleInfo = resources.GetString("flxCatParts.StyleInfo")
        Me.flxCatParts.TabIndex = 146
        '
        'flxAutoPartDets
        '
        Me.flxAutoPartDets.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxAutoPartDets.AllowEditing = False
        Me.flxAutoPartDets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxAutoPartDets.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.flxAutoPartDets.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxAutoPartDets.Location = New System.Drawing.Point(0, 32)
        Me.flxAutoPartDets.Name = "flxAutoPartDets"
        Me.flxAutoPartDets.Rows.DefaultSize = 19
        Me.flxAutoPartDets.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxAutoPartDets.Size = New System.Drawing.Size(653, 159)
        Me.flxAutoPartDets.StyleInfo = resources.GetString("flxAutoPartDets.StyleInfo")
        Me.flxAutoPartDets.TabIndex = 147
        '
        'flxPartInfo
        '
        Me.flxPartInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxPartInfo.AllowEditing = False
        Me.flxPartInfo.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxPartInfo.ColumnInfo = "10,1,0,0,0,95,Columns:1{Style:""Font:Segoe UI, 8.25pt, style=Bold;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Style:""Font:Segoe UI, 8.25pt, style=Bold;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.flxPartInfo.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxPartInfo.Location = New System.Drawing.Point(0, 518)
        Me.flxPartInfo.Name = "flxPartInfo"
        Me.flxPartInfo.Rows.DefaultSize = 19
        Me.flxPartInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxPartInfo.Size = New System.Drawing.Size(885, 131)
        Me.flxPartInfo.StyleInfo = resources.GetString("flxPartInfo.StyleInfo")
        Me.flxPartInfo.TabIndex = 148
        '
        'btnInclude
        '
        Me.btnInclude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInclude.Location = New System.Drawing.Point(60, 651)
        Me.btnInclude.Name = "btnInclude"
        Me.btnInclude.Size = New System.Drawing.Size(61, 47)
        Me.btnInclude.TabIndex = 152
        Me.btnInclude.Text = "Include"
        Me.btnInclude.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(0, 651)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(61, 47)
        Me.Button2.TabIndex = 153
        Me.Button2.Text = "Back"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'webPartPic
        '
        Me.webPartPic.Location = New System.Drawing.Point(653, 0)
        Me.webPartPic.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPartPic.Name = "webPartPic"
        Me.webPartPic.ScrollBarsEnabled = False
        Me.webPartPic.Size = New System.Drawing.Size(236, 185)
        Me.webPartPic.TabIndex = 154
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ddlProdGrp)
        Me.Panel1.Controls.Add(Me.webPartPic)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.btnInclude)
        Me.Panel1.Controls.Add(Me.flxPartInfo)
        Me.Panel1.Controls.Add(Me.flxAutoPartDets)
        Me.Panel1.Controls.Add(Me.flxCatParts)
        Me.Panel1.Controls.Add(Me.btnDisplay)
        Me.Panel1.Location = New System.Drawing.Point(186, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(909, 719)
        Me.Panel1.TabIndex = 145
        Me.Panel1.Visible = False
        '
        'ddlProdGrp
        '
        Me.ddlProdGrp.AutoSize = False
        Me.ddlProdGrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ddlProdGrp.DropDownFormClassName = "Dalnoren.DropDown.PartsList"
        Me.ddlProdGrp.Location = New System.Drawing.Point(3, 3)
        Me.ddlProdGrp.Name = "ddlProdGrp"
        Me.ddlProdGrp.Size = New System.Drawing.Size(402, 20)
        Me.ddlProdGrp.TabIndex = 1
        Me.ddlProdGrp.Tag = Nothing
        Me.ddlProdGrp.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'txtVRM
        '
        Me.txtVRM.Location = New System.Drawing.Point(12, 45)
        Me.txtVRM.Name = "txtVRM"
        Me.txtVRM.Size = New System.Drawing.Size(88, 22)
        Me.txtVRM.TabIndex = 130
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(328, 313)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 155
        Me.Label2.Text = "scrape"
        Me.Label2.Visible = False
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 718)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.Size = New System.Drawing.Size(1024, 22)
        '
        'flxLookHistory
        '
        Me.flxLookHistory.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxLookHistory.AllowEditing = False
        Me.flxLookHistory.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxLookHistory.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.flxLookHistory.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxLookHistory.Location = New System.Drawing.Point(133, 334)
        Me.flxLookHistory.Name = "flxLookHistory"
        Me.flxLookHistory.Rows.DefaultSize = 19
        Me.flxLookHistory.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxLookHistory.Size = New System.Drawing.Size(887, 349)
        Me.flxLookHistory.StyleInfo = resources.GetString("flxLookHistory.StyleInfo")
        Me.flxLookHistory.TabIndex = 148
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(133, 38)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(238, 290)
        Me.WebBrowser1.TabIndex = 150
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Location = New System.Drawing.Point(673, 683)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(76, 30)
        Me.ListBox4.TabIndex = 152
        Me.ListBox4.Visible = False
        '
        'ddCarList
        '
        Me.ddCarList.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ddCarList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ddCarList.DropDownFormClassName = "Dalnoren.CarList"
        Me.ddCarList.Location = New System.Drawing.Point(3, 74)
        Me.ddCarList.Name = "ddCarList"
        Me.ddCarList.Size = New System.Drawing.Size(126, 20)
        Me.ddCarList.TabIndex = 157
        Me.ddCarList.Tag = Nothing
        Me.ddCarList.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.ddCarList.VisualStyle = C1.Win.C1Input.VisualStyle.System
        Me.ddCarList.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.System
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(512, 364)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 158
        Me.lblInfo.Visible = False
        '
        'lblRSS
        '
        Me.lblRSS.BackColor = System.Drawing.Color.Transparent
        Me.lblRSS.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSS.ForeColor = System.Drawing.Color.LightGray
        Me.lblRSS.Location = New System.Drawing.Point(4, 2)
        Me.lblRSS.Name = "lblRSS"
        Me.lblRSS.Size = New System.Drawing.Size(1033, 19)
        Me.lblRSS.TabIndex = 154
        Me.lblRSS.Text = "Label1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblRSS)
        Me.Panel2.Location = New System.Drawing.Point(28, 713)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1006, 29)
        Me.Panel2.TabIndex = 153
        '
        'C1CommandLink11
        '
        '
        'lstSelEng
        '
        Me.lstSelEng.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.lstSelEng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSelEng.Caption = ""
        Me.lstSelEng.CaptionHeight = 17
        Me.lstSelEng.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.lstSelEng.ColumnCaptionHeight = 17
        Me.lstSelEng.ColumnFooterHeight = 17
        Me.lstSelEng.ColumnHeaders = False
        Me.lstSelEng.ContentHeight = 17
        Me.lstSelEng.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstSelEng.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.lstSelEng.DefColWidth = 200
        Me.lstSelEng.EditorBackColor = System.Drawing.SystemColors.Window
        Me.lstSelEng.EditorFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSelEng.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSelEng.EditorHeight = 17
        Me.lstSelEng.FlatStyle = C1.Win.C1List.FlatModeEnum.Standard
        Me.lstSelEng.Images.Add(CType(resources.GetObject("lstSelEng.Images"), System.Drawing.Image))
        Me.lstSelEng.ItemHeight = 15
        Me.lstSelEng.Location = New System.Drawing.Point(3, 136)
        Me.lstSelEng.MatchEntryTimeout = CType(2000, Long)
        Me.lstSelEng.MaxDropDownItems = CType(10, Short)
        Me.lstSelEng.MaxLength = 32767
        Me.lstSelEng.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.lstSelEng.Name = "lstSelEng"
        Me.lstSelEng.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstSelEng.Size = New System.Drawing.Size(126, 21)
        Me.lstSelEng.TabIndex = 162
        Me.lstSelEng.VisualStyle = C1.Win.C1List.VisualStyle.[Default]
        Me.lstSelEng.PropBag = resources.GetString("lstSelEng.PropBag")
        '
        'lstSelSmod
        '
        Me.lstSelSmod.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.lstSelSmod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSelSmod.Caption = ""
        Me.lstSelSmod.CaptionHeight = 17
        Me.lstSelSmod.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.lstSelSmod.ColumnCaptionHeight = 17
        Me.lstSelSmod.ColumnFooterHeight = 17
        Me.lstSelSmod.ColumnHeaders = False
        Me.lstSelSmod.ContentHeight = 17
        Me.lstSelSmod.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstSelSmod.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.lstSelSmod.DefColWidth = 200
        Me.lstSelSmod.EditorBackColor = System.Drawing.SystemColors.Window
        Me.lstSelSmod.EditorFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSelSmod.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSelSmod.EditorHeight = 17
        Me.lstSelSmod.FlatStyle = C1.Win.C1List.FlatModeEnum.Standard
        Me.lstSelSmod.Images.Add(CType(resources.GetObject("lstSelSmod.Images"), System.Drawing.Image))
        Me.lstSelSmod.ItemHeight = 15
        Me.lstSelSmod.Location = New System.Drawing.Point(3, 115)
        Me.lstSelSmod.MatchEntryTimeout = CType(2000, Long)
        Me.lstSelSmod.MaxDropDownItems = CType(10, Short)
        Me.lstSelSmod.MaxLength = 32767
        Me.lstSelSmod.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.lstSelSmod.Name = "lstSelSmod"
        Me.lstSelSmod.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstSelSmod.Size = New System.Drawing.Size(126, 21)
        Me.lstSelSmod.TabIndex = 164
        Me.lstSelSmod.VisualStyle = C1.Win.C1List.VisualStyle.[Default]
        Me.lstSelSmod.PropBag = resources.GetString("lstSelSmod.PropBag")
        '
        'lstSelMod
        '
        Me.lstSelMod.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.lstSelMod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSelMod.Caption = ""
        Me.lstSelMod.CaptionHeight = 17
        Me.lstSelMod.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.lstSelMod.ColumnCaptionHeight = 17
        Me.lstSelMod.ColumnFooterHeight = 17
        Me.lstSelMod.ColumnHeaders = False
        Me.lstSelMod.ContentHeight = 17
        Me.lstSelMod.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstSelMod.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.lstSelMod.DefColWidth = 200
        Me.lstSelMod.EditorBackColor = System.Drawing.SystemColors.Window
        Me.lstSelMod.EditorFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSelMod.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSelMod.EditorHeight = 17
        Me.lstSelMod.FlatStyle = C1.Win.C1List.FlatModeEnum.Standard
        Me.lstSelMod.Images.Add(CType(resources.GetObject("lstSelMod.Images"), System.Drawing.Image))
        Me.lstSelMod.ItemHeight = 15
        Me.lstSelMod.Location = New System.Drawing.Point(3, 94)
        Me.lstSelMod.MatchEntryTimeout = CType(2000, Long)
        Me.lstSelMod.MaxDropDownItems = CType(10, Short)
        Me.lstSelMod.MaxLength = 32767
        Me.lstSelMod.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.lstSelMod.Name = "lstSelMod"
        Me.lstSelMod.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstSelMod.Size = New System.Drawing.Size(126, 21)
        Me.lstSelMod.TabIndex = 165
        Me.lstSelMod.VisualStyle = C1.Win.C1List.VisualStyle.[Default]
        Me.lstSelMod.PropBag = resources.GetString("lstSelMod.PropBag")
        '
        'lstSelYear
        '
        Me.lstSelYear.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.lstSelYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSelYear.Caption = ""
        Me.lstSelYear.CaptionHeight = 17
        Me.lstSelYear.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.lstSelYear.ColumnCaptionHeight = 17
        Me.lstSelYear.ColumnFooterHeight = 17
        Me.lstSelYear.ColumnHeaders = False
        Me.lstSelYear.ContentHeight = 17
        Me.lstSelYear.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstSelYear.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.lstSelYear.DefColWidth = 200
        Me.lstSelYear.EditorBackColor = System.Drawing.SystemColors.Window
        Me.lstSelYear.EditorFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSelYear.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSelYear.EditorHeight = 17
        Me.lstSelYear.FlatStyle = C1.Win.C1List.FlatModeEnum.Standard
        Me.lstSelYear.Images.Add(CType(resources.GetObject("lstSelYear.Images"), System.Drawing.Image))
        Me.lstSelYear.ItemHeight = 15
        Me.lstSelYear.Location = New System.Drawing.Point(3, 157)
        Me.lstSelYear.MatchEntryTimeout = CType(2000, Long)
        Me.lstSelYear.MaxDropDownItems = CType(10, Short)
        Me.lstSelYear.MaxLength = 32767
        Me.lstSelYear.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.lstSelYear.Name = "lstSelYear"
        Me.lstSelYear.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstSelYear.Size = New System.Drawing.Size(126, 21)
        Me.lstSelYear.TabIndex = 166
        Me.lstSelYear.VisualStyle = C1.Win.C1List.VisualStyle.[Default]
        Me.lstSelYear.PropBag = resources.GetString("lstSelYear.PropBag")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(9, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1032, 19)
        Me.Label1.TabIndex = 154
        Me.Label1.Text = "Label1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(0, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1034, 27)
        Me.Panel3.TabIndex = 154
        '
        'btnTiles
        '
        Me.btnTiles.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTiles.BackColor = System.Drawing.Color.Black
        Me.btnTiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTiles.Image = CType(resources.GetObject("btnTiles.Image"), System.Drawing.Image)
        Me.btnTiles.Location = New System.Drawing.Point(0, 713)
        Me.btnTiles.Name = "btnTiles"
        Me.btnTiles.Size = New System.Drawing.Size(34, 27)
        Me.btnTiles.TabIndex = 156
        Me.btnTiles.UseVisualStyleBackColor = False
        '
        'btnDisplay
        '
        Me.btnDisplay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDisplay.Image = CType(resources.GetObject("btnDisplay.Image"), System.Drawing.Image)
        Me.btnDisplay.Location = New System.Drawing.Point(368, -239)
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(49, 61)
        Me.btnDisplay.TabIndex = 145
        Me.btnDisplay.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(837, 267)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(61, 61)
        Me.btnNext.TabIndex = 151
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 38)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(126, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 129
        Me.PictureBox1.TabStop = False
        '
        'C1CommandMenu3
        '
        Me.C1CommandMenu3.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink8, Me.C1CommandLink2})
        Me.C1CommandMenu3.HideNonRecentLinks = False
        Me.C1CommandMenu3.Image = CType(resources.GetObject("C1CommandMenu3.Image"), System.Drawing.Image)
        Me.C1CommandMenu3.Name = "C1CommandMenu3"
        Me.C1CommandMenu3.Text = "Parts Category"
        Me.C1CommandMenu3.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Black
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
        'frmmain_old
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 740)
        Me.Controls.Add(Me.btnTiles)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lstSelYear)
        Me.Controls.Add(Me.lstSelMod)
        Me.Controls.Add(Me.lstSelSmod)
        Me.Controls.Add(Me.lstSelEng)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.ddCarList)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.flxLookHistory)
        Me.Controls.Add(Me.lstMulti)
        Me.Controls.Add(Me.grdVRMnew)
        Me.Controls.Add(Me.lstSubGrp)
        Me.Controls.Add(Me.lstPrgGrp)
        Me.Controls.Add(Me.txtVRM)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmmain_old"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVRMnew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxCatParts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxAutoPartDets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.ddlProdGrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxLookHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddCarList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.lstSelEng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstSelSmod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstSelMod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstSelYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
