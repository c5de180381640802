Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPerformanceStats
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPerformanceStats))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdBack = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExport = New System.Windows.Forms.ToolStripButton()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmbMonth1 = New System.Windows.Forms.ComboBox()
        Me.cmbChart1 = New System.Windows.Forms.ComboBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbChart6 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Chart6 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbChart5 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Chart5 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmbMonth6 = New System.Windows.Forms.ComboBox()
        Me.cmbMonth5 = New System.Windows.Forms.ComboBox()
        Me.cmbMonth3 = New System.Windows.Forms.ComboBox()
        Me.cmbMonth4 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbMonth2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbChart2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmbChart4 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.ToolStripSeparator1, Me.cmdBack, Me.ToolStripSeparator3, Me.cmdPrint, Me.ToolStripSeparator4, Me.cmdExport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 679)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(1024, 61)
        Me.ToolStrip1.TabIndex = 269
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 61)
        '
        'cmdBack
        '
        Me.cmdBack.Enabled = False
        Me.cmdBack.Image = CType(resources.GetObject("cmdBack.Image"), System.Drawing.Image)
        Me.cmdBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(47, 58)
        Me.cmdBack.Text = "Back/2"
        Me.cmdBack.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 61)
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(47, 58)
        Me.cmdPrint.Text = "Print/3"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 61)
        '
        'cmdExport
        '
        Me.cmdExport.Enabled = False
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(55, 58)
        Me.cmdExport.Text = "Export/4"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.Chart3)
        Me.C1Sizer1.Controls.Add(Me.cmbMonth1)
        Me.C1Sizer1.Controls.Add(Me.cmbChart1)
        Me.C1Sizer1.Controls.Add(Me.Chart1)
        Me.C1Sizer1.Controls.Add(Me.Label10)
        Me.C1Sizer1.Controls.Add(Me.cmbChart6)
        Me.C1Sizer1.Controls.Add(Me.Label9)
        Me.C1Sizer1.Controls.Add(Me.Chart6)
        Me.C1Sizer1.Controls.Add(Me.Label8)
        Me.C1Sizer1.Controls.Add(Me.cmbChart5)
        Me.C1Sizer1.Controls.Add(Me.Label7)
        Me.C1Sizer1.Controls.Add(Me.Chart5)
        Me.C1Sizer1.Controls.Add(Me.cmbMonth6)
        Me.C1Sizer1.Controls.Add(Me.cmbMonth5)
        Me.C1Sizer1.Controls.Add(Me.cmbMonth3)
        Me.C1Sizer1.Controls.Add(Me.cmbMonth4)
        Me.C1Sizer1.Controls.Add(Me.Label6)
        Me.C1Sizer1.Controls.Add(Me.cmbMonth2)
        Me.C1Sizer1.Controls.Add(Me.Label5)
        Me.C1Sizer1.Controls.Add(Me.Label4)
        Me.C1Sizer1.Controls.Add(Me.cmbChart2)
        Me.C1Sizer1.Controls.Add(Me.Label3)
        Me.C1Sizer1.Controls.Add(Me.Chart2)
        Me.C1Sizer1.Controls.Add(Me.cmbChart4)
        Me.C1Sizer1.Controls.Add(Me.Label2)
        Me.C1Sizer1.Controls.Add(Me.Chart4)
        Me.C1Sizer1.Controls.Add(Me.Label1)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = resources.GetString("C1Sizer1.GridDefinition")
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(1024, 679)
        Me.C1Sizer1.TabIndex = 270
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'Chart3
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart3.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart3.Legends.Add(Legend1)
        Me.Chart3.Location = New System.Drawing.Point(235, 671)
        Me.Chart3.Name = "Chart3"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart3.Series.Add(Series1)
        Me.Chart3.Size = New System.Drawing.Size(249, 4)
        Me.Chart3.TabIndex = 271
        Me.Chart3.Text = "Chart3"
        Me.Chart3.Visible = False
        '
        'cmbMonth1
        '
        Me.cmbMonth1.FormattingEnabled = True
        Me.cmbMonth1.Location = New System.Drawing.Point(820, 671)
        Me.cmbMonth1.Name = "cmbMonth1"
        Me.cmbMonth1.Size = New System.Drawing.Size(200, 21)
        Me.cmbMonth1.TabIndex = 34
        Me.cmbMonth1.Visible = False
        '
        'cmbChart1
        '
        Me.cmbChart1.FormattingEnabled = True
        Me.cmbChart1.Items.AddRange(New Object() {"Bar", "Column"})
        Me.cmbChart1.Location = New System.Drawing.Point(601, 671)
        Me.cmbChart1.Name = "cmbChart1"
        Me.cmbChart1.Size = New System.Drawing.Size(166, 21)
        Me.cmbChart1.TabIndex = 33
        Me.cmbChart1.Visible = False
        '
        'Chart1
        '
        ChartArea2.AxisX.LineColor = System.Drawing.Color.LightGray
        ChartArea2.AxisX.LineWidth = 0
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisX.Title = "PC Name"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.Red
        ChartArea2.AxisX2.LineColor = System.Drawing.Color.LightGray
        ChartArea2.AxisX2.MajorGrid.Enabled = False
        ChartArea2.AxisY.LineColor = System.Drawing.Color.Transparent
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.Red
        ChartArea2.AxisY2.LineColor = System.Drawing.Color.LightGray
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Legend2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsTextAutoFit = False
        Legend2.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Location = New System.Drawing.Point(527, 675)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(493, 0)
        Me.Chart1.TabIndex = 32
        Me.Chart1.Text = "Catalogue User Performance"
        Title1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Catalogue User Performance"
        Title1.Text = "Catalogue User Performance"
        Me.Chart1.Titles.Add(Title1)
        Me.Chart1.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(527, 671)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Chart Type"
        Me.Label10.Visible = False
        '
        'cmbChart6
        '
        Me.cmbChart6.FormattingEnabled = True
        Me.cmbChart6.Items.AddRange(New Object() {"Pie", "Doughnut", "Bar", "Column"})
        Me.cmbChart6.Location = New System.Drawing.Point(78, 337)
        Me.cmbChart6.Name = "cmbChart6"
        Me.cmbChart6.Size = New System.Drawing.Size(153, 21)
        Me.cmbChart6.TabIndex = 30
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(771, 337)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Month"
        '
        'Chart6
        '
        ChartArea3.AxisX.LineColor = System.Drawing.Color.LightGray
        ChartArea3.AxisX.LineWidth = 0
        ChartArea3.AxisX.MajorGrid.Enabled = False
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.TitleForeColor = System.Drawing.Color.Red
        ChartArea3.AxisX2.LineColor = System.Drawing.Color.LightGray
        ChartArea3.AxisX2.MajorGrid.Enabled = False
        ChartArea3.AxisY.LineColor = System.Drawing.Color.Transparent
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.Red
        ChartArea3.AxisY2.LineColor = System.Drawing.Color.LightGray
        ChartArea3.Name = "ChartArea1"
        Me.Chart6.ChartAreas.Add(ChartArea3)
        Legend3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend3.IsTextAutoFit = False
        Legend3.Name = "Legend1"
        Me.Chart6.Legends.Add(Legend3)
        Me.Chart6.Location = New System.Drawing.Point(4, 363)
        Me.Chart6.Name = "Chart6"
        Me.Chart6.Size = New System.Drawing.Size(480, 304)
        Me.Chart6.TabIndex = 28
        Me.Chart6.Text = "Catalogue User Performance"
        Title2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Vehicle/Product Analysis"
        Title2.Text = "Vehicle/Product Analysis"
        Me.Chart6.Titles.Add(Title2)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(527, 337)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Chart Type"
        '
        'cmbChart5
        '
        Me.cmbChart5.FormattingEnabled = True
        Me.cmbChart5.Items.AddRange(New Object() {"Pie", "Doughnut", "Bar", "Column"})
        Me.cmbChart5.Location = New System.Drawing.Point(601, 337)
        Me.cmbChart5.Name = "cmbChart5"
        Me.cmbChart5.Size = New System.Drawing.Size(166, 21)
        Me.cmbChart5.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(771, 671)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Month"
        Me.Label7.Visible = False
        '
        'Chart5
        '
        ChartArea4.AxisX.LineColor = System.Drawing.Color.LightGray
        ChartArea4.AxisX.LineWidth = 0
        ChartArea4.AxisX.MajorGrid.Enabled = False
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX.TitleForeColor = System.Drawing.Color.Red
        ChartArea4.AxisX2.LineColor = System.Drawing.Color.LightGray
        ChartArea4.AxisX2.MajorGrid.Enabled = False
        ChartArea4.AxisY.LineColor = System.Drawing.Color.Transparent
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea4.AxisY.TitleForeColor = System.Drawing.Color.Red
        ChartArea4.AxisY2.LineColor = System.Drawing.Color.LightGray
        ChartArea4.Name = "ChartArea1"
        Me.Chart5.ChartAreas.Add(ChartArea4)
        Legend4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend4.IsTextAutoFit = False
        Legend4.Name = "Legend1"
        Me.Chart5.Legends.Add(Legend4)
        Me.Chart5.Location = New System.Drawing.Point(527, 363)
        Me.Chart5.Name = "Chart5"
        Me.Chart5.Size = New System.Drawing.Size(493, 304)
        Me.Chart5.TabIndex = 24
        Me.Chart5.Text = "Catalogue User Performance"
        Title3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.Name = "Vehicles Analysis"
        Title3.Text = "Vehicles Analysis"
        Me.Chart5.Titles.Add(Title3)
        '
        'cmbMonth6
        '
        Me.cmbMonth6.FormattingEnabled = True
        Me.cmbMonth6.Location = New System.Drawing.Point(284, 337)
        Me.cmbMonth6.Name = "cmbMonth6"
        Me.cmbMonth6.Size = New System.Drawing.Size(200, 21)
        Me.cmbMonth6.TabIndex = 23
        '
        'cmbMonth5
        '
        Me.cmbMonth5.FormattingEnabled = True
        Me.cmbMonth5.Location = New System.Drawing.Point(820, 337)
        Me.cmbMonth5.Name = "cmbMonth5"
        Me.cmbMonth5.Size = New System.Drawing.Size(200, 21)
        Me.cmbMonth5.TabIndex = 22
        '
        'cmbMonth3
        '
        Me.cmbMonth3.FormattingEnabled = True
        Me.cmbMonth3.Location = New System.Drawing.Point(284, 671)
        Me.cmbMonth3.Name = "cmbMonth3"
        Me.cmbMonth3.Size = New System.Drawing.Size(200, 21)
        Me.cmbMonth3.TabIndex = 21
        Me.cmbMonth3.Visible = False
        '
        'cmbMonth4
        '
        Me.cmbMonth4.FormattingEnabled = True
        Me.cmbMonth4.Location = New System.Drawing.Point(820, 4)
        Me.cmbMonth4.Name = "cmbMonth4"
        Me.cmbMonth4.Size = New System.Drawing.Size(200, 21)
        Me.cmbMonth4.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(771, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Month"
        '
        'cmbMonth2
        '
        Me.cmbMonth2.FormattingEnabled = True
        Me.cmbMonth2.Location = New System.Drawing.Point(284, 4)
        Me.cmbMonth2.Name = "cmbMonth2"
        Me.cmbMonth2.Size = New System.Drawing.Size(200, 21)
        Me.cmbMonth2.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(235, 337)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Month"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(235, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Month"
        '
        'cmbChart2
        '
        Me.cmbChart2.FormattingEnabled = True
        Me.cmbChart2.Items.AddRange(New Object() {"Pie", "Doughnut", "Bar", "Column"})
        Me.cmbChart2.Location = New System.Drawing.Point(78, 4)
        Me.cmbChart2.Name = "cmbChart2"
        Me.cmbChart2.Size = New System.Drawing.Size(153, 21)
        Me.cmbChart2.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 337)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Chart Type"
        '
        'Chart2
        '
        ChartArea5.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea5.AxisX.LabelAutoFitStyle = CType(((((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.StaggeredLabels) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea5.AxisX.LineColor = System.Drawing.Color.LightGray
        ChartArea5.AxisX.LineWidth = 0
        ChartArea5.AxisX.MajorGrid.Enabled = False
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisX.TitleForeColor = System.Drawing.Color.Red
        ChartArea5.AxisX2.LineColor = System.Drawing.Color.LightGray
        ChartArea5.AxisX2.MajorGrid.Enabled = False
        ChartArea5.AxisY.LineColor = System.Drawing.Color.Transparent
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea5.AxisY.TitleForeColor = System.Drawing.Color.Red
        ChartArea5.AxisY2.LineColor = System.Drawing.Color.LightGray
        ChartArea5.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea5)
        Legend5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend5.IsTextAutoFit = False
        Legend5.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend5)
        Me.Chart2.Location = New System.Drawing.Point(4, 30)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Size = New System.Drawing.Size(480, 303)
        Me.Chart2.TabIndex = 12
        Me.Chart2.Text = "Catalogue User Performance"
        Title4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.Name = "Vehicle Year Analysis"
        Title4.Text = "Vehicle Year Analysis"
        Me.Chart2.Titles.Add(Title4)
        '
        'cmbChart4
        '
        Me.cmbChart4.FormattingEnabled = True
        Me.cmbChart4.Items.AddRange(New Object() {"Pie", "Doughnut", "Bar", "Column"})
        Me.cmbChart4.Location = New System.Drawing.Point(601, 4)
        Me.cmbChart4.Name = "cmbChart4"
        Me.cmbChart4.Size = New System.Drawing.Size(166, 21)
        Me.cmbChart4.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(527, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Chart Type"
        '
        'Chart4
        '
        ChartArea6.AxisX.LineColor = System.Drawing.Color.LightGray
        ChartArea6.AxisX.LineWidth = 0
        ChartArea6.AxisX.MajorGrid.Enabled = False
        ChartArea6.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisX.TitleForeColor = System.Drawing.Color.Red
        ChartArea6.AxisX2.LineColor = System.Drawing.Color.LightGray
        ChartArea6.AxisX2.MajorGrid.Enabled = False
        ChartArea6.AxisY.LineColor = System.Drawing.Color.Transparent
        ChartArea6.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea6.AxisY.TitleForeColor = System.Drawing.Color.Red
        ChartArea6.AxisY2.LineColor = System.Drawing.Color.LightGray
        ChartArea6.Name = "ChartArea1"
        Me.Chart4.ChartAreas.Add(ChartArea6)
        Legend6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend6.IsTextAutoFit = False
        Legend6.Name = "Legend1"
        Me.Chart4.Legends.Add(Legend6)
        Me.Chart4.Location = New System.Drawing.Point(527, 30)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.Size = New System.Drawing.Size(493, 303)
        Me.Chart4.TabIndex = 9
        Me.Chart4.Text = "Catalogue User Performance"
        Title5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title5.Name = "Product Group Analysis"
        Title5.Text = "Product Group Analysis"
        Me.Chart4.Titles.Add(Title5)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Chart Type"
        '
        'timer1
        '
        Me.timer1.Enabled = True
        Me.timer1.Interval = 20
        '
        'frmPerformanceStats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 740)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(724, 468)
        Me.Name = "frmPerformanceStats"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Performance Analysis"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.C1Sizer1.PerformLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbChart4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Chart4 As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmbChart2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbMonth4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbMonth2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbMonth6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMonth5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMonth3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbChart5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Chart5 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart6 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbMonth1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbChart1 As System.Windows.Forms.ComboBox
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cmbChart6 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents Chart3 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton
End Class
End Namespace
