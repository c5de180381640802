' Helpers for the security update form: one converts a three-letter month abbreviation to a
' two-digit month in place, and one remaps a control index to its display position by screen type.
' Handlers dispose the form when it closes and reposition hosted controls on each grid repaint.
' Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb
Imports C1.Win.C1Chart
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports System.IO.Compression

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' The argument is overwritten in place, so "Mar" becomes "03"; any unmatched value, including
    ''' an empty string, is left unchanged.
    ''' </summary>
    Private Sub GetMonth(ByRef NwMnth As String)
        Try
            Select Case UCase(NwMnth)
                Case "JAN"
                    NwMnth = "01"
                Case "FEB"
                    NwMnth = "02"
                Case "MAR"
                    NwMnth = "03"
                Case "APR"
                    NwMnth = "04"
                Case "MAY"
                    NwMnth = "05"
                Case "JUN"
                    NwMnth = "06"
                Case "JUL"
                    NwMnth = "07"
                Case "AUG"
                    NwMnth = "08"
                Case "SEP"
                    NwMnth = "09"
                Case "OCT"
                    NwMnth = "10"
                Case "NOV"
                    NwMnth = "11"
                Case "DEC"
                    NwMnth = "12"
            End Select

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try

    End Sub

    ''' <summary>
    ''' Returns 0 if an exception occurs.
    ''' </summary>
    Private Function NewIndex(ByVal Index As Byte) As Byte
        NewIndex = 0
        Try
            ' For screen type 4, index 13 moves to 4 and indexes 4 to 12 shift up by one, so 5
            ' gives 6.
            If ScrType = 4 Then
                If Index = 13 Then
                    NewIndex = 4
                ElseIf Index > 3 And Index < 13 Then
                    NewIndex = Index + 1
                Else
                    NewIndex = Index
                End If
            ElseIf (ScrType = 5) AndAlso (SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE") Then 'Change in sequence of display on the user interface
                ' Index 19 moves to the front as 0, lower indexes shift up by one, so 3 gives 4,
                ' and higher ones stay unchanged.
                If Index = 19 Then
                    NewIndex = 0
                ElseIf Index > 19 Then
                    NewIndex = Index
                Else
                    NewIndex = Index + 1

                End If
            Else
                NewIndex = Index
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Function

    Private Sub FrmSecUpdate_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()

    End Sub

    Private Sub grdPref_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grdPref.Paint
        ' Runs on every paint so each hosted control follows the grid as it scrolls or resizes.
        For Each h As HostedControl In CtrlList
            h.UpdatePosition()
        Next
    End Sub

End Class
End Namespace
