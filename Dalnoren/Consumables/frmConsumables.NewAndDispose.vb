' Part of the consumables form's class that holds its per-instance state fields, builds the form
' through the designer's InitializeComponent, and releases the designer's components on disposal.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports Autocat.Ordering
Imports System.Data.SqlClient

Namespace Dalnoren.Consumables
    Partial Public Class frmConsumables
        Inherits System.Windows.Forms.Form

        Private _TvMainFilter As New SYBEMEXTreeView
        Private _ProductDisplayed As Boolean = False
        Private _MainTier As String = String.Empty
        Private _Tier1 As String = String.Empty
        Private _Tier2 As String = String.Empty
        Private _PageBtnMarker As Point = New Point(536, 6)
        Private _tt As New ToolTip
        Private _currentScreen As String = String.Empty
        Private _ClearingFilters As Boolean = False
        ''' <summary>
        ''' Supplier selection starts as Supplier.Loyds.
        ''' </summary>
        Private _SuppSelect As Supplier = Supplier.Loyds
        ''' <summary>
        ''' Tier navigation starts at TierLevel.Home.
        ''' </summary>
        Private _CurrentLevel As TierLevel = TierLevel.Home
        Private _CurrentSupplier As String = String.Empty
        Private _OriginalFrmHeight As Integer = 0
        Private _OriginalPanelHeight As Integer = 0
        Private _prefix As String = String.Empty
        Private _ConsTest As Boolean = False
        Private _ButtonSpaceAvailable As Integer = 0
        Private _LastWindowState As FormWindowState = FormWindowState.Normal
        Private _Resizing As Boolean = False

        ''' <summary>
        ''' In VB the field initializers above run before this body, so they are already set when
        ''' InitializeComponent builds the controls.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Finally block makes the base class dispose even if releasing the components
            ' throws.
            Try
                ' When disposing is False the call comes from finalization, so managed components
                ' are left alone; components is Nothing if the designer added none.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Required by the Windows Form Designer

    End Class
End Namespace
