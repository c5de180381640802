' Stand-in for ComponentOne's C1.Win.C1FlexGrid.C1FlexGrid: a grid control that holds cell values
' and styles (or shows a bound DataTable/DataView), paints them, sorts, filters through column
' filters, edits in a TextBox and raises the grid's events as the user clicks, types and moves.
Imports System.ComponentModel
Imports System.Collections
Imports System.IO

Namespace C1.Win.C1FlexGrid

    Partial Public Class C1FlexGridBase
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private ReadOnly _styles As CellStyleCollection
        Private ReadOnly _vBar As New VScrollBar With {.Visible = False}
        Private ReadOnly _hBar As New HScrollBar With {.Visible = False}
        Private _row As Integer = -1, _col As Integer = -1, _rowSel As Integer = -1, _colSel As Integer = -1
        Private _dataSource As Object
        Private _view As DataView
        Private _editor As TextBox
        Private _editRow As Integer = -1, _editCol As Integer = -1
        Private _mouseRow As Integer = -1, _mouseCol As Integer = -1
        Private _sortCol As Integer = -1, _sortOrder As SortFlags
        Private _resizeCol As Integer = -1, _resizeStart As Integer
        Private _updating As Integer
        Private _columnInfo As String, _styleInfo As String

        Public Event OwnerDrawCell(sender As Object, e As OwnerDrawCellEventArgs)
        Public Event RowColChange(sender As Object, e As EventArgs)
        Public Event BeforeRowColChange(sender As Object, e As RangeEventArgs)
        Public Event AfterRowColChange(sender As Object, e As RangeEventArgs)
        Public Event StartEdit(sender As Object, e As RowColEventArgs)
        Public Event SetupEditor(sender As Object, e As RowColEventArgs)
        Public Event ValidateEdit(sender As Object, e As ValidateEditEventArgs)
        Public Event AfterEdit(sender As Object, e As RowColEventArgs)
        Public Event KeyDownEdit(sender As Object, e As KeyEditEventArgs)
        Public Event KeyUpEdit(sender As Object, e As KeyEditEventArgs)
        Public Event AfterSort(sender As Object, e As SortColEventArgs)
        Public Event BeforeFilter(sender As Object, e As CancelEventArgs)
        Public Event AfterFilter(sender As Object, e As EventArgs)
        Public Event BeforeResizeColumn(sender As Object, e As RowColEventArgs)
        Public Event AfterResizeColumn(sender As Object, e As RowColEventArgs)
        Public Event BeforeDeleteRow(sender As Object, e As RowColEventArgs)
        Public Event MouseEnterCell(sender As Object, e As RowColEventArgs)
        Public Event MouseLeaveCell(sender As Object, e As RowColEventArgs)
        Public Event GetUnboundValue(sender As Object, e As UnboundValueEventArgs)
        Public Event SetUnboundValue(sender As Object, e As UnboundValueEventArgs)
        Public Event DataBindingComplete(sender As Object, e As EventArgs)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            _styles = New CellStyleCollection(Me)
            BackColor = SystemColors.Window
            Controls.Add(_vBar)
            Controls.Add(_hBar)
            AddHandler _vBar.ValueChanged, Sub() Invalidate()
            AddHandler _hBar.ValueChanged, Sub() Invalidate()
            _rows.Count = 50
            _cols.Count = 10
        End Sub

#Region "Settings"
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowEditing As Boolean = True
        Public Property AllowFiltering As Boolean
        Public Property AllowResizing As AllowResizingEnum = AllowResizingEnum.Columns
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        Public Property AutoResize As Boolean
        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.FixedSingle
        Public Property DrawMode As DrawModeEnum
        Public Property EditOptions As EditFlags
        Public Property ExtendLastCol As Boolean
        Public Property FocusRect As FocusRectEnum = FocusRectEnum.Light
        Public Property HighLight As HighLightEnum = HighLightEnum.Always
        Public Property KeyActionEnter As KeyActionEnum = KeyActionEnum.MoveDown
        Public Property KeyActionTab As KeyActionEnum = KeyActionEnum.None
        Public Property ScrollBars As ScrollBars = ScrollBars.Both
        Public Property ScrollOptions As ScrollFlags
        Public Property SelectionMode As SelectionModeEnum
        Public Property ShowThemedHeaders As ShowThemedHeadersEnum
        Public Property VisualStyle As VisualStyle
        Public Property DataMember As String

        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property

        Public ReadOnly Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
        End Property

        ''' <summary>The designer's column layout: "count,fixed,...,Columns:i{Name:"x";Caption:"y";Width:w;Visible:False;}...".</summary>
        Public Property ColumnInfo As String
            Get
                Return _columnInfo
            End Get
            Set(value As String)
                _columnInfo = value
                If String.IsNullOrEmpty(value) Then Return
                Dim head = value.Split(New String() {"Columns:"}, StringSplitOptions.None)
                Dim nums = head(0).Split(","c)
                Dim n As Integer
                If nums.Length > 1 AndAlso Integer.TryParse(nums(0), n) Then
                    Cols.Count = n
                    Cols.Fixed = CInt(nums(1))
                End If
                If head.Length < 2 Then Return
                For Each part In head(1).Split("}"c)
                    Dim open = part.IndexOf("{"c)
                    Dim idx As Integer
                    If open < 0 OrElse Not Integer.TryParse(part.Substring(0, open).Trim(), idx) OrElse idx >= Cols.Count Then Continue For
                    Dim c = Cols(idx)
                    For Each pair In part.Substring(open + 1).Split(";"c)
                        Dim k = pair.IndexOf(":"c)
                        If k < 0 Then Continue For
                        Dim v = pair.Substring(k + 1).Trim().Trim(""""c)
                        Select Case pair.Substring(0, k).Trim().ToLowerInvariant()
                            Case "name" : c.Name = v
                            Case "caption" : c.Caption = v
                            Case "width" : c.Width = CInt(v)
                            Case "visible" : c.Visible = Boolean.Parse(v)
                            Case "allowediting" : c.AllowEditing = Boolean.Parse(v)
                            Case "datatype" : c.DataType = Type.GetType(v)
                            Case "format" : c.Format = v
                            Case "textalign" : c.TextAlign = CType([Enum].Parse(GetType(TextAlignEnum), v, True), TextAlignEnum)
                            Case "textalignfixed" : c.TextAlignFixed = CType([Enum].Parse(GetType(TextAlignEnum), v, True), TextAlignEnum)
                        End Select
                    Next
                Next
            End Set
        End Property

        ''' <summary>The designer's styles: "Name{Prop:value;...}" entries.</summary>
        Public Property StyleInfo As String
            Get
                Return _styleInfo
            End Get
            Set(value As String)
                _styleInfo = value
                _styles.Parse(value)
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property Editor As Control
            Get
                Return _editor
            End Get
        End Property
#End Region

