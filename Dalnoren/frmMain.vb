' Declares part of the main ribbon form. It lists the controls, timers and background worker the
' form holds as WithEvents fields, along with private state for the rest of the class: flags, grid
' cell styles, row and column positions, cached rows and tables, and text values. This part holds
' no logic, so any behaviour comes from event handlers bound to these fields.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Autocat.clsAsync
Imports C1.Win.C1Ribbon
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports System.Data.OleDb
Imports System.ComponentModel
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports System.Xml.XPath
Imports C1.Win.C1List

Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These flags start as False until some code sets them.
    ''' </summary>
    Private showImgTooltip As Boolean
    Private resetting As Boolean
    Private DoingVrm As Boolean
    ''' <summary>
    ''' Because these fields are declared WithEvents, methods in the class can bind to their events
    ''' with Handles clauses. Assigning a new instance to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents C1ContextMenu4 As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdReset As C1.Win.C1Command.C1Command
    ''' <summary>
    ''' A WinForms timer raises Tick on the UI thread, so its handler may touch controls directly
    ''' but blocks the form while it runs.
    ''' </summary>
    Friend WithEvents tmrVrmFocus As System.Windows.Forms.Timer
    Friend WithEvents lblShared As Label
    Friend WithEvents btnPrintVRM As Button
    Friend WithEvents Panel9 As Panel
    Friend WithEvents rbOperator As RadioButton
    Friend WithEvents rbSelectAll As RadioButton
    Friend WithEvents btnAPNews As Button
    Friend WithEvents btnMisc As Button
    Friend WithEvents btnCons As Button
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdRefresh As C1.Win.C1Command.C1Command
    Friend WithEvents btnMainXref As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnMainBuyers As Button
    Friend WithEvents btnMainPos As Button
    Friend WithEvents btnPartsPos As Button
    Friend WithEvents tmrAP As System.Windows.Forms.Timer
    ''' <summary>
    ''' Its DoWork handler runs on a thread-pool thread, so it must not touch controls there.
    ''' RunWorkerCompleted returns to the UI thread when the worker is started from it.
    ''' </summary>
    Friend WithEvents bwAPPrices As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrRefreshGrid As System.Windows.Forms.Timer
    Friend WithEvents tvSubGrp As SYBEMEXTreeView
    Friend WithEvents tvProdSel As SYBEMEXTreeView
    Friend WithEvents btnListSwitch As System.Windows.Forms.Button
    Friend WithEvents lstNewProds As System.Windows.Forms.ListBox
    Friend WithEvents lstPrgGrp As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkShowStock As System.Windows.Forms.CheckBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents btnXrefAlts As System.Windows.Forms.Button
    Friend WithEvents txtRowNo As System.Windows.Forms.TextBox
    Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents CmdRemove As C1.Win.C1Command.C1Command
    Friend WithEvents tlpShortcuts As TableLayoutPanel
    Friend WithEvents pnlIcon2 As Panel
    Friend WithEvents btnMOT As FlashyButton

    Private ShowPnlFacet As Boolean
    Private v8LookupAudit As Boolean
    Private ta As String
    Private tb As String
    Private tc As String
    Public ACDATASET As DataSet
    Private ImgtoTry As Long
    ''' <summary>
    ''' These are C1FlexGrid cell styles, and each stays Nothing until it is created.
    ''' </summary>
    Private HighLightVRM As CellStyle
    Private V8Line As CellStyle
    Private FontBoldStyle As CellStyle
    Private matchedCell As CellStyle
    Private unMatchedCell As CellStyle
    Private normalCell As CellStyle
    Private redDateCell As CellStyle
    Private greenLine As CellStyle
    Private blueLine As CellStyle
    Private ownStyle As CellStyle
    Private normalStyle As CellStyle
    ''' <summary>
    ''' Typed as Object, so member calls on it are late bound, and any errors show only at run time.
    ''' </summary>
    Friend cmdShowAll As Object
    Private ToolTip As C1.Win.C1SuperTooltip.C1SuperTooltip
    Private NoPartsSec As String
    Private vrm As String
    Private lstPos As Integer
    Private savedSubProd As String
    Private usingHistLookup As Boolean
    Public dvSearch As DataView

    Private frmSlide As SlideForm

    Private partInfoHeader As String
    Private sinfoText As String
    Private partNo As String
    Public APCatPart As String
    ''' <summary>
    ''' All six share the Integer type and start at 0.
    ''' </summary>
    Private vinRow, vinCol, rowIndex, colIndex, partRow, catSInfoRow As Integer
    ''' <summary>
    ''' Starts as Nothing rather than an empty array, so reading Length before assignment throws.
    ''' </summary>
    Private fpsRows() As DataRow
    Private lastColUsed As Integer
    Private drPart As Row
    ''' <summary>
    ''' Until it is assigned, this holds DateTime.MinValue.
    ''' </summary>
    Private apTime As DateTime
    Private dtAP As DataTable
    Private startTime As Integer
    Private endTime As Integer

    ''' <summary>
    ''' These start as False and Nothing.
    ''' </summary>
    Private _ShortcutProdCodes As Boolean
    Private _ShortcutText As String

End Class
End Namespace
