Namespace Dalnoren
Partial Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.ToolStripMain = New System.Windows.Forms.ToolStrip
        Me.tssSep0 = New System.Windows.Forms.ToolStripSeparator
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator
        Me.CmdDisplay = New System.Windows.Forms.ToolStripButton
        Me.tssCmdDisplay = New System.Windows.Forms.ToolStripSeparator
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton
        Me.tsscmdUpdate = New System.Windows.Forms.ToolStripSeparator
        Me.cmdExport = New System.Windows.Forms.ToolStripButton
        Me.tsscmdExport = New System.Windows.Forms.ToolStripSeparator
        Me.cmdUserGroups = New System.Windows.Forms.ToolStripButton
        Me.tsscmdUserGroups = New System.Windows.Forms.ToolStripSeparator
        Me.tsscmdUse = New System.Windows.Forms.ToolStripSeparator
        Me.cmdLostSale = New System.Windows.Forms.ToolStripButton
        Me.tsscmdLostSale = New System.Windows.Forms.ToolStripSeparator
        Me.frmGroup = New System.Windows.Forms.Panel
        Me.ToolStripGroup = New System.Windows.Forms.ToolStrip
        Me.tssSepG0 = New System.Windows.Forms.ToolStripSeparator
        Me.tsscmdQuitG = New System.Windows.Forms.ToolStripSeparator
        Me.tsscmdUpdateG = New System.Windows.Forms.ToolStripSeparator
        Me.cmdDef = New System.Windows.Forms.ToolStripButton
        Me.tsscmdDef = New System.Windows.Forms.ToolStripSeparator
        Me.cmdAdv = New System.Windows.Forms.Button
        Me.cmdADAdd = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdRemAdvSG = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.cmdPriorityDown = New System.Windows.Forms.Button
        Me.cmdPriorityUp = New System.Windows.Forms.Button
        Me.lstCurSubGrp = New System.Windows.Forms.ListBox
        Me.cmdAddSG = New System.Windows.Forms.Button
        Me.txtNewSubGrp = New System.Windows.Forms.TextBox
        Me.lstAdvSub = New System.Windows.Forms.ListBox
        Me.cmdRemG = New System.Windows.Forms.Button
        Me.txtGroupNew = New System.Windows.Forms.TextBox
        Me.cmdAddG = New System.Windows.Forms.Button
        Me.lstNewSGrp = New System.Windows.Forms.ListBox
        Me.lstNewPgrp = New System.Windows.Forms.ListBox
        Me.lstSubGrp = New System.Windows.Forms.ListBox
        Me.lstProdGrp = New System.Windows.Forms.CheckedListBox
        Me.lblNewSubGroup = New System.Windows.Forms.Label
        Me.lblProdItem = New System.Windows.Forms.Label
        Me.lblPriority = New System.Windows.Forms.Label
        Me.lblAllSubGrp = New System.Windows.Forms.Label
        Me.lblNewGroup1 = New System.Windows.Forms.Label
        Me.lblNewGroup = New System.Windows.Forms.Label
        Me.lblSubGrp = New System.Windows.Forms.Label
        Me.lblProdGroup = New System.Windows.Forms.Label
        Me.txtSupp = New System.Windows.Forms.TextBox
        Me.lstSupp = New System.Windows.Forms.ListBox
        Me.cmbSupp = New System.Windows.Forms.ComboBox
        Me.optSupp = New System.Windows.Forms.RadioButton
        Me.optProd = New System.Windows.Forms.RadioButton
        Me.cmbPrgGrp = New System.Windows.Forms.ComboBox
        Me.cmbSortBy = New System.Windows.Forms.ComboBox
        Me.cmbSubGroup = New System.Windows.Forms.ComboBox
        Me.lblPref0 = New System.Windows.Forms.Label
        Me.lblPref3 = New System.Windows.Forms.Label
        Me.lblInfoSelection = New System.Windows.Forms.Label
        Me.lblSecUsed = New System.Windows.Forms.Label
        Me.lblProductGroup = New System.Windows.Forms.Label
        Me.lblRecFnd = New System.Windows.Forms.Label
        Me.lblSortby = New System.Windows.Forms.Label
        Me.lblPref2 = New System.Windows.Forms.Label
        Me.lblPref1 = New System.Windows.Forms.Label
        Me.lblSubGroup = New System.Windows.Forms.Label
        Me.ToolTipGrid = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdQuitG = New System.Windows.Forms.ToolStripButton
        Me.cmdUpdateG = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton
        Me.cmdUse = New System.Windows.Forms.ToolStripButton
        Me.grdPref = New Dalnoren.SYBEMEXFlexGrid
        Me.ToolStripMain.SuspendLayout()
        Me.frmGroup.SuspendLayout()
        Me.ToolStripGroup.SuspendLayout()
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripMain
        '
        Me.ToolStripMain.AutoSize = False
        Me.ToolStripMain.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMain.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripMain.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssSep0, Me.cmdQuit, Me.tsscmdQuit, Me.CmdDisplay, Me.tssCmdDisplay, Me.cmdUpdate, Me.tsscmdUpdate, Me.cmdExport, Me.tsscmdExport, Me.cmdUserGroups, Me.tsscmdUserGroups, Me.cmdUse, Me.tsscmdUse, Me.cmdLostSale, Me.tsscmdLostSale})
        Me.ToolStripMain.Location = New System.Drawing.Point(-1, 477)
        Me.ToolStripMain.Name = "ToolStripMain"
        Me.ToolStripMain.ShowItemToolTips = False
        Me.ToolStripMain.Size = New System.Drawing.Size(788, 57)
        Me.ToolStripMain.TabIndex = 249
        Me.ToolStripMain.Text = "ToolStrip1"
        '
        'tssSep0
        '
        Me.tssSep0.Name = "tssSep0"
        Me.tssSep0.Size = New System.Drawing.Size(6, 57)
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 57)
        '
        'CmdDisplay
        '
        Me.CmdDisplay.AutoSize = False
        Me.CmdDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdDisplay.Name = "CmdDisplay"
        Me.CmdDisplay.Size = New System.Drawing.Size(52, 56)
        Me.CmdDisplay.Text = "Display/2"
        Me.CmdDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssCmdDisplay
        '
        Me.tssCmdDisplay.Name = "tssCmdDisplay"
        Me.tssCmdDisplay.Size = New System.Drawing.Size(6, 57)
        '
        'cmdUpdate
        '
        Me.cmdUpdate.AutoSize = False
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(52, 56)
        Me.cmdUpdate.Text = "Update/3"
        Me.cmdUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdUpdate
        '
        Me.tsscmdUpdate.Name = "tsscmdUpdate"
        Me.tsscmdUpdate.Size = New System.Drawing.Size(6, 57)
        '
        'cmdExport
        '
        Me.cmdExport.AutoSize = False
        Me.cmdExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(47, 56)
        Me.cmdExport.Text = "Export/4"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExport.Visible = False
        '
        'tsscmdExport
        '
        Me.tsscmdExport.Name = "tsscmdExport"
        Me.tsscmdExport.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdExport.Visible = False
        '
        'cmdUserGroups
        '
        Me.cmdUserGroups.AutoSize = False
        Me.cmdUserGroups.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUserGroups.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUserGroups.Name = "cmdUserGroups"
        Me.cmdUserGroups.Size = New System.Drawing.Size(53, 56)
        Me.cmdUserGroups.Text = "Groups/4"
        Me.cmdUserGroups.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUserGroups.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdUserGroups.Visible = False
        '
        'tsscmdUserGroups
        '
        Me.tsscmdUserGroups.Name = "tsscmdUserGroups"
        Me.tsscmdUserGroups.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdUserGroups.Visible = False
        '
        'tsscmdUse
        '
        Me.tsscmdUse.Name = "tsscmdUse"
        Me.tsscmdUse.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdUse.Visible = False
        '
        'cmdLostSale
        '
        Me.cmdLostSale.AutoSize = False
        Me.cmdLostSale.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdLostSale.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLostSale.Name = "cmdLostSale"
        Me.cmdLostSale.Size = New System.Drawing.Size(60, 56)
        Me.cmdLostSale.Text = "Lost Sale/3"
        Me.cmdLostSale.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdLostSale.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdLostSale.Visible = False
        '
        'tsscmdLostSale
        '
        Me.tsscmdLostSale.Name = "tsscmdLostSale"
        Me.tsscmdLostSale.Size = New System.Drawing.Size(6, 57)
        Me.tsscmdLostSale.Visible = False
        '
        'frmGroup
        '
        Me.frmGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.frmGroup.Controls.Add(Me.ToolStripGroup)
        Me.frmGroup.Controls.Add(Me.cmdAdv)
        Me.frmGroup.Controls.Add(Me.cmdADAdd)
        Me.frmGroup.Controls.Add(Me.cmdAdd)
        Me.frmGroup.Controls.Add(Me.cmdRemAdvSG)
        Me.frmGroup.Controls.Add(Me.cmdRemove)
        Me.frmGroup.Controls.Add(Me.cmdPriorityDown)
        Me.frmGroup.Controls.Add(Me.cmdPriorityUp)
        Me.frmGroup.Controls.Add(Me.lstCurSubGrp)
        Me.frmGroup.Controls.Add(Me.cmdAddSG)
        Me.frmGroup.Controls.Add(Me.txtNewSubGrp)
        Me.frmGroup.Controls.Add(Me.lstAdvSub)
        Me.frmGroup.Controls.Add(Me.cmdRemG)
        Me.frmGroup.Controls.Add(Me.txtGroupNew)
        Me.frmGroup.Controls.Add(Me.cmdAddG)
        Me.frmGroup.Controls.Add(Me.lstNewSGrp)
        Me.frmGroup.Controls.Add(Me.lstNewPgrp)
        Me.frmGroup.Controls.Add(Me.lstSubGrp)
        Me.frmGroup.Controls.Add(Me.lstProdGrp)
        Me.frmGroup.Controls.Add(Me.lblNewSubGroup)
        Me.frmGroup.Controls.Add(Me.lblProdItem)
        Me.frmGroup.Controls.Add(Me.lblPriority)
        Me.frmGroup.Controls.Add(Me.lblAllSubGrp)
        Me.frmGroup.Controls.Add(Me.lblNewGroup1)
        Me.frmGroup.Controls.Add(Me.lblNewGroup)
        Me.frmGroup.Controls.Add(Me.lblSubGrp)
        Me.frmGroup.Controls.Add(Me.lblProdGroup)
        Me.frmGroup.Location = New System.Drawing.Point(1, 1)
        Me.frmGroup.Name = "frmGroup"
        Me.frmGroup.Size = New System.Drawing.Size(780, 538)
        Me.frmGroup.TabIndex = 22
        Me.frmGroup.Visible = False
        '
        'ToolStripGroup
        '
        Me.ToolStripGroup.AutoSize = False
        Me.ToolStripGroup.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStripGroup.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStripGroup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssSepG0, Me.cmdQuitG, Me.tsscmdQuitG, Me.cmdUpdateG, Me.tsscmdUpdateG, Me.cmdDef, Me.tsscmdDef, Me.ToolStripButton1})
        Me.ToolStripGroup.Location = New System.Drawing.Point(0, 479)
        Me.ToolStripGroup.Name = "ToolStripGroup"
        Me.ToolStripGroup.ShowItemToolTips = False
        Me.ToolStripGroup.Size = New System.Drawing.Size(778, 57)
        Me.ToolStripGroup.TabIndex = 251
        Me.ToolStripGroup.Text = "ToolStripG"
        '
        'tssSepG0
        '
        Me.tssSepG0.Name = "tssSepG0"
        Me.tssSepG0.Size = New System.Drawing.Size(6, 57)
        '
        'tsscmdQuitG
        '
        Me.tsscmdQuitG.Name = "tsscmdQuitG"
        Me.tsscmdQuitG.Size = New System.Drawing.Size(6, 57)
        '
        'tsscmdUpdateG
        '
        Me.tsscmdUpdateG.Name = "tsscmdUpdateG"
        Me.tsscmdUpdateG.Size = New System.Drawing.Size(6, 57)
        '
        'cmdDef
        '
        Me.cmdDef.AutoSize = False
        Me.cmdDef.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDef.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDef.Name = "cmdDef"
        Me.cmdDef.Size = New System.Drawing.Size(88, 56)
        Me.cmdDef.Text = "Load Defaults/3"
        Me.cmdDef.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDef.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdDef
        '
        Me.tsscmdDef.Name = "tsscmdDef"
        Me.tsscmdDef.Size = New System.Drawing.Size(6, 57)
        '
        'cmdAdv
        '
        Me.cmdAdv.Location = New System.Drawing.Point(292, 527)
        Me.cmdAdv.Name = "cmdAdv"
        Me.cmdAdv.Size = New System.Drawing.Size(75, 53)
        Me.cmdAdv.TabIndex = 44
        Me.cmdAdv.TabStop = False
        Me.cmdAdv.Text = "Advanced/4"
        Me.cmdAdv.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAdv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdADAdd
        '
        Me.cmdADAdd.Location = New System.Drawing.Point(665, 396)
        Me.cmdADAdd.Name = "cmdADAdd"
        Me.cmdADAdd.Size = New System.Drawing.Size(54, 53)
        Me.cmdADAdd.TabIndex = 42
        Me.cmdADAdd.TabStop = False
        Me.cmdADAdd.Text = "Insert/9"
        Me.cmdADAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdADAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(521, 396)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(54, 53)
        Me.cmdAdd.TabIndex = 31
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.Text = "Insert/8"
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdRemAdvSG
        '
        Me.cmdRemAdvSG.Location = New System.Drawing.Point(353, 396)
        Me.cmdRemAdvSG.Name = "cmdRemAdvSG"
        Me.cmdRemAdvSG.Size = New System.Drawing.Size(65, 53)
        Me.cmdRemAdvSG.TabIndex = 50
        Me.cmdRemAdvSG.TabStop = False
        Me.cmdRemAdvSG.Text = "Remove/7"
        Me.cmdRemAdvSG.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRemAdvSG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdRemAdvSG.Visible = False
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(197, 396)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(65, 53)
        Me.cmdRemove.TabIndex = 32
        Me.cmdRemove.TabStop = False
        Me.cmdRemove.Text = "Remove/7"
        Me.cmdRemove.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPriorityDown
        '
        Me.cmdPriorityDown.Location = New System.Drawing.Point(97, 396)
        Me.cmdPriorityDown.Name = "cmdPriorityDown"
        Me.cmdPriorityDown.Size = New System.Drawing.Size(56, 53)
        Me.cmdPriorityDown.TabIndex = 38
        Me.cmdPriorityDown.TabStop = False
        Me.cmdPriorityDown.Text = "Down/6"
        Me.cmdPriorityDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPriorityDown.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPriorityUp
        '
        Me.cmdPriorityUp.Location = New System.Drawing.Point(40, 396)
        Me.cmdPriorityUp.Name = "cmdPriorityUp"
        Me.cmdPriorityUp.Size = New System.Drawing.Size(52, 53)
        Me.cmdPriorityUp.TabIndex = 37
        Me.cmdPriorityUp.TabStop = False
        Me.cmdPriorityUp.Text = "Up/5"
        Me.cmdPriorityUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPriorityUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lstCurSubGrp
        '
        Me.lstCurSubGrp.Location = New System.Drawing.Point(312, 100)
        Me.lstCurSubGrp.Name = "lstCurSubGrp"
        Me.lstCurSubGrp.Size = New System.Drawing.Size(152, 277)
        Me.lstCurSubGrp.Sorted = True
        Me.lstCurSubGrp.TabIndex = 49
        Me.lstCurSubGrp.Visible = False
        '
        'cmdAddSG
        '
        Me.cmdAddSG.Location = New System.Drawing.Point(181, 55)
        Me.cmdAddSG.Name = "cmdAddSG"
        Me.cmdAddSG.Size = New System.Drawing.Size(94, 22)
        Me.cmdAddSG.TabIndex = 47
        Me.cmdAddSG.TabStop = False
        Me.cmdAddSG.Text = "Add sub group"
        Me.cmdAddSG.Visible = False
        '
        'txtNewSubGrp
        '
        Me.txtNewSubGrp.Location = New System.Drawing.Point(159, 28)
        Me.txtNewSubGrp.Name = "txtNewSubGrp"
        Me.txtNewSubGrp.Size = New System.Drawing.Size(148, 22)
        Me.txtNewSubGrp.TabIndex = 46
        Me.txtNewSubGrp.Visible = False
        '
        'lstAdvSub
        '
        Me.lstAdvSub.Location = New System.Drawing.Point(620, 100)
        Me.lstAdvSub.Name = "lstAdvSub"
        Me.lstAdvSub.Size = New System.Drawing.Size(152, 277)
        Me.lstAdvSub.Sorted = True
        Me.lstAdvSub.TabIndex = 45
        Me.lstAdvSub.Visible = False
        '
        'cmdRemG
        '
        Me.cmdRemG.Location = New System.Drawing.Point(883, 25)
        Me.cmdRemG.Name = "cmdRemG"
        Me.cmdRemG.Size = New System.Drawing.Size(72, 20)
        Me.cmdRemG.TabIndex = 33
        Me.cmdRemG.TabStop = False
        Me.cmdRemG.Text = "Remove"
        Me.cmdRemG.Visible = False
        '
        'txtGroupNew
        '
        Me.txtGroupNew.Location = New System.Drawing.Point(4, 28)
        Me.txtGroupNew.Name = "txtGroupNew"
        Me.txtGroupNew.Size = New System.Drawing.Size(153, 22)
        Me.txtGroupNew.TabIndex = 22
        '
        'cmdAddG
        '
        Me.cmdAddG.Location = New System.Drawing.Point(36, 54)
        Me.cmdAddG.Name = "cmdAddG"
        Me.cmdAddG.Size = New System.Drawing.Size(84, 22)
        Me.cmdAddG.TabIndex = 29
        Me.cmdAddG.TabStop = False
        Me.cmdAddG.Text = "Add group"
        '
        'lstNewSGrp
        '
        Me.lstNewSGrp.Location = New System.Drawing.Point(466, 100)
        Me.lstNewSGrp.Name = "lstNewSGrp"
        Me.lstNewSGrp.Size = New System.Drawing.Size(152, 277)
        Me.lstNewSGrp.Sorted = True
        Me.lstNewSGrp.TabIndex = 28
        '
        'lstNewPgrp
        '
        Me.lstNewPgrp.Location = New System.Drawing.Point(718, 27)
        Me.lstNewPgrp.Name = "lstNewPgrp"
        Me.lstNewPgrp.Size = New System.Drawing.Size(161, 17)
        Me.lstNewPgrp.TabIndex = 27
        Me.lstNewPgrp.Visible = False
        '
        'lstSubGrp
        '
        Me.lstSubGrp.Location = New System.Drawing.Point(158, 100)
        Me.lstSubGrp.Name = "lstSubGrp"
        Me.lstSubGrp.Size = New System.Drawing.Size(152, 277)
        Me.lstSubGrp.Sorted = True
        Me.lstSubGrp.TabIndex = 25
        '
        'lstProdGrp
        '
        Me.lstProdGrp.Location = New System.Drawing.Point(4, 100)
        Me.lstProdGrp.Name = "lstProdGrp"
        Me.lstProdGrp.Size = New System.Drawing.Size(152, 276)
        Me.lstProdGrp.TabIndex = 23
        Me.lstProdGrp.ThreeDCheckBoxes = True
        '
        'lblNewSubGroup
        '
        Me.lblNewSubGroup.AutoSize = True
        Me.lblNewSubGroup.Location = New System.Drawing.Point(193, 12)
        Me.lblNewSubGroup.Name = "lblNewSubGroup"
        Me.lblNewSubGroup.Size = New System.Drawing.Size(87, 13)
        Me.lblNewSubGroup.TabIndex = 48
        Me.lblNewSubGroup.Text = "New sub group"
        Me.lblNewSubGroup.Visible = False
        '
        'lblProdItem
        '
        Me.lblProdItem.AutoSize = True
        Me.lblProdItem.Location = New System.Drawing.Point(312, 85)
        Me.lblProdItem.Name = "lblProdItem"
        Me.lblProdItem.Size = New System.Drawing.Size(72, 13)
        Me.lblProdItem.TabIndex = 42
        Me.lblProdItem.Text = "Product Item"
        Me.lblProdItem.Visible = False
        '
        'lblPriority
        '
        Me.lblPriority.Location = New System.Drawing.Point(6, 378)
        Me.lblPriority.Name = "lblPriority"
        Me.lblPriority.Size = New System.Drawing.Size(178, 13)
        Me.lblPriority.TabIndex = 39
        Me.lblPriority.Text = "Priority ordering"
        Me.lblPriority.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAllSubGrp
        '
        Me.lblAllSubGrp.AutoSize = True
        Me.lblAllSubGrp.Location = New System.Drawing.Point(468, 84)
        Me.lblAllSubGrp.Name = "lblAllSubGrp"
        Me.lblAllSubGrp.Size = New System.Drawing.Size(82, 13)
        Me.lblAllSubGrp.TabIndex = 35
        Me.lblAllSubGrp.Text = "All sub groups"
        '
        'lblNewGroup1
        '
        Me.lblNewGroup1.AutoSize = True
        Me.lblNewGroup1.Location = New System.Drawing.Point(718, 9)
        Me.lblNewGroup1.Name = "lblNewGroup1"
        Me.lblNewGroup1.Size = New System.Drawing.Size(109, 13)
        Me.lblNewGroup1.TabIndex = 34
        Me.lblNewGroup1.Text = "New product group"
        Me.lblNewGroup1.Visible = False
        '
        'lblNewGroup
        '
        Me.lblNewGroup.AutoSize = True
        Me.lblNewGroup.Location = New System.Drawing.Point(35, 11)
        Me.lblNewGroup.Name = "lblNewGroup"
        Me.lblNewGroup.Size = New System.Drawing.Size(109, 13)
        Me.lblNewGroup.TabIndex = 30
        Me.lblNewGroup.Text = "New product group"
        '
        'lblSubGrp
        '
        Me.lblSubGrp.AutoSize = True
        Me.lblSubGrp.Location = New System.Drawing.Point(158, 83)
        Me.lblSubGrp.Name = "lblSubGrp"
        Me.lblSubGrp.Size = New System.Drawing.Size(62, 13)
        Me.lblSubGrp.TabIndex = 26
        Me.lblSubGrp.Text = "Sub group"
        '
        'lblProdGroup
        '
        Me.lblProdGroup.AutoSize = True
        Me.lblProdGroup.Location = New System.Drawing.Point(4, 82)
        Me.lblProdGroup.Name = "lblProdGroup"
        Me.lblProdGroup.Size = New System.Drawing.Size(82, 13)
        Me.lblProdGroup.TabIndex = 24
        Me.lblProdGroup.Text = "Product group"
        '
        'txtSupp
        '
        Me.txtSupp.Location = New System.Drawing.Point(981, 64)
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Size = New System.Drawing.Size(201, 22)
        Me.txtSupp.TabIndex = 56
        Me.txtSupp.Text = "Text1"
        '
        'lstSupp
        '
        Me.lstSupp.Location = New System.Drawing.Point(980, 83)
        Me.lstSupp.Name = "lstSupp"
        Me.lstSupp.Size = New System.Drawing.Size(204, 420)
        Me.lstSupp.TabIndex = 55
        Me.lstSupp.Visible = False
        '
        'cmbSupp
        '
        Me.cmbSupp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSupp.Location = New System.Drawing.Point(884, 5)
        Me.cmbSupp.Name = "cmbSupp"
        Me.cmbSupp.Size = New System.Drawing.Size(23, 21)
        Me.cmbSupp.TabIndex = 16
        Me.cmbSupp.Visible = False
        '
        'optSupp
        '
        Me.optSupp.Location = New System.Drawing.Point(277, 496)
        Me.optSupp.Name = "optSupp"
        Me.optSupp.Size = New System.Drawing.Size(74, 17)
        Me.optSupp.TabIndex = 4
        Me.optSupp.Text = "Supplier"
        '
        'optProd
        '
        Me.optProd.Checked = True
        Me.optProd.Location = New System.Drawing.Point(277, 475)
        Me.optProd.Name = "optProd"
        Me.optProd.Size = New System.Drawing.Size(101, 17)
        Me.optProd.TabIndex = 3
        Me.optProd.TabStop = True
        Me.optProd.Text = "Product Group"
        '
        'cmbPrgGrp
        '
        Me.cmbPrgGrp.DropDownHeight = 104
        Me.cmbPrgGrp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrgGrp.IntegralHeight = False
        Me.cmbPrgGrp.Location = New System.Drawing.Point(81, 3)
        Me.cmbPrgGrp.Name = "cmbPrgGrp"
        Me.cmbPrgGrp.Size = New System.Drawing.Size(140, 21)
        Me.cmbPrgGrp.TabIndex = 0
        '
        'cmbSortBy
        '
        Me.cmbSortBy.DropDownHeight = 104
        Me.cmbSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortBy.IntegralHeight = False
        Me.cmbSortBy.Location = New System.Drawing.Point(612, 3)
        Me.cmbSortBy.Name = "cmbSortBy"
        Me.cmbSortBy.Size = New System.Drawing.Size(160, 21)
        Me.cmbSortBy.TabIndex = 2
        '
        'cmbSubGroup
        '
        Me.cmbSubGroup.DropDownHeight = 104
        Me.cmbSubGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubGroup.IntegralHeight = False
        Me.cmbSubGroup.Location = New System.Drawing.Point(331, 3)
        Me.cmbSubGroup.Name = "cmbSubGroup"
        Me.cmbSubGroup.Size = New System.Drawing.Size(189, 21)
        Me.cmbSubGroup.Sorted = True
        Me.cmbSubGroup.TabIndex = 1
        '
        'lblPref0
        '
        Me.lblPref0.AutoSize = True
        Me.lblPref0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPref0.ForeColor = System.Drawing.Color.Navy
        Me.lblPref0.Location = New System.Drawing.Point(436, 507)
        Me.lblPref0.Name = "lblPref0"
        Me.lblPref0.Size = New System.Drawing.Size(158, 13)
        Me.lblPref0.TabIndex = 54
        Me.lblPref0.Text = "You can now use 1a,1b,1c etc"
        '
        'lblPref3
        '
        Me.lblPref3.AutoSize = True
        Me.lblPref3.ForeColor = System.Drawing.Color.Navy
        Me.lblPref3.Location = New System.Drawing.Point(437, 492)
        Me.lblPref3.Name = "lblPref3"
        Me.lblPref3.Size = New System.Drawing.Size(72, 13)
        Me.lblPref3.TabIndex = 53
        Me.lblPref3.Text = "X = Disabled"
        '
        'lblInfoSelection
        '
        Me.lblInfoSelection.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoSelection.ForeColor = System.Drawing.Color.Navy
        Me.lblInfoSelection.Location = New System.Drawing.Point(40, 753)
        Me.lblInfoSelection.Name = "lblInfoSelection"
        Me.lblInfoSelection.Size = New System.Drawing.Size(371, 40)
        Me.lblInfoSelection.TabIndex = 52
        Me.lblInfoSelection.Text = "You can select upto Four suppliers by holding CTRL key when selecting"
        Me.lblInfoSelection.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblInfoSelection.Visible = False
        '
        'lblSecUsed
        '
        Me.lblSecUsed.ForeColor = System.Drawing.Color.Navy
        Me.lblSecUsed.Location = New System.Drawing.Point(645, 493)
        Me.lblSecUsed.Name = "lblSecUsed"
        Me.lblSecUsed.Size = New System.Drawing.Size(132, 13)
        Me.lblSecUsed.TabIndex = 17
        Me.lblSecUsed.Text = "Total sections used : 0"
        Me.lblSecUsed.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblProductGroup
        '
        Me.lblProductGroup.AutoSize = True
        Me.lblProductGroup.BackColor = System.Drawing.SystemColors.Control
        Me.lblProductGroup.ForeColor = System.Drawing.Color.Navy
        Me.lblProductGroup.Location = New System.Drawing.Point(0, 7)
        Me.lblProductGroup.Name = "lblProductGroup"
        Me.lblProductGroup.Size = New System.Drawing.Size(83, 13)
        Me.lblProductGroup.TabIndex = 15
        Me.lblProductGroup.Text = "Product Group"
        '
        'lblRecFnd
        '
        Me.lblRecFnd.ForeColor = System.Drawing.Color.Navy
        Me.lblRecFnd.Location = New System.Drawing.Point(650, 471)
        Me.lblRecFnd.Name = "lblRecFnd"
        Me.lblRecFnd.Size = New System.Drawing.Size(127, 13)
        Me.lblRecFnd.TabIndex = 12
        Me.lblRecFnd.Text = "Total sections found : 0"
        Me.lblRecFnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSortby
        '
        Me.lblSortby.AutoSize = True
        Me.lblSortby.BackColor = System.Drawing.SystemColors.Control
        Me.lblSortby.ForeColor = System.Drawing.Color.Navy
        Me.lblSortby.Location = New System.Drawing.Point(568, 7)
        Me.lblSortby.Name = "lblSortby"
        Me.lblSortby.Size = New System.Drawing.Size(43, 13)
        Me.lblSortby.TabIndex = 11
        Me.lblSortby.Text = "Sort by"
        '
        'lblPref2
        '
        Me.lblPref2.AutoSize = True
        Me.lblPref2.ForeColor = System.Drawing.Color.Navy
        Me.lblPref2.Location = New System.Drawing.Point(437, 478)
        Me.lblPref2.Name = "lblPref2"
        Me.lblPref2.Size = New System.Drawing.Size(151, 13)
        Me.lblPref2.TabIndex = 10
        Me.lblPref2.Text = "2 = 2nd Most preferred. etc."
        '
        'lblPref1
        '
        Me.lblPref1.AutoSize = True
        Me.lblPref1.ForeColor = System.Drawing.Color.Navy
        Me.lblPref1.Location = New System.Drawing.Point(437, 463)
        Me.lblPref1.Name = "lblPref1"
        Me.lblPref1.Size = New System.Drawing.Size(104, 13)
        Me.lblPref1.TabIndex = 9
        Me.lblPref1.Text = "1 = Most preferred"
        '
        'lblSubGroup
        '
        Me.lblSubGroup.AutoSize = True
        Me.lblSubGroup.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubGroup.ForeColor = System.Drawing.Color.Navy
        Me.lblSubGroup.Location = New System.Drawing.Point(270, 7)
        Me.lblSubGroup.Name = "lblSubGroup"
        Me.lblSubGroup.Size = New System.Drawing.Size(63, 13)
        Me.lblSubGroup.TabIndex = 7
        Me.lblSubGroup.Text = "Sub Group"
        '
        'cmdQuitG
        '
        Me.cmdQuitG.AutoSize = False
        Me.cmdQuitG.Image = CType(resources.GetObject("cmdQuitG.Image"), System.Drawing.Image)
        Me.cmdQuitG.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuitG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuitG.Name = "cmdQuitG"
        Me.cmdQuitG.Size = New System.Drawing.Size(45, 56)
        Me.cmdQuitG.Text = "Quit"
        Me.cmdQuitG.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuitG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdUpdateG
        '
        Me.cmdUpdateG.AutoSize = False
        Me.cmdUpdateG.Image = CType(resources.GetObject("cmdUpdateG.Image"), System.Drawing.Image)
        Me.cmdUpdateG.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdateG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdateG.Name = "cmdUpdateG"
        Me.cmdUpdateG.Size = New System.Drawing.Size(53, 56)
        Me.cmdUpdateG.Text = "Update/2"
        Me.cmdUpdateG.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUpdateG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 54)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'cmdQuit
        '
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(45, 56)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdUse
        '
        Me.cmdUse.AutoSize = False
        Me.cmdUse.Image = CType(resources.GetObject("cmdUse.Image"), System.Drawing.Image)
        Me.cmdUse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUse.Name = "cmdUse"
        Me.cmdUse.Size = New System.Drawing.Size(47, 56)
        Me.cmdUse.Text = "Use/2"
        Me.cmdUse.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdUse.Visible = False
        '
        'grdPref
        '
        Me.grdPref.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.grdPref.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.grdPref.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.grdPref.ColumnInfo = resources.GetString("grdPref.ColumnInfo")
        Me.grdPref.Dock = System.Windows.Forms.DockStyle.Top
        Me.grdPref.EditOptions = CType(96, C1.Win.C1FlexGrid.EditFlags)
        Me.grdPref.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.grdPref.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.grdPref.Location = New System.Drawing.Point(0, 0)
        Me.grdPref.Name = "grdPref"
        Me.grdPref.Rows.Count = 2
        Me.grdPref.Rows.DefaultSize = 19
        Me.grdPref.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdPref.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.grdPref.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.grdPref.Size = New System.Drawing.Size(784, 451)
        Me.grdPref.StyleInfo = resources.GetString("grdPref.StyleInfo")
        Me.grdPref.TabIndex = 5
        Me.grdPref.TabStop = False
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 537)
        Me.ControlBox = False
        Me.Controls.Add(Me.grdPref)
        Me.Controls.Add(Me.frmGroup)
        Me.Controls.Add(Me.lblInfoSelection)
        Me.Controls.Add(Me.txtSupp)
        Me.Controls.Add(Me.lstSupp)
        Me.Controls.Add(Me.cmbSupp)
        Me.Controls.Add(Me.optSupp)
        Me.Controls.Add(Me.optProd)
        Me.Controls.Add(Me.cmbPrgGrp)
        Me.Controls.Add(Me.cmbSortBy)
        Me.Controls.Add(Me.cmbSubGroup)
        Me.Controls.Add(Me.lblPref0)
        Me.Controls.Add(Me.lblPref3)
        Me.Controls.Add(Me.lblSecUsed)
        Me.Controls.Add(Me.lblProductGroup)
        Me.Controls.Add(Me.lblRecFnd)
        Me.Controls.Add(Me.lblSortby)
        Me.Controls.Add(Me.lblPref2)
        Me.Controls.Add(Me.lblPref1)
        Me.Controls.Add(Me.lblSubGroup)
        Me.Controls.Add(Me.ToolStripMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Supplier Preferences"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStripMain.ResumeLayout(False)
        Me.ToolStripMain.PerformLayout()
        Me.frmGroup.ResumeLayout(False)
        Me.frmGroup.PerformLayout()
        Me.ToolStripGroup.ResumeLayout(False)
        Me.ToolStripGroup.PerformLayout()
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
