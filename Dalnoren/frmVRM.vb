' Calls Unipartise on each activation, disposes the form once closed and counts Timer1 ticks in
' Timcnt, with each handler passing any exception to E7000.
Namespace Dalnoren
Public Class frmVRM
    ''' <summary>
    ''' Joined with the running method's name, for example "frmVRM/Timer1_Timer", to label errors.
    ''' </summary>
    Private ModuleName As String = "frmVRM/"

    Private Sub frmVRM_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            Unipartise(Me)

        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmVRM_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            MyBase.Dispose()
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    Private Sub Timer1_Timer() Handles Timer1.Tick
        Try
            ' Grows by one per tick and is never reset here.
            Timcnt = Timcnt + 1
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

End Class
End Namespace
