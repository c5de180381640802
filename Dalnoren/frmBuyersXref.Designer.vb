Namespace Dalnoren
Partial Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuyersXref))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer
        Me.pnlPword = New System.Windows.Forms.Panel
        Me.btnPWCancel = New System.Windows.Forms.Button
        Me.btnPWOK = New System.Windows.Forms.Button
        Me.txtPword = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.webPartPic = New System.Windows.Forms.WebBrowser
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblCustAccount = New System.Windows.Forms.Label
        Me.lblPrefSupp = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator
        Me.cmdDisplay = New System.Windows.Forms.ToolStripButton
        Me.tsscmdDisplay = New System.Windows.Forms.ToolStripSeparator
        Me.cmdExport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdInclude = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.C1Sizer2 = New C1.Win.C1Sizer.C1Sizer
        Me.rbXRef = New System.Windows.Forms.RadioButton
        Me.rbBuyers = New System.Windows.Forms.RadioButton
        Me.txtBuyXref = New System.Windows.Forms.TextBox
        Me.flxAutoPartDets = New SYBEMEXFlexGrid
        Me.flxPartInfo = New SYBEMEXFlexGrid
        Me.flxGrid = New SYBEMEXFlexGrid
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.pnlPword.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer2.SuspendLayout()
        CType(Me.flxAutoPartDets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.pnlPword)
        Me.C1Sizer1.Controls.Add(Me.flxAutoPartDets)
        Me.C1Sizer1.Controls.Add(Me.flxPartInfo)
        Me.C1Sizer1.Controls.Add(Me.webPartPic)
        Me.C1Sizer1.Controls.Add(Me.flxGrid)
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Controls.Add(Me.C1Sizer2)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "4.05405405405405:False:True;60.4054054054054:False:False;25.1351351351351:False:F" & _
            "alse;7.7027027027027:False:True;" & vbTab & "63.6690647482014:False:False;34.1726618705036:False:Fal" & _
            "se;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(556, 740)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'pnlPword
        '
        Me.pnlPword.Controls.Add(Me.btnPWCancel)
        Me.pnlPword.Controls.Add(Me.btnPWOK)
        Me.pnlPword.Controls.Add(Me.txtPword)
        Me.pnlPword.Controls.Add(Me.Label1)
        Me.pnlPword.Location = New System.Drawing.Point(4, 4)
        Me.pnlPword.Name = "pnlPword"
        Me.pnlPword.Size = New System.Drawing.Size(548, 732)
        Me.pnlPword.TabIndex = 268
        Me.pnlPword.Visible = False
        '
        'btnPWCancel
        '
        Me.btnPWCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPWCancel.Image = CType(resources.GetObject("btnPWCancel.Image"), System.Drawing.Image)
        Me.btnPWCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPWCancel.Location = New System.Drawing.Point(198, 425)
        Me.btnPWCancel.Name = "btnPWCancel"
        Me.btnPWCancel.Size = New System.Drawing.Size(75, 56)
        Me.btnPWCancel.TabIndex = 3
        Me.btnPWCancel.Text = "Cancel/3"
        Me.btnPWCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPWCancel.UseVisualStyleBackColor = False
        '
        'btnPWOK
        '
        Me.btnPWOK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPWOK.Image = CType(resources.GetObject("btnPWOK.Image"), System.Drawing.Image)
        Me.btnPWOK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPWOK.Location = New System.Drawing.Point(279, 425)
        Me.btnPWOK.Name = "btnPWOK"
        Me.btnPWOK.Size = New System.Drawing.Size(75, 56)
        Me.btnPWOK.TabIndex = 2
        Me.btnPWOK.Text = "OK/4"
        Me.btnPWOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPWOK.UseVisualStyleBackColor = False
        '
        'txtPword
        '
        Me.txtPword.Location = New System.Drawing.Point(236, 386)
        Me.txtPword.Name = "txtPword"
        Me.txtPword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPword.Size = New System.Drawing.Size(79, 21)
        Me.txtPword.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(221, 355)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please enter password"
        '
        'webPartPic
        '
        Me.webPartPic.Location = New System.Drawing.Point(362, 489)
        Me.webPartPic.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webPartPic.Name = "webPartPic"
        Me.webPartPic.ScrollBarsEnabled = False
        Me.webPartPic.Size = New System.Drawing.Size(190, 186)
        Me.webPartPic.TabIndex = 158
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblCustAccount)
        Me.Panel1.Controls.Add(Me.lblPrefSupp)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(4, 679)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(548, 57)
        Me.Panel1.TabIndex = 1
        '
        'lblCustAccount
        '
        Me.lblCustAccount.AutoSize = True
        Me.lblCustAccount.Location = New System.Drawing.Point(319, 43)
        Me.lblCustAccount.Name = "lblCustAccount"
        Me.lblCustAccount.Size = New System.Drawing.Size(38, 13)
        Me.lblCustAccount.TabIndex = 267
        Me.lblCustAccount.Text = "Label3"
        Me.lblCustAccount.Visible = False
        '
        'lblPrefSupp
        '
        Me.lblPrefSupp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrefSupp.Location = New System.Drawing.Point(319, 13)
        Me.lblPrefSupp.Name = "lblPrefSupp"
        Me.lblPrefSupp.Size = New System.Drawing.Size(166, 30)
        Me.lblPrefSupp.TabIndex = 266
        Me.lblPrefSupp.Text = "Highlighted lines show preferred suppliers"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdDisplay, Me.tsscmdDisplay, Me.cmdExport, Me.ToolStripSeparator1, Me.cmdPrint, Me.ToolStripSeparator2, Me.cmdInclude, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(548, 57)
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
        'cmdDisplay
        '
        Me.cmdDisplay.Image = CType(resources.GetObject("cmdDisplay.Image"), System.Drawing.Image)
        Me.cmdDisplay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDisplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Size = New System.Drawing.Size(60, 54)
        Me.cmdDisplay.Text = "Display/2"
        Me.cmdDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisplay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdDisplay
        '
        Me.tsscmdDisplay.Name = "tsscmdDisplay"
        Me.tsscmdDisplay.Size = New System.Drawing.Size(6, 57)
        '
        'cmdExport
        '
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(55, 54)
        Me.cmdExport.Text = "Export/3"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExport.ToolTipText = "Export"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 57)
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(47, 54)
        Me.cmdPrint.Text = "Print/4"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrint.ToolTipText = "Print"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 57)
        '
        'cmdInclude
        '
        Me.cmdInclude.Image = CType(resources.GetObject("cmdInclude.Image"), System.Drawing.Image)
        Me.cmdInclude.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInclude.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(67, 54)
        Me.cmdInclude.Text = "Include/11"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInclude.ToolTipText = "Print"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 54)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'C1Sizer2
        '
        Me.C1Sizer2.Controls.Add(Me.rbXRef)
        Me.C1Sizer2.Controls.Add(Me.rbBuyers)
        Me.C1Sizer2.Controls.Add(Me.txtBuyXref)
        Me.C1Sizer2.GridDefinition = "73.3333333333333:False:False;" & vbTab & "11.1313868613139:False:True;15.1459854014599:False:Fa" & _
            "lse;9.85401459854015:False:True;15.3284671532847:False:False;44.1605839416058:Fa" & _
            "lse:False;"
        Me.C1Sizer2.Location = New System.Drawing.Point(4, 4)
        Me.C1Sizer2.Name = "C1Sizer2"
        Me.C1Sizer2.Size = New System.Drawing.Size(548, 30)
        Me.C1Sizer2.TabIndex = 0
        Me.C1Sizer2.Text = "C1Sizer2"
        '
        'rbXRef
        '
        Me.rbXRef.AutoSize = True
        Me.rbXRef.Location = New System.Drawing.Point(69, 4)
        Me.rbXRef.Name = "rbXRef"
        Me.rbXRef.Size = New System.Drawing.Size(83, 22)
        Me.rbXRef.TabIndex = 137
        Me.rbXRef.TabStop = True
        Me.rbXRef.Text = "X Ref"
        Me.rbXRef.UseVisualStyleBackColor = True
        '
        'rbBuyers
        '
        Me.rbBuyers.AutoSize = True
        Me.rbBuyers.Location = New System.Drawing.Point(4, 4)
        Me.rbBuyers.Name = "rbBuyers"
        Me.rbBuyers.Size = New System.Drawing.Size(61, 22)
        Me.rbBuyers.TabIndex = 136
        Me.rbBuyers.TabStop = True
        Me.rbBuyers.Text = "Buyers"
        Me.rbBuyers.UseVisualStyleBackColor = True
        '
        'txtBuyXref
        '
        Me.txtBuyXref.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBuyXref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBuyXref.Location = New System.Drawing.Point(156, 4)
        Me.txtBuyXref.Name = "txtBuyXref"
        Me.txtBuyXref.Size = New System.Drawing.Size(142, 21)
        Me.txtBuyXref.TabIndex = 132
        '
        'flxAutoPartDets
        '
        Me.flxAutoPartDets.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxAutoPartDets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxAutoPartDets.ColumnInfo = "12,1,0,0,0,90,Columns:1{Style:""Font:Segoe UI, 8.25pt, style=Bold;"";}" & vbTab & "3{Style:""Font:Segoe" & _
            " UI, 8.25pt, style=Bold;"";}" & vbTab
        Me.flxAutoPartDets.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxAutoPartDets.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxAutoPartDets.Location = New System.Drawing.Point(4, 489)
        Me.flxAutoPartDets.Name = "flxAutoPartDets"
        Me.flxAutoPartDets.Rows.DefaultSize = 18
        Me.flxAutoPartDets.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxAutoPartDets.Size = New System.Drawing.Size(354, 186)
        Me.flxAutoPartDets.StyleInfo = resources.GetString("flxAutoPartDets.StyleInfo")
        Me.flxAutoPartDets.TabIndex = 160
        '
        'flxPartInfo
        '
        Me.flxPartInfo.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxPartInfo.AllowEditing = False
        Me.flxPartInfo.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxPartInfo.ColumnInfo = "10,1,0,0,0,90,Columns:1{Style:""Font:Segoe UI, 8.25pt, style=Bold;"";}" & vbTab & "3{Style:""Font:Segoe" & _
            " UI, 8.25pt, style=Bold;"";}" & vbTab
        Me.flxPartInfo.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxPartInfo.Location = New System.Drawing.Point(4, 489)
        Me.flxPartInfo.Name = "flxPartInfo"
        Me.flxPartInfo.Rows.DefaultSize = 18
        Me.flxPartInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxPartInfo.Size = New System.Drawing.Size(354, 186)
        Me.flxPartInfo.StyleInfo = resources.GetString("flxPartInfo.StyleInfo")
        Me.flxPartInfo.TabIndex = 159
        '
        'flxGrid
        '
        Me.flxGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxGrid.AllowEditing = False
        Me.flxGrid.BackColor = System.Drawing.Color.White
        Me.flxGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxGrid.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.flxGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxGrid.Location = New System.Drawing.Point(4, 38)
        Me.flxGrid.Name = "flxGrid"
        Me.flxGrid.Rows.DefaultSize = 18
        Me.flxGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxGrid.Size = New System.Drawing.Size(548, 447)
        Me.flxGrid.StyleInfo = resources.GetString("flxGrid.StyleInfo")
        Me.flxGrid.TabIndex = 157
        '
        'frmBuyersXref
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 740)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(348, 387)
        Me.Name = "frmBuyersXref"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buyers / X Ref"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.pnlPword.ResumeLayout(False)
        Me.pnlPword.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer2.ResumeLayout(False)
        Me.C1Sizer2.PerformLayout()
        CType(Me.flxAutoPartDets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents txtBuyXref As System.Windows.Forms.TextBox
    Friend WithEvents flxGrid As SYBEMEXFlexGrid
    Friend WithEvents webPartPic As System.Windows.Forms.WebBrowser
    Friend WithEvents flxPartInfo As SYBEMEXFlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblPrefSupp As System.Windows.Forms.Label
    Friend WithEvents rbXRef As System.Windows.Forms.RadioButton
    Friend WithEvents rbBuyers As System.Windows.Forms.RadioButton
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdInclude As System.Windows.Forms.ToolStripButton
    Friend WithEvents flxAutoPartDets As SYBEMEXFlexGrid
    Friend WithEvents lblCustAccount As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlPword As System.Windows.Forms.Panel
    Friend WithEvents txtPword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPWOK As System.Windows.Forms.Button
    Friend WithEvents btnPWCancel As System.Windows.Forms.Button
#End Region
End Class
End Namespace
