' Stand-in for the .NET Framework's System.Windows.Forms.DataVisualization.Charting (the Chart
' control), which Mono 6.8 does not implement (adding a ChartArea throws NotImplementedException):
' only the members that the program calls. It draws through ZedGraph: each chart area is a ZedGraph
' pane, side by side; pie and doughnut series become pie slices (an exploded point stands out),
' bars, columns, lines and splines become curves over the points' axis labels, in the series'
' palette colours, with the first title and a legend. HitTest finds the point or legend entry under
' the mouse in the panes last drawn.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Printing
Imports ZedGraph

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line = 3
        Spline = 4
        Bar = 7
        Column = 10
        Pie = 17
        Doughnut = 18
    End Enum

    Public Enum ChartColorPalette
        None = 0
        BrightPastel = 12
    End Enum

    Public Enum ChartHatchStyle
        None = 0
        Percent25 = 37
    End Enum

    Public Enum MarkerStyle
        None = 0
        Circle = 2
    End Enum

    Public Enum ChartElementType
        [Nothing] = 0
        DataPoint = 16
        LegendItem = 20
    End Enum

    Public Enum IntervalAutoMode
        FixedCount = 0
        VariableCount = 1
    End Enum

    <Flags>
    Public Enum LabelAutoFitStyles
        None = 0
        IncreaseFont = 1
        DecreaseFont = 2
        StaggeredLabels = 4
        LabelsAngleStep30 = 8
        LabelsAngleStep45 = 16
        LabelsAngleStep90 = 32
        WordWrap = 64
    End Enum

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class Axis
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public ReadOnly Property MajorGrid As New Grid
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color = Color.Black
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Legend
        Public Property Name As String = ""
        Public Property Font As Font
        Public Property IsTextAutoFit As Boolean = True
    End Class

    Public Class Title
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Font As Font
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
        Public Property AxisLabel As String = ""
        Public Property ToolTip As String = ""
        Public Property CustomProperties As String = ""
        Public Property Color As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BackHatchStyle As ChartHatchStyle
        Public Property BorderWidth As Integer = 1
        Public Property MarkerStyle As MarkerStyle
        Public Property MarkerSize As Integer = 5
        Public Property Font As Font = Control.DefaultFont
    End Class

    ''' <summary>A list that repaints its chart when it changes.</summary>
    Public Class ChartList(Of T)
        Inherits Collection(Of T)
        Friend Owner As Chart

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ChartList(Of DataPoint)

        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim p As New DataPoint With {.YValues = y, .XValue = Count + 1}
            Add(p)
            Return p
        End Function

        ''' <summary>A point at the x value (a name becomes its axis label); its index.</summary>
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim p As New DataPoint With {.YValues = yValue.Select(Function(v) Convert.ToDouble(v)).ToArray, .XValue = Count + 1}
            If TypeOf xValue Is String Then p.AxisLabel = CStr(xValue) Else p.XValue = Convert.ToDouble(xValue)
            Add(p)
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public ReadOnly Property Points As New DataPointCollection
        Public Property Palette As ChartColorPalette
        Public Property IsVisibleInLegend As Boolean = True
        Public Property ToolTip As String = ""
        Public Property LegendToolTip As String = ""
        Private ReadOnly Custom As New Dictionary(Of String, String)

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        ''' <summary>A custom property ("PieLabelStyle", "DrawingStyle"...).</summary>
        Default Public Property Item(name As String) As String
            Get
                Dim value As String = Nothing
                Return If(Custom.TryGetValue(name, value), value, "")
            End Get
            Set(value As String)
                Custom(name) = value
            End Set
        End Property
    End Class

    Public Class SeriesCollection
        Inherits ChartList(Of Series)

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Points.Owner = Owner
            MyBase.InsertItem(index, item)
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class ChartAreaCollection
        Inherits ChartList(Of ChartArea)

        Public Overloads Function Add(name As String) As ChartArea
            Dim a As New ChartArea(name)
            Add(a)
            Return a
        End Function
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property PointIndex As Integer = -1
        Public Property Series As Series
    End Class

    Public Class PrintingManager
        Private ReadOnly Owner As Chart
        Private _document As PrintDocument

        Friend Sub New(owner As Chart)
            Me.Owner = owner
        End Sub

        ''' <summary>The document printed; by default one page with the chart on it.</summary>
        Public Property PrintDocument As PrintDocument
            Get
                If _document Is Nothing Then
                    _document = New PrintDocument
                    AddHandler _document.PrintPage, Sub(s, e) PrintPaint(e.Graphics, e.MarginBounds)
                End If
                Return _document
            End Get
            Set(value As PrintDocument)
                _document = value
            End Set
        End Property

        Public Sub Print(showPrintDialog As Boolean)
            If showPrintDialog Then
                Using d As New PrintDialog With {.Document = PrintDocument}
                    If d.ShowDialog() <> DialogResult.OK Then Exit Sub
                End Using
            End If
            PrintDocument.Print()
        End Sub

        Public Sub PrintPaint(g As Graphics, position As Rectangle)
            Owner.Render(g, position)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New ChartList(Of Legend)
        Public ReadOnly Property Titles As New ChartList(Of Title)
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Printing As PrintingManager

        ''' <summary>The panes last drawn, with the series and point each of their items shows.</summary>
        Private ReadOnly Drawn As New List(Of Tuple(Of GraphPane, Dictionary(Of CurveItem, Tuple(Of Series, Integer))))

        Private Shared ReadOnly BrightPastel As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10),
            Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105), Color.FromArgb(255, 227, 130),
            Color.FromArgb(18, 156, 221), Color.FromArgb(202, 107, 75), Color.FromArgb(0, 92, 219), Color.FromArgb(243, 210, 136)}

        Public Sub New()
            Printing = New PrintingManager(Me)
            ChartAreas.Owner = Me
            Legends.Owner = Me
            Titles.Owner = Me
            Series.Owner = Me
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Gives each point without a colour its palette colour: per point in a pie, else per series.</summary>
        Public Sub ApplyPaletteColors()
            For i As Integer = 0 To Series.Count - 1
                Dim s As Series = Series(i)
                For j As Integer = 0 To s.Points.Count - 1
                    If s.Points(j).Color.IsEmpty Then s.Points(j).Color = BrightPastel((If(IsPie(s), j, i)) Mod BrightPastel.Length)
                Next
            Next
            Invalidate()
        End Sub

        Private Shared Function IsPie(s As Series) As Boolean
            Return s.ChartType = SeriesChartType.Pie OrElse s.ChartType = SeriesChartType.Doughnut
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Render(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Draws the chart areas side by side into the rectangle.</summary>
        Friend Sub Render(g As Graphics, bounds As Rectangle)
            Drawn.Clear()
            If ChartAreas.Count = 0 OrElse bounds.Width <= 0 OrElse bounds.Height <= 0 Then Exit Sub
            Dim width As Single = CSng(bounds.Width / ChartAreas.Count)
            For a As Integer = 0 To ChartAreas.Count - 1
                Dim area As ChartArea = ChartAreas(a)
                Dim pane As New GraphPane(New RectangleF(bounds.X + a * width, bounds.Y, width, bounds.Height),
                                          If(a = 0 AndAlso Titles.Count > 0, Titles(0).Text, ""), area.AxisX.Title, area.AxisY.Title)
                pane.Border.IsVisible = False
                pane.Legend.IsVisible = Legends.Count > 0
                pane.XAxis.MajorGrid.IsVisible = area.AxisX.MajorGrid.Enabled
                pane.YAxis.MajorGrid.IsVisible = area.AxisY.MajorGrid.Enabled
                Dim items As New Dictionary(Of CurveItem, Tuple(Of Series, Integer))
                Dim mine = Series.Where(Function(s) s.ChartArea = area.Name OrElse (s.ChartArea = "" AndAlso a = 0)).ToList
                If mine.Count > 0 AndAlso mine.All(AddressOf IsPie) Then
                    ' A pie has no axes.
                    pane.XAxis.IsVisible = False
                    pane.YAxis.IsVisible = False
                    pane.Chart.Border.IsVisible = False
                End If
                For i As Integer = 0 To mine.Count - 1
                    Dim s As Series = mine(i)
                    Dim colour As Func(Of Integer, Color) = Function(j) If(s.Points(j).Color.IsEmpty, BrightPastel((If(IsPie(s), j, i)) Mod BrightPastel.Length), s.Points(j).Color)
                    If IsPie(s) Then
                        For j As Integer = 0 To s.Points.Count - 1
                            Dim slice As PieItem = pane.AddPieSlice(s.Points(j).YValues(0), colour(j), If(s.Points(j).CustomProperties = "Exploded=true", 0.15, 0), s.Points(j).AxisLabel)
                            slice.Label.IsVisible = s.IsVisibleInLegend
                            items(slice) = Tuple.Create(s, j)
                        Next
                        Continue For
                    End If
                    Dim values As Double() = s.Points.Select(Function(p) p.YValues(0)).ToArray
                    Dim labels As String() = s.Points.Select(Function(p) p.AxisLabel).ToArray
                    Dim curve As CurveItem
                    If s.ChartType = SeriesChartType.Line OrElse s.ChartType = SeriesChartType.Spline Then
                        Dim line As LineItem = pane.AddCurve(s.Name, Nothing, values, colour(0))
                        line.Line.IsSmooth = s.ChartType = SeriesChartType.Spline
                        curve = line
                    ElseIf s.ChartType = SeriesChartType.Bar Then
                        pane.BarSettings.Base = BarBase.Y
                        pane.YAxis.Type = AxisType.Text
                        pane.YAxis.Scale.TextLabels = labels
                        curve = pane.AddBar(s.Name, values, Nothing, colour(0))
                    Else
                        curve = pane.AddBar(s.Name, Nothing, values, colour(0))
                    End If
                    If s.ChartType <> SeriesChartType.Bar Then
                        pane.XAxis.Type = AxisType.Text
                        pane.XAxis.Scale.TextLabels = labels
                    End If
                    curve.Label.IsVisible = s.IsVisibleInLegend
                    items(curve) = Tuple.Create(s, -1)
                Next
                pane.AxisChange(g)
                pane.Draw(g)
                Drawn.Add(Tuple.Create(pane, items))
            Next
        End Sub

        ''' <summary>The point or legend entry at x, y of the chart as last drawn.</summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            Dim result As New HitTestResult
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                For Each d In Drawn
                    Dim found As Object = Nothing
                    Dim index As Integer
                    If Not d.Item1.FindNearestObject(New PointF(x, y), g, found, index) Then Continue For
                    Dim entry As Tuple(Of Series, Integer) = Nothing
                    If TypeOf found Is ZedGraph.Legend Then
                        If index < 0 OrElse index >= d.Item1.CurveList.Count OrElse Not d.Item2.TryGetValue(d.Item1.CurveList(index), entry) Then Continue For
                        result.ChartElementType = ChartElementType.LegendItem
                    ElseIf TypeOf found Is CurveItem AndAlso d.Item2.TryGetValue(DirectCast(found, CurveItem), entry) Then
                        result.ChartElementType = ChartElementType.DataPoint
                    Else
                        Continue For
                    End If
                    result.Series = entry.Item1
                    result.PointIndex = If(entry.Item2 >= 0, entry.Item2, If(result.ChartElementType = ChartElementType.DataPoint, index, -1))
                    Return result
                Next
            End Using
            Return result
        End Function
    End Class
End Namespace
