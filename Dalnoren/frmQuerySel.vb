' Chooser form: OK closes it and modally opens frmDataQry if rbData is checked, otherwise
' frmVRMQry; Cancel only closes it.
Namespace Dalnoren
Public Class frmQuerySel
    Private Sub frmQuerySel_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Dispose()
        ' Any other selection, including none, falls through to frmVRMQry.
        If rbData.Checked = True Then
            frmDataQry.ShowDialog()
        Else
            frmVRMQry.ShowDialog()
        End If

    End Sub
End Class
End Namespace
