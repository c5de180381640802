' Defines the designer-side fields of a ribbon form: per-instance state, screen dimensions
' captured when the form is created, and references to its labels, picture boxes, timers, web
' browsers and tool strip items. The constructor runs InitializeComponent, which must come before
' any of those controls are used. Dispose releases the component container before handing off to
' the C1RibbonForm base class. Option Strict Off applies only to this file and allows late binding
' and implicit narrowing conversions in it, while Option Explicit On still requires every variable
' to be declared.
Option Strict Off
Option Explicit On

Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Data.Odbc
Imports System.Console
Imports System.Threading

Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWhatsNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ' ------------------------------------------------------------------------------------
    ' -- Constants
    ' --
    ' -- Types
    ' --
    ' -- Variables
    ' ------------------------------------------------------------------------------------

    Dim ScrType As Integer
    ''' <summary>
    ''' Starting as String.Empty instead of Nothing means comparisons and concatenations on it
    ''' behave normally before anything assigns a value.
    ''' </summary>
    Dim NoteUrl As String = String.Empty
    Dim PDFCnt As Integer
    Dim Cntr As String
    ''' <summary>
    ''' A Visual Basic upper bound of 17 gives 18 slots, indices 0 through 17. Each slot is Nothing
    ''' until a label is assigned to it.
    ''' </summary>
    Private lblVrmPath(17) As Label

    ''' <summary>
    ''' Field initializers run as each instance is constructed, before the constructor body. These
    ''' values are read once, describe only the primary monitor, and do not follow later resolution
    ''' changes.
    ''' </summary>
    Dim screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width       ' Find the width of the screen resolution
    Dim screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height    ' Find the height of the screen resolution
    Dim scrTypeChanged As Boolean = False

    ''' <summary>
    ''' Until InitializeComponent runs, every control field here except imgVallero is Nothing, so no
    ''' code may touch the controls earlier.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so other managed objects
            ' are left alone. components stays Nothing if the designer created no
            ' container-tracked components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a control to the field attaches its Handles-clause handlers, and
    ''' reassigning the field detaches them from the old control. imgVallero is the only field below
    ''' created with New, so it exists before InitializeComponent runs.
    ''' </summary>
    Friend WithEvents chkEvans As System.Windows.Forms.CheckBox
    ' Used by the VALLERO account view but not laid out on this form.
    Friend WithEvents imgVallero As New System.Windows.Forms.PictureBox
    Friend WithEvents lblServer0 As System.Windows.Forms.Label
    Friend WithEvents lblCustAc0 As System.Windows.Forms.Label
    Friend WithEvents lblVrm0 As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread through the message loop, so their handlers
    ''' can update controls directly, but a slow handler stalls the form.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents imgEcp As System.Windows.Forms.PictureBox
    Friend WithEvents imgUpart As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WnewBr As System.Windows.Forms.WebBrowser
    Friend WithEvents PicDisc As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Each tool strip button is declared with its own separator, so hiding a button without its
    ''' separator leaves a stray divider in the strip.
    ''' </summary>
    Friend WithEvents cmdUserg As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdUserg As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCmdEmail As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAPPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssCmdAPPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents imgLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegendGreen As System.Windows.Forms.Label
    Friend WithEvents lblLegendGreen1 As System.Windows.Forms.Label
    Friend WithEvents lblLegendGreen2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendCyan As System.Windows.Forms.Label
    Friend WithEvents lblLegendCyan1 As System.Windows.Forms.Label
    Friend WithEvents lblLegendCyan2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendBold As System.Windows.Forms.Label
    Friend WithEvents lblLegendBold1 As System.Windows.Forms.Label
    Friend WithEvents lblLegendBold2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendYellow As System.Windows.Forms.Label
    Friend WithEvents lblLegendYellow1 As System.Windows.Forms.Label
    Friend WithEvents lblLegendYellow2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendRed As System.Windows.Forms.Label
    Friend WithEvents lblLegendRed1 As System.Windows.Forms.Label
    Friend WithEvents lblLegendRed2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendPaleGreen As System.Windows.Forms.Label
    Friend WithEvents lblLegendPaleGreen1 As System.Windows.Forms.Label
    Friend WithEvents lblLegendPaleGreen2 As System.Windows.Forms.Label
    Friend WithEvents lblLegendSearch As System.Windows.Forms.Label
    Friend WithEvents lblLegendSearch1 As System.Windows.Forms.Label
    Friend WithEvents cmdSprod As System.Windows.Forms.Button
    Friend WithEvents pnlLegend As System.Windows.Forms.Panel
    Friend WithEvents pnlSplash As System.Windows.Forms.Panel
    Friend WithEvents lblVrm3 As System.Windows.Forms.Label
    Friend WithEvents lblVrm2 As System.Windows.Forms.Label
    Friend WithEvents lblCustAc4 As System.Windows.Forms.Label
    Friend WithEvents lblCustAc2 As System.Windows.Forms.Label
    Friend WithEvents lblCustAc3 As System.Windows.Forms.Label
    Friend WithEvents cmdSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSend As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents imgAutocat As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBackup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
