Namespace Dalnoren
Partial Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSecUpdate))
        Me.fraPword = New System.Windows.Forms.Panel()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtPword = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.frmDQ = New System.Windows.Forms.GroupBox()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.lblVeh = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.fraSuppRep = New System.Windows.Forms.GroupBox()
        Me.lstNewVeh = New System.Windows.Forms.ListBox()
        Me.lstDelPrt = New System.Windows.Forms.ListBox()
        Me.lstNewPrt = New System.Windows.Forms.ListBox()
        Me.lblNewVeh = New System.Windows.Forms.Label()
        Me.lblDelPrt = New System.Windows.Forms.Label()
        Me.lblNewPrt = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblDet = New System.Windows.Forms.Label()
        Me.cmbBranch = New System.Windows.Forms.ComboBox()
        Me.cmbSec = New System.Windows.Forms.ComboBox()
        Me.cmbMake = New System.Windows.Forms.ComboBox()
        Me.cmbPGrp = New System.Windows.Forms.ComboBox()
        Me.cmbRep = New System.Windows.Forms.ComboBox()
        Me.optIncomp = New System.Windows.Forms.RadioButton()
        Me.optComp = New System.Windows.Forms.RadioButton()
        Me.cmbMonth = New System.Windows.Forms.ComboBox()
        Me.cmbSubGroup = New System.Windows.Forms.ComboBox()
        Me.cmbSortby = New System.Windows.Forms.ComboBox()
        Me.grdPref = New Dalnoren.SYBEMEXFlexGrid()
        Me.tdbAPartInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MSChart1 = New C1.Win.C1Chart.C1Chart()
        Me.lblEPSmail = New System.Windows.Forms.Label()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.cmdQuit2 = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdDisplay2 = New System.Windows.Forms.Button()
        Me.cmdExport2 = New System.Windows.Forms.Button()
        Me.cmdGraph = New System.Windows.Forms.Button()
        Me.cmdInclude = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.cmdV7List = New System.Windows.Forms.Button()
        Me.v = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdQuit = New System.Windows.Forms.ToolStripButton()
        Me.tsscmdClose = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDisplay = New System.Windows.Forms.ToolStripButton()
        Me.tssCommand2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExport = New System.Windows.Forms.ToolStripButton()
        Me.fraPword.SuspendLayout()
        Me.frmDQ.SuspendLayout()
        Me.fraSuppRep.SuspendLayout()
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraPword
        '
        Me.fraPword.Controls.Add(Me.cmdOk)
        Me.fraPword.Controls.Add(Me.cmdCancel)
        Me.fraPword.Controls.Add(Me.txtPword)
        Me.fraPword.Controls.Add(Me.Label12)
        Me.fraPword.Location = New System.Drawing.Point(1054, 8)
        Me.fraPword.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.fraPword.Name = "fraPword"
        Me.fraPword.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.fraPword.Size = New System.Drawing.Size(740, 454)
        Me.fraPword.TabIndex = 56
        Me.fraPword.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(415, 209)
        Me.cmdOk.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(52, 53)
        Me.cmdOk.TabIndex = 59
        Me.cmdOk.TabStop = False
        Me.cmdOk.Text = "OK"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(364, 209)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(52, 53)
        Me.cmdCancel.TabIndex = 58
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txtPword
        '
        Me.txtPword.Location = New System.Drawing.Point(349, 174)
        Me.txtPword.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtPword.Name = "txtPword"
        Me.txtPword.Size = New System.Drawing.Size(147, 22)
        Me.txtPword.TabIndex = 57
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(251, 179)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 13)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "Enter Password"
        '
        'frmDQ
        '
        Me.frmDQ.Controls.Add(Me.cmdCopy)
        Me.frmDQ.Controls.Add(Me.txtID)
        Me.frmDQ.Controls.Add(Me.Option2)
        Me.frmDQ.Controls.Add(Me.Option1)
        Me.frmDQ.Controls.Add(Me.Text2)
        Me.frmDQ.Controls.Add(Me.Text1)
        Me.frmDQ.Controls.Add(Me.lblVeh)
        Me.frmDQ.Controls.Add(Me.Label8)
        Me.frmDQ.Controls.Add(Me.Label7)
        Me.frmDQ.Location = New System.Drawing.Point(100, 823)
        Me.frmDQ.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.frmDQ.Name = "frmDQ"
        Me.frmDQ.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.frmDQ.Size = New System.Drawing.Size(742, 470)
        Me.frmDQ.TabIndex = 24
        Me.frmDQ.TabStop = False
        Me.frmDQ.Text = "Data Query Response"
        Me.frmDQ.Visible = False
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(494, 51)
        Me.cmdCopy.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(223, 22)
        Me.cmdCopy.TabIndex = 54
        Me.cmdCopy.Text = "Copy Original Query text to clipboard"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(690, 15)
        Me.txtID.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(36, 22)
        Me.txtID.TabIndex = 31
        '
        'Option2
        '
        Me.Option2.Checked = True
        Me.Option2.Location = New System.Drawing.Point(358, 491)
        Me.Option2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(82, 17)
        Me.Option2.TabIndex = 30
        Me.Option2.TabStop = True
        Me.Option2.Text = "Completed"
        Me.Option2.Visible = False
        '
        'Option1
        '
        Me.Option1.Location = New System.Drawing.Point(461, 491)
        Me.Option1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(82, 17)
        Me.Option1.TabIndex = 29
        Me.Option1.Text = "Incomplete"
        Me.Option1.Visible = False
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(20, 284)
        Me.Text2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Text2.Multiline = True
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(700, 144)
        Me.Text2.TabIndex = 27
        '
        'Text1
        '
        Me.Text1.Enabled = False
        Me.Text1.Location = New System.Drawing.Point(18, 74)
        Me.Text1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(700, 144)
        Me.Text1.TabIndex = 26
        '
        'lblVeh
        '
        Me.lblVeh.AutoSize = True
        Me.lblVeh.Location = New System.Drawing.Point(116, 26)
        Me.lblVeh.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVeh.Name = "lblVeh"
        Me.lblVeh.Size = New System.Drawing.Size(91, 13)
        Me.lblVeh.TabIndex = 37
        Me.lblVeh.Text = "Vehicle Details : "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 263)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Query Response"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(20, 54)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Original Data Query"
        '
        'fraSuppRep
        '
        Me.fraSuppRep.Controls.Add(Me.lstNewVeh)
        Me.fraSuppRep.Controls.Add(Me.lstDelPrt)
        Me.fraSuppRep.Controls.Add(Me.lstNewPrt)
        Me.fraSuppRep.Controls.Add(Me.lblNewVeh)
        Me.fraSuppRep.Controls.Add(Me.lblDelPrt)
        Me.fraSuppRep.Controls.Add(Me.lblNewPrt)
        Me.fraSuppRep.Controls.Add(Me.Label11)
        Me.fraSuppRep.Controls.Add(Me.Label10)
        Me.fraSuppRep.Controls.Add(Me.Label9)
        Me.fraSuppRep.Controls.Add(Me.lblDet)
        Me.fraSuppRep.Location = New System.Drawing.Point(777, 5)
        Me.fraSuppRep.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.fraSuppRep.Name = "fraSuppRep"
        Me.fraSuppRep.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.fraSuppRep.Size = New System.Drawing.Size(743, 470)
        Me.fraSuppRep.TabIndex = 43
        Me.fraSuppRep.TabStop = False
        Me.fraSuppRep.Text = "Supplier Data Report"
        Me.fraSuppRep.Visible = False
        '
        'lstNewVeh
        '
        Me.lstNewVeh.Location = New System.Drawing.Point(380, 58)
        Me.lstNewVeh.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lstNewVeh.Name = "lstNewVeh"
        Me.lstNewVeh.Size = New System.Drawing.Size(354, 394)
        Me.lstNewVeh.Sorted = True
        Me.lstNewVeh.TabIndex = 46
        '
        'lstDelPrt
        '
        Me.lstDelPrt.Location = New System.Drawing.Point(196, 58)
        Me.lstDelPrt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lstDelPrt.Name = "lstDelPrt"
        Me.lstDelPrt.Size = New System.Drawing.Size(174, 394)
        Me.lstDelPrt.Sorted = True
        Me.lstDelPrt.TabIndex = 45
        '
        'lstNewPrt
        '
        Me.lstNewPrt.Location = New System.Drawing.Point(11, 58)
        Me.lstNewPrt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lstNewPrt.Name = "lstNewPrt"
        Me.lstNewPrt.Size = New System.Drawing.Size(174, 394)
        Me.lstNewPrt.Sorted = True
        Me.lstNewPrt.TabIndex = 44
        '
        'lblNewVeh
        '
        Me.lblNewVeh.AutoSize = True
        Me.lblNewVeh.Location = New System.Drawing.Point(680, 455)
        Me.lblNewVeh.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNewVeh.Name = "lblNewVeh"
        Me.lblNewVeh.Size = New System.Drawing.Size(46, 13)
        Me.lblNewVeh.TabIndex = 52
        Me.lblNewVeh.Text = "Label12"
        Me.lblNewVeh.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDelPrt
        '
        Me.lblDelPrt.AutoSize = True
        Me.lblDelPrt.Location = New System.Drawing.Point(316, 455)
        Me.lblDelPrt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDelPrt.Name = "lblDelPrt"
        Me.lblDelPrt.Size = New System.Drawing.Size(46, 13)
        Me.lblDelPrt.TabIndex = 51
        Me.lblDelPrt.Text = "Label12"
        Me.lblDelPrt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNewPrt
        '
        Me.lblNewPrt.AutoSize = True
        Me.lblNewPrt.Location = New System.Drawing.Point(131, 455)
        Me.lblNewPrt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNewPrt.Name = "lblNewPrt"
        Me.lblNewPrt.Size = New System.Drawing.Size(46, 13)
        Me.lblNewPrt.TabIndex = 50
        Me.lblNewPrt.Text = "Label12"
        Me.lblNewPrt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(382, 42)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "New Vehicles"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(196, 42)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 13)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "Removed Parts"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 42)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "New Parts"
        '
        'lblDet
        '
        Me.lblDet.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDet.Location = New System.Drawing.Point(11, 19)
        Me.lblDet.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDet.Name = "lblDet"
        Me.lblDet.Size = New System.Drawing.Size(731, 16)
        Me.lblDet.TabIndex = 43
        Me.lblDet.Text = "Supplier detail report"
        Me.lblDet.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmbBranch
        '
        Me.cmbBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBranch.Location = New System.Drawing.Point(806, 69)
        Me.cmbBranch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbBranch.Name = "cmbBranch"
        Me.cmbBranch.Size = New System.Drawing.Size(78, 21)
        Me.cmbBranch.Sorted = True
        Me.cmbBranch.TabIndex = 38
        Me.cmbBranch.Visible = False
        '
        'cmbSec
        '
        Me.cmbSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSec.Location = New System.Drawing.Point(806, 46)
        Me.cmbSec.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbSec.Name = "cmbSec"
        Me.cmbSec.Size = New System.Drawing.Size(78, 21)
        Me.cmbSec.TabIndex = 35
        Me.cmbSec.Visible = False
        '
        'cmbMake
        '
        Me.cmbMake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMake.Location = New System.Drawing.Point(805, 25)
        Me.cmbMake.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbMake.Name = "cmbMake"
        Me.cmbMake.Size = New System.Drawing.Size(95, 21)
        Me.cmbMake.TabIndex = 34
        Me.cmbMake.Visible = False
        '
        'cmbPGrp
        '
        Me.cmbPGrp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPGrp.Location = New System.Drawing.Point(804, 2)
        Me.cmbPGrp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbPGrp.Name = "cmbPGrp"
        Me.cmbPGrp.Size = New System.Drawing.Size(140, 21)
        Me.cmbPGrp.TabIndex = 32
        '
        'cmbRep
        '
        Me.cmbRep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRep.Location = New System.Drawing.Point(118, 592)
        Me.cmbRep.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbRep.Name = "cmbRep"
        Me.cmbRep.Size = New System.Drawing.Size(173, 21)
        Me.cmbRep.TabIndex = 17
        Me.cmbRep.Visible = False
        '
        'optIncomp
        '
        Me.optIncomp.Location = New System.Drawing.Point(415, 492)
        Me.optIncomp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optIncomp.Name = "optIncomp"
        Me.optIncomp.Size = New System.Drawing.Size(82, 17)
        Me.optIncomp.TabIndex = 15
        Me.optIncomp.Text = "Incomplete"
        Me.optIncomp.Visible = False
        '
        'optComp
        '
        Me.optComp.Checked = True
        Me.optComp.Location = New System.Drawing.Point(321, 492)
        Me.optComp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optComp.Name = "optComp"
        Me.optComp.Size = New System.Drawing.Size(82, 17)
        Me.optComp.TabIndex = 14
        Me.optComp.TabStop = True
        Me.optComp.Text = "Completed"
        Me.optComp.Visible = False
        '
        'cmbMonth
        '
        Me.cmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth.Location = New System.Drawing.Point(356, 593)
        Me.cmbMonth.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbMonth.Name = "cmbMonth"
        Me.cmbMonth.Size = New System.Drawing.Size(173, 21)
        Me.cmbMonth.TabIndex = 2
        Me.cmbMonth.Visible = False
        '
        'cmbSubGroup
        '
        Me.cmbSubGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubGroup.Location = New System.Drawing.Point(170, 767)
        Me.cmbSubGroup.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbSubGroup.Name = "cmbSubGroup"
        Me.cmbSubGroup.Size = New System.Drawing.Size(168, 21)
        Me.cmbSubGroup.TabIndex = 0
        '
        'cmbSortby
        '
        Me.cmbSortby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortby.Location = New System.Drawing.Point(391, 767)
        Me.cmbSortby.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbSortby.Name = "cmbSortby"
        Me.cmbSortby.Size = New System.Drawing.Size(177, 21)
        Me.cmbSortby.TabIndex = 1
        '
        'grdPref
        '
        Me.grdPref.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.grdPref.ColumnInfo = "10,0,0,0,0,95,Columns:"
        Me.grdPref.Location = New System.Drawing.Point(3, 3)
        Me.grdPref.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grdPref.Name = "grdPref"
        Me.grdPref.Rows.DefaultSize = 19
        Me.grdPref.Size = New System.Drawing.Size(741, 470)
        Me.grdPref.StyleInfo = resources.GetString("grdPref.StyleInfo")
        Me.grdPref.TabIndex = 3
        Me.grdPref.TabStop = False
        '
        'tdbAPartInfo
        '
        Me.tdbAPartInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbAPartInfo.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.tdbAPartInfo.ExtendLastCol = True
        Me.tdbAPartInfo.Location = New System.Drawing.Point(0, 0)
        Me.tdbAPartInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tdbAPartInfo.Name = "tdbAPartInfo"
        Me.tdbAPartInfo.Rows.DefaultSize = 19
        Me.tdbAPartInfo.Size = New System.Drawing.Size(738, 469)
        Me.tdbAPartInfo.StyleInfo = resources.GetString("tdbAPartInfo.StyleInfo")
        Me.tdbAPartInfo.TabIndex = 61
        Me.tdbAPartInfo.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(48, 595)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Report Type"
        Me.Label6.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(606, 495)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Total sections used : "
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(634, 478)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Total sections : "
        Me.Label3.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(254, 485)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 32)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "*"
        Me.Label21.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(314, 597)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Month"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(276, 494)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(326, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "This report shows section data activity over the last two weeks"
        Me.Label1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(347, 772)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Sort by"
        '
        'MSChart1
        '
        Me.MSChart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.MSChart1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.MSChart1.Location = New System.Drawing.Point(347, 772)
        Me.MSChart1.Name = "MSChart1"
        Me.MSChart1.PropBag = resources.GetString("MSChart1.PropBag")
        Me.MSChart1.Size = New System.Drawing.Size(403, 471)
        Me.MSChart1.TabIndex = 19
        '
        'lblEPSmail
        '
        Me.lblEPSmail.AutoSize = True
        Me.lblEPSmail.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEPSmail.ForeColor = System.Drawing.Color.Navy
        Me.lblEPSmail.Location = New System.Drawing.Point(265, 514)
        Me.lblEPSmail.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblEPSmail.Name = "lblEPSmail"
        Me.lblEPSmail.Size = New System.Drawing.Size(0, 13)
        Me.lblEPSmail.TabIndex = 36
        Me.lblEPSmail.Visible = False
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(996, 544)
        Me.List1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(39, 17)
        Me.List1.TabIndex = 13
        Me.List1.Visible = False
        '
        'cmdQuit2
        '
        Me.cmdQuit2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdQuit2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdQuit2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdQuit2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuit2.Image = CType(resources.GetObject("cmdQuit2.Image"), System.Drawing.Image)
        Me.cmdQuit2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdQuit2.Location = New System.Drawing.Point(538, 514)
        Me.cmdQuit2.Name = "cmdQuit2"
        Me.cmdQuit2.Size = New System.Drawing.Size(64, 54)
        Me.cmdQuit2.TabIndex = 153
        Me.cmdQuit2.Text = "Quit"
        Me.cmdQuit2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit2.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdHelp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdHelp.Location = New System.Drawing.Point(601, 514)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(64, 54)
        Me.cmdHelp.TabIndex = 154
        Me.cmdHelp.Text = "Help/1"
        Me.cmdHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdDisplay2
        '
        Me.cmdDisplay2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdDisplay2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdDisplay2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdDisplay2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDisplay2.Image = CType(resources.GetObject("cmdDisplay2.Image"), System.Drawing.Image)
        Me.cmdDisplay2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdDisplay2.Location = New System.Drawing.Point(664, 514)
        Me.cmdDisplay2.Name = "cmdDisplay2"
        Me.cmdDisplay2.Size = New System.Drawing.Size(64, 54)
        Me.cmdDisplay2.TabIndex = 155
        Me.cmdDisplay2.Text = "Display/2"
        Me.cmdDisplay2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdDisplay2.UseVisualStyleBackColor = True
        '
        'cmdExport2
        '
        Me.cmdExport2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdExport2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdExport2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdExport2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExport2.Image = CType(resources.GetObject("cmdExport2.Image"), System.Drawing.Image)
        Me.cmdExport2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdExport2.Location = New System.Drawing.Point(727, 514)
        Me.cmdExport2.Name = "cmdExport2"
        Me.cmdExport2.Size = New System.Drawing.Size(64, 54)
        Me.cmdExport2.TabIndex = 157
        Me.cmdExport2.Text = "Display/2"
        Me.cmdExport2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport2.UseVisualStyleBackColor = True
        Me.cmdExport2.Visible = False
        '
        'cmdGraph
        '
        Me.cmdGraph.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdGraph.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdGraph.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdGraph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGraph.Image = CType(resources.GetObject("cmdGraph.Image"), System.Drawing.Image)
        Me.cmdGraph.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdGraph.Location = New System.Drawing.Point(790, 514)
        Me.cmdGraph.Name = "cmdGraph"
        Me.cmdGraph.Size = New System.Drawing.Size(64, 54)
        Me.cmdGraph.TabIndex = 158
        Me.cmdGraph.Text = "Display/2"
        Me.cmdGraph.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdGraph.UseVisualStyleBackColor = True
        Me.cmdGraph.Visible = False
        '
        'cmdInclude
        '
        Me.cmdInclude.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdInclude.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdInclude.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdInclude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInclude.Image = CType(resources.GetObject("cmdInclude.Image"), System.Drawing.Image)
        Me.cmdInclude.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdInclude.Location = New System.Drawing.Point(853, 514)
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(64, 54)
        Me.cmdInclude.TabIndex = 159
        Me.cmdInclude.Text = "Display/2"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.UseVisualStyleBackColor = True
        Me.cmdInclude.Visible = False
        '
        'cmdPrint
        '
        Me.cmdPrint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPrint.Location = New System.Drawing.Point(916, 514)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(64, 54)
        Me.cmdPrint.TabIndex = 160
        Me.cmdPrint.Text = "Display/2"
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.UseVisualStyleBackColor = True
        Me.cmdPrint.Visible = False
        '
        'cmdReport
        '
        Me.cmdReport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdReport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdReport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReport.Image = CType(resources.GetObject("cmdReport.Image"), System.Drawing.Image)
        Me.cmdReport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdReport.Location = New System.Drawing.Point(979, 514)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(64, 54)
        Me.cmdReport.TabIndex = 161
        Me.cmdReport.Text = "Display/2"
        Me.cmdReport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReport.UseVisualStyleBackColor = True
        Me.cmdReport.Visible = False
        '
        'cmdSend
        '
        Me.cmdSend.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdSend.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSend.Image = CType(resources.GetObject("cmdSend.Image"), System.Drawing.Image)
        Me.cmdSend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSend.Location = New System.Drawing.Point(1042, 514)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(64, 54)
        Me.cmdSend.TabIndex = 162
        Me.cmdSend.Text = "Display/2"
        Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSend.UseVisualStyleBackColor = True
        Me.cmdSend.Visible = False
        '
        'cmdV7List
        '
        Me.cmdV7List.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdV7List.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdV7List.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.cmdV7List.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdV7List.Image = CType(resources.GetObject("cmdV7List.Image"), System.Drawing.Image)
        Me.cmdV7List.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdV7List.Location = New System.Drawing.Point(1105, 514)
        Me.cmdV7List.Name = "cmdV7List"
        Me.cmdV7List.Size = New System.Drawing.Size(64, 54)
        Me.cmdV7List.TabIndex = 163
        Me.cmdV7List.Text = "Display/2"
        Me.cmdV7List.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdV7List.UseVisualStyleBackColor = True
        Me.cmdV7List.Visible = False
        '
        'v
        '
        Me.v.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.v.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.v.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.v.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.v.Image = CType(resources.GetObject("v.Image"), System.Drawing.Image)
        Me.v.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.v.Location = New System.Drawing.Point(1168, 514)
        Me.v.Name = "v"
        Me.v.Size = New System.Drawing.Size(64, 54)
        Me.v.TabIndex = 164
        Me.v.Text = "Display/2"
        Me.v.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.v.UseVisualStyleBackColor = True
        Me.v.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator0, Me.cmdQuit, Me.tsscmdClose, Me.cmdDisplay, Me.tssCommand2, Me.cmdExport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 514)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(747, 57)
        Me.ToolStrip1.TabIndex = 250
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator0
        '
        Me.ToolStripSeparator0.Name = "ToolStripSeparator0"
        Me.ToolStripSeparator0.Size = New System.Drawing.Size(6, 57)
        '
        'cmdQuit
        '
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(36, 54)
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsscmdClose
        '
        Me.tsscmdClose.Name = "tsscmdClose"
        Me.tsscmdClose.Size = New System.Drawing.Size(6, 57)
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
        'tssCommand2
        '
        Me.tssCommand2.Name = "tssCommand2"
        Me.tssCommand2.Size = New System.Drawing.Size(6, 57)
        '
        'cmdExport
        '
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(55, 54)
        Me.cmdExport.Text = "Export/4"
        Me.cmdExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FrmSecUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 571)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.v)
        Me.Controls.Add(Me.cmdV7List)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.cmdReport)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdInclude)
        Me.Controls.Add(Me.cmdGraph)
        Me.Controls.Add(Me.cmdExport2)
        Me.Controls.Add(Me.cmdDisplay2)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdQuit2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MSChart1)
        Me.Controls.Add(Me.fraPword)
        Me.Controls.Add(Me.frmDQ)
        Me.Controls.Add(Me.fraSuppRep)
        Me.Controls.Add(Me.cmbBranch)
        Me.Controls.Add(Me.cmbSec)
        Me.Controls.Add(Me.cmbMake)
        Me.Controls.Add(Me.cmbPGrp)
        Me.Controls.Add(Me.cmbRep)
        Me.Controls.Add(Me.optIncomp)
        Me.Controls.Add(Me.optComp)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.cmbMonth)
        Me.Controls.Add(Me.cmbSubGroup)
        Me.Controls.Add(Me.cmbSortby)
        Me.Controls.Add(Me.grdPref)
        Me.Controls.Add(Me.tdbAPartInfo)
        Me.Controls.Add(Me.lblEPSmail)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.Name = "FrmSecUpdate"
        Me.Text = "Section Update Report"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Custom
        Me.fraPword.ResumeLayout(False)
        Me.fraPword.PerformLayout()
        Me.frmDQ.ResumeLayout(False)
        Me.frmDQ.PerformLayout()
        Me.fraSuppRep.ResumeLayout(False)
        Me.fraSuppRep.PerformLayout()
        CType(Me.grdPref, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbAPartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
