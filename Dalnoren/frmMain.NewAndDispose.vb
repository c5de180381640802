Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports C1.Win.C1TrueDBGrid
Imports XArrayDBObject


Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Required by the Windows Form Designer

    Private ToolTip1 As New System.Windows.Forms.ToolTip()
    Private copiedToolTip As New System.Windows.Forms.ToolTip()

    Private searchEvent As Boolean = False
    ''' <summary>
    ''' Late-bound Shell object (the zip folder that Unzip copies from), created when the form is
    ''' constructed.
    ''' </summary>
    Private shObj = CreateObject("Shell.Application")
    Dim showExtraCol1 As Boolean = False
    Dim showExtraCol2 As Boolean = False
    Private _hash As New Hashtable()

    Private msgLst As New List(Of String)
    Private msgCnt As Integer = 0
    Private msgLstRSS As New List(Of String)
    Private msgCntRSS As Integer = 0
    Private suppFiltCnt As Integer = 0
    Dim al As New ArrayList
    Dim al2 As New ArrayList
    Dim settingupFilters As Boolean = False
    Dim applyFilter As Boolean = False
    Private otherSupps As New List(Of String)
    Dim useTestAC As Boolean = False
    Private ApartGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Dim maximizing As Boolean = False
    Dim McarCheck As Boolean = False
    Dim RunEcpLiveData As Boolean = False
    Dim Preff2ndSuppUsed As Boolean = False
    Dim sortByRanking As Boolean = False
    Dim RedDatesHidden As Boolean = False
    Dim copiedShown As Boolean = False
    Dim setOtherSecs As Boolean = False
    Dim vrmError As Boolean = False
    Dim catGridDirection As String = String.Empty
    Dim recordOnce As Boolean = False
    Dim keyDown As Boolean = False
    Dim APPart As String = ""
    Dim MainNodeClicked As Boolean = False
    Dim TreeViewProdCodes As New List(Of String)
    Dim ShortCutLookup As Boolean = False
    Dim CheckedList As New List(Of String)
    Dim chkCount As Integer = 0
    Dim DisplayEngNoCol As Boolean = False

    ''' <summary>
    ''' Field initializers, including the COM objects, run before InitializeComponent, so they exist
    ''' before any control does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Each browser opens a blank page at once: under Mono a browser that has not shown a page
        ' yet loses its engine when another form's browser closes, and then fails on its first use.
        For Each b As WebBrowser In {WebBrowser1, WebBrowser2, webPartPic}
            b.Navigate("about:blank")
        Next
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, never from the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

End Namespace
