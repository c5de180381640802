' Shows a report of data queries fetched from a remote XML service into the XArrayDB RepD and
' displays it in the grid grdPref. Loading the form first marks the queries as read on the
' service, then displays the completed set right away if DisplayQuery was set. btnDisplay_Click
' and the two option handlers rebuild or clear RepD and the grid. grdPref_AfterSort re-sorts RepD
' on its hidden date-key columns and rebinds the grid. Escape and F2 map to the Quit and Display
' buttons.
Option Compare Text

Imports C1.Win.C1Ribbon
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports XArrayDBObject
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1SuperTooltip

Namespace Dalnoren
Public Class frmDataQueryRpt
    ''' <summary>
    ''' Row store shared by every handler. Column 0 is never written, columns 1 to 6 hold display
    ''' text, and 7 and 8 hold dd/MM/yyyy sort keys. A row bound of -1 means empty, so the row count
    ''' is UpperBound(1) + 1.
    ''' </summary>
    Private RepD As XArrayDB = xArrayCOM.newXArrayDB
    Private ToolTip As C1SuperTooltip
    ''' <summary>
    ''' Current direction for header-click sorting, toggled by grdPref_AfterSort. Because it starts
    ''' as "DESC", the first header click sorts ascending.
    ''' </summary>
    Dim sort As String = "DESC"
    ''' <summary>
    ''' Backing field for DisplayQuery. It must be set before the form loads, because the Load
    ''' handler reads it once.
    ''' </summary>
    Public _displayQuery As Boolean

    Public Property DisplayQuery As Boolean
        Get
            Return _displayQuery
        End Get
        Set(value As Boolean)
            _displayQuery = value
        End Set
    End Property

    Private Sub frmDataQueryRpt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me)

        Dim GridLoading = CBool(False)
        Dim Reloading = CBool(False)

        ' Bounds of -1 give an empty store, so the counts below read 0 until a display runs.
        RepD.ReDim(-1, -1, 0, 0)
        SetupGrdPref()

        Dim s1 = grdPref.Styles.Add("Style1")
        s1.ForeColor = Color.Black
        s1.BackColor = Color.FromArgb(192, 192, 192)

        Dim s2 = grdPref.Styles.Add("Style2")
        s2.ForeColor = Color.Black
        s2.BackColor = Color.Lime

        Dim s3 = grdPref.Styles.Add("Style3")
        s3.ForeColor = Color.Black
        s3.BackColor = Color.White

        grdPref.Cols.Count = 6
        optComp.Visible = True
        optIncomp.Visible = True
        Me.Text = "Data Query Report"

        ' Columns 0 and 1 each get a third of the grid width, and ExtendLastCol stretches the last
        ' column over the rest.
        grdPref.Cols(0).Width = grdPref.Width \ 3
        grdPref.Cols(1).Width = grdPref.Width \ 3

        grdPref.ExtendLastCol = True

        grdPref.Cols(0).Visible = True
        grdPref.Cols(1).Visible = True
        grdPref.Cols(2).Visible = True
        grdPref.Cols(3).Style = grdPref.Styles("Style3")


        ' Runs before any display, so queries are marked read whether or not they are then listed.
        MarkQueriesAsRead()

        ' Auto-display selects the completed option through its handler, which clears RepD, and
        ' then runs the normal display path.
        If DisplayQuery Then
            optComp.Checked = True
            optComp_Click(sender, e)
            btnDisplay_Click(sender, e)
        End If

    End Sub

    Private Sub btnDisplay_Click(sender As Object, e As EventArgs) Handles btnDisplay.Click

        xArrayCOM.newXArrayDB()

        RepD.Clear()
        ' Starts from an empty store. The branch below re-dimensions it again, so nothing from an
        ' earlier display survives.
        RepD.ReDim(-1, -1, 0, 6)

        ClearRows(grdPref)

        ' The two requests differ only in the V parameter, chosen by which option button is
        ' checked.
        If optComp.Checked = True Then
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=1"
        Else
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=0"
        End If

        Dim Xresults = New Xml.XmlDocument
        Dim XmlErr = String.Empty

        If GetRemoteXML(XmlUrl, Xresults, XmlErr) Then
            ' Records are read only when the document's second child node has children. Otherwise
            ' RepD stays empty and the count shows 0.
            If Xresults.ChildNodes(1).ChildNodes.Count > 0 Then
                Dim XmlObj = Xresults.GetElementsByTagName("AC")
                Dim Vi As Integer

                ' For the three listed codes, rows are added one at a time only for records whose
                ' third field matches PCname. Vi starts at -1, so the first match re-dimensions to
                ' row 0. For other codes, one row per record is allocated up front and Vi counts
                ' up from 0.
                If (SYBEMEXCode <> "EPS") And (SYBEMEXCode <> "DALVAREX") And (SYBEMEXCode <> "DALVAREX01") Then
                    RepD.ReDim(0, XmlObj.Count - 1, 0, 8)
                Else
                    Vi = -1
                End If

                For i = 0 To XmlObj.Count - 1
                    If (SYBEMEXCode = "EPS") Or (SYBEMEXCode = "DALVAREX") Or (SYBEMEXCode = "DALVAREX01") Then
                        If field(XmlObj(i).InnerText, "^", 3) = PCname Then
                            Vi = Vi + 1
                            RepD.ReDim(0, Vi, 0, 8)
                            RepD(Vi, NewIndex(1)) = Trim(field(XmlObj(i).InnerText, "^", 1))
                            RepD(Vi, NewIndex(2)) = Trim(Capitalise(field(XmlObj(i).InnerText, "^", 2)))
                            RepD(Vi, NewIndex(3)) = Trim(Capitalise(field(XmlObj(i).InnerText, "^", 4)))
                            RepD(Vi, NewIndex(4)) = Trim(field(XmlObj(i).InnerText, "^", 5))
                        End If
                    Else
                        ' Index of the last position, used at the end of the branch to join that
                        ' position and the one after it into the logged-by text. For example, 9
                        ' joins fields 9 and 10 with a space.
                        Dim j = field_max(XmlObj(i).InnerText, "^")
                        Dim DT As DateTime

                        ' Column 1 keeps the raw text for display, and column 7 gets a normalised
                        ' dd/MM/yyyy key. An unparsable value leaves the key empty rather than
                        ' skipping the row.
                        If DateTime.TryParse(Trim(field(XmlObj(i).InnerText, "^", 1)), DT) Then
                            RepD(Vi, NewIndex(1)) = Trim(field(XmlObj(i).InnerText, "^", 1))
                            RepD(Vi, NewIndex(7)) = DT.ToString("dd/MM/yyyy")
                        Else
                            RepD(Vi, NewIndex(1)) = Trim(field(XmlObj(i).InnerText, "^", 1))
                            RepD(Vi, NewIndex(7)) = ""
                        End If

                        RepD(Vi, NewIndex(2)) = Trim(Capitalise(field(XmlObj(i).InnerText, "^", 2)))
                        RepD(Vi, NewIndex(3)) = Trim(Capitalise(field(XmlObj(i).InnerText, "^", 4)))

                        ' Same raw-plus-key split for the response date: column 4 is shown and
                        ' column 8 is the sort key.
                        If DateTime.TryParse(Trim(field(XmlObj(i).InnerText, "^", 5)), DT) Then
                            RepD(Vi, NewIndex(4)) = Trim(field(XmlObj(i).InnerText, "^", 5))
                            RepD(Vi, NewIndex(8)) = DT.ToString("dd/MM/yyyy")
                        Else
                            RepD(Vi, NewIndex(4)) = Trim(field(XmlObj(i).InnerText, "^", 5))
                            RepD(Vi, NewIndex(8)) = ""
                        End If

                        RepD(Vi, NewIndex(5)) = Trim(field(XmlObj(i).InnerText, "^", 6))
                        RepD(Vi, NewIndex(6)) = Trim(field(XmlObj(i).InnerText, "^", j)) & " " & Trim(field(XmlObj(i).InnerText, "^", j + 1))

                        Vi = Vi + 1
                    End If
                Next
            End If
        End If
        Xresults = Nothing
        grdPref.ScrollBars = ScrollBars.Vertical
        grdPref.ScrollOptions = 1
        grdPref.Cols.Count = 7

        grdPref.Rows.DefaultSize = TwipIt(1400)

        grdPref.Rows(0).Height = 17


        grdPref.Cols(1).Caption = "Date Logged"
        grdPref.Cols(2).Caption = "Original Query"
        grdPref.Cols(3).Caption = "Supplier Response"
        If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
            grdPref.Cols(3).Caption = "Prileria Response"
        End If

        grdPref.Cols(4).Caption = "Response Date"
        grdPref.Cols(5).Caption = "Vehicle Details"
        grdPref.Cols(6).Caption = "Logged By"

        grdPref.Cols(2).StyleDisplay.WordWrap = True
        grdPref.Cols(3).StyleDisplay.WordWrap = True
        grdPref.Cols(5).StyleDisplay.WordWrap = True

        grdPref.Cols(1).Width = TwipIt(1000)
        grdPref.Cols(2).Width = TwipIt(2500)
        grdPref.Cols(3).Width = TwipIt(2500)
        grdPref.Cols(4).Width = TwipIt(1100)
        grdPref.Cols(5).Width = TwipIt(1800)

        grdPref.Cols(0).Visible = False
        grdPref.Cols(1).Visible = True
        grdPref.Cols(2).Visible = True
        grdPref.Cols(3).Visible = True
        grdPref.Cols(4).Visible = True
        grdPref.Cols(5).Visible = True

        grdPref.Cols(1).AllowEditing = False
        grdPref.Cols(2).AllowEditing = False
        grdPref.Cols(3).AllowEditing = True
        grdPref.Cols(4).AllowEditing = True
        grdPref.Cols(5).AllowEditing = True

        grdPref.Cols(3).AllowResizing = False
        grdPref.Cols(4).AllowResizing = False

        ' Starts at 1 because column 0 is hidden.
        For i = 1 To Me.grdPref.Cols.Count - 1
            grdPref.Cols(i).TextAlign = TextAlignEnum.LeftTop
        Next

        Label3.Text = "Total Queries : " & RepD.UpperBound(1) + 1
        Label3.Visible = True

        ' Sorts newest first on response date (key 8) for completed queries and on logged date
        ' (key 7) otherwise.
        If optComp.Checked = True Then
            RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), New Object() {8, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE})

        Else
            RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), New Object() {7, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE})
        End If

        Me.Label3.Text = "Total Queries : " & RepD.UpperBound(1) + 1
        Me.Label3.Visible = True

        Me.grdPref.ExtendLastCol = True

        ' Binds only when at least one row exists. Otherwise the grid stays as ClearRows left it.
        If RepD.UpperBound(1) >= 0 Then
            UpdateTdbGrid(grdPref, RepD)
            SetRow(grdPref, 0, False, False)
        End If
    End Sub
    ''' <summary>
    ''' Resets grid layout: hides every column, removes all non-fixed rows and sets row selection.
    ''' The Load handler calls it before making any columns visible again.
    ''' </summary>
    Private Sub SetupGrdPref()
        Dim ErrorIn As Object
        Try
            grdPref.Rows.DefaultSize = TwipIt(1400)
            grdPref.Rows(0).Height = 17

            For i = 0 To grdPref.Cols.Count - 1
                grdPref.Cols(i).Visible = False
            Next

            grdPref.ScrollBars = ScrollBars.Vertical

            grdPref.DrawMode = DrawModeEnum.OwnerDraw

            'Remove Blank Rows
            grdPref.Rows.RemoveRange(grdPref.Rows.Fixed, grdPref.Rows.Count - grdPref.Rows.Fixed)

            grdPref.SelectionMode = SelectionModeEnum.Row

            grdPref.HighLight = HighLightEnum.Always

            grdPref.FocusRect = FocusRectEnum.None

        Catch ex As Exception
            E7000(ErrorIn & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Switching option empties RepD and the grid, so stale rows from the other set are never
    ''' shown. Pressing Display is needed to fetch again.
    ''' </summary>
    Private Sub optComp_Click(sender As Object, e As EventArgs) Handles optComp.Click
        Dim ErrorIn As Object
        Try
            RepD.Clear()
            RepD.ReDim(-1, -1, 0, 19)

            ClearRows(grdPref)
            Label3.Text = "Total Queries : 0"

        Catch ex As Exception
            E7000(ErrorIn & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub OptIncomp_Click(sender As Object, e As EventArgs) Handles optIncomp.Click
        Dim ErrorIn As Object
        Try
            RepD.Clear()
            RepD.ReDim(-1, -1, 0, 19)

            ClearRows(grdPref)
            Label3.Text = "Total Queries : 0"

        Catch ex As Exception
            E7000(ErrorIn & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub btnQuit_Click(sender As Object, e As System.EventArgs) Handles btnQuit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns Index unchanged. Because the type is Byte, only column numbers 0 to 255 can pass
    ''' through it.
    ''' </summary>
    Private Function NewIndex(ByVal Index As Byte) As Byte
        NewIndex = 0
        Dim ErrorIn As Object
        Try
            NewIndex = Index
        Catch ex As Exception
            E7000(ErrorIn & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Function

    Private Sub frmDataQueryRpt_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fetches the query list and, for each entry whose third "~" field does not include this
    ''' machine's name among its "^" parts, sends a second request. That request carries the entry's
    ''' first "~" field, the machine name and SYBEMEXCode joined by "^". Responses to those requests
    ''' are ignored. DataQResponses is reset to 0 first.
    ''' </summary>
    Private Sub MarkQueriesAsRead()
        DataQResponses = 0
        Dim queryUrl As String
        Dim loginString = CStr(SYBEMEXCode & "^" & Environment.MachineName)
        queryUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=248"
        Dim Xresults = New Xml.XmlDocument
        Dim XmlErr = String.Empty

        If GetRemoteXML(queryUrl, Xresults, XmlErr) Then

            Dim XmlDReps = Xresults.GetElementsByTagName("AC")

            For Each Node As Xml.XmlNode In XmlDReps
                Dim L = field(Node.InnerText, "~", 3).Split("^"c)

                If Not L.Contains(Environment.MachineName) Then
                    loginString = field(Node.InnerText, "~", 1) & "^" & Environment.MachineName & "^" & SYBEMEXCode
                    queryUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & loginString & "&V=249"

                    Call GetRemoteXML(queryUrl, Nothing, "")
                End If
            Next

        End If
    End Sub
    Private Sub grdPref_MouseEnterCell(sender As Object, e As EventArgs) Handles grdPref.MouseEnterCell
        ' Excludes the header row and column 0, so tooltips appear only over data cells.
        If grdPref.MouseCol > 0 And grdPref.MouseRow > 0 Then
            Dim cellText As String = CStr(grdPref.Rows(grdPref.MouseRow)(grdPref.MouseCol))

            ' One tooltip instance is created on first use and reused, with its text replaced on
            ' each cell entered.
            If ToolTip Is Nothing Then ToolTip = New C1SuperTooltip()
            ToolTip.IsBalloon = True
            ToolTip.RoundedCorners = True
            ToolTip.MaximumWidth = 500
            ToolTip.SetToolTip(grdPref, cellText)
        End If
    End Sub

    Private Sub grdPref_MouseLeaveCell(sender As Object, e As EventArgs) Handles grdPref.MouseLeaveCell
        If ToolTip IsNot Nothing Then ToolTip.RemoveAll()
    End Sub

    ''' <summary>
    ''' Only header columns 1 and 4 trigger a re-sort, using the hidden date keys 7 and 8 so
    ''' ordering is by date rather than by the display text. Any other column falls through, but the
    ''' grid is still rebound from RepD's current order.
    ''' </summary>
    Private Sub grdPref_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles grdPref.AfterSort
        Select Case grdPref.MouseCol
            Case 1
                If sort = "DESC" Then
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), New Object() {7, SortOrder.XORDER_ASCEND, DataType.XTYPE_DATE})
                    sort = "ASC"
                Else
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), New Object() {7, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE})
                    sort = "DESC"
                End If
            Case 4
                If sort = "DESC" Then
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), New Object() {8, SortOrder.XORDER_ASCEND, DataType.XTYPE_DATE})
                    sort = "ASC"
                Else
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), New Object() {8, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE})
                    sort = "DESC"
                End If
        End Select

        UpdateTdbGrid(grdPref, RepD)
        SetRow(grdPref, 0, False, False)
    End Sub

    ''' <summary>
    ''' Escape and F2 reuse the button handlers through PerformClick, so keyboard and mouse take the
    ''' same path.
    ''' </summary>
    Private Sub frmDataQueryRpt_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                btnQuit.PerformClick()

            Case Keys.F2
                btnDisplay.PerformClick()

        End Select
    End Sub
End Class
End Namespace
