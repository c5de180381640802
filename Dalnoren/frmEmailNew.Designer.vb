Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmailNew))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdClose = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSend = New System.Windows.Forms.ToolStripButton()
        Me.tssCommand2 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtReqd = New System.Windows.Forms.TextBox()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.txtOrder = New System.Windows.Forms.TextBox()
        Me.cmbTo = New System.Windows.Forms.ComboBox()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.txtAddText = New System.Windows.Forms.TextBox()
        Me.txtSendTo = New System.Windows.Forms.TextBox()
        Me.lblDateParts = New System.Windows.Forms.Label()
        Me.lblBranchName = New System.Windows.Forms.Label()
        Me.lblOrderNo = New System.Windows.Forms.Label()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.lblText = New System.Windows.Forms.Label()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdClose, Me.tsscmdClose, Me.cmdSend, Me.tssCommand2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 253)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(428, 57)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'cmdSend
        '
        Me.cmdSend.Image = CType(resources.GetObject("cmdSend.Image"), System.Drawing.Image)
        Me.cmdSend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(48, 54)
        Me.cmdSend.Text = "Send/2"
        Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssCommand2
        '
        Me.tssCommand2.Name = "tssCommand2"
        Me.tssCommand2.Size = New System.Drawing.Size(6, 57)
        '
        'txtReqd
        '
        Me.txtReqd.Location = New System.Drawing.Point(243, 286)
        Me.txtReqd.Name = "txtReqd"
        Me.txtReqd.Size = New System.Drawing.Size(140, 22)
        Me.txtReqd.TabIndex = 14
        Me.txtReqd.Visible = False
        '
        'txtBranch
        '
        Me.txtBranch.Location = New System.Drawing.Point(244, 264)
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(140, 22)
        Me.txtBranch.TabIndex = 10
        Me.txtBranch.Visible = False
        '
        'txtOrder
        '
        Me.txtOrder.Location = New System.Drawing.Point(244, 241)
        Me.txtOrder.Name = "txtOrder"
        Me.txtOrder.Size = New System.Drawing.Size(140, 22)
        Me.txtOrder.TabIndex = 9
        Me.txtOrder.Visible = False
        '
        'cmbTo
        '
        Me.cmbTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTo.Location = New System.Drawing.Point(35, 377)
        Me.cmbTo.Name = "cmbTo"
        Me.cmbTo.Size = New System.Drawing.Size(336, 21)
        Me.cmbTo.TabIndex = 8
        Me.cmbTo.Visible = False
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(47, 16)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(337, 22)
        Me.txtFrom.TabIndex = 0
        '
        'txtAddText
        '
        Me.txtAddText.Location = New System.Drawing.Point(47, 98)
        Me.txtAddText.MaxLength = 240
        Me.txtAddText.Multiline = True
        Me.txtAddText.Name = "txtAddText"
        Me.txtAddText.Size = New System.Drawing.Size(337, 139)
        Me.txtAddText.TabIndex = 2
        '
        'txtSendTo
        '
        Me.txtSendTo.Location = New System.Drawing.Point(47, 57)
        Me.txtSendTo.Name = "txtSendTo"
        Me.txtSendTo.Size = New System.Drawing.Size(337, 22)
        Me.txtSendTo.TabIndex = 1
        '
        'lblDateParts
        '
        Me.lblDateParts.Location = New System.Drawing.Point(150, 289)
        Me.lblDateParts.Name = "lblDateParts"
        Me.lblDateParts.Size = New System.Drawing.Size(91, 13)
        Me.lblDateParts.TabIndex = 13
        Me.lblDateParts.Text = "Date Parts Reqd"
        Me.lblDateParts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateParts.Visible = False
        '
        'lblBranchName
        '
        Me.lblBranchName.Location = New System.Drawing.Point(155, 267)
        Me.lblBranchName.Name = "lblBranchName"
        Me.lblBranchName.Size = New System.Drawing.Size(86, 13)
        Me.lblBranchName.TabIndex = 12
        Me.lblBranchName.Text = "Branch Name"
        Me.lblBranchName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBranchName.Visible = False
        '
        'lblOrderNo
        '
        Me.lblOrderNo.Location = New System.Drawing.Point(155, 244)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(86, 13)
        Me.lblOrderNo.TabIndex = 11
        Me.lblOrderNo.Text = "Order Number"
        Me.lblOrderNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOrderNo.Visible = False
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Location = New System.Drawing.Point(47, 1)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(106, 13)
        Me.lblFrom.TabIndex = 7
        Me.lblFrom.Text = "From email address"
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Location = New System.Drawing.Point(47, 83)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(84, 13)
        Me.lblText.TabIndex = 6
        Me.lblText.Text = "Additional Text"
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(47, 42)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(48, 13)
        Me.lblTo.TabIndex = 5
        Me.lblTo.Text = "Send To"
        '
        'frmEmailNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 310)
        Me.Controls.Add(Me.txtReqd)
        Me.Controls.Add(Me.txtBranch)
        Me.Controls.Add(Me.txtOrder)
        Me.Controls.Add(Me.cmbTo)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.txtAddText)
        Me.Controls.Add(Me.txtSendTo)
        Me.Controls.Add(Me.lblDateParts)
        Me.Controls.Add(Me.lblBranchName)
        Me.Controls.Add(Me.lblOrderNo)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmailNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdClose As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCommand2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtReqd As System.Windows.Forms.TextBox
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents txtOrder As System.Windows.Forms.TextBox
    Friend WithEvents cmbTo As System.Windows.Forms.ComboBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtAddText As System.Windows.Forms.TextBox
    Friend WithEvents txtSendTo As System.Windows.Forms.TextBox
    Friend WithEvents lblDateParts As System.Windows.Forms.Label
    Friend WithEvents lblBranchName As System.Windows.Forms.Label
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
End Class
End Namespace
