Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFACET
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
        Me.pnlFacet = New System.Windows.Forms.Panel()
        Me.szFacet = New C1.Win.C1Sizer.C1Sizer()
        Me.szFacet3 = New C1.Win.C1Sizer.C1Sizer()
        Me.btnClearFacet = New System.Windows.Forms.LinkLabel()
        Me.btnViewMore = New System.Windows.Forms.LinkLabel()
        Me.szFacet2 = New C1.Win.C1Sizer.C1Sizer()
        Me.chkLstPos = New System.Windows.Forms.CheckedListBox()
        Me.lblPos = New System.Windows.Forms.Label()
        Me.szFacet1 = New C1.Win.C1Sizer.C1Sizer()
        Me.chkLstSupp = New System.Windows.Forms.CheckedListBox()
        Me.lblFacetSupp = New System.Windows.Forms.Label()
        Me.pnlFacet.SuspendLayout()
        CType(Me.szFacet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szFacet.SuspendLayout()
        CType(Me.szFacet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szFacet3.SuspendLayout()
        CType(Me.szFacet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szFacet2.SuspendLayout()
        CType(Me.szFacet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szFacet1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFacet
        '
        Me.pnlFacet.Controls.Add(Me.szFacet)
        Me.pnlFacet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFacet.Location = New System.Drawing.Point(0, 0)
        Me.pnlFacet.Name = "pnlFacet"
        Me.pnlFacet.Size = New System.Drawing.Size(149, 500)
        Me.pnlFacet.TabIndex = 178
        '
        'szFacet
        '
        Me.szFacet.BackColor = System.Drawing.Color.White
        Me.szFacet.Border.Thickness = New System.Windows.Forms.Padding(1)
        Me.szFacet.Controls.Add(Me.szFacet3)
        Me.szFacet.Controls.Add(Me.szFacet2)
        Me.szFacet.Controls.Add(Me.szFacet1)
        Me.szFacet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.szFacet.GridDefinition = "46.2:False:False;38:False:False;12.2:False:False;" & vbTab & "93.2885906040269:False:False;"
        Me.szFacet.Location = New System.Drawing.Point(0, 0)
        Me.szFacet.Name = "szFacet"
        Me.szFacet.Size = New System.Drawing.Size(149, 500)
        Me.szFacet.TabIndex = 0
        Me.szFacet.Text = "C1Sizer7"
        '
        'szFacet3
        '
        Me.szFacet3.BackColor = System.Drawing.Color.White
        Me.szFacet3.Controls.Add(Me.btnClearFacet)
        Me.szFacet3.Controls.Add(Me.btnViewMore)
        Me.szFacet3.GridDefinition = "86.8852459016394:False:False;" & vbTab & "94.2446043165468:False:False;"
        Me.szFacet3.Location = New System.Drawing.Point(5, 434)
        Me.szFacet3.Name = "szFacet3"
        Me.szFacet3.Size = New System.Drawing.Size(139, 61)
        Me.szFacet3.TabIndex = 2
        Me.szFacet3.Text = "C1Sizer7"
        '
        'btnClearFacet
        '
        Me.btnClearFacet.AutoSize = True
        Me.btnClearFacet.Location = New System.Drawing.Point(3, 25)
        Me.btnClearFacet.Name = "btnClearFacet"
        Me.btnClearFacet.Size = New System.Drawing.Size(31, 13)
        Me.btnClearFacet.TabIndex = 1
        Me.btnClearFacet.TabStop = True
        Me.btnClearFacet.Text = "Clear"
        '
        'btnViewMore
        '
        Me.btnViewMore.AutoSize = True
        Me.btnViewMore.Location = New System.Drawing.Point(0, 0)
        Me.btnViewMore.Name = "btnViewMore"
        Me.btnViewMore.Size = New System.Drawing.Size(72, 13)
        Me.btnViewMore.TabIndex = 0
        Me.btnViewMore.TabStop = True
        Me.btnViewMore.Text = "View More >>"
        '
        'szFacet2
        '
        Me.szFacet2.BackColor = System.Drawing.Color.White
        Me.szFacet2.Border.Color = System.Drawing.Color.LightGray
        Me.szFacet2.Border.Thickness = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.szFacet2.Controls.Add(Me.chkLstPos)
        Me.szFacet2.Controls.Add(Me.lblPos)
        Me.szFacet2.GridDefinition = "10.5263157894737:False:False;86.8421052631579:False:False;" & vbTab & "100:False:False;"
        Me.szFacet2.Location = New System.Drawing.Point(5, 240)
        Me.szFacet2.Name = "szFacet2"
        Me.szFacet2.Padding = New System.Windows.Forms.Padding(0)
        Me.szFacet2.Size = New System.Drawing.Size(139, 190)
        Me.szFacet2.TabIndex = 1
        Me.szFacet2.Text = "C1Sizer7"
        '
        'chkLstPos
        '
        Me.chkLstPos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkLstPos.CheckOnClick = True
        Me.chkLstPos.FormattingEnabled = True
        Me.chkLstPos.Location = New System.Drawing.Point(0, 24)
        Me.chkLstPos.Name = "chkLstPos"
        Me.chkLstPos.Size = New System.Drawing.Size(139, 165)
        Me.chkLstPos.TabIndex = 2
        '
        'lblPos
        '
        Me.lblPos.AutoSize = True
        Me.lblPos.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPos.Location = New System.Drawing.Point(0, 0)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(52, 13)
        Me.lblPos.TabIndex = 1
        Me.lblPos.Text = "Position"
        '
        'szFacet1
        '
        Me.szFacet1.BackColor = System.Drawing.Color.White
        Me.szFacet1.Border.Color = System.Drawing.Color.LightGray
        Me.szFacet1.Border.Thickness = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.szFacet1.Controls.Add(Me.chkLstSupp)
        Me.szFacet1.Controls.Add(Me.lblFacetSupp)
        Me.szFacet1.GridDefinition = "8.65800865800866:False:True;89.1774891774892:False:False;" & vbTab & "100:False:False;"
        Me.szFacet1.Location = New System.Drawing.Point(5, 5)
        Me.szFacet1.Name = "szFacet1"
        Me.szFacet1.Padding = New System.Windows.Forms.Padding(0)
        Me.szFacet1.Size = New System.Drawing.Size(139, 231)
        Me.szFacet1.TabIndex = 0
        Me.szFacet1.Text = "C1Sizer7"
        '
        'chkLstSupp
        '
        Me.chkLstSupp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkLstSupp.CheckOnClick = True
        Me.chkLstSupp.FormattingEnabled = True
        Me.chkLstSupp.Location = New System.Drawing.Point(0, 24)
        Me.chkLstSupp.Name = "chkLstSupp"
        Me.chkLstSupp.Size = New System.Drawing.Size(139, 195)
        Me.chkLstSupp.TabIndex = 1
        '
        'lblFacetSupp
        '
        Me.lblFacetSupp.AutoSize = True
        Me.lblFacetSupp.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFacetSupp.Location = New System.Drawing.Point(0, 0)
        Me.lblFacetSupp.Name = "lblFacetSupp"
        Me.lblFacetSupp.Size = New System.Drawing.Size(59, 13)
        Me.lblFacetSupp.TabIndex = 0
        Me.lblFacetSupp.Text = "Suppliers"
        '
        'frmFACET
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(149, 500)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFacet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmFACET"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Windows7
        Me.pnlFacet.ResumeLayout(False)
        CType(Me.szFacet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szFacet.ResumeLayout(False)
        CType(Me.szFacet3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szFacet3.ResumeLayout(False)
        Me.szFacet3.PerformLayout()
        CType(Me.szFacet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szFacet2.ResumeLayout(False)
        Me.szFacet2.PerformLayout()
        CType(Me.szFacet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szFacet1.ResumeLayout(False)
        Me.szFacet1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFacet As System.Windows.Forms.Panel
    Friend WithEvents szFacet As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents szFacet3 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents btnClearFacet As System.Windows.Forms.LinkLabel
    Friend WithEvents btnViewMore As System.Windows.Forms.LinkLabel
    Friend WithEvents szFacet2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents chkLstPos As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents szFacet1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents chkLstSupp As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblFacetSupp As System.Windows.Forms.Label
End Class
End Namespace
