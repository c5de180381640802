' Turns each lowercase ASCII letter arriving in the form's key-press event into its capital before
' the key is handled further.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports System.Reflection

Namespace Dalnoren
Partial Public Class MainForm

    Inherits System.Windows.Forms.Form

    Private Sub MainForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Codes 97 to 122 are a to z, and subtracting 32 gives each one's capital, so 'q'
            ' (113) becomes 'Q' (81); accented letters and other characters pass unchanged.
            If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
                e.KeyChar = Chr(Asc(e.KeyChar) - 32)
            End If
        Catch ex As Exception
            ' The label passed along joins ModuleName with this method's own name.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
