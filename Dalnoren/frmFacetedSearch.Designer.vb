Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacetedSearch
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
        Me.SybemexToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator
        Me.List2 = New System.Windows.Forms.ListBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SybemexToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SybemexToolStrip1
        '
        Me.SybemexToolStrip1.AutoSize = False
        Me.SybemexToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.SybemexToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SybemexToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.SybemexToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0})
        Me.SybemexToolStrip1.Location = New System.Drawing.Point(0, 537)
        Me.SybemexToolStrip1.Name = "SybemexToolStrip1"
        Me.SybemexToolStrip1.Size = New System.Drawing.Size(867, 57)
        Me.SybemexToolStrip1.TabIndex = 249
        Me.SybemexToolStrip1.Text = "SybemexToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'List2
        '
        Me.List2.Location = New System.Drawing.Point(14, 300)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(179, 225)
        Me.List2.Sorted = True
        Me.List2.TabIndex = 3
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(15, 71)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(179, 199)
        Me.List1.Sorted = True
        Me.List1.TabIndex = 2
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(204, 12)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(100, 21)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.Text = "Search"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(10, 12)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(182, 22)
        Me.Text1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(14, 281)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Manufacturer"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Product Group"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(219, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 22)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Total count"
        '
        'frmFacetedSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(867, 594)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SybemexToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFacetedSearch"
        Me.Text = "Form6"
        Me.SybemexToolStrip1.ResumeLayout(False)
        Me.SybemexToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SybemexToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
