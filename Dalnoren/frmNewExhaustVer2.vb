' Partial ribbon form that holds shared state for working with exhaust systems and their vehicle
' parts: filter combo boxes, select-all check boxes, several XArrayDB arrays, grids, text boxes
' and web browsers. The constructor only calls InitializeComponent, and Dispose releases the
' component container. Every XArrayDB field is built by xArrayCOM.newXArrayDB when its field
' initializer runs, so each form instance starts with its own empty arrays rather than shared
' ones.
Option Strict Off
Option Explicit On
Imports System.Web
Imports System.Security.Permissions

Namespace Dalnoren
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmNewExhaustVer2
    Inherits C1.Win.C1Ribbon.C1RibbonForm
#Region "Form Level Varables and Constants"

	Dim ModuleName As String = "frmNewExhaust/" 'module level varable for error handleing
	Dim FormActive As Boolean = False 'Var to track if Form is Loaded
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 18 slots (0 to 17) and chkSelAll(2) holds three
    ''' (0 to 2). Each slot stays Nothing until code assigns a control to it.
    ''' </summary>
    Dim cmbFilter(17) As System.Windows.Forms.ComboBox
    Dim chkSelAll(2) As System.Windows.Forms.CheckBox
	Dim ToolTip1 As New System.Windows.Forms.ToolTip
	''' <summary>
	''' VB runs field initializers after the base constructor and before the rest of New. These
	''' arrays therefore exist before InitializeComponent runs and are never Nothing at first use.
	''' </summary>
	Dim ExhArr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
	Dim ApartGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB 'Array Containing all Additional parts to come on the vehicle
	Dim FullPrt As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
	Dim Esupp1 As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB 'Exhaust System 1 Array Containg Vehicals in this Extra SYS list
	Dim Esupp2 As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB 'Exhaust System 2 Array Containg Vehicals in this Extra SYS list
	Dim CurImg As String = String.Empty
    Dim dt As String = String.Empty
	''' <summary>
	''' ZoomCnt, TmpAr and Filterrun start at 0, False and False, the language defaults, because no
	''' initializer is given.
	''' </summary>
	Dim ZoomCnt As Integer
	Dim TmpAr As Boolean
	Dim Filterrun As Boolean
	''' <summary>
	''' Stays Nothing until some code assigns it, so any use before that assignment raises a null
	''' reference.
	''' </summary>
	Dim MForm As Dalnoren.frmMain 'Used to store the Main Form
#End Region

    ''' <summary>
    ''' Defaults to False, since it has no initializer.
    ''' </summary>
    Private xExSystemSet As Boolean
    Dim tmpGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim resGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim prtGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    ''' <summary>
    ''' Starts as Nothing, so code must assign a DataTable before reading rows from it.
    ''' </summary>
    Private _PartsList As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Finally makes MyBase.Dispose run even if components.Dispose throws, so the base form
		' still frees its resources.
		Try
			' Managed components are released only on an explicit Dispose (disposing = True). On
			' the finalizer path (False), only the base class cleanup runs.
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' WithEvents lets Handles clauses bind to these controls. If one of these fields is assigned a
	''' new control, the handlers move to the new control and detach from the old one.
	''' </summary>
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdDisplay As System.Windows.Forms.ToolStripButton
	Friend WithEvents tssCmdDisplay As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdComp As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdComp As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdStockMB As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdStockMB As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdFback As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdFback As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdEmail As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdEmail As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdInclude As System.Windows.Forms.Button
	Friend WithEvents cmdShowAll As System.Windows.Forms.Button
	Friend WithEvents cmbFilter17 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter16 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter15 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter13 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter12 As System.Windows.Forms.ComboBox
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	Friend WithEvents chkAll As System.Windows.Forms.CheckBox
	Friend WithEvents chkAllS As System.Windows.Forms.CheckBox
	Friend WithEvents cmdGo As System.Windows.Forms.Button
	Friend WithEvents lstDistinct As System.Windows.Forms.CheckedListBox
	Friend WithEvents chkSelAll0 As System.Windows.Forms.CheckBox
	Friend WithEvents chkSelAll1 As System.Windows.Forms.CheckBox
	Friend WithEvents chkSelAll2 As System.Windows.Forms.CheckBox
	Friend WithEvents tdbDistinct As SYBEMEXFlexGrid
	Friend WithEvents frmImgComp As System.Windows.Forms.Panel
	Friend WithEvents txtExsys1 As System.Windows.Forms.TextBox
	Friend WithEvents GrdPrtInfo1 As SYBEMEXFlexGrid
	Friend WithEvents GrdPrtInfoO As SYBEMEXFlexGrid
	Friend WithEvents GrdPrtInfoC As SYBEMEXFlexGrid
	Friend WithEvents tdbParts2 As SYBEMEXFlexGrid
    Friend WithEvents cmdNone As System.Windows.Forms.Button
    Friend WithEvents cmdAll As System.Windows.Forms.Button
    Friend WithEvents txtExhaust As System.Windows.Forms.TextBox
    Friend WithEvents txtExsys2 As System.Windows.Forms.TextBox
    Friend WithEvents GrdExh As SYBEMEXFlexGrid
    Friend WithEvents tdbAPartInfo As SYBEMEXFlexGrid
    Friend WithEvents GrdPrtInfo As SYBEMEXFlexGrid
    Friend WithEvents tdbParts As SYBEMEXFlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblVehDets As System.Windows.Forms.Label
    Friend WithEvents lblPFnd As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebComp1 As System.Windows.Forms.WebBrowser
    Friend WithEvents webCompO As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdClose As Button
#End Region
End Class
End Namespace
