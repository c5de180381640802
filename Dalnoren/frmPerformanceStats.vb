' Builds a form of usage charts for a chosen month and writes six standalone HTML chart pages with
' fixed sample data. Load creates four empty report tables in REPORTS, then fills the month
' pickers. Setting a picker's index raises cmbMonth_SelectedIndexChanged, which calls a SetupChart
' routine. That routine gets the month's rows through GetChartData, which calls the matching
' Set...Data loader only when no rows for that month are stored yet. Clicking a slice adds a
' second chart area of detail rows, and clicking outside any series switches the chart between
' tile and full-form size, which enables Back and Export. Option Compare Text makes every string
' "=" and Select Case in this file case-insensitive, including the chart-type names and the
' "Exploded=true" checks.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.IO

Namespace Dalnoren
Public Class frmPerformanceStats
    ''' <summary>
    ''' Per-form store of four report tables made by CreateChartDataSet. Rows are tagged with their
    ''' month text and only appended, so once a month is fetched it is served from here and not
    ''' fetched again while the form is open.
    ''' </summary>
    Dim REPORTS As New System.Data.DataSet
    ''' <summary>
    ''' Tile bounds saved by ExpandChart just before a chart is docked to fill the form, and
    ''' restored when it is undocked. There is one set of bounds, so one expanded chart at a time
    ''' can be put back in place.
    ''' </summary>
    Dim chartLocation As Point
    Dim chartWidth As Integer
    Dim chartHeight As Integer
    ''' <summary>
    ''' Axis-title font applied by SetupChart1 to both axes of Chart1's first chart area.
    ''' </summary>
    Dim fntChart As New Font("Tahoma", 8.25)
    Dim angle As Integer = 0
    ''' <summary>
    ''' Print cursor used by PrintPage: the number of the next chart to print. It starts at 1, moves
    ''' up one per page and goes back to 1 after Chart6, so each print job starts again at Chart1.
    ''' </summary>
    Dim chartCount As Integer = 1

    Private Sub frmPerformanceStats_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Quit and Escape make the same Dispose call directly.
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Order matters: the form takes its height from the main form, the report tables are created,
    ''' and the month pickers are filled, which builds the charts. Only after that does it write six
    ''' HTML pages, each with one chart drawn by the Google visualization library.
    ''' </summary>
    Private Sub frmPerformanceStats_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pageHead As String = String.Empty
        Dim PageFoot As String = String.Empty
        Dim pageLink As String = String.Empty
        Dim chartType As String = String.Empty
        Dim setOnLoadDef As String = String.Empty
        Dim googleDef As String = String.Empty
        ' Keeps the form 20 pixels shorter than the main form so it fits inside it.
        Me.Height = frmMain.Height - 20
        ' Must run before SetComboMonths, because setting each picker's SelectedIndex raises
        ' cmbMonth_SelectedIndexChanged, and that queries these tables straight away. Without them
        ' the setup code would find no table to select from.
        CreateChartDataSet()
        SetComboMonths()

        ' The page pieces are shared by all six files. pageHead opens the document and a script
        ' block that loads the corechart package. setOnLoadDef names the draw function to run once
        ' the package is ready. PageFoot closes the script and opens the body. chartType is the
        ' div the chart draws into, and pageLink closes body and html. Every file is printed in
        ' that order.
        pageHead = "<html>"
        pageHead &= "<head>"
        ' Asks Internet Explorer, and browser controls built on it, to render the page in IE 9
        ' document mode.
        pageHead &= "<meta http-equiv=""X-UA-Compatible"" content=""IE=9"">"
        pageHead &= "<script type=""text/javascript"" src=""https://www.google.com/jsapi""></script>"
        pageHead &= "<script type=""text/javascript"">"
        pageHead &= "google.load(""visualization"", ""1"", {packages:[""corechart""]});"
        setOnLoadDef = "google.setOnLoadCallback(drawChart);"
        PageFoot = "</script>"
        PageFoot &= "</head>"
        PageFoot &= "<body>"
        pageLink = "</body>"
        pageLink &= "</html>"

        ' Defines the first draw function. It builds a data table whose first row holds the column
        ' headers and whose other rows are fixed values, then draws a bar chart into chart_div.
        ' The id passed to getElementById must equal the div id written into chartType.
        googleDef &= "function drawChart() {"
        googleDef &= "var data = google.visualization.arrayToDataTable(["
        googleDef &= "          ['PC Name', 'AC+', 'VRM'],"
        googleDef &= "          ['Desk A',  10,      4],"
        googleDef &= "          ['Desk B',  11,      6],"
        googleDef &= "          ['Desk C',  60,       56],"
        googleDef &= "          ['Desk D',  2,      0]"
        googleDef &= "        ]);"
        googleDef &= "var options = {"
        googleDef &= "title:  'Catalogue User Performance',"
        googleDef &= "vAxis: {title: 'PC Name',  titleTextStyle: {color: 'red', italic: false }}"
        googleDef &= "};"
        googleDef &= "var chart = new google.visualization.BarChart(document.getElementById('chart_div'));"
        googleDef &= "chart.draw(data, options);"
        googleDef &= "}"
        ' Fixed 280 by 160 pixel box; the chart library sizes the drawing to this div.
        chartType = "<div id=""chart_div"" style=""width: 280px; height: 160px;""></div>"


        Dim fileNum As Long
        ' FreeFile returns the next file number not in use. FileOpen in Output mode creates the
        ' file or truncates an existing one. The folder must already exist, or FileOpen raises an
        ' error.
        fileNum = FreeFile()
        FileOpen(fileNum, "c:\aconline\pcstats.html", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

        ' Print writes the text with no line break after it, so each generated page is a single
        ' line of HTML.
        Print(fileNum, pageHead)
        Print(fileNum, setOnLoadDef)
        Print(fileNum, googleDef)
        Print(fileNum, PageFoot)
        Print(fileNum, chartType)
        Print(fileNum, pageLink)

        ' Closing frees the file number, so the next FreeFile call can hand out the same number
        ' for the following page.
        FileClose(fileNum)

        '=====================================================================================================

        setOnLoadDef = "google.setOnLoadCallback(drawChart1);"

        ' The second page reuses pageHead, PageFoot and pageLink unchanged and replaces only the
        ' callback name, the draw function and the div. drawChart1 draws a column chart into
        ' chart1_div. Its first row is the header pair and each later row is a two-digit label
        ' with a count.
        googleDef = "function drawChart1() {"
        googleDef &= " var data1 = google.visualization.arrayToDataTable(["
        googleDef &= "['Year', 'Lookups'],"
        googleDef &= "['94',  1],"


        googleDef &= "['95',  1],"

        googleDef &= "['96',  2],"

        googleDef &= "['97',  4],"

        googleDef &= "['98',  6],"

        googleDef &= "['99',  12],"

        googleDef &= "['00',  14],"

        googleDef &= "['01',  16],"

        googleDef &= "['02',  14],"

        googleDef &= "['03',  15],"

        googleDef &= "['04',  13],"

        googleDef &= "['05',  5],"

        googleDef &= "['06',  3],"

        googleDef &= "['07',  2],"

        googleDef &= "['08',  2],"

        googleDef &= "['09',  0],"

        googleDef &= "['10',  1]"

        googleDef &= "]);"
        googleDef &= "var options1 = {"
        ' groupWidth "29%" makes each column take 29 percent of its slot, so the bars are narrow
        ' with wide gaps.
        googleDef &= "title:  'Vehicle Year Analysis', bar: {groupWidth: ""29%""},"
        googleDef &= "hAxis: {title: 'Year', titleTextStyle: {color: 'red', italic:false }}"
        googleDef &= "};"
        googleDef &= "var chart1 = new google.visualization.ColumnChart(document.getElementById('chart1_div'));"
        googleDef &= "chart1.draw(data1, options1);"
        googleDef &= "}"
        chartType = "<div id=""chart1_div"" style=""width: 280px; height: 160px;""></div>"

        ' Same open, print and close pattern as the first page, written to a second file name.
        fileNum = FreeFile()
        FileOpen(fileNum, "c:\aconline\pcstats2.html", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)


        Print(fileNum, pageHead)
        Print(fileNum, setOnLoadDef)
        Print(fileNum, googleDef)
        Print(fileNum, PageFoot)
        Print(fileNum, chartType)
        Print(fileNum, pageLink)

        FileClose(fileNum)
        '=========================================================================================================
        setOnLoadDef = "google.setOnLoadCallback(drawChart2);"

        ' The third page draws a line chart of counts against two-digit hour labels. curveType
        ' 'function' smooths the line between points instead of joining them with straight
        ' segments.
        googleDef = "function drawChart2() {"
        googleDef &= "var data2 = google.visualization.arrayToDataTable(["
        googleDef &= "['Time', 'Catalogue Lookups'],"
        googleDef &= "['07',  7],"
        googleDef &= "['08',  93],"
        googleDef &= "['09',  89],"
        googleDef &= "['10',  83],"
        googleDef &= "['11',  71],"
        googleDef &= "['12',  63],"
        googleDef &= "['13',  55],"
        googleDef &= "['14',  41],"
        googleDef &= "['15',  22],"
        googleDef &= "['16',  14],"
        googleDef &= "['17',  5],"
        googleDef &= "['18',  1]"
        googleDef &= "]);"
        googleDef &= "var options2 = {"
        googleDef &= "title:  'Hourly Lookup Analysis',"
        googleDef &= "curveType: 'function',"
        googleDef &= "hAxis: {title: 'Hour', titleTextStyle: {color: 'red', italic:false }}"
        googleDef &= "};"
        googleDef &= "var chart2 = new google.visualization.LineChart(document.getElementById('chart2_div'));"
        googleDef &= "chart2.draw(data2, options2);"
        googleDef &= "      }"


        chartType = "<div id=""chart2_div"" style=""width: 280px; height: 160px;""></div>"

        fileNum = FreeFile()
        ' Third output file; FileOpen again overwrites any copy left by an earlier load.
        FileOpen(fileNum, "c:\aconline\pcstats3.html", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)


        Print(fileNum, pageHead)
        Print(fileNum, setOnLoadDef)
        Print(fileNum, googleDef)
        Print(fileNum, PageFoot)
        Print(fileNum, chartType)
        Print(fileNum, pageLink)

        FileClose(fileNum)

        '========================================================================================================
        setOnLoadDef = "google.setOnLoadCallback(drawChart3);"

        ' The fourth page is a 3D pie with slice labels drawn on the slices. Keys in the slices
        ' map are zero-based positions among the data rows, and offset pulls a slice out by that
        ' fraction of the radius. For example, key 1 is the second data row, 'Discs', which is
        ' moved out by 0.2.
        googleDef = "function drawChart3() {"
        googleDef &= "    var data3 = google.visualization.arrayToDataTable(["
        googleDef &= "['Product Group', 'Total Lookups'],"
        googleDef &= "['Filters',     21],"
        googleDef &= "['Discs',      19],"
        googleDef &= "['Pads',  22],"
        googleDef &= "['Susp.', 17],"
        googleDef &= "['Hydr.', 14],"
        googleDef &= "['Oils', 11],"
        googleDef &= "['Plugs', 4],"
        googleDef &= "['Belts',    2]"
        googleDef &= "]);"
        googleDef &= "    var options3 = {"
        googleDef &= "title:  'Product Group Analysis',"
        googleDef &= "is3D: true,"
        googleDef &= " pieSliceText:  'label',"
        googleDef &= "          slices: {  1: {offset: 0.2},"
        googleDef &= "                    2: {offset: 0.3},"
        googleDef &= "                    5: {offset: 0.4},"
        googleDef &= "                    8: {offset: 0.5},"
        googleDef &= "}"
        googleDef &= " };"
        googleDef &= "    var chart3 = new google.visualization.PieChart(document.getElementById('chart3_div'));"
        googleDef &= "    chart3.draw(data3, options3);"
        googleDef &= "}"
        chartType = "<div id=""chart3_div"" style=""width: 280px; height: 160px;""></div>"
        fileNum = FreeFile()
        FileOpen(fileNum, "c:\aconline\pcstats4.html", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)


        Print(fileNum, pageHead)
        Print(fileNum, setOnLoadDef)
        Print(fileNum, googleDef)
        Print(fileNum, PageFoot)
        Print(fileNum, chartType)
        Print(fileNum, pageLink)

        FileClose(fileNum)

        '========================================================================================================
        setOnLoadDef = "google.setOnLoadCallback(drawChart4);"

        ' The fifth page uses the same pie layout with eight fixed rows. Here the rows at
        ' zero-based positions 3, 4, 6 and 7 are pulled out, by 0.2 up to 0.5.
        googleDef = "function drawChart4() {"
        googleDef &= "    var data4 = google.visualization.arrayToDataTable(["
        googleDef &= "['Vehicle', 'Total'],"
        googleDef &= "['Ford Escort', 21],"
        googleDef &= "['Fiat Punto', 15],"
        googleDef &= "['Ford Focus', 13],"
        googleDef &= "['Vauxhall Corsa', 11],"
        googleDef &= "['Vauxhall Vectra', 11],"
        googleDef &= "['Renault Clio', 9],"
        googleDef &= "['Audi A4',  6],"
        googleDef &= "['Vauxhall Astra',  5]"
        googleDef &= "]);"
        googleDef &= "    var options4 = {"
        googleDef &= "title:  'Vehicles Analysis',"
        googleDef &= "is3D: true,"
        googleDef &= " pieSliceText:  'label',"
        googleDef &= "          slices: {  3: {offset: 0.2},"
        googleDef &= "                    4: {offset: 0.3},"
        googleDef &= "                    6: {offset: 0.4},"
        googleDef &= "                    7: {offset: 0.5},"
        googleDef &= "}"
        googleDef &= " };"
        googleDef &= "    var chart4 = new google.visualization.PieChart(document.getElementById('chart4_div'));"
        googleDef &= "    chart4.draw(data4, options4);"
        googleDef &= "}"
        chartType = "<div id=""chart4_div"" style=""width: 280px; height: 160px;""></div>"
        fileNum = FreeFile()
        FileOpen(fileNum, "c:\aconline\pcstats5.html", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)


        Print(fileNum, pageHead)
        Print(fileNum, setOnLoadDef)
        Print(fileNum, googleDef)
        Print(fileNum, PageFoot)
        Print(fileNum, chartType)
        Print(fileNum, pageLink)

        FileClose(fileNum)

        '=======================================================================================================
        setOnLoadDef = "google.setOnLoadCallback(drawChart5);"

        ' The sixth page is the same pie layout again, with combined labels and pulled-out slices
        ' at positions 1, 3, 4 and 8.
        googleDef = "function drawChart5() {"
        googleDef &= "    var data5 = google.visualization.arrayToDataTable(["
        googleDef &= "['Vehicle/Sub Group', 'Total'],"
        googleDef &= "['Ford Escort Filters', 15],"
        googleDef &= "['Fiat Punto Pads', 13],"
        googleDef &= "['Ford Focus Discs', 11],"
        googleDef &= "['Vauxhall Corsa Wipers', 8],"
        googleDef &= "['Vauxhall Vectra Springs', 6],"
        googleDef &= "['Renault Clio Plugs', 4],"
        googleDef &= "['Audi A4 Belts',  2],"
        googleDef &= "['Vauxhall Astra Electrical',  1]"
        googleDef &= "]);"
        googleDef &= "    var options5 = {"
        googleDef &= "title:  'Vehicle/Product Analysis',"
        googleDef &= "is3D: true,"
        googleDef &= " pieSliceText:  'label',"
        googleDef &= "          slices: {  1: {offset: 0.2},"
        googleDef &= "                    3: {offset: 0.3},"
        googleDef &= "                    4: {offset: 0.4},"
        googleDef &= "                    8: {offset: 0.5},"
        googleDef &= "}"
        googleDef &= " };"
        googleDef &= "    var chart5 = new google.visualization.PieChart(document.getElementById('chart5_div'));"
        googleDef &= "    chart5.draw(data5, options5);"
        googleDef &= "}"
        chartType = "<div id=""chart5_div"" style=""width: 280px; height: 160px;""></div>"
        fileNum = FreeFile()
        FileOpen(fileNum, "c:\aconline\pcstats6.html", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)


        Print(fileNum, pageHead)
        Print(fileNum, setOnLoadDef)
        Print(fileNum, googleDef)
        Print(fileNum, PageFoot)
        Print(fileNum, chartType)
        Print(fileNum, pageLink)

        FileClose(fileNum)
    End Sub

    Private Sub Web1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

    End Sub

    ''' <summary>
    ''' Scales a w by h box to fit inside browserWidth by browserHeight while keeping its shape. It
    ''' fills the longer side first and falls back to the other side if that overflows. Example:
    ''' w=800, h=600 in a 400 by 250 box gives newX=400, ratio 0.75 and newY=300. That exceeds 250,
    ''' so newY=250 and newX=Floor(250/0.75)=333, returning {333, 250}.
    ''' </summary>
    Function CalculateDisplaySize(ByVal browserWidth As Integer, ByVal browserHeight As Integer, ByVal w As Integer, ByVal h As Integer) As Integer()
        ' The result starts as the unscaled size, so if any step throws, for example w=h=0 where
        ' 0/0 is not a number and cannot become an Integer, the caller gets w and h back
        ' unchanged.
        Dim RetVal(1) As Integer
        RetVal(0) = w
        RetVal(1) = h

        Dim newY As Integer = h
        Dim newX As Integer = w
        Dim scaleRatio As Double = 0
        Try
            ' First try width to window, then go to height
            ' if required
            If (w >= h) Then
                newX = browserWidth
                scaleRatio = (h / w)
                ' Math.Floor returns a Double, which is narrowed to Integer on assignment.
                newY = System.Math.Floor(browserWidth * scaleRatio)

                If (newY > browserHeight) Then ' then go to height
                    newY = browserHeight
                    newX = System.Math.Floor(browserHeight / scaleRatio)
                End If

            Else
                ' Start with the height
                newY = browserHeight
                scaleRatio = (w / h)
                ' Portrait case: the ratio is width over height, so dividing by it in the overflow
                ' branch reverses the scaling.
                newX = System.Math.Floor(browserHeight * scaleRatio)

                If (newX > browserWidth) Then ' then go to the width
                    newX = browserWidth
                    newY = System.Math.Floor(browserWidth / scaleRatio)
                End If

            End If
            ' Set the response
            RetVal(0) = newX
            RetVal(1) = newY

        Catch ex As Exception

        End Try

        Return RetVal
    End Function

    ''' <summary>
    ''' Rebuilds Chart1 with two cylinder-style bar series over four fixed desk labels, filled with
    ''' random values. Clearing the series first makes repeated calls replace the chart rather than
    ''' add to it.
    ''' </summary>
    Private Sub SetupChart1()
        Dim TotalPC2 As Double = 0
        Dim TotalPC1 As Double = 0

        Try
            Chart1.Series.Clear()

            TotalPC1 = 0
            TotalPC2 = 0

            'Create a list of data inside this series .
            Dim Performance As New List(Of String)
            Performance.Add("Desk A")
            Performance.Add("Desk B")
            Performance.Add("Desk C")
            Performance.Add("Desk D")

            'Display all children of this series by different point(Column) .
            Chart1.Series.Add("Data")
            Chart1.Series("Data").ChartType = DataVisualization.Charting.SeriesChartType.Bar
            Chart1.Series("Data")("DrawingStyle") = "Cylinder"
            Chart1.Series.Add("VRM")
            Chart1.Series("VRM").ChartType = DataVisualization.Charting.SeriesChartType.Bar
            Chart1.Series("VRM")("DrawingStyle") = "Cylinder"

            For Each xValue In Performance
                ' Rnd with a positive argument returns the next random number in [0, 1), so each
                ' bar is a value from 0 up to but not including 100. Points.Add returns the new
                ' point, which is how the axis label is set in the same statement.
                Chart1.Series("Data").Points.Add(New Double() {Rnd(100) * 100}).AxisLabel = xValue
                TotalPC2 = TotalPC2 + Rnd(100) * 100
                Chart1.Series("VRM").Points.Add(New Double() {Rnd(100) * 100}).AxisLabel = xValue
                TotalPC1 = TotalPC1 + Rnd(100) * 100

                ' The newly added point is always the last one, so Count - 1 addresses it. #VAL is
                ' a chart keyword replaced by the point's Y value when the tooltip is shown.
                Chart1.Series("Data").Points(Chart1.Series("Data").Points.Count - 1).ToolTip = xValue & "\nAC+: #VAL"
                Chart1.Series("VRM").Points(Chart1.Series("VRM").Points.Count - 1).ToolTip = xValue & "\nVRM: #VAL"
            Next
            Chart1.Series("Data").LegendToolTip = "Data Total: " & TotalPC2
            Chart1.Series("VRM").LegendToolTip = "VRM Total: " & TotalPC1
            Chart1.ChartAreas(0).AxisX.TitleFont = fntChart
            Chart1.ChartAreas(0).AxisY.TitleFont = fntChart

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds Chart2 for the month in cmbMonth2. It creates a single series named "Default", sets
    ''' its look, and adds one point per SubGroup with the summed Count. Any exception is swallowed,
    ''' which can leave the chart with the series but only some of its points.
    ''' </summary>
    Private Sub SetupChart2()
        Dim CurrentClass As Object
        Dim GroupByData As Object


        Try
            Chart2.Series.Clear()
            ' Fetched before the series exists, so the first display of a month may wait on the
            ' web service call inside GetChartData.
            Dim currentData() As DataRow = GetChartData("Chart2")

            Chart2.Series.Add("Default")
            ' With no chart type chosen, the chart shows as a 3D pie. Otherwise the combo's
            ' handler is called directly, and it applies the chosen type to every series of the
            ' chart. That is why it must run after Series.Add.
            If cmbChart2.Text = "" Then
                Chart2.Series("Default").ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Chart2.ChartAreas(0).Area3DStyle.Enable3D = True
            Else
                cmbChart_SelectedIndexChanged(cmbChart2, Nothing)
            End If

            ' Custom properties are set whatever the chart type. cmbChart_SelectedIndexChanged
            ' changes only ChartType, Palette, legend visibility and 3D, so these remain in place
            ' if the type is later switched.
            Chart2.Series("Default")("PieDrawingStyle") = "SoftEdge"
            Chart2.Series("Default")("PieLabelStyle") = "Outside"
            Chart2.Series("Default")("DoughnutRadius") = "60"
            Chart2.Series("Default")("DrawingStyle") = "Cylinder"

            ' Count is stored as text, because the table columns have no type, so CInt converts it
            ' before summing. A non-numeric Count throws and ends the setup. Rows whose product
            ' code matched nothing have no SubGroup and form one group with a Nothing key.
            ' Example: rows (Pads,"3"), (Pads,"4"), (Discs,"2") give the points Pads=7 and
            ' Discs=2.
            GroupByData = From row In currentData _
                          Group row By SubGroup = row.Field(Of String)("SubGroup") Into TempGrp = Group _
                          Select SubGroup, Total = TempGrp.Sum(Function(r) CInt(r.Field(Of String)("Count")))

            ' GroupByData and CurrentClass are typed Object, so SubGroup and Total are read by
            ' late binding from the anonymous query type.
            For Each CurrentClass In GroupByData
                Chart2.Series("Default").Points.AddXY(CurrentClass.SubGroup, CurrentClass.Total)
                ' #PERCENT is replaced by the point's share of the series total, so a tooltip
                ' reads the group name followed by its percentage.
                Chart2.Series("Default").Points(Chart2.Series("Default").Points.Count - 1).ToolTip = CurrentClass.SubGroup & "\nPercent: #PERCENT"
            Next
            Chart2.Series("Default").LegendToolTip = "Total: #VAL"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild as SetupChart2, for Chart4 and cmbMonth4, grouping the month's product rows by
    ''' ProductGroup.
    ''' </summary>
    Private Sub SetupChart4()
        Dim CurrentClass As Object
        Dim GroupByData As Object
        Try
            Chart4.Series.Clear()
            Dim currentData() As DataRow = GetChartData("Chart4")

            Chart4.Series.Add("Default")

            If cmbChart4.Text = "" Then
                Chart4.Series("Default").ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Chart4.ChartAreas(0).Area3DStyle.Enable3D = True
            Else
                cmbChart_SelectedIndexChanged(cmbChart4, Nothing)
            End If

            Chart4.Series("Default")("PieDrawingStyle") = "SoftEdge"
            Chart4.Series("Default")("PieLabelStyle") = "Outside"
            Chart4.Series("Default")("DoughnutRadius") = "60"
            Chart4.Series("Default")("DrawingStyle") = "Cylinder"

            GroupByData = From row In currentData _
                          Group row By ProductGroup = row.Field(Of String)("ProductGroup") Into TempGrp = Group _
                          Select ProductGroup, Total = TempGrp.Sum(Function(r) CInt(r.Field(Of String)("Count")))

            For Each CurrentClass In GroupByData
                Chart4.Series("Default").Points.AddXY(CurrentClass.ProductGroup, CurrentClass.Total)
                Chart4.Series("Default").Points(Chart4.Series("Default").Points.Count - 1).ToolTip = CurrentClass.ProductGroup & "\nPercent: #PERCENT"
            Next
            Chart4.Series("Default").LegendToolTip = "Total: #VAL"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild for Chart5 and cmbMonth5, with one point per Make summed over all of its
    ''' models.
    ''' </summary>
    Private Sub SetupChart5()
        Dim CurrentClass As Object
        Dim GroupByData As Object

        Try
            Chart5.Series.Clear()
            Dim currentData() As DataRow = GetChartData("Chart5")

            Chart5.Series.Add("Default")

            If cmbChart5.Text = "" Then
                Chart5.Series("Default").ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Chart5.ChartAreas(0).Area3DStyle.Enable3D = True
            Else
                cmbChart_SelectedIndexChanged(cmbChart5, Nothing)
            End If

            Chart5.Series("Default")("PieDrawingStyle") = "SoftEdge"
            Chart5.Series("Default")("PieLabelStyle") = "Outside"
            Chart5.Series("Default")("DoughnutRadius") = "60"
            Chart5.Series("Default")("DrawingStyle") = "Cylinder"

            GroupByData = From row In currentData _
                          Group row By Make = row.Field(Of String)("Make") Into TempGrp = Group _
                          Select Make, Total = TempGrp.Sum(Function(r) CInt(r.Field(Of String)("Count")))

            For Each CurrentClass In GroupByData
                Chart5.Series("Default").Points.AddXY(CurrentClass.Make, CurrentClass.Total)
                Chart5.Series("Default").Points(Chart5.Series("Default").Points.Count - 1).ToolTip = CurrentClass.Make & "\nPercent: #PERCENT"
            Next
            Chart5.Series("Default").LegendToolTip = "Total: #VAL"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild for Chart6 and cmbMonth6. The Make column here already holds make and model
    ''' joined by a space, so each point is one make-and-model pair, exposed under the name
    ''' MakeModel.
    ''' </summary>
    Private Sub SetupChart6()
        Dim CurrentClass As Object
        Dim GroupByData As Object

        Try
            Chart6.Series.Clear()

            Dim currentData() As DataRow = GetChartData("Chart6")
            Chart6.Series.Add("Default")
            If cmbChart6.Text = "" Then
                Chart6.Series("Default").ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Chart6.ChartAreas(0).Area3DStyle.Enable3D = True
            Else
                cmbChart_SelectedIndexChanged(cmbChart6, Nothing)
            End If

            Chart6.Series("Default")("PieDrawingStyle") = "SoftEdge"
            Chart6.Series("Default")("PieLabelStyle") = "Outside"
            Chart6.Series("Default")("DoughnutRadius") = "60"
            Chart6.Series("Default")("DrawingStyle") = "Cylinder"

            GroupByData = From row In currentData _
                          Group row By MakeModel = row.Field(Of String)("Make") Into TempGrp = Group _
                          Select MakeModel, Total = TempGrp.Sum(Function(r) CInt(r.Field(Of String)("Count")))

            For Each CurrentClass In GroupByData
                Chart6.Series("Default").Points.AddXY(CurrentClass.MakeModel, CurrentClass.Total)
                Chart6.Series("Default").Points(Chart6.Series("Default").Points.Count - 1).ToolTip = CurrentClass.MakeModel & "\nPercent: #PERCENT"
            Next
            Chart6.Series("Default").LegendToolTip = "Total: #VAL"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hover feedback for the four data-driven charts. Each move first resets every point to opaque
    ''' with no marker, then marks the point under the mouse, or the whole series for a legend entry
    ''' without a point, with a 25 percent hatch and half transparency. Errors are swallowed, so a
    ''' hit on a part with no series changes nothing further.
    ''' </summary>
    Private Sub Chart_MouseMove(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles Chart6.MouseMove, Chart5.MouseMove, Chart4.MouseMove, Chart2.MouseMove

        Try
            Dim selectedChart As DataVisualization.Charting.Chart = DirectCast(sender, DataVisualization.Charting.Chart)
            Dim chartType As String = ""

            Dim hrResult As DataVisualization.Charting.HitTestResult = selectedChart.HitTest(e.X, e.Y)

            With selectedChart
                ' Turns palette colours into explicit point colours. Without this, p.Color could
                ' still be empty and the alpha changes below would have nothing to work on.
                .ApplyPaletteColors()

                For Each ds As DataVisualization.Charting.Series In .Series
                    For Each p As DataVisualization.Charting.DataPoint In ds.Points
                        ' Exploded points keep their hatch and white secondary colour, so the
                        ' selection mark set by Chart_MouseDown survives mouse movement.
                        If Not p.CustomProperties = "Exploded=true" Then
                            p.BackSecondaryColor = Color.Black
                            p.BackHatchStyle = DataVisualization.Charting.ChartHatchStyle.None
                        End If
                        p.BorderWidth = 2
                        ' Restores full opacity, undoing the alpha of 127 set on the previous
                        ' move; the colour channels themselves are kept.
                        p.Color = Color.FromArgb(255, p.Color)
                        p.MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                        p.MarkerSize = 0
                    Next

                    ' Remembers that the chart has a line or spline series. The hovered point then
                    ' also gets a circle marker, since a line has no area for the hatch to show
                    ' on.
                    If ds.ChartType = DataVisualization.Charting.SeriesChartType.Line OrElse _
                       ds.ChartType = DataVisualization.Charting.SeriesChartType.Spline Then
                        chartType = "Line"
                    End If
                Next

                If (hrResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint) Or _
                   (hrResult.ChartElementType = DataVisualization.Charting.ChartElementType.LegendItem) Then

                    Me.Cursor = Cursors.Hand

                    Dim dp As DataVisualization.Charting.DataPoint

                    ' PointIndex is -1 when the hit is a legend entry for a whole series, as for
                    ' bar or line types; that case highlights every point of the series instead.
                    If hrResult.PointIndex > -1 Then
                        dp = .Series(hrResult.Series.Name).Points(hrResult.PointIndex)

                        If chartType = "Line" Then
                            dp.MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                            dp.MarkerSize = 10
                        End If
                        dp.BackSecondaryColor = Color.White
                        dp.BackHatchStyle = DataVisualization.Charting.ChartHatchStyle.Percent25
                        dp.BorderWidth = 2
                        ' Alpha 127 makes the hovered point about half transparent; the next move
                        ' sets it back to 255.
                        dp.Color = Color.FromArgb(127, dp.Color)
                    Else
                        Dim ds As DataVisualization.Charting.Series = .Series(hrResult.Series.Name)
                        For Each p In ds.Points
                            p.BackSecondaryColor = Color.White
                            p.BackHatchStyle = DataVisualization.Charting.ChartHatchStyle.Percent25
                            p.BorderWidth = 2
                            p.Color = Color.FromArgb(127, p.Color)
                        Next
                    End If
                Else
                    Me.Cursor = Cursors.Default
                End If
            End With
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' A click on a point or legend entry of a main series shows a drill-down area for that point
    ''' and explodes the point. Clicking the same exploded point again collapses it and drops the
    ''' drill-down area. A click that hits no series toggles the chart between tile and full size
    ''' through ExpandChart.
    ''' </summary>
    Private Sub Chart_MouseDown(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.MouseEventArgs) _
       Handles Chart6.MouseDown, Chart5.MouseDown, Chart4.MouseDown, Chart2.MouseDown
        Dim Expanded As Boolean
        Dim dp As DataVisualization.Charting.DataPoint

        Dim selectedChart As DataVisualization.Charting.Chart = DirectCast(sender, DataVisualization.Charting.Chart)
        Dim hrResult As DataVisualization.Charting.HitTestResult = selectedChart.HitTest(e.X, e.Y)

        Dim selectedSeries As DataVisualization.Charting.Series = hrResult.Series

        If selectedSeries IsNot Nothing Then
            ' PointIndex is used without a range check, so it is read as soon as a series was hit.
            dp = selectedSeries.Points(hrResult.PointIndex)

            ' Clicks inside the drill-down series do not drill further; they only change which
            ' detail slice is exploded.
            If selectedSeries.Name <> "SubArea" Then
                ' At most one drill-down area exists at a time. It is always series 1 and chart
                ' area 1, so it is removed before a new one is added.
                If selectedChart.ChartAreas.Count > 1 Then
                    selectedChart.Series.RemoveAt(1)
                    selectedChart.ChartAreas.RemoveAt(1)
                End If

                Select Case selectedChart.Name
                    Case "Chart2"
                        ' The setup code added points with a string X value, which the chart
                        ' stores as the point's AxisLabel; that label is the group name used to
                        ' filter the detail rows.
                        AddSubChart2(dp.AxisLabel)
                    Case "Chart4"
                        AddSubChart4(dp.AxisLabel)
                    Case "Chart5"
                        AddSubChart5(dp.AxisLabel)
                    Case "Chart6"
                        AddSubChart6(dp.AxisLabel)
                End Select
            End If

            If (hrResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint) OrElse _
                (hrResult.ChartElementType = DataVisualization.Charting.ChartElementType.LegendItem) Then

                ' Read before the loop below clears CustomProperties; reversing the order would
                ' make every click look like a first click.
                Expanded = (selectedSeries.Points(hrResult.PointIndex).CustomProperties = "Exploded=true")
                ' Resets every point in the clicked series, so only one point per series is
                ' exploded and bold at a time.
                For Each dp In selectedSeries.Points
                    dp.Font = New Font(dp.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
                    dp.CustomProperties = ""
                    dp.BackSecondaryColor = Color.Black
                    dp.BackHatchStyle = DataVisualization.Charting.ChartHatchStyle.None
                Next

                ' Exploded=true pulls a pie or doughnut slice out from the centre; the hatch and
                ' bold font mark it for the other chart types.
                If Not Expanded Then
                    dp = selectedSeries.Points(hrResult.PointIndex)

                    dp.BackSecondaryColor = Color.White
                    dp.BackHatchStyle = DataVisualization.Charting.ChartHatchStyle.Percent25
                    dp.Font = New Font(dp.Font.FontFamily, Me.Font.Size, FontStyle.Bold)
                    dp.CustomProperties = "Exploded=true"
                Else
                    ' Second click on an exploded point. It removes the drill-down area that was
                    ' just added above, leaving the chart as it was before the first click.
                    If (selectedChart.ChartAreas.Count > 1) And (selectedSeries.Name <> "SubArea") Then
                        selectedChart.Series.RemoveAt(1)
                        selectedChart.ChartAreas.RemoveAt(1)
                    End If
                End If
            End If
        Else
            ExpandChart(selectedChart)
        End If
    End Sub

    ''' <summary>
    ''' Adds a second chart area holding a series named "SubArea". The series takes its chart type
    ''' and 3D setting from the main chart, and gets one point per stored row for the clicked
    ''' SubGroup and the month in cmbMonth2. Each point is labelled with make, model and year.
    ''' </summary>
    Private Sub AddSubChart2(ByVal SubGroup As String)
        Dim RowData As DataRow
        Dim SelectedData As DataRow()

        Dim LookupData As String

        Chart2.ChartAreas.Add("SubChart")   'Add new created chartArea into chart.
        ' Series.Add returns the new series, so its type is set in the same statement. It becomes
        ' series 1 because the setup left only "Default" as series 0.
        Chart2.Series.Add("SubArea").ChartType = Chart2.Series(0).ChartType 'Create a series in new ChartArea.

        ' Binds the new series to the new area; without this it would draw into the first area
        ' together with the main series.
        Chart2.Series(1).ChartArea = Chart2.ChartAreas(1).Name

        Chart2.ChartAreas(1).Area3DStyle.Enable3D = Chart2.ChartAreas(0).Area3DStyle.Enable3D

        Chart2.Series("SubArea")("PieDrawingStyle") = "SoftEdge"
        Chart2.Series("SubArea")("PieLabelStyle") = "Outside"
        Chart2.Series("SubArea")("DoughnutRadius") = "60"
        Chart2.Series("SubArea")("DrawingStyle") = "Cylinder"
        Chart2.Series("SubArea").Palette = DataVisualization.Charting.ChartColorPalette.BrightPastel
        ' Applies the BrightPastel palette so the detail points get explicit colours, which the
        ' hover code then changes.
        Chart2.ApplyPaletteColors()

        ' Single quotes in the group name are doubled so the DataTable.Select expression still
        ' parses. For example, O'Neil becomes O''Neil inside the quoted value.
        SelectedData = REPORTS.Tables("YearAnalysis").Select("SubGroup = '" & Replace(SubGroup, "'", "''") & "' and Month ='" & cmbMonth2.Text & "'")

        For Each RowData In SelectedData
            LookupData = RowData("Make") & ", " & RowData("Model") & ", " & RowData("Year")
            Chart2.Series(1).Points.AddXY(LookupData, RowData("Count"))
            Chart2.Series(1).Points(Chart2.Series(1).Points.Count - 1).ToolTip = LookupData & "\nTotal: #VAL"
        Next

        ' Keeps the legend limited to the main series' points.
        Chart2.Series("SubArea").IsVisibleInLegend = False
        ' Must come after the area is added, because FormatSubChart styles ChartAreas(1).
        FormatSubChart(Chart2)
    End Sub

    ''' <summary>
    ''' Same drill-down pattern for Chart4. It shows one point per SubGroup row of the clicked
    ''' product group for the month in cmbMonth4.
    ''' </summary>
    Private Sub AddSubChart4(ByVal ProductGroup As String)
        Dim RowData As DataRow
        Dim SelectedData As DataRow()

        Dim LookupData As String

        Chart4.ChartAreas.Add("SubChart")   'Add new created chartArea into chart.
        Chart4.Series.Add("SubArea").ChartType = Chart4.Series(0).ChartType 'Create a series in new ChartArea.

        Chart4.Series(1).ChartArea = Chart4.ChartAreas(1).Name

        Chart4.ChartAreas(1).Area3DStyle.Enable3D = Chart4.ChartAreas(0).Area3DStyle.Enable3D

        Chart4.Series("SubArea")("PieDrawingStyle") = "SoftEdge"
        Chart4.Series("SubArea")("PieLabelStyle") = "Outside"
        Chart4.Series("SubArea")("DoughnutRadius") = "60"
        Chart4.Series("SubArea")("DrawingStyle") = "Cylinder"
        Chart4.Series("SubArea").Palette = DataVisualization.Charting.ChartColorPalette.BrightPastel
        Chart4.ApplyPaletteColors()

        ' Filters on both the group and the month, because rows of every month fetched so far are
        ' kept in the same table.
        SelectedData = REPORTS.Tables("ProdGrpAnalysis").Select("ProductGroup = '" & Replace(ProductGroup, "'", "''") & "' and Month ='" & cmbMonth4.Text & "'")

        For Each RowData In SelectedData
            LookupData = RowData("SubGroup")
            Chart4.Series(1).Points.AddXY(LookupData, RowData("Count"))
            Chart4.Series(1).Points(Chart4.Series(1).Points.Count - 1).ToolTip = LookupData & "\nTotal: #VAL"
        Next

        Chart4.Series("SubArea").IsVisibleInLegend = False
        ' Series-level tooltip, used by any point that has no tooltip of its own.
        Chart4.Series("SubArea").ToolTip = "Total: #VAL"
        FormatSubChart(Chart4)
    End Sub

    ''' <summary>
    ''' Same drill-down pattern for Chart5. It shows one point per Model row of the clicked make for
    ''' the month in cmbMonth5.
    ''' </summary>
    Private Sub AddSubChart5(ByVal Make As String)
        Dim RowData As DataRow
        Dim SelectedData As DataRow()

        Dim LookupData As String

        Chart5.ChartAreas.Add("SubChart")   'Add new created chartArea into chart.
        Chart5.Series.Add("SubArea").ChartType = Chart5.Series(0).ChartType 'Create a series in new ChartArea.

        Chart5.Series(1).ChartArea = Chart5.ChartAreas(1).Name

        Chart5.ChartAreas(1).Area3DStyle.Enable3D = Chart5.ChartAreas(0).Area3DStyle.Enable3D

        Chart5.Series("SubArea")("PieDrawingStyle") = "SoftEdge"
        Chart5.Series("SubArea")("PieLabelStyle") = "Outside"
        Chart5.Series("SubArea")("DoughnutRadius") = "60"
        Chart5.Series("SubArea")("DrawingStyle") = "Cylinder"
        Chart5.Series("SubArea").Palette = DataVisualization.Charting.ChartColorPalette.BrightPastel
        Chart5.ApplyPaletteColors()

        SelectedData = REPORTS.Tables("VehicleAnalysis").Select("Make = '" & Replace(Make, "'", "''") & "' and Month ='" & cmbMonth5.Text & "'")

        For Each RowData In SelectedData
            LookupData = RowData("Model")
            Chart5.Series(1).Points.AddXY(LookupData, RowData("Count"))
            Chart5.Series(1).Points(Chart5.Series(1).Points.Count - 1).ToolTip = LookupData & "\nTotal: #VAL"
        Next

        Chart5.Series("SubArea").IsVisibleInLegend = False
        Chart5.Series("SubArea").ToolTip = "Total: #VAL"
        FormatSubChart(Chart5)
    End Sub

    ''' <summary>
    ''' Same drill-down pattern for Chart6. The clicked label is the joined make-and-model text
    ''' stored in Make, and each detail point is one SubGroup row for the month in cmbMonth6.
    ''' </summary>
    Private Sub AddSubChart6(ByVal Make As String)
        Dim RowData As DataRow
        Dim SelectedData As DataRow()
        Dim LookupData As String

        Chart6.ChartAreas.Add("SubChart")   'Add new created chartArea into chart.
        Chart6.Series.Add("SubArea").ChartType = Chart6.Series(0).ChartType 'Create a series in new ChartArea.

        Chart6.Series(1).ChartArea = Chart6.ChartAreas(1).Name

        Chart6.ChartAreas(1).Area3DStyle.Enable3D = Chart6.ChartAreas(0).Area3DStyle.Enable3D

        Chart6.Series("SubArea")("PieDrawingStyle") = "SoftEdge"
        Chart6.Series("SubArea")("PieLabelStyle") = "Outside"
        Chart6.Series("SubArea")("DoughnutRadius") = "60"
        Chart6.Series("SubArea")("DrawingStyle") = "Cylinder"
        Chart6.Series("SubArea").Palette = DataVisualization.Charting.ChartColorPalette.BrightPastel
        Chart6.ApplyPaletteColors()

        SelectedData = REPORTS.Tables("VehicleSubAnalysis").Select("Make = '" & Replace(Make, "'", "''") & "'  and Month ='" & cmbMonth6.Text & "'")

        For Each RowData In SelectedData
            LookupData = RowData("SubGroup")
            Chart6.Series(1).Points.AddXY(LookupData, RowData("Count"))
            Chart6.Series(1).Points(Chart6.Series(1).Points.Count - 1).ToolTip = LookupData & "\nTotal: #VAL"
        Next

        Chart6.Series("SubArea").IsVisibleInLegend = False
        Chart6.Series("SubArea").ToolTip = "Total: #VAL"
        FormatSubChart(Chart6)
    End Sub

    ''' <summary>
    ''' Switches a chart between its tile and full-form size. Back and Export are enabled only while
    ''' a chart fills the form, because both act on the chart docked to Fill.
    ''' </summary>
    Private Sub ExpandChart(ByVal currentChart As DataVisualization.Charting.Chart)

        ' Restoring: the bounds saved on expansion are put back after undocking; with Dock still
        ' set to Fill, the location and size would be ignored.
        If currentChart.Dock = DockStyle.Fill Then
            timer1.Start()
            currentChart.Dock = DockStyle.None
            currentChart.Location = chartLocation
            currentChart.Width = chartWidth
            currentChart.Height = chartHeight

            cmdBack.Enabled = False
            cmdExport.Enabled = False
        Else
            timer1.Stop()
            ' Bounds are saved before docking, because Fill docking overwrites Location and Size.
            chartLocation = currentChart.Location
            chartHeight = currentChart.Height
            chartWidth = currentChart.Width
            currentChart.Dock = DockStyle.Fill
            ' Puts the chart above its sibling tiles so it covers them while filling the form.
            currentChart.BringToFront()

            cmdBack.Enabled = True
            cmdExport.Enabled = True

        End If
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        ' Finds the chart docked to Fill among C1Sizer1's child controls and sends it back to its
        ' tile. GetType Is compares the exact type, so only Chart controls match.
        For Each obj As Control In C1Sizer1.Controls
            If obj.GetType Is GetType(DataVisualization.Charting.Chart) Then
                If obj.Dock = DockStyle.Fill Then
                    ExpandChart(obj)
                End If
            End If
        Next
    End Sub
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        MyBase.Dispose()
    End Sub

    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
    End Sub

    ''' <summary>
    ''' Applies the type chosen in a cmbChart box to every series of the matching chart, drill-down
    ''' series included. It sets the BrightPastel palette, shows pie and doughnut series in the
    ''' legend and hides the others, and turns 3D off for the axis-based types. SetupChart routines
    ''' also call it directly with e as Nothing, which it does not use.
    ''' </summary>
    Private Sub cmbChart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbChart6.SelectedIndexChanged, cmbChart5.SelectedIndexChanged, cmbChart4.SelectedIndexChanged, cmbChart2.SelectedIndexChanged
        Dim cmb As ComboBox = sender
        Dim chartNo As String = ""
        Dim c As Char
        Dim currentChart As DataVisualization.Charting.Chart
        Dim d3Depth As Boolean = False

        ' The chart number is taken from the digits in the combo's name. For example, "cmbChart4"
        ' gives "4", and the chart is then looked up by the name "Chart4" among C1Sizer1's
        ' controls.
        For Each c In cmb.Name
            If IsNumeric(c) Then
                chartNo &= c
            End If
        Next

        currentChart = C1Sizer1.Controls("Chart" & chartNo)
        For Each s As DataVisualization.Charting.Series In currentChart.Series
            With s
                s.Palette = DataVisualization.Charting.ChartColorPalette.BrightPastel

                ' Option Compare Text makes these matches case-insensitive. Any other text leaves
                ' the chart type unchanged and d3Depth False, so 3D ends up on.
                Select Case cmb.Text
                    Case "Bar"
                        s.ChartType = DataVisualization.Charting.SeriesChartType.Bar
                        s.IsVisibleInLegend = False
                        d3Depth = True
                    Case "Column"
                        s.ChartType = DataVisualization.Charting.SeriesChartType.Column
                        s.IsVisibleInLegend = False
                        d3Depth = True
                    Case "Line"
                        s.ChartType = DataVisualization.Charting.SeriesChartType.Line
                        s.IsVisibleInLegend = False
                        d3Depth = True
                    Case "Spline"
                        s.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                        s.IsVisibleInLegend = False
                        d3Depth = True
                    Case "Pie"
                        s.ChartType = DataVisualization.Charting.SeriesChartType.Pie
                        s.IsVisibleInLegend = True
                    Case "Doughnut"
                        s.ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
                        s.IsVisibleInLegend = True
                End Select
            End With
        Next
        ' A single flag drives every chart area, so the main and drill-down areas always share the
        ' same 3D setting.
        For Each ca As DataVisualization.Charting.ChartArea In currentChart.ChartAreas
            If d3Depth Then
                ca.Area3DStyle.Enable3D = False
            Else
                ca.Area3DStyle.Enable3D = True
            End If
        Next
        ' Gives points explicit palette colours straight away, which the hover code's alpha
        ' changes depend on.
        currentChart.ApplyPaletteColors()

    End Sub

    ''' <summary>
    ''' Fills all six month pickers with identical "MMM yyyy" entries: the twelve months of last
    ''' year followed by January up to the current month of this year. For example, in March each
    ''' list holds 15 entries.
    ''' </summary>
    Private Sub SetComboMonths()
        Dim thisYear As Integer = Date.Now.Year
        Dim thisMonth As Integer = Date.Now.Month

        Dim months As New List(Of String)

        Dim numMonth As Integer = 1

        While numMonth <= 12
            ' & binds more loosely than -, so thisYear - 1 is worked out before the text is
            ' joined.
            cmbMonth1.Items.Add(Date.Parse("01/" & numMonth & "/" & thisYear - 1).ToString("MMM yyyy"))
            cmbMonth2.Items.Add(Date.Parse("01/" & numMonth & "/" & thisYear - 1).ToString("MMM yyyy"))
            cmbMonth3.Items.Add(Date.Parse("01/" & numMonth & "/" & thisYear - 1).ToString("MMM yyyy"))
            cmbMonth4.Items.Add(Date.Parse("01/" & numMonth & "/" & thisYear - 1).ToString("MMM yyyy"))
            cmbMonth5.Items.Add(Date.Parse("01/" & numMonth & "/" & thisYear - 1).ToString("MMM yyyy"))
            cmbMonth6.Items.Add(Date.Parse("01/" & numMonth & "/" & thisYear - 1).ToString("MMM yyyy"))

            numMonth += 1
        End While


        Dim i As Integer = 1
        Do While i <= thisMonth
            cmbMonth1.Items.Add(Date.Parse("01/" & i & "/" & thisYear).ToString("MMM yyyy"))
            cmbMonth2.Items.Add(Date.Parse("01/" & i & "/" & thisYear).ToString("MMM yyyy"))
            cmbMonth3.Items.Add(Date.Parse("01/" & i & "/" & thisYear).ToString("MMM yyyy"))
            cmbMonth4.Items.Add(Date.Parse("01/" & i & "/" & thisYear).ToString("MMM yyyy"))
            cmbMonth5.Items.Add(Date.Parse("01/" & i & "/" & thisYear).ToString("MMM yyyy"))
            cmbMonth6.Items.Add(Date.Parse("01/" & i & "/" & thisYear).ToString("MMM yyyy"))
            i += 1
        Loop

        ' Selecting the last entry, the current month, raises SelectedIndexChanged for cmbMonth2,
        ' 4, 5 and 6, which loads their charts. Using cmbMonth1's count for all six works because
        ' every list received the same items.
        cmbMonth1.SelectedIndex = cmbMonth1.Items.Count - 1
        cmbMonth2.SelectedIndex = cmbMonth1.Items.Count - 1
        cmbMonth3.SelectedIndex = cmbMonth1.Items.Count - 1
        cmbMonth4.SelectedIndex = cmbMonth1.Items.Count - 1
        cmbMonth5.SelectedIndex = cmbMonth1.Items.Count - 1
        cmbMonth6.SelectedIndex = cmbMonth1.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Returns the rows for the selected month of the table behind the named chart. If the table
    ''' holds none yet, it calls that table's loader once and selects again. It returns Nothing for
    ''' Chart1, Chart3 and any other name. When the service returns no rows the result is an empty
    ''' array, and the next call fetches again.
    ''' </summary>
    Private Function GetChartData(ByVal currentChart As String) As DataRow()
        Dim SelectedData As DataRow() = Nothing

        Select Case currentChart
            Case "Chart1"
            Case "Chart2"
                ' Month text is the cache key; it matches because each loader stores the same
                ' combo text in the Month column.
                SelectedData = REPORTS.Tables("YearAnalysis").Select("Month = '" & cmbMonth2.Text & "'")
                If SelectedData.Count = 0 Then
                    SetYearAnalysisData()
                    SelectedData = REPORTS.Tables("YearAnalysis").Select("Month = '" & cmbMonth2.Text & "'")
                End If

            Case "Chart3"
            Case "Chart4"
                SelectedData = REPORTS.Tables("ProdGrpAnalysis").Select("Month = '" & cmbMonth4.Text & "'")
                If SelectedData.Count = 0 Then
                    SetProdGrpAnalysisData()
                    SelectedData = REPORTS.Tables("ProdGrpAnalysis").Select("Month = '" & cmbMonth4.Text & "'")
                End If

            Case "Chart5"
                SelectedData = REPORTS.Tables("VehicleAnalysis").Select("Month = '" & cmbMonth5.Text & "'")
                If SelectedData.Count = 0 Then
                    SetVehicleAnalysisData()
                    SelectedData = REPORTS.Tables("VehicleAnalysis").Select("Month = '" & cmbMonth5.Text & "'")
                End If

            Case "Chart6"
                SelectedData = REPORTS.Tables("VehicleSubAnalysis").Select("Month = '" & cmbMonth6.Text & "'")
                If SelectedData.Count = 0 Then
                    SetVehicleSubProdAnalysisData()
                    SelectedData = REPORTS.Tables("VehicleSubAnalysis").Select("Month = '" & cmbMonth6.Text & "'")
                End If

        End Select
        Return SelectedData
    End Function

    ''' <summary>
    ''' Fetches the chosen month's records for the YearAnalysis table and appends one row per
    ''' record. The first column of each record is read with field, using the "^" separator at
    ''' positions 1 to 5 for make, model, year, product code and count.
    ''' </summary>
    Private Sub SetYearAnalysisData()
        Dim lookupData As DataTable
        Dim newLookupRow As DataRow
        Dim prodData As DataRow
        Dim currentDate As Date
        Try
            ' "01 " plus the combo text, e.g. "01 Mar 2024", becomes "03/2024", and SYBEMEXCode is
            ' appended to it. The last argument differs for each report table.
            lookupData = Globals.ACwebPrimaryAllServices.GetCustDatQ(Globals.UserName, Enc.Encr(Globals.Password, False),
                                                                    currentDate.Parse("01 " & cmbMonth2.Text).ToString("MM/yyyy") & Globals.SYBEMEXCode, "216").Tables(0)
            For Each lookupDataRow As DataRow In lookupData.Rows
                newLookupRow = REPORTS.Tables("YearAnalysis").NewRow
                ' %20 is the percent-encoding of a space; it is turned back into a space in make
                ' and model.
                newLookupRow("Make") = Replace(field(lookupDataRow(0), "^", 1), "%20", " ")
                newLookupRow("Model") = Replace(field(lookupDataRow(0), "^", 2), "%20", " ")
                newLookupRow("Year") = field(lookupDataRow(0), "^", 3)

                ' The product code has %2d, the encoded hyphen, replaced before it is looked up in
                ' ProdCodesDt. Only the first match is used.
                prodData = ProdCodesDt.Select("SubProdCode = '" & Replace(field(lookupDataRow(0), "^", 4), "%2d", "-") & "'").FirstOrDefault

                ' A code with no match still adds the row, leaving ProductGroup and SubGroup
                ' empty; SetupChart2 then counts such rows under one unnamed group.
                If Not prodData Is Nothing Then
                    newLookupRow("ProductGroup") = prodData("Product")
                    newLookupRow("SubGroup") = prodData("SubProduct")
                End If
                newLookupRow("Count") = field(lookupDataRow(0), "^", 5)
                ' Tags the row with the picker text so later selects by month find it.
                newLookupRow("Month") = cmbMonth2.Text
                ' If an error ends the loop, the rows already added stay in the table.
                ' GetChartData then finds a non-empty month and does not fetch it again.
                REPORTS.Tables("YearAnalysis").Rows.Add(newLookupRow)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loader for ProdGrpAnalysis. Here count is at field position 1 and the product code at
    ''' position 2; each code is mapped through ProdCodesDt to its group and sub-group.
    ''' </summary>
    Private Sub SetProdGrpAnalysisData()
        Dim lookupData As DataTable
        Dim newLookupRow As DataRow
        Dim prodData As DataRow
        Dim currentDate As Date
        Try
            lookupData = Globals.ACwebPrimaryAllServices.GetCustDatQ(Globals.UserName, Enc.Encr(Globals.Password, False),
                                                                    currentDate.Parse("01 " & cmbMonth4.Text).ToString("MM/yyyy") & Globals.SYBEMEXCode, "40").Tables(0)
            For Each lookupDataRow As DataRow In lookupData.Rows
                newLookupRow = REPORTS.Tables("ProdGrpAnalysis").NewRow

                prodData = ProdCodesDt.Select("SubProdCode = '" & Replace(field(lookupDataRow(0), "^", 2), "%2d", "-") & "'").FirstOrDefault

                If Not prodData Is Nothing Then
                    newLookupRow("ProductGroup") = prodData("Product")
                    newLookupRow("SubGroup") = prodData("SubProduct")
                End If
                newLookupRow("Count") = field(lookupDataRow(0), "^", 1)
                newLookupRow("Month") = cmbMonth4.Text
                REPORTS.Tables("ProdGrpAnalysis").Rows.Add(newLookupRow)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loader for VehicleAnalysis. It reads count, make and model from positions 1, 2 and 3,
    ''' decodes %20 to spaces, and needs no product lookup.
    ''' </summary>
    Private Sub SetVehicleAnalysisData()
        Dim lookupData As DataTable
        Dim newLookupRow As DataRow
        Dim currentDate As Date
        Try
            lookupData = Globals.ACwebPrimaryAllServices.GetCustDatQ(Globals.UserName, Enc.Encr(Globals.Password, False),
                                                                    currentDate.Parse("01 " & cmbMonth5.Text).ToString("MM/yyyy") & Globals.SYBEMEXCode, "39").Tables(0)
            For Each lookupDataRow As DataRow In lookupData.Rows
                newLookupRow = REPORTS.Tables("VehicleAnalysis").NewRow
                newLookupRow("Make") = Replace(field(lookupDataRow(0), "^", 2), "%20", " ")
                newLookupRow("Model") = Replace(field(lookupDataRow(0), "^", 3), "%20", " ")
                newLookupRow("Count") = field(lookupDataRow(0), "^", 1)
                newLookupRow("Month") = cmbMonth5.Text
                REPORTS.Tables("VehicleAnalysis").Rows.Add(newLookupRow)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loader for VehicleSubAnalysis. It reads count from position 1 and the product code from
    ''' position 4.
    ''' </summary>
    Private Sub SetVehicleSubProdAnalysisData()
        Dim lookupData As DataTable
        Dim newLookupRow As DataRow
        Dim prodData As DataRow
        Dim currentDate As Date
        Try
            lookupData = Globals.ACwebPrimaryAllServices.GetCustDatQ(Globals.UserName, Enc.Encr(Globals.Password, False),
                                                                    currentDate.Parse("01 " & cmbMonth6.Text).ToString("MM/yyyy") & Globals.SYBEMEXCode, "41").Tables(0)
            For Each lookupDataRow As DataRow In lookupData.Rows
                newLookupRow = REPORTS.Tables("VehicleSubAnalysis").NewRow

                ' Make and model are joined with a space into the Make column. For example, parts
                ' "Big%20Van" and "X1" become "Big Van X1", which SetupChart6 and AddSubChart6 use
                ' as the group key.
                newLookupRow("Make") = Replace(field(lookupDataRow(0), "^", 2), "%20", " ") & " " & Replace(field(lookupDataRow(0), "^", 3), "%20", " ")

                prodData = ProdCodesDt.Select("SubProdCode = '" & Replace(field(lookupDataRow(0), "^", 4), "%2d", "-") & "'").FirstOrDefault

                If Not prodData Is Nothing Then
                    newLookupRow("ProductGroup") = prodData("Product")
                    newLookupRow("SubGroup") = prodData("SubProduct")
                End If
                newLookupRow("Count") = field(lookupDataRow(0), "^", 1)
                newLookupRow("Month") = cmbMonth6.Text

                REPORTS.Tables("VehicleSubAnalysis").Rows.Add(newLookupRow)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles a month change for charts 2, 4, 5 and 6. It finds the chart from the digits in the
    ''' combo's name, removes any drill-down area, since that belongs to the previous month, and
    ''' rebuilds the chart for the new month.
    ''' </summary>
    Private Sub cmbMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonth6.SelectedIndexChanged, cmbMonth5.SelectedIndexChanged, cmbMonth4.SelectedIndexChanged, cmbMonth2.SelectedIndexChanged
        Dim cmb As ComboBox = sender
        Dim chartNo As String = ""
        Dim c As Char
        Dim currentChart As DataVisualization.Charting.Chart

        For Each c In cmb.Name
            If IsNumeric(c) Then
                chartNo &= c
            End If
        Next

        currentChart = C1Sizer1.Controls("Chart" & chartNo)

        ' The drill-down area is always chart area 1 with series 1, so removing index 1 from both
        ' drops exactly that area.
        If currentChart.ChartAreas.Count > 1 Then
            currentChart.Series.RemoveAt(1)
            currentChart.ChartAreas.RemoveAt(1)
        End If

        Select Case currentChart.Name
            Case "Chart1"
                SetupChart1()
            Case "Chart2"
                SetupChart2()
            Case "Chart3"
            Case "Chart4"
                SetupChart4()
            Case "Chart5"
                SetupChart5()
            Case "Chart6"
                SetupChart6()
        End Select
    End Sub

    ''' <summary>
    ''' Styles the axes of the drill-down area: light grey lines with no vertical grid, and a
    ''' transparent primary Y axis line. It assumes a second chart area already exists.
    ''' </summary>
    Private Sub FormatSubChart(ByVal SubChart As DataVisualization.Charting.Chart)
        SubChart.ChartAreas(1).AxisX.LineColor = Color.LightGray
        SubChart.ChartAreas(1).AxisX.MajorGrid.Enabled = False
        SubChart.ChartAreas(1).AxisY.LineColor = Color.Transparent
        SubChart.ChartAreas(1).AxisY.MajorGrid.LineColor = Color.LightGray
        SubChart.ChartAreas(1).AxisX2.LineColor = Color.LightGray
        SubChart.ChartAreas(1).AxisX2.MajorGrid.Enabled = False
        SubChart.ChartAreas(1).AxisY2.LineColor = Color.LightGray
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Stays True when no chart fills the form; in that case every visible chart is printed,
        ' one per page.
        Dim isChartAreaExpanded As Boolean = True
        ' Placeholder chart, replaced by the docked chart when one is found.
        Dim currentChart As New DataVisualization.Charting.Chart

        For Each currentControl As Control In C1Sizer1.Controls
            If currentControl.GetType Is GetType(DataVisualization.Charting.Chart) Then
                If currentControl.Dock = DockStyle.Fill Then
                    isChartAreaExpanded = False
                    currentChart = currentControl
                    Exit For
                End If
            End If
        Next

        If isChartAreaExpanded Then
            ' A fresh PrintDocument for each job means PrintPage is attached to it just once.
            ' Chart2 only supplies the document, and PrintPage chooses which chart to draw on each
            ' page.
            Chart2.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument
            AddHandler Chart2.Printing.PrintDocument.PrintPage, AddressOf PrintPage
            ' The True argument shows the print dialog before printing.
            Chart2.Printing.Print(True)
        Else
            ' Prints just the full-size chart with its own default page handling.
            currentChart.Printing.Print(True)
        End If
    End Sub

    ''' <summary>
    ''' Draws one chart per page, starting at chart number chartCount, moving past hidden charts,
    ''' scaled to fit the page margins. It asks for another page until Chart6 has been printed.
    ''' </summary>
    Private Sub PrintPage(sender As Object,
                      e As System.Drawing.Printing.PrintPageEventArgs)

        e.HasMorePages = True

        'Select the current chart to be printed.
        Dim currentChart As DataVisualization.Charting.Chart = C1Sizer1.Controls("Chart" & chartCount)

        Do While currentChart.Visible = False
            chartCount += 1
            currentChart = C1Sizer1.Controls("Chart" & chartCount)
        Loop

        ' Starts from the chart's on-screen size at the top-left of the margins, then scales it.
        Dim printArea As New System.Drawing.Rectangle(e.MarginBounds.X, e.MarginBounds.Y, currentChart.Size.Width, currentChart.Size.Height)

        ' Both factors fit the chart into the margins; the smaller one keeps its shape. Example:
        ' margins 650 by 900 and a chart 400 by 300 give w1=1.625 and h1=3. Using 1.625 gives 650
        ' by 487.5, and the height rounds to the even 488 when stored back as an Integer.
        Dim w1 As Double = (e.MarginBounds.Width / 2) / (printArea.Width / 2)
        Dim h1 As Double = e.MarginBounds.Height / printArea.Height
        printArea.Width *= Math.Min(w1, h1)
        printArea.Height *= Math.Min(w1, h1)

        'First draw the whole chart.
        currentChart.Printing.PrintPaint(e.Graphics, printArea)

        ' Chart6 is the last page; the cursor is reset so the next print starts again at Chart1.
        If chartCount = 6 Then
            'When all the charts are printed, stop printing.
            e.HasMorePages = False
            chartCount = 1
        Else
            chartCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Writes the rows behind the full-size chart for its selected month to a .txt file named after
    ''' the report and the month, then shows where it went. Any error, such as no matching chart or
    ''' an unwritable path, is swallowed with no message.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            Dim currentChart As New DataVisualization.Charting.Chart
            For Each currentControl As Control In C1Sizer1.Controls
                If currentControl.GetType Is GetType(DataVisualization.Charting.Chart) Then
                    If currentControl.Dock = DockStyle.Fill Then
                        currentChart = currentControl
                        Exit For
                    End If
                End If
            Next

            Dim SelectedData As DataRow() = Nothing
            Dim exportTable As New DataTable
            Dim filePrefix As String = ""
            Select Case currentChart.Name
                Case "Chart1"
                Case "Chart2"
                    ' Takes only the selected month's rows, because the table also holds every
                    ' other month fetched so far.
                    SelectedData = REPORTS.Tables("YearAnalysis").Select("Month = '" & cmbMonth2.Text & "'")
                    ' Clone copies the columns but no rows, so the loop below imports just the
                    ' selected ones.
                    exportTable = REPORTS.Tables("YearAnalysis").Clone
                    filePrefix = "Year Analysis " & cmbMonth2.Text

                Case "Chart3"
                Case "Chart4"
                    SelectedData = REPORTS.Tables("ProdGrpAnalysis").Select("Month = '" & cmbMonth4.Text & "'")
                    exportTable = REPORTS.Tables("ProdGrpAnalysis").Clone
                    filePrefix = "Product Group Analysis " & cmbMonth4.Text

                Case "Chart5"
                    SelectedData = REPORTS.Tables("VehicleAnalysis").Select("Month = '" & cmbMonth5.Text & "'")
                    exportTable = REPORTS.Tables("VehicleAnalysis").Clone
                    filePrefix = "Vehicle Analysis " & cmbMonth5.Text

                Case "Chart6"
                    SelectedData = REPORTS.Tables("VehicleSubAnalysis").Select("Month = '" & cmbMonth6.Text & "'")
                    exportTable = REPORTS.Tables("VehicleSubAnalysis").Clone
                    filePrefix = "Vehicle Sub Product Analysis " & cmbMonth6.Text

            End Select

            For Each RowData In SelectedData
                exportTable.ImportRow(RowData)
            Next
            ' The file name holds the month text with a space, such as "Vehicle Analysis Mar
            ' 2024.txt". An existing file of that name is overwritten.
            Dim w As New StreamWriter("C:\ACOnline\" & filePrefix & ".txt")
            ExportDataTableToCSV(exportTable, w, True)
            MsgBox("File has been exported to ""C:\ACOnline\" & filePrefix & ".txt""", MsgBoxStyle.Information)
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Creates each of the four report tables only if it is missing, so calling it again keeps the
    ''' stored rows. Columns are added without a type, so every value is held as a string; that is
    ''' why the setup code converts Count with CInt.
    ''' </summary>
    Private Sub CreateChartDataSet()
        Dim reportTable As DataTable

        If REPORTS.Tables("YearAnalysis") Is Nothing Then
            reportTable = New DataTable("YearAnalysis")
            With reportTable
                .Columns.Add("Make")
                .Columns.Add("Model")
                .Columns.Add("Year")
                .Columns.Add("ProductGroup")
                .Columns.Add("SubGroup")
                .Columns.Add("Count")
                .Columns.Add("Month")
            End With
            REPORTS.Tables.Add(reportTable)
        End If

        If REPORTS.Tables("ProdGrpAnalysis") Is Nothing Then
            reportTable = New DataTable("ProdGrpAnalysis")
            With reportTable
                .Columns.Add("ProductGroup")
                .Columns.Add("SubGroup")
                .Columns.Add("Count")
                .Columns.Add("Month")
            End With
            REPORTS.Tables.Add(reportTable)
        End If

        If REPORTS.Tables("VehicleAnalysis") Is Nothing Then
            reportTable = New DataTable("VehicleAnalysis")
            With reportTable
                .Columns.Add("Make")
                .Columns.Add("Model")
                .Columns.Add("Count")
                .Columns.Add("Month")
            End With
            REPORTS.Tables.Add(reportTable)
        End If

        If REPORTS.Tables("VehicleSubAnalysis") Is Nothing Then
            reportTable = New DataTable("VehicleSubAnalysis")
            With reportTable
                .Columns.Add("Make")
                .Columns.Add("ProductGroup")
                .Columns.Add("SubGroup")
                .Columns.Add("Count")
                .Columns.Add("Month")
            End With
            REPORTS.Tables.Add(reportTable)
        End If
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: F2 acts as Back and F4 as Export, each only while its button is enabled,
    ''' that is while a chart fills the form. F3 prints and Escape disposes the form.
    ''' </summary>
    Private Sub frmPerformanceStats_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
            Case Keys.F2
                If cmdBack.Enabled Then
                    cmdBack.PerformClick()
                End If
            Case Keys.F3
                cmdPrint.PerformClick()
            Case Keys.F4
                If cmdExport.Enabled = True Then
                    cmdExport.PerformClick()
                End If
            Case Keys.Escape
                MyBase.Dispose()
        End Select
    End Sub

End Class
End Namespace
