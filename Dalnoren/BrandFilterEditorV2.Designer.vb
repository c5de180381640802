Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrandFilterEditorV2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrandFilterEditorV2))
        Me.chkFilters = New System.Windows.Forms.CheckedListBox()
        Me.btnOther = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkFilters
        '
        Me.chkFilters.CheckOnClick = True
        Me.chkFilters.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkFilters.FormattingEnabled = True
        Me.chkFilters.Location = New System.Drawing.Point(0, 0)
        Me.chkFilters.Name = "chkFilters"
        Me.chkFilters.Size = New System.Drawing.Size(321, 244)
        Me.chkFilters.TabIndex = 0
        '
        'btnOther
        '
        Me.btnOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOther.Image = CType(resources.GetObject("btnOther.Image"), System.Drawing.Image)
        Me.btnOther.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOther.Location = New System.Drawing.Point(0, 245)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(62, 54)
        Me.btnOther.TabIndex = 157
        Me.btnOther.Text = "Other"
        Me.btnOther.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOther.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(61, 245)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(77, 54)
        Me.btnClear.TabIndex = 158
        Me.btnClear.Text = "Select None"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'BrandFilterEditorV2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnOther)
        Me.Controls.Add(Me.chkFilters)
        Me.Name = "BrandFilterEditorV2"
        Me.Size = New System.Drawing.Size(321, 299)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkFilters As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnOther As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button

End Class
End Namespace
