' Declares the designer half of a ribbon-style form, built on C1RibbonForm. It declares the form's
' controls as WithEvents fields, along with private state that is set up when the form is
' constructed. The constructor builds the controls through InitializeComponent, and Dispose
' releases the designer's component container before the base form cleans up.
Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These controls are WithEvents, so any handler bound with a Handles clause follows whatever
    ''' control is assigned to the field; Friend makes them reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents cmbFilter4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter0 As System.Windows.Forms.ComboBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllS As System.Windows.Forms.CheckBox
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents lstDistinct As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkSelAll0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelAll2 As System.Windows.Forms.CheckBox
    Friend WithEvents tdbDistinct As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents frmImgComp As System.Windows.Forms.Panel
    Friend WithEvents txtExsys1 As System.Windows.Forms.TextBox
    Friend WithEvents GrdPrtInfo1 As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents GrdPrtInfoO As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents GrdPrtInfoC As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents tdbParts2 As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents cmdNone As System.Windows.Forms.Button
    Friend WithEvents cmdAll As System.Windows.Forms.Button
    Friend WithEvents txtExhaust As System.Windows.Forms.TextBox
    Friend WithEvents txtExsys2 As System.Windows.Forms.TextBox
    Friend WithEvents GrdExh As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents tdbAPartInfo As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents GrdPrtInfo As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents tdbParts As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblVehDets As System.Windows.Forms.Label
    Friend WithEvents lblPFnd As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebComp1 As System.Windows.Forms.WebBrowser
    Friend WithEvents webCompO As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    Private ModuleName As String = "frmNewExhaust/"
    Private FormActive As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so this gives 18 slots, indexes 0 to 17, and every slot
    ''' starts as Nothing until a ComboBox is stored in it.
    ''' </summary>
    Private cmbFilter(17) As ComboBox    'Argh. Control arrays are nice, aren't they, kids?
    ''' <summary>
    ''' The bound of 2 gives three slots, 0 to 2, one for each of chkSelAll0, chkSelAll1 and
    ''' chkSelAll2.
    ''' </summary>
    Private chkSelAll(2) As CheckBox
    Private ToolTip1 As New ToolTip
    ''' <summary>
    ''' Every XArrayDB field gets its own new instance from Globals.xArrayCOM.newXArrayDB; field
    ''' initializers run before the constructor body, so these exist before InitializeComponent.
    ''' </summary>
    Private ExhArr As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
    Private ApartGrd As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
    Private FullPrt As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
    Private Esupp1 As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
    Private Esupp2 As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
    ''' <summary>
    ''' Starting at String.Empty instead of Nothing lets string comparisons and Length checks run
    ''' without a null check.
    ''' </summary>
    Private CurImg As String = String.Empty
    Private dt As String = String.Empty
    Private ZoomCnt As Integer
    Private TmpAr As Boolean
    Private Filterrun As Boolean
    ''' <summary>
    ''' This stays Nothing until the form is assigned to it.
    ''' </summary>
    Private MForm As frmMain
    Private xExSystemSet As Boolean
    Private tmpGrd As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
    Private resGrd As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
    Private prtGrd As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure MyBase.Dispose still runs even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' skipped; components is Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
