' Declares the Windows Forms controls and the module-level state of a ribbon-styled form, and sets
' up and tears down the form. Option Strict Off allows late binding and implicit narrowing
' conversions in this class, and Option Explicit On still requires every variable to be declared.
' Control fields declared WithEvents can be wired to handlers with Handles clauses. The
' constructor builds the form by calling InitializeComponent. Dispose frees the designer's
' component container before handing off to the base form's cleanup.
Option Strict Off
Option Explicit On
Namespace Dalnoren
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Comment"
    'Name: frmConfig
    'File: frmConfig.frm
    'Type: Form
    'Use: Used to set up users configuration
    '     And maintain it.
    'Created: ?
#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared As New are created when the form is constructed. Those declared without New,
    ''' such as the separators, toolstrip buttons and several command buttons, stay Nothing until
    ''' something assigns them. Because the fields are WithEvents, assigning a new object moves any
    ''' Handles-bound handlers to that object.
    ''' </summary>
    Friend WithEvents ToolStripMain As New System.Windows.Forms.ToolStrip
    Friend WithEvents frmGroup As New System.Windows.Forms.Panel
    Friend WithEvents lstCurSubGrp As New System.Windows.Forms.ListBox
    Friend WithEvents cmdAddSG As New System.Windows.Forms.Button
    Friend WithEvents txtNewSubGrp As New System.Windows.Forms.TextBox
    Friend WithEvents lstAdvSub As New System.Windows.Forms.ListBox
    Friend WithEvents cmdRemG As New System.Windows.Forms.Button
    Friend WithEvents txtGroupNew As New System.Windows.Forms.TextBox
    Friend WithEvents cmdAddG As New System.Windows.Forms.Button
    Friend WithEvents lstNewSGrp As New System.Windows.Forms.ListBox
    Friend WithEvents lstNewPgrp As New System.Windows.Forms.ListBox
    Friend WithEvents lstSubGrp As New System.Windows.Forms.ListBox
    ''' <summary>
    ''' Unlike the other lists, lstProdGrp is a CheckedListBox, so each of its items carries its own
    ''' check state.
    ''' </summary>
    Friend WithEvents lstProdGrp As New System.Windows.Forms.CheckedListBox
    Friend WithEvents lblNewSubGroup As New System.Windows.Forms.Label
    Friend WithEvents lblProdItem As New System.Windows.Forms.Label
    Friend WithEvents lblPriority As New System.Windows.Forms.Label
    Friend WithEvents lblAllSubGrp As New System.Windows.Forms.Label
    Friend WithEvents lblNewGroup1 As New System.Windows.Forms.Label
    Friend WithEvents lblNewGroup As New System.Windows.Forms.Label
    Friend WithEvents lblSubGrp As New System.Windows.Forms.Label
    Friend WithEvents lblProdGroup As New System.Windows.Forms.Label
    Friend WithEvents txtSupp As New System.Windows.Forms.TextBox
    Friend WithEvents lstSupp As New System.Windows.Forms.ListBox
    Friend WithEvents cmbSupp As New System.Windows.Forms.ComboBox
    Friend WithEvents optSupp As New System.Windows.Forms.RadioButton
    Friend WithEvents optProd As New System.Windows.Forms.RadioButton
    Friend WithEvents cmbPrgGrp As New System.Windows.Forms.ComboBox
    Friend WithEvents cmbSortBy As New System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubGroup As New System.Windows.Forms.ComboBox
    Friend WithEvents grdPref As New SYBEMEXFlexGrid
    Friend WithEvents lblPref0 As New System.Windows.Forms.Label
    ''' <summary>
    ''' This field has no New, so it is Nothing and raises no events until it is assigned.
    ''' </summary>
    Friend WithEvents tssSepG0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuitG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdQuitG As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUpdateG As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdUpdateG As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDef As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdDef As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblPref3 As New System.Windows.Forms.Label
    Friend WithEvents cmdPriorityUp As System.Windows.Forms.Button
    Friend WithEvents cmdAdv As System.Windows.Forms.Button
    Friend WithEvents cmdADAdd As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdRemAdvSG As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdPriorityDown As System.Windows.Forms.Button
    ''' <summary>
    ''' ToolTipGrid is declared without New, so no tooltip exists until one is assigned.
    ''' </summary>
    Friend WithEvents ToolTipGrid As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblInfoSelection As New System.Windows.Forms.Label
    Friend WithEvents lblSecUsed As New System.Windows.Forms.Label
    Friend WithEvents lblProductGroup As New System.Windows.Forms.Label
    Friend WithEvents lblRecFnd As New System.Windows.Forms.Label
    Friend WithEvents lblSortby As New System.Windows.Forms.Label
    Friend WithEvents lblPref2 As New System.Windows.Forms.Label
    Friend WithEvents lblPref1 As New System.Windows.Forms.Label
    Friend WithEvents lblSubGroup As New System.Windows.Forms.Label
    Friend WithEvents ToolStripGroup As System.Windows.Forms.ToolStrip

#Region "Module Variables"
    Private Const ModuleName As String = "frmConfig.vb/"
    Private MForm As frmMain
    Private PrSgrpAR() As String
    Private PrefAr As XArrayDBObject.XArrayDB
    Private PrefStr As String
    Private SOther As Boolean
    Private OtherSg As String
    Private GotSupp As Boolean
    Private Tg As XArrayDBObject.XArrayDB 'xarraydb
    Private SuppAr As XArrayDBObject.XArrayDB 'xarraydb
    Private ObjXml As System.Xml.XmlDocument
    Private List As System.Xml.XmlNodeList
    Private Sm As System.Xml.XmlNodeList
    Private iv As Integer, Ov As String, Nv As String
    Private Os As Boolean, Ns As Boolean, ScrT As Boolean
    Private LoadGRP As Boolean
    ''' <summary>
    ''' objReturn is created As New, so it starts as an empty XmlDocument, while ObjXml starts as
    ''' Nothing.
    ''' </summary>
    Private objReturn As New System.Xml.XmlDocument
    Private HeadClick As Boolean
    Private Xord As Boolean
    Private UseKeys As Boolean
    ''' <summary>
    ''' V7Arr and V8Arr are created through Globals.xArrayCOM at construction, so they exist before
    ''' any method runs. PrefAr, Tg and SuppAr stay Nothing until they are assigned.
    ''' </summary>
    Private V7Arr As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Private V8Arr As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Private GridColMoved As Boolean = False
    ''' <summary>
    ''' MouseRowEdit starts at -1 rather than the Integer default of 0 that the other Integer fields
    ''' receive.
    ''' </summary>
    Private MouseRowEdit As Integer = -1
    Private MainTdbPartsCurrentRow As Integer
    Private MainCmbVrmLast As String
    ''' <summary>
    ''' MainLstPrgGrp is not declared WithEvents, so its events can't be handled through Handles
    ''' clauses in this class.
    ''' </summary>
    Private MainLstPrgGrp As System.Windows.Forms.ListBox
#End Region

    ''' <summary>
    ''' Field initializers run before the constructor body, so the controls declared As New already
    ''' exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' components stays Nothing when nothing was added to the container. When disposing is
            ' False the call comes from finalization, and managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its window handle and child controls here, so this call must
            ' run on every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
