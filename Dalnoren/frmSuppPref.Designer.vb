Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSuppPref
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSuppPref))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblSecUsed = New System.Windows.Forms.Label()
        Me.lblRecFnd = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rbSupplier = New System.Windows.Forms.RadioButton()
        Me.rbProdGrp = New System.Windows.Forms.RadioButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDisplay = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdDisplay = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUpdate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExportAll = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblProdGrp = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblSubGrp = New System.Windows.Forms.Label()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.lstSubGrp = New Dalnoren.SYBEMEXCombo()
        Me.lstProdGrp = New Dalnoren.SYBEMEXCombo()
        Me.flxSuppPref = New Dalnoren.SYBEMEXFlexGrid()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.flxSuppPref, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.lstSubGrp)
        Me.C1Sizer1.Controls.Add(Me.lstProdGrp)
        Me.C1Sizer1.Controls.Add(Me.flxSuppPref)
        Me.C1Sizer1.Controls.Add(Me.Panel7)
        Me.C1Sizer1.Controls.Add(Me.Panel3)
        Me.C1Sizer1.Controls.Add(Me.Panel2)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = resources.GetString("C1Sizer1.GridDefinition")
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(852, 525)
        Me.C1Sizer1.TabIndex = 154
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel6)
        Me.Panel7.Controls.Add(Me.Panel5)
        Me.Panel7.Controls.Add(Me.Panel4)
        Me.Panel7.Controls.Add(Me.ToolStrip1)
        Me.Panel7.Location = New System.Drawing.Point(4, 456)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(844, 65)
        Me.Panel7.TabIndex = 175
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.PictureBox1)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.pic1)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Location = New System.Drawing.Point(475, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(208, 70)
        Me.Panel6.TabIndex = 160
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(160, 50)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        Me.C1SuperTooltip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Green Lines = V7 Compliant"
        '
        'pic1
        '
        Me.pic1.Image = CType(resources.GetObject("pic1.Image"), System.Drawing.Image)
        Me.pic1.Location = New System.Drawing.Point(160, 33)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(16, 16)
        Me.pic1.TabIndex = 5
        Me.pic1.TabStop = False
        Me.C1SuperTooltip1.SetToolTip(Me.pic1, resources.GetString("pic1.ToolTip"))
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Blue Lines = V8 Compliant"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(58, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "2 = 2nd Most preferred etc."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(58, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "1 = Most preferred"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.lblSecUsed)
        Me.Panel5.Controls.Add(Me.lblRecFnd)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Location = New System.Drawing.Point(683, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(161, 65)
        Me.Panel5.TabIndex = 159
        '
        'lblSecUsed
        '
        Me.lblSecUsed.AutoSize = True
        Me.lblSecUsed.Location = New System.Drawing.Point(44, 16)
        Me.lblSecUsed.Name = "lblSecUsed"
        Me.lblSecUsed.Size = New System.Drawing.Size(114, 13)
        Me.lblSecUsed.TabIndex = 270
        Me.lblSecUsed.Text = "Total sections used : 0"
        '
        'lblRecFnd
        '
        Me.lblRecFnd.AutoSize = True
        Me.lblRecFnd.Location = New System.Drawing.Point(66, 2)
        Me.lblRecFnd.Name = "lblRecFnd"
        Me.lblRecFnd.Size = New System.Drawing.Size(92, 13)
        Me.lblRecFnd.TabIndex = 269
        Me.lblRecFnd.Text = "Records found : 0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(158, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "You can now use 1a,1b,1c etc"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.rbSupplier)
        Me.Panel4.Controls.Add(Me.rbProdGrp)
        Me.Panel4.Location = New System.Drawing.Point(376, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(100, 65)
        Me.Panel4.TabIndex = 158
        '
        'rbSupplier
        '
        Me.rbSupplier.AutoSize = True
        Me.rbSupplier.Location = New System.Drawing.Point(3, 26)
        Me.rbSupplier.Name = "rbSupplier"
        Me.rbSupplier.Size = New System.Drawing.Size(63, 17)
        Me.rbSupplier.TabIndex = 1
        Me.rbSupplier.Text = "Supplier"
        Me.rbSupplier.UseVisualStyleBackColor = True
        '
        'rbProdGrp
        '
        Me.rbProdGrp.AutoSize = True
        Me.rbProdGrp.Checked = True
        Me.rbProdGrp.Location = New System.Drawing.Point(3, 3)
        Me.rbProdGrp.Name = "rbProdGrp"
        Me.rbProdGrp.Size = New System.Drawing.Size(94, 17)
        Me.rbProdGrp.TabIndex = 0
        Me.rbProdGrp.TabStop = True
        Me.rbProdGrp.Text = "Product Group"
        Me.rbProdGrp.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.btnQuit, Me.tsscmdQuit, Me.btnDisplay, Me.tsscmdDisplay, Me.btnUpdate, Me.ToolStripSeparator2, Me.cmdClear, Me.ToolStripSeparator1, Me.cmdExport, Me.ToolStripSeparator3, Me.cmdExportAll})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 8)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(844, 57)
        Me.ToolStrip1.TabIndex = 266
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'btnQuit
        '
        Me.btnQuit.AutoSize = False
        Me.btnQuit.Image = CType(resources.GetObject("btnQuit.Image"), System.Drawing.Image)
        Me.btnQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(44, 56)
        Me.btnQuit.Text = "Quit"
        Me.btnQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 57)
        '
        'btnDisplay
        '
        Me.btnDisplay.AutoSize = False
        Me.btnDisplay.Image = CType(resources.GetObject("btnDisplay.Image"), System.Drawing.Image)
        Me.btnDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(54, 56)
        Me.btnDisplay.Text = "Display/2"
        Me.btnDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdDisplay
        '
        Me.tsscmdDisplay.Name = "tsscmdDisplay"
        Me.tsscmdDisplay.Size = New System.Drawing.Size(6, 57)
        '
        'btnUpdate
        '
        Me.btnUpdate.AutoSize = False
        Me.btnUpdate.Image = CType(resources.GetObject("btnUpdate.Image"), System.Drawing.Image)
        Me.btnUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(54, 56)
        Me.btnUpdate.Text = "Update/3"
        Me.btnUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 57)
        '
        'cmdClear
        '
        Me.cmdClear.AutoSize = False
        Me.cmdClear.Image = CType(resources.GetObject("cmdClear.Image"), System.Drawing.Image)
        Me.cmdClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(54, 56)
        Me.cmdClear.Text = "Clear/4"
        Me.cmdClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 57)
        '
        'cmdExport
        '
        Me.cmdExport.AutoSize = False
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(54, 56)
        Me.cmdExport.Text = "Export/5"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 57)
        '
        'cmdExportAll
        '
        Me.cmdExportAll.Image = CType(resources.GetObject("cmdExportAll.Image"), System.Drawing.Image)
        Me.cmdExportAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExportAll.Name = "cmdExportAll"
        Me.cmdExportAll.Size = New System.Drawing.Size(72, 54)
        Me.cmdExportAll.Text = "Export All/6"
        Me.cmdExportAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExportAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExportAll.ToolTipText = "Export All"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblProdGrp)
        Me.Panel3.Location = New System.Drawing.Point(4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(98, 20)
        Me.Panel3.TabIndex = 172
        '
        'lblProdGrp
        '
        Me.lblProdGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProdGrp.AutoSize = True
        Me.lblProdGrp.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProdGrp.Location = New System.Drawing.Point(16, 5)
        Me.lblProdGrp.Name = "lblProdGrp"
        Me.lblProdGrp.Size = New System.Drawing.Size(83, 13)
        Me.lblProdGrp.TabIndex = 162
        Me.lblProdGrp.Text = "Product Group"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblSubGrp)
        Me.Panel2.Location = New System.Drawing.Point(326, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(86, 20)
        Me.Panel2.TabIndex = 171
        '
        'lblSubGrp
        '
        Me.lblSubGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubGrp.AutoSize = True
        Me.lblSubGrp.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubGrp.Location = New System.Drawing.Point(20, 5)
        Me.lblSubGrp.Name = "lblSubGrp"
        Me.lblSubGrp.Size = New System.Drawing.Size(63, 13)
        Me.lblSubGrp.TabIndex = 163
        Me.lblSubGrp.Text = "Sub Group"
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.IsBalloon = True
        Me.C1SuperTooltip1.Opacity = 1.0R
        Me.C1SuperTooltip1.RoundedCorners = True
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(54, 56)
        Me.ToolStripButton1.Text = "Update/3"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lstSubGrp
        '
        Me.lstSubGrp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstSubGrp.FormattingEnabled = True
        Me.lstSubGrp.Location = New System.Drawing.Point(416, 4)
        Me.lstSubGrp.Name = "lstSubGrp"
        Me.lstSubGrp.Size = New System.Drawing.Size(282, 21)
        Me.lstSubGrp.TabIndex = 177
        '
        'lstProdGrp
        '
        Me.lstProdGrp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lstProdGrp.FormattingEnabled = True
        Me.lstProdGrp.Location = New System.Drawing.Point(106, 4)
        Me.lstProdGrp.Name = "lstProdGrp"
        Me.lstProdGrp.Size = New System.Drawing.Size(216, 21)
        Me.lstProdGrp.TabIndex = 176
        '
        'flxSuppPref
        '
        Me.flxSuppPref.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxSuppPref.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.flxSuppPref.ColumnInfo = resources.GetString("flxSuppPref.ColumnInfo")
        Me.flxSuppPref.EditOptions = CType((C1.Win.C1FlexGrid.EditFlags.ExitOnLeftRightKeys Or C1.Win.C1FlexGrid.EditFlags.KeypadEditing), C1.Win.C1FlexGrid.EditFlags)
        Me.flxSuppPref.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxSuppPref.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.flxSuppPref.Location = New System.Drawing.Point(4, 28)
        Me.flxSuppPref.Name = "flxSuppPref"
        Me.flxSuppPref.Rows.Count = 2
        Me.flxSuppPref.Rows.DefaultSize = 19
        Me.flxSuppPref.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.flxSuppPref.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.flxSuppPref.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.flxSuppPref.Size = New System.Drawing.Size(844, 424)
        Me.flxSuppPref.StyleInfo = resources.GetString("flxSuppPref.StyleInfo")
        Me.flxSuppPref.TabIndex = 5
        Me.flxSuppPref.TabStop = False
        '
        'frmSuppPref
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 525)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSuppPref"
        Me.Text = "frmSuppPref"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.flxSuppPref, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents lblProdGrp As System.Windows.Forms.Label
    Friend WithEvents lblSubGrp As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents rbSupplier As System.Windows.Forms.RadioButton
    Friend WithEvents rbProdGrp As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents flxSuppPref As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstProdGrp As Dalnoren.SYBEMEXCombo
    Friend WithEvents lstSubGrp As Dalnoren.SYBEMEXCombo
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSecUsed As System.Windows.Forms.Label
    Friend WithEvents lblRecFnd As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExportAll As System.Windows.Forms.ToolStripButton
End Class
End Namespace
