Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartsCompare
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPartsCompare))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdComp = New System.Windows.Forms.ToolStripButton()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.lblPartNo5 = New System.Windows.Forms.Label()
        Me.lblPartNo4 = New System.Windows.Forms.Label()
        Me.lblPartNo3 = New System.Windows.Forms.Label()
        Me.lblPartNo2 = New System.Windows.Forms.Label()
        Me.lblPartNo1 = New System.Windows.Forms.Label()
        Me.webPartPic5 = New System.Windows.Forms.WebBrowser()
        Me.webPartPic4 = New System.Windows.Forms.WebBrowser()
        Me.webPartPic3 = New System.Windows.Forms.WebBrowser()
        Me.webPartPic2 = New System.Windows.Forms.WebBrowser()
        Me.webPartPic1 = New System.Windows.Forms.WebBrowser()
        Me.flxSInfo5 = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxSInfo4 = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxSInfo3 = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxSInfo2 = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxSInfo1 = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxPartsList = New Dalnoren.SYBEMEXFlexGrid()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        CType(Me.flxSInfo5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxSInfo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxSInfo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxSInfo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxSInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxPartsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdComp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 515)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(1024, 57)
        Me.ToolStrip1.TabIndex = 265
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'cmdQuit
        '
        Me.cmdQuit.AutoSize = False
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(44, 56)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 57)
        '
        'cmdComp
        '
        Me.cmdComp.AutoSize = False
        Me.cmdComp.Image = CType(resources.GetObject("cmdComp.Image"), System.Drawing.Image)
        Me.cmdComp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdComp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdComp.Name = "cmdComp"
        Me.cmdComp.Size = New System.Drawing.Size(52, 56)
        Me.cmdComp.Text = "Comp/2"
        Me.cmdComp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdComp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdComp.ToolTipText = "Comp/2"
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.lblPartNo5)
        Me.C1Sizer1.Controls.Add(Me.lblPartNo4)
        Me.C1Sizer1.Controls.Add(Me.lblPartNo3)
        Me.C1Sizer1.Controls.Add(Me.lblPartNo2)
        Me.C1Sizer1.Controls.Add(Me.lblPartNo1)
        Me.C1Sizer1.Controls.Add(Me.webPartPic5)
        Me.C1Sizer1.Controls.Add(Me.webPartPic4)
        Me.C1Sizer1.Controls.Add(Me.webPartPic3)
        Me.C1Sizer1.Controls.Add(Me.webPartPic2)
        Me.C1Sizer1.Controls.Add(Me.webPartPic1)
        Me.C1Sizer1.Controls.Add(Me.flxSInfo5)
        Me.C1Sizer1.Controls.Add(Me.flxSInfo4)
        Me.C1Sizer1.Controls.Add(Me.flxSInfo3)
        Me.C1Sizer1.Controls.Add(Me.flxSInfo2)
        Me.C1Sizer1.Controls.Add(Me.flxSInfo1)
        Me.C1Sizer1.Controls.Add(Me.flxPartsList)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = resources.GetString("C1Sizer1.GridDefinition")
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(1024, 515)
        Me.C1Sizer1.TabIndex = 266
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'lblPartNo5
        '
        Me.lblPartNo5.AutoSize = True
        Me.lblPartNo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartNo5.Location = New System.Drawing.Point(820, 121)
        Me.lblPartNo5.Name = "lblPartNo5"
        Me.lblPartNo5.Size = New System.Drawing.Size(44, 13)
        Me.lblPartNo5.TabIndex = 176
        Me.lblPartNo5.Text = "Label5"
        '
        'lblPartNo4
        '
        Me.lblPartNo4.AutoSize = True
        Me.lblPartNo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartNo4.Location = New System.Drawing.Point(616, 121)
        Me.lblPartNo4.Name = "lblPartNo4"
        Me.lblPartNo4.Size = New System.Drawing.Size(44, 13)
        Me.lblPartNo4.TabIndex = 175
        Me.lblPartNo4.Text = "Label4"
        '
        'lblPartNo3
        '
        Me.lblPartNo3.AutoSize = True
        Me.lblPartNo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartNo3.Location = New System.Drawing.Point(412, 121)
        Me.lblPartNo3.Name = "lblPartNo3"
        Me.lblPartNo3.Size = New System.Drawing.Size(44, 13)
        Me.lblPartNo3.TabIndex = 174
        Me.lblPartNo3.Text = "Label3"
        '
        'lblPartNo2
        '
        Me.lblPartNo2.AutoSize = True
        Me.lblPartNo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartNo2.Location = New System.Drawing.Point(208, 121)
        Me.lblPartNo2.Name = "lblPartNo2"
        Me.lblPartNo2.Size = New System.Drawing.Size(44, 13)
        Me.lblPartNo2.TabIndex = 173
        Me.lblPartNo2.Text = "Label2"
        '
        'lblPartNo1
        '
        Me.lblPartNo1.AutoSize = True
        Me.lblPartNo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartNo1.Location = New System.Drawing.Point(4, 121)
        Me.lblPartNo1.Name = "lblPartNo1"
        Me.lblPartNo1.Size = New System.Drawing.Size(44, 13)
        Me.lblPartNo1.TabIndex = 172
        Me.lblPartNo1.Text = "Label1"
        '
        'webPartPic5
        '
        Me.webPartPic5.Location = New System.Drawing.Point(820, 406)
        Me.webPartPic5.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPartPic5.Name = "webPartPic5"
        Me.webPartPic5.ScrollBarsEnabled = False
        Me.webPartPic5.Size = New System.Drawing.Size(200, 105)
        Me.webPartPic5.TabIndex = 171
        '
        'webPartPic4
        '
        Me.webPartPic4.Location = New System.Drawing.Point(616, 406)
        Me.webPartPic4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPartPic4.Name = "webPartPic4"
        Me.webPartPic4.ScrollBarsEnabled = False
        Me.webPartPic4.Size = New System.Drawing.Size(200, 105)
        Me.webPartPic4.TabIndex = 170
        '
        'webPartPic3
        '
        Me.webPartPic3.Location = New System.Drawing.Point(412, 406)
        Me.webPartPic3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPartPic3.Name = "webPartPic3"
        Me.webPartPic3.ScrollBarsEnabled = False
        Me.webPartPic3.Size = New System.Drawing.Size(200, 105)
        Me.webPartPic3.TabIndex = 169
        '
        'webPartPic2
        '
        Me.webPartPic2.Location = New System.Drawing.Point(208, 406)
        Me.webPartPic2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPartPic2.Name = "webPartPic2"
        Me.webPartPic2.ScrollBarsEnabled = False
        Me.webPartPic2.Size = New System.Drawing.Size(200, 105)
        Me.webPartPic2.TabIndex = 168
        '
        'webPartPic1
        '
        Me.webPartPic1.Location = New System.Drawing.Point(4, 406)
        Me.webPartPic1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPartPic1.Name = "webPartPic1"
        Me.webPartPic1.ScrollBarsEnabled = False
        Me.webPartPic1.Size = New System.Drawing.Size(200, 105)
        Me.webPartPic1.TabIndex = 167
        '
        'flxSInfo5
        '
        Me.flxSInfo5.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxSInfo5.AllowEditing = False
        Me.flxSInfo5.BackColor = System.Drawing.Color.White
        Me.flxSInfo5.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxSInfo5.ColumnInfo = "3,1,0,0,0,90,Columns:0{Width:36;Style:""ImageAlign:RightCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxSInfo5.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxSInfo5.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxSInfo5.Location = New System.Drawing.Point(820, 145)
        Me.flxSInfo5.Name = "flxSInfo5"
        Me.flxSInfo5.Rows.Count = 2
        Me.flxSInfo5.Rows.DefaultSize = 18
        Me.flxSInfo5.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxSInfo5.Size = New System.Drawing.Size(200, 257)
        Me.flxSInfo5.StyleInfo = resources.GetString("flxSInfo5.StyleInfo")
        Me.flxSInfo5.TabIndex = 166
        '
        'flxSInfo4
        '
        Me.flxSInfo4.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxSInfo4.AllowEditing = False
        Me.flxSInfo4.BackColor = System.Drawing.Color.White
        Me.flxSInfo4.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxSInfo4.ColumnInfo = "3,1,0,0,0,90,Columns:0{Width:36;Style:""ImageAlign:RightCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxSInfo4.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxSInfo4.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxSInfo4.Location = New System.Drawing.Point(616, 145)
        Me.flxSInfo4.Name = "flxSInfo4"
        Me.flxSInfo4.Rows.Count = 2
        Me.flxSInfo4.Rows.DefaultSize = 18
        Me.flxSInfo4.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxSInfo4.Size = New System.Drawing.Size(200, 257)
        Me.flxSInfo4.StyleInfo = resources.GetString("flxSInfo4.StyleInfo")
        Me.flxSInfo4.TabIndex = 165
        '
        'flxSInfo3
        '
        Me.flxSInfo3.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxSInfo3.AllowEditing = False
        Me.flxSInfo3.BackColor = System.Drawing.Color.White
        Me.flxSInfo3.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxSInfo3.ColumnInfo = "3,1,0,0,0,90,Columns:0{Width:36;Style:""ImageAlign:RightCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxSInfo3.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxSInfo3.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxSInfo3.Location = New System.Drawing.Point(412, 145)
        Me.flxSInfo3.Name = "flxSInfo3"
        Me.flxSInfo3.Rows.Count = 2
        Me.flxSInfo3.Rows.DefaultSize = 18
        Me.flxSInfo3.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxSInfo3.Size = New System.Drawing.Size(200, 257)
        Me.flxSInfo3.StyleInfo = resources.GetString("flxSInfo3.StyleInfo")
        Me.flxSInfo3.TabIndex = 164
        '
        'flxSInfo2
        '
        Me.flxSInfo2.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxSInfo2.AllowEditing = False
        Me.flxSInfo2.BackColor = System.Drawing.Color.White
        Me.flxSInfo2.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxSInfo2.ColumnInfo = "3,1,0,0,0,90,Columns:0{Width:36;Style:""ImageAlign:RightCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxSInfo2.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxSInfo2.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxSInfo2.Location = New System.Drawing.Point(208, 145)
        Me.flxSInfo2.Name = "flxSInfo2"
        Me.flxSInfo2.Rows.Count = 2
        Me.flxSInfo2.Rows.DefaultSize = 18
        Me.flxSInfo2.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxSInfo2.Size = New System.Drawing.Size(200, 257)
        Me.flxSInfo2.StyleInfo = resources.GetString("flxSInfo2.StyleInfo")
        Me.flxSInfo2.TabIndex = 163
        '
        'flxSInfo1
        '
        Me.flxSInfo1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxSInfo1.AllowEditing = False
        Me.flxSInfo1.BackColor = System.Drawing.Color.White
        Me.flxSInfo1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxSInfo1.ColumnInfo = "3,1,0,0,0,90,Columns:0{Width:36;Style:""ImageAlign:RightCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxSInfo1.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxSInfo1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxSInfo1.Location = New System.Drawing.Point(4, 145)
        Me.flxSInfo1.Name = "flxSInfo1"
        Me.flxSInfo1.Rows.Count = 2
        Me.flxSInfo1.Rows.DefaultSize = 18
        Me.flxSInfo1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxSInfo1.Size = New System.Drawing.Size(200, 257)
        Me.flxSInfo1.StyleInfo = resources.GetString("flxSInfo1.StyleInfo")
        Me.flxSInfo1.TabIndex = 162
        '
        'flxPartsList
        '
        Me.flxPartsList.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxPartsList.AllowEditing = False
        Me.flxPartsList.BackColor = System.Drawing.Color.White
        Me.flxPartsList.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxPartsList.ColumnInfo = "10,1,0,0,0,90,Columns:0{Width:36;Style:""ImageAlign:RightCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flxPartsList.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxPartsList.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxPartsList.Location = New System.Drawing.Point(4, 4)
        Me.flxPartsList.Name = "flxPartsList"
        Me.flxPartsList.Rows.DefaultSize = 18
        Me.flxPartsList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxPartsList.Size = New System.Drawing.Size(1016, 113)
        Me.flxPartsList.StyleInfo = resources.GetString("flxPartsList.StyleInfo")
        Me.flxPartsList.TabIndex = 161
        '
        'frmPartsCompare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 572)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmPartsCompare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts Compare"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.C1Sizer1.PerformLayout()
        CType(Me.flxSInfo5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxSInfo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxSInfo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxSInfo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxSInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxPartsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdComp As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents flxPartsList As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents flxSInfo5 As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents flxSInfo4 As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents flxSInfo3 As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents flxSInfo2 As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents flxSInfo1 As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents webPartPic5 As System.Windows.Forms.WebBrowser
    Friend WithEvents webPartPic4 As System.Windows.Forms.WebBrowser
    Friend WithEvents webPartPic3 As System.Windows.Forms.WebBrowser
    Friend WithEvents webPartPic2 As System.Windows.Forms.WebBrowser
    Friend WithEvents webPartPic1 As System.Windows.Forms.WebBrowser
    Friend WithEvents lblPartNo1 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo5 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo4 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo3 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo2 As System.Windows.Forms.Label
End Class
End Namespace
