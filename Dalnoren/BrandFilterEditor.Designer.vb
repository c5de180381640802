Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrandFilterEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrandFilterEditor))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOther = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(321, 20)
        Me.Panel1.TabIndex = 0
        '
        'btnOther
        '
        Me.btnOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOther.Image = CType(resources.GetObject("btnOther.Image"), System.Drawing.Image)
        Me.btnOther.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOther.Location = New System.Drawing.Point(3, 242)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(62, 54)
        Me.btnOther.TabIndex = 156
        Me.btnOther.Text = "Other"
        Me.btnOther.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOther.UseVisualStyleBackColor = False
        '
        'BrandFilterEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.btnOther)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "BrandFilterEditor"
        Me.Size = New System.Drawing.Size(321, 299)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOther As System.Windows.Forms.Button

End Class
End Namespace
