' Shows the MOT test history for the vehicle in CurVRM. On load it fetches a response from
' MotServices.GetMotHistory and parses it into _XmlDoc, fills the vehicle labels, builds _MotTests
' sorted newest first, then draws one panel per test inside pnlMotTests with a matching combobox
' entry that highlights that panel when picked. The load steps must run in that order, because
' each one reads the state the previous one left. If the fetch fails, only the error panel is
' shown and no audit record is written. Option Compare Text makes every = string comparison below
' case-insensitive, including the timeout, result and note-type checks.
Option Compare Text

Imports System.Xml

Namespace Dalnoren
Public Class frmMOTHistory

    ''' <summary>
    ''' Set only by GetMotHistory; the later load methods read it without a null check, which holds
    ''' because they run only after GetMotHistory returned True.
    ''' </summary>
    Dim _XmlDoc As XmlDocument
    ''' <summary>
    ''' Replaced by LoadMotTestData; DisplayMotTestData branches on its Count to choose between
    ''' per-test panels and the due-date fallback.
    ''' </summary>
    Dim _MotTests As New List(Of MotTestData)

#Region "Form event"

    ''' <summary>
    ''' Registers the form with Fman, then runs fetch, vehicle labels, test list, rendering and
    ''' audit in sequence.
    ''' </summary>
    Private Sub frmMOTHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Fman = New SYBEMEXFocusManager()
        Fman.AddForm(Me, "", "", "")

        ' The audit call sits inside the success branch, so a failed or timed-out fetch is never
        ' recorded.
        If GetMotHistory() = True Then
            LoadMotVehicleData()
            LoadMotTestData()
            DisplayMotTestData()
            AuditMOT()
        Else
            DisplayErrorMessage()
        End If

    End Sub

    ''' <summary>
    ''' Docking Fill stretches the error panel over its parent container so it covers the normal
    ''' layout; any exception is logged rather than raised.
    ''' </summary>
    Private Sub DisplayErrorMessage()

        Try
            pnlError.Visible = True
            pnlError.Dock = DockStyle.Fill
        Catch ex As Exception
            WriteAClog("DisplayErrorMessage - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when a response was received and parsed into _XmlDoc; False for the
    ''' timeout text or any exception, such as malformed XML.
    ''' </summary>
    Private Function GetMotHistory() As Boolean

        Try

            Dim result As String = MotServices.GetMotHistory(CurVRM)

            ' A timeout is spotted by this exact message text; any other failure text reaches
            ' LoadXml and, unless it is well-formed XML, throws and is logged as False.
            If result = "The operation has timed out." Then Return False

            _XmlDoc = New XmlDocument
            ' XML allows a single root element, so wrapping lets a response with several top-level
            ' elements parse; for example "<a/><b/>" becomes "<root><a/><b/></root>".
            _XmlDoc.LoadXml("<root>" & result & "</root>")

            Return True

        Catch ex As Exception
            WriteAClog("GetMotHistory - " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' GetElementsByTagName searches the whole document at any depth, and only the first match of
    ''' each tag is used; a missing tag leaves that label's designer text.
    ''' </summary>
    Private Sub LoadMotVehicleData()

        Dim Nodes As XmlNodeList

        Try

            Nodes = _XmlDoc.GetElementsByTagName("registration")
            If Nodes.Count > 0 Then
                lblReg.Text = Nodes(0).InnerText
            End If

            Nodes = _XmlDoc.GetElementsByTagName("make")
            If Nodes.Count > 0 Then
                lblMakeModel.Text = Nodes(0).InnerText
            End If

            ' Model is appended after a space, so with no make element it is added to whatever
            ' text lblMakeModel already held.
            Nodes = _XmlDoc.GetElementsByTagName("model")
            If Nodes.Count > 0 Then
                lblMakeModel.Text &= " " & Nodes(0).InnerText
            End If

            Nodes = _XmlDoc.GetElementsByTagName("primaryColour")
            If Nodes.Count > 0 Then
                lblColour.Text = Nodes(0).InnerText
            End If

            Nodes = _XmlDoc.GetElementsByTagName("fuelType")
            If Nodes.Count > 0 Then
                lblFuelType.Text = Nodes(0).InnerText
            End If

            Nodes = _XmlDoc.GetElementsByTagName("firstUsedDate")
            If Nodes.Count > 0 Then
                ' Parsed with the current culture and reformatted as day, full month name and
                ' year; an unparseable value throws and is logged, leaving the label unchanged.
                lblDateReg.Text = DateTime.Parse(Nodes(0).InnerText).ToString("dd MMMM yyyy")
            Else
                ' With no first-used date, the value and its header are both hidden rather than
                ' left blank.
                lblDateReg.Visible = False
                lblDateRegHeader.Visible = False
            End If

        Catch ex As Exception
            WriteAClog("LoadMotData - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each motTests element becomes one MotTestData; SelectSingleNode and SelectNodes with a bare
    ''' name only look at direct children of that element.
    ''' </summary>
    Private Sub LoadMotTestData()

        Dim Nodes As XmlNodeList
        Dim ChildNode As XmlNode

        Try

            _MotTests = New List(Of MotTestData)

            Nodes = _XmlDoc.GetElementsByTagName("motTests")
            For IDX = 0 To Nodes.Count - 1

                Dim Test As New MotTestData
                ChildNode = Nodes(IDX).SelectSingleNode("completedDate")
                If ChildNode IsNot Nothing Then
                    ' Reads as (InnerText = String.Empty) = False, i.e. the field is set only when
                    ' the text is non-empty.
                    If ChildNode.InnerText = String.Empty = False Then
                        ' Dates are kept as formatted strings and parsed again later by the sort
                        ' and by DisplayMotTestData, so that formatting must round-trip under the
                        ' current culture.
                        Test.CompetedDate = DateTime.Parse(ChildNode.InnerText).ToString("dd MMMM yyyy")
                    End If
                End If

                ChildNode = Nodes(IDX).SelectSingleNode("testResult")
                If ChildNode IsNot Nothing Then
                    If ChildNode.InnerText = String.Empty = False Then
                        Test.TestResult = ChildNode.InnerText
                    End If
                End If

                ChildNode = Nodes(IDX).SelectSingleNode("expiryDate")
                If ChildNode IsNot Nothing Then
                    If ChildNode.InnerText = String.Empty = False Then
                        Test.ExpiryDate = DateTime.Parse(ChildNode.InnerText).ToString("dd MMMM yyyy")
                    End If
                End If

                ChildNode = Nodes(IDX).SelectSingleNode("odometerValue")
                If ChildNode IsNot Nothing Then
                    If ChildNode.InnerText = String.Empty = False Then
                        Test.OdometerValue = ChildNode.InnerText
                    End If
                End If

                ChildNode = Nodes(IDX).SelectSingleNode("motTestNumber")
                If ChildNode IsNot Nothing Then
                    If ChildNode.InnerText = String.Empty = False Then
                        Test.MotTestNumber = ChildNode.InnerText
                    End If
                End If

                ' Notes is always created, even with no rfrAndComments, so the display queries on
                ' it never see a null list.
                Test.Notes = New List(Of RfrAndComments)

                Dim AdvisoryNotices As XmlNodeList
                AdvisoryNotices = Nodes(IDX).SelectNodes("rfrAndComments")
                For AN = 0 To AdvisoryNotices.Count - 1

                    Dim An1 As New RfrAndComments

                    ChildNode = AdvisoryNotices(AN).SelectSingleNode("text")
                    If ChildNode IsNot Nothing Then
                        If ChildNode.InnerText = String.Empty = False Then
                            An1.Text = ChildNode.InnerText
                        End If
                    End If

                    ChildNode = AdvisoryNotices(AN).SelectSingleNode("type")
                    If ChildNode IsNot Nothing Then
                        If ChildNode.InnerText = String.Empty = False Then
                            An1.Type = ChildNode.InnerText
                        End If
                    End If

                    ' Every note is added whatever its type; only ADVISORY and FAIL notes are
                    ' drawn later, so others are kept but never shown.
                    Test.Notes.Add(An1)

                Next

                ' Tests are added in document order; the sort that follows puts them newest first,
                ' which DisplayMotTestData relies on.
                _MotTests.Add(Test)

            Next

            ' Sort the mot test results from newest to oldest
            _MotTests = (From n In _MotTests Order By Convert.ToDateTime(n.CompetedDate) Descending).ToList

        Catch ex As Exception
            WriteAClog("LoadMotTests - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the expiry label, then builds one stacked panel per test plus a combobox entry with the
    ''' same text; with no tests it shows the document's due date instead and hides the combobox.
    ''' </summary>
    Private Sub DisplayMotTestData()

        Try

            If _MotTests.Count > 0 Then

                Dim DateOfExpiry As String
                ' Because _MotTests is newest first, this picks the expiry of the most recent test
                ' that has one; in VB a Nothing string equals String.Empty, so unset expiries are
                ' skipped too.
                DateOfExpiry = (From n In _MotTests Where n.ExpiryDate <> String.Empty Select n.ExpiryDate).FirstOrDefault
                If DateOfExpiry IsNot Nothing Then
                    lblDate.Text = DateOfExpiry

                    ' The parsed date is midnight, so on the expiry day itself it is already
                    ' earlier than Now and turns red.
                    If Convert.ToDateTime(DateOfExpiry) < DateTime.Now Then lblDate.ForeColor = Color.Red
                End If

                ' Display Test from newest to oldest adding them to the combobox and other panels
                Dim Location As New Point(0, 0)
                ' Location carries the top of the next panel, so each test panel is placed below
                ' the previous one.
                For Each T In _MotTests

                    ' Create the main panel and add it to the main panels container
                    Dim TestPanel As New Panel
                    ' The panel name must match the combobox item text exactly, because the
                    ' selection handler finds the panel with Controls.Find on that text. If two
                    ' tests share a date and result, the item's position picks among the matches.
                    TestPanel.Name = DateTime.Parse(T.CompetedDate).ToShortDateString & " - " & T.TestResult
                    TestPanel.Width = pnlMotTests.Width - 20
                    TestPanel.Location = Location
                    pnlMotTests.Controls.Add(TestPanel)

                    ' Add the panel to the combobox
                    cbMotTestDate.Items.Add(DateTime.Parse(T.CompetedDate).ToShortDateString & " - " & T.TestResult)

                    ' Create a variable to store the heights
                    Dim LabelHeight As Integer = 0

                    ' Test date, mileage and test number
                    Dim Label As New Label
                    Label.Text = "Date tested"
                    Label.Font = New Font("Tahoma", 10.0!)
                    Label.ForeColor = Color.DimGray
                    Label.Location = New Point(0, 0)
                    Label.AutoSize = True
                    TestPanel.Controls.Add(Label)
                    ' The first row holds three caption/value pairs at x 0, 200 and 400, captions
                    ' at y 0 and values one caption height lower.
                    LabelHeight = Label.Height

                    Label = New Label
                    Label.Text = T.CompetedDate
                    Label.Font = New Font("Tahoma", 10.0!, FontStyle.Bold)
                    Label.AutoSize = True
                    Label.Location = New Point(0, LabelHeight)
                    TestPanel.Controls.Add(Label)

                    Label = New Label
                    Label.Text = "Mileage"
                    Label.Font = New Font("Tahoma", 10.0!)
                    Label.ForeColor = Color.DimGray
                    Label.AutoSize = True
                    Label.Location = New Point(200, 0)
                    TestPanel.Controls.Add(Label)

                    Label = New Label
                    Label.Text = T.OdometerValue & " miles"
                    Label.AutoSize = True
                    Label.Font = New Font("Tahoma", 10.0!, FontStyle.Bold)
                    Label.Location = New Point(200, LabelHeight)
                    TestPanel.Controls.Add(Label)

                    Label = New Label
                    Label.Text = "Mot test number"
                    Label.Font = New Font("Tahoma", 10.0!)
                    Label.ForeColor = Color.DimGray
                    Label.Location = New Point(400, 0)
                    Label.AutoSize = True
                    TestPanel.Controls.Add(Label)

                    Label = New Label
                    Label.Text = T.MotTestNumber
                    Label.Font = New Font("Tahoma", 10.0!, FontStyle.Bold)
                    Label.Location = New Point(400, LabelHeight)
                    Label.AutoSize = True
                    TestPanel.Controls.Add(Label)

                    ' Test Result
                    LabelHeight += Label.Height + 5
                    ' LabelHeight has moved below the value row plus a 5 pixel gap, using the test
                    ' number label's height for that row.
                    Label = New Label
                    Label.Text = T.TestResult
                    Label.Font = New Font("Tahoma", 14.0!, FontStyle.Bold)
                    Label.Location = New Point(0, LabelHeight)
                    Label.AutoSize = True
                    ' Only a result equal to PASSED (in any case) is green; every other result,
                    ' including an empty one, is red.
                    If T.TestResult = "PASSED" Then
                        Label.ForeColor = Color.Green
                    Else
                        Label.ForeColor = Color.Red
                    End If
                    TestPanel.Controls.Add(Label)

                    LabelHeight += Label.Height + 5
                    ' The panel height is reset after each block so it always ends just below the
                    ' last label added.
                    TestPanel.Height = LabelHeight

                    ' Reason(s) for failure/advisory notices
                    Dim Advisories = (From n In T.Notes Where n.Type = "ADVISORY").ToList
                    ' The advisory heading and its items are drawn only when at least one ADVISORY
                    ' note exists.
                    If Advisories.Count > 0 Then

                        Label = New Label
                        Label.Text = "Advisory notice item(s)"
                        Label.Font = New Font("Tahoma", 10.0!)
                        Label.ForeColor = Color.DimGray
                        Label.Location = New Point(0, LabelHeight)
                        Label.AutoSize = True
                        TestPanel.Controls.Add(Label)

                        LabelHeight += Label.Height + 5

                        For Each Item In Advisories
                            Label = New Label
                            Label.Text = "•   " & Item.Text
                            Label.Font = New Font("Tahoma", 10.0!, FontStyle.Bold)
                            ' MeasureText gives the width of the text on one line, which the wrap
                            ' estimate below compares with the label width.
                            Dim Size As Size = TextRenderer.MeasureText(Label.Text, Label.Font)
                            Label.Location = New Point(20, LabelHeight)
                            ' The 20 pixel indent plus a width of panel width minus 20 makes each
                            ' item end at the panel's right edge.
                            Label.Width = TestPanel.Width - 20
                            ' When the measured text is wider than the label, 23 pixels are added
                            ' for each extra line needed. For example, a 1000 pixel text in an 829
                            ' pixel label gets one extra line.
                            If Label.Width < Size.Width Then Label.Height += 23 * (CInt(Math.Ceiling(Size.Width / Label.Width)) - 1)
                            TestPanel.Controls.Add(Label)

                            LabelHeight += Label.Height
                            TestPanel.Height = LabelHeight
                        Next
                    End If

                    ' A 5 pixel gap separates the advisory block from the failure block, added
                    ' even when there were no advisories.
                    LabelHeight += 5

                    ' Reason(s) for failure/advisory notices
                    Dim Fails = (From n In T.Notes Where n.Type = "FAIL").ToList
                    If Fails.Count > 0 Then

                        Label = New Label
                        Label.Text = "Reason(s) for failure"
                        Label.Font = New Font("Tahoma", 10.0!)
                        Label.ForeColor = Color.DimGray
                        Label.Location = New Point(0, LabelHeight)
                        Label.AutoSize = True
                        TestPanel.Controls.Add(Label)

                        LabelHeight += Label.Height + 5

                        For Each Item In Fails
                            Label = New Label
                            Label.Text = "•   " & Item.Text
                            Label.Font = New Font("Tahoma", 10.0!, FontStyle.Bold)
                            Dim Size As Size = TextRenderer.MeasureText(Label.Text, Label.Font)
                            Label.Location = New Point(20, LabelHeight)
                            Label.Width = TestPanel.Width - 20
                            ' Same wrap estimate as the advisory items: 23 extra pixels for each
                            ' line beyond the first.
                            If Label.Width < Size.Width Then Label.Height += 23 * (CInt(Math.Ceiling(Size.Width / Label.Width)) - 1)
                            TestPanel.Controls.Add(Label)

                            LabelHeight += Label.Height
                            TestPanel.Height = LabelHeight
                        Next
                    End If

                    ' The next panel starts 20 pixels below the bottom of this one.
                    Location = New Point(0, TestPanel.Top + TestPanel.Height + 20)

                Next

            Else
                ' This returns the date the MOT is due if it has one
                If _XmlDoc.GetElementsByTagName("motTestDueDate").Count > 0 Then
                    ' Fallback when the response has no tests: the first motTestDueDate anywhere
                    ' in the document is shown.
                    Dim DateOfExpiry As String
                    DateOfExpiry = DateTime.Parse(_XmlDoc.GetElementsByTagName("motTestDueDate")(0).InnerText).ToString("dd MMMM yyyy")
                    lblDate.Text = DateOfExpiry

                    ' Like the test-based expiry, the formatted date is parsed back to midnight
                    ' and turns red once that moment has passed.
                    If Convert.ToDateTime(DateOfExpiry) < DateTime.Now Then lblDate.ForeColor = Color.Red

                    ' Hidden only when a due date was found; with neither tests nor a due date the
                    ' empty combobox stays visible.
                    lblMotTestDate.Visible = False
                    cbMotTestDate.Visible = False
                End If
            End If

        Catch ex As Exception
            WriteAClog("DisplayMotTestData - " & ex.Message)
        End Try

    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

    Private Sub frmMOTHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close releases the form and the panels and labels built at run time.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Highlights the panel whose name matches the selected item, after clearing the highlight from
    ''' every test panel.
    ''' </summary>
    Private Sub cbMotTestDate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMotTestDate.SelectedIndexChanged

        Try

            ' Reset all the main test panels background colour
            For Each child As Control In pnlMotTests.Controls
                ' Every child is reset first, so only one panel is highlighted at a time.
                child.BackColor = Color.White
            Next

            ' Make sure the panel associated with the item selected in the combobox has the backcolor changed to highlight it
            Dim ctrl As Control
            ' Passing False searches only the direct children, which are the test panels. If
            ' nothing matches, indexing throws, and the handler logs it.
            Dim Matches() As Control = pnlMotTests.Controls.Find(cbMotTestDate.Text, False)
            ' Occurrence counts equal item texts before the selected index; for items "X", "X"
            ' with index 1 selected it becomes 1 and picks Matches(1), since panels and items were
            ' added in the same order.
            Dim Occurrence As Integer = 0
            For I = 0 To cbMotTestDate.SelectedIndex - 1
                If cbMotTestDate.Items(I).ToString = cbMotTestDate.Text Then Occurrence += 1
            Next
            ctrl = Matches(Occurrence)

            If ctrl IsNot Nothing Then
                ctrl.Focus()
                ctrl.BackColor = Color.WhiteSmoke
            End If

        Catch ex As Exception
            WriteAClog("cbMotTestDate_SelectedIndexChanged - " & ex.Message)
        End Try

    End Sub

    Private Sub frmMOTHistory_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        'This line goes straight across the screen and is a line with a width of 2 and coloured lightgray

        Using LinePen As New Pen(Color.LightGray, 2)
            e.Graphics.DrawLine(LinePen, 5, pnlMotTests.Top - 5, Width - 5, pnlMotTests.Top - 5)
        End Using

    End Sub

#End Region

#Region "Log Audit Request"
    ''' <summary>
    ''' Records the lookup through MotServices.InsertMOTRequest with CurVRM, the current time,
    ''' SYBEMEXCode and Pcn; a failure is only logged and does not affect what is displayed.
    ''' </summary>
    Private Sub AuditMOT()

        Try

            MotServices.InsertMOTRequest(CurVRM, DateTime.Now, SYBEMEXCode, Pcn)

        Catch ex As Exception
            WriteAClog("AuditMOT - " & ex.Message)
        End Try

    End Sub
#End Region
End Class
End Namespace