#Region "Cursor and selection"
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                GoToCell(value, If(_col < 0, Cols.Fixed, _col))
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(value As Integer)
                GoToCell(_row, value)
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return _rowSel
            End Get
            Set(value As Integer)
                _rowSel = value
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property Selection As CellRange
            Get
                Return New CellRange With {.r1 = _row, .c1 = _col, .r2 = _rowSel, .c2 = _colSel}
            End Get
        End Property

        Public ReadOnly Property MouseRow As Integer
            Get
                Return _mouseRow
            End Get
        End Property

        Public ReadOnly Property MouseCol As Integer
            Get
                Return _mouseCol
            End Get
        End Property

        ''' <summary>Makes a cell current, raising BeforeRowColChange (which may cancel), RowColChange and AfterRowColChange.</summary>
        Private Sub GoToCell(row As Integer, col As Integer)
            If row >= Rows.Count Then row = Rows.Count - 1
            If col >= Cols.Count Then col = Cols.Count - 1
            If row = _row AndAlso col = _col AndAlso _rowSel = row AndAlso _colSel = col Then Return
            Dim oldRange = Selection
            Dim newRange As New CellRange With {.r1 = row, .c1 = col, .r2 = row, .c2 = col}
            If row <> _row OrElse col <> _col Then
                Dim e As New RangeEventArgs(oldRange, newRange)
                RaiseEvent BeforeRowColChange(Me, e)
                If e.Cancel Then Return
            End If
            If _editor IsNot Nothing AndAlso Not FinishEditing() Then Return
            Dim changed = row <> _row OrElse col <> _col
            _row = row : _col = col : _rowSel = row : _colSel = col
            ShowCell(row, col)
            Invalidate()
            If changed Then
                RaiseEvent RowColChange(Me, EventArgs.Empty)
                RaiseEvent AfterRowColChange(Me, New RangeEventArgs(oldRange, newRange))
            End If
        End Sub

        ''' <summary>The first scrollable row shown at the top; setting it scrolls there.</summary>
        Public Property TopRow As Integer
            Get
                Dim y = 0
                For i = Rows.Fixed To Rows.Count - 1
                    y += Rows(i).HeightDisplay
                    If y > _vBar.Value Then Return i
                Next
                Return Math.Max(Rows.Fixed, Rows.Count - 1)
            End Get
            Set(value As Integer)
                Dim y = 0
                For i = Rows.Fixed To Math.Min(value, Rows.Count) - 1
                    y += Rows(i).HeightDisplay
                Next
                UpdateScrollBars()
                _vBar.Value = Math.Max(0, Math.Min(y, ScrollMax(_vBar)))
            End Set
        End Property

        Private ReadOnly Property BottomRow As Integer
            Get
                Dim tops = RowTops(), r = TopRow
                Do While r < Rows.Count - 1 AndAlso tops(r + 1) + Rows(r + 1).HeightDisplay <= ViewHeight()
                    r += 1
                Loop
                Return r
            End Get
        End Property
#End Region

