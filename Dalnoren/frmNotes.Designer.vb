Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotes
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotes))
        Me.fraNotes = New System.Windows.Forms.GroupBox()
        Me.txtPart = New System.Windows.Forms.TextBox()
        Me.txtCatalogueSection = New System.Windows.Forms.TextBox()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.cmbNtProduct = New System.Windows.Forms.ComboBox()
        Me.cmbNtSupplier = New System.Windows.Forms.ComboBox()
        Me.cmbNtMfg = New System.Windows.Forms.ComboBox()
        Me.GrdSNote = New Dalnoren.SYBEMEXFlexGrid()
        Me.lblSharedNotes = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNtClose = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdNtClose = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNtUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdNtUpdate = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolTipGrid = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraNotes.SuspendLayout()
        CType(Me.GrdSNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraNotes
        '
        Me.fraNotes.Controls.Add(Me.txtPart)
        Me.fraNotes.Controls.Add(Me.txtCatalogueSection)
        Me.fraNotes.Controls.Add(Me.txtModel)
        Me.fraNotes.Controls.Add(Me.cmbNtProduct)
        Me.fraNotes.Controls.Add(Me.cmbNtSupplier)
        Me.fraNotes.Controls.Add(Me.cmbNtMfg)
        Me.fraNotes.Controls.Add(Me.GrdSNote)
        Me.fraNotes.Controls.Add(Me.lblSharedNotes)
        Me.fraNotes.Controls.Add(Me.Label45)
        Me.fraNotes.Controls.Add(Me.Label44)
        Me.fraNotes.Controls.Add(Me.Label43)
        Me.fraNotes.Controls.Add(Me.Label42)
        Me.fraNotes.Controls.Add(Me.Label41)
        Me.fraNotes.Controls.Add(Me.Label40)
        Me.fraNotes.Controls.Add(Me.ToolStrip1)
        Me.fraNotes.Location = New System.Drawing.Point(3, -1)
        Me.fraNotes.Name = "fraNotes"
        Me.fraNotes.Size = New System.Drawing.Size(677, 197)
        Me.fraNotes.TabIndex = 61
        Me.fraNotes.TabStop = False
        Me.fraNotes.Text = "Notes details"
        '
        'txtPart
        '
        Me.txtPart.Location = New System.Drawing.Point(539, 320)
        Me.txtPart.Name = "txtPart"
        Me.txtPart.Size = New System.Drawing.Size(218, 22)
        Me.txtPart.TabIndex = 72
        Me.txtPart.Visible = False
        '
        'txtCatalogueSection
        '
        Me.txtCatalogueSection.Location = New System.Drawing.Point(539, 291)
        Me.txtCatalogueSection.Name = "txtCatalogueSection"
        Me.txtCatalogueSection.Size = New System.Drawing.Size(218, 22)
        Me.txtCatalogueSection.TabIndex = 71
        Me.txtCatalogueSection.Visible = False
        '
        'txtModel
        '
        Me.txtModel.Location = New System.Drawing.Point(539, 262)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(218, 22)
        Me.txtModel.TabIndex = 70
        Me.txtModel.Visible = False
        '
        'cmbNtProduct
        '
        Me.cmbNtProduct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNtProduct.Location = New System.Drawing.Point(194, 320)
        Me.cmbNtProduct.Name = "cmbNtProduct"
        Me.cmbNtProduct.Size = New System.Drawing.Size(218, 21)
        Me.cmbNtProduct.TabIndex = 69
        Me.cmbNtProduct.Visible = False
        '
        'cmbNtSupplier
        '
        Me.cmbNtSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNtSupplier.Location = New System.Drawing.Point(194, 291)
        Me.cmbNtSupplier.Name = "cmbNtSupplier"
        Me.cmbNtSupplier.Size = New System.Drawing.Size(218, 21)
        Me.cmbNtSupplier.TabIndex = 68
        Me.cmbNtSupplier.Visible = False
        '
        'cmbNtMfg
        '
        Me.cmbNtMfg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNtMfg.Location = New System.Drawing.Point(194, 262)
        Me.cmbNtMfg.Name = "cmbNtMfg"
        Me.cmbNtMfg.Size = New System.Drawing.Size(218, 21)
        Me.cmbNtMfg.TabIndex = 67
        Me.cmbNtMfg.Visible = False
        '
        'GrdSNote
        '
        Me.GrdSNote.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.GrdSNote.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.GrdSNote.ColumnInfo = resources.GetString("GrdSNote.ColumnInfo")
        Me.GrdSNote.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.GrdSNote.ExtendLastCol = True
        Me.GrdSNote.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.GrdSNote.Location = New System.Drawing.Point(5, 13)
        Me.GrdSNote.Name = "GrdSNote"
        Me.GrdSNote.Rows.Count = 1
        Me.GrdSNote.Rows.DefaultSize = 21
        Me.GrdSNote.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.GrdSNote.Size = New System.Drawing.Size(668, 127)
        Me.GrdSNote.StyleInfo = resources.GetString("GrdSNote.StyleInfo")
        Me.GrdSNote.TabIndex = 92
        Me.GrdSNote.TabStop = False
        '
        'lblSharedNotes
        '
        Me.lblSharedNotes.AutoSize = True
        Me.lblSharedNotes.ForeColor = System.Drawing.Color.Navy
        Me.lblSharedNotes.Location = New System.Drawing.Point(253, 162)
        Me.lblSharedNotes.Name = "lblSharedNotes"
        Me.lblSharedNotes.Size = New System.Drawing.Size(111, 13)
        Me.lblSharedNotes.TabIndex = 230
        Me.lblSharedNotes.Text = "Shared Notes with : "
        Me.lblSharedNotes.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSharedNotes.Visible = False
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(428, 323)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(64, 13)
        Me.Label45.TabIndex = 66
        Me.Label45.Text = "Part Number"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label45.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(427, 294)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 13)
        Me.Label44.TabIndex = 65
        Me.Label44.Text = "Catalogue Section"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.Visible = False
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(427, 265)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(64, 13)
        Me.Label43.TabIndex = 64
        Me.Label43.Text = "Model"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label43.Visible = False
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(115, 323)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(64, 13)
        Me.Label42.TabIndex = 63
        Me.Label42.Text = "Product Line"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label42.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(116, 294)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(50, 13)
        Me.Label41.TabIndex = 62
        Me.Label41.Text = "Supplier"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(116, 265)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(77, 13)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "Manufacturer"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label40.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdNtClose, Me.tsscmdNtClose, Me.cmdNtUpdate, Me.tsscmdNtUpdate})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 140)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(677, 55)
        Me.ToolStrip1.TabIndex = 251
        Me.ToolStrip1.Text = "SybemexToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 55)
        '
        'cmdNtClose
        '
        Me.cmdNtClose.AutoSize = False
        Me.cmdNtClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNtClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNtClose.Name = "cmdNtClose"
        Me.cmdNtClose.Size = New System.Drawing.Size(54, 53)
        Me.cmdNtClose.Text = "Close"
        Me.cmdNtClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNtClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdNtClose
        '
        Me.tsscmdNtClose.Name = "tsscmdNtClose"
        Me.tsscmdNtClose.Size = New System.Drawing.Size(6, 55)
        '
        'cmdNtUpdate
        '
        Me.cmdNtUpdate.AutoSize = False
        Me.cmdNtUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNtUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNtUpdate.Name = "cmdNtUpdate"
        Me.cmdNtUpdate.Size = New System.Drawing.Size(54, 53)
        Me.cmdNtUpdate.Text = "Update/2"
        Me.cmdNtUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNtUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNtUpdate.Visible = False
        '
        'tsscmdNtUpdate
        '
        Me.tsscmdNtUpdate.Name = "tsscmdNtUpdate"
        Me.tsscmdNtUpdate.Size = New System.Drawing.Size(6, 55)
        Me.tsscmdNtUpdate.Visible = False
        '
        'frmNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 197)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraNotes)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotes"
        Me.Text = "Notes details"
        Me.fraNotes.ResumeLayout(False)
        Me.fraNotes.PerformLayout()
        CType(Me.GrdSNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraNotes As System.Windows.Forms.GroupBox
    Friend WithEvents txtPart As System.Windows.Forms.TextBox
    Friend WithEvents txtCatalogueSection As System.Windows.Forms.TextBox
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents cmbNtProduct As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNtSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNtMfg As System.Windows.Forms.ComboBox
    Friend WithEvents GrdSNote As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents lblSharedNotes As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdNtClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdNtClose As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdNtUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdNtUpdate As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTipGrid As System.Windows.Forms.ToolTip
End Class
End Namespace
