Namespace Dalnoren
Public Class frmPDFImg

    Private Sub frmQuerySel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Anything but Bulletin counts as Image, which starts checked.
        If rbBulletin.Checked Then
            txtResponse.Text = "Bulletin"
        Else
            txtResponse.Text = "Image"
        End If

        ' The response is set before closing so the caller can read it; OK tells the caller to
        ' act on it (a dialog that is only closed answers Cancel).
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
