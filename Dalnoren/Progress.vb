' A fixed-size progress window with a marquee bar that animates while the window is active and is
' stopped when it closes.
Namespace Dalnoren
Public Class Progress
    Private Sub Progress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Height = 90
        Me.Width = 518

    End Sub

    Private Sub Progress_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        pBar.MarqueeAnimationSpeed = 0
    End Sub

    Private Sub Progress_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        pBar.MarqueeAnimationSpeed = 30
    End Sub
End Class
End Namespace
