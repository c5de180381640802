' Stand-in for ComponentOne's C1.Win.C1FlexGrid: the enums, event arguments, filter interfaces, cell
' styles, rows, columns and their collections that the grid control (C1FlexGrid.vb) works with.
Imports System.ComponentModel
Imports System.Collections

Namespace C1.Win.C1FlexGrid

    Public Enum AllowDraggingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum AllowResizingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum AllowSortingEnum
        None = 0
        SingleColumn = 1
        MultiColumn = 2
    End Enum

    Public Enum SelectionModeEnum
        [Default] = 0
        Cell = 1
        CellRange = 2
        Row = 3
        RowRange = 4
        Column = 5
        ColumnRange = 6
        ListBox = 7
    End Enum

    Public Enum FocusRectEnum
        None = 0
        Light = 1
        Heavy = 2
        Solid = 3
        Raised = 4
        Inset = 5
    End Enum

    Public Enum TextAlignEnum
        LeftTop = 0
        LeftCenter = 1
        LeftBottom = 2
        CenterTop = 3
        CenterCenter = 4
        CenterBottom = 5
        RightTop = 6
        RightCenter = 7
        RightBottom = 8
        GeneralTop = 9
        GeneralCenter = 10
        GeneralBottom = 11
    End Enum

    Public Enum DrawModeEnum
        Normal = 0
        OwnerDraw = 1
    End Enum

    Public Enum KeyActionEnum
        None = 0
        MoveDown = 1
        MoveAcross = 2
        MoveAcrossOut = 3
    End Enum

    Public Enum HighLightEnum
        Never = 0
        Always = 1
        WithFocus = 2
    End Enum

    <Flags> Public Enum ScrollFlags
        None = 0
        DelayedScroll = 1
        AlwaysVisible = 2
    End Enum

    <Flags> Public Enum EditFlags
        None = 0
        ExitOnLeftRightKeys = 32
        KeypadEditing = 64
    End Enum

    <Flags> Public Enum ClearFlags
        Content = 1
        Style = 2
        All = 3
    End Enum

    <Flags> Public Enum SortFlags
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum CellStyleEnum
        Normal = 0
        Fixed = 1
        Highlight = 2
        Focus = 3
        Editor = 4
        EmptyArea = 5
    End Enum

    Public Enum FileFormatEnum
        TextComma = 0
        TextTab = 1
    End Enum

    Public Enum ImageAlignEnum
        LeftCenter = 0
        CenterCenter = 1
        RightCenter = 2
        Stretch = 3
        Tile = 4
    End Enum

    Public Enum ShowThemedHeadersEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum BorderStyleEnum
        None = 0
        Flat = 1
        [Double] = 2
        Raised = 3
        Inset = 4
    End Enum

    Public Enum BorderDirEnum
        Both = 0
        Horizontal = 1
        Vertical = 2
    End Enum

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
        Office2007Silver = 3
        Office2007Black = 4
        Office2010Blue = 5
        Office2010Silver = 6
        Office2010Black = 7
    End Enum

    ''' <summary>A column filter: decides per cell value whether its row shows.</summary>
    Public Interface IC1ColumnFilter
        Function Apply(value As Object) As Boolean
        Function GetEditor() As IC1ColumnFilterEditor
        ReadOnly Property IsActive As Boolean
        Sub Reset()
    End Interface

    ''' <summary>The control that edits a column filter inside the grid's filter form.</summary>
    Public Interface IC1ColumnFilterEditor
        Sub Initialize(grid As C1FlexGridBase, columnIndex As Integer, filter As IC1ColumnFilter)
        Sub ApplyChanges()
        ReadOnly Property KeepFormOpen As Boolean
    End Interface

    Public Class RowColEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Cancel As Boolean
    End Class

    Public Class ValidateEditEventArgs
        Inherits RowColEventArgs
        Public Sub New(row As Integer, col As Integer)
            MyBase.New(row, col)
        End Sub
    End Class

    Public Class KeyEditEventArgs
        Inherits KeyEventArgs
        Public Sub New(keyData As Keys)
            MyBase.New(keyData)
        End Sub
    End Class

    Public Class RangeEventArgs
        Inherits EventArgs
        Public Sub New(oldRange As CellRange, newRange As CellRange)
            Me.OldRange = oldRange
            Me.NewRange = newRange
        End Sub
        Public ReadOnly Property OldRange As CellRange
        Public ReadOnly Property NewRange As CellRange
        Public Property Cancel As Boolean
    End Class

    Public Class SortColEventArgs
        Inherits EventArgs
    End Class

    Public Class UnboundValueEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, col As Integer, value As Object)
            Me.Row = row
            Me.Col = col
            Me.Value = value
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Value As Object
    End Class

    Public Class OwnerDrawCellEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, col As Integer, style As CellStyle, text As String, image As Image)
            Me.Row = row
            Me.Col = col
            Me.Style = style
            Me.Text = text
            Me.Image = image
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Style As CellStyle
        Public Property Text As String
        Public Property Image As Image
    End Class

    Public Structure CellRange
        Public r1 As Integer
        Public c1 As Integer
        Friend r2 As Integer
        Friend c2 As Integer
        Public ReadOnly Property TopRow As Integer
            Get
                Return Math.Min(r1, r2)
            End Get
        End Property
        Public ReadOnly Property LeftCol As Integer
            Get
                Return Math.Min(c1, c2)
            End Get
        End Property
    End Structure


    ''' <summary>
    ''' A named set of cell formats. A property that is not set here is read from the parent style
    ''' (Normal, whose parent is the grid itself).
    ''' </summary>
    Public Class CellStyle
        Friend Parent As CellStyle
        Friend Grid As C1FlexGridBase
        Private _back As Color?, _fore As Color?, _font As Font, _align As TextAlignEnum?, _wrap As Boolean?
        Private _border As CellBorder

        Friend Sub New(name As String, parent As CellStyle, grid As C1FlexGridBase)
            Me.Name = name
            Me.Parent = parent
            Me.Grid = grid
        End Sub

        Public Property Name As String

        Public Property BackColor As Color
            Get
                If _back.HasValue Then Return _back.Value
                If Parent IsNot Nothing Then Return Parent.BackColor
                Return If(Grid Is Nothing, SystemColors.Window, Grid.BackColor)
            End Get
            Set(value As Color)
                _back = value
                Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                If _fore.HasValue Then Return _fore.Value
                If Parent IsNot Nothing Then Return Parent.ForeColor
                Return If(Grid Is Nothing, SystemColors.WindowText, Grid.ForeColor)
            End Get
            Set(value As Color)
                _fore = value
                Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                If _font IsNot Nothing Then Return _font
                If Parent IsNot Nothing Then Return Parent.Font
                Return If(Grid Is Nothing, Control.DefaultFont, Grid.Font)
            End Get
            Set(value As Font)
                _font = value
                Changed()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                If _align.HasValue Then Return _align.Value
                If Parent IsNot Nothing Then Return Parent.TextAlign
                Return TextAlignEnum.LeftCenter
            End Get
            Set(value As TextAlignEnum)
                _align = value
                Changed()
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                If _wrap.HasValue Then Return _wrap.Value
                If Parent IsNot Nothing Then Return Parent.WordWrap
                Return False
            End Get
            Set(value As Boolean)
                _wrap = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property Border As CellBorder
            Get
                If _border Is Nothing Then
                    _border = New CellBorder
                    If Parent IsNot Nothing Then
                        Dim p = Parent.Border
                        _border.Color = p.Color : _border.Width = p.Width : _border.Style = p.Style : _border.Direction = p.Direction
                    End If
                End If
                Return _border
            End Get
        End Property

        Friend ReadOnly Property TextAlignIsSet As Boolean
            Get
                Return _align.HasValue
            End Get
        End Property

        Public Property BackgroundImage As Image
        Public Property BackgroundImageLayout As ImageAlignEnum = ImageAlignEnum.RightCenter

        ''' <summary>
        ''' What a cell shows: the first of the given styles (cell, row, column) that sets a property,
        ''' itself or through a named parent, wins; the rest comes from the base (Normal or Fixed).
        ''' </summary>
        Friend Shared Function Compose(base As CellStyle, ParamArray styles() As CellStyle) As CellStyle
            Dim s As New CellStyle(base.Name, base, Nothing)
            For Each st In styles
                Dim x = st
                Do While x IsNot Nothing AndAlso x.Parent IsNot Nothing AndAlso x IsNot base
                    If Not s._back.HasValue Then s._back = x._back
                    If Not s._fore.HasValue Then s._fore = x._fore
                    If s._font Is Nothing Then s._font = x._font
                    If Not s._align.HasValue Then s._align = x._align
                    If Not s._wrap.HasValue Then s._wrap = x._wrap
                    If s._border Is Nothing Then s._border = x._border
                    If s.BackgroundImage Is Nothing Then s.BackgroundImage = x.BackgroundImage : s.BackgroundImageLayout = x.BackgroundImageLayout
                    x = x.Parent
                Loop
            Next
            Return s
        End Function

        ''' <summary>Reads "Prop:value;" pairs as the designer's StyleInfo writes them.</summary>
        Friend Sub ParseDefinition(def As String)
            For Each pair In def.Split(";"c)
                Dim k = pair.IndexOf(":"c)
                If k < 0 Then Continue For
                Dim prop = pair.Substring(0, k).Trim(), v = pair.Substring(k + 1).Trim()
                Try
                    Select Case prop.ToLowerInvariant()
                        Case "backcolor" : BackColor = ParseColor(v)
                        Case "forecolor" : ForeColor = ParseColor(v)
                        Case "font" : Font = CType(New FontConverter().ConvertFromInvariantString(v), Font)
                        Case "textalign" : TextAlign = CType([Enum].Parse(GetType(TextAlignEnum), v, True), TextAlignEnum)
                        Case "wordwrap" : WordWrap = Boolean.Parse(v)
                        Case "border"
                            Dim parts = v.Split(","c)
                            Border.Style = CType([Enum].Parse(GetType(BorderStyleEnum), parts(0).Trim(), True), BorderStyleEnum)
                            If parts.Length > 1 Then Border.Width = CInt(parts(1))
                            If parts.Length > 2 Then Border.Color = ParseColor(parts(2).Trim())
                            If parts.Length > 3 Then Border.Direction = CType([Enum].Parse(GetType(BorderDirEnum), parts(3).Trim(), True), BorderDirEnum)
                    End Select
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is NotSupportedException
                End Try
            Next
        End Sub

        Private Shared Function ParseColor(v As String) As Color
            If v.Contains(",") Then
                Dim p = v.Split(","c)
                If p.Length = 3 Then Return Color.FromArgb(CInt(p(0)), CInt(p(1)), CInt(p(2)))
                Return Color.FromArgb(CInt(p(0)), CInt(p(1)), CInt(p(2)), CInt(p(3)))
            End If
            Return Color.FromName(v)
        End Function

        Private Sub Changed()
            If Grid IsNot Nothing Then Grid.Invalidate()
        End Sub

        ''' <summary>A cell border: colour, width, style and the lines it draws.</summary>
        Public Class CellBorder
            Public Property Color As Color = SystemColors.ControlDark
            Public Property Width As Integer = 1
            Public Property Style As BorderStyleEnum = BorderStyleEnum.Flat
            Public Property Direction As BorderDirEnum = BorderDirEnum.Both
        End Class
    End Class

    ''' <summary>The grid's named styles, with the built-in ones as properties.</summary>
    Public Class CellStyleCollection
        Implements IEnumerable
        Private ReadOnly _grid As C1FlexGridBase
        Private ReadOnly _styles As New List(Of CellStyle)

        Friend Sub New(grid As C1FlexGridBase)
            _grid = grid
            Dim normal As New CellStyle("Normal", Nothing, grid)
            _styles.Add(normal)
            For Each n In {"Fixed", "Highlight", "Focus", "Editor", "EmptyArea"}
                _styles.Add(New CellStyle(n, normal, grid))
            Next
            Fixed.BackColor = SystemColors.Control
            Fixed.ForeColor = SystemColors.ControlText
            Highlight.BackColor = SystemColors.Highlight
            Highlight.ForeColor = SystemColors.HighlightText
            EmptyArea.BackColor = SystemColors.AppWorkspace
            Normal.Border.Color = SystemColors.ControlDark
        End Sub

        ''' <summary>A new style based on Normal, or the one of that name if there is one.</summary>
        Public Function Add(name As String) As CellStyle
            If Contains(name) Then Return Item(name)
            Dim s As New CellStyle(name, Normal, _grid)
            _styles.Add(s)
            Return s
        End Function

        Public Function Contains(name As String) As Boolean
            Return _styles.Exists(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Return _styles.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Default Public ReadOnly Property Item(style As CellStyleEnum) As CellStyle
            Get
                Return _styles(CInt(style))
            End Get
        End Property

        Public ReadOnly Property Normal As CellStyle
            Get
                Return _styles(0)
            End Get
        End Property
        Public ReadOnly Property Fixed As CellStyle
            Get
                Return _styles(1)
            End Get
        End Property
        Public ReadOnly Property Highlight As CellStyle
            Get
                Return _styles(2)
            End Get
        End Property
        Public ReadOnly Property Focus As CellStyle
            Get
                Return _styles(3)
            End Get
        End Property
        Public ReadOnly Property Editor As CellStyle
            Get
                Return _styles(4)
            End Get
        End Property
        Public ReadOnly Property EmptyArea As CellStyle
            Get
                Return _styles(5)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _styles.GetEnumerator()
        End Function

        ''' <summary>Reads the designer's StyleInfo: "Name{Prop:value;...}" entries.</summary>
        Friend Sub Parse(info As String)
            If String.IsNullOrEmpty(info) Then Return
            Dim pos = 0
            Do
                Dim open = info.IndexOf("{"c, pos)
                If open < 0 Then Exit Do
                Dim close = info.IndexOf("}"c, open)
                If close < 0 Then Exit Do
                Dim name = info.Substring(pos, open - pos).Trim()
                If name.Length > 0 Then Add(name).ParseDefinition(info.Substring(open + 1, close - open - 1))
                pos = close + 1
            Loop
        End Sub
    End Class

    ''' <summary>A grid row: its cells' values and styles live here, keyed by column.</summary>
    Public Class Row
        Friend Grid As C1FlexGridBase
        Friend Values As New Dictionary(Of Column, Object)
        Friend CellStyles As Dictionary(Of Column, CellStyle)
        Friend Images As Dictionary(Of Column, Image)
        Friend Bound As DataRowView
        Friend _index As Integer
        Private _visible As Boolean = True
        Private _height As Integer = -1
        Private _selected As Boolean
        Private _style As CellStyle

        Friend Sub New(grid As C1FlexGridBase)
            Me.Grid = grid
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return _index
            End Get
        End Property

        ''' <summary>The row's place among the data rows (its index in a bound data view), or -1 for a fixed row.</summary>
        Public ReadOnly Property DataIndex As Integer
            Get
                Return If(_index < Grid.Rows.Fixed, -1, _index - Grid.Rows.Fixed)
            End Get
        End Property

        Public ReadOnly Property DataSource As DataRowView
            Get
                Return Bound
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Grid.LayoutChanged()
            End Set
        End Property

        Public ReadOnly Property IsVisible As Boolean
            Get
                Return _visible
            End Get
        End Property

        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value
                Grid.LayoutChanged()
            End Set
        End Property

        Public Property HeightDisplay As Integer
            Get
                Return If(Not _visible, 0, If(_height >= 0, _height, Grid.Rows.DefaultSize))
            End Get
            Set(value As Integer)
                Height = value
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                _selected = value
                Grid.Invalidate()
            End Set
        End Property

        ''' <summary>The row's style; reading it creates one for the row, as setting its parts needs.</summary>
        Public Property Style As CellStyle
            Get
                If _style Is Nothing Then _style = New CellStyle("", Grid.Styles.Normal, Grid)
                Return _style
            End Get
            Set(value As CellStyle)
                _style = value
                Grid.Invalidate()
            End Set
        End Property

        Friend ReadOnly Property StyleOrNothing As CellStyle
            Get
                Return _style
            End Get
        End Property

        ''' <summary>The style the row is shown with: its own, else the grid's Fixed or Normal style.</summary>
        Public ReadOnly Property StyleDisplay As CellStyle
            Get
                Return If(_style, If(_index < Grid.Rows.Fixed, Grid.Styles.Fixed, Grid.Styles.Normal))
            End Get
        End Property

        Default Public Property Item(col As Integer) As Object
            Get
                Return Grid.GetData(_index, col)
            End Get
            Set(value As Object)
                Grid.SetData(_index, col, value)
            End Set
        End Property

        Default Public Property Item(colName As String) As Object
            Get
                Return Grid.GetData(_index, colName)
            End Get
            Set(value As Object)
                Grid.SetData(_index, colName, value)
            End Set
        End Property
    End Class


    ''' <summary>A grid column: its caption is the text of the first fixed row.</summary>
    Public Class Column
        Friend Grid As C1FlexGridBase
        Friend Field As String
        Friend _index As Integer
        Private _width As Integer = -1
        Private _visible As Boolean = True
        Private _style As CellStyle
        Private _filter As IC1ColumnFilter
        Private _caption As String

        Friend Sub New(grid As C1FlexGridBase)
            Me.Grid = grid
        End Sub

        ' An unnamed column (the fixed one of a bound grid) has the empty name.
        Public Property Name As String = ""

        Public ReadOnly Property Index As Integer
            Get
                Return _index
            End Get
        End Property

        Public Property Caption As String
            Get
                If Grid.Rows.Fixed > 0 AndAlso Grid.Rows.Count > 0 Then Return Convert.ToString(Grid.GetData(0, _index))
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                If Grid.Rows.Fixed > 0 AndAlso Grid.Rows.Count > 0 Then Grid.Rows(0).Values(Me) = value
                Grid.Invalidate()
            End Set
        End Property

        Friend ReadOnly Property CaptionText As String
            Get
                Return _caption
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Grid.LayoutChanged()
            End Set
        End Property

        Friend ReadOnly Property WidthDisplay As Integer
            Get
                Return If(Not _visible, 0, If(_width >= 0, _width, Grid.Cols.DefaultSize))
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Grid.LayoutChanged()
            End Set
        End Property

        ''' <summary>The column's left edge in the grid's unscrolled layout.</summary>
        Public ReadOnly Property Left As Integer
            Get
                Dim x = 0
                For i = 0 To _index - 1
                    x += Grid.Cols(i).WidthDisplay
                Next
                Return x
            End Get
        End Property

        Public Property TextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
        Public Property TextAlignFixed As TextAlignEnum = TextAlignEnum.GeneralCenter
        Public Property AllowEditing As Boolean = True
        Public Property AllowResizing As Boolean = True
        Public Property AllowSorting As Boolean = True
        Public Property DataType As Type
        Public Property Format As String
        Public Property DataMap As IDictionary

        Public Property Style As CellStyle
            Get
                If _style Is Nothing Then _style = New CellStyle("", Grid.Styles.Normal, Grid)
                Return _style
            End Get
            Set(value As CellStyle)
                _style = value
                Grid.Invalidate()
            End Set
        End Property

        Friend ReadOnly Property StyleOrNothing As CellStyle
            Get
                Return _style
            End Get
        End Property

        ''' <summary>The style the column is shown with: its own, else the grid's Normal style.</summary>
        Public ReadOnly Property StyleDisplay As CellStyle
            Get
                Return If(_style, Grid.Styles.Normal)
            End Get
        End Property

        ''' <summary>The column's filter; a grid that allows filtering gives each column a value filter.</summary>
        Public Property Filter As IC1ColumnFilter
            Get
                If _filter Is Nothing AndAlso Grid.AllowFiltering Then _filter = New ColumnFilter
                Return _filter
            End Get
            Set(value As IC1ColumnFilter)
                _filter = value
            End Set
        End Property

        Friend ReadOnly Property FilterOrNothing As IC1ColumnFilter
            Get
                Return _filter
            End Get
        End Property

        Public Sub Move(newIndex As Integer)
            Grid.Cols.List.Remove(Me)
            Grid.Cols.List.Insert(newIndex, Me)
            Grid.ColsChanged()
        End Sub

        Public Sub Clear(flags As ClearFlags)
            If (flags And ClearFlags.Style) <> 0 Then
                _style = Nothing
                For Each r As Row In Grid.Rows
                    If r.CellStyles IsNot Nothing Then r.CellStyles.Remove(Me)
                Next
            End If
            If (flags And ClearFlags.Content) <> 0 Then
                For Each r As Row In Grid.Rows
                    If r.Index >= Grid.Rows.Fixed Then r.Values.Remove(Me)
                Next
            End If
            Grid.Invalidate()
        End Sub

        Default Public Property Item(row As Integer) As Object
            Get
                Return Grid.GetData(row, _index)
            End Get
            Set(value As Object)
                Grid.SetData(row, _index, value)
            End Set
        End Property
    End Class

    ''' <summary>The grid's own column filter: shows the rows whose value is one of ShowValues.</summary>
    Public Class ColumnFilter
        Implements IC1ColumnFilter

        Public ReadOnly Property ValueFilter As New ValueFilterSettings

        Public ReadOnly Property IsActive As Boolean Implements IC1ColumnFilter.IsActive
            Get
                Return ValueFilter.ShowValues IsNot Nothing
            End Get
        End Property

        Public Sub Reset() Implements IC1ColumnFilter.Reset
            ValueFilter.ShowValues = Nothing
        End Sub

        Public Function Apply(value As Object) As Boolean Implements IC1ColumnFilter.Apply
            If ValueFilter.ShowValues Is Nothing Then Return True
            Dim s = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            For Each v In ValueFilter.ShowValues
                If String.Equals(Convert.ToString(v), s, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Function GetEditor() As IC1ColumnFilterEditor Implements IC1ColumnFilter.GetEditor
            Return New ValueFilterEditor
        End Function

        Public Class ValueFilterSettings
            ''' <summary>The values to show; Nothing shows every row.</summary>
            Public Property ShowValues As Object()
        End Class
    End Class

    Partial Public Class C1FlexGridBase

        Public Class HitTestInfo
            Friend Sub New(row As Integer, col As Integer)
                Me.Row = row
                Me.Column = col
            End Sub
            Public ReadOnly Property Row As Integer
            Public ReadOnly Property Column As Integer
        End Class

        ''' <summary>The rows of a grid; the first Fixed ones are headers.</summary>
        Public Class RowCollection
            Implements IEnumerable
            Friend ReadOnly List As New List(Of Row)
            Private ReadOnly _grid As C1FlexGridBase
            Private _fixed As Integer = 1
            Private _defaultSize As Integer = 17

            Friend Sub New(grid As C1FlexGridBase)
                _grid = grid
            End Sub

            Public Property Count As Integer
                Get
                    Return List.Count
                End Get
                Set(value As Integer)
                    If value < 0 Then value = 0
                    If value > List.Count Then
                        While List.Count < value
                            List.Add(New Row(_grid) With {._index = List.Count})
                        End While
                    ElseIf value < List.Count Then
                        List.RemoveRange(value, List.Count - value)
                    End If
                    _grid.RowsChanged()
                End Set
            End Property

            Public Property Fixed As Integer
                Get
                    Return _fixed
                End Get
                Set(value As Integer)
                    _fixed = value
                    If Count < value Then Count = value
                    _grid.RowsChanged()
                End Set
            End Property

            Public Property DefaultSize As Integer
                Get
                    Return _defaultSize
                End Get
                Set(value As Integer)
                    _defaultSize = value
                    _grid.LayoutChanged()
                End Set
            End Property

            Default Public ReadOnly Property Item(index As Integer) As Row
                Get
                    Return List(index)
                End Get
            End Property

            Public Sub Remove(index As Integer)
                RemoveRange(index, 1)
            End Sub

            Public Sub RemoveRange(index As Integer, count As Integer)
                List.RemoveRange(index, count)
                _grid.RowsChanged()
            End Sub

            ''' <summary>The rows that are selected: marked ones, and outside ListBox mode the current row range.</summary>
            Public ReadOnly Property Selected As SelectedRowCollection
                Get
                    Return New SelectedRowCollection(_grid)
                End Get
            End Property

            Friend Sub Renumber()
                For i = 0 To List.Count - 1
                    List(i)._index = i
                Next
            End Sub

            Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
                Return List.GetEnumerator()
            End Function
        End Class

        Public Class SelectedRowCollection
            Implements IEnumerable
            Private ReadOnly _grid As C1FlexGridBase
            Private ReadOnly _rows As List(Of Row)

            Friend Sub New(grid As C1FlexGridBase)
                _grid = grid
                Dim inRange = grid.SelectionMode <> SelectionModeEnum.ListBox AndAlso grid.Row >= grid.Rows.Fixed
            Dim top = Math.Min(grid.Row, grid.RowSel), bottom = Math.Max(grid.Row, grid.RowSel)
            _rows = grid.Rows.List.FindAll(Function(r) r.Selected OrElse (inRange AndAlso r.Index >= top AndAlso r.Index <= bottom))
            End Sub

            Public ReadOnly Property Count As Integer
                Get
                    Return _rows.Count
                End Get
            End Property

            Default Public ReadOnly Property Item(index As Integer) As Row
                Get
                    Return _rows(index)
                End Get
            End Property

            Public Sub Add(index As Integer)
                _grid.Rows(index).Selected = True
                _rows.Add(_grid.Rows(index))
            End Sub

            Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
                Return _rows.GetEnumerator()
            End Function
        End Class

        ''' <summary>The columns of a grid, found by index or by name.</summary>
        Public Class ColumnCollection
            Implements IEnumerable
            Friend ReadOnly List As New List(Of Column)
            Private ReadOnly _grid As C1FlexGridBase
            Private _fixed As Integer = 1
            Private _defaultSize As Integer = 75

            Friend Sub New(grid As C1FlexGridBase)
                _grid = grid
            End Sub

            Public Property Count As Integer
                Get
                    Return List.Count
                End Get
                Set(value As Integer)
                    If value < 0 Then value = 0
                    While List.Count < value
                        List.Add(New Column(_grid))
                    End While
                    If value < List.Count Then List.RemoveRange(value, List.Count - value)
                    _grid.ColsChanged()
                End Set
            End Property

            Public Property Fixed As Integer
                Get
                    Return _fixed
                End Get
                Set(value As Integer)
                    _fixed = value
                    If Count < value Then Count = value
                    _grid.ColsChanged()
                End Set
            End Property

            Public Property DefaultSize As Integer
                Get
                    Return _defaultSize
                End Get
                Set(value As Integer)
                    _defaultSize = value
                    _grid.LayoutChanged()
                End Set
            End Property

            Default Public ReadOnly Property Item(index As Integer) As Column
                Get
                    Return List(index)
                End Get
            End Property

            Default Public ReadOnly Property Item(name As String) As Column
                Get
                    Return Find(name)
                End Get
            End Property

            Friend Function Find(name As String) As Column
                Return List.Find(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Function

            Public Function Contains(name As String) As Boolean
                Return Find(name) IsNot Nothing
            End Function

            Public Function Add() As Column
                Count += 1
                Return List(List.Count - 1)
            End Function

            Public Function Insert(index As Integer) As Column
                Dim c As New Column(_grid)
                List.Insert(index, c)
                _grid.ColsChanged()
                Return c
            End Function

            Public Sub Remove(index As Integer)
                RemoveRange(index, 1)
            End Sub

            Public Sub RemoveRange(index As Integer, count As Integer)
                List.RemoveRange(index, count)
                _grid.ColsChanged()
            End Sub

            Friend Sub Renumber()
                For i = 0 To List.Count - 1
                    List(i)._index = i
                Next
            End Sub

            Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
                Return List.GetEnumerator()
            End Function
        End Class
    End Class

End Namespace
