Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProdSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProdSearch))
        Me.lstSearch = New System.Windows.Forms.ListBox()
        Me.txtVehProdSearch = New Dalnoren.SearchBox()
        Me.SuspendLayout()
        '
        'lstSearch
        '
        Me.lstSearch.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstSearch.FormattingEnabled = True
        Me.lstSearch.Location = New System.Drawing.Point(0, 30)
        Me.lstSearch.Name = "lstSearch"
        Me.lstSearch.Size = New System.Drawing.Size(302, 225)
        Me.lstSearch.TabIndex = 158
        '
        'txtVehProdSearch
        '
        Me.txtVehProdSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtVehProdSearch.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVehProdSearch.Location = New System.Drawing.Point(0, 0)
        Me.txtVehProdSearch.MaxLength = 200
        Me.txtVehProdSearch.Name = "txtVehProdSearch"
        Me.txtVehProdSearch.Size = New System.Drawing.Size(302, 23)
        Me.txtVehProdSearch.TabIndex = 157
        Me.txtVehProdSearch.Text = "Product Search"
        '
        'frmProdSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(302, 255)
        Me.Controls.Add(Me.lstSearch)
        Me.Controls.Add(Me.txtVehProdSearch)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmProdSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Product Search"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.[Default]
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstSearch As System.Windows.Forms.ListBox
    Friend WithEvents txtVehProdSearch As Dalnoren.SearchBox
End Class
End Namespace
