Namespace Dalnoren
''' <summary>
''' Keeps a control (a check box, combo or panel) over one cell of a grid. The row and column are
''' held as objects, so the control follows its cell when rows are sorted or columns moved;
''' UpdatePosition is called from the grid's Paint handler.
''' </summary>
Public Class HostedControl
    Private ReadOnly _grid As C1.Win.C1FlexGrid.C1FlexGridBase
    Public ReadOnly _ctl As Control
    Private ReadOnly _row As C1.Win.C1FlexGrid.Row
    Private ReadOnly _col As C1.Win.C1FlexGrid.Column

    Public Sub New(ByVal grid As C1.Win.C1FlexGrid.C1FlexGridBase, ByVal hosted As Control, ByVal row As Integer, ByVal col As Integer)
        _grid = grid
        _ctl = hosted
        _row = grid.Rows(row)
        _col = grid.Cols(col)
        If hosted.Parent IsNot grid Then grid.Controls.Add(hosted)
    End Sub

    Public Sub UpdatePosition()
        Dim r As Integer = _row.Index
        Dim c As Integer = _col.Index
        ' A row or column that was removed, or is hidden, hides the control.
        If r < 0 OrElse c < 0 OrElse Not _row.Visible OrElse Not _col.Visible Then
            _ctl.Visible = False
            Return
        End If
        Dim rc As Rectangle = _grid.GetCellRect(r, c, False)
        ' A cell scrolled out of view hides the control.
        If rc.Width <= 0 OrElse rc.Height <= 0 OrElse Not _grid.ClientRectangle.IntersectsWith(rc) Then
            _ctl.Visible = False
        Else
            _ctl.Bounds = rc
            _ctl.Visible = True
        End If
    End Sub
End Class
End Namespace
