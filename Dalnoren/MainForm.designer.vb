Namespace Dalnoren
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private cmdEPSDQ(7) As System.Windows.Forms.Button
    Private cmdPOS(7) As System.Windows.Forms.Button
    Private Text2(2) As System.Windows.Forms.TextBox
    Private Label4(6) As System.Windows.Forms.Label
    Private Label14(8) As System.Windows.Forms.Label
    Private Label15_(7) As System.Windows.Forms.Label
    Private Label1(27) As System.Windows.Forms.Label
    Private txtECPSC(1) As System.Windows.Forms.TextBox
    Private cmbFilter(15) As System.Windows.Forms.ComboBox
    Dim ApartGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Dim BuyG As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Dim ProdInfo2 As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Dim PriceArr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Dim SuppMatch As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()

End Class
End Namespace
