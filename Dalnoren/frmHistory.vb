Option Compare Text
Namespace Dalnoren
Public Class frmHistory
    ''' <summary>
    ''' Set before ShowDialog: the main screen's dataset, and either the part number (DisplayHistory)
    ''' or the mark series (FlashyButton1) whose earlier purchases are listed from its ACHistory.
    ''' </summary>
    Public ACHistoryPassThrough As DataSet
    Public LookupPartNo As String = String.Empty
    Public MarkSeries As String = String.Empty

    Private Sub frmHistory_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim view As New DataView(ACHistoryPassThrough.Tables("ACHistory"))
        ' A part lookup lists that part; otherwise every part bought for the mark series.
        If Trim(LookupPartNo) <> String.Empty Then
            view.RowFilter = "[Catalogue Part] = '" & Replace(LookupPartNo, "'", "''") & "'"
            Me.Text = "History - " & LookupPartNo
        Else
            view.RowFilter = "MKSeries = '" & Replace(MarkSeries, "'", "''") & "'"
            Me.Text = "History - " & MarkSeries
        End If
        view.Sort = "Date Desc"
        flxACHistory.DataSource = view.ToTable()
        flxACHistory.AutoSizeCols()
        ' The default instance is reused, so the next caller starts from a clean lookup.
        LookupPartNo = String.Empty
        MarkSeries = String.Empty
    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

    Private Sub frmHistory_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
End Namespace
