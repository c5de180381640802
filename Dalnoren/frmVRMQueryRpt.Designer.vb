Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVRMQueryRpt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVRMQueryRpt))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.grdPref = New Dalnoren.SYBEMEXFlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.optIncomp = New System.Windows.Forms.RadioButton()
        Me.optComp = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnQuit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDisplay = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdDisplay = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.grdPref)
        Me.C1Sizer1.Controls.Add(Me.Panel2)
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "82.4868651488616:False:False;4.55341506129597:False:False;10.1576182136602:False:" & _
            "False;" & vbTab & "98.9290495314592:False:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(747, 571)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'grdPref
        '
        Me.grdPref.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.grdPref.Location = New System.Drawing.Point(4, 4)
        Me.grdPref.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grdPref.Name = "grdPref"
        Me.grdPref.Rows.DefaultSize = 19
        Me.grdPref.Size = New System.Drawing.Size(739, 471)
        Me.grdPref.StyleInfo = resources.GetString("grdPref.StyleInfo")
        Me.grdPref.TabIndex = 4
        Me.grdPref.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.optIncomp)
        Me.Panel2.Controls.Add(Me.optComp)
        Me.Panel2.Location = New System.Drawing.Point(4, 479)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(739, 26)
        Me.Panel2.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(638, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Total Queries : "
        Me.Label3.Visible = False
        '
        'optIncomp
        '
        Me.optIncomp.Location = New System.Drawing.Point(375, 5)
        Me.optIncomp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optIncomp.Name = "optIncomp"
        Me.optIncomp.Size = New System.Drawing.Size(82, 17)
        Me.optIncomp.TabIndex = 17
        Me.optIncomp.Text = "Incomplete"
        Me.optIncomp.Visible = False
        '
        'optComp
        '
        Me.optComp.Checked = True
        Me.optComp.Location = New System.Drawing.Point(281, 5)
        Me.optComp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optComp.Name = "optComp"
        Me.optComp.Size = New System.Drawing.Size(82, 17)
        Me.optComp.TabIndex = 16
        Me.optComp.TabStop = True
        Me.optComp.Text = "Completed"
        Me.optComp.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(4, 509)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(739, 58)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.btnQuit, Me.ToolStripSeparator1, Me.btnDisplay, Me.tsscmdDisplay})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(739, 57)
        Me.ToolStrip1.TabIndex = 267
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'btnQuit
        '
        Me.btnQuit.AutoSize = False
        Me.btnQuit.Image = CType(resources.GetObject("btnQuit.Image"), System.Drawing.Image)
        Me.btnQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(44, 56)
        Me.btnQuit.Text = "Quit"
        Me.btnQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 57)
        '
        'btnDisplay
        '
        Me.btnDisplay.AutoSize = False
        Me.btnDisplay.Image = CType(resources.GetObject("btnDisplay.Image"), System.Drawing.Image)
        Me.btnDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(54, 56)
        Me.btnDisplay.Text = "Display/2"
        Me.btnDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdDisplay
        '
        Me.tsscmdDisplay.Name = "tsscmdDisplay"
        Me.tsscmdDisplay.Size = New System.Drawing.Size(6, 57)
        '
        'frmVRMQueryRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 571)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmVRMQueryRpt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmVRMQueryRpt"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents optIncomp As System.Windows.Forms.RadioButton
    Friend WithEvents optComp As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdPref As Dalnoren.SYBEMEXFlexGrid
End Class
End Namespace
