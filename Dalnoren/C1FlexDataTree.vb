Namespace Dalnoren
''' <summary>
''' A grid for two related tables (frmMain's look-up history: VRMs, and the parts looked up for
''' each). A click on a row of the bound table raises GetRowInfo with the row's key and opens, under
''' the row, a child grid of its related rows; a second click closes it. A click on a child row
''' sets RowNo and RowValue ("ProdGrp^SubGrp~SubGrps~ProdCodes") on the top grid and raises its
''' DisplayPartDets. SetupColumns is raised on the top grid for itself and for each child grid
''' (the sender), once each is bound.
''' </summary>
Public Class C1FlexDataTree
    Inherits SYBEMEXFlexGrid

    Public Event SetupColumns(ByVal sender As Object, ByVal e As EventArgs)
    Public Event GetRowInfo(ByVal vrm As String)
    Public Event DisplayPartDets(ByVal RowNo As Integer)

    Public Property RowNo As Integer
    Public Property RowValue As String = ""

    Private _top As C1FlexDataTree
    Private ReadOnly _children As New Dictionary(Of C1.Win.C1FlexGrid.Row, C1FlexDataTree)
    Private _baseHeight As Integer

    Public Sub New()
        _top = Me
    End Sub

    Private Sub FlexDataTree_DataBindingComplete(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataBindingComplete
        ' A new binding drops the child grids of the old rows.
        For Each child As C1FlexDataTree In _children.Values
            Controls.Remove(child)
            child.Dispose()
        Next
        _children.Clear()
        _top.OnSetupColumns(Me)
    End Sub

    Private Sub OnSetupColumns(ByVal grid As C1FlexDataTree)
        RaiseEvent SetupColumns(grid, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim r As Integer = MouseRow
        If e.Button <> MouseButtons.Left OrElse r < Rows.Fixed OrElse r >= Rows.Count Then Exit Sub
        Dim view As DataRowView = Rows(r).DataSource
        If view Is Nothing Then Exit Sub
        If _top IsNot Me Then
            ' A child row: the parts look-up that the main screen shows again.
            _top.RowNo = r
            _top.RowValue = view("ProdGrp") & "^" & view("SubGrp") & "~" & view("ProdDesc") & "~" & view("ProdCodes")
            _top.RaiseDisplayPartDets(r)
            Exit Sub
        End If
        RowNo = r
        Dim rel As DataRelation = FirstChildRelation(view.Row.Table)
        RaiseEvent GetRowInfo(CStr(view(If(rel Is Nothing, 0, rel.ParentColumns(0).Ordinal))))
        If rel IsNot Nothing Then ToggleChild(Rows(r), view.CreateChildView(rel))
    End Sub

    Private Sub RaiseDisplayPartDets(ByVal r As Integer)
        RaiseEvent DisplayPartDets(r)
    End Sub

    Private Shared Function FirstChildRelation(ByVal table As DataTable) As DataRelation
        If table.ChildRelations.Count = 0 Then Return Nothing
        Return table.ChildRelations(0)
    End Function

    Private Sub ToggleChild(ByVal row As C1.Win.C1FlexGrid.Row, ByVal childView As DataView)
        Dim child As C1FlexDataTree = Nothing
        If _children.TryGetValue(row, child) Then
            _children.Remove(row)
            Controls.Remove(child)
            child.Dispose()
            row.Height = -1
        Else
            If _baseHeight = 0 Then _baseHeight = Rows.DefaultSize
            child = New C1FlexDataTree With {._top = Me, .AllowEditing = False, .BackColor = BackColor,
                                             .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row}
            child.Rows.DefaultSize = Rows.DefaultSize
            _children.Add(row, child)
            Controls.Add(child)
            child.SetDataBinding(childView, "")
            ' The row grows to hold its own line and the child grid (header and rows, at most ten).
            row.Height = _baseHeight * (Math.Min(childView.Count, 10) + 2) + 4
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Each child grid sits in its row, below the row's own line, across the scrollable columns.
        For Each pair As KeyValuePair(Of C1.Win.C1FlexGrid.Row, C1FlexDataTree) In _children
            Dim rc As Rectangle = GetCellRect(pair.Key.Index, Cols.Fixed, False)
            If pair.Key.Index < 0 OrElse Not pair.Key.Visible OrElse rc.Height <= _baseHeight Then
                pair.Value.Visible = False
            Else
                pair.Value.Bounds = New Rectangle(rc.Left, rc.Top + _baseHeight, ClientSize.Width - rc.Left - 2, rc.Height - _baseHeight - 2)
                pair.Value.Visible = True
            End If
        Next
    End Sub

End Class
End Namespace
