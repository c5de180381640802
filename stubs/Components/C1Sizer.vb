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
                    bands.Add(New Band(Me) With {.Percent = pct, .IsFixed = f.Length > 1 AndAlso f(1).Trim().Equals("True", StringComparison.OrdinalIgnoreCase)})
                End If
            Next
        End Sub

        ' The pixel offsets of each band along one side of the panel.
        Private Function Offsets(bands As List(Of Band), total As Integer) As Integer()
            Dim pos(bands.Count) As Integer
            Dim used = 0
            For Each b In bands
                used += b.Pixels(total)
            Next
            Dim gap = If(bands.Count > 0, Math.Max(0, total - used) \ (bands.Count + 1), 0)
            Dim x = gap
            For i = 0 To bands.Count - 1
                pos(i) = x
                x += bands(i).Pixels(total) + gap
            Next
            pos(bands.Count) = x
            Return pos
        End Function

        Private Function Area() As Rectangle
            Dim r = DisplayRectangle
            Dim t = Border.Thickness
            Return New Rectangle(r.X + t.Left, r.Y + t.Top, Math.Max(0, r.Width - t.Horizontal), Math.Max(0, r.Height - t.Vertical))
        End Function

        ' The band that a coordinate falls in (the nearest one where it falls in a gap).
        Private Shared Function BandAt(pos() As Integer, bands As List(Of Band), total As Integer, v As Integer) As Integer
            Dim best = 0, bestDist = Integer.MaxValue
            For i = 0 To bands.Count - 1
                Dim a = pos(i), b = pos(i) + bands(i).Pixels(total)
                Dim d = If(v < a, a - v, If(v > b, v - b, 0))
                If d < bestDist Then best = i : bestDist = d
            Next
            Return best
        End Function

        ' Records the cells that a child covers now, so later layouts keep it on the same cells.
        Private Sub Assign(c As Control)
            If _grid.Rows.Count = 0 OrElse _grid.Columns.Count = 0 OrElse c.Dock <> DockStyle.None Then Return
            Dim a = Area()
            Dim rp = Offsets(_grid.Rows, a.Height), cp = Offsets(_grid.Columns, a.Width)
            Dim r1 = BandAt(rp, _grid.Rows, a.Height, c.Top - a.Top), r2 = BandAt(rp, _grid.Rows, a.Height, c.Bottom - a.Top - 1)
            Dim c1 = BandAt(cp, _grid.Columns, a.Width, c.Left - a.Left), c2 = BandAt(cp, _grid.Columns, a.Width, c.Right - a.Left - 1)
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
            Dim rp = Offsets(_grid.Rows, a.Height), cp = Offsets(_grid.Columns, a.Width)
            _placing = True
            Try
                For Each c As Control In Controls
                    If Not _spans.ContainsKey(c) Then Continue For
                    Dim s = _spans(c)
                    Dim x = a.Left + cp(s.Left), y = a.Top + rp(s.Top)
                    c.SetBounds(x, y, cp(s.Right) + _grid.Columns(s.Right).Pixels(a.Width) + a.Left - x, rp(s.Bottom) + _grid.Rows(s.Bottom).Pixels(a.Height) + a.Top - y)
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

        ''' <summary>A row or column of the grid: a share of the panel in percent.</summary>
        Public Class Band
            Private ReadOnly _owner As C1Sizer
            Friend Percent As Double
            Friend IsFixed As Boolean
            Friend Sub New(owner As C1Sizer)
                _owner = owner
            End Sub

            Friend Function Pixels(total As Integer) As Integer
                Return CInt(Math.Round(Percent * total / 100))
            End Function

            Private Function Total() As Integer
                Dim a = _owner.Area()
                Return If(_owner.Grid.Rows.Contains(Me), a.Height, a.Width)
            End Function

            ''' <summary>The band's size in pixels; setting it gives the other bands the rest, in their proportions.</summary>
            Public Property Size As Integer
                Get
                    Return Pixels(Total())
                End Get
                Set(value As Integer)
                    Dim t = Math.Max(1, Total())
                    Dim bands = If(_owner.Grid.Rows.Contains(Me), _owner.Grid.Rows, _owner.Grid.Columns)
                    Dim sum = bands.Sum(Function(b) b.Percent)
                    Dim newPct = Math.Min(sum, value * 100.0 / t)
                    Dim others = sum - Percent
                    For Each b In bands
                        If b IsNot Me AndAlso others > 0 Then b.Percent *= (sum - newPct) / others
                    Next
                    Percent = newPct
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
