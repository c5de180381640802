Namespace Dalnoren.DropDown
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartListTree
    Inherits C1.Win.C1Input.DropDownForm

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
        Me.lstPrgGrp = New System.Windows.Forms.ListBox
        Me.tvProdSel = New Dalnoren.SYBEMEXTreeView
        Me.tvSubGrp = New Dalnoren.SYBEMEXTreeView
        Me.SuspendLayout()
        '
        'lstPrgGrp
        '
        Me.lstPrgGrp.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstPrgGrp.FormattingEnabled = True
        Me.lstPrgGrp.Location = New System.Drawing.Point(0, 0)
        Me.lstPrgGrp.Name = "lstPrgGrp"
        Me.lstPrgGrp.Size = New System.Drawing.Size(250, 407)
        Me.lstPrgGrp.TabIndex = 165
        '
        'tvProdSel
        '
        Me.tvProdSel.Location = New System.Drawing.Point(498, 0)
        Me.tvProdSel.Name = "tvProdSel"
        Me.tvProdSel.Size = New System.Drawing.Size(250, 329)
        Me.tvProdSel.TabIndex = 167
        '
        'tvSubGrp
        '
        Me.tvSubGrp.CheckBoxes = True
        Me.tvSubGrp.Location = New System.Drawing.Point(249, 0)
        Me.tvSubGrp.Name = "tvSubGrp"
        Me.tvSubGrp.Size = New System.Drawing.Size(499, 407)
        Me.tvSubGrp.TabIndex = 166
        '
        'PartListTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 410)
        Me.Controls.Add(Me.tvSubGrp)
        Me.Controls.Add(Me.lstPrgGrp)
        Me.Controls.Add(Me.tvProdSel)
        Me.MinimumSize = New System.Drawing.Size(492, 291)
        Me.Name = "PartListTree"
        Me.Text = "PartListTree"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvProdSel As Dalnoren.SYBEMEXTreeView
    Friend WithEvents tvSubGrp As Dalnoren.SYBEMEXTreeView
    Friend WithEvents lstPrgGrp As System.Windows.Forms.ListBox
End Class
End Namespace
