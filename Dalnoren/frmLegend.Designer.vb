Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLegend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLegend))
        Me.pnlLegend = New System.Windows.Forms.Panel
        Me.llblWhiteLine2 = New System.Windows.Forms.Label
        Me.llblWhiteLine1 = New System.Windows.Forms.Label
        Me.lblWhiteLine = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblV8Legend = New System.Windows.Forms.Label
        Me.lblLegendPaleGreen2 = New System.Windows.Forms.Label
        Me.lblLegendPaleGreen1 = New System.Windows.Forms.Label
        Me.lblUserDataLegend = New System.Windows.Forms.Label
        Me.lblLegendRed2 = New System.Windows.Forms.Label
        Me.lblLegendRed1 = New System.Windows.Forms.Label
        Me.lblDateLegend = New System.Windows.Forms.Label
        Me.lblLegendGreen2 = New System.Windows.Forms.Label
        Me.lblLegendGreen1 = New System.Windows.Forms.Label
        Me.lblV7Legend = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton
        Me.lblOrangeLine = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlLegend.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLegend
        '
        Me.pnlLegend.Controls.Add(Me.Label5)
        Me.pnlLegend.Controls.Add(Me.Label4)
        Me.pnlLegend.Controls.Add(Me.lblOrangeLine)
        Me.pnlLegend.Controls.Add(Me.llblWhiteLine2)
        Me.pnlLegend.Controls.Add(Me.llblWhiteLine1)
        Me.pnlLegend.Controls.Add(Me.lblWhiteLine)
        Me.pnlLegend.Controls.Add(Me.Label1)
        Me.pnlLegend.Controls.Add(Me.Label2)
        Me.pnlLegend.Controls.Add(Me.lblV8Legend)
        Me.pnlLegend.Controls.Add(Me.lblLegendPaleGreen2)
        Me.pnlLegend.Controls.Add(Me.lblLegendPaleGreen1)
        Me.pnlLegend.Controls.Add(Me.lblUserDataLegend)
        Me.pnlLegend.Controls.Add(Me.lblLegendRed2)
        Me.pnlLegend.Controls.Add(Me.lblLegendRed1)
        Me.pnlLegend.Controls.Add(Me.lblDateLegend)
        Me.pnlLegend.Controls.Add(Me.lblLegendGreen2)
        Me.pnlLegend.Controls.Add(Me.lblLegendGreen1)
        Me.pnlLegend.Controls.Add(Me.lblV7Legend)
        Me.pnlLegend.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLegend.Location = New System.Drawing.Point(0, 0)
        Me.pnlLegend.Name = "pnlLegend"
        Me.pnlLegend.Size = New System.Drawing.Size(510, 403)
        Me.pnlLegend.TabIndex = 259
        '
        'llblWhiteLine2
        '
        Me.llblWhiteLine2.Location = New System.Drawing.Point(70, 278)
        Me.llblWhiteLine2.Name = "llblWhiteLine2"
        Me.llblWhiteLine2.Size = New System.Drawing.Size(417, 46)
        Me.llblWhiteLine2.TabIndex = 123
        Me.llblWhiteLine2.Text = "Non-Matched data - White data lines haven't been matched.   Please review all add" & _
            "itional information associated with parts prior to selecting them in order to se" & _
            "lect the correct part fitment."
        '
        'llblWhiteLine1
        '
        Me.llblWhiteLine1.AutoSize = True
        Me.llblWhiteLine1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llblWhiteLine1.Location = New System.Drawing.Point(69, 265)
        Me.llblWhiteLine1.Name = "llblWhiteLine1"
        Me.llblWhiteLine1.Size = New System.Drawing.Size(185, 13)
        Me.llblWhiteLine1.TabIndex = 122
        Me.llblWhiteLine1.Text = "Pale Green Highlighted Data Lines"
        '
        'lblWhiteLine
        '
        Me.lblWhiteLine.BackColor = System.Drawing.Color.White
        Me.lblWhiteLine.Location = New System.Drawing.Point(12, 265)
        Me.lblWhiteLine.Name = "lblWhiteLine"
        Me.lblWhiteLine.Size = New System.Drawing.Size(46, 18)
        Me.lblWhiteLine.TabIndex = 121
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(69, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(417, 35)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "V8 Compliant data - Supplier's have mapped their data to the SYBEMEX Model Index V8 w" & _
            "hich ensures a better match between CarWeb's VRM and Supplier data."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(68, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 13)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "Indigo Highlighted Data Lines"
        '
        'lblV8Legend
        '
        Me.lblV8Legend.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblV8Legend.Location = New System.Drawing.Point(12, 9)
        Me.lblV8Legend.Name = "lblV8Legend"
        Me.lblV8Legend.Size = New System.Drawing.Size(46, 18)
        Me.lblV8Legend.TabIndex = 118
        '
        'lblLegendPaleGreen2
        '
        Me.lblLegendPaleGreen2.Location = New System.Drawing.Point(70, 213)
        Me.lblLegendPaleGreen2.Name = "lblLegendPaleGreen2"
        Me.lblLegendPaleGreen2.Size = New System.Drawing.Size(417, 32)
        Me.lblLegendPaleGreen2.TabIndex = 117
        Me.lblLegendPaleGreen2.Text = "User Catalogue - These data lines have been entered using the User Catalogue scre" & _
            "en.  Designed to in fill potential supplier data gaps."
        '
        'lblLegendPaleGreen1
        '
        Me.lblLegendPaleGreen1.AutoSize = True
        Me.lblLegendPaleGreen1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendPaleGreen1.Location = New System.Drawing.Point(69, 200)
        Me.lblLegendPaleGreen1.Name = "lblLegendPaleGreen1"
        Me.lblLegendPaleGreen1.Size = New System.Drawing.Size(185, 13)
        Me.lblLegendPaleGreen1.TabIndex = 116
        Me.lblLegendPaleGreen1.Text = "Pale Green Highlighted Data Lines"
        '
        'lblUserDataLegend
        '
        Me.lblUserDataLegend.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblUserDataLegend.Location = New System.Drawing.Point(12, 200)
        Me.lblUserDataLegend.Name = "lblUserDataLegend"
        Me.lblUserDataLegend.Size = New System.Drawing.Size(46, 18)
        Me.lblUserDataLegend.TabIndex = 115
        '
        'lblLegendRed2
        '
        Me.lblLegendRed2.Location = New System.Drawing.Point(71, 150)
        Me.lblLegendRed2.Name = "lblLegendRed2"
        Me.lblLegendRed2.Size = New System.Drawing.Size(417, 32)
        Me.lblLegendRed2.TabIndex = 114
        Me.lblLegendRed2.Text = "Date Check - Red date cells appear when the VRM first registered date is before th" & _
            "e Supplier's date range.  Caution should be used when selecting parts."
        '
        'lblLegendRed1
        '
        Me.lblLegendRed1.AutoSize = True
        Me.lblLegendRed1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendRed1.Location = New System.Drawing.Point(70, 137)
        Me.lblLegendRed1.Name = "lblLegendRed1"
        Me.lblLegendRed1.Size = New System.Drawing.Size(149, 13)
        Me.lblLegendRed1.TabIndex = 113
        Me.lblLegendRed1.Text = "Red Highlighted Data Lines"
        '
        'lblDateLegend
        '
        Me.lblDateLegend.BackColor = System.Drawing.Color.Red
        Me.lblDateLegend.Location = New System.Drawing.Point(12, 137)
        Me.lblDateLegend.Name = "lblDateLegend"
        Me.lblDateLegend.Size = New System.Drawing.Size(46, 18)
        Me.lblDateLegend.TabIndex = 112
        '
        'lblLegendGreen2
        '
        Me.lblLegendGreen2.Location = New System.Drawing.Point(70, 88)
        Me.lblLegendGreen2.Name = "lblLegendGreen2"
        Me.lblLegendGreen2.Size = New System.Drawing.Size(417, 35)
        Me.lblLegendGreen2.TabIndex = 102
        Me.lblLegendGreen2.Text = "V7 Compliant data - Supplier's have mapped their data to the SYBEMEX Model Index which" & _
            " ensures a better match between CarWeb's VRM and Supplier data."
        '
        'lblLegendGreen1
        '
        Me.lblLegendGreen1.AutoSize = True
        Me.lblLegendGreen1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegendGreen1.Location = New System.Drawing.Point(69, 75)
        Me.lblLegendGreen1.Name = "lblLegendGreen1"
        Me.lblLegendGreen1.Size = New System.Drawing.Size(160, 13)
        Me.lblLegendGreen1.TabIndex = 101
        Me.lblLegendGreen1.Text = "Green Highlighted Data Lines"
        '
        'lblV7Legend
        '
        Me.lblV7Legend.BackColor = System.Drawing.Color.Lime
        Me.lblV7Legend.Location = New System.Drawing.Point(12, 75)
        Me.lblV7Legend.Name = "lblV7Legend"
        Me.lblV7Legend.Size = New System.Drawing.Size(46, 18)
        Me.lblV7Legend.TabIndex = 100
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 406)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(510, 55)
        Me.ToolStrip1.TabIndex = 260
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 55)
        '
        'cmdQuit
        '
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(47, 54)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblOrangeLine
        '
        Me.lblOrangeLine.BackColor = System.Drawing.Color.Orange
        Me.lblOrangeLine.ForeColor = System.Drawing.Color.White
        Me.lblOrangeLine.Location = New System.Drawing.Point(12, 337)
        Me.lblOrangeLine.Name = "lblOrangeLine"
        Me.lblOrangeLine.Size = New System.Drawing.Size(46, 18)
        Me.lblOrangeLine.TabIndex = 124
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(71, 337)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(195, 13)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Orange Highlighted VRM data fields"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(71, 350)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(417, 46)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "Non-Matched data - Orange VRM fields indicate no match between Supplier data and V" & _
            "RM data.  Please check VRM and Supplier data fields when selecting Parts."
        '
        'frmLegend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 461)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.pnlLegend)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLegend"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Legend"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.pnlLegend.ResumeLayout(False)
        Me.pnlLegend.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlLegend As System.Windows.Forms.Panel
    Friend WithEvents lblLegendPaleGreen2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendPaleGreen1 As System.Windows.Forms.Label
    Friend WithEvents lblUserDataLegend As System.Windows.Forms.Label
    Friend WithEvents lblLegendRed2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendRed1 As System.Windows.Forms.Label
    Friend WithEvents lblDateLegend As System.Windows.Forms.Label
    Friend WithEvents lblLegendGreen2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendGreen1 As System.Windows.Forms.Label
    Friend WithEvents lblV7Legend As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblV8Legend As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents llblWhiteLine2 As System.Windows.Forms.Label
    Friend WithEvents llblWhiteLine1 As System.Windows.Forms.Label
    Friend WithEvents lblWhiteLine As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblOrangeLine As System.Windows.Forms.Label
End Class
End Namespace
