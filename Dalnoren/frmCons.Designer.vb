Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCons
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCons))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdInclude = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdInclude = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAPInc = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdAPInc = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSearch = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSearch = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFull = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.lstCons = New System.Windows.Forms.ListBox()
        Me.frmGrpS = New System.Windows.Forms.GroupBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lstSg = New System.Windows.Forms.ListBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdSclose = New System.Windows.Forms.Button()
        Me.lblSearchText = New System.Windows.Forms.Label()
        Me.lstProd = New System.Windows.Forms.ListBox()
        Me.lstProdLine = New System.Windows.Forms.ListBox()
        Me.lstSubGroup = New System.Windows.Forms.ListBox()
        Me.tdbAPartInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.lblIndicator = New System.Windows.Forms.Label()
        Me.lblNote2 = New System.Windows.Forms.Label()
        Me.lblNote1 = New System.Windows.Forms.Label()
        Me.lblIndicator1 = New System.Windows.Forms.Label()
        Me.lblNote21 = New System.Windows.Forms.Label()
        Me.lblNote11 = New System.Windows.Forms.Label()
        Me.lblContents1 = New System.Windows.Forms.Label()
        Me.lblBrand1 = New System.Windows.Forms.Label()
        Me.lblContents = New System.Windows.Forms.Label()
        Me.lblBrand = New System.Windows.Forms.Label()
        Me.lblProducts1 = New System.Windows.Forms.Label()
        Me.lblAditionalInfo = New System.Windows.Forms.Label()
        Me.lblPrt = New System.Windows.Forms.Label()
        Me.lblECPCust = New System.Windows.Forms.Label()
        Me.lblSupp1 = New System.Windows.Forms.Label()
        Me.lblSupp = New System.Windows.Forms.Label()
        Me.lblProducts = New System.Windows.Forms.Label()
        Me.lblECPnumber = New System.Windows.Forms.Label()
        Me.lblECPnumber1 = New System.Windows.Forms.Label()
        Me.lblProductLine = New System.Windows.Forms.Label()
        Me.lblSubGroup = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1.SuspendLayout()
        Me.frmGrpS.SuspendLayout()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdInclude, Me.tsscmdInclude, Me.cmdAPInc, Me.tsscmdAPInc, Me.cmdSearch, Me.tsscmdSearch})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 558)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(996, 57)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "SybemexToolStrip1"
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
        'cmdInclude
        '
        Me.cmdInclude.Image = CType(resources.GetObject("cmdInclude.Image"), System.Drawing.Image)
        Me.cmdInclude.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInclude.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(44, 54)
        Me.cmdInclude.Text = "Inc/11"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdInclude
        '
        Me.tsscmdInclude.Name = "tsscmdInclude"
        Me.tsscmdInclude.Size = New System.Drawing.Size(6, 57)
        '
        'cmdAPInc
        '
        Me.cmdAPInc.AutoSize = False
        Me.cmdAPInc.Image = CType(resources.GetObject("cmdAPInc.Image"), System.Drawing.Image)
        Me.cmdAPInc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAPInc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAPInc.Name = "cmdAPInc"
        Me.cmdAPInc.Size = New System.Drawing.Size(54, 56)
        Me.cmdAPInc.Text = "Inc/11"
        Me.cmdAPInc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAPInc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAPInc.Visible = False
        '
        'tsscmdAPInc
        '
        Me.tsscmdAPInc.Name = "tsscmdAPInc"
        Me.tsscmdAPInc.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdAPInc.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.AutoSize = False
        Me.cmdSearch.Image = My.Resources.Resources.pngV2_SEARCH
        Me.cmdSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(54, 56)
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdSearch.Visible = False
        '
        'tsscmdSearch
        '
        Me.tsscmdSearch.Name = "tsscmdSearch"
        Me.tsscmdSearch.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdSearch.Visible = False
        '
        'cmdFull
        '
        Me.cmdFull.Enabled = False
        Me.cmdFull.Image = CType(resources.GetObject("cmdFull.Image"), System.Drawing.Image)
        Me.cmdFull.Location = New System.Drawing.Point(685, 189)
        Me.cmdFull.Name = "cmdFull"
        Me.cmdFull.Size = New System.Drawing.Size(21, 21)
        Me.cmdFull.TabIndex = 39
        Me.cmdFull.TabStop = False
        '
        'txtInfo
        '
        Me.txtInfo.Location = New System.Drawing.Point(684, 310)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.Size = New System.Drawing.Size(307, 145)
        Me.txtInfo.TabIndex = 26
        Me.txtInfo.Text = "Text1"
        '
        'lstCons
        '
        Me.lstCons.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCons.ItemHeight = 16
        Me.lstCons.Location = New System.Drawing.Point(395, 204)
        Me.lstCons.Name = "lstCons"
        Me.lstCons.Size = New System.Drawing.Size(285, 228)
        Me.lstCons.Sorted = True
        Me.lstCons.TabIndex = 24
        '
        'frmGrpS
        '
        Me.frmGrpS.Controls.Add(Me.cmdOk)
        Me.frmGrpS.Controls.Add(Me.lstSg)
        Me.frmGrpS.Controls.Add(Me.txtSearch)
        Me.frmGrpS.Controls.Add(Me.cmdSclose)
        Me.frmGrpS.Controls.Add(Me.lblSearchText)
        Me.frmGrpS.Location = New System.Drawing.Point(192, 657)
        Me.frmGrpS.Name = "frmGrpS"
        Me.frmGrpS.Size = New System.Drawing.Size(319, 511)
        Me.frmGrpS.TabIndex = 28
        Me.frmGrpS.TabStop = False
        Me.frmGrpS.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(156, 444)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(52, 53)
        Me.cmdOk.TabIndex = 21
        Me.cmdOk.TabStop = False
        Me.cmdOk.Text = "Use"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lstSg
        '
        Me.lstSg.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSg.ItemHeight = 17
        Me.lstSg.Location = New System.Drawing.Point(6, 39)
        Me.lstSg.Name = "lstSg"
        Me.lstSg.Size = New System.Drawing.Size(306, 378)
        Me.lstSg.TabIndex = 38
        Me.lstSg.Visible = False
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(82, 15)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(228, 21)
        Me.txtSearch.TabIndex = 23
        '
        'cmdSclose
        '
        Me.cmdSclose.Location = New System.Drawing.Point(104, 444)
        Me.cmdSclose.Name = "cmdSclose"
        Me.cmdSclose.Size = New System.Drawing.Size(53, 53)
        Me.cmdSclose.TabIndex = 22
        Me.cmdSclose.Text = "Close"
        Me.cmdSclose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSclose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.cmdSclose, "Clear screen, no save")
        '
        'lblSearchText
        '
        Me.lblSearchText.AutoSize = True
        Me.lblSearchText.Location = New System.Drawing.Point(8, 18)
        Me.lblSearchText.Name = "lblSearchText"
        Me.lblSearchText.Size = New System.Drawing.Size(65, 13)
        Me.lblSearchText.TabIndex = 25
        Me.lblSearchText.Text = "Search Text"
        Me.lblSearchText.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lstProd
        '
        Me.lstProd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstProd.ItemHeight = 16
        Me.lstProd.Location = New System.Drawing.Point(395, 17)
        Me.lstProd.Name = "lstProd"
        Me.lstProd.Size = New System.Drawing.Size(285, 148)
        Me.lstProd.Sorted = True
        Me.lstProd.TabIndex = 8
        '
        'lstProdLine
        '
        Me.lstProdLine.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstProdLine.ItemHeight = 16
        Me.lstProdLine.Location = New System.Drawing.Point(160, 17)
        Me.lstProdLine.Name = "lstProdLine"
        Me.lstProdLine.Size = New System.Drawing.Size(232, 420)
        Me.lstProdLine.Sorted = True
        Me.lstProdLine.TabIndex = 4
        '
        'lstSubGroup
        '
        Me.lstSubGroup.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSubGroup.ItemHeight = 16
        Me.lstSubGroup.Location = New System.Drawing.Point(3, 17)
        Me.lstSubGroup.Name = "lstSubGroup"
        Me.lstSubGroup.Size = New System.Drawing.Size(154, 420)
        Me.lstSubGroup.Sorted = True
        Me.lstSubGroup.TabIndex = 1
        '
        'tdbAPartInfo
        '
        Me.tdbAPartInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tdbAPartInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbAPartInfo.ColumnInfo = resources.GetString("tdbAPartInfo.ColumnInfo")
        Me.tdbAPartInfo.ExtendLastCol = True
        Me.tdbAPartInfo.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.tdbAPartInfo.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.tdbAPartInfo.Location = New System.Drawing.Point(2, 460)
        Me.tdbAPartInfo.Name = "tdbAPartInfo"
        Me.tdbAPartInfo.Rows.Count = 2
        Me.tdbAPartInfo.Rows.DefaultSize = 18
        Me.tdbAPartInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.tdbAPartInfo.ShowThemedHeaders = C1.Win.C1FlexGrid.ShowThemedHeadersEnum.Columns
        Me.tdbAPartInfo.Size = New System.Drawing.Size(991, 95)
        Me.tdbAPartInfo.StyleInfo = resources.GetString("tdbAPartInfo.StyleInfo")
        Me.tdbAPartInfo.TabIndex = 12
        '
        'lblIndicator
        '
        Me.lblIndicator.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndicator.Location = New System.Drawing.Point(749, 291)
        Me.lblIndicator.Name = "lblIndicator"
        Me.lblIndicator.Size = New System.Drawing.Size(246, 17)
        Me.lblIndicator.TabIndex = 37
        Me.lblIndicator.Text = " "
        '
        'lblNote2
        '
        Me.lblNote2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote2.Location = New System.Drawing.Point(749, 272)
        Me.lblNote2.Name = "lblNote2"
        Me.lblNote2.Size = New System.Drawing.Size(246, 17)
        Me.lblNote2.TabIndex = 36
        Me.lblNote2.Text = " "
        '
        'lblNote1
        '
        Me.lblNote1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote1.Location = New System.Drawing.Point(749, 253)
        Me.lblNote1.Name = "lblNote1"
        Me.lblNote1.Size = New System.Drawing.Size(246, 17)
        Me.lblNote1.TabIndex = 35
        Me.lblNote1.Text = " "
        '
        'lblIndicator1
        '
        Me.lblIndicator1.AutoSize = True
        Me.lblIndicator1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndicator1.Location = New System.Drawing.Point(686, 294)
        Me.lblIndicator1.Name = "lblIndicator1"
        Me.lblIndicator1.Size = New System.Drawing.Size(59, 13)
        Me.lblIndicator1.TabIndex = 34
        Me.lblIndicator1.Text = "Indicator :"
        '
        'lblNote21
        '
        Me.lblNote21.AutoSize = True
        Me.lblNote21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote21.Location = New System.Drawing.Point(686, 275)
        Me.lblNote21.Name = "lblNote21"
        Me.lblNote21.Size = New System.Drawing.Size(48, 13)
        Me.lblNote21.TabIndex = 33
        Me.lblNote21.Text = "Note 2 :"
        '
        'lblNote11
        '
        Me.lblNote11.AutoSize = True
        Me.lblNote11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote11.Location = New System.Drawing.Point(686, 256)
        Me.lblNote11.Name = "lblNote11"
        Me.lblNote11.Size = New System.Drawing.Size(48, 13)
        Me.lblNote11.TabIndex = 32
        Me.lblNote11.Text = "Note 1 :"
        '
        'lblContents1
        '
        Me.lblContents1.AutoSize = True
        Me.lblContents1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContents1.Location = New System.Drawing.Point(686, 237)
        Me.lblContents1.Name = "lblContents1"
        Me.lblContents1.Size = New System.Drawing.Size(60, 13)
        Me.lblContents1.TabIndex = 31
        Me.lblContents1.Text = "Contents :"
        '
        'lblBrand1
        '
        Me.lblBrand1.AutoSize = True
        Me.lblBrand1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrand1.Location = New System.Drawing.Point(687, 218)
        Me.lblBrand1.Name = "lblBrand1"
        Me.lblBrand1.Size = New System.Drawing.Size(47, 13)
        Me.lblBrand1.TabIndex = 30
        Me.lblBrand1.Text = "Brand : "
        '
        'lblContents
        '
        Me.lblContents.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContents.Location = New System.Drawing.Point(749, 234)
        Me.lblContents.Name = "lblContents"
        Me.lblContents.Size = New System.Drawing.Size(246, 17)
        Me.lblContents.TabIndex = 29
        Me.lblContents.Text = " "
        '
        'lblBrand
        '
        Me.lblBrand.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrand.Location = New System.Drawing.Point(749, 215)
        Me.lblBrand.Name = "lblBrand"
        Me.lblBrand.Size = New System.Drawing.Size(246, 17)
        Me.lblBrand.TabIndex = 28
        Me.lblBrand.Text = " "
        '
        'lblProducts1
        '
        Me.lblProducts1.AutoSize = True
        Me.lblProducts1.ForeColor = System.Drawing.Color.Navy
        Me.lblProducts1.Location = New System.Drawing.Point(395, 189)
        Me.lblProducts1.Name = "lblProducts1"
        Me.lblProducts1.Size = New System.Drawing.Size(49, 13)
        Me.lblProducts1.TabIndex = 27
        Me.lblProducts1.Text = "Products"
        '
        'lblAditionalInfo
        '
        Me.lblAditionalInfo.AutoSize = True
        Me.lblAditionalInfo.ForeColor = System.Drawing.Color.Navy
        Me.lblAditionalInfo.Location = New System.Drawing.Point(916, 617)
        Me.lblAditionalInfo.Name = "lblAditionalInfo"
        Me.lblAditionalInfo.Size = New System.Drawing.Size(113, 13)
        Me.lblAditionalInfo.TabIndex = 18
        Me.lblAditionalInfo.Text = "Additional Information"
        '
        'lblPrt
        '
        Me.lblPrt.Location = New System.Drawing.Point(199, 584)
        Me.lblPrt.Name = "lblPrt"
        Me.lblPrt.Size = New System.Drawing.Size(99, 17)
        Me.lblPrt.TabIndex = 15
        Me.lblPrt.Text = "Label2"
        Me.lblPrt.Visible = False
        '
        'lblECPCust
        '
        Me.lblECPCust.AutoSize = True
        Me.lblECPCust.Location = New System.Drawing.Point(133, 558)
        Me.lblECPCust.Name = "lblECPCust"
        Me.lblECPCust.Size = New System.Drawing.Size(0, 13)
        Me.lblECPCust.TabIndex = 14
        '
        'lblSupp1
        '
        Me.lblSupp1.AutoSize = True
        Me.lblSupp1.ForeColor = System.Drawing.Color.Navy
        Me.lblSupp1.Location = New System.Drawing.Point(584, 578)
        Me.lblSupp1.Name = "lblSupp1"
        Me.lblSupp1.Size = New System.Drawing.Size(85, 13)
        Me.lblSupp1.TabIndex = 10
        Me.lblSupp1.Text = "Supplier Number"
        '
        'lblSupp
        '
        Me.lblSupp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp.Location = New System.Drawing.Point(677, 575)
        Me.lblSupp.Name = "lblSupp"
        Me.lblSupp.Size = New System.Drawing.Size(118, 17)
        Me.lblSupp.TabIndex = 9
        '
        'lblProducts
        '
        Me.lblProducts.AutoSize = True
        Me.lblProducts.ForeColor = System.Drawing.Color.Navy
        Me.lblProducts.Location = New System.Drawing.Point(395, 1)
        Me.lblProducts.Name = "lblProducts"
        Me.lblProducts.Size = New System.Drawing.Size(49, 13)
        Me.lblProducts.TabIndex = 7
        Me.lblProducts.Text = "Products"
        '
        'lblECPnumber
        '
        Me.lblECPnumber.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblECPnumber.Location = New System.Drawing.Point(439, 575)
        Me.lblECPnumber.Name = "lblECPnumber"
        Me.lblECPnumber.Size = New System.Drawing.Size(119, 17)
        Me.lblECPnumber.TabIndex = 6
        '
        'lblECPnumber1
        '
        Me.lblECPnumber1.AutoSize = True
        Me.lblECPnumber1.ForeColor = System.Drawing.Color.Navy
        Me.lblECPnumber1.Location = New System.Drawing.Point(363, 578)
        Me.lblECPnumber1.Name = "lblECPnumber1"
        Me.lblECPnumber1.Size = New System.Drawing.Size(66, 13)
        Me.lblECPnumber1.TabIndex = 5
        Me.lblECPnumber1.Text = "ECP Number"
        '
        'lblProductLine
        '
        Me.lblProductLine.AutoSize = True
        Me.lblProductLine.ForeColor = System.Drawing.Color.Navy
        Me.lblProductLine.Location = New System.Drawing.Point(160, 1)
        Me.lblProductLine.Name = "lblProductLine"
        Me.lblProductLine.Size = New System.Drawing.Size(66, 13)
        Me.lblProductLine.TabIndex = 3
        Me.lblProductLine.Text = "Product Line"
        '
        'lblSubGroup
        '
        Me.lblSubGroup.AutoSize = True
        Me.lblSubGroup.ForeColor = System.Drawing.Color.Navy
        Me.lblSubGroup.Location = New System.Drawing.Point(3, 1)
        Me.lblSubGroup.Name = "lblSubGroup"
        Me.lblSubGroup.Size = New System.Drawing.Size(57, 13)
        Me.lblSubGroup.TabIndex = 2
        Me.lblSubGroup.Text = "Sub Group"
        '
        'Picture1
        '
        Me.Picture1.Location = New System.Drawing.Point(697, 631)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(156, 114)
        Me.Picture1.TabIndex = 250
        Me.Picture1.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(684, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(310, 213)
        Me.WebBrowser1.TabIndex = 251
        Me.WebBrowser1.TabStop = False
        '
        'frmCons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 615)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdFull)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.lstCons)
        Me.Controls.Add(Me.frmGrpS)
        Me.Controls.Add(Me.lstProd)
        Me.Controls.Add(Me.lstProdLine)
        Me.Controls.Add(Me.lstSubGroup)
        Me.Controls.Add(Me.tdbAPartInfo)
        Me.Controls.Add(Me.lblIndicator)
        Me.Controls.Add(Me.lblNote2)
        Me.Controls.Add(Me.lblNote1)
        Me.Controls.Add(Me.lblIndicator1)
        Me.Controls.Add(Me.lblNote21)
        Me.Controls.Add(Me.lblNote11)
        Me.Controls.Add(Me.lblContents1)
        Me.Controls.Add(Me.lblBrand1)
        Me.Controls.Add(Me.lblContents)
        Me.Controls.Add(Me.lblBrand)
        Me.Controls.Add(Me.lblProducts1)
        Me.Controls.Add(Me.lblAditionalInfo)
        Me.Controls.Add(Me.lblPrt)
        Me.Controls.Add(Me.lblECPCust)
        Me.Controls.Add(Me.lblSupp1)
        Me.Controls.Add(Me.lblSupp)
        Me.Controls.Add(Me.lblProducts)
        Me.Controls.Add(Me.lblECPnumber)
        Me.Controls.Add(Me.lblECPnumber1)
        Me.Controls.Add(Me.lblProductLine)
        Me.Controls.Add(Me.lblSubGroup)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmCons"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consumables"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.frmGrpS.ResumeLayout(False)
        Me.frmGrpS.PerformLayout()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdInclude As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdInclude As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAPInc As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdAPInc As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdFull As System.Windows.Forms.Button
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents lstCons As System.Windows.Forms.ListBox
    Friend WithEvents frmGrpS As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lstSg As System.Windows.Forms.ListBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdSclose As System.Windows.Forms.Button
    Friend WithEvents lblSearchText As System.Windows.Forms.Label
    Friend WithEvents lstProd As System.Windows.Forms.ListBox
    Friend WithEvents lstProdLine As System.Windows.Forms.ListBox
    Friend WithEvents lstSubGroup As System.Windows.Forms.ListBox
    Friend WithEvents tdbAPartInfo As SYBEMEXFlexGrid
    Friend WithEvents lblIndicator As System.Windows.Forms.Label
    Friend WithEvents lblNote2 As System.Windows.Forms.Label
    Friend WithEvents lblNote1 As System.Windows.Forms.Label
    Friend WithEvents lblIndicator1 As System.Windows.Forms.Label
    Friend WithEvents lblNote21 As System.Windows.Forms.Label
    Friend WithEvents lblNote11 As System.Windows.Forms.Label
    Friend WithEvents lblContents1 As System.Windows.Forms.Label
    Friend WithEvents lblBrand1 As System.Windows.Forms.Label
    Friend WithEvents lblContents As System.Windows.Forms.Label
    Friend WithEvents lblBrand As System.Windows.Forms.Label
    Friend WithEvents lblProducts1 As System.Windows.Forms.Label
    Friend WithEvents lblAditionalInfo As System.Windows.Forms.Label
    Friend WithEvents lblPrt As System.Windows.Forms.Label
    Friend WithEvents lblECPCust As System.Windows.Forms.Label
    Friend WithEvents lblSupp1 As System.Windows.Forms.Label
    Friend WithEvents lblSupp As System.Windows.Forms.Label
    Friend WithEvents lblProducts As System.Windows.Forms.Label
    Friend WithEvents lblECPnumber As System.Windows.Forms.Label
    Friend WithEvents lblECPnumber1 As System.Windows.Forms.Label
    Friend WithEvents lblProductLine As System.Windows.Forms.Label
    Friend WithEvents lblSubGroup As System.Windows.Forms.Label
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSearch As System.Windows.Forms.ToolStripSeparator
#End Region
End Class
End Namespace