#Region "Cells"
        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Default Public Property Item(row As Integer, colName As String) As Object
            Get
                Return GetData(row, colName)
            End Get
            Set(value As Object)
                SetData(row, colName, value)
            End Set
        End Property

        ''' <summary>A cell's value; a bound row asks GetUnboundValue for the cells of columns that have no data field.</summary>
        Public Function GetData(row As Integer, col As Integer) As Object
            Dim r = Rows(row), c = Cols(col)
            If r.Bound IsNot Nothing AndAlso c.Field IsNot Nothing Then Return r.Bound.Row(c.Field)
            Dim v As Object = Nothing
            If Not r.Values.TryGetValue(c, v) AndAlso row = 0 AndAlso Rows.Fixed > 0 Then v = c.CaptionText
            If r.Bound IsNot Nothing Then
                Dim e As New UnboundValueEventArgs(row, col, v)
                RaiseEvent GetUnboundValue(Me, e)
                v = e.Value
            End If
            Return v
        End Function

        Public Function GetData(row As Integer, colName As String) As Object
            Return GetData(row, Cols(colName).Index)
        End Function

        Public Function SetData(row As Integer, col As Integer, value As Object) As Boolean
            Dim r = Rows(row), c = Cols(col)
            If r.Bound IsNot Nothing AndAlso c.Field IsNot Nothing Then
                Dim dc = r.Bound.Row.Table.Columns(c.Field)
                If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso dc.DataType IsNot GetType(String)) Then value = DBNull.Value
                r.Bound.Row(c.Field) = value
            Else
                If c.DataType IsNot Nothing AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not c.DataType.IsInstanceOfType(value) Then
                    Try
                        value = Convert.ChangeType(value, c.DataType)
                    Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
                    End Try
                End If
                r.Values(c) = value
                If r.Bound IsNot Nothing Then RaiseEvent SetUnboundValue(Me, New UnboundValueEventArgs(row, col, value))
            End If
            Invalidate()
            Return True
        End Function

        Public Function SetData(row As Integer, colName As String, value As Object) As Boolean
            Return SetData(row, Cols(colName).Index, value)
        End Function

        ''' <summary>The text a cell shows: its value through the column's DataMap and Format.</summary>
        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v = GetData(row, col)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Dim c = Cols(col)
            If row >= Rows.Fixed Then
                If c.DataMap IsNot Nothing AndAlso c.DataMap.Contains(v) Then Return Convert.ToString(c.DataMap(v))
                If Not String.IsNullOrEmpty(c.Format) AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(c.Format, Nothing)
            End If
            If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
            Return v.ToString()
        End Function

        Public Function GetCellStyle(row As Integer, col As Integer) As CellStyle
            Dim r = Rows(row)
            Dim s As CellStyle = Nothing
            If r.CellStyles IsNot Nothing Then r.CellStyles.TryGetValue(Cols(col), s)
            Return s
        End Function

        Public Sub SetCellStyle(row As Integer, col As Integer, style As CellStyle)
            Dim r = Rows(row)
            If r.CellStyles Is Nothing Then r.CellStyles = New Dictionary(Of Column, CellStyle)
            If style Is Nothing Then r.CellStyles.Remove(Cols(col)) Else r.CellStyles(Cols(col)) = style
            Invalidate()
        End Sub

        Public Sub SetCellImage(row As Integer, col As Integer, image As Image)
            Dim r = Rows(row)
            If r.Images Is Nothing Then r.Images = New Dictionary(Of Column, Image)
            If image Is Nothing Then r.Images.Remove(Cols(col)) Else r.Images(Cols(col)) = image
            Invalidate()
        End Sub

        Private Function GetCellImage(row As Integer, col As Integer) As Image
            Dim r = Rows(row)
            Dim img As Image = Nothing
            If r.Images IsNot Nothing Then r.Images.TryGetValue(Cols(col), img)
            Return img
        End Function

        ''' <summary>The style a cell (or with col -1 a row, with row -1 a column) is painted with.</summary>
        Friend Function GetDisplayStyle(row As Integer, col As Integer) As CellStyle
            Dim fixedCell = (row >= 0 AndAlso row < Rows.Fixed) OrElse (col >= 0 AndAlso col < Cols.Fixed)
            Dim base = If(fixedCell, Styles.Fixed, Styles.Normal)
            Dim cellStyle As CellStyle = Nothing, rowStyle As CellStyle = Nothing, colStyle As CellStyle = Nothing
            If row >= 0 Then rowStyle = Rows(row).StyleOrNothing
            If col >= 0 AndAlso Not fixedCell Then colStyle = Cols(col).StyleOrNothing
            If row >= 0 AndAlso col >= 0 Then cellStyle = GetCellStyle(row, col)
            Dim s = CellStyle.Compose(base, cellStyle, rowStyle, colStyle)
            If col >= 0 AndAlso row >= 0 AndAlso cellStyle Is Nothing AndAlso rowStyle Is Nothing AndAlso (colStyle Is Nothing OrElse Not colStyle.TextAlignIsSet) Then
                s.TextAlign = If(fixedCell AndAlso row < Rows.Fixed, Cols(col).TextAlignFixed, Cols(col).TextAlign)
            End If
            Return s
        End Function

        Public Sub Clear()
            For Each r As Row In Rows
                r.Values.Clear()
                r.CellStyles = Nothing
                r.Images = Nothing
            Next
            Invalidate()
        End Sub
#End Region

#Region "Data binding"
        ''' <summary>A DataTable, DataView, DataSet (with DataMember) or BindingSource that the grid shows and writes to.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                SetDataBinding(value, DataMember)
            End Set
        End Property

        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            If _editor IsNot Nothing Then CancelEditing()
            If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf ViewListChanged
            _dataSource = dataSource
            Me.DataMember = dataMember
            _view = ResolveView(dataSource, dataMember)
            _sortCol = -1
            If _view Is Nothing Then
                For Each c As Column In Cols
                    c.Field = Nothing
                Next
                Rows.Count = Rows.Fixed
            Else
                Cols.Count = Cols.Fixed
                For Each dc As DataColumn In _view.Table.Columns
                    Dim c = Cols.Add()
                    c.Name = dc.ColumnName
                    c.Field = dc.ColumnName
                    c.DataType = dc.DataType
                    c.Caption = dc.Caption
                    c.TextAlign = If(IsNumeric(dc.DataType), TextAlignEnum.RightCenter, TextAlignEnum.LeftCenter)
                Next
                LoadRows()
                AddHandler _view.ListChanged, AddressOf ViewListChanged
                If AutoResize Then AutoSizeCols()
            End If
            _row = If(Rows.Count > Rows.Fixed, Rows.Fixed, -1)
            _col = If(Cols.Count > Cols.Fixed, Cols.Fixed, -1)
            _rowSel = _row : _colSel = _col
            _vBar.Value = 0
            RaiseEvent DataBindingComplete(Me, EventArgs.Empty)
            Invalidate()
        End Sub

        Private Shared Function IsNumeric(t As Type) As Boolean
            Return t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single)
        End Function

        Private Shared Function ResolveView(source As Object, member As String) As DataView
            If TypeOf source Is BindingSource Then
                Dim bs = CType(source, BindingSource)
                Return ResolveView(If(TypeOf bs.List Is DataView, bs.List, bs.DataSource), bs.DataMember)
            End If
            If TypeOf source Is DataView Then Return CType(source, DataView)
            If TypeOf source Is DataTable Then Return CType(source, DataTable).DefaultView
            If TypeOf source Is DataSet Then
                Dim ds = CType(source, DataSet)
                If Not String.IsNullOrEmpty(member) AndAlso ds.Tables.Contains(member) Then Return ds.Tables(member).DefaultView
                If ds.Tables.Count > 0 Then Return ds.Tables(0).DefaultView
            End If
            Return Nothing
        End Function

        Private Sub LoadRows()
            Rows.List.RemoveRange(Rows.Fixed, Rows.List.Count - Rows.Fixed)
            For i = 0 To _view.Count - 1
                Rows.List.Add(New Row(Me) With {.Bound = _view(i)})
            Next
            RowsChanged()
            If HasActiveFilter() Then ApplyFilters()
        End Sub

        Private Sub ViewListChanged(sender As Object, e As ListChangedEventArgs)
            Select Case e.ListChangedType
                Case ListChangedType.ItemChanged
                    Invalidate()
                Case ListChangedType.ItemAdded
                    If e.NewIndex >= 0 AndAlso e.NewIndex < _view.Count AndAlso Rows.Count - Rows.Fixed = _view.Count - 1 Then
                        Rows.List.Insert(Rows.Fixed + e.NewIndex, New Row(Me) With {.Bound = _view(e.NewIndex)})
                        RowsChanged()
                    Else
                        LoadRows()
                    End If
                Case ListChangedType.ItemDeleted
                    If e.NewIndex >= 0 AndAlso Rows.Count - Rows.Fixed = _view.Count + 1 Then
                        Rows.List.RemoveAt(Rows.Fixed + e.NewIndex)
                        RowsChanged()
                    Else
                        LoadRows()
                    End If
                Case ListChangedType.PropertyDescriptorAdded, ListChangedType.PropertyDescriptorDeleted, ListChangedType.PropertyDescriptorChanged
                    SetDataBinding(_dataSource, DataMember)
                Case Else
                    LoadRows()
            End Select
        End Sub
#End Region

