Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImage))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdClose = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdEmail = New System.Windows.Forms.ToolStripButton()
        Me.tssCommand2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdPrint = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdInclude = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdInclude = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrev = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.tdbAPartInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblimages = New System.Windows.Forms.Label()
        Me.cmdPicF = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdClose, Me.tsscmdClose, Me.cmdEmail, Me.tssCommand2, Me.cmdPrint, Me.tsscmdPrint, Me.cmdInclude, Me.tsscmdInclude, Me.cmdPrev, Me.ToolStripSeparator1, Me.cmdNext})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 474)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(531, 57)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "SybemexToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'cmdClose
        '
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 54)
        Me.cmdClose.Text = "Close"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdClose
        '
        Me.tsscmdClose.Name = "tsscmdClose"
        Me.tsscmdClose.Size = New System.Drawing.Size(6, 57)
        '
        'cmdEmail
        '
        Me.cmdEmail.Image = CType(resources.GetObject("cmdEmail.Image"), System.Drawing.Image)
        Me.cmdEmail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(51, 54)
        Me.cmdEmail.Text = "Email/2"
        Me.cmdEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssCommand2
        '
        Me.tssCommand2.Name = "tssCommand2"
        Me.tssCommand2.Size = New System.Drawing.Size(6, 57)
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(47, 54)
        Me.cmdPrint.Text = "Print/3"
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdPrint
        '
        Me.tsscmdPrint.Name = "tsscmdPrint"
        Me.tsscmdPrint.Size = New System.Drawing.Size(6, 57)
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
        Me.cmdInclude.Visible = False
        '
        'tsscmdInclude
        '
        Me.tsscmdInclude.Name = "tsscmdInclude"
        Me.tsscmdInclude.Size = New System.Drawing.Size(6, 57)
        '
        'cmdPrev
        '
        Me.cmdPrev.Image = CType(resources.GetObject("cmdPrev.Image"), System.Drawing.Image)
        Me.cmdPrev.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPrev.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(45, 54)
        Me.cmdPrev.Text = "Prev/4"
        Me.cmdPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrev.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 57)
        '
        'cmdNext
        '
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(46, 54)
        Me.cmdNext.Text = "Next/5"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdNext.Visible = False
        '
        'tdbAPartInfo
        '
        Me.tdbAPartInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tdbAPartInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbAPartInfo.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.tdbAPartInfo.ExtendLastCol = True
        Me.tdbAPartInfo.Location = New System.Drawing.Point(233, 745)
        Me.tdbAPartInfo.Name = "tdbAPartInfo"
        Me.tdbAPartInfo.Rows.DefaultSize = 19
        Me.tdbAPartInfo.Size = New System.Drawing.Size(615, 70)
        Me.tdbAPartInfo.StyleInfo = resources.GetString("tdbAPartInfo.StyleInfo")
        Me.tdbAPartInfo.TabIndex = 3
        Me.tdbAPartInfo.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(356, 514)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 19)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'lblimages
        '
        Me.lblimages.Location = New System.Drawing.Point(356, 495)
        Me.lblimages.Name = "lblimages"
        Me.lblimages.Size = New System.Drawing.Size(165, 19)
        Me.lblimages.TabIndex = 7
        Me.lblimages.Text = "Label1"
        Me.lblimages.Visible = False
        '
        'cmdPicF
        '
        Me.cmdPicF.Enabled = False
        Me.cmdPicF.Location = New System.Drawing.Point(318, 491)
        Me.cmdPicF.Name = "cmdPicF"
        Me.cmdPicF.Size = New System.Drawing.Size(21, 21)
        Me.cmdPicF.TabIndex = 6
        Me.cmdPicF.TabStop = False
        Me.cmdPicF.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(531, 474)
        Me.WebBrowser1.TabIndex = 250
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(356, 474)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 19)
        Me.Label1.TabIndex = 251
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'frmImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 531)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.cmdPicF)
        Me.Controls.Add(Me.tdbAPartInfo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblimages)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmImage"
        Me.Text = "Image Preview"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SybemexToolStrip1 As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdClose As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCommand2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsscmdInclude As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblimages As System.Windows.Forms.Label
    Friend WithEvents cmdPicF As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdInclude As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tdbAPartInfo As SYBEMEXFlexGrid
End Class
End Namespace
