' Designer-generated partial form built on the ComponentOne ribbon form: the constructor builds
' the controls, and Dispose frees the designer's component container before the base form. It also
' declares the form's WithEvents controls and private state fields, which the rest of the partial
' class shares.
Option Strict Off
Option Explicit On

Imports C1.Win.C1InputPanel
Imports C1.Win.C1TileControl
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D
Imports C1.Win.C1Input
Imports C1.Win.C1Command
Imports C1.Win.C1List
Imports System.ComponentModel
Imports C1.Win.C1Sizer
Imports System.Data.SqlClient
Imports C1.Win.C1SuperTooltip
Imports System.Xml.XPath

Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Only InitializeComponent runs here, so the dataset, cell styles, tooltip and string fields
    ''' below start as Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container can be Nothing, and it is only disposed on explicit disposal, not
            ' during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstPrgGrp As System.Windows.Forms.ListBox
    Friend WithEvents txtVRM As System.Windows.Forms.TextBox
    Friend WithEvents C1StatusBar1 As C1.Win.C1Ribbon.C1StatusBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnTiles As System.Windows.Forms.Button

    Dim ta As String
    Dim tb As String
    Dim tc As String

    Public ACDATASET As DataSet
    Dim ImgtoTry As Long

    Private HighLightVRM As CellStyle

    Private FontBoldStyle As CellStyle

    ''' <summary>
    ''' Typed as Object, so with Option Strict Off its members are bound at run time.
    ''' </summary>
    Friend cmdShowAll As Object

    Private ToolTip As C1SuperTooltip

    Private NoPartsSec As String

    Private vrm As String

End Class
End Namespace