#Region "Sorting and filtering"
        ''' <summary>Sorts the scrollable rows by a column (a bound grid sorts its data view).</summary>
        Public Overloads Sub Sort(order As SortFlags, col As Integer)
            If _editor IsNot Nothing Then FinishEditing()
            Dim e As New SortColEventArgs
            Dim descending = (order And SortFlags.Descending) <> 0
            Dim c = Cols(col)
            If _view IsNot Nothing AndAlso c.Field IsNot Nothing Then
                _view.Sort = If(order = SortFlags.None, "", "[" & c.Field & "]" & If(descending, " DESC", ""))
            ElseIf order <> SortFlags.None Then
                Dim body = Rows.List.GetRange(Rows.Fixed, Rows.Count - Rows.Fixed)
                Dim keyed = body.Select(Function(r, i) New With {.Row = r, .Pos = i}).ToList()
                keyed.Sort(Function(a, b)
                               Dim k = CompareValues(GetData(a.Row.Index, col), GetData(b.Row.Index, col))
                               If descending Then k = -k
                               Return If(k <> 0, k, a.Pos.CompareTo(b.Pos))
                           End Function)
                Rows.List.RemoveRange(Rows.Fixed, body.Count)
                Rows.List.AddRange(keyed.Select(Function(k) k.Row))
                RowsChanged()
            End If
            _sortCol = col : _sortOrder = order
            Invalidate()
            RaiseEvent AfterSort(Me, e)
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim aNull = a Is Nothing OrElse IsDBNull(a), bNull = b Is Nothing OrElse IsDBNull(b)
            If aNull OrElse bNull Then Return If(aNull, 0, 1) - If(bNull, 0, 1)
            If TypeOf a Is IComparable AndAlso a.GetType() Is b.GetType() Then Return CType(a, IComparable).CompareTo(b)
            Dim da, db As Double
            If Double.TryParse(a.ToString(), da) AndAlso Double.TryParse(b.ToString(), db) Then Return da.CompareTo(db)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        Private Function HasActiveFilter() As Boolean
            For Each c As Column In Cols
                If c.FilterOrNothing IsNot Nothing AndAlso c.FilterOrNothing.IsActive Then Return True
            Next
            Return False
        End Function

        ''' <summary>Shows the scrollable rows that every active column filter accepts and hides the rest.</summary>
        Public Sub ApplyFilters()
            Dim e As New CancelEventArgs
            RaiseEvent BeforeFilter(Me, e)
            If e.Cancel Then Return
            Dim active = Cols.List.Where(Function(c) c.FilterOrNothing IsNot Nothing AndAlso c.FilterOrNothing.IsActive).ToList()
            For i = Rows.Fixed To Rows.Count - 1
                Dim show = True
                For Each c In active
                    If Not c.FilterOrNothing.Apply(GetData(i, c.Index)) Then show = False : Exit For
                Next
                Rows(i).Visible = show
            Next
            LayoutChanged()
            RaiseEvent AfterFilter(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Opens the form that edits a column's filter, below the column's header.</summary>
        Private Sub ShowFilterEditor(col As Integer)
            Dim filter = Cols(col).Filter
            If filter Is Nothing Then Return
            Dim editor = filter.GetEditor()
            If editor Is Nothing Then Return
            Dim form As New FilterEditorForm(Me, col, filter, editor)
            Dim r = CellBounds(0, col)
            form.Location = PointToScreen(New Point(r.Left, r.Bottom))
            form.Show(FindForm())
        End Sub
#End Region

#Region "Editing"
        ''' <summary>Opens the TextBox editor on a cell (whatever AllowEditing says), raising StartEdit and SetupEditor.</summary>
        Public Function StartEditing(row As Integer, col As Integer) As Boolean
            ' An Enter handler that starts editing runs again while the editor takes the focus
            ' (Mono enters the grid anew): that call keeps the editor being opened.
            If _focusingEditor Then Return _editor IsNot Nothing
            If row < Rows.Fixed OrElse col < Cols.Fixed OrElse row >= Rows.Count OrElse col >= Cols.Count Then Return False
            If _editor IsNot Nothing AndAlso Not FinishEditing() Then Return False
            If row <> _row OrElse col <> _col Then GoToCell(row, col)
            Dim e As New RowColEventArgs(row, col)
            RaiseEvent StartEdit(Me, e)
            If e.Cancel Then Return False
            Dim style = CellStyle.Compose(GetDisplayStyle(row, col), Styles.Editor)
            _editor = New TextBox With {.BorderStyle = System.Windows.Forms.BorderStyle.None, .Font = style.Font,
                .BackColor = style.BackColor, .ForeColor = style.ForeColor, .Text = GetDataDisplay(row, col)}
            _editRow = row : _editCol = col
            AddHandler _editor.KeyDown, AddressOf EditorKeyDown
            AddHandler _editor.KeyUp, Sub(s, k) RaiseEvent KeyUpEdit(Me, New KeyEditEventArgs(k.KeyData))
            AddHandler _editor.Leave, Sub() If _editor IsNot Nothing Then FinishEditing()
            ShowCell(row, col)
            _editor.Bounds = Rectangle.Inflate(CellBounds(row, col), -1, -1)
            RaiseEvent SetupEditor(Me, e)
            If _editor Is Nothing Then Return False
            _focusingEditor = True
            Try
                Controls.Add(_editor)
                _editor.Focus()
            Finally
                _focusingEditor = False
            End Try
            _editor.SelectAll()
            Return True
        End Function

        Private _focusingEditor As Boolean

        Public Function StartEditing() As Boolean
            Return StartEditing(_row, _col)
        End Function

        ''' <summary>Closes the editor: ValidateEdit may refuse the text, else the cell takes it and AfterEdit follows.</summary>
        Public Function FinishEditing() As Boolean
            If _editor Is Nothing Then Return True
            Dim v As New ValidateEditEventArgs(_editRow, _editCol)
            RaiseEvent ValidateEdit(Me, v)
            If v.Cancel OrElse _editor Is Nothing Then Return False
            Dim ed = _editor, r = _editRow, c = _editCol
            _editor = Nothing
            Dim value As Object = ed.Text
            Dim map = Cols(c).DataMap
            If map IsNot Nothing Then
                For Each k In map.Keys
                    If Convert.ToString(map(k)) = ed.Text Then value = k : Exit For
                Next
            End If
            Try
                SetData(r, c, value)
            Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
                _editor = ed
                Return False
            End Try
            CloseEditor(ed)
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
            Return True
        End Function

        Private Sub CancelEditing()
            Dim ed = _editor
            _editor = Nothing
            If ed IsNot Nothing Then CloseEditor(ed)
        End Sub

        Private Sub CloseEditor(ed As TextBox)
            ' The grid takes the focus back before the editor goes: focus that moves from the removed
            ' editor to the grid would enter the grid anew under Mono, raising its Enter (where a
            ' handler that starts editing would recurse).
            Dim host = TryCast(GetContainerControl(), ContainerControl)
            If ed.Focused OrElse (host IsNot Nothing AndAlso host.ActiveControl Is ed) Then [Select]()
            Controls.Remove(ed)
            ed.Dispose()
            Invalidate()
        End Sub

        Private Sub EditorKeyDown(sender As Object, k As KeyEventArgs)
            Dim e As New KeyEditEventArgs(k.KeyData)
            RaiseEvent KeyDownEdit(Me, e)
            If e.Handled Then k.Handled = True : Return
            Select Case k.KeyCode
                Case Keys.Enter
                    k.Handled = True : k.SuppressKeyPress = True
                    If FinishEditing() Then MoveAfterKey(KeyActionEnter)
                Case Keys.Escape
                    k.Handled = True : k.SuppressKeyPress = True
                    CancelEditing()
                Case Keys.Tab
                    k.Handled = True : k.SuppressKeyPress = True
                    If FinishEditing() Then MoveAfterKey(If(KeyActionTab = KeyActionEnum.None, KeyActionEnum.MoveAcross, KeyActionTab))
                Case Keys.Up, Keys.Down
                    k.Handled = True
                    If FinishEditing() Then MoveBy(If(k.KeyCode = Keys.Up, -1, 1), 0)
                Case Keys.Left, Keys.Right
                    If (EditOptions And EditFlags.ExitOnLeftRightKeys) <> 0 Then
                        Dim ed = CType(sender, TextBox)
                        Dim atEdge = If(k.KeyCode = Keys.Left, ed.SelectionStart = 0, ed.SelectionStart >= ed.TextLength)
                        If atEdge AndAlso ed.SelectionLength = 0 Then
                            k.Handled = True
                            If FinishEditing() Then MoveBy(0, If(k.KeyCode = Keys.Left, -1, 1))
                        End If
                    End If
            End Select
        End Sub
#End Region

#Region "Keyboard and mouse"
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Enter
                    Return True
                Case Keys.Tab
                    Return KeyActionTab <> KeyActionEnum.None
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim page = Math.Max(1, BottomRow - TopRow)
            Select Case e.KeyCode
                Case Keys.Up : MoveBy(-1, 0)
                Case Keys.Down : MoveBy(1, 0)
                Case Keys.Left : MoveBy(0, -1)
                Case Keys.Right : MoveBy(0, 1)
                Case Keys.PageUp : MoveBy(-page, 0)
                Case Keys.PageDown : MoveBy(page, 0)
                Case Keys.Home : If e.Control Then MoveTo(Rows.Fixed, _col) Else MoveTo(_row, Cols.Fixed)
                Case Keys.End : If e.Control Then MoveTo(Rows.Count - 1, _col) Else MoveTo(_row, Cols.Count - 1)
                Case Keys.Enter : MoveAfterKey(KeyActionEnter)
                Case Keys.Tab : MoveAfterKey(KeyActionTab)
                Case Keys.F2 : If CanEdit(_row, _col) Then StartEditing(_row, _col)
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse Not CanEdit(_row, _col) Then Return
            If StartEditing(_row, _col) Then
                _editor.Text = e.KeyChar
                _editor.SelectionStart = 1
                e.Handled = True
            End If
        End Sub

        Private Function CanEdit(row As Integer, col As Integer) As Boolean
            Return AllowEditing AndAlso row >= Rows.Fixed AndAlso col >= Cols.Fixed AndAlso row < Rows.Count AndAlso col < Cols.Count AndAlso Cols(col).AllowEditing
        End Function

        Private Sub MoveAfterKey(action As KeyActionEnum)
            Select Case action
                Case KeyActionEnum.MoveDown : MoveBy(1, 0)
                Case KeyActionEnum.MoveAcross, KeyActionEnum.MoveAcrossOut
                    Dim c = NextVisibleCol(_col, 1)
                    If c > _col Then
                        MoveTo(_row, c)
                    ElseIf NextVisibleRow(_row, 1) > _row Then
                        MoveTo(NextVisibleRow(_row, 1), NextVisibleCol(Cols.Fixed - 1, 1))
                    ElseIf action = KeyActionEnum.MoveAcrossOut Then
                        FindForm()?.SelectNextControl(Me, True, True, True, True)
                    End If
            End Select
        End Sub

        Private Function NextVisibleRow(from As Integer, dir As Integer) As Integer
            Dim r = from + dir
            Do While r >= Rows.Fixed AndAlso r < Rows.Count
                If Rows(r).IsVisible Then Return r
                r += dir
            Loop
            Return from
        End Function

        Private Function NextVisibleCol(from As Integer, dir As Integer) As Integer
            Dim c = from + dir
            Do While c >= Cols.Fixed AndAlso c < Cols.Count
                If Cols(c).Visible Then Return c
                c += dir
            Loop
            Return from
        End Function

        Private Sub MoveBy(dRows As Integer, dCols As Integer)
            Dim r = _row, c = _col
            For i = 1 To Math.Abs(dRows)
                r = NextVisibleRow(r, Math.Sign(dRows))
            Next
            For i = 1 To Math.Abs(dCols)
                c = NextVisibleCol(c, Math.Sign(dCols))
            Next
            MoveTo(r, c)
        End Sub

        Private Sub MoveTo(r As Integer, c As Integer)
            If r < Rows.Fixed OrElse c < Cols.Fixed Then Return
            If SelectionMode = SelectionModeEnum.ListBox Then
                For Each x As Row In Rows
                    x.Selected = False
                Next
                Rows(r).Selected = True
            End If
            GoToCell(r, c)
        End Sub

        ''' <summary>The cell under a point of the control, or -1 row/column where there is none.</summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestInfo
            Dim row = -1, col = -1
            Dim tops = RowTops()
            For r = 0 To Rows.Count - 1
                Dim h = Rows(r).HeightDisplay
                If h > 0 AndAlso y >= tops(r) AndAlso y < tops(r) + h AndAlso (r < Rows.Fixed OrElse y >= FixedHeight()) Then row = r : Exit For
            Next
            For c = 0 To Cols.Count - 1
                Dim b = ColBounds(c)
                If b.Width > 0 AndAlso x >= b.Left AndAlso x < b.Right Then col = c : Exit For
            Next
            Return New HitTestInfo(row, col)
        End Function

        Public Function HitTest() As HitTestInfo
            Dim p = PointToClient(MousePosition)
            Return HitTest(p.X, p.Y)
        End Function

        Private Function ResizeEdge(x As Integer, y As Integer) As Integer
            If (AllowResizing And AllowResizingEnum.Columns) = 0 OrElse y >= FixedHeight() Then Return -1
            For c = 0 To Cols.Count - 1
                Dim b = ColBounds(c)
                If b.Width > 0 AndAlso Math.Abs(x - b.Right) <= 2 AndAlso Cols(c).AllowResizing Then Return c
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _resizeCol >= 0 Then
                Cols(_resizeCol).Width = Math.Max(4, Cols(_resizeCol).WidthDisplay + e.X - _resizeStart)
                _resizeStart = e.X
            Else
                Cursor = If(ResizeEdge(e.X, e.Y) >= 0, Cursors.VSplit, Cursors.Default)
            End If
            Dim h = HitTest(e.X, e.Y)
            If h.Row <> _mouseRow OrElse h.Column <> _mouseCol Then
                If _mouseRow >= 0 AndAlso _mouseCol >= 0 Then RaiseEvent MouseLeaveCell(Me, New RowColEventArgs(_mouseRow, _mouseCol))
                _mouseRow = h.Row : _mouseCol = h.Column
                If _mouseRow >= 0 AndAlso _mouseCol >= 0 Then RaiseEvent MouseEnterCell(Me, New RowColEventArgs(_mouseRow, _mouseCol))
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            If _mouseRow >= 0 AndAlso _mouseCol >= 0 Then RaiseEvent MouseLeaveCell(Me, New RowColEventArgs(_mouseRow, _mouseCol))
            _mouseRow = -1 : _mouseCol = -1
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If CanFocus Then Focus()
            Dim h = HitTest(e.X, e.Y)
            _mouseRow = h.Row : _mouseCol = h.Column
            If e.Button = MouseButtons.Left Then
                Dim edge = ResizeEdge(e.X, e.Y)
                If edge >= 0 Then
                    Dim re As New RowColEventArgs(-1, edge)
                    RaiseEvent BeforeResizeColumn(Me, re)
                    If Not re.Cancel Then _resizeCol = edge : _resizeStart = e.X
                ElseIf h.Row >= 0 AndAlso h.Row < Rows.Fixed AndAlso h.Column >= Cols.Fixed Then
                    Dim b = CellBounds(h.Row, h.Column)
                    If AllowFiltering AndAlso e.X >= b.Right - 16 Then
                        ShowFilterEditor(h.Column)
                    ElseIf AllowSorting <> AllowSortingEnum.None AndAlso Cols(h.Column).AllowSorting Then
                        Sort(If(_sortCol = h.Column AndAlso _sortOrder = SortFlags.Ascending, SortFlags.Descending, SortFlags.Ascending), h.Column)
                    End If
                ElseIf h.Row >= Rows.Fixed AndAlso h.Column >= 0 Then
                    Dim c = Math.Max(h.Column, Cols.Fixed)
                    If SelectionMode = SelectionModeEnum.ListBox Then
                        If (ModifierKeys And Keys.Control) = 0 Then
                            For Each x As Row In Rows
                                x.Selected = False
                            Next
                            Rows(h.Row).Selected = True
                        Else
                            Rows(h.Row).Selected = Not Rows(h.Row).Selected
                        End If
                    End If
                    If (ModifierKeys And Keys.Shift) <> 0 AndAlso _row >= 0 Then
                        _rowSel = h.Row : _colSel = c
                        Invalidate()
                    Else
                        GoToCell(h.Row, c)
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If _resizeCol >= 0 Then
                Dim c = _resizeCol
                _resizeCol = -1
                RaiseEvent AfterResizeColumn(Me, New RowColEventArgs(-1, c))
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim h = HitTest()
            If h.Row = _row AndAlso h.Column = _col AndAlso CanEdit(_row, _col) Then StartEditing(_row, _col)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If _vBar.Visible Then _vBar.Value = Math.Max(0, Math.Min(ScrollMax(_vBar), _vBar.Value - Math.Sign(e.Delta) * 3 * Rows.DefaultSize))
        End Sub
#End Region

#Region "Layout and painting"
        ' The cursor stays on a data cell: the first one when there was none, -1 when there are no data rows.
        Friend Sub RowsChanged()
            Rows.Renumber()
            If Rows.Count <= Rows.Fixed Then
                _row = -1
            ElseIf _row < 0 OrElse _row >= Rows.Count Then
                _row = If(_row < 0, Rows.Fixed, Rows.Count - 1)
            End If
            _rowSel = _row
            LayoutChanged()
        End Sub

        Friend Sub ColsChanged()
            Cols.Renumber()
            If Cols.Count <= Cols.Fixed Then
                _col = -1
            ElseIf _col < 0 OrElse _col >= Cols.Count Then
                _col = If(_col < 0, Cols.Fixed, Cols.Count - 1)
            End If
            _colSel = _col
            LayoutChanged()
        End Sub

        Friend Sub LayoutChanged()
            If _updating = 0 Then UpdateScrollBars()
            Invalidate()
        End Sub

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            _updating = Math.Max(0, _updating - 1)
            If _updating = 0 Then LayoutChanged()
        End Sub

        Private Function FixedHeight() As Integer
            Dim h = 0
            For r = 0 To Math.Min(Rows.Fixed, Rows.Count) - 1
                h += Rows(r).HeightDisplay
            Next
            Return h
        End Function

        Private Function FixedWidth() As Integer
            Dim w = 0
            For c = 0 To Math.Min(Cols.Fixed, Cols.Count) - 1
                w += Cols(c).WidthDisplay
            Next
            Return w
        End Function

        ' The top of a row within the fixed or the scrollable part, unscrolled.
        Private Function RowTop(row As Integer) As Integer
            Dim y = 0
            For r = If(row < Rows.Fixed, 0, Rows.Fixed) To row - 1
                y += Rows(r).HeightDisplay
            Next
            Return y
        End Function

        ' The top of every row on screen, in one pass.
        Private Function RowTops() As Integer()
            Dim tops(Rows.Count - 1) As Integer
            Dim y = 0
            For r = 0 To Rows.Count - 1
                If r = Rows.Fixed Then y -= _vBar.Value
                tops(r) = y
                y += Rows(r).HeightDisplay
            Next
            Return tops
        End Function

        Private Function RowBounds(row As Integer) As Rectangle
            Dim y = RowTop(row)
            If row >= Rows.Fixed Then y += FixedHeight() - _vBar.Value
            Return New Rectangle(0, y, ClientSize.Width, Rows(row).HeightDisplay)
        End Function

        Private Function ColBounds(col As Integer) As Rectangle
            Dim x = 0
            For c = If(col < Cols.Fixed, 0, Cols.Fixed) To col - 1
                x += Cols(c).WidthDisplay
            Next
            If col >= Cols.Fixed Then x += FixedWidth() - _hBar.Value
            Dim w = Cols(col).WidthDisplay
            If ExtendLastCol AndAlso w > 0 AndAlso NextVisibleCol(col, 1) = col AndAlso col >= Cols.Fixed Then
                w = Math.Max(w, ViewWidth() - x)
            End If
            Return New Rectangle(x, 0, w, ClientSize.Height)
        End Function

        Private Function CellBounds(row As Integer, col As Integer) As Rectangle
            Dim rb = RowBounds(row), cb = ColBounds(col)
            Return New Rectangle(cb.X, rb.Y, cb.Width, rb.Height)
        End Function

        ''' <summary>A cell's rectangle in client coordinates, after scrolling; show scrolls it into view first.</summary>
        Public Function GetCellRect(row As Integer, col As Integer, show As Boolean) As Rectangle
            If show Then ShowCell(row, col)
            Return CellBounds(row, col)
        End Function

        Private Function ViewWidth() As Integer
            Return ClientSize.Width - If(_vBar.Visible, _vBar.Width, 0)
        End Function

        Private Function ViewHeight() As Integer
            Return ClientSize.Height - If(_hBar.Visible, _hBar.Height, 0)
        End Function

        Private Shared Function ScrollMax(bar As ScrollBar) As Integer
            Return Math.Max(0, bar.Maximum - bar.LargeChange + 1)
        End Function

        Private Sub UpdateScrollBars()
            If _vBar Is Nothing OrElse _hBar Is Nothing Then Return
            Dim totalH = 0, totalW = 0
            For r = Rows.Fixed To Rows.Count - 1
                totalH += Rows(r).HeightDisplay
            Next
            For c = Cols.Fixed To Cols.Count - 1
                totalW += Cols(c).WidthDisplay
            Next
            Dim always = (ScrollOptions And ScrollFlags.AlwaysVisible) <> 0
            Dim needV = (ScrollBars And ScrollBars.Vertical) <> 0 AndAlso (always OrElse totalH > ClientSize.Height - FixedHeight())
            Dim needH = (ScrollBars And ScrollBars.Horizontal) <> 0 AndAlso (always OrElse totalW > ClientSize.Width - FixedWidth() - If(needV, _vBar.Width, 0))
            If needH AndAlso Not needV Then needV = (ScrollBars And ScrollBars.Vertical) <> 0 AndAlso totalH > ClientSize.Height - FixedHeight() - _hBar.Height
            SetBar(_vBar, needV, totalH, ClientSize.Height - FixedHeight() - If(needH, _hBar.Height, 0), Rows.DefaultSize)
            SetBar(_hBar, needH, totalW, ClientSize.Width - FixedWidth() - If(needV, _vBar.Width, 0), 20)
            _vBar.SetBounds(ClientSize.Width - _vBar.Width, 0, _vBar.Width, ClientSize.Height - If(needH, _hBar.Height, 0))
            _hBar.SetBounds(0, ClientSize.Height - _hBar.Height, ClientSize.Width - If(needV, _vBar.Width, 0), _hBar.Height)
        End Sub

        Private Shared Sub SetBar(bar As ScrollBar, show As Boolean, total As Integer, view As Integer, small As Integer)
            view = Math.Max(1, view)
            bar.Visible = show
            bar.Minimum = 0
            bar.SmallChange = Math.Max(1, small)
            bar.LargeChange = view
            bar.Maximum = Math.Max(0, total - 1)
            If Not show Then bar.Value = 0 Else bar.Value = Math.Min(bar.Value, ScrollMax(bar))
        End Sub

        ''' <summary>Scrolls so that a cell is in view.</summary>
        Private Sub ShowCell(row As Integer, col As Integer)
            UpdateScrollBars()
            If row >= Rows.Fixed AndAlso row < Rows.Count AndAlso _vBar.Visible Then
                Dim top = RowTop(row), h = Rows(row).HeightDisplay, view = ViewHeight() - FixedHeight()
                If top < _vBar.Value Then
                    _vBar.Value = Math.Min(top, ScrollMax(_vBar))
                ElseIf top + h > _vBar.Value + view Then
                    _vBar.Value = Math.Max(0, Math.Min(top + h - view, ScrollMax(_vBar)))
                End If
            End If
            If col >= Cols.Fixed AndAlso col < Cols.Count AndAlso _hBar.Visible Then
                Dim left = Cols(col).Left - FixedWidth(), w = Cols(col).WidthDisplay, view = ViewWidth() - FixedWidth()
                If left < _hBar.Value Then
                    _hBar.Value = Math.Min(left, ScrollMax(_hBar))
                ElseIf left + w > _hBar.Value + view Then
                    _hBar.Value = Math.Max(0, Math.Min(left + w - view, ScrollMax(_hBar)))
                End If
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBars()
        End Sub

        Public Sub AutoSizeCols()
            Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                For c = 0 To Cols.Count - 1
                    Dim w = 0
                    For r = 0 To Rows.Count - 1
                        w = Math.Max(w, TextRenderer.MeasureText(g, GetDataDisplay(r, c), GetDisplayStyle(r, c).Font).Width + 6)
                    Next
                    Cols(c).Width = w
                Next
            End Using
        End Sub

        Public Sub AutoSizeRows()
            Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                For r = 0 To Rows.Count - 1
                    Dim h = Rows.DefaultSize
                    For c = 0 To Cols.Count - 1
                        If Cols(c).WidthDisplay = 0 Then Continue For
                        Dim s = GetDisplayStyle(r, c)
                        Dim flags = TextFormatFlags.NoPrefix Or If(s.WordWrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
                        h = Math.Max(h, TextRenderer.MeasureText(g, GetDataDisplay(r, c), s.Font, New Size(Cols(c).WidthDisplay - 4, 0), flags).Height + 4)
                    Next
                    Rows(r).Height = h
                Next
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Using b As New SolidBrush(Styles.EmptyArea.BackColor)
                g.FillRectangle(b, ClientRectangle)
            End Using
            Dim fh = FixedHeight(), fw = FixedWidth(), vw = ViewWidth(), vh = ViewHeight()
            Dim tops = RowTops()
            ' Scrollable cells first, then the fixed rows and columns over them.
            For pass = 0 To 3
                Dim fixedRows = (pass And 1) = 1, fixedCols = (pass And 2) = 2
                Dim clip As New Rectangle(If(fixedCols, 0, fw), If(fixedRows, 0, fh), If(fixedCols, fw, vw - fw), If(fixedRows, fh, vh - fh))
                If clip.Width <= 0 OrElse clip.Height <= 0 Then Continue For
                g.SetClip(clip)
                For r = If(fixedRows, 0, Rows.Fixed) To If(fixedRows, Math.Min(Rows.Fixed, Rows.Count), Rows.Count) - 1
                    Dim rb As New Rectangle(0, tops(r), 0, Rows(r).HeightDisplay)
                    If rb.Height = 0 OrElse rb.Bottom <= clip.Top Then Continue For
                    If rb.Top >= clip.Bottom Then Exit For
                    For c = If(fixedCols, 0, Cols.Fixed) To If(fixedCols, Math.Min(Cols.Fixed, Cols.Count), Cols.Count) - 1
                        Dim cb = ColBounds(c)
                        If cb.Width = 0 OrElse cb.Right <= clip.Left Then Continue For
                        If cb.Left >= clip.Right Then Exit For
                        DrawCell(g, r, c, New Rectangle(cb.X, rb.Y, cb.Width, rb.Height))
                    Next
                Next
            Next
            g.ResetClip()
            If BorderStyle <> Util.BaseControls.BorderStyleEnum.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub

        Private Function IsSelected(r As Integer, c As Integer) As Boolean
            If r < Rows.Fixed OrElse c < Cols.Fixed Then Return False
            If SelectionMode = SelectionModeEnum.ListBox Then Return Rows(r).Selected
            If _row < 0 Then Return False
            Dim inRows = r >= Math.Min(_row, _rowSel) AndAlso r <= Math.Max(_row, _rowSel)
            Select Case SelectionMode
                Case SelectionModeEnum.Row, SelectionModeEnum.RowRange : Return inRows
                Case SelectionModeEnum.Column, SelectionModeEnum.ColumnRange : Return c >= Math.Min(_col, _colSel) AndAlso c <= Math.Max(_col, _colSel)
                Case SelectionModeEnum.Cell : Return r = _row AndAlso c = _col
                Case Else : Return inRows AndAlso c >= Math.Min(_col, _colSel) AndAlso c <= Math.Max(_col, _colSel)
            End Select
        End Function

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, bounds As Rectangle)
            Dim style = GetDisplayStyle(r, c)
            Dim focused = r = _row AndAlso c = _col
            If HighLight = HighLightEnum.Always OrElse (HighLight = HighLightEnum.WithFocus AndAlso ContainsFocus) Then
                If IsSelected(r, c) AndAlso Not (focused AndAlso SelectionMode = SelectionModeEnum.Default) Then style = CellStyle.Compose(style, Styles.Highlight)
            End If
            Dim text = GetDataDisplay(r, c)
            Dim image = GetCellImage(r, c)
            If DrawMode = DrawModeEnum.OwnerDraw Then
                Dim e As New OwnerDrawCellEventArgs(r, c, style, text, image)
                RaiseEvent OwnerDrawCell(Me, e)
                style = If(e.Style, style) : text = e.Text : image = e.Image
            End If
            Using b As New SolidBrush(style.BackColor)
                g.FillRectangle(b, bounds)
            End Using
            Dim inner = Rectangle.Inflate(bounds, -2, 0)
            If style.BackgroundImage IsNot Nothing Then DrawImage(g, style.BackgroundImage, inner, style.BackgroundImageLayout)
            If image IsNot Nothing Then
                DrawImage(g, image, inner, If(String.IsNullOrEmpty(text), ImageAlignEnum.CenterCenter, ImageAlignEnum.LeftCenter))
                If Not String.IsNullOrEmpty(text) Then inner = New Rectangle(inner.X + image.Width + 2, inner.Y, Math.Max(0, inner.Width - image.Width - 2), inner.Height)
            End If
            If Not String.IsNullOrEmpty(text) Then TextRenderer.DrawText(g, text, style.Font, inner, style.ForeColor, TextFlags(style))
            If r < Rows.Fixed AndAlso c = _sortCol AndAlso _sortOrder <> SortFlags.None Then DrawGlyph(g, bounds, (_sortOrder And SortFlags.Descending) <> 0, If(AllowFiltering, 18, 4))
            If r = 0 AndAlso Rows.Fixed > 0 AndAlso AllowFiltering AndAlso c >= Cols.Fixed Then DrawGlyph(g, bounds, True, 4, Cols(c).FilterOrNothing IsNot Nothing AndAlso Cols(c).FilterOrNothing.IsActive)
            Dim border = style.Border
            If border.Style <> BorderStyleEnum.None AndAlso border.Width > 0 Then
                Using p As New Pen(border.Color, border.Width)
                    If border.Direction <> BorderDirEnum.Vertical Then g.DrawLine(p, bounds.Left, bounds.Bottom - 1, bounds.Right - 1, bounds.Bottom - 1)
                    If border.Direction <> BorderDirEnum.Horizontal Then g.DrawLine(p, bounds.Right - 1, bounds.Top, bounds.Right - 1, bounds.Bottom - 1)
                End Using
            End If
            If focused AndAlso FocusRect <> FocusRectEnum.None AndAlso r >= Rows.Fixed AndAlso Focused Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(bounds, -1, -1))
        End Sub

        Private Shared Sub DrawImage(g As Graphics, img As Image, r As Rectangle, align As ImageAlignEnum)
            Select Case align
                Case ImageAlignEnum.Stretch, ImageAlignEnum.Tile
                    g.DrawImage(img, r)
                Case Else
                    Dim x = If(align = ImageAlignEnum.LeftCenter, r.Left, If(align = ImageAlignEnum.RightCenter, r.Right - img.Width, r.Left + (r.Width - img.Width) \ 2))
                    g.DrawImage(img, x, r.Top + (r.Height - img.Height) \ 2, img.Width, img.Height)
            End Select
        End Sub

        Private Shared Sub DrawGlyph(g As Graphics, bounds As Rectangle, down As Boolean, fromRight As Integer, Optional active As Boolean = False)
            Dim x = bounds.Right - fromRight - 8, y = bounds.Top + bounds.Height \ 2
            Dim pts = If(down, {New Point(x, y - 2), New Point(x + 8, y - 2), New Point(x + 4, y + 2)}, {New Point(x, y + 2), New Point(x + 8, y + 2), New Point(x + 4, y - 2)})
            g.FillPolygon(If(active, Brushes.Blue, Brushes.DimGray), pts)
        End Sub

        Private Shared Function TextFlags(style As CellStyle) As TextFormatFlags
            Dim f = TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
            f = f Or If(style.WordWrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
            Select Case style.TextAlign
                Case TextAlignEnum.CenterTop, TextAlignEnum.CenterCenter, TextAlignEnum.CenterBottom : f = f Or TextFormatFlags.HorizontalCenter
                Case TextAlignEnum.RightTop, TextAlignEnum.RightCenter, TextAlignEnum.RightBottom : f = f Or TextFormatFlags.Right
            End Select
            Select Case style.TextAlign
                Case TextAlignEnum.LeftTop, TextAlignEnum.CenterTop, TextAlignEnum.RightTop, TextAlignEnum.GeneralTop : f = f Or TextFormatFlags.Top
                Case TextAlignEnum.LeftBottom, TextAlignEnum.CenterBottom, TextAlignEnum.RightBottom, TextAlignEnum.GeneralBottom : f = f Or TextFormatFlags.Bottom
                Case Else : f = f Or TextFormatFlags.VerticalCenter
            End Select
            Return f
        End Function
#End Region

        ''' <summary>Writes the cells' display text to a comma- or tab-separated file.</summary>
        Public Sub SaveGrid(fileName As String, format As FileFormatEnum)
            Dim sep = If(format = FileFormatEnum.TextTab, vbTab, ",")
            Using w As New StreamWriter(fileName)
                For r = 0 To Rows.Count - 1
                    Dim cells As New List(Of String)
                    For c = 0 To Cols.Count - 1
                        Dim t = GetDataDisplay(r, c)
                        If format = FileFormatEnum.TextComma AndAlso (t.Contains(",") OrElse t.Contains("""")) Then t = """" & t.Replace("""", """""") & """"
                        cells.Add(t)
                    Next
                    w.WriteLine(String.Join(sep, cells))
                Next
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits C1FlexGridBase
    End Class

    ''' <summary>The form that hosts a column filter's editor; OK applies it to the grid.</summary>
    Friend Class FilterEditorForm
        Inherits Form

        Public Sub New(grid As C1FlexGridBase, col As Integer, filter As IC1ColumnFilter, editor As IC1ColumnFilterEditor)
            Name = "FilterEditorForm"
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
            Text = grid.Cols(col).Caption
            Dim ctl = CType(editor, Control)
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
            Dim cancel As New Button With {.Text = "Cancel"}
            Dim ok As New Button With {.Text = "OK"}
            buttons.Controls.AddRange({cancel, ok})
            ctl.Dock = DockStyle.Fill
            Controls.Add(ctl)
            Controls.Add(buttons)
            ClientSize = New Size(Math.Max(ctl.Width, 200), ctl.Height + 40)
            AcceptButton = ok
            CancelButton = cancel
            editor.Initialize(grid, col, filter)
            AddHandler ok.Click, Sub()
                                     editor.ApplyChanges()
                                     grid.ApplyFilters()
                                     If Not editor.KeepFormOpen Then Close()
                                 End Sub
            AddHandler cancel.Click, Sub() Close()
        End Sub
    End Class

    ''' <summary>The editor of the grid's own value filter: a checked list of the column's distinct values.</summary>
    Friend Class ValueFilterEditor
        Inherits UserControl
        Implements IC1ColumnFilterEditor

        Private ReadOnly _list As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
        Private _filter As ColumnFilter

        Public Sub New()
            Size = New Size(200, 220)
            Controls.Add(_list)
        End Sub

        Public Sub Initialize(grid As C1FlexGridBase, columnIndex As Integer, filter As IC1ColumnFilter) Implements IC1ColumnFilterEditor.Initialize
            _filter = CType(filter, ColumnFilter)
            Dim shown = _filter.ValueFilter.ShowValues
            Dim seen As New HashSet(Of String)
            For r = grid.Rows.Fixed To grid.Rows.Count - 1
                Dim t = grid.GetDataDisplay(r, columnIndex)
                If seen.Add(t) Then _list.Items.Add(t, shown Is Nothing OrElse Array.Exists(shown, Function(v) Convert.ToString(v) = t))
            Next
        End Sub

        Public Sub ApplyChanges() Implements IC1ColumnFilterEditor.ApplyChanges
            If _list.CheckedItems.Count = _list.Items.Count Then
                _filter.Reset()
            Else
                _filter.ValueFilter.ShowValues = _list.CheckedItems.Cast(Of Object)().ToArray()
            End If
        End Sub

        Public ReadOnly Property KeepFormOpen As Boolean Implements IC1ColumnFilterEditor.KeepFormOpen
            Get
                Return False
            End Get
        End Property
    End Class

End Namespace

Namespace C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        None = 0
        FixedSingle = 1
        Fixed3D = 2
    End Enum
End Namespace
