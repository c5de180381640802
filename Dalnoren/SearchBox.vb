' A text box that adds a flat, borderless search-icon button at its right edge once the control is
' created, and moves that button back to the right edge whenever the box is resized.
Imports System.Windows.Forms
Imports System.Drawing

Namespace Dalnoren
''' <summary>
''' Summary description for SearchBox.
''' </summary>
Public Class SearchBox
    Inherits TextBox


    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()

        Dim bt As New Button
        ' The button is 4 units shorter than the box and sits 4 units in from the right edge, at y
        ' = -1, so it stays inside the border.
        bt.Size = New Size(16, Height - 4)
        bt.Location = New Point(Width - bt.Width - 4, -1)
        bt.FlatStyle = FlatStyle.Flat
        bt.Cursor = Cursors.Default
        bt.Image = My.Resources.search
        With bt
        .FlatAppearance.BorderSize = 0
        .FlatAppearance.MouseOverBackColor = Color.White
        .FlatAppearance.MouseDownBackColor = Color.White
        .TabStop = False
        .BringToFront()
        .Name = "Button"
        End With
        Controls.Add(bt)
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)

        For Each ctrl As Control In Controls


            ' Every Button child is moved, not only the one added in OnCreateControl.
            If TypeOf ctrl Is Button Then
                Dim bt As Button = DirectCast(ctrl, Button)
                bt.Location = New Point(Width - bt.Width - 4, -1)
            End If
        Next
    End Sub

End Class
End Namespace
