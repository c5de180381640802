' Declares the controls of a ribbon form (a toolbar of command buttons, several flex grids inside
' sizer panels, a web browser, buttons, text boxes and labels) along with the form-level state
' that its event code shares. Five XArrayDB objects are created from xArrayCOM.newXArrayDB when
' the form is constructed, so they already exist before any handler runs. The other fields hold
' image, zoom and drag state, a reference to the main form and a cell style. Construction runs
' InitializeComponent, and disposal releases the designer's component container before the base
' form is disposed.
Option Explicit On
Imports System
Imports VB = Microsoft.VisualBasic
Imports System.IO.Path
Imports System.Array
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Drawing.Point
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tree
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these controls are declared WithEvents, any handler with a Handles clause on them is
    ''' attached as soon as InitializeComponent assigns each field, and detached if the field is
    ''' reassigned.
    ''' </summary>
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDisplay As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdComp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdComp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdStockMB As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdStockMB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdFback As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdFback As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdEmail As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdXref As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdXref As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrdPrtInfo As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GrdComp As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GrdPrtInfo1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdUse As System.Windows.Forms.Button
    Friend WithEvents cmdExhaust As System.Windows.Forms.Button
    Friend WithEvents cmdCompInfo As System.Windows.Forms.Button
    Friend WithEvents txtExsys1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer3 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblPFnd As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtExhaust As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmdInclude As System.Windows.Forms.Button
    Friend WithEvents tdbAPartInfo As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblVehDets As System.Windows.Forms.Label
    Friend WithEvents GrdExh As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtExsys2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Field initializers run before the constructor body, so these arrays are created before
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Dim ExhArr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim ApartGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim CurImg As String
    Dim FullPrt As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim Esupp1 As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim Esupp2 As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim ModuleName As String = "frmExhaust/"
    Dim dt As String
    ''' <summary>
    ''' Starts at zero until code changes it.
    ''' </summary>
    Dim ZoomCnt As Integer
    ''' <summary>
    ''' In this declaration both names are Boolean, and both start as False.
    ''' </summary>
    Dim doDrag, doPost As Boolean
    Dim OriginalCoords As Point
    ''' <summary>
    ''' Stays Nothing until some code assigns it, so any use before that assignment throws.
    ''' </summary>
    Dim MForm As frmMain
    ''' <summary>
    ''' Also Nothing until assigned, so it has to be set before a grid cell can use it.
    ''' </summary>
    Dim FontBoldStyle As CellStyle

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is always disposed, even if disposing the
        ' components throws.
        Try
            ' When disposing is False (the finalizer path), managed components are left alone.
            ' components is Nothing if the designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
