' Fetches VRM query records from a remote service as XML, splits each record's caret-delimited
' text into the RepD array, sorts it by date and shows it in grdPref. On load the form first tells
' the service that this machine has read its queries, then runs the display itself if DisplayQuery
' was set beforehand. The two option buttons empty RepD and the grid, and btnDisplay_Click picks
' the request variant from optComp. Header sorts reorder RepD by its date copies and refill the
' grid, with the sort field toggling direction. Option Compare Text makes the = string comparisons
' below case-insensitive.
Option Compare Text
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1SuperTooltip
Namespace Dalnoren
Public Class frmVRMQueryRpt
    ''' <summary>
    ''' Rows shown in grdPref. Columns 1 to 4 are displayed, and columns 5 and 6 hold dd/MM/yyyy
    ''' copies of the two dates for sorting.
    ''' </summary>
    Private RepD As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Dim ToolTip As C1SuperTooltip
    ''' <summary>
    ''' Direction of the last header sort. It starts at "DESC" so the first click sorts ascending,
    ''' and it is shared by columns 1 and 4, so switching columns continues the toggle.
    ''' </summary>
    Dim sort As String = "DESC"

    ''' <summary>
    ''' Must be set before Load runs for the report to fill automatically on opening.
    ''' </summary>
    Public _displayQuery As Boolean
    Public Property DisplayQuery() As Boolean
        Get
            Return _displayQuery
        End Get
        Set(ByVal value As Boolean)
            _displayQuery = value
        End Set
    End Property

    Private Sub frmDataQueryRpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me)
        Dim xSpread As Object = False
        Dim xPicks As Object = False

        ' Bounds -1 to -1 on the first dimension mean no rows yet.
        RepD.ReDim(-1, -1, 0, 0)
        SetupGrdPref()

        Dim TextCS As CellStyle = grdPref.Styles.Add("Style1")
        TextCS.ForeColor = Color.Black
        TextCS.BackColor = Color.FromArgb(192, 192, 192)

        Dim ComputerCS As CellStyle = grdPref.Styles.Add("Style2")
        ComputerCS.ForeColor = Color.Black
        ComputerCS.BackColor = Color.Lime

        Dim EntryCS As CellStyle = grdPref.Styles.Add("Style3")
        EntryCS.ForeColor = Color.Black
        EntryCS.BackColor = Color.White
        ' Eight columns give indexes 0 to 7, the same column range RepD is resized to when the
        ' data is read.
        grdPref.Cols.Count = 8

        Me.optComp.Visible = True
        Me.optIncomp.Visible = True
        Me.Text = "VRM Query Report"

        grdPref.Cols(0).Width = grdPref.Width \ 3
        grdPref.Cols(1).Width = grdPref.Width \ 3
        grdPref.ExtendLastCol = True
        grdPref.Cols(0).Visible = True
        grdPref.Cols(1).Visible = True
        grdPref.Cols(2).Visible = True
        grdPref.Cols(3).Style = grdPref.Styles("Style3")

        ' Runs on every load, before any display and whatever DisplayQuery holds.
        MarkQueriesAsRead()
        If DisplayQuery Then
            optComp.Checked = True
            ' Clearing through the option handler first guarantees an empty array and grid before
            ' the fetch.
            optComp_Click(sender, e)
            btnDisplay_Click(sender, e)
        End If
    End Sub

    Private Sub btnDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplay.Click
        Dim xRes As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB() 'combined result array
        RepD.Clear()
        ' With no rows, a failed or empty request leaves the total label at -1 + 1 = 0.
        RepD.ReDim(-1, -1, 0, 5)

        ClearRows(grdPref)

        ' Only the V parameter differs: 3 when optComp is checked, otherwise 2. The password goes
        ' through Enc.Encr before being escaped.
        If optComp.Checked Then
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & QueryValue(UserName) & "&Password=" & QueryValue(Enc.Encr(Password)) & "&MAMc=" & QueryValue(SYBEMEXCode) & "&V=" & "3"
        Else
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & QueryValue(UserName) & "&Password=" & QueryValue(Enc.Encr(Password)) & "&MAMc=" & QueryValue(SYBEMEXCode) & "&V=" & "2"
        End If

        Dim XmlDoc As New Xml.XmlDocument, XL As Xml.XmlNodeList
        If GetRemoteXML(XmlUrl, XmlDoc) Then
            ' AC elements are read only when the document's second child node (index 1) has
            ' children.
            If XmlDoc.ChildNodes(1).ChildNodes.Count > 0 Then
                XL = XmlDoc.GetElementsByTagName("AC")
                Dim I As Integer, intRow As Integer
                Dim xfsDate As DateTime 'to test if field is a date
                ' One row per AC element. With zero elements the bounds are 0 to -1, which is
                ' empty.
                RepD.ReDim(0, XL.Count - 1, 0, 7)
                For I = 0 To XL.Count - 1
                    ' Field 2 is the logged date. If it parses under the current culture, column 1
                    ' keeps the raw text and column 5 gets it reformatted as dd/MM/yyyy; otherwise
                    ' column 5 stays empty.
                    If Date.TryParse(Trim(field(XL(I).InnerText, "^", 2)), xfsDate) Then
                        RepD(intRow, NewIndex(1)) = Trim(field(XL(I).InnerText, "^", 2))
                        RepD(intRow, NewIndex(5)) = xfsDate.ToString("dd/MM/yyyy")
                    Else
                        RepD(intRow, NewIndex(1)) = Trim(field(XL(I).InnerText, "^", 2)) 'Date vrmqlogdate
                        RepD(intRow, NewIndex(5)) = "" 'Date vrmqlogdate
                    End If
                    ' Field 1 and capitalised field 3 share one cell on two lines.
                    RepD(intRow, NewIndex(2)) = Trim(field(XL(I).InnerText, "^", 1)) & vbCrLf & Trim(Capitalise(field(XL(I).InnerText, "^", 3))) 'vrmqreg + Subject + Query combined
                    RepD(intRow, NewIndex(3)) = Trim(Capitalise(field(XL(I).InnerText, "^", 5))) & "" 'Query Response combined 
                    ' Field 4 is treated like field 2, with the sortable copy going to column 6.
                    If Date.TryParse(Trim(field(XL(I).InnerText, "^", 4)), xfsDate) Then
                        RepD(intRow, NewIndex(4)) = Trim(field(XL(I).InnerText, "^", 4)) 'Query Response date
                        RepD(intRow, NewIndex(6)) = xfsDate.ToString("dd/MM/yyyy") 'Query Response date
                    Else
                        RepD(intRow, NewIndex(4)) = Trim(field(XL(I).InnerText, "^", 4)) 'Query Response date
                        RepD(intRow, NewIndex(6)) = "" 'Query Response date field
                    End If
                    ' intRow starts at 0 and rises once per element, so it always equals I.
                    intRow = intRow + 1
                Next
            End If
        End If
        XmlDoc = Nothing

        grdPref.Rows.DefaultSize = TwipIt(1000)
        grdPref.Rows.Item(0).Height = 17

        'Code to adjust columns
        grdPref.Cols.Item(1).Width = TwipIt(1300)
        grdPref.Cols.Item(2).Width = TwipIt(4100)
        grdPref.Cols.Item(3).Width = TwipIt(4100)
        grdPref.Cols.Item(4).Width = TwipIt(1290)
        grdPref.Cols.Item(1).Caption = "Date Logged"
        grdPref.Cols.Item(2).Caption = "Original Query"
        grdPref.Cols.Item(3).Caption = "VRM Response"
        grdPref.Cols.Item(4).Caption = "Response Date"

        ' Because of Option Compare Text, "upart" or "Uparte" also get the shorter caption.
        If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
            grdPref.Cols.Item(3).Caption = "Response"
        End If

        grdPref.Cols(0).Visible = False
        grdPref.Cols(1).Visible = True 'Date logged
        grdPref.Cols(2).Visible = True 'Original Query
        grdPref.Cols(3).Visible = True 'VRM response
        grdPref.Cols(4).Visible = True 'Date Responded
        grdPref.Cols(5).Visible = False
        grdPref.Cols(6).Visible = False
        grdPref.Cols(3).AllowResizing = False

        'Support queries Setting
        grdPref.Cols(1).AllowEditing = False
        grdPref.Cols(2).AllowEditing = False
        grdPref.Cols(2).StyleDisplay.WordWrap = True
        grdPref.Cols(3).StyleDisplay.WordWrap = True

        ' UpperBound of the first dimension plus one is the row count. For an empty array this
        ' gives -1 + 1 = 0.
        Label3.Text = "Total Queries : " & RepD.UpperBound(1) + 1
        Label3.Visible = True
        Dim Q As Integer
        For Q = 1 To grdPref.Cols.Count - 1
            grdPref.Cols(Q).TextAlign = TextAlignEnum.LeftTop
        Next
        ' Newest first, sorting on raw column 1 read as a date. The header handler sorts on the
        ' reformatted column 5 instead.
        RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 1, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE)
        grdPref.ExtendLastCol = True
        ' ClearRows already emptied the grid, so when there are no rows it stays empty.
        If RepD.UpperBound(1) >= 0 Then
            UpdateTdbGrid(grdPref, RepD)
            SetRow(grdPref, 0, Nothing, False)
        End If
    End Sub

    ''' <summary>
    ''' Hides every column, leaves only the header rows and switches to whole-row highlighting. Load
    ''' then makes columns 0 to 2 visible again.
    ''' </summary>
    Private Sub SetupGrdPref()
        Dim FN As String = ""
        Try
            grdPref.Rows.DefaultSize = TwipIt(1400)
            grdPref.Rows.Item(0).Height = 17
            Dim Q As Integer
            For Q = 0 To grdPref.Cols.Count - 1
                grdPref.Cols(Q).Visible = False
            Next

            ' Set scroll bar visibility.
            grdPref.ScrollBars = ScrollBars.Vertical

            grdPref.DrawMode = DrawModeEnum.OwnerDraw

            ' Remove all rows except the header row
            grdPref.Rows.RemoveRange(grdPref.Rows.Fixed, grdPref.Rows.Count - grdPref.Rows.Fixed)

            ' override the default selection mode
            grdPref.SelectionMode = SelectionModeEnum.Row
            grdPref.HighLight = HighLightEnum.Always
            grdPref.FocusRect = FocusRectEnum.None
        Catch ex As Exception
            ' FN is empty, so the error is reported under the method name alone.
            E7000(FN & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub optComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optComp.Click
        Dim FN As String = ""
        Try
            RepD.Clear()
            ' Twenty columns here, but btnDisplay_Click resizes RepD again before filling it.
            RepD.ReDim(-1, -1, 0, 19)
            ClearRows(grdPref)
            Label3.Text = "Total Queries : 0"
        Catch ex As Exception
            E7000(FN & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as optComp_Click: switching option discards the current results until Display
    ''' is pressed.
    ''' </summary>
    Private Sub OptIncomp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIncomp.Click
        Dim FN As String = ""
        Try
            RepD.Clear()
            RepD.ReDim(-1, -1, 0, 19)
            ClearRows(grdPref)
            Label3.Text = "Total Queries : 0"
        Catch ex As Exception
            E7000(FN & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Returns Index unchanged. The Byte parameter limits it to 0 to 255.
    ''' </summary>
    Private Function NewIndex(ByVal Index As Byte) As Byte
        NewIndex = 0
        Dim FN As String = ""
        Try
            NewIndex = Index
        Catch ex As Exception
            E7000(FN & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function

    ''' <summary>
    ''' Null or empty values become an empty string. Anything else is percent-encoded so characters
    ''' such as ^ or &amp; cannot break the query string.
    ''' </summary>
    Private Shared Function QueryValue(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return ""
        Return Uri.EscapeDataString(value)
    End Function

    Private Sub frmDataQueryRpt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub grdPref_MouseEnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPref.MouseEnterCell
        ' Row 0 is the header and column 0 is hidden, so both indexes must be above 0. One tooltip
        ' object is created lazily and reused for later cells.
        If grdPref.MouseCol > 0 And grdPref.MouseRow > 0 Then
            Dim str As String = CStr(Me.grdPref.Rows.Item(grdPref.MouseRow).Item(grdPref.MouseCol))
            If ToolTip Is Nothing Then ToolTip = New C1SuperTooltip
            ToolTip.IsBalloon = True
            ToolTip.RoundedCorners = True
            ToolTip.MaximumWidth = 500
            ToolTip.SetToolTip(grdPref, str)
        End If
    End Sub

    Private Sub grdPref_MouseLeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPref.MouseLeaveCell
        ' Clears the tooltip so it does not linger over the next cell.
        If ToolTip IsNot Nothing Then ToolTip.RemoveAll()
    End Sub

    ''' <summary>
    ''' The V=250 request lists queries. Within each AC text split on "~", field 1 is the query
    ''' identifier and field 3 is a ^-separated list of machines. Where this machine is missing from
    ''' that list, a V=251 request sends identifier^machine^code in MAMc, and its response is
    ''' discarded. The VrmQResponses counter is reset first.
    ''' </summary>
    Private Sub MarkQueriesAsRead() 'Loop through all read by machine queries for specific SYBEMEX user and mark read
        VrmQResponses = 0
        Dim XmlUrl As String
        Dim xReadCheck As String = SYBEMEXCode & "^" & Environment.MachineName
        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & QueryValue(UserName) & "&Password=" & QueryValue(Enc.Encr(Password)) & "&MAMc=" & QueryValue(SYBEMEXCode) & "&V=" & "250"
        Dim XmlDoc As New Xml.XmlDocument, XL As Xml.XmlNodeList
        If GetRemoteXML(XmlUrl, XmlDoc) Then
            XL = XmlDoc.GetElementsByTagName("AC")
            For Each xChildNode As Xml.XmlNode In XL
                ' Contains compares the machine names exactly, including case.
                If Not field(xChildNode.InnerText, "~", 3).Split("^"c).Contains(Environment.MachineName) Then
                    xReadCheck = field(xChildNode.InnerText, "~", 1) & "^" & Environment.MachineName & "^" & SYBEMEXCode
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & QueryValue(UserName) & "&Password=" & QueryValue(Enc.Encr(Password)) & "&MAMc=" & QueryValue(xReadCheck) & "&V=" & "251"
                    GetRemoteXML(XmlUrl, Nothing)
                End If
            Next
        End If
    End Sub

    Private Sub grdPref_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles grdPref.AfterSort
        ' The column is taken from the mouse position when the sort ends. Columns other than 1 and
        ' 4 skip the re-sort and only refill from RepD.
        Dim Colnum As Integer = grdPref.MouseCol
        Select Case Colnum
            Case 1
                If sort = "DESC" Then
                    ' Sorts on hidden column 5, the reformatted copy, rather than the displayed
                    ' text.
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 5, SortOrder.XORDER_ASCEND, DataType.XTYPE_DATE)
                    sort = "ASC"
                Else
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 5, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE)
                    sort = "DESC"
                End If
            Case 4
                If sort = "DESC" Then
                    ' Column 4 sorts the same way using the response-date copy in column 6.
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 6, SortOrder.XORDER_ASCEND, DataType.XTYPE_DATE)
                    sort = "ASC"
                Else
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 6, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE)
                    sort = "DESC"
                End If
        End Select
        ' Refilling from RepD puts the array's order back on the grid.
        UpdateTdbGrid(grdPref, RepD)
        SetRow(grdPref, 0, False, False)
    End Sub

    ''' <summary>
    ''' Escape acts as Quit and F2 as Display by clicking the buttons, so the same handlers run.
    ''' </summary>
    Private Sub frmVRMQueryRpt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                btnQuit.PerformClick()
            Case Keys.F2
                btnDisplay.PerformClick()
        End Select
    End Sub

End Class
End Namespace
