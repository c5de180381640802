Option Compare Text
Namespace Dalnoren
Public Class frmProductGroups
    ''' <summary>
    ''' Product group mapping: the account's POS key codes against the catalogue sub products,
    ''' as GetApProdGrpAc reads them from the server into dtBindApProdGrpAc.
    ''' </summary>
    Private Sub frmProductGroups_Load(sender As Object, e As EventArgs) Handles Me.Load
        GetApProdGrpAc()
        flxProdGrps.DataSource = dtBindApProdGrpAc
        flxProdGrps.AutoSizeCols()
    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

    Private Sub frmProductGroups_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
End Namespace
