Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBuyersGuide
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'fraBuy
    'cmbXrefProd
    'cmbXrefSupp
    'txtBuyPrt
    'tdbBuyG
    'tdbInter
    'tdbProdBuy
    'Label96
    'lblECPxref
    'lblXref
    'lblBuyRFnd
    'Label5
    'frmDiscl
    'lblDtxt2
    'lblDtxt
    'lblMain
    'ToolStrip1
    'ToolStripSeparator0
    'cmdBuyClose
    'tsscmdBuyClose
    'cmdDisBuy
    'tsscmdDisBuy
    'cmdXbuy
    'tsscmdXbuy
    'cmdBack
    'tsscmdBack
    'cmdEPSDQ
    'tsscmdEPSDQ
    'cmdInterchange
    'tsscmdInterchange
    'cmdDisc
    'tsscmdDisc
    'cmdPrint
    'tsscmdPrint
    'lstDistinct
    'cmdFull
    'WebBrowser1
    'picCross
    'imgLogo
    'ToolTipGrid

    ''' <summary>
    ''' Ends in a slash, so a member name appended to it reads as form/member.
    ''' </summary>
    Dim ModuleName As String = "frmBuyersGuide/"
    Dim SelectTopLine As Integer
    Dim buttons() As ToolStripButton
    ''' <summary>
    ''' A Byte holds only 0 to 255; this form starts at 1.
    ''' </summary>
    Dim ScrType As Byte = 1
    Dim MForm As MainForm
    ''' <summary>
    ''' This initializer runs once per form instance, before InitializeComponent, so the array
    ''' exists before any control or event handler can touch it.
    ''' </summary>
    Dim BuygTmp As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()

    ''' <summary>
    ''' Field initializers such as ModuleName, ScrType and BuygTmp have already run when
    ''' InitializeComponent starts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is always disposed, even if disposing the designer
        ' components throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so components are released only on an explicit
            ' Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
