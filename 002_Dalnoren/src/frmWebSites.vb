Option Compare Text
Namespace Dalnoren
Public Class frmWebSites
    ''' <summary>
    ''' Lists the supplier web sites that frmMain.btnWebSites gathers in lstWSItems, each read
    ''' "address    (SUPPLIER)"; a double-click or Enter opens the address.
    ''' </summary>
    Private Sub frmWebSites_Load(sender As Object, e As EventArgs) Handles Me.Load
        lstWS.Items.Clear()
        For Each item As String In frmMain.lstWSItems
            lstWS.Items.Add(item)
        Next
    End Sub

    Private Sub OpenSite()
        If lstWS.SelectedIndex < 0 Then Exit Sub
        frmWebBrowser.Url = Trim(field(CStr(lstWS.SelectedItem), "(", 1))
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
