Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShortcutsSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShortcutsSetup))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUpdate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDefault = New System.Windows.Forms.ToolStripButton()
        Me.tlpPreview = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlShortcuts = New System.Windows.Forms.Panel()
        Me.pnlIcons = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvAvailableProducts = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgvSelectedProducts = New System.Windows.Forms.DataGridView()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnCancelEdit = New System.Windows.Forms.Button()
        Me.txtBtnName = New System.Windows.Forms.TextBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.pnlPreview = New System.Windows.Forms.Panel()
        Me.btnUpdateButton = New System.Windows.Forms.Button()
        Me.chkUseCustom = New System.Windows.Forms.CheckBox()
        Me.cmbSubGrps = New Dalnoren.SYBEMEXCombo()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvAvailableProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvSelectedProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.ToolStripSeparator1, Me.btnUpdate, Me.ToolStripSeparator2, Me.btnDefault})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 680)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(1007, 62)
        Me.ToolStrip1.TabIndex = 271
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 62)
        '
        'cmdQuit
        '
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(36, 59)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'btnUpdate
        '
        Me.btnUpdate.AutoSize = False
        Me.btnUpdate.Image = CType(resources.GetObject("btnUpdate.Image"), System.Drawing.Image)
        Me.btnUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(54, 56)
        Me.btnUpdate.Text = "Update/2"
        Me.btnUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'btnDefault
        '
        Me.btnDefault.Image = CType(resources.GetObject("btnDefault.Image"), System.Drawing.Image)
        Me.btnDefault.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDefault.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(89, 59)
        Me.btnDefault.Text = "Load Default/3"
        Me.btnDefault.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlpPreview
        '
        Me.tlpPreview.AutoSize = True
        Me.tlpPreview.ColumnCount = 10
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPreview.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 812.0!))
        Me.tlpPreview.Location = New System.Drawing.Point(3, 20)
        Me.tlpPreview.Name = "tlpPreview"
        Me.tlpPreview.RowCount = 1
        Me.tlpPreview.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpPreview.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpPreview.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpPreview.Size = New System.Drawing.Size(992, 50)
        Me.tlpPreview.TabIndex = 273
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 17)
        Me.Label1.TabIndex = 272
        Me.Label1.Text = "Autocat Preview"
        '
        'pnlShortcuts
        '
        Me.pnlShortcuts.AutoScroll = True
        Me.pnlShortcuts.Location = New System.Drawing.Point(3, 176)
        Me.pnlShortcuts.Name = "pnlShortcuts"
        Me.pnlShortcuts.Size = New System.Drawing.Size(245, 501)
        Me.pnlShortcuts.TabIndex = 274
        '
        'pnlIcons
        '
        Me.pnlIcons.BackColor = System.Drawing.Color.White
        Me.pnlIcons.Enabled = False
        Me.pnlIcons.Location = New System.Drawing.Point(360, 176)
        Me.pnlIcons.Name = "pnlIcons"
        Me.pnlIcons.Size = New System.Drawing.Size(635, 113)
        Me.pnlIcons.TabIndex = 275
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvAvailableProducts)
        Me.Panel2.Location = New System.Drawing.Point(360, 322)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(290, 355)
        Me.Panel2.TabIndex = 276
        '
        'dgvAvailableProducts
        '
        Me.dgvAvailableProducts.AllowUserToAddRows = False
        Me.dgvAvailableProducts.AllowUserToDeleteRows = False
        Me.dgvAvailableProducts.AllowUserToResizeColumns = False
        Me.dgvAvailableProducts.AllowUserToResizeRows = False
        Me.dgvAvailableProducts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAvailableProducts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAvailableProducts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAvailableProducts.Enabled = False
        Me.dgvAvailableProducts.Location = New System.Drawing.Point(0, 0)
        Me.dgvAvailableProducts.Name = "dgvAvailableProducts"
        Me.dgvAvailableProducts.Size = New System.Drawing.Size(290, 355)
        Me.dgvAvailableProducts.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgvSelectedProducts)
        Me.Panel3.Location = New System.Drawing.Point(705, 295)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(290, 382)
        Me.Panel3.TabIndex = 276
        '
        'dgvSelectedProducts
        '
        Me.dgvSelectedProducts.AllowUserToAddRows = False
        Me.dgvSelectedProducts.AllowUserToDeleteRows = False
        Me.dgvSelectedProducts.AllowUserToResizeColumns = False
        Me.dgvSelectedProducts.AllowUserToResizeRows = False
        Me.dgvSelectedProducts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSelectedProducts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSelectedProducts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSelectedProducts.Enabled = False
        Me.dgvSelectedProducts.Location = New System.Drawing.Point(0, 0)
        Me.dgvSelectedProducts.Name = "dgvSelectedProducts"
        Me.dgvSelectedProducts.Size = New System.Drawing.Size(290, 382)
        Me.dgvSelectedProducts.TabIndex = 0
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.FlatAppearance.BorderSize = 0
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.btnRemove.Location = New System.Drawing.Point(660, 452)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(32, 32)
        Me.btnRemove.TabIndex = 279
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(660, 414)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(32, 32)
        Me.btnAdd.TabIndex = 278
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnCancelEdit
        '
        Me.btnCancelEdit.Location = New System.Drawing.Point(9, 90)
        Me.btnCancelEdit.Name = "btnCancelEdit"
        Me.btnCancelEdit.Size = New System.Drawing.Size(100, 25)
        Me.btnCancelEdit.TabIndex = 281
        Me.btnCancelEdit.Text = "Cancel"
        Me.btnCancelEdit.UseVisualStyleBackColor = True
        Me.btnCancelEdit.Visible = False
        '
        'txtBtnName
        '
        Me.txtBtnName.Location = New System.Drawing.Point(9, 59)
        Me.txtBtnName.MaxLength = 10
        Me.txtBtnName.Name = "txtBtnName"
        Me.txtBtnName.Size = New System.Drawing.Size(100, 20)
        Me.txtBtnName.TabIndex = 282
        Me.txtBtnName.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(667, 709)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(328, 21)
        Me.ComboBox2.TabIndex = 283
        Me.ComboBox2.Visible = False
        '
        'pnlPreview
        '
        Me.pnlPreview.Controls.Add(Me.btnUpdateButton)
        Me.pnlPreview.Controls.Add(Me.txtBtnName)
        Me.pnlPreview.Controls.Add(Me.btnCancelEdit)
        Me.pnlPreview.Location = New System.Drawing.Point(245, 176)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(118, 148)
        Me.pnlPreview.TabIndex = 284
        '
        'btnUpdateButton
        '
        Me.btnUpdateButton.Location = New System.Drawing.Point(8, 117)
        Me.btnUpdateButton.Name = "btnUpdateButton"
        Me.btnUpdateButton.Size = New System.Drawing.Size(100, 25)
        Me.btnUpdateButton.TabIndex = 283
        Me.btnUpdateButton.Text = "Update"
        Me.btnUpdateButton.UseVisualStyleBackColor = True
        Me.btnUpdateButton.Visible = False
        '
        'chkUseCustom
        '
        Me.chkUseCustom.AutoSize = True
        Me.chkUseCustom.Location = New System.Drawing.Point(253, 705)
        Me.chkUseCustom.Name = "chkUseCustom"
        Me.chkUseCustom.Size = New System.Drawing.Size(109, 17)
        Me.chkUseCustom.TabIndex = 285
        Me.chkUseCustom.Text = "Turn off shortcuts"
        Me.chkUseCustom.UseVisualStyleBackColor = True
        '
        'cmbSubGrps
        '
        Me.cmbSubGrps.Enabled = False
        Me.cmbSubGrps.FormattingEnabled = True
        Me.cmbSubGrps.Location = New System.Drawing.Point(360, 295)
        Me.cmbSubGrps.Name = "cmbSubGrps"
        Me.cmbSubGrps.Size = New System.Drawing.Size(290, 21)
        Me.cmbSubGrps.Sorted = True
        Me.cmbSubGrps.TabIndex = 280
        '
        'frmShortcutsSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1007, 742)
        Me.Controls.Add(Me.chkUseCustom)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.cmbSubGrps)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlIcons)
        Me.Controls.Add(Me.tlpPreview)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlShortcuts)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.pnlPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmShortcutsSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Shortcuts Setup"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvAvailableProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgvSelectedProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPreview.ResumeLayout(False)
        Me.pnlPreview.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlpPreview As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlShortcuts As System.Windows.Forms.Panel
    Friend WithEvents pnlIcons As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents cmbSubGrps As SYBEMEXCombo
    Friend WithEvents dgvAvailableProducts As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSelectedProducts As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancelEdit As System.Windows.Forms.Button
    Friend WithEvents txtBtnName As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkUseCustom As System.Windows.Forms.CheckBox
    Friend WithEvents btnUpdateButton As System.Windows.Forms.Button
End Class
End Namespace
