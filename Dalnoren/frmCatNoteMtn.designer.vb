Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCatNoteMtn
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCatNoteMtn))
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblStatusFlags = New System.Windows.Forms.Label()
        Me.lblStatusFlags0 = New System.Windows.Forms.Label()
        Me.lblStatusFlags1 = New System.Windows.Forms.Label()
        Me.lblStatusFlags2 = New System.Windows.Forms.Label()
        Me.lblPrintNote = New System.Windows.Forms.Label()
        Me.lblRecFnd = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDisplay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdShared = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExport = New System.Windows.Forms.ToolStripButton()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.C1Sizer2 = New C1.Win.C1Sizer.C1Sizer()
        Me.cmbSubgrp = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbStat = New Dalnoren.SYBEMEXCombo()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbNType = New Dalnoren.SYBEMEXCombo()
        Me.txtUComm = New System.Windows.Forms.TextBox()
        Me.TdbNotes = New Dalnoren.SYBEMEXFlexGrid()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.C1Sizer3 = New C1.Win.C1Sizer.C1Sizer()
        Me.tdbListNotes = New Dalnoren.SYBEMEXFlexGrid()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer2.SuspendLayout()
        CType(Me.TdbNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer3.SuspendLayout()
        CType(Me.tdbListNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.miniToolStrip.Location = New System.Drawing.Point(391, 21)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.ShowItemToolTips = False
        Me.miniToolStrip.Size = New System.Drawing.Size(807, 61)
        Me.miniToolStrip.TabIndex = 268
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(4, 488)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(807, 60)
        Me.Panel1.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(412, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(152, 58)
        Me.Panel5.TabIndex = 274
        Me.Panel5.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(43, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 272
        Me.Label2.Text = "0 = Visible"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(43, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 270
        Me.Label3.Text = "1 = Invisible"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.lblStatusFlags)
        Me.Panel2.Controls.Add(Me.lblStatusFlags0)
        Me.Panel2.Controls.Add(Me.lblStatusFlags1)
        Me.Panel2.Controls.Add(Me.lblStatusFlags2)
        Me.Panel2.Controls.Add(Me.lblPrintNote)
        Me.Panel2.Controls.Add(Me.lblRecFnd)
        Me.Panel2.Location = New System.Drawing.Point(420, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(384, 58)
        Me.Panel2.TabIndex = 269
        '
        'lblStatusFlags
        '
        Me.lblStatusFlags.AutoSize = True
        Me.lblStatusFlags.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusFlags.Location = New System.Drawing.Point(48, 14)
        Me.lblStatusFlags.Name = "lblStatusFlags"
        Me.lblStatusFlags.Size = New System.Drawing.Size(64, 13)
        Me.lblStatusFlags.TabIndex = 273
        Me.lblStatusFlags.Text = "Status flags"
        '
        'lblStatusFlags0
        '
        Me.lblStatusFlags0.AutoSize = True
        Me.lblStatusFlags0.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusFlags0.Location = New System.Drawing.Point(125, 1)
        Me.lblStatusFlags0.Name = "lblStatusFlags0"
        Me.lblStatusFlags0.Size = New System.Drawing.Size(108, 13)
        Me.lblStatusFlags0.TabIndex = 272
        Me.lblStatusFlags0.Text = "0 = Need verification"
        '
        'lblStatusFlags1
        '
        Me.lblStatusFlags1.AutoSize = True
        Me.lblStatusFlags1.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusFlags1.Location = New System.Drawing.Point(125, 14)
        Me.lblStatusFlags1.Name = "lblStatusFlags1"
        Me.lblStatusFlags1.Size = New System.Drawing.Size(71, 13)
        Me.lblStatusFlags1.TabIndex = 270
        Me.lblStatusFlags1.Text = "1 = Live note"
        '
        'lblStatusFlags2
        '
        Me.lblStatusFlags2.AutoSize = True
        Me.lblStatusFlags2.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusFlags2.Location = New System.Drawing.Point(125, 27)
        Me.lblStatusFlags2.Name = "lblStatusFlags2"
        Me.lblStatusFlags2.Size = New System.Drawing.Size(95, 13)
        Me.lblStatusFlags2.TabIndex = 269
        Me.lblStatusFlags2.Text = "2 = Obsolete note"
        '
        'lblPrintNote
        '
        Me.lblPrintNote.AutoSize = True
        Me.lblPrintNote.ForeColor = System.Drawing.Color.Navy
        Me.lblPrintNote.Location = New System.Drawing.Point(8, 44)
        Me.lblPrintNote.Name = "lblPrintNote"
        Me.lblPrintNote.Size = New System.Drawing.Size(143, 13)
        Me.lblPrintNote.TabIndex = 271
        Me.lblPrintNote.Text = "Print note on Invoice - P = 1"
        Me.lblPrintNote.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRecFnd
        '
        Me.lblRecFnd.AutoSize = True
        Me.lblRecFnd.ForeColor = System.Drawing.Color.Navy
        Me.lblRecFnd.Location = New System.Drawing.Point(298, 14)
        Me.lblRecFnd.Name = "lblRecFnd"
        Me.lblRecFnd.Size = New System.Drawing.Size(82, 13)
        Me.lblRecFnd.TabIndex = 268
        Me.lblRecFnd.Text = "Notes found : 0"
        Me.lblRecFnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.ToolStripSeparator1, Me.cmdUpdate, Me.ToolStripSeparator3, Me.cmdDisplay, Me.ToolStripSeparator4, Me.cmdDelete, Me.ToolStripSeparator5, Me.cmdShared, Me.ToolStripSeparator2, Me.cmdExport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, -1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(807, 61)
        Me.ToolStrip1.TabIndex = 268
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 61)
        '
        'cmdQuit
        '
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(36, 58)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 61)
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Image = CType(resources.GetObject("cmdUpdate.Image"), System.Drawing.Image)
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(60, 58)
        Me.cmdUpdate.Text = "Update/2"
        Me.cmdUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 61)
        '
        'cmdDisplay
        '
        Me.cmdDisplay.Image = CType(resources.GetObject("cmdDisplay.Image"), System.Drawing.Image)
        Me.cmdDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Size = New System.Drawing.Size(60, 58)
        Me.cmdDisplay.Text = "Display/3"
        Me.cmdDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 61)
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(55, 58)
        Me.cmdDelete.Text = "Delete/4"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 61)
        '
        'cmdShared
        '
        Me.cmdShared.Image = CType(resources.GetObject("cmdShared.Image"), System.Drawing.Image)
        Me.cmdShared.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdShared.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdShared.Name = "cmdShared"
        Me.cmdShared.Size = New System.Drawing.Size(88, 58)
        Me.cmdShared.Text = "Shared Lines/5"
        Me.cmdShared.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdShared.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 61)
        '
        'cmdExport
        '
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(55, 58)
        Me.cmdExport.Text = "Export/6"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.Panel3)
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Controls.Add(Me.Panel4)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "86.9565217391304:False:False;10.8695652173913:False:True;" & vbTab & "99.0184049079755:False:F" & _
    "alse;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(815, 552)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.C1Sizer2)
        Me.Panel3.Location = New System.Drawing.Point(4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(807, 480)
        Me.Panel3.TabIndex = 3
        '
        'C1Sizer2
        '
        Me.C1Sizer2.Controls.Add(Me.cmbSubgrp)
        Me.C1Sizer2.Controls.Add(Me.Label15)
        Me.C1Sizer2.Controls.Add(Me.cmbStat)
        Me.C1Sizer2.Controls.Add(Me.Label13)
        Me.C1Sizer2.Controls.Add(Me.Label37)
        Me.C1Sizer2.Controls.Add(Me.cmbNType)
        Me.C1Sizer2.Controls.Add(Me.txtUComm)
        Me.C1Sizer2.Controls.Add(Me.TdbNotes)
        Me.C1Sizer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer2.GridDefinition = resources.GetString("C1Sizer2.GridDefinition")
        Me.C1Sizer2.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer2.Name = "C1Sizer2"
        Me.C1Sizer2.Size = New System.Drawing.Size(807, 480)
        Me.C1Sizer2.TabIndex = 2
        Me.C1Sizer2.Text = "C1Sizer2"
        '
        'cmbSubgrp
        '
        Me.cmbSubgrp.DropDownHeight = 104
        Me.cmbSubgrp.IntegralHeight = False
        Me.cmbSubgrp.Location = New System.Drawing.Point(362, 4)
        Me.cmbSubgrp.Name = "cmbSubgrp"
        Me.cmbSubgrp.Size = New System.Drawing.Size(145, 21)
        Me.cmbSubgrp.TabIndex = 167
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(277, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 13)
        Me.Label15.TabIndex = 166
        Me.Label15.Text = "Product Group"
        '
        'cmbStat
        '
        Me.cmbStat.DropDownHeight = 104
        Me.cmbStat.IntegralHeight = False
        Me.cmbStat.Location = New System.Drawing.Point(224, 4)
        Me.cmbStat.Name = "cmbStat"
        Me.cmbStat.Size = New System.Drawing.Size(49, 21)
        Me.cmbStat.TabIndex = 158
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(138, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 157
        Me.Label13.Text = "Status Flag"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(4, 4)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(31, 13)
        Me.Label37.TabIndex = 156
        Me.Label37.Text = "Type"
        '
        'cmbNType
        '
        Me.cmbNType.BackColor = System.Drawing.Color.White
        Me.cmbNType.DropDownHeight = 104
        Me.cmbNType.IntegralHeight = False
        Me.cmbNType.Items.AddRange(New Object() {"Normal", "General"})
        Me.cmbNType.Location = New System.Drawing.Point(58, 4)
        Me.cmbNType.Name = "cmbNType"
        Me.cmbNType.Size = New System.Drawing.Size(76, 21)
        Me.cmbNType.TabIndex = 155
        '
        'txtUComm
        '
        Me.txtUComm.Enabled = False
        Me.txtUComm.Location = New System.Drawing.Point(511, 4)
        Me.txtUComm.MaxLength = 255
        Me.txtUComm.Multiline = True
        Me.txtUComm.Name = "txtUComm"
        Me.txtUComm.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtUComm.Size = New System.Drawing.Size(292, 68)
        Me.txtUComm.TabIndex = 49
        '
        'TdbNotes
        '
        Me.TdbNotes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.TdbNotes.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.TdbNotes.ColumnInfo = resources.GetString("TdbNotes.ColumnInfo")
        Me.TdbNotes.EditOptions = CType(96, C1.Win.C1FlexGrid.EditFlags)
        Me.TdbNotes.Enabled = False
        Me.TdbNotes.ExtendLastCol = True
        Me.TdbNotes.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.TdbNotes.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.TdbNotes.Location = New System.Drawing.Point(4, 76)
        Me.TdbNotes.Name = "TdbNotes"
        Me.TdbNotes.Rows.Count = 2
        Me.TdbNotes.Rows.DefaultSize = 18
        Me.TdbNotes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.TdbNotes.Size = New System.Drawing.Size(799, 400)
        Me.TdbNotes.StyleInfo = resources.GetString("TdbNotes.StyleInfo")
        Me.TdbNotes.TabIndex = 50
        Me.TdbNotes.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.C1Sizer3)
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(807, 480)
        Me.Panel4.TabIndex = 4
        Me.Panel4.Visible = False
        '
        'C1Sizer3
        '
        Me.C1Sizer3.Controls.Add(Me.tdbListNotes)
        Me.C1Sizer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer3.GridDefinition = "98.3333333333333:False:False;" & vbTab & "99.0086741016109:False:False;"
        Me.C1Sizer3.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer3.Name = "C1Sizer3"
        Me.C1Sizer3.Size = New System.Drawing.Size(807, 480)
        Me.C1Sizer3.TabIndex = 0
        Me.C1Sizer3.Text = "C1Sizer3"
        '
        'tdbListNotes
        '
        Me.tdbListNotes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tdbListNotes.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbListNotes.ColumnInfo = resources.GetString("tdbListNotes.ColumnInfo")
        Me.tdbListNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tdbListNotes.EditOptions = CType(96, C1.Win.C1FlexGrid.EditFlags)
        Me.tdbListNotes.ExtendLastCol = True
        Me.tdbListNotes.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.tdbListNotes.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.tdbListNotes.Location = New System.Drawing.Point(0, 0)
        Me.tdbListNotes.Name = "tdbListNotes"
        Me.tdbListNotes.Rows.Count = 2
        Me.tdbListNotes.Rows.DefaultSize = 18
        Me.tdbListNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tdbListNotes.ScrollOptions = CType(1, C1.Win.C1FlexGrid.ScrollFlags)
        Me.tdbListNotes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.tdbListNotes.Size = New System.Drawing.Size(807, 480)
        Me.tdbListNotes.StyleInfo = resources.GetString("tdbListNotes.StyleInfo")
        Me.tdbListNotes.TabIndex = 179
        Me.tdbListNotes.TabStop = False
        '
        'frmCatNoteMtn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(815, 552)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmCatNoteMtn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Catalogue Note Maintenance"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer2.ResumeLayout(False)
        Me.C1Sizer2.PerformLayout()
        CType(Me.TdbNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer3.ResumeLayout(False)
        CType(Me.tdbListNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblStatusFlags As System.Windows.Forms.Label
    Friend WithEvents lblStatusFlags0 As System.Windows.Forms.Label
    Friend WithEvents lblStatusFlags1 As System.Windows.Forms.Label
    Friend WithEvents lblStatusFlags2 As System.Windows.Forms.Label
    Friend WithEvents lblPrintNote As System.Windows.Forms.Label
    Friend WithEvents lblRecFnd As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdShared As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents cmbSubgrp As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbStat As Dalnoren.SYBEMEXCombo
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmbNType As Dalnoren.SYBEMEXCombo
    Friend WithEvents txtUComm As System.Windows.Forms.TextBox
    Friend WithEvents TdbNotes As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer3 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents tdbListNotes As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton
End Class
End Namespace
