' Designer-maintained half of a partial ribbon form: it declares the form's controls as WithEvents
' fields, holds the form's working state, and releases its component container on dispose. A
' toolbar of buttons, most paired with their own separator, sits alongside several flex grids, two
' web browsers and a few text boxes. Several private XArrayDB arrays are obtained when each form
' instance initializes its fields, together with flags and strings for the form's other code to
' share.
Imports XArrayDBObject
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets methods elsewhere in the partial class attach to their
    ''' events through Handles clauses, and assigning a different control to one of these fields
    ''' moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDisplay As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents GrdPrtInfo As SYBEMEXFlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents GrdComp As SYBEMEXFlexGrid
    Friend WithEvents GrdPrtInfo1 As SYBEMEXFlexGrid
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents txtExsys1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents C1Sizer3 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblPFnd As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtExhaust As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents tdbAPartInfo As SYBEMEXFlexGrid
    Friend WithEvents lblVehDets As System.Windows.Forms.Label
    Friend WithEvents GrdExh As SYBEMEXFlexGrid
    Friend WithEvents txtExsys2 As System.Windows.Forms.TextBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdInclude As System.Windows.Forms.Button
    Friend WithEvents cmdUse As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdExhaust As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtSupp As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Each array comes from xArrayCOM.newXArrayDB as the form instance initializes its fields,
    ''' before the constructor body runs.
    ''' </summary>
    Private ExhArr As XArrayDB = xArrayCOM.newXArrayDB
    Private ApartGrd As XArrayDB = xArrayCOM.newXArrayDB
    Private CurImg As String
    Private FullPrt As XArrayDB = xArrayCOM.newXArrayDB
    Private Esupp1 As XArrayDB = xArrayCOM.newXArrayDB
    Private Esupp2 As XArrayDB = xArrayCOM.newXArrayDB
    Private ModuleName As String = "frmExhaust/"
    ''' <summary>
    ''' Columns of ApartGrd (the sales-system prices) that the grid's drawing and editing read.
    ''' </summary>
    Public Enum APartCols
        ''' <summary>
        ''' Values are explicit column positions rather than a running sequence, so the order of
        ''' members does not matter, but changing a number changes which ApartGrd column the code
        ''' reads.
        ''' </summary>
        InStock = 4
        Primary = 12
    End Enum
    Private dt As String
    Private doDrag As Boolean
    Private doPost As Boolean
    Private OriginalCoords As Point
    Private MForm As frmMain
    Private FontBoldStyle As CellStyle
    Private supp As String
    Private compClicked As Boolean
    Private _PartDets As String

    ''' <summary>
    ''' VB runs the base-class constructor and then the field initializers above before this body,
    ''' so the XArrayDB arrays already exist when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True), not
            ' during finalization, and is skipped when components was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
