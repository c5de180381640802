Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupConfig))
        Me.fraLoadPrices = New System.Windows.Forms.GroupBox
        Me.cmdClearSupp = New System.Windows.Forms.Button
        Me.cmbLPSupp = New System.Windows.Forms.ComboBox
        Me.cmdLoad = New System.Windows.Forms.Button
        Me.cmdSprod = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Image4 = New System.Windows.Forms.PictureBox
        Me.fraTrace = New System.Windows.Forms.GroupBox
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.List3 = New System.Windows.Forms.ListBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.chkTraceImages = New System.Windows.Forms.CheckBox
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.chkShowScreen = New System.Windows.Forms.CheckBox
        Me.cmdTrace = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.cmdSetup = New System.Windows.Forms.Button
        Me.txtUname = New System.Windows.Forms.TextBox
        Me.txtPword = New System.Windows.Forms.TextBox
        Me.txtVrmuname = New System.Windows.Forms.TextBox
        Me.txtVrmPword = New System.Windows.Forms.TextBox
        Me.txtVrmPath = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.List2 = New System.Windows.Forms.ListBox
        Me.fraLoadPrices.SuspendLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTrace.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraLoadPrices
        '
        Me.fraLoadPrices.Controls.Add(Me.cmdClearSupp)
        Me.fraLoadPrices.Controls.Add(Me.cmbLPSupp)
        Me.fraLoadPrices.Controls.Add(Me.cmdLoad)
        Me.fraLoadPrices.Controls.Add(Me.cmdSprod)
        Me.fraLoadPrices.Controls.Add(Me.Label37)
        Me.fraLoadPrices.Controls.Add(Me.Label36)
        Me.fraLoadPrices.Controls.Add(Me.lblLine)
        Me.fraLoadPrices.Controls.Add(Me.Label35)
        Me.fraLoadPrices.Controls.Add(Me.Label33)
        Me.fraLoadPrices.Controls.Add(Me.Label34)
        Me.fraLoadPrices.Controls.Add(Me.Label32)
        Me.fraLoadPrices.Controls.Add(Me.Label31)
        Me.fraLoadPrices.Controls.Add(Me.Image4)
        Me.fraLoadPrices.Location = New System.Drawing.Point(1121, 714)
        Me.fraLoadPrices.Name = "fraLoadPrices"
        Me.fraLoadPrices.Size = New System.Drawing.Size(580, 602)
        Me.fraLoadPrices.TabIndex = 129
        Me.fraLoadPrices.TabStop = False
        Me.fraLoadPrices.Text = "Load Price Information"
        Me.fraLoadPrices.Visible = False
        '
        'cmdClearSupp
        '
        Me.cmdClearSupp.Location = New System.Drawing.Point(247, 173)
        Me.cmdClearSupp.Name = "cmdClearSupp"
        Me.cmdClearSupp.Size = New System.Drawing.Size(90, 53)
        Me.cmdClearSupp.TabIndex = 147
        Me.cmdClearSupp.TabStop = False
        Me.cmdClearSupp.Text = "Clear Supplier"
        Me.cmdClearSupp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmbLPSupp
        '
        Me.cmbLPSupp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLPSupp.Location = New System.Drawing.Point(142, 134)
        Me.cmbLPSupp.Name = "cmbLPSupp"
        Me.cmbLPSupp.Size = New System.Drawing.Size(322, 21)
        Me.cmbLPSupp.TabIndex = 142
        '
        'cmdLoad
        '
        Me.cmdLoad.Location = New System.Drawing.Point(195, 173)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(53, 53)
        Me.cmdLoad.TabIndex = 132
        Me.cmdLoad.TabStop = False
        Me.cmdLoad.Text = "Load"
        Me.cmdLoad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdSprod
        '
        Me.cmdSprod.Location = New System.Drawing.Point(143, 173)
        Me.cmdSprod.Name = "cmdSprod"
        Me.cmdSprod.Size = New System.Drawing.Size(53, 53)
        Me.cmdSprod.TabIndex = 134
        Me.cmdSprod.TabStop = False
        Me.cmdSprod.Text = "Browse"
        Me.cmdSprod.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(33, 242)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(101, 13)
        Me.Label37.TabIndex = 144
        Me.Label37.Text = "Current Record = 0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(33, 138)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(75, 13)
        Me.Label36.TabIndex = 143
        Me.Label36.Text = "Supplier Name"
        '
        'lblLine
        '
        Me.lblLine.Location = New System.Drawing.Point(37, 261)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(412, 18)
        Me.lblLine.TabIndex = 138
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(151, 354)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(226, 13)
        Me.Label35.TabIndex = 136
        Me.Label35.Text = "Date last loaded"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(151, 392)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(234, 13)
        Me.Label33.TabIndex = 135
        Me.Label33.Text = "Current price records loaded"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(33, 191)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(87, 13)
        Me.Label34.TabIndex = 133
        Me.Label34.Text = "Price file location"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(146, 77)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(884, 13)
        Me.Label32.TabIndex = 130
        Me.Label32.Text = resources.GetString("Label32.Text")
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(145, 42)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(309, 31)
        Me.Label31.TabIndex = 129
        Me.Label31.Text = "This routine will allow you to load price information."
        '
        'Image4
        '
        Me.Image4.Image = My.Resources.Resources.imgInfo
        Me.Image4.Location = New System.Drawing.Point(135, 140)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(32, 32)
        Me.Image4.TabIndex = 152
        Me.Image4.TabStop = False
        '
        'fraTrace
        '
        Me.fraTrace.Controls.Add(Me.txtURL)
        Me.fraTrace.Controls.Add(Me.List3)
        Me.fraTrace.Controls.Add(Me.Check2)
        Me.fraTrace.Controls.Add(Me.Check1)
        Me.fraTrace.Controls.Add(Me.chkTraceImages)
        Me.fraTrace.Controls.Add(Me.txtInterval)
        Me.fraTrace.Controls.Add(Me.chkShowScreen)
        Me.fraTrace.Controls.Add(Me.cmdTrace)
        Me.fraTrace.Controls.Add(Me.Label30)
        Me.fraTrace.Controls.Add(Me.WebBrowser1)
        Me.fraTrace.Location = New System.Drawing.Point(-181, 780)
        Me.fraTrace.Name = "fraTrace"
        Me.fraTrace.Size = New System.Drawing.Size(571, 601)
        Me.fraTrace.TabIndex = 121
        Me.fraTrace.TabStop = False
        Me.fraTrace.Text = "Trace Logging"
        Me.fraTrace.Visible = False
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(52, 348)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(552, 21)
        Me.txtURL.TabIndex = 141
        Me.txtURL.Text = "https://www.parts.example/ACWeb/images/A08/PAD1051.jpg"
        '
        'List3
        '
        Me.List3.Location = New System.Drawing.Point(284, 381)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(320, 160)
        Me.List3.TabIndex = 140
        '
        'Check2
        '
        Me.Check2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check2.Location = New System.Drawing.Point(56, 170)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(174, 17)
        Me.Check2.TabIndex = 127
        Me.Check2.Text = "Remove Images displaying"
        '
        'Check1
        '
        Me.Check1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check1.Location = New System.Drawing.Point(56, 137)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(174, 17)
        Me.Check1.TabIndex = 126
        Me.Check1.Text = "Use Sleep (instead of Timer)"
        '
        'chkTraceImages
        '
        Me.chkTraceImages.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTraceImages.Location = New System.Drawing.Point(58, 31)
        Me.chkTraceImages.Name = "chkTraceImages"
        Me.chkTraceImages.Size = New System.Drawing.Size(141, 17)
        Me.chkTraceImages.TabIndex = 125
        Me.chkTraceImages.Text = "Hide Part Images"
        '
        'txtInterval
        '
        Me.txtInterval.Location = New System.Drawing.Point(185, 97)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(86, 21)
        Me.txtInterval.TabIndex = 123
        Me.txtInterval.Text = "1"
        '
        'chkShowScreen
        '
        Me.chkShowScreen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowScreen.Location = New System.Drawing.Point(57, 62)
        Me.chkShowScreen.Name = "chkShowScreen"
        Me.chkShowScreen.Size = New System.Drawing.Size(142, 17)
        Me.chkShowScreen.TabIndex = 122
        Me.chkShowScreen.Text = "Hide Screen"
        '
        'cmdTrace
        '
        Me.cmdTrace.Location = New System.Drawing.Point(224, 203)
        Me.cmdTrace.Name = "cmdTrace"
        Me.cmdTrace.Size = New System.Drawing.Size(187, 32)
        Me.cmdTrace.TabIndex = 121
        Me.cmdTrace.Text = "Run Trace"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(58, 101)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(117, 13)
        Me.Label30.TabIndex = 124
        Me.Label30.Text = "Timer Interval Seconds"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(54, 382)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(229, 158)
        Me.WebBrowser1.TabIndex = 96
        '
        'cmdSetup
        '
        Me.cmdSetup.Location = New System.Drawing.Point(179, 301)
        Me.cmdSetup.Name = "cmdSetup"
        Me.cmdSetup.Size = New System.Drawing.Size(182, 25)
        Me.cmdSetup.TabIndex = 5
        Me.cmdSetup.TabStop = False
        Me.cmdSetup.Text = "Generate Autocat Plus Settings"
        '
        'txtUname
        '
        Me.txtUname.Location = New System.Drawing.Point(210, 162)
        Me.txtUname.Name = "txtUname"
        Me.txtUname.Size = New System.Drawing.Size(211, 21)
        Me.txtUname.TabIndex = 0
        '
        'txtPword
        '
        Me.txtPword.Location = New System.Drawing.Point(210, 186)
        Me.txtPword.Name = "txtPword"
        Me.txtPword.Size = New System.Drawing.Size(211, 21)
        Me.txtPword.TabIndex = 1
        '
        'txtVrmuname
        '
        Me.txtVrmuname.Location = New System.Drawing.Point(210, 209)
        Me.txtVrmuname.Name = "txtVrmuname"
        Me.txtVrmuname.Size = New System.Drawing.Size(211, 21)
        Me.txtVrmuname.TabIndex = 2
        '
        'txtVrmPword
        '
        Me.txtVrmPword.Location = New System.Drawing.Point(210, 234)
        Me.txtVrmPword.Name = "txtVrmPword"
        Me.txtVrmPword.Size = New System.Drawing.Size(211, 21)
        Me.txtVrmPword.TabIndex = 3
        '
        'txtVrmPath
        '
        Me.txtVrmPath.Location = New System.Drawing.Point(210, 257)
        Me.txtVrmPath.Name = "txtVrmPath"
        Me.txtVrmPath.Size = New System.Drawing.Size(211, 21)
        Me.txtVrmPath.TabIndex = 4
        Me.txtVrmPath.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(195, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(214, 27)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Please enter the following settings to start using Autocat " & AutocatVer & "."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(122, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "User name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(122, 189)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(122, 213)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Vrm user name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(121, 237)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Vrm password"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(120, 261)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Vrm path"
        Me.Label5.Visible = False
        '
        'Image1
        '
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(125, 101)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 152
        Me.Image1.TabStop = False
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(388, 291)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(32, 17)
        Me.List1.TabIndex = 12
        Me.List1.Visible = False
        '
        'List2
        '
        Me.List2.Location = New System.Drawing.Point(388, 308)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(32, 17)
        Me.List2.TabIndex = 13
        Me.List2.Visible = False
        '
        'frmSetupConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 427)
        Me.Controls.Add(Me.fraLoadPrices)
        Me.Controls.Add(Me.fraTrace)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.cmdSetup)
        Me.Controls.Add(Me.txtUname)
        Me.Controls.Add(Me.txtPword)
        Me.Controls.Add(Me.txtVrmuname)
        Me.Controls.Add(Me.txtVrmPword)
        Me.Controls.Add(Me.txtVrmPath)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Image1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSetupConfig"
        Me.Text = "Setup"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.fraLoadPrices.ResumeLayout(False)
        Me.fraLoadPrices.PerformLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTrace.ResumeLayout(False)
        Me.fraTrace.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClearSupp As System.Windows.Forms.Button
    Friend WithEvents fraLoadPrices As System.Windows.Forms.GroupBox
    Friend WithEvents fraTrace As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLPSupp As System.Windows.Forms.ComboBox
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents cmdSprod As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents List3 As System.Windows.Forms.ListBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTraceImages As System.Windows.Forms.CheckBox
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents chkShowScreen As System.Windows.Forms.CheckBox
    Friend WithEvents cmdTrace As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmdSetup As System.Windows.Forms.Button
    Friend WithEvents txtUname As System.Windows.Forms.TextBox
    Friend WithEvents txtPword As System.Windows.Forms.TextBox
    Friend WithEvents txtVrmuname As System.Windows.Forms.TextBox
    Friend WithEvents txtVrmPword As System.Windows.Forms.TextBox
    Friend WithEvents txtVrmPath As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Image4 As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents List2 As System.Windows.Forms.ListBox
End Class
End Namespace
