Option Compare Text
Namespace Dalnoren
Public Class frmWebSites
    ''' <summary>
    ''' Lists the supplier web sites gathered in lstWSItems, each read "address    (SUPPLIER)". A
    ''' double-click or Enter opens the address; MainForm, which opens the list to pick from, reads
    ''' the choice from lstWSItem instead.
    ''' </summary>
    Private PickOnly As Boolean

    Friend WriteOnly Property _MainForm As MainForm
        Set(value As MainForm)
            PickOnly = value IsNot Nothing
        End Set
    End Property

    Private Sub frmWebSites_Load(sender As Object, e As EventArgs) Handles Me.Load
        lstWS.Items.Clear()
        lstWSItem = String.Empty
        For Each item As String In lstWSItems
            lstWS.Items.Add(item)
        Next
    End Sub

    Private Sub OpenSite()
        If lstWS.SelectedIndex < 0 Then Exit Sub
        lstWSItem = CStr(lstWS.SelectedItem)
        If PickOnly Then
            Me.Close()
            Exit Sub
        End If
        frmWebBrowser.Url = Trim(field(lstWSItem, "(", 1))
        frmWebBrowser.ShowDialog()
    End Sub

    Private Sub lstWS_DoubleClick(sender As Object, e As EventArgs) Handles lstWS.DoubleClick
        OpenSite()
    End Sub

    Private Sub frmWebSites_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                OpenSite()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
End Class
End Namespace
