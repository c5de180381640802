Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdModelsearch = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdModelsearch = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdRefresh = New System.Windows.Forms.ToolStripSeparator()
        Me.frmModelSearch = New System.Windows.Forms.GroupBox()
        Me.imgInfo = New System.Windows.Forms.PictureBox()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.optSupp = New System.Windows.Forms.RadioButton()
        Me.optModel = New System.Windows.Forms.RadioButton()
        Me.optExclude = New System.Windows.Forms.RadioButton()
        Me.optInclude = New System.Windows.Forms.RadioButton()
        Me.txtModSearch = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.frmModelSearch.SuspendLayout()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdHelp, Me.tsscmdHelp, Me.cmdModelsearch, Me.tsscmdModelsearch, Me.cmdRefresh, Me.tsscmdRefresh})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 215)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(337, 57)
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
        'cmdHelp
        '
        Me.cmdHelp.AutoSize = False
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(54, 56)
        Me.cmdHelp.Text = "Help/1"
        Me.cmdHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdHelp
        '
        Me.tsscmdHelp.Name = "tsscmdHelp"
        Me.tsscmdHelp.Size = New System.Drawing.Size(6, 57)
        '
        'cmdModelsearch
        '
        Me.cmdModelsearch.AutoSize = False
        Me.cmdModelsearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdModelsearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdModelsearch.Name = "cmdModelsearch"
        Me.cmdModelsearch.Size = New System.Drawing.Size(54, 56)
        Me.cmdModelsearch.Text = "Display/2"
        Me.cmdModelsearch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdModelsearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdModelsearch
        '
        Me.tsscmdModelsearch.Name = "tsscmdModelsearch"
        Me.tsscmdModelsearch.Size = New System.Drawing.Size(6, 57)
        '
        'cmdRefresh
        '
        Me.cmdRefresh.AutoSize = False
        Me.cmdRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(54, 56)
        Me.cmdRefresh.Text = "Refresh/3"
        Me.cmdRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdRefresh
        '
        Me.tsscmdRefresh.Name = "tsscmdRefresh"
        Me.tsscmdRefresh.Size = New System.Drawing.Size(6, 57)
        '
        'frmModelSearch
        '
        Me.frmModelSearch.Controls.Add(Me.imgInfo)
        Me.frmModelSearch.Controls.Add(Me.pnlOptions)
        Me.frmModelSearch.Controls.Add(Me.optExclude)
        Me.frmModelSearch.Controls.Add(Me.optInclude)
        Me.frmModelSearch.Controls.Add(Me.txtModSearch)
        Me.frmModelSearch.Controls.Add(Me.Label3)
        Me.frmModelSearch.Controls.Add(Me.Label2)
        Me.frmModelSearch.Controls.Add(Me.lblInfo)
        Me.frmModelSearch.Location = New System.Drawing.Point(2, -3)
        Me.frmModelSearch.Name = "frmModelSearch"
        Me.frmModelSearch.Size = New System.Drawing.Size(333, 214)
        Me.frmModelSearch.TabIndex = 0
        Me.frmModelSearch.TabStop = False
        '
        'imgInfo
        '
        Me.imgInfo.Location = New System.Drawing.Point(24, 19)
        Me.imgInfo.Name = "imgInfo"
        Me.imgInfo.Size = New System.Drawing.Size(32, 32)
        Me.imgInfo.TabIndex = 15
        Me.imgInfo.TabStop = False
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.optSupp)
        Me.pnlOptions.Controls.Add(Me.optModel)
        Me.pnlOptions.Location = New System.Drawing.Point(2, 60)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(327, 41)
        Me.pnlOptions.TabIndex = 14
        Me.pnlOptions.Text = "Frame1"
        '
        'optSupp
        '
        Me.optSupp.Location = New System.Drawing.Point(166, 16)
        Me.optSupp.Name = "optSupp"
        Me.optSupp.Size = New System.Drawing.Size(133, 17)
        Me.optSupp.TabIndex = 15
        Me.optSupp.Text = "Search Supplier details"
        Me.optSupp.Visible = False
        '
        'optModel
        '
        Me.optModel.Checked = True
        Me.optModel.Location = New System.Drawing.Point(30, 16)
        Me.optModel.Name = "optModel"
        Me.optModel.Size = New System.Drawing.Size(123, 17)
        Me.optModel.TabIndex = 14
        Me.optModel.TabStop = True
        Me.optModel.Text = "Search Model details"
        Me.optModel.Visible = False
        '
        'optExclude
        '
        Me.optExclude.Location = New System.Drawing.Point(167, 160)
        Me.optExclude.Name = "optExclude"
        Me.optExclude.Size = New System.Drawing.Size(71, 17)
        Me.optExclude.TabIndex = 2
        Me.optExclude.Text = "Exclude"
        '
        'optInclude
        '
        Me.optInclude.Checked = True
        Me.optInclude.Location = New System.Drawing.Point(93, 160)
        Me.optInclude.Name = "optInclude"
        Me.optInclude.Size = New System.Drawing.Size(71, 17)
        Me.optInclude.TabIndex = 1
        Me.optInclude.TabStop = True
        Me.optInclude.Text = "Include"
        '
        'txtModSearch
        '
        Me.txtModSearch.Location = New System.Drawing.Point(81, 107)
        Me.txtModSearch.Name = "txtModSearch"
        Me.txtModSearch.Size = New System.Drawing.Size(172, 22)
        Me.txtModSearch.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(129, 365)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Description"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(129, 338)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Position"
        Me.Label2.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(92, 24)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(214, 27)
        Me.lblInfo.TabIndex = 7
        Me.lblInfo.Text = "Enter your search text to refine your Model/Supplier details information."
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 272)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.frmModelSearch)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmSearch"
        Me.Text = "Search Model details"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.frmModelSearch.ResumeLayout(False)
        Me.frmModelSearch.PerformLayout()
        CType(Me.imgInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdModelsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdModelsearch As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdRefresh As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents frmModelSearch As System.Windows.Forms.GroupBox
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
    Friend WithEvents optSupp As System.Windows.Forms.RadioButton
    Friend WithEvents optModel As System.Windows.Forms.RadioButton
    Friend WithEvents optExclude As System.Windows.Forms.RadioButton
    Friend WithEvents optInclude As System.Windows.Forms.RadioButton
    Friend WithEvents txtModSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents imgInfo As System.Windows.Forms.PictureBox
End Class
End Namespace
