Option Compare Text

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ' State and settings that only the main screen reads. The account settings start at their
    ' defaults; the command line and the start-up calls fill the others.
    Private APIniPath As String = String.Empty
    Private APSec As New List(Of String)
    Private CurVin As String = String.Empty
    Private DisableCellTips As Boolean
    Private ExludeAPMamcodes As New List(Of String)
    Private FocusTimerSet As String = "Start"
    Private FPSStockCodes As New List(Of String)
    Private GlobalVRMUser As String = String.Empty
    Private HoverProdGrp As Integer
    Private IsMinimized As Boolean
    Private NoteMsgBox As Integer
    Private PlugProdCodes As New List(Of String)
    Private PrnVrm As Boolean
    Private resetVRM As Integer
    Private VELDATIXStockCodes As New List(Of String)
    Private VrmResetVal As String = String.Empty
    Private _Panel2DoingLayout As Boolean
    Private _Panel10DoingLayout As Boolean
    ''' <summary>The compare-lookup mode that keeps the tick boxes off.</summary>
    Private Const emVRMLookup_NONE As Integer = 0
    Friend WithEvents cmdVELDATIX As System.Windows.Forms.Button

    ''' <summary>Columns of the supplier-part grid, as GetAPartGridCol maps them.</summary>
    Private Enum APartGridCol
        RetPrice = 4
        Free = 5
        BinLoc = 7
        EngNo = 9
    End Enum

End Class
End Namespace
