Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserGroups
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserGroups))
        Me.flxProdGrps = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxSubGrp = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxProdItem = New Dalnoren.SYBEMEXFlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDelSGrp = New System.Windows.Forms.Button()
        Me.btnAddSubGrp = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAddProdItem = New System.Windows.Forms.Button()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAddMissingProd = New System.Windows.Forms.Button()
        Me.flxMissingProds = New Dalnoren.SYBEMEXFlexGrid()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnAddProdGrp = New System.Windows.Forms.Button()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdSend = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdDefault = New System.Windows.Forms.ToolStripButton()
        Me.tssCmdDisplay = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.flxProdGrps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxSubGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxProdItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.flxMissingProds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'flxProdGrps
        '
        Me.flxProdGrps.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxProdGrps.AllowEditing = False
        Me.flxProdGrps.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxProdGrps.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.flxProdGrps.Location = New System.Drawing.Point(4, 4)
        Me.flxProdGrps.Name = "flxProdGrps"
        Me.flxProdGrps.Rows.DefaultSize = 18
        Me.flxProdGrps.Size = New System.Drawing.Size(394, 459)
        Me.flxProdGrps.StyleInfo = resources.GetString("flxProdGrps.StyleInfo")
        Me.flxProdGrps.TabIndex = 252
        '
        'flxSubGrp
        '
        Me.flxSubGrp.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxSubGrp.AllowEditing = False
        Me.flxSubGrp.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxSubGrp.ColumnInfo = "1,1,0,0,0,90,Columns:0{Width:394;Caption:""Sub Group"";Style:""DataType:System.String;Fo" & _
            "nt:Tahoma, 8.25pt;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxSubGrp.Location = New System.Drawing.Point(402, 4)
        Me.flxSubGrp.Name = "flxSubGrp"
        Me.flxSubGrp.Rows.Count = 1
        Me.flxSubGrp.Rows.DefaultSize = 18
        Me.flxSubGrp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.flxSubGrp.Size = New System.Drawing.Size(395, 193)
        Me.flxSubGrp.StyleInfo = resources.GetString("flxSubGrp.StyleInfo")
        Me.flxSubGrp.TabIndex = 253
        '
        'flxProdItem
        '
        Me.flxProdItem.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxProdItem.AllowEditing = False
        Me.flxProdItem.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxProdItem.ColumnInfo = "1,1,0,0,0,90,Columns:0{Width:491;Caption:""Product Item"";Style:""Font:Tahoma, 8.25p" & _
            "t;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxProdItem.Location = New System.Drawing.Point(402, 240)
        Me.flxProdItem.Name = "flxProdItem"
        Me.flxProdItem.Rows.Count = 1
        Me.flxProdItem.Rows.DefaultSize = 18
        Me.flxProdItem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.flxProdItem.Size = New System.Drawing.Size(395, 90)
        Me.flxProdItem.StyleInfo = resources.GetString("flxProdItem.StyleInfo")
        Me.flxProdItem.TabIndex = 254
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnDelSGrp)
        Me.Panel1.Controls.Add(Me.btnAddSubGrp)
        Me.Panel1.Location = New System.Drawing.Point(402, 201)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(395, 35)
        Me.Panel1.TabIndex = 255
        '
        'btnDelSGrp
        '
        Me.btnDelSGrp.FlatAppearance.BorderSize = 0
        Me.btnDelSGrp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelSGrp.Image = CType(resources.GetObject("btnDelSGrp.Image"), System.Drawing.Image)
        Me.btnDelSGrp.Location = New System.Drawing.Point(200, 1)
        Me.btnDelSGrp.Name = "btnDelSGrp"
        Me.btnDelSGrp.Size = New System.Drawing.Size(32, 32)
        Me.btnDelSGrp.TabIndex = 4
        Me.btnDelSGrp.UseVisualStyleBackColor = True
        '
        'btnAddSubGrp
        '
        Me.btnAddSubGrp.FlatAppearance.BorderSize = 0
        Me.btnAddSubGrp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddSubGrp.Image = CType(resources.GetObject("btnAddSubGrp.Image"), System.Drawing.Image)
        Me.btnAddSubGrp.Location = New System.Drawing.Point(162, 1)
        Me.btnAddSubGrp.Name = "btnAddSubGrp"
        Me.btnAddSubGrp.Size = New System.Drawing.Size(32, 32)
        Me.btnAddSubGrp.TabIndex = 3
        Me.btnAddSubGrp.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btnAddProdItem)
        Me.Panel2.Location = New System.Drawing.Point(402, 334)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(395, 35)
        Me.Panel2.TabIndex = 256
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Items included"
        '
        'btnAddProdItem
        '
        Me.btnAddProdItem.FlatAppearance.BorderSize = 0
        Me.btnAddProdItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddProdItem.Image = CType(resources.GetObject("btnAddProdItem.Image"), System.Drawing.Image)
        Me.btnAddProdItem.Location = New System.Drawing.Point(162, 1)
        Me.btnAddProdItem.Name = "btnAddProdItem"
        Me.btnAddProdItem.Size = New System.Drawing.Size(32, 32)
        Me.btnAddProdItem.TabIndex = 3
        Me.btnAddProdItem.UseVisualStyleBackColor = True
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.Panel4)
        Me.C1Sizer1.Controls.Add(Me.flxMissingProds)
        Me.C1Sizer1.Controls.Add(Me.Panel3)
        Me.C1Sizer1.Controls.Add(Me.Panel2)
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Controls.Add(Me.flxProdItem)
        Me.C1Sizer1.Controls.Add(Me.flxSubGrp)
        Me.C1Sizer1.Controls.Add(Me.flxProdGrps)
        Me.C1Sizer1.Controls.Add(Me.ToolStrip1)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = resources.GetString("C1Sizer1.GridDefinition")
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(801, 560)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnAddMissingProd)
        Me.Panel4.Location = New System.Drawing.Point(402, 467)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(395, 35)
        Me.Panel4.TabIndex = 259
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Items missing"
        '
        'btnAddMissingProd
        '
        Me.btnAddMissingProd.FlatAppearance.BorderSize = 0
        Me.btnAddMissingProd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddMissingProd.Image = CType(resources.GetObject("btnAddMissingProd.Image"), System.Drawing.Image)
        Me.btnAddMissingProd.Location = New System.Drawing.Point(162, 1)
        Me.btnAddMissingProd.Name = "btnAddMissingProd"
        Me.btnAddMissingProd.Size = New System.Drawing.Size(32, 32)
        Me.btnAddMissingProd.TabIndex = 3
        Me.btnAddMissingProd.UseVisualStyleBackColor = True
        '
        'flxMissingProds
        '
        Me.flxMissingProds.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxMissingProds.AllowEditing = False
        Me.flxMissingProds.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxMissingProds.ColumnInfo = "1,1,0,0,0,90,Columns:0{Width:491;Caption:""Product Item"";Style:""Font:Tahoma, 8.25p" & _
            "t;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxMissingProds.Location = New System.Drawing.Point(402, 373)
        Me.flxMissingProds.Name = "flxMissingProds"
        Me.flxMissingProds.Rows.Count = 1
        Me.flxMissingProds.Rows.DefaultSize = 18
        Me.flxMissingProds.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.flxMissingProds.Size = New System.Drawing.Size(395, 90)
        Me.flxMissingProds.StyleInfo = resources.GetString("flxMissingProds.StyleInfo")
        Me.flxMissingProds.TabIndex = 258
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnAddProdGrp)
        Me.Panel3.Controls.Add(Me.btnMoveDown)
        Me.Panel3.Controls.Add(Me.btnMoveUp)
        Me.Panel3.Location = New System.Drawing.Point(4, 467)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(394, 35)
        Me.Panel3.TabIndex = 257
        '
        'btnAddProdGrp
        '
        Me.btnAddProdGrp.FlatAppearance.BorderSize = 0
        Me.btnAddProdGrp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddProdGrp.Image = CType(resources.GetObject("btnAddProdGrp.Image"), System.Drawing.Image)
        Me.btnAddProdGrp.Location = New System.Drawing.Point(219, 1)
        Me.btnAddProdGrp.Name = "btnAddProdGrp"
        Me.btnAddProdGrp.Size = New System.Drawing.Size(32, 32)
        Me.btnAddProdGrp.TabIndex = 2
        Me.btnAddProdGrp.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        Me.btnMoveDown.FlatAppearance.BorderSize = 0
        Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveDown.Image = CType(resources.GetObject("btnMoveDown.Image"), System.Drawing.Image)
        Me.btnMoveDown.Location = New System.Drawing.Point(181, 1)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(32, 32)
        Me.btnMoveDown.TabIndex = 1
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.FlatAppearance.BorderSize = 0
        Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveUp.Image = CType(resources.GetObject("btnMoveUp.Image"), System.Drawing.Image)
        Me.btnMoveUp.Location = New System.Drawing.Point(143, 1)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(32, 32)
        Me.btnMoveUp.TabIndex = 0
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdUpdate, Me.tsscmdSend, Me.CmdDefault, Me.tssCmdDisplay})
        Me.ToolStrip1.Location = New System.Drawing.Point(4, 506)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(793, 50)
        Me.ToolStrip1.TabIndex = 251
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 50)
        '
        'cmdQuit
        '
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(36, 47)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 50)
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Image = CType(resources.GetObject("cmdUpdate.Image"), System.Drawing.Image)
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(60, 47)
        Me.cmdUpdate.Text = "Update/2"
        Me.cmdUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdSend
        '
        Me.tsscmdSend.Name = "tsscmdSend"
        Me.tsscmdSend.Size = New System.Drawing.Size(6, 50)
        '
        'CmdDefault
        '
        Me.CmdDefault.Image = CType(resources.GetObject("CmdDefault.Image"), System.Drawing.Image)
        Me.CmdDefault.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdDefault.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdDefault.Name = "CmdDefault"
        Me.CmdDefault.Size = New System.Drawing.Size(89, 47)
        Me.CmdDefault.Text = "Load Default/3"
        Me.CmdDefault.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssCmdDisplay
        '
        Me.tssCmdDisplay.Name = "tssCmdDisplay"
        Me.tssCmdDisplay.Size = New System.Drawing.Size(6, 50)
        '
        'frmUserGroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(801, 560)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmUserGroups"
        Me.Text = " User Groups"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.flxProdGrps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxSubGrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxProdItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.flxMissingProds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flxProdGrps As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents flxSubGrp As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents flxProdItem As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDelSGrp As System.Windows.Forms.Button
    Friend WithEvents btnAddSubGrp As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnAddProdItem As System.Windows.Forms.Button
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnAddProdGrp As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSend As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdDefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnAddMissingProd As System.Windows.Forms.Button
    Friend WithEvents flxMissingProds As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
