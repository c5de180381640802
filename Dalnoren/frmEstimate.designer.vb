Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstimate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEstimate))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdCancel = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdDelete = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdECPPost = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdECPPost = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdAdd = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.fraAdd = New System.Windows.Forms.GroupBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.txtAddPrt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tdbAPartInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.lblPFnd = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.fraAdd.SuspendLayout()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdCancel, Me.tsscmdCancel, Me.cmdDelete, Me.tsscmdDelete, Me.cmdECPPost, Me.tsscmdECPPost, Me.cmdAdd, Me.tsscmdAdd, Me.cmdPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 322)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(625, 57)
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
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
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
        'cmdCancel
        '
        Me.cmdCancel.AutoSize = False
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(54, 56)
        Me.cmdCancel.Text = "Cancel/2"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCancel.Visible = False
        '
        'tsscmdCancel
        '
        Me.tsscmdCancel.Name = "tsscmdCancel"
        Me.tsscmdCancel.Size = New System.Drawing.Size(6, 57)
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(71, 54)
        Me.cmdDelete.Text = "Rem Line/3"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDelete.Visible = False
        '
        'tsscmdDelete
        '
        Me.tsscmdDelete.Name = "tsscmdDelete"
        Me.tsscmdDelete.Size = New System.Drawing.Size(6, 57)
        '
        'cmdECPPost
        '
        Me.cmdECPPost.Image = CType(resources.GetObject("cmdECPPost.Image"), System.Drawing.Image)
        Me.cmdECPPost.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdECPPost.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdECPPost.Name = "cmdECPPost"
        Me.cmdECPPost.Size = New System.Drawing.Size(45, 54)
        Me.cmdECPPost.Text = "Post/4"
        Me.cmdECPPost.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdECPPost.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdECPPost.Visible = False
        '
        'tsscmdECPPost
        '
        Me.tsscmdECPPost.Name = "tsscmdECPPost"
        Me.tsscmdECPPost.Size = New System.Drawing.Size(6, 57)
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(73, 54)
        Me.cmdAdd.Text = "Add Parts/5"
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAdd.Visible = False
        '
        'tsscmdAdd
        '
        Me.tsscmdAdd.Name = "tsscmdAdd"
        Me.tsscmdAdd.Size = New System.Drawing.Size(6, 57)
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(47, 54)
        Me.cmdPrint.Text = "Print/6"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrint.Visible = False
        '
        'fraAdd
        '
        Me.fraAdd.Controls.Add(Me.cmdSearch)
        Me.fraAdd.Controls.Add(Me.List1)
        Me.fraAdd.Controls.Add(Me.txtAddPrt)
        Me.fraAdd.Controls.Add(Me.Label1)
        Me.fraAdd.Location = New System.Drawing.Point(638, 20)
        Me.fraAdd.Name = "fraAdd"
        Me.fraAdd.Size = New System.Drawing.Size(623, 322)
        Me.fraAdd.TabIndex = 10
        Me.fraAdd.TabStop = False
        Me.fraAdd.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
        Me.cmdSearch.Location = New System.Drawing.Point(349, 33)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(55, 54)
        Me.cmdSearch.TabIndex = 13
        Me.cmdSearch.TabStop = False
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ItemHeight = 14
        Me.List1.Location = New System.Drawing.Point(20, 95)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(586, 200)
        Me.List1.TabIndex = 12
        '
        'txtAddPrt
        '
        Me.txtAddPrt.Location = New System.Drawing.Point(153, 50)
        Me.txtAddPrt.Name = "txtAddPrt"
        Me.txtAddPrt.Size = New System.Drawing.Size(185, 22)
        Me.txtAddPrt.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(80, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Part Number"
        '
        'tdbAPartInfo
        '
        Me.tdbAPartInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbAPartInfo.ColumnInfo = "5,0,0,0,0,95,Columns:"
        Me.tdbAPartInfo.ExtendLastCol = True
        Me.tdbAPartInfo.Location = New System.Drawing.Point(2, 2)
        Me.tdbAPartInfo.Name = "tdbAPartInfo"
        Me.tdbAPartInfo.Rows.Count = 1
        Me.tdbAPartInfo.Rows.DefaultSize = 19
        Me.tdbAPartInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.tdbAPartInfo.Size = New System.Drawing.Size(622, 319)
        Me.tdbAPartInfo.StyleInfo = resources.GetString("tdbAPartInfo.StyleInfo")
        Me.tdbAPartInfo.TabIndex = 0
        Me.tdbAPartInfo.TabStop = False
        '
        'lblPFnd
        '
        Me.lblPFnd.AutoSize = True
        Me.lblPFnd.ForeColor = System.Drawing.Color.Navy
        Me.lblPFnd.Location = New System.Drawing.Point(495, 329)
        Me.lblPFnd.Name = "lblPFnd"
        Me.lblPFnd.Size = New System.Drawing.Size(129, 13)
        Me.lblPFnd.TabIndex = 4
        Me.lblPFnd.Text = "Total parts included = 0"
        Me.lblPFnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmEstimate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 379)
        Me.Controls.Add(Me.fraAdd)
        Me.Controls.Add(Me.tdbAPartInfo)
        Me.Controls.Add(Me.lblPFnd)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEstimate"
        Me.Text = "Included"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.fraAdd.ResumeLayout(False)
        Me.fraAdd.PerformLayout()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdCancel As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDelete As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdECPPost As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdECPPost As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdAdd As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents fraAdd As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents txtAddPrt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tdbAPartInfo As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents lblPFnd As System.Windows.Forms.Label
End Class
End Namespace
