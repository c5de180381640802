Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKitsScreen
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKitsScreen))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator
        Me.cmdInclude = New System.Windows.Forms.ToolStripButton
        Me.tsscmdInclude = New System.Windows.Forms.ToolStripSeparator
        Me.lstText5 = New System.Windows.Forms.TextBox
        Me.lstText4 = New System.Windows.Forms.TextBox
        Me.lstText3 = New System.Windows.Forms.TextBox
        Me.lstText2 = New System.Windows.Forms.TextBox
        Me.lstText1 = New System.Windows.Forms.TextBox
        Me.cmbDescription8 = New System.Windows.Forms.ComboBox
        Me.cmbDescription7 = New System.Windows.Forms.ComboBox
        Me.cmbDescription6 = New System.Windows.Forms.ComboBox
        Me.cmbDescription5 = New System.Windows.Forms.ComboBox
        Me.cmbDescription4 = New System.Windows.Forms.ComboBox
        Me.cmbDescription3 = New System.Windows.Forms.ComboBox
        Me.cmbDescription2 = New System.Windows.Forms.ComboBox
        Me.cmbDescription1 = New System.Windows.Forms.ComboBox
        Me.cmbDescription0 = New System.Windows.Forms.ComboBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.cmbFilter0 = New System.Windows.Forms.ComboBox
        Me.cmbFilter1 = New System.Windows.Forms.ComboBox
        Me.cmbFilter2 = New System.Windows.Forms.ComboBox
        Me.cmbFilter3 = New System.Windows.Forms.ComboBox
        Me.cmbFilter4 = New System.Windows.Forms.ComboBox
        Me.cmbFilter5 = New System.Windows.Forms.ComboBox
        Me.cmbFilter6 = New System.Windows.Forms.ComboBox
        Me.cmbFilter7 = New System.Windows.Forms.ComboBox
        Me.cmbFilter8 = New System.Windows.Forms.ComboBox
        Me.cmbFilter9 = New System.Windows.Forms.ComboBox
        Me.cmbFilter10 = New System.Windows.Forms.ComboBox
        Me.cmbFilter11 = New System.Windows.Forms.ComboBox
        Me.cmbFilter12 = New System.Windows.Forms.ComboBox
        Me.cmbFilter13 = New System.Windows.Forms.ComboBox
        Me.cmbFilter14 = New System.Windows.Forms.ComboBox
        Me.cmbFilter15 = New System.Windows.Forms.ComboBox
        Me.cmbFilter16 = New System.Windows.Forms.ComboBox
        Me.cmbFilter17 = New System.Windows.Forms.ComboBox
        Me.cmdTestFillComponents = New System.Windows.Forms.Button
        Me.tdbParts = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.grdComponents = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GrdPrtInfo = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblWeb4 = New System.Windows.Forms.Label
        Me.lblWeb3 = New System.Windows.Forms.Label
        Me.lblWeb2 = New System.Windows.Forms.Label
        Me.lbl11 = New System.Windows.Forms.Label
        Me.lblWeb1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Web1 = New System.Windows.Forms.WebBrowser
        Me.Web2 = New System.Windows.Forms.WebBrowser
        Me.Web3 = New System.Windows.Forms.WebBrowser
        Me.Web4 = New System.Windows.Forms.WebBrowser
        Me.ToolTipGrid = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.tdbParts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdComponents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdInclude, Me.tsscmdInclude})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 647)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(910, 57)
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
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(54, 56)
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
        Me.cmdInclude.AutoSize = False
        Me.cmdInclude.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInclude.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(54, 56)
        Me.cmdInclude.Text = "Inc/11"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdInclude
        '
        Me.tsscmdInclude.Name = "tsscmdInclude"
        Me.tsscmdInclude.Size = New System.Drawing.Size(6, 57)
        '
        'lstText5
        '
        Me.lstText5.BackColor = System.Drawing.SystemColors.Window
        Me.lstText5.Location = New System.Drawing.Point(722, 424)
        Me.lstText5.Multiline = True
        Me.lstText5.Name = "lstText5"
        Me.lstText5.ReadOnly = True
        Me.lstText5.Size = New System.Drawing.Size(179, 199)
        Me.lstText5.TabIndex = 48
        Me.lstText5.Text = "Text1"
        '
        'lstText4
        '
        Me.lstText4.BackColor = System.Drawing.SystemColors.Window
        Me.lstText4.Location = New System.Drawing.Point(543, 424)
        Me.lstText4.Multiline = True
        Me.lstText4.Name = "lstText4"
        Me.lstText4.ReadOnly = True
        Me.lstText4.Size = New System.Drawing.Size(179, 199)
        Me.lstText4.TabIndex = 47
        Me.lstText4.Text = "Text1"
        '
        'lstText3
        '
        Me.lstText3.BackColor = System.Drawing.SystemColors.Window
        Me.lstText3.Location = New System.Drawing.Point(364, 424)
        Me.lstText3.Multiline = True
        Me.lstText3.Name = "lstText3"
        Me.lstText3.ReadOnly = True
        Me.lstText3.Size = New System.Drawing.Size(179, 199)
        Me.lstText3.TabIndex = 46
        Me.lstText3.Text = "Text1"
        '
        'lstText2
        '
        Me.lstText2.BackColor = System.Drawing.SystemColors.Window
        Me.lstText2.Location = New System.Drawing.Point(185, 424)
        Me.lstText2.Multiline = True
        Me.lstText2.Name = "lstText2"
        Me.lstText2.ReadOnly = True
        Me.lstText2.Size = New System.Drawing.Size(179, 199)
        Me.lstText2.TabIndex = 45
        Me.lstText2.Text = "Text1"
        '
        'lstText1
        '
        Me.lstText1.BackColor = System.Drawing.SystemColors.Window
        Me.lstText1.Location = New System.Drawing.Point(5, 424)
        Me.lstText1.Multiline = True
        Me.lstText1.Name = "lstText1"
        Me.lstText1.ReadOnly = True
        Me.lstText1.Size = New System.Drawing.Size(179, 199)
        Me.lstText1.TabIndex = 44
        Me.lstText1.Text = "Text1"
        '
        'cmbDescription8
        '
        Me.cmbDescription8.DropDownHeight = 104
        Me.cmbDescription8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription8.IntegralHeight = False
        Me.cmbDescription8.Location = New System.Drawing.Point(836, 152)
        Me.cmbDescription8.Name = "cmbDescription8"
        Me.cmbDescription8.Size = New System.Drawing.Size(47, 21)
        Me.cmbDescription8.TabIndex = 43
        '
        'cmbDescription7
        '
        Me.cmbDescription7.DropDownHeight = 104
        Me.cmbDescription7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription7.IntegralHeight = False
        Me.cmbDescription7.Location = New System.Drawing.Point(787, 152)
        Me.cmbDescription7.Name = "cmbDescription7"
        Me.cmbDescription7.Size = New System.Drawing.Size(50, 21)
        Me.cmbDescription7.TabIndex = 42
        '
        'cmbDescription6
        '
        Me.cmbDescription6.DropDownHeight = 104
        Me.cmbDescription6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription6.IntegralHeight = False
        Me.cmbDescription6.Location = New System.Drawing.Point(700, 152)
        Me.cmbDescription6.Name = "cmbDescription6"
        Me.cmbDescription6.Size = New System.Drawing.Size(88, 21)
        Me.cmbDescription6.TabIndex = 41
        '
        'cmbDescription5
        '
        Me.cmbDescription5.DropDownHeight = 104
        Me.cmbDescription5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription5.IntegralHeight = False
        Me.cmbDescription5.Location = New System.Drawing.Point(614, 152)
        Me.cmbDescription5.Name = "cmbDescription5"
        Me.cmbDescription5.Size = New System.Drawing.Size(87, 21)
        Me.cmbDescription5.TabIndex = 40
        '
        'cmbDescription4
        '
        Me.cmbDescription4.DropDownHeight = 104
        Me.cmbDescription4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription4.IntegralHeight = False
        Me.cmbDescription4.Location = New System.Drawing.Point(528, 152)
        Me.cmbDescription4.Name = "cmbDescription4"
        Me.cmbDescription4.Size = New System.Drawing.Size(87, 21)
        Me.cmbDescription4.TabIndex = 39
        '
        'cmbDescription3
        '
        Me.cmbDescription3.DropDownHeight = 104
        Me.cmbDescription3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription3.IntegralHeight = False
        Me.cmbDescription3.Location = New System.Drawing.Point(442, 152)
        Me.cmbDescription3.Name = "cmbDescription3"
        Me.cmbDescription3.Size = New System.Drawing.Size(87, 21)
        Me.cmbDescription3.TabIndex = 38
        '
        'cmbDescription2
        '
        Me.cmbDescription2.DropDownHeight = 104
        Me.cmbDescription2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription2.IntegralHeight = False
        Me.cmbDescription2.Location = New System.Drawing.Point(355, 152)
        Me.cmbDescription2.Name = "cmbDescription2"
        Me.cmbDescription2.Size = New System.Drawing.Size(88, 21)
        Me.cmbDescription2.TabIndex = 37
        '
        'cmbDescription1
        '
        Me.cmbDescription1.DropDownHeight = 104
        Me.cmbDescription1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription1.IntegralHeight = False
        Me.cmbDescription1.Location = New System.Drawing.Point(265, 152)
        Me.cmbDescription1.Name = "cmbDescription1"
        Me.cmbDescription1.Size = New System.Drawing.Size(91, 21)
        Me.cmbDescription1.TabIndex = 36
        '
        'cmbDescription0
        '
        Me.cmbDescription0.DropDownHeight = 104
        Me.cmbDescription0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDescription0.IntegralHeight = False
        Me.cmbDescription0.Location = New System.Drawing.Point(6, 152)
        Me.cmbDescription0.Name = "cmbDescription0"
        Me.cmbDescription0.Size = New System.Drawing.Size(260, 21)
        Me.cmbDescription0.TabIndex = 35
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(265, 651)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(24, 17)
        Me.List1.TabIndex = 24
        Me.List1.Visible = False
        '
        'cmbFilter0
        '
        Me.cmbFilter0.DropDownHeight = 104
        Me.cmbFilter0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter0.IntegralHeight = False
        Me.cmbFilter0.Location = New System.Drawing.Point(7, 24)
        Me.cmbFilter0.Name = "cmbFilter0"
        Me.cmbFilter0.Size = New System.Drawing.Size(166, 21)
        Me.cmbFilter0.TabIndex = 23
        '
        'cmbFilter1
        '
        Me.cmbFilter1.DropDownHeight = 104
        Me.cmbFilter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter1.IntegralHeight = False
        Me.cmbFilter1.Location = New System.Drawing.Point(172, 24)
        Me.cmbFilter1.Name = "cmbFilter1"
        Me.cmbFilter1.Size = New System.Drawing.Size(81, 21)
        Me.cmbFilter1.TabIndex = 22
        '
        'cmbFilter2
        '
        Me.cmbFilter2.DropDownHeight = 104
        Me.cmbFilter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter2.IntegralHeight = False
        Me.cmbFilter2.Location = New System.Drawing.Point(252, 24)
        Me.cmbFilter2.Name = "cmbFilter2"
        Me.cmbFilter2.Size = New System.Drawing.Size(114, 21)
        Me.cmbFilter2.TabIndex = 21
        '
        'cmbFilter3
        '
        Me.cmbFilter3.DropDownHeight = 104
        Me.cmbFilter3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter3.IntegralHeight = False
        Me.cmbFilter3.Location = New System.Drawing.Point(365, 24)
        Me.cmbFilter3.Name = "cmbFilter3"
        Me.cmbFilter3.Size = New System.Drawing.Size(97, 21)
        Me.cmbFilter3.TabIndex = 20
        '
        'cmbFilter4
        '
        Me.cmbFilter4.DropDownHeight = 104
        Me.cmbFilter4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter4.IntegralHeight = False
        Me.cmbFilter4.Location = New System.Drawing.Point(461, 24)
        Me.cmbFilter4.Name = "cmbFilter4"
        Me.cmbFilter4.Size = New System.Drawing.Size(104, 21)
        Me.cmbFilter4.TabIndex = 19
        '
        'cmbFilter5
        '
        Me.cmbFilter5.DropDownHeight = 104
        Me.cmbFilter5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter5.IntegralHeight = False
        Me.cmbFilter5.Location = New System.Drawing.Point(564, 24)
        Me.cmbFilter5.Name = "cmbFilter5"
        Me.cmbFilter5.Size = New System.Drawing.Size(28, 21)
        Me.cmbFilter5.TabIndex = 18
        '
        'cmbFilter6
        '
        Me.cmbFilter6.DropDownHeight = 104
        Me.cmbFilter6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter6.IntegralHeight = False
        Me.cmbFilter6.Location = New System.Drawing.Point(591, 24)
        Me.cmbFilter6.Name = "cmbFilter6"
        Me.cmbFilter6.Size = New System.Drawing.Size(42, 21)
        Me.cmbFilter6.TabIndex = 17
        '
        'cmbFilter7
        '
        Me.cmbFilter7.DropDownHeight = 104
        Me.cmbFilter7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter7.IntegralHeight = False
        Me.cmbFilter7.Location = New System.Drawing.Point(632, 24)
        Me.cmbFilter7.Name = "cmbFilter7"
        Me.cmbFilter7.Size = New System.Drawing.Size(65, 21)
        Me.cmbFilter7.TabIndex = 16
        '
        'cmbFilter8
        '
        Me.cmbFilter8.DropDownHeight = 104
        Me.cmbFilter8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter8.IntegralHeight = False
        Me.cmbFilter8.Location = New System.Drawing.Point(696, 24)
        Me.cmbFilter8.Name = "cmbFilter8"
        Me.cmbFilter8.Size = New System.Drawing.Size(40, 21)
        Me.cmbFilter8.TabIndex = 15
        '
        'cmbFilter9
        '
        Me.cmbFilter9.DropDownHeight = 104
        Me.cmbFilter9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter9.IntegralHeight = False
        Me.cmbFilter9.Location = New System.Drawing.Point(735, 24)
        Me.cmbFilter9.Name = "cmbFilter9"
        Me.cmbFilter9.Size = New System.Drawing.Size(22, 21)
        Me.cmbFilter9.TabIndex = 14
        '
        'cmbFilter10
        '
        Me.cmbFilter10.DropDownHeight = 104
        Me.cmbFilter10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter10.IntegralHeight = False
        Me.cmbFilter10.Location = New System.Drawing.Point(756, 24)
        Me.cmbFilter10.Name = "cmbFilter10"
        Me.cmbFilter10.Size = New System.Drawing.Size(53, 21)
        Me.cmbFilter10.TabIndex = 13
        '
        'cmbFilter11
        '
        Me.cmbFilter11.DropDownHeight = 104
        Me.cmbFilter11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter11.IntegralHeight = False
        Me.cmbFilter11.Location = New System.Drawing.Point(808, 24)
        Me.cmbFilter11.Name = "cmbFilter11"
        Me.cmbFilter11.Size = New System.Drawing.Size(39, 21)
        Me.cmbFilter11.TabIndex = 12
        '
        'cmbFilter12
        '
        Me.cmbFilter12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter12.Location = New System.Drawing.Point(650, 112)
        Me.cmbFilter12.Name = "cmbFilter12"
        Me.cmbFilter12.Size = New System.Drawing.Size(55, 21)
        Me.cmbFilter12.TabIndex = 11
        Me.cmbFilter12.Visible = False
        '
        'cmbFilter13
        '
        Me.cmbFilter13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter13.Location = New System.Drawing.Point(707, 112)
        Me.cmbFilter13.Name = "cmbFilter13"
        Me.cmbFilter13.Size = New System.Drawing.Size(61, 21)
        Me.cmbFilter13.TabIndex = 10
        Me.cmbFilter13.Visible = False
        '
        'cmbFilter14
        '
        Me.cmbFilter14.DropDownHeight = 104
        Me.cmbFilter14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter14.IntegralHeight = False
        Me.cmbFilter14.Location = New System.Drawing.Point(846, 24)
        Me.cmbFilter14.Name = "cmbFilter14"
        Me.cmbFilter14.Size = New System.Drawing.Size(37, 21)
        Me.cmbFilter14.TabIndex = 9
        '
        'cmbFilter15
        '
        Me.cmbFilter15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter15.Location = New System.Drawing.Point(589, 112)
        Me.cmbFilter15.Name = "cmbFilter15"
        Me.cmbFilter15.Size = New System.Drawing.Size(58, 21)
        Me.cmbFilter15.TabIndex = 8
        Me.cmbFilter15.Visible = False
        '
        'cmbFilter16
        '
        Me.cmbFilter16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter16.Location = New System.Drawing.Point(770, 112)
        Me.cmbFilter16.Name = "cmbFilter16"
        Me.cmbFilter16.Size = New System.Drawing.Size(61, 21)
        Me.cmbFilter16.TabIndex = 7
        Me.cmbFilter16.Visible = False
        '
        'cmbFilter17
        '
        Me.cmbFilter17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter17.Location = New System.Drawing.Point(837, 112)
        Me.cmbFilter17.Name = "cmbFilter17"
        Me.cmbFilter17.Size = New System.Drawing.Size(63, 21)
        Me.cmbFilter17.TabIndex = 6
        Me.cmbFilter17.Visible = False
        '
        'cmdTestFillComponents
        '
        Me.cmdTestFillComponents.Location = New System.Drawing.Point(207, 671)
        Me.cmdTestFillComponents.Name = "cmdTestFillComponents"
        Me.cmdTestFillComponents.Size = New System.Drawing.Size(94, 33)
        Me.cmdTestFillComponents.TabIndex = 5
        Me.cmdTestFillComponents.Text = "Test Fill Grid"
        Me.cmdTestFillComponents.Visible = False
        '
        'tdbParts
        '
        Me.tdbParts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tdbParts.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbParts.ColumnInfo = resources.GetString("tdbParts.ColumnInfo")
        Me.tdbParts.ExtendLastCol = True
        Me.tdbParts.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.tdbParts.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.tdbParts.Location = New System.Drawing.Point(5, 5)
        Me.tdbParts.Name = "tdbParts"
        Me.tdbParts.Rows.Count = 3
        Me.tdbParts.Rows.DefaultSize = 21
        Me.tdbParts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tdbParts.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.tdbParts.Size = New System.Drawing.Size(897, 122)
        Me.tdbParts.StyleInfo = resources.GetString("tdbParts.StyleInfo")
        Me.tdbParts.TabIndex = 1
        '
        'grdComponents
        '
        Me.grdComponents.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.grdComponents.AllowEditing = False
        Me.grdComponents.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.grdComponents.ColumnInfo = resources.GetString("grdComponents.ColumnInfo")
        Me.grdComponents.ExtendLastCol = True
        Me.grdComponents.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.grdComponents.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.grdComponents.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.grdComponents.Location = New System.Drawing.Point(5, 133)
        Me.grdComponents.Name = "grdComponents"
        Me.grdComponents.Rows.Count = 3
        Me.grdComponents.Rows.DefaultSize = 21
        Me.grdComponents.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdComponents.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.grdComponents.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.grdComponents.Size = New System.Drawing.Size(897, 270)
        Me.grdComponents.StyleInfo = resources.GetString("grdComponents.StyleInfo")
        Me.grdComponents.TabIndex = 2
        '
        'GrdPrtInfo
        '
        Me.GrdPrtInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdPrtInfo.AllowEditing = False
        Me.GrdPrtInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdPrtInfo.BackColor = System.Drawing.Color.Yellow
        Me.GrdPrtInfo.ColumnInfo = resources.GetString("GrdPrtInfo.ColumnInfo")
        Me.GrdPrtInfo.ExtendLastCol = True
        Me.GrdPrtInfo.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.GrdPrtInfo.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.GrdPrtInfo.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.GrdPrtInfo.Location = New System.Drawing.Point(386, 629)
        Me.GrdPrtInfo.Name = "GrdPrtInfo"
        Me.GrdPrtInfo.Rows.Count = 1
        Me.GrdPrtInfo.Rows.DefaultSize = 21
        Me.GrdPrtInfo.Rows.Fixed = 0
        Me.GrdPrtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GrdPrtInfo.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.GrdPrtInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.GrdPrtInfo.Size = New System.Drawing.Size(515, 73)
        Me.GrdPrtInfo.StyleInfo = resources.GetString("GrdPrtInfo.StyleInfo")
        Me.GrdPrtInfo.TabIndex = 4
        Me.GrdPrtInfo.TabStop = False
        '
        'lblWeb4
        '
        Me.lblWeb4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeb4.Location = New System.Drawing.Point(681, 407)
        Me.lblWeb4.Name = "lblWeb4"
        Me.lblWeb4.Size = New System.Drawing.Size(223, 13)
        Me.lblWeb4.TabIndex = 33
        Me.lblWeb4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWeb3
        '
        Me.lblWeb3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeb3.Location = New System.Drawing.Point(457, 406)
        Me.lblWeb3.Name = "lblWeb3"
        Me.lblWeb3.Size = New System.Drawing.Size(223, 13)
        Me.lblWeb3.TabIndex = 32
        Me.lblWeb3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWeb2
        '
        Me.lblWeb2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeb2.Location = New System.Drawing.Point(231, 407)
        Me.lblWeb2.Name = "lblWeb2"
        Me.lblWeb2.Size = New System.Drawing.Size(223, 13)
        Me.lblWeb2.TabIndex = 31
        Me.lblWeb2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl11
        '
        Me.lbl11.Location = New System.Drawing.Point(0, 0)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(223, 13)
        Me.lbl11.TabIndex = 30
        Me.lbl11.Text = "Label2"
        '
        'lblWeb1
        '
        Me.lblWeb1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeb1.Location = New System.Drawing.Point(6, 406)
        Me.lblWeb1.Name = "lblWeb1"
        Me.lblWeb1.Size = New System.Drawing.Size(223, 13)
        Me.lblWeb1.TabIndex = 29
        Me.lblWeb1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(207, 652)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 17)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Web1
        '
        Me.Web1.Location = New System.Drawing.Point(4, 423)
        Me.Web1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web1.Name = "Web1"
        Me.Web1.Size = New System.Drawing.Size(226, 206)
        Me.Web1.TabIndex = 3
        Me.Web1.TabStop = False
        '
        'Web2
        '
        Me.Web2.Location = New System.Drawing.Point(229, 423)
        Me.Web2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web2.Name = "Web2"
        Me.Web2.Size = New System.Drawing.Size(226, 206)
        Me.Web2.TabIndex = 26
        Me.Web2.TabStop = False
        '
        'Web3
        '
        Me.Web3.Location = New System.Drawing.Point(455, 423)
        Me.Web3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web3.Name = "Web3"
        Me.Web3.Size = New System.Drawing.Size(226, 206)
        Me.Web3.TabIndex = 27
        Me.Web3.TabStop = False
        '
        'Web4
        '
        Me.Web4.Location = New System.Drawing.Point(680, 423)
        Me.Web4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web4.Name = "Web4"
        Me.Web4.Size = New System.Drawing.Size(226, 206)
        Me.Web4.TabIndex = 28
        Me.Web4.TabStop = False
        '
        'ToolTipGrid
        '
        Me.ToolTipGrid.AutomaticDelay = 10
        Me.ToolTipGrid.AutoPopDelay = 5000
        Me.ToolTipGrid.InitialDelay = 10
        Me.ToolTipGrid.ReshowDelay = 2
        '
        'frmKitsScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(904, 704)
        Me.Controls.Add(Me.lstText5)
        Me.Controls.Add(Me.lstText4)
        Me.Controls.Add(Me.lstText3)
        Me.Controls.Add(Me.lstText2)
        Me.Controls.Add(Me.lstText1)
        Me.Controls.Add(Me.cmbDescription8)
        Me.Controls.Add(Me.cmbDescription7)
        Me.Controls.Add(Me.cmbDescription6)
        Me.Controls.Add(Me.cmbDescription5)
        Me.Controls.Add(Me.cmbDescription4)
        Me.Controls.Add(Me.cmbDescription3)
        Me.Controls.Add(Me.cmbDescription2)
        Me.Controls.Add(Me.cmbDescription1)
        Me.Controls.Add(Me.cmbDescription0)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.cmbFilter0)
        Me.Controls.Add(Me.cmbFilter1)
        Me.Controls.Add(Me.cmbFilter2)
        Me.Controls.Add(Me.cmbFilter3)
        Me.Controls.Add(Me.cmbFilter4)
        Me.Controls.Add(Me.cmbFilter5)
        Me.Controls.Add(Me.cmbFilter6)
        Me.Controls.Add(Me.cmbFilter7)
        Me.Controls.Add(Me.cmbFilter8)
        Me.Controls.Add(Me.cmbFilter9)
        Me.Controls.Add(Me.cmbFilter10)
        Me.Controls.Add(Me.cmbFilter11)
        Me.Controls.Add(Me.cmbFilter12)
        Me.Controls.Add(Me.cmbFilter13)
        Me.Controls.Add(Me.cmbFilter14)
        Me.Controls.Add(Me.cmbFilter15)
        Me.Controls.Add(Me.cmbFilter16)
        Me.Controls.Add(Me.cmbFilter17)
        Me.Controls.Add(Me.cmdTestFillComponents)
        Me.Controls.Add(Me.tdbParts)
        Me.Controls.Add(Me.grdComponents)
        Me.Controls.Add(Me.GrdPrtInfo)
        Me.Controls.Add(Me.lblWeb4)
        Me.Controls.Add(Me.lblWeb3)
        Me.Controls.Add(Me.lblWeb2)
        Me.Controls.Add(Me.lbl11)
        Me.Controls.Add(Me.lblWeb1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Web1)
        Me.Controls.Add(Me.Web2)
        Me.Controls.Add(Me.Web3)
        Me.Controls.Add(Me.Web4)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKitsScreen"
        Me.Text = "Brake Kits"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.tdbParts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdComponents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrdPrtInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdInclude As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdInclude As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lstText5 As System.Windows.Forms.TextBox
    Friend WithEvents lstText4 As System.Windows.Forms.TextBox
    Friend WithEvents lstText3 As System.Windows.Forms.TextBox
    Friend WithEvents lstText2 As System.Windows.Forms.TextBox
    Friend WithEvents lstText1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbDescription8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDescription7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDescription6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDescription5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDescription4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDescription3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDescription2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDescription1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDescription0 As System.Windows.Forms.ComboBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents cmbFilter0 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter11 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter12 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter13 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter14 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter15 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter16 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter17 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdTestFillComponents As System.Windows.Forms.Button
    Friend WithEvents tdbParts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents grdComponents As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GrdPrtInfo As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblWeb4 As System.Windows.Forms.Label
    Friend WithEvents lblWeb3 As System.Windows.Forms.Label
    Friend WithEvents lblWeb2 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lblWeb1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Web1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Web2 As System.Windows.Forms.WebBrowser
    Friend WithEvents Web3 As System.Windows.Forms.WebBrowser
    Friend WithEvents Web4 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolTipGrid As System.Windows.Forms.ToolTip
End Class
End Namespace
