' Stand-in for ComponentOne's C1.Win.C1Chart.C1Chart: a control that draws its data series as a pie
' (one slice per series, from its first Y value) with a header, slice labels and a legend.
Imports System.ComponentModel

Namespace C1.Win.C1Chart

    Public Enum Chart2DTypeEnum
        XYPlot = 0
        Pie = 1
        Bar = 2
    End Enum

    Public Enum LabelCompassEnum
        Auto = 0
        North = 1
        South = 2
        East = 3
        West = 4
    End Enum

    Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize

        Private _groups As New List(Of ChartGroup)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Reset()
        End Sub

        Public Property PropBag As String
        Public Property Header As Title
        Public Property Legend As Title
        Public Property ChartArea As Title

        Public ReadOnly Property ChartGroups As List(Of ChartGroup)
            Get
                Return _groups
            End Get
        End Property

        ''' <summary>Back to an empty chart with one group.</summary>
        Public Sub Reset()
            _groups = New List(Of ChartGroup) From {New ChartGroup(Me)}
            Header = New Title(Me)
            Legend = New Title(Me)
            ChartArea = New Title(Me)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim area = ClientRectangle
            If Header.Visible AndAlso Not String.IsNullOrEmpty(Header.Text) Then
                Dim hf = If(Header.Style.Font, Font)
                Dim h = TextRenderer.MeasureText(Header.Text, hf).Height
                TextRenderer.DrawText(g, Header.Text, hf, New Rectangle(0, 4, area.Width, h), ForeColor, TextFormatFlags.HorizontalCenter)
                area = New Rectangle(0, h + 8, area.Width, Math.Max(0, area.Height - h - 8))
            End If
            Dim series = _groups(0).ChartData.SeriesList.Items
            Dim total = series.Sum(Function(s) Math.Max(0, s.FirstY))
            Dim legendFont = If(Legend.Style.Font, Font)
            Dim lineH = TextRenderer.MeasureText("X", legendFont).Height
            If Legend.Visible Then area.Height -= lineH * series.Count + 8
            Dim size = Math.Max(0, Math.Min(area.Width, area.Height) - 60)
            Dim pie As New Rectangle(area.Left + (area.Width - size) \ 2, area.Top + (area.Height - size) \ 2, size, size)
            Dim angle = -90.0F
            For i = 0 To series.Count - 1
                Dim s = series(i)
                If total <= 0 OrElse s.FirstY <= 0 OrElse size = 0 Then Continue For
                Dim sweep = CSng(360 * s.FirstY / total)
                Using b As New SolidBrush(SliceColor(i))
                    g.FillPie(b, pie, angle, sweep)
                End Using
                g.DrawPie(Pens.White, pie, angle, sweep)
                If s.DataLabel.Visible AndAlso Not String.IsNullOrEmpty(s.DataLabel.Text) Then
                    Dim mid = (angle + sweep / 2) * Math.PI / 180
                    Dim radius = size / 2 + s.DataLabel.Offset + 8
                    Dim c As New PointF(pie.Left + pie.Width / 2.0F + CSng(Math.Cos(mid) * radius), pie.Top + pie.Height / 2.0F + CSng(Math.Sin(mid) * radius))
                    Dim lf = If(s.DataLabel.Style.Font, Font)
                    Dim ts = TextRenderer.MeasureText(s.DataLabel.Text, lf)
                    TextRenderer.DrawText(g, s.DataLabel.Text, lf, New Point(CInt(c.X - ts.Width / 2), CInt(c.Y - ts.Height / 2)), ForeColor)
                End If
                angle += sweep
            Next
            If Legend.Visible Then
                Dim y = area.Bottom + 4
                For i = 0 To series.Count - 1
                    If String.IsNullOrEmpty(series(i).Label) Then Continue For
                    Using b As New SolidBrush(SliceColor(i))
                        g.FillRectangle(b, 8, y + 2, lineH - 4, lineH - 4)
                    End Using
                    TextRenderer.DrawText(g, series(i).Label, legendFont, New Point(8 + lineH, y), ForeColor)
                    y += lineH
                Next
            End If
        End Sub

        Private Shared Function SliceColor(i As Integer) As Color
            Dim palette = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Teal, Color.Coral, Color.SlateGray, Color.OliveDrab, Color.Orchid}
            Return palette(i Mod palette.Length)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>A header, legend or area: text, visibility and a style with a font.</summary>
        Public Class Title
            Private ReadOnly _owner As C1Chart
            Private _text As String
            Private _visible As Boolean
            Friend Sub New(owner As C1Chart)
                _owner = owner
                Style = New ChartStyle(owner)
            End Sub
            Public ReadOnly Property Style As ChartStyle
            Public Property Text As String
                Get
                    Return _text
                End Get
                Set(value As String)
                    _text = value
                    _owner.Invalidate()
                End Set
            End Property
            Public Property Visible As Boolean
                Get
                    Return _visible
                End Get
                Set(value As Boolean)
                    _visible = value
                    _owner.Invalidate()
                End Set
            End Property
        End Class

        Public Class ChartStyle
            Private ReadOnly _owner As Control
            Private _font As Font
            Friend Sub New(owner As Control)
                _owner = owner
            End Sub
            Public Property Font As Font
                Get
                    Return _font
                End Get
                Set(value As Font)
                    _font = value
                    _owner.Invalidate()
                End Set
            End Property
        End Class

        Public Class ChartGroup
            Friend Sub New(owner As C1Chart)
                ChartData = New Data(owner)
            End Sub
            Public Property ChartType As Chart2DTypeEnum
            Public ReadOnly Property ChartData As Data
        End Class

        Public Class Data
            Friend Sub New(owner As C1Chart)
                SeriesList = New ChartDataSeriesCollection(owner)
            End Sub
            Public ReadOnly Property SeriesList As ChartDataSeriesCollection
        End Class
    End Class

    Public Class ChartDataSeriesCollection
        Private ReadOnly _owner As C1Chart
        Friend ReadOnly Items As New List(Of ChartDataSeries)

        Friend Sub New(owner As C1Chart)
            _owner = owner
        End Sub

        Public Sub Clear()
            Items.Clear()
            _owner.Invalidate()
        End Sub

        Public Function AddNewSeries() As ChartDataSeries
            Dim s As New ChartDataSeries(_owner)
            Items.Add(s)
            _owner.Invalidate()
            Return s
        End Function
    End Class

    ''' <summary>A data series: its Y values, legend label and data label.</summary>
    Public Class ChartDataSeries
        Private ReadOnly _owner As C1Chart
        Private _y As Double() = {}

        Friend Sub New(owner As C1Chart)
            _owner = owner
            PointData = New Points(Me)
            DataLabel = New DataLabelInfo(owner)
        End Sub

        Public ReadOnly Property PointData As Points
        Public ReadOnly Property DataLabel As DataLabelInfo
        Public Property Label As String

        Public Property Y(index As Integer) As Double
            Get
                Return _y(index)
            End Get
            Set(value As Double)
                _y(index) = value
                _owner.Invalidate()
            End Set
        End Property

        Friend ReadOnly Property FirstY As Double
            Get
                Return If(_y.Length > 0, _y(0), 0)
            End Get
        End Property

        Public Class Points
            Private ReadOnly _series As ChartDataSeries
            Friend Sub New(series As ChartDataSeries)
                _series = series
            End Sub
            Public Property Length As Integer
                Get
                    Return _series._y.Length
                End Get
                Set(value As Integer)
                    ReDim Preserve _series._y(value - 1)
                End Set
            End Property
        End Class

        Public Class DataLabelInfo
            Friend Sub New(owner As C1Chart)
                Style = New C1Chart.ChartStyle(owner)
            End Sub
            Public Property Visible As Boolean
            Public Property Text As String
            Public Property Compass As LabelCompassEnum
            Public Property Offset As Integer
            Public ReadOnly Property Style As C1Chart.ChartStyle
        End Class
    End Class

End Namespace
