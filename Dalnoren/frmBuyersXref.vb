' Designer-side half of this ribbon form: the constructor runs InitializeComponent, Dispose
' releases the component container, and the fields hold the form's state, such as a saved part
' number and click flags.
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports AutoCatLib
Imports System.Data.SqlClient

Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Calls InitializeComponent so the designer-built controls exist once construction returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' Components are released only on an explicit Dispose, not during finalization, and
            ' only if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private FontBoldStyle As CellStyle
    Private ToolTip As C1.Win.C1SuperTooltip.C1SuperTooltip 'UPC Code Screen tip variable
    Private MForm As frmMain
    Dim savedPartNo As String
    Dim checkedChanged As Boolean = False
    Dim rightClick As Boolean = False
    Dim midClick As Boolean = False
    Dim APCatPart As String = ""
    Dim BuyersCatPart As String = ""
    Dim flxRowIndex As Integer = 0
    ''' <summary>
    ''' Field initializers run before the constructor body, so this object and dtAP already exist
    ''' when InitializeComponent runs.
    ''' </summary>
    Dim ApartGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Dim dtAP As DataTable = New DataTable("AutoPartParts")
    Dim lastColUsed As Integer

    Dim Pwok As Boolean = False
    Private _whichScreen As String
    Private _partNumber As String
End Class
End Namespace
