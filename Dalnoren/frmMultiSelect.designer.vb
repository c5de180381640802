Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiSelect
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
        Me.cmdOk = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdOK = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdRefresh = New System.Windows.Forms.ToolStripSeparator()
        Me.lstLeft = New System.Windows.Forms.ListBox()
        Me.lstDesc = New System.Windows.Forms.ListBox()
        Me.lstModel = New System.Windows.Forms.ListBox()
        Me.lstSupp = New System.Windows.Forms.ListBox()
        Me.optSupp2 = New System.Windows.Forms.RadioButton()
        Me.optSupp1 = New System.Windows.Forms.RadioButton()
        Me.lstSelect = New System.Windows.Forms.CheckedListBox()
        Me.optSupp0 = New System.Windows.Forms.RadioButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdOk, Me.tsscmdOK, Me.cmdRefresh, Me.tsscmdRefresh})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 351)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(920, 57)
        Me.ToolStrip1.TabIndex = 249
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'cmdQuit
        '
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(54, 56)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 57)
        '
        'cmdOk
        '
        Me.cmdOk.AutoSize = False
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(54, 56)
        Me.cmdOk.Text = "OK/2"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsscmdOK
        '
        Me.tsscmdOK.Name = "tsscmdOK"
        Me.tsscmdOK.Size = New System.Drawing.Size(6, 57)
        '
        'cmdRefresh
        '
        Me.cmdRefresh.AutoSize = False
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(62, 56)
        Me.cmdRefresh.Text = "Refresh/3"
        Me.cmdRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsscmdRefresh
        '
        Me.tsscmdRefresh.Name = "tsscmdRefresh"
        Me.tsscmdRefresh.Size = New System.Drawing.Size(6, 57)
        '
        'lstLeft
        '
        Me.lstLeft.Location = New System.Drawing.Point(688, 266)
        Me.lstLeft.Name = "lstLeft"
        Me.lstLeft.Size = New System.Drawing.Size(222, 134)
        Me.lstLeft.TabIndex = 10
        '
        'lstDesc
        '
        Me.lstDesc.Location = New System.Drawing.Point(687, 207)
        Me.lstDesc.Name = "lstDesc"
        Me.lstDesc.Size = New System.Drawing.Size(222, 56)
        Me.lstDesc.TabIndex = 9
        '
        'lstModel
        '
        Me.lstModel.Location = New System.Drawing.Point(687, 108)
        Me.lstModel.Name = "lstModel"
        Me.lstModel.Size = New System.Drawing.Size(222, 95)
        Me.lstModel.TabIndex = 8
        '
        'lstSupp
        '
        Me.lstSupp.Location = New System.Drawing.Point(687, 8)
        Me.lstSupp.Name = "lstSupp"
        Me.lstSupp.Size = New System.Drawing.Size(222, 95)
        Me.lstSupp.TabIndex = 7
        '
        'optSupp2
        '
        Me.optSupp2.Location = New System.Drawing.Point(215, 8)
        Me.optSupp2.Name = "optSupp2"
        Me.optSupp2.Size = New System.Drawing.Size(100, 18)
        Me.optSupp2.TabIndex = 4
        Me.optSupp2.Text = "Description"
        '
        'optSupp1
        '
        Me.optSupp1.Location = New System.Drawing.Point(102, 8)
        Me.optSupp1.Name = "optSupp1"
        Me.optSupp1.Size = New System.Drawing.Size(97, 18)
        Me.optSupp1.TabIndex = 3
        Me.optSupp1.Text = "Model Details"
        '
        'lstSelect
        '
        Me.lstSelect.CheckOnClick = True
        Me.lstSelect.Location = New System.Drawing.Point(5, 35)
        Me.lstSelect.Name = "lstSelect"
        Me.lstSelect.Size = New System.Drawing.Size(677, 310)
        Me.lstSelect.TabIndex = 2
        '
        'optSupp0
        '
        Me.optSupp0.Location = New System.Drawing.Point(11, 7)
        Me.optSupp0.Name = "optSupp0"
        Me.optSupp0.Size = New System.Drawing.Size(78, 18)
        Me.optSupp0.TabIndex = 1
        Me.optSupp0.Text = "Supplier"
        '
        'frmMultiSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 408)
        Me.Controls.Add(Me.lstLeft)
        Me.Controls.Add(Me.lstDesc)
        Me.Controls.Add(Me.lstModel)
        Me.Controls.Add(Me.lstSupp)
        Me.Controls.Add(Me.optSupp2)
        Me.Controls.Add(Me.optSupp1)
        Me.Controls.Add(Me.lstSelect)
        Me.Controls.Add(Me.optSupp0)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMultiSelect"
        Me.Text = "Multi Selection"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsscmdOK As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsscmdRefresh As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lstLeft As System.Windows.Forms.ListBox
    Friend WithEvents lstDesc As System.Windows.Forms.ListBox
    Friend WithEvents lstModel As System.Windows.Forms.ListBox
    Friend WithEvents lstSupp As System.Windows.Forms.ListBox
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdOk As System.Windows.Forms.ToolStripButton
    Friend WithEvents optSupp2 As System.Windows.Forms.RadioButton
    Friend WithEvents optSupp1 As System.Windows.Forms.RadioButton
    Friend WithEvents lstSelect As System.Windows.Forms.CheckedListBox
    Friend WithEvents optSupp0 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdRefresh As System.Windows.Forms.ToolStripButton
End Class
End Namespace
