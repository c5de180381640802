Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFitTimes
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator
        Me.cmdCalc = New System.Windows.Forms.ToolStripButton
        Me.tsscmdCalc = New System.Windows.Forms.ToolStripSeparator
        Me.cmdGetParts = New System.Windows.Forms.ToolStripButton
        Me.tsscmdGetParts = New System.Windows.Forms.ToolStripSeparator
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.tsscmdCancel = New System.Windows.Forms.ToolStripSeparator
        Me.Command1 = New System.Windows.Forms.Button
        Me.txtLab = New System.Windows.Forms.TextBox
        Me.cmbLab = New System.Windows.Forms.ComboBox
        Me.lstFollowUP = New System.Windows.Forms.ListBox
        Me.lstSelWork = New System.Windows.Forms.ListBox
        Me.lstRes2 = New System.Windows.Forms.ListBox
        Me.lstRes = New System.Windows.Forms.ListBox
        Me.lstRepCats = New System.Windows.Forms.ListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblTotTime = New System.Windows.Forms.Label
        Me.lblLabTot = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdCalc, Me.tsscmdCalc, Me.cmdGetParts, Me.tsscmdGetParts, Me.cmdCancel, Me.tsscmdCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 565)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(1096, 57)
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
        Me.cmdQuit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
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
        'cmdCalc
        '
        Me.cmdCalc.AutoSize = False
        Me.cmdCalc.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(70, 56)
        Me.cmdCalc.Text = "Calculate/2"
        Me.cmdCalc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsscmdCalc
        '
        Me.tsscmdCalc.Name = "tsscmdCalc"
        Me.tsscmdCalc.Size = New System.Drawing.Size(6, 57)
        '
        'cmdGetParts
        '
        Me.cmdGetParts.AutoSize = False
        Me.cmdGetParts.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdGetParts.Name = "cmdGetParts"
        Me.cmdGetParts.Size = New System.Drawing.Size(68, 56)
        Me.cmdGetParts.Text = "Get Parts/3"
        Me.cmdGetParts.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsscmdGetParts
        '
        Me.tsscmdGetParts.Name = "tsscmdGetParts"
        Me.tsscmdGetParts.Size = New System.Drawing.Size(6, 57)
        '
        'cmdCancel
        '
        Me.cmdCancel.AutoSize = False
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(58, 56)
        Me.cmdCancel.Text = "Cancel/4"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsscmdCancel
        '
        Me.tsscmdCancel.Name = "tsscmdCancel"
        Me.tsscmdCancel.Size = New System.Drawing.Size(6, 57)
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(489, 639)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(150, 19)
        Me.Command1.TabIndex = 17
        Me.Command1.Text = "get labour rates"
        Me.Command1.Visible = False
        '
        'txtLab
        '
        Me.txtLab.Enabled = False
        Me.txtLab.Location = New System.Drawing.Point(711, 554)
        Me.txtLab.Name = "txtLab"
        Me.txtLab.Size = New System.Drawing.Size(51, 22)
        Me.txtLab.TabIndex = 16
        Me.txtLab.Text = "123"
        '
        'cmbLab
        '
        Me.cmbLab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLab.Location = New System.Drawing.Point(401, 557)
        Me.cmbLab.Name = "cmbLab"
        Me.cmbLab.Size = New System.Drawing.Size(181, 21)
        Me.cmbLab.TabIndex = 13
        Me.cmbLab.Visible = False
        '
        'lstFollowUP
        '
        Me.lstFollowUP.Location = New System.Drawing.Point(761, 336)
        Me.lstFollowUP.Name = "lstFollowUP"
        Me.lstFollowUP.Size = New System.Drawing.Size(331, 212)
        Me.lstFollowUP.Sorted = True
        Me.lstFollowUP.TabIndex = 9
        '
        'lstSelWork
        '
        Me.lstSelWork.Location = New System.Drawing.Point(399, 336)
        Me.lstSelWork.Name = "lstSelWork"
        Me.lstSelWork.Size = New System.Drawing.Size(358, 212)
        Me.lstSelWork.Sorted = True
        Me.lstSelWork.TabIndex = 7
        '
        'lstRes2
        '
        Me.lstRes2.Location = New System.Drawing.Point(761, 24)
        Me.lstRes2.Name = "lstRes2"
        Me.lstRes2.Size = New System.Drawing.Size(331, 290)
        Me.lstRes2.Sorted = True
        Me.lstRes2.TabIndex = 5
        '
        'lstRes
        '
        Me.lstRes.Location = New System.Drawing.Point(399, 24)
        Me.lstRes.Name = "lstRes"
        Me.lstRes.Size = New System.Drawing.Size(359, 290)
        Me.lstRes.Sorted = True
        Me.lstRes.TabIndex = 3
        '
        'lstRepCats
        '
        Me.lstRepCats.Location = New System.Drawing.Point(6, 24)
        Me.lstRepCats.Name = "lstRepCats"
        Me.lstRepCats.Size = New System.Drawing.Size(387, 524)
        Me.lstRepCats.Sorted = True
        Me.lstRepCats.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(761, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(154, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Labour Operations Selection"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(594, 557)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 15)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Labour Price P/H"
        '
        'lblTotTime
        '
        Me.lblTotTime.AutoSize = True
        Me.lblTotTime.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotTime.Location = New System.Drawing.Point(594, 576)
        Me.lblTotTime.Name = "lblTotTime"
        Me.lblTotTime.Size = New System.Drawing.Size(96, 15)
        Me.lblTotTime.TabIndex = 14
        Me.lblTotTime.Text = "Total Time     = 0"
        '
        'lblLabTot
        '
        Me.lblLabTot.AutoSize = True
        Me.lblLabTot.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabTot.Location = New System.Drawing.Point(594, 596)
        Me.lblLabTot.Name = "lblLabTot"
        Me.lblLabTot.Size = New System.Drawing.Size(97, 15)
        Me.lblLabTot.TabIndex = 11
        Me.lblLabTot.Text = "Labour Total  = 0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(761, 320)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Follow up work"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(399, 319)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Selected Work"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(399, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Labour Operations Sub Category"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Labour Operations"
        '
        'frmFitTimes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1096, 622)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.txtLab)
        Me.Controls.Add(Me.cmbLab)
        Me.Controls.Add(Me.lstFollowUP)
        Me.Controls.Add(Me.lstSelWork)
        Me.Controls.Add(Me.lstRes2)
        Me.Controls.Add(Me.lstRes)
        Me.Controls.Add(Me.lstRepCats)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblTotTime)
        Me.Controls.Add(Me.lblLabTot)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFitTimes"
        Me.Text = "Fit Times"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdCancel As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdGetParts As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdGetParts As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdCalc As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdCalc As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents txtLab As System.Windows.Forms.TextBox
    Friend WithEvents cmbLab As System.Windows.Forms.ComboBox
    Friend WithEvents lstFollowUP As System.Windows.Forms.ListBox
    Friend WithEvents lstSelWork As System.Windows.Forms.ListBox
    Friend WithEvents lstRes2 As System.Windows.Forms.ListBox
    Friend WithEvents lstRes As System.Windows.Forms.ListBox
    Friend WithEvents lstRepCats As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTotTime As System.Windows.Forms.Label
    Friend WithEvents lblLabTot As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
