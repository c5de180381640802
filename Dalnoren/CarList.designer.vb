Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CarList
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
        Me.lstMake = New System.Windows.Forms.ListBox()
        Me.lstModal = New System.Windows.Forms.ListBox()
        Me.lstSubMod = New System.Windows.Forms.ListBox()
        Me.lstEng = New System.Windows.Forms.ListBox()
        Me.lstYear = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lstMake
        '
        Me.lstMake.FormattingEnabled = True
        Me.lstMake.Location = New System.Drawing.Point(2, 3)
        Me.lstMake.Name = "lstMake"
        Me.lstMake.Size = New System.Drawing.Size(120, 602)
        Me.lstMake.TabIndex = 0
        '
        'lstModal
        '
        Me.lstModal.FormattingEnabled = True
        Me.lstModal.Location = New System.Drawing.Point(128, 3)
        Me.lstModal.Name = "lstModal"
        Me.lstModal.Size = New System.Drawing.Size(120, 602)
        Me.lstModal.TabIndex = 1
        '
        'lstSubMod
        '
        Me.lstSubMod.FormattingEnabled = True
        Me.lstSubMod.Location = New System.Drawing.Point(254, 3)
        Me.lstSubMod.Name = "lstSubMod"
        Me.lstSubMod.Size = New System.Drawing.Size(120, 602)
        Me.lstSubMod.TabIndex = 2
        '
        'lstEng
        '
        Me.lstEng.FormattingEnabled = True
        Me.lstEng.Location = New System.Drawing.Point(380, 3)
        Me.lstEng.Name = "lstEng"
        Me.lstEng.Size = New System.Drawing.Size(120, 602)
        Me.lstEng.TabIndex = 3
        '
        'lstYear
        '
        Me.lstYear.FormattingEnabled = True
        Me.lstYear.Location = New System.Drawing.Point(506, 3)
        Me.lstYear.Name = "lstYear"
        Me.lstYear.Size = New System.Drawing.Size(120, 602)
        Me.lstYear.TabIndex = 4
        '
        'CarList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 612)
        Me.Controls.Add(Me.lstYear)
        Me.Controls.Add(Me.lstEng)
        Me.Controls.Add(Me.lstSubMod)
        Me.Controls.Add(Me.lstModal)
        Me.Controls.Add(Me.lstMake)
        Me.Name = "CarList"
        Me.Text = "CarList"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstMake As System.Windows.Forms.ListBox
    Friend WithEvents lstModal As System.Windows.Forms.ListBox
    Friend WithEvents lstSubMod As System.Windows.Forms.ListBox
    Friend WithEvents lstEng As System.Windows.Forms.ListBox
    Friend WithEvents lstYear As System.Windows.Forms.ListBox
End Class
End Namespace
