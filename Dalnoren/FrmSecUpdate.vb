' Declares the controls and working state of a ribbon form, and handles its construction and
' disposal. Each XArrayDB field gets its own instance when the form is built, and Dispose releases
' the designer's component container before the base form.
Imports System.Collections
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Drawing2D.LinearGradientBrush
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Chart

Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any Handles clause bind to whichever button instance is later assigned to
    ''' the field.
    ''' </summary>
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdDisplay2 As System.Windows.Forms.Button
    Friend WithEvents cmdExport2 As System.Windows.Forms.Button
    Friend WithEvents cmdGraph As System.Windows.Forms.Button
    Friend WithEvents cmdInclude As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdReport As System.Windows.Forms.Button
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents cmdV7List As System.Windows.Forms.Button
    Friend WithEvents v As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdClose As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDisplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCommand2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExport As System.Windows.Forms.ToolStripButton

    Public _displayQuery As Boolean

    Dim ModuleName As String = "frmSecUpdate/"
    Dim ActiveFrame As String
    Dim ToolTip1 As New ToolTip
    Dim MForm As Dalnoren.MainForm
    Dim Resizing As Boolean
    Dim PrSgrpAR() As String
    ''' <summary>
    ''' VB runs these field initializers before the body of Sub New, so each array exists before
    ''' InitializeComponent is called.
    ''' </summary>
    Dim PrefAr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim TmpA As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim RepD As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim AllGrdDets As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim ApartGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
    Dim PrefStr As String
    Dim ScrType As Integer
    ''' <summary>
    ''' All four names share the one As Boolean clause, so each starts as False.
    ''' </summary>
    Dim Pwok, HeadClick, Xord, UseFilters As Boolean
    Dim CtrlList As New System.Collections.ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed components
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
