' Stand-in for ComponentOne's C1.Win.C1Sizer.C1Sizer: a panel that lays out its child controls on
' the grid of row and column bands that GridDefinition describes, each band a share of the panel.
Imports System.ComponentModel

Namespace C1.Win.C1Sizer

    Public Class C1Sizer
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _grid As New SizerGrid(Me)
        Private ReadOnly _spans As New Dictionary(Of Control, Rectangle)
        Private _definition As String
        Private _initializing As Boolean
        Private _placing As Boolean

        Public Sub New()
            Border = New SizerBorder(Me)
        End Sub

        Public ReadOnly Property Border As SizerBorder
        Public Property SplitterWidth As Integer = 4

        Public ReadOnly Property Grid As SizerGrid
            Get
                Return _grid
            End Get
        End Property

        ''' <summary>"pct:flag:flag;..." for the rows, a tab, then the same for the columns.</summary>
        Public Property GridDefinition As String
            Get
                Return _definition
            End Get
            Set(value As String)
                _definition = value
                Dim parts = If(value, "").Split(ControlChars.Tab)
                _grid.Rows.Clear()
                _grid.Columns.Clear()
                ParseBands(If(parts.Length > 0, parts(0), ""), _grid.Rows)
                ParseBands(If(parts.Length > 1, parts(1), ""), _grid.Columns)
                _spans.Clear()
                If Not _initializing Then PerformLayout()
            End Set
        End Property

        Private Sub ParseBands(text As String, bands As List(Of Band))
            For Each entry In text.Split(";"c)
                Dim f = entry.Split(":"c)
                Dim pct As Double
                If f(0).Trim() <> "" AndAlso Double.TryParse(f(0), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, pct) Then
                    bands.Add(New Band(Me) With {.Percent = pct})
                End If
            Next
        End Sub

        ' The pixel size of each band along one side: a band set in pixels keeps them, the others
        ' share what is left after the splitters in proportion to their percentages.
        Private Function Sizes(bands As List(Of Band), total As Integer) As Integer()
            Dim px(bands.Count - 1) As Integer
            Dim rest = total - SplitterWidth * (bands.Count + 1)
            Dim pct = 0.0
            For Each b In bands
                If b.FixedPixels >= 0 Then rest -= b.FixedPixels Else pct += b.Percent
            Next
            rest = Math.Max(0, rest)
            For i = 0 To bands.Count - 1
                px(i) = If(bands(i).FixedPixels >= 0, bands(i).FixedPixels, If(pct > 0, CInt(Math.Round(rest * bands(i).Percent / pct)), 0))
            Next
            Return px
        End Function

        ' The pixel offset of each band along one side of the panel.
        Private Function Offsets(px() As Integer) As Integer()
            Dim pos(px.Length - 1) As Integer
            Dim x = SplitterWidth
            For i = 0 To px.Length - 1
                pos(i) = x
                x += px(i) + SplitterWidth
            Next
            Return pos
        End Function

        Private Function Area() As Rectangle
            Dim r = DisplayRectangle
            Dim t = Border.Thickness
            Return New Rectangle(r.X + t.Left, r.Y + t.Top, Math.Max(0, r.Width - t.Horizontal), Math.Max(0, r.Height - t.Vertical))
        End Function

        ' The band whose start (or, with ends, whose end) lies nearest to a coordinate: a child's
        ' edges sit on band edges in the design, give or take a splitter or a margin.
        Private Shared Function NearestBand(pos() As Integer, px() As Integer, v As Integer, ends As Boolean) As Integer
            Dim best = 0, bestDist = Integer.MaxValue
            For i = 0 To pos.Length - 1
                Dim d = Math.Abs(If(ends, pos(i) + px(i), pos(i)) - v)
                If d < bestDist Then best = i : bestDist = d
            Next
            Return best
        End Function

        ' Records the cells that a child covers now, so later layouts keep it on the same cells.
        Private Sub Assign(c As Control)
            If _grid.Rows.Count = 0 OrElse _grid.Columns.Count = 0 OrElse c.Dock <> DockStyle.None Then Return
            Dim a = Area()
            Dim rs = Sizes(_grid.Rows, a.Height), cs = Sizes(_grid.Columns, a.Width)
            Dim rp = Offsets(rs), cp = Offsets(cs)
            Dim r1 = NearestBand(rp, rs, c.Top - a.Top, False), r2 = NearestBand(rp, rs, c.Bottom - a.Top, True)
            Dim c1 = NearestBand(cp, cs, c.Left - a.Left, False), c2 = NearestBand(cp, cs, c.Right - a.Left, True)
            _spans(c) = New Rectangle(c1, r1, Math.Max(0, c2 - c1), Math.Max(0, r2 - r1))
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If Not _initializing Then Assign(e.Control)
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            _spans.Remove(e.Control)
            MyBase.OnControlRemoved(e)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _initializing OrElse _placing OrElse _grid.Rows.Count = 0 OrElse _grid.Columns.Count = 0 Then Return
            Dim a = Area()
            Dim rs = Sizes(_grid.Rows, a.Height), cs = Sizes(_grid.Columns, a.Width)
            Dim rp = Offsets(rs), cp = Offsets(cs)
            _placing = True
            Try
                For Each c As Control In Controls
                    If Not _spans.ContainsKey(c) Then Continue For
                    Dim s = _spans(c)
                    Dim x = a.Left + cp(s.Left), y = a.Top + rp(s.Top)
                    c.SetBounds(x, y, cp(s.Right) + cs(s.Right) + a.Left - x, rp(s.Bottom) + rs(s.Bottom) + a.Top - y)
                Next
            Finally
                _placing = False
            End Try
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim t = Border.Thickness
            If t.All <> 0 OrElse t.Horizontal > 0 OrElse t.Vertical > 0 Then
                Using b As New SolidBrush(Border.Color)
                    Dim r = ClientRectangle
                    e.Graphics.FillRectangle(b, 0, 0, r.Width, t.Top)
                    e.Graphics.FillRectangle(b, 0, r.Height - t.Bottom, r.Width, t.Bottom)
                    e.Graphics.FillRectangle(b, 0, 0, t.Left, r.Height)
                    e.Graphics.FillRectangle(b, r.Width - t.Right, 0, t.Right, r.Height)
                End Using
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            For Each c As Control In Controls
                Assign(c)
            Next
            PerformLayout()
        End Sub

        ''' <summary>The row and column bands of the sizer's grid.</summary>
        Public Class SizerGrid
            Private ReadOnly _owner As C1Sizer
            Friend Sub New(owner As C1Sizer)
                _owner = owner
            End Sub
            Public ReadOnly Property Rows As New List(Of Band)
            Public ReadOnly Property Columns As New List(Of Band)
        End Class

        ''' <summary>A row or column of the grid: a share of the panel in percent, or a size in pixels once one is set.</summary>
        Public Class Band
            Private ReadOnly _owner As C1Sizer
            Friend Percent As Double
            Friend FixedPixels As Integer = -1
            Friend Sub New(owner As C1Sizer)
                _owner = owner
            End Sub

            Public Property Size As Integer
                Get
                    Dim a = _owner.Area()
                    Dim rows = _owner.Grid.Rows.Contains(Me)
                    Dim bands = If(rows, _owner.Grid.Rows, _owner.Grid.Columns)
                    Return _owner.Sizes(bands, If(rows, a.Height, a.Width))(bands.IndexOf(Me))
                End Get
                Set(value As Integer)
                    FixedPixels = Math.Max(0, value)
                    _owner.PerformLayout()
                End Set
            End Property
        End Class

        Public Class SizerBorder
            Private ReadOnly _owner As C1Sizer
            Private _thickness As Padding
            Private _color As Color = SystemColors.ControlDark
            Friend Sub New(owner As C1Sizer)
                _owner = owner
            End Sub
            Public Property Color As Color
                Get
                    Return _color
                End Get
                Set(value As Color)
                    _color = value
                    _owner.Invalidate()
                End Set
            End Property
            Public Property Thickness As Padding
                Get
                    Return _thickness
                End Get
                Set(value As Padding)
                    _thickness = value
                    _owner.PerformLayout()
                    _owner.Invalidate()
                End Set
            End Property
        End Class
    End Class

End Namespace
