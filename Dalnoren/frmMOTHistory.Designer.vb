Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMOTHistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMOTHistory))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.lblReg = New System.Windows.Forms.Label()
        Me.lblMakeModel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblColourHeader = New System.Windows.Forms.Label()
        Me.lblColour = New System.Windows.Forms.Label()
        Me.lblFuelTypeHeader = New System.Windows.Forms.Label()
        Me.lblFuelType = New System.Windows.Forms.Label()
        Me.lblDateRegHeader = New System.Windows.Forms.Label()
        Me.lblDateReg = New System.Windows.Forms.Label()
        Me.pnlMotTests = New System.Windows.Forms.Panel()
        Me.cbMotTestDate = New System.Windows.Forms.ComboBox()
        Me.lblMotTestDate = New System.Windows.Forms.Label()
        Me.pnlError = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlError.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 644)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(896, 61)
        Me.ToolStrip1.TabIndex = 270
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 61)
        '
        'cmdQuit
        '
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(36, 58)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblReg
        '
        Me.lblReg.AutoSize = True
        Me.lblReg.BackColor = System.Drawing.Color.White
        Me.lblReg.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lblReg.ForeColor = System.Drawing.Color.DimGray
        Me.lblReg.Location = New System.Drawing.Point(12, 9)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(93, 19)
        Me.lblReg.TabIndex = 272
        Me.lblReg.Text = "Registration"
        '
        'lblMakeModel
        '
        Me.lblMakeModel.AutoSize = True
        Me.lblMakeModel.BackColor = System.Drawing.Color.White
        Me.lblMakeModel.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblMakeModel.ForeColor = System.Drawing.Color.Black
        Me.lblMakeModel.Location = New System.Drawing.Point(12, 36)
        Me.lblMakeModel.Name = "lblMakeModel"
        Me.lblMakeModel.Size = New System.Drawing.Size(124, 23)
        Me.lblMakeModel.TabIndex = 273
        Me.lblMakeModel.Text = "Make Model"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(775, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 19)
        Me.Label1.TabIndex = 274
        Me.Label1.Text = "Mot valid until"
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.White
        Me.lblDate.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblDate.ForeColor = System.Drawing.Color.Black
        Me.lblDate.Location = New System.Drawing.Point(538, 36)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(346, 23)
        Me.lblDate.TabIndex = 275
        Me.lblDate.Text = "Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblColourHeader
        '
        Me.lblColourHeader.AutoSize = True
        Me.lblColourHeader.BackColor = System.Drawing.Color.White
        Me.lblColourHeader.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblColourHeader.ForeColor = System.Drawing.Color.DimGray
        Me.lblColourHeader.Location = New System.Drawing.Point(12, 86)
        Me.lblColourHeader.Name = "lblColourHeader"
        Me.lblColourHeader.Size = New System.Drawing.Size(48, 17)
        Me.lblColourHeader.TabIndex = 276
        Me.lblColourHeader.Text = "Colour"
        '
        'lblColour
        '
        Me.lblColour.AutoSize = True
        Me.lblColour.BackColor = System.Drawing.Color.White
        Me.lblColour.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblColour.ForeColor = System.Drawing.Color.Black
        Me.lblColour.Location = New System.Drawing.Point(13, 103)
        Me.lblColour.Name = "lblColour"
        Me.lblColour.Size = New System.Drawing.Size(54, 17)
        Me.lblColour.TabIndex = 277
        Me.lblColour.Text = "Colour"
        '
        'lblFuelTypeHeader
        '
        Me.lblFuelTypeHeader.AutoSize = True
        Me.lblFuelTypeHeader.BackColor = System.Drawing.Color.White
        Me.lblFuelTypeHeader.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblFuelTypeHeader.ForeColor = System.Drawing.Color.DimGray
        Me.lblFuelTypeHeader.Location = New System.Drawing.Point(172, 86)
        Me.lblFuelTypeHeader.Name = "lblFuelTypeHeader"
        Me.lblFuelTypeHeader.Size = New System.Drawing.Size(64, 17)
        Me.lblFuelTypeHeader.TabIndex = 278
        Me.lblFuelTypeHeader.Text = "Fuel type"
        '
        'lblFuelType
        '
        Me.lblFuelType.AutoSize = True
        Me.lblFuelType.BackColor = System.Drawing.Color.White
        Me.lblFuelType.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblFuelType.ForeColor = System.Drawing.Color.Black
        Me.lblFuelType.Location = New System.Drawing.Point(172, 103)
        Me.lblFuelType.Name = "lblFuelType"
        Me.lblFuelType.Size = New System.Drawing.Size(71, 17)
        Me.lblFuelType.TabIndex = 279
        Me.lblFuelType.Text = "Fuel type"
        '
        'lblDateRegHeader
        '
        Me.lblDateRegHeader.AutoSize = True
        Me.lblDateRegHeader.BackColor = System.Drawing.Color.White
        Me.lblDateRegHeader.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblDateRegHeader.ForeColor = System.Drawing.Color.DimGray
        Me.lblDateRegHeader.Location = New System.Drawing.Point(365, 86)
        Me.lblDateRegHeader.Name = "lblDateRegHeader"
        Me.lblDateRegHeader.Size = New System.Drawing.Size(101, 17)
        Me.lblDateRegHeader.TabIndex = 280
        Me.lblDateRegHeader.Text = "Date registered"
        '
        'lblDateReg
        '
        Me.lblDateReg.AutoSize = True
        Me.lblDateReg.BackColor = System.Drawing.Color.White
        Me.lblDateReg.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDateReg.ForeColor = System.Drawing.Color.Black
        Me.lblDateReg.Location = New System.Drawing.Point(365, 103)
        Me.lblDateReg.Name = "lblDateReg"
        Me.lblDateReg.Size = New System.Drawing.Size(114, 17)
        Me.lblDateReg.TabIndex = 281
        Me.lblDateReg.Text = "Date registered"
        '
        'pnlMotTests
        '
        Me.pnlMotTests.AutoScroll = True
        Me.pnlMotTests.BackColor = System.Drawing.Color.White
        Me.pnlMotTests.Location = New System.Drawing.Point(15, 175)
        Me.pnlMotTests.Name = "pnlMotTests"
        Me.pnlMotTests.Size = New System.Drawing.Size(869, 466)
        Me.pnlMotTests.TabIndex = 282
        '
        'cbMotTestDate
        '
        Me.cbMotTestDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMotTestDate.FormattingEnabled = True
        Me.cbMotTestDate.Location = New System.Drawing.Point(118, 141)
        Me.cbMotTestDate.Name = "cbMotTestDate"
        Me.cbMotTestDate.Size = New System.Drawing.Size(139, 21)
        Me.cbMotTestDate.TabIndex = 283
        '
        'lblMotTestDate
        '
        Me.lblMotTestDate.AutoSize = True
        Me.lblMotTestDate.BackColor = System.Drawing.Color.White
        Me.lblMotTestDate.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblMotTestDate.ForeColor = System.Drawing.Color.DimGray
        Me.lblMotTestDate.Location = New System.Drawing.Point(13, 141)
        Me.lblMotTestDate.Name = "lblMotTestDate"
        Me.lblMotTestDate.Size = New System.Drawing.Size(99, 17)
        Me.lblMotTestDate.TabIndex = 284
        Me.lblMotTestDate.Text = "MOT Test Date"
        '
        'pnlError
        '
        Me.pnlError.Controls.Add(Me.Label2)
        Me.pnlError.Location = New System.Drawing.Point(382, 9)
        Me.pnlError.Name = "pnlError"
        Me.pnlError.Size = New System.Drawing.Size(57, 30)
        Me.pnlError.TabIndex = 285
        Me.pnlError.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(138, 308)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(620, 29)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "MoT services currently unavailable please try again later."
        '
        'frmMOTHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(896, 705)
        Me.Controls.Add(Me.pnlError)
        Me.Controls.Add(Me.lblMotTestDate)
        Me.Controls.Add(Me.cbMotTestDate)
        Me.Controls.Add(Me.pnlMotTests)
        Me.Controls.Add(Me.lblDateReg)
        Me.Controls.Add(Me.lblDateRegHeader)
        Me.Controls.Add(Me.lblFuelType)
        Me.Controls.Add(Me.lblFuelTypeHeader)
        Me.Controls.Add(Me.lblColour)
        Me.Controls.Add(Me.lblColourHeader)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMakeModel)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMOTHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MOT History"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlError.ResumeLayout(False)
        Me.pnlError.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents lblMakeModel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblColourHeader As System.Windows.Forms.Label
    Friend WithEvents lblColour As System.Windows.Forms.Label
    Friend WithEvents lblFuelTypeHeader As System.Windows.Forms.Label
    Friend WithEvents lblFuelType As System.Windows.Forms.Label
    Friend WithEvents lblDateRegHeader As System.Windows.Forms.Label
    Friend WithEvents lblDateReg As System.Windows.Forms.Label
    Friend WithEvents pnlMotTests As System.Windows.Forms.Panel
    Friend WithEvents cbMotTestDate As System.Windows.Forms.ComboBox
    Friend WithEvents lblMotTestDate As System.Windows.Forms.Label
    Friend WithEvents pnlError As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
