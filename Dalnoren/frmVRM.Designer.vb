Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVRM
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
        Me.components = New System.ComponentModel.Container
        Me.fraVrm = New System.Windows.Forms.GroupBox
        Me.lblSupp = New System.Windows.Forms.Label
        Me.lblVrm = New System.Windows.Forms.Label
        Me.lblVrmS = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.picVRM = New System.Windows.Forms.PictureBox
        Me.fraVrm.SuspendLayout()
        CType(Me.picVRM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraVrm
        '
        Me.fraVrm.Controls.Add(Me.lblSupp)
        Me.fraVrm.Controls.Add(Me.lblVrm)
        Me.fraVrm.Location = New System.Drawing.Point(-1, -8)
        Me.fraVrm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.fraVrm.Name = "fraVrm"
        Me.fraVrm.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.fraVrm.Size = New System.Drawing.Size(793, 120)
        Me.fraVrm.TabIndex = 2
        Me.fraVrm.TabStop = False
        Me.fraVrm.Visible = False
        '
        'lblSupp
        '
        Me.lblSupp.AutoSize = True
        Me.lblSupp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp.ForeColor = System.Drawing.Color.Navy
        Me.lblSupp.Location = New System.Drawing.Point(83, 16)
        Me.lblSupp.Name = "lblSupp"
        Me.lblSupp.Size = New System.Drawing.Size(0, 17)
        Me.lblSupp.TabIndex = 3
        '
        'lblVrm
        '
        Me.lblVrm.AutoSize = True
        Me.lblVrm.ForeColor = System.Drawing.Color.Navy
        Me.lblVrm.Location = New System.Drawing.Point(83, 58)
        Me.lblVrm.Name = "lblVrm"
        Me.lblVrm.Size = New System.Drawing.Size(0, 17)
        Me.lblVrm.TabIndex = 2
        '
        'lblVrmS
        '
        Me.lblVrmS.AutoSize = True
        Me.lblVrmS.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrmS.ForeColor = System.Drawing.Color.Navy
        Me.lblVrmS.Location = New System.Drawing.Point(27, 136)
        Me.lblVrmS.Name = "lblVrmS"
        Me.lblVrmS.Size = New System.Drawing.Size(0, 17)
        Me.lblVrmS.TabIndex = 0
        Me.lblVrmS.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'picVRM
        '
        Me.picVRM.Image = My.Resources.Resources.picVRM
        Me.picVRM.Location = New System.Drawing.Point(6, 46)
        Me.picVRM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.picVRM.Name = "picVRM"
        Me.picVRM.Size = New System.Drawing.Size(58, 46)
        Me.picVRM.TabIndex = 3
        Me.picVRM.TabStop = False
        '
        'frmVRM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(791, 112)
        Me.Controls.Add(Me.picVRM)
        Me.Controls.Add(Me.fraVrm)
        Me.Controls.Add(Me.lblVrmS)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(518, 314)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmVRM"
        Me.Text = "Form1"
        Me.fraVrm.ResumeLayout(False)
        Me.fraVrm.PerformLayout()
        CType(Me.picVRM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraVrm As System.Windows.Forms.GroupBox
    Friend WithEvents lblSupp As System.Windows.Forms.Label
    Friend WithEvents lblVrm As System.Windows.Forms.Label
    Friend WithEvents lblVrmS As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents picVRM As System.Windows.Forms.PictureBox
End Class
End Namespace
