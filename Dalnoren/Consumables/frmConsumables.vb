' Holds private state for a Windows Forms form: data tables, string lists, saved positions, paging
' counters, a button reference and a thread reference, all declared without initial values.
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace Dalnoren.Consumables
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConsumables
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private _DtConsumables As DataTable
    Private _DtConsumableSuppliers As DataTable

    Private _APPrices As List(Of APParts)

    Private _TierList As List(Of String)
    Private _MainTreeNodeCount As Integer
    Private _MainProductSelection As List(Of String)
    Private _Groups As List(Of String)

    ''' <summary>
    ''' Point is a value type, so these two fields hold (0, 0) until assigned rather than Nothing.
    ''' </summary>
    Private _OrigPicBoxPoint As Point
    Private _OrigLblProdDescPoint As Point

    Private _DtFilters As DataTable
    Private _FilterValues As List(Of String)

    ''' <summary>
    ''' These Integer counters start at zero until assigned.
    ''' </summary>
    Private _PageIndex As Integer
    Private _PageCount As Integer
    Private _PageNo As Integer

    Private _Results As List(Of ConsumableGlobals.ConsumableItems)
    Private _Tier2Results As List(Of String)

    Private _GroupBtn As Button


    ''' <summary>
    ''' Stays Nothing until a Thread instance is assigned.
    ''' </summary>
    Private _GetAPPricesThread As Thread
End Class
End Namespace
