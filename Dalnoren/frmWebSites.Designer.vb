Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebSites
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstWS = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lstWS
        '
        Me.lstWS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstWS.Location = New System.Drawing.Point(0, 0)
        Me.lstWS.Name = "lstWS"
        Me.lstWS.Size = New System.Drawing.Size(386, 253)
        Me.lstWS.TabIndex = 0
        '
        'frmWebSites
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 253)
        Me.Controls.Add(Me.lstWS)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmWebSites"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Web Sites"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstWS As System.Windows.Forms.ListBox
End Class
End Namespace
