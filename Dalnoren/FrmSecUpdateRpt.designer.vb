Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSecUpdateRpt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSecUpdateRpt))
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.List1 = New System.Windows.Forms.ListBox
        Me.lblEPSmail = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton
        Me.tsscmdQuit = New System.Windows.Forms.ToolStripSeparator
        Me.cmdReport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdV7List = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdStock = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdExport = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.C1Sizer2 = New C1.Win.C1Sizer.C1Sizer
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.C1Sizer3 = New C1.Win.C1Sizer.C1Sizer
        Me.lstNewVeh = New System.Windows.Forms.ListBox
        Me.lstDelPrt = New System.Windows.Forms.ListBox
        Me.lstNewPrt = New System.Windows.Forms.ListBox
        Me.lblNewVeh = New System.Windows.Forms.Label
        Me.lblDelPrt = New System.Windows.Forms.Label
        Me.lblNewPrt = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblDet = New System.Windows.Forms.Label
        Me.grdPref = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxDelPrts = New Dalnoren.SYBEMEXFlexGrid()
        Me.flxNewPrt = New Dalnoren.SYBEMEXFlexGrid()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxDelPrts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flxNewPrt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.Panel3)
        Me.C1Sizer1.Controls.Add(Me.Panel1)
        Me.C1Sizer1.Controls.Add(Me.Panel2)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "89.1418563922942:False:False;8.75656742556918:False:True;" & Global.Microsoft.VisualBasic.ChrW(9) & "99.0279465370595:False:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(823, 571)
        Me.C1Sizer1.TabIndex = 0
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.List1)
        Me.Panel3.Controls.Add(Me.lblEPSmail)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        Me.Panel3.Location = New System.Drawing.Point(4, 517)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(815, 50)
        Me.Panel3.TabIndex = 270
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(693, 25)
        Me.List1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(39, 17)
        Me.List1.TabIndex = 274
        Me.List1.Visible = False
        '
        'lblEPSmail
        '
        Me.lblEPSmail.AutoSize = True
        Me.lblEPSmail.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPSmail.ForeColor = System.Drawing.Color.Navy
        Me.lblEPSmail.Location = New System.Drawing.Point(357, 32)
        Me.lblEPSmail.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblEPSmail.Name = "lblEPSmail"
        Me.lblEPSmail.Size = New System.Drawing.Size(367, 13)
        Me.lblEPSmail.TabIndex = 273
        Me.lblEPSmail.Text = "Suppliers Highlighted in Blue are V8 and Green are V7 data compliant"
        Me.lblEPSmail.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(695, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 272
        Me.Label3.Text = "Total sections : "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(669, 13)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 13)
        Me.Label4.TabIndex = 271
        Me.Label4.Text = "Total sections used : "
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(357, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 19)
        Me.Label1.TabIndex = 270
        Me.Label1.Text = "This report shows section data activity over the last two weeks"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(340, 0)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 32)
        Me.Label21.TabIndex = 269
        Me.Label21.Text = "*"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdQuit, Me.cmdReport, Me.ToolStripSeparator1, Me.cmdV7List, Me.ToolStripSeparator2, Me.cmdStock, Me.ToolStripSeparator3, Me.cmdPrint, Me.ToolStripSeparator4, Me.cmdExport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, -1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(815, 51)
        Me.ToolStrip1.TabIndex = 268
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 51)
        '
        'cmdQuit
        '
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(36, 48)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdQuit
        '
        Me.tsscmdQuit.Name = "tsscmdQuit"
        Me.tsscmdQuit.Size = New System.Drawing.Size(6, 51)
        '
        'cmdReport
        '
        Me.cmdReport.Image = CType(resources.GetObject("cmdReport.Image"), System.Drawing.Image)
        Me.cmdReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(57, 48)
        Me.cmdReport.Text = "Report/2"
        Me.cmdReport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 51)
        '
        'cmdV7List
        '
        Me.cmdV7List.Image = CType(resources.GetObject("cmdV7List.Image"), System.Drawing.Image)
        Me.cmdV7List.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdV7List.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdV7List.Name = "cmdV7List"
        Me.cmdV7List.Size = New System.Drawing.Size(56, 48)
        Me.cmdV7List.Text = "V7 List/3"
        Me.cmdV7List.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdV7List.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 51)
        '
        'cmdStock
        '
        Me.cmdStock.Image = CType(resources.GetObject("cmdStock.Image"), System.Drawing.Image)
        Me.cmdStock.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdStock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdStock.Name = "cmdStock"
        Me.cmdStock.Size = New System.Drawing.Size(51, 48)
        Me.cmdStock.Text = "Stock/4"
        Me.cmdStock.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdStock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdStock.ToolTipText = "Stock"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 51)
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(47, 48)
        Me.cmdPrint.Text = "Print/5"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 51)
        '
        'cmdExport
        '
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(56, 48)
        Me.cmdExport.Text = "Export/6"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdExport.ToolTipText = "Stock"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.C1Sizer2)
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(815, 509)
        Me.Panel1.TabIndex = 268
        '
        'C1Sizer2
        '
        Me.C1Sizer2.Controls.Add(Me.grdPref)
        Me.C1Sizer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer2.GridDefinition = "98.4282907662082:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "99.0184049079755:False:False;"
        Me.C1Sizer2.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer2.Name = "C1Sizer2"
        Me.C1Sizer2.Size = New System.Drawing.Size(815, 509)
        Me.C1Sizer2.TabIndex = 0
        Me.C1Sizer2.Text = "C1Sizer2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.C1Sizer3)
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(815, 509)
        Me.Panel2.TabIndex = 269
        Me.Panel2.Visible = False
        '
        'C1Sizer3
        '
        Me.C1Sizer3.Controls.Add(Me.flxDelPrts)
        Me.C1Sizer3.Controls.Add(Me.flxNewPrt)
        Me.C1Sizer3.Controls.Add(Me.lstNewVeh)
        Me.C1Sizer3.Controls.Add(Me.lstDelPrt)
        Me.C1Sizer3.Controls.Add(Me.lstNewPrt)
        Me.C1Sizer3.Controls.Add(Me.lblNewVeh)
        Me.C1Sizer3.Controls.Add(Me.lblDelPrt)
        Me.C1Sizer3.Controls.Add(Me.lblNewPrt)
        Me.C1Sizer3.Controls.Add(Me.Label11)
        Me.C1Sizer3.Controls.Add(Me.Label10)
        Me.C1Sizer3.Controls.Add(Me.Label9)
        Me.C1Sizer3.Controls.Add(Me.Panel4)
        Me.C1Sizer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer3.GridDefinition = resources.GetString("C1Sizer3.GridDefinition")
        Me.C1Sizer3.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer3.Name = "C1Sizer3"
        Me.C1Sizer3.Size = New System.Drawing.Size(815, 509)
        Me.C1Sizer3.TabIndex = 0
        Me.C1Sizer3.Text = "C1Sizer3"
        '
        'lstNewVeh
        '
        Me.lstNewVeh.Location = New System.Drawing.Point(424, 47)
        Me.lstNewVeh.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lstNewVeh.Name = "lstNewVeh"
        Me.lstNewVeh.Size = New System.Drawing.Size(387, 433)
        Me.lstNewVeh.Sorted = True
        Me.lstNewVeh.TabIndex = 56
        '
        'lstDelPrt
        '
        Me.lstDelPrt.Location = New System.Drawing.Point(214, 47)
        Me.lstDelPrt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lstDelPrt.Name = "lstDelPrt"
        Me.lstDelPrt.Size = New System.Drawing.Size(206, 433)
        Me.lstDelPrt.Sorted = True
        Me.lstDelPrt.TabIndex = 55
        '
        'lstNewPrt
        '
        Me.lstNewPrt.Location = New System.Drawing.Point(4, 47)
        Me.lstNewPrt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lstNewPrt.Name = "lstNewPrt"
        Me.lstNewPrt.Size = New System.Drawing.Size(206, 433)
        Me.lstNewPrt.Sorted = True
        Me.lstNewPrt.TabIndex = 54
        '
        'lblNewVeh
        '
        Me.lblNewVeh.AutoSize = True
        Me.lblNewVeh.Location = New System.Drawing.Point(424, 490)
        Me.lblNewVeh.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNewVeh.Name = "lblNewVeh"
        Me.lblNewVeh.Size = New System.Drawing.Size(44, 13)
        Me.lblNewVeh.TabIndex = 53
        Me.lblNewVeh.Text = "Label12"
        Me.lblNewVeh.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDelPrt
        '
        Me.lblDelPrt.AutoSize = True
        Me.lblDelPrt.Location = New System.Drawing.Point(214, 490)
        Me.lblDelPrt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDelPrt.Name = "lblDelPrt"
        Me.lblDelPrt.Size = New System.Drawing.Size(44, 13)
        Me.lblDelPrt.TabIndex = 52
        Me.lblDelPrt.Text = "Label12"
        Me.lblDelPrt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNewPrt
        '
        Me.lblNewPrt.AutoSize = True
        Me.lblNewPrt.Location = New System.Drawing.Point(4, 490)
        Me.lblNewPrt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNewPrt.Name = "lblNewPrt"
        Me.lblNewPrt.Size = New System.Drawing.Size(44, 13)
        Me.lblNewPrt.TabIndex = 51
        Me.lblNewPrt.Text = "Label12"
        Me.lblNewPrt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(424, 28)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "New Vehicles"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(214, 28)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "Removed Parts"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 28)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "New Parts"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblDet)
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(807, 20)
        Me.Panel4.TabIndex = 0
        '
        'lblDet
        '
        Me.lblDet.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDet.Location = New System.Drawing.Point(0, 2)
        Me.lblDet.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDet.Name = "lblDet"
        Me.lblDet.Size = New System.Drawing.Size(731, 16)
        Me.lblDet.TabIndex = 44
        Me.lblDet.Text = "Supplier detail report"
        Me.lblDet.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grdPref
        '
        Me.grdPref.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.grdPref.ColumnInfo = "10,0,0,0,0,90,Columns:"
        Me.grdPref.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdPref.Location = New System.Drawing.Point(0, 0)
        Me.grdPref.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grdPref.Name = "grdPref"
        Me.grdPref.Rows.DefaultSize = 18
        Me.grdPref.Size = New System.Drawing.Size(815, 509)
        Me.grdPref.StyleInfo = resources.GetString("grdPref.StyleInfo")
        Me.grdPref.TabIndex = 4
        Me.grdPref.TabStop = False
        '
        'flxDelPrts
        '
        Me.flxDelPrts.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.flxDelPrts.Location = New System.Drawing.Point(214, 47)
        Me.flxDelPrts.Name = "flxDelPrts"
        Me.flxDelPrts.Rows.DefaultSize = 18
        Me.flxDelPrts.Size = New System.Drawing.Size(206, 439)
        Me.flxDelPrts.StyleInfo = resources.GetString("flxDelPrts.StyleInfo")
        Me.flxDelPrts.TabIndex = 58
        '
        'flxNewPrt
        '
        Me.flxNewPrt.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.flxNewPrt.Location = New System.Drawing.Point(4, 47)
        Me.flxNewPrt.Name = "flxNewPrt"
        Me.flxNewPrt.Rows.DefaultSize = 18
        Me.flxNewPrt.Size = New System.Drawing.Size(206, 439)
        Me.flxNewPrt.StyleInfo = resources.GetString("flxNewPrt.StyleInfo")
        Me.flxNewPrt.TabIndex = 57
        '
        'FrmSecUpdateRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 571)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.Name = "FrmSecUpdateRpt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Section Update Report"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.C1Sizer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer3.ResumeLayout(False)
        Me.C1Sizer3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxDelPrts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flxNewPrt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer3 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents grdPref As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdV7List As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblDet As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblNewPrt As System.Windows.Forms.Label
    Friend WithEvents lblDelPrt As System.Windows.Forms.Label
    Friend WithEvents lblNewVeh As System.Windows.Forms.Label
    Friend WithEvents lstNewPrt As System.Windows.Forms.ListBox
    Friend WithEvents lstDelPrt As System.Windows.Forms.ListBox
    Friend WithEvents lstNewVeh As System.Windows.Forms.ListBox
    Friend WithEvents lblEPSmail As System.Windows.Forms.Label
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents flxDelPrts As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents flxNewPrt As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
