Option Compare Text

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ' State and settings that only the main screen reads. The account settings start at their
    ' defaults; the command line and the start-up calls fill the others.
    Private AllHist() As String
    Private APIniPath As String = String.Empty
    Private APSec As New List(Of String)
    Private ACPVerREV As String = String.Empty
    Private CurVin As String = String.Empty
    Private DecVin As String = String.Empty
    Private DisableCellTips As Boolean
    Private DontShowQCBDR As Boolean
    Private ExludeAPMamcodes As New List(Of String)
    Private FocusTimerSet As String = "Start"
    Private FPSStockCodes As New List(Of String)
    Private GlobalVRMUser As String = String.Empty
    Private HoverProdGrp As Integer
    Private IsMinimized As Boolean
    Private LastUsed As String = String.Empty
    Private NoteMsgBox As Integer
    Private PlugProdCodes As New List(Of String)
    Private PriceFilePrices As XArrayDBObject.XArrayDB
    Private PrnArray As XArrayDBObject.XArrayDB
    Private PrnVrm As Boolean
    Private RecHist As Boolean
    Private resetVRM As Integer
    Private TmpMsg As String = String.Empty
    Private UseAPHistory As Boolean
    Private UseONEnq As String = String.Empty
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
