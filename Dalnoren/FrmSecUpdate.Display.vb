' Display fills the grdPref grid with one of six report screens. The screen is chosen by ScrType,
' the account code in SYBEMEXCode and the optComp/optIncomp choice. It resets the shared RepD
' array, the grid and the filter combos, then builds XmlUrl for that screen and fetches it through
' GetRemoteXML. The text of each "AC" element is split on "^" into RepD rows. A second pass sets
' captions, widths, visibility and sort order for the same screen, and UpdateTdbGrid binds RepD
' only when at least one row exists. Option Compare Text makes every string = and <> test here
' ignore case, so "eps" matches "EPS".
Option Compare Text

Imports System.Xml
Imports C1.Win.C1FlexGrid
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Sub Reports"

    ''' <summary>
    ''' Runs the whole cycle in one call: reset, validate, build the URL, fetch, parse, lay out,
    ''' bind. Nothing is kept between calls except form fields. RepD is rebuilt from scratch every
    ''' time. XmlUrl is overwritten only by the ScrType block that matches. PrefAr2 and PrsGAr are
    ''' only read here, as lookup tables.
    ''' </summary>
    Private Sub Display()
        ' OrigRow is the next RepD row to write on most screens. On screen 0 it instead counts
        ' sections matched in PrefAr2. On the EPS/APLL path of screen 1 it starts at -1 and points
        ' at the last row written. IntTTotal counts rows placed in grdColIdx.
        Dim OrigRow As Integer, IntTTotal As Integer, NoRows As Integer, NoOriginalRows As Integer
        Dim Inx As Integer, ReportDate As String, StDate As String, idx As Integer, NewInx As Integer
        Dim TopTTotal As Integer, RowsUsed As Integer
        Dim xmlD As XmlDocument, xNodeList As XmlNodeList
        ' grdColIdx is a scratch array used only by screen 0. It collects sections not found in
        ' PrefAr2, so they can be sorted on their own and appended after the matched rows.
        Dim grdColIdx As XArrayDBObject.XArrayDB, i As Integer, j As Integer
        Try

            ' This blocks re-entry while a fetch is running. The button is disabled further down,
            ' and it is re-enabled when the whole method completes or an error is reported.
            If cmdDisplay2.Enabled = False Then Return
            ' A fresh XArrayDB is created on each call, so nothing from an earlier screen 0 run
            ' survives into this one.
            grdColIdx = xArrayCOM.newXArrayDB
            Dim tStr As String, SrchStr As String, tmpStr As String, ParseErr As String, ColLen As Integer, cTop As Integer
            Dim TRow As Integer, tPCname As String = String.Empty
            Dim Make As String = String.Empty, Model As String = String.Empty, Year As String = String.Empty
            Dim Eng As String = String.Empty, NoSybemexSerno As String = String.Empty, NoSybemexID As String = String.Empty
            Dim ContactName As String = String.Empty, UserTel As String = String.Empty, Centre As String = String.Empty
            Dim Comm As String = String.Empty, EngSize As String = String.Empty, DType As String = String.Empty, ARType As String = String.Empty
            Dim Section As String = String.Empty, ModDate As String = String.Empty, AccDate As String = String.Empty
            Dim tAcessDate As String = String.Empty, OrigSupp As String = String.Empty, Supp As String = String.Empty
            Dim PartNo As String = String.Empty, LostSale As String = String.Empty, Mailby As String = String.Empty
            Dim SecDesc As String = String.Empty, SYBEMEXResp As String = String.Empty, SybemexC As String = String.Empty
            Dim RespMailTo As String = String.Empty, PGrp As String = String.Empty

            ' The chart is hidden on every refresh. Screen 3 shows cmdGraph further down.
            MSChart1.Visible = False

            RepD.Clear()
            ' ReDim(-1, -1, 0, 5) leaves RepD with no rows (upper row bound -1) and six columns, 0
            ' to 5. The final bind step tests that empty state, so a failed or empty fetch leaves
            ' the grid cleared. Screens 3 to 5 later widen the column range to 6, 13 or 21.
            RepD.ReDim(-1, -1, 0, 5)
            grdColIdx.Clear()
            grdColIdx.ReDim(-1, -1, 0, 5)

            ' The grid, List1 and the three filter combos are emptied up front, so screens 4 and 5
            ' can refill the combos with only the values found in this fetch.
            ClearRows(grdPref)
            List1.Items.Clear()
            cmbPGrp.Items.Clear() : cmbSec.Items.Clear() : cmbMake.Items.Clear()


            ' This guard and the screen 3 checks run before the wait cursor is set and before
            ' cmdDisplay2 is disabled. Their Exit Sub therefore leaves the button usable, and the
            ' Finally block still resets the cursor. The branch is required only when the form
            ' caption is "Data Query Report".
            If ((SYBEMEXCode = "UPART") Or (SYBEMEXCode = "UPARTE")) AndAlso (Me.Text = "Data Query Report") AndAlso (cmbBranch.Text = String.Empty) Then
                MsgBox("Please select a Branch to display details         ", MsgBoxStyle.Information, "Select Branch")
                Exit Sub
            End If




            ' Clears any tooltip left on the grid by an earlier screen.
            ToolTip1.SetToolTip(grdPref, String.Empty)

            ' Screen 0 asks for a window of the last 14 days. StDate is today and ReportDate is 14
            ' days earlier, both in yyyy-MM-dd. ReportDate is the earlier end of the range despite
            ' its name. EPS uses the CWREP endpoint with Mamc and Sg; other codes use GetSecInfo
            ' with Sdte and Edte.
            If ScrType = 0 Then
                StDate = Format(Now, "yyyy-MM-dd", False) : ReportDate = Format(Now.AddDays(-14), "yyyy-MM-dd", False)
                Label1.Visible = True
                lblEPSmail.Visible = True : Label21.Visible = True
                Label3.Text = "Total sections : 0" : Label4.Text = "Total sections used : 0"
                'Make sure the date YYYY-MM-DD
                OrigRow = 0 : IntTTotal = 0
                ' Both URLs carry UserName and the value returned by Enc.Encr(Password, False) as
                ' query parameters. Only the endpoint, the parameter names and the fixed trailing
                ' values differ.
                If SYBEMEXCode = "EPS" Then
                    XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & ReportDate & "&Sg=" & StDate & "&Mfg=0&modl=0&Supp=&V=9&Lim=0"
                Else
                    XmlUrl = MainUrl & "GetSecInfo?UserName=" & UserName & "&PassWord=" & Enc.Encr(Password, False) & "&Sdte=" & ReportDate & "&Edte=" & StDate
                End If


            End If

            ' Screen 1 uses GetCustDatQ, with V picked by optComp and by whether the code is UPART
            ' or UPARTE. Those two codes append "^" and the branch text to MAMc; for example code
            ' UPART with branch "North" sends MAMc=UPART^North.
            If ScrType = 1 Then
                If optComp.Checked Then
                    If (SYBEMEXCode = "UPART") Or (SYBEMEXCode = "UPARTE") Then
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "^" & cmbBranch.Text & "&V=84"
                    Else
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=1"
                    End If

                Else
                    ' Same split as the optComp branch above. V=85 and V=0 here pair with V=84 and
                    ' V=1 there, for the two groups of codes.
                    If (SYBEMEXCode = "UPART") Or (SYBEMEXCode = "UPARTE") Then
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "^" & cmbBranch.Text & "&V=85"
                    Else
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=0"
                    End If

                End If
            End If

            ' Screen 2 uses the same endpoint as screen 1, but chooses V by optComp alone and
            ' never sends the branch.
            If ScrType = 2 Then
                If optComp.Checked Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=3"
                Else
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=2"
                End If
            End If

            ' Screen 3 needs both a month and a report name. A blank choice shows a message, moves
            ' focus to the empty combo and leaves before the button is disabled.
            If ScrType = 3 Then

                If Trim(cmbMonth.Text) = String.Empty Then
                    MsgBox("Please select a valid Month.              ", MsgBoxStyle.Information, "Month")
                    cmbMonth.Focus()
                    Exit Sub
                End If

                If Trim(cmbRep.Text) = String.Empty Then
                    MsgBox("Please select a valid Report.              ", MsgBoxStyle.Information, "Report")
                    cmbRep.Focus()
                    Exit Sub
                End If

                ' Each of the four report names selects its own V value. MAMc is the month text,
                ' passed through Format with "MM/yyyy", immediately followed by the account code
                ' with no separator.
                If cmbRep.Text = "Top 10 Vehicles" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & Format(cmbMonth.Text, "MM/yyyy", True) & SYBEMEXCode & "&V=39"
                End If

                If cmbRep.Text = "Top 10 Product/Sub Group" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & Format(cmbMonth.Text, "MM/yyyy", True) & SYBEMEXCode & "&V=40"
                End If

                If cmbRep.Text = "Top 10 Vehicles by Sub Group" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & Format(cmbMonth.Text, "MM/yyyy", True) & SYBEMEXCode & "&V=41"
                End If

                If cmbRep.Text = "Vehicle by Year Analysis" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & Format(cmbMonth.Text, "MM/yyyy", True) & SYBEMEXCode & "&V=216"
                End If
                ' The graph button is made visible only for screen 3; the chart itself stays
                ' hidden until something else shows it.
                cmdGraph.Visible = True
            End If


            ' From here on cmdDisplay2 is disabled. Every later exit passes through the end of the
            ' Try or through the Catch, and both of those enable it again.
            Cursor = Cursors.WaitCursor
            cmdDisplay2.Enabled = False

            ' Screen 4 seeds "(All)" as the first product group filter. CtrlList is rebuilt with a
            ' single HostedControl linking cmbPGrp to grdPref with arguments 0 and 7. On this
            ' screen, column 7 is the one filled with the product group.
            If ScrType = 4 Then
                cmbPGrp.Items.Clear()
                cmbPGrp.Items.Add("(All)")
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=36"
                CtrlList.Clear()
                CtrlList.Add(New HostedControl(grdPref, cmbPGrp, 0, 7))
            End If

            ' Screen 5 seeds "(All)" into all three filter combos before any data arrives. The
            ' code groups EPS, APLL/APLL01 and UPART/UPARTE each choose their own GetDatQ V pair,
            ' by optComp.
            If ScrType = 5 Then
                cmbPGrp.Items.Clear() : cmbPGrp.Items.Add("(All)")
                cmbMake.Items.Add("(All)") : cmbSec.Items.Add("(All)")

                If SYBEMEXCode = "EPS" Then
                    If optComp.Checked Then
                        XmlUrl = MainUrl & "GetDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&V=3"
                    Else
                        XmlUrl = MainUrl & "GetDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&V=2"
                    End If
                End If

                If (SYBEMEXCode = "APLL") Or (SYBEMEXCode = "APLL01") Then
                    If optComp.Checked Then
                        XmlUrl = MainUrl & "GetDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&V=5"
                    Else
                        XmlUrl = MainUrl & "GetDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&V=4"
                    End If
                End If

                ' For UPART codes, "(All)" or an empty branch uses GetDatQ with V 6 or 7 across
                ' all branches. A named branch switches to GetCustDatQ and sends the branch text
                ' alone as MAMc.
                If (SYBEMEXCode = "UPART") Or (SYBEMEXCode = "UPARTE") Then
                    If optComp.Checked Then
                        If (cmbBranch.Text = "(All)") Or (cmbBranch.Text = String.Empty) Then
                            XmlUrl = MainUrl & "GetDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&V=6"
                        Else
                            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & cmbBranch.Text & "&V=86"
                        End If
                    Else
                        If (cmbBranch.Text = "(All)") Or (cmbBranch.Text = String.Empty) Then
                            XmlUrl = MainUrl & "GetDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&V=7"
                        Else
                            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & cmbBranch.Text & "&V=87"
                        End If
                    End If
                End If
            End If

            ' ParseErr is reset so a message from an earlier fetch is never reported for this one.
            xmlD = New XmlDocument() : ParseErr = String.Empty
            ' When GetRemoteXML returns False, parsing is skipped and ParseErr is copied into
            ' VRMErr. The layout code below still runs, so the grid keeps its columns but gets no
            ' rows.
            If GetRemoteXML(XmlUrl, xmlD, ParseErr, 0) Then
                ' ChildNodes(1) is the second top-level node of the document. Parsing runs only
                ' when it has children. If the document has fewer than two top-level nodes, that
                ' item is Nothing, and the property access throws into the Catch.
                If xmlD.ChildNodes(1).ChildNodes.Count > 0 Then

                    ' Every screen reads the "AC" elements. Each element's text is a "^"-separated
                    ' record whose field numbers, counted from 1, differ by screen.
                    xNodeList = xmlD.GetElementsByTagName("AC")
                    ' On screen 0 RepD gets one row per AC element, at that element's own
                    ' position. Only sections found in column 0 of PrefAr2 fill their row;
                    ' unmatched ones go to grdColIdx. The other rows stay blank until the merge
                    ' further down. Records whose field 1 is IFA or FPS are dropped on both paths.
                    If ScrType = 0 Then
                        RepD.ReDim(0, xNodeList.Count - 1, 0, 5)
                        For Inx = 0 To xNodeList.Count - 1
                            ' With PrefAr2 set to Nothing, idx stays -1 and every record is
                            ' treated as a new section.
                            idx = -1
                            If Not PrefAr2 Is Nothing Then idx = PrefAr2.Find(0, 0, field(xNodeList.Item(Inx).InnerText, "^", 4), _
                                    XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ)
                            If idx >= 0 Then
                                If UCase(field(xNodeList.Item(Inx).InnerText, "^", 1)) <> "IFA" And UCase(field(xNodeList.Item(Inx).InnerText, "^", 1)) <> "FPS" Then
                                    OrigRow = OrigRow + 1
                                    ' Field 4 goes to the Section column, field 2 to the
                                    ' description, field 1 to the supplier and field 3 to the
                                    ' modified date. The fourth value is a sort key: date, then
                                    ' supplier, then "^X". For example, date "D" and supplier "S"
                                    ' give "DS^X".
                                    RepD(Inx, NewIndex(0)) = field(xNodeList.Item(Inx).InnerText, "^", 4)
                                    RepD(Inx, NewIndex(1)) = field(xNodeList.Item(Inx).InnerText, "^", 2)
                                    RepD(Inx, NewIndex(2)) = field(xNodeList.Item(Inx).InnerText, "^", 1)
                                    RepD(Inx, NewIndex(3)) = field(xNodeList.Item(Inx).InnerText, "^", 3)
                                    RepD(Inx, NewIndex(4)) = RepD(Inx, NewIndex(3)) & RepD(Inx, NewIndex(2)) & "^X"


                                    ' "V7" is set only when field 5 equals field 4, the section
                                    ' code. Otherwise the last column is left empty.
                                    If field(xNodeList.Item(Inx).InnerText, "^", 5) = field(xNodeList.Item(Inx).InnerText, "^", 4) Then
                                        RepD(Inx, NewIndex(5)) = "V7"

                                    End If
                                End If
                            Else
                                'New row
                                If UCase(field(xNodeList.Item(Inx).InnerText, "^", 1)) <> "IFA" And UCase(field(xNodeList.Item(Inx).InnerText, "^", 1)) <> "FPS" Then
                                    ' Each ReDim grows grdColIdx by one row, to upper bound
                                    ' IntTTotal. That makes IntTTotal both the next free row and
                                    ' the running count. Unmatched rows end their key with "^Z"
                                    ' instead of "^X".
                                    grdColIdx.ReDim(0, IntTTotal, 0, 5)
                                    grdColIdx(IntTTotal, 0) = field(xNodeList.Item(Inx).InnerText, "^", 4)
                                    grdColIdx(IntTTotal, 1) = field(xNodeList.Item(Inx).InnerText, "^", 2)
                                    grdColIdx(IntTTotal, 2) = field(xNodeList.Item(Inx).InnerText, "^", 1)
                                    grdColIdx(IntTTotal, 3) = field(xNodeList.Item(Inx).InnerText, "^", 3)
                                    grdColIdx(IntTTotal, 4) = grdColIdx(IntTTotal, 3) & grdColIdx(IntTTotal, 2) & "^Z"

                                    If field(xNodeList.Item(Inx).InnerText, "^", 5) = field(xNodeList.Item(Inx).InnerText, "^", 4) Then
                                        grdColIdx(IntTTotal, 5) = "V7"
                                    End If


                                    IntTTotal = IntTTotal + 1
                                End If
                            End If
                        Next

                        ' For EPS, every "AC1" element is also appended to grdColIdx. These skip
                        ' the PrefAr2 lookup, the IFA/FPS filter and the "V7" marker.
                        If SYBEMEXCode = "EPS" Then
                            xNodeList = xmlD.GetElementsByTagName("AC1")

                            For Inx = 0 To xNodeList.Count - 1
                                grdColIdx.ReDim(0, IntTTotal, 0, 5)
                                grdColIdx(IntTTotal, 0) = field(xNodeList.Item(Inx).InnerText, "^", 4)
                                grdColIdx(IntTTotal, 1) = field(xNodeList.Item(Inx).InnerText, "^", 2)
                                grdColIdx(IntTTotal, 2) = field(xNodeList.Item(Inx).InnerText, "^", 1)
                                grdColIdx(IntTTotal, 3) = field(xNodeList.Item(Inx).InnerText, "^", 3)
                                grdColIdx(IntTTotal, 4) = grdColIdx(IntTTotal, 3) & grdColIdx(IntTTotal, 2) & "^Z"
                                IntTTotal = IntTTotal + 1
                            Next
                            ' Only the EPS path enlarges RepD, by grdColIdx's upper bound, to make
                            ' room for the AC1 rows in the merge. Example: 10 AC records with 6
                            ' matched and 4 new, plus 3 AC1, give grdColIdx upper bound 6. RepD
                            ' then goes from 9 to 15. For other codes, matched plus unmatched rows
                            ' can never exceed the AC count.
                            RepD.ReDim(0, RepD.UpperBound(1) + grdColIdx.UpperBound(1), 0, 5)
                        End If
                    End If

                    ' Screen 1 maps field 1 to Date Logged, 2 to Original Query, 4 to the response
                    ' and 5 to Response Date. Field 6, Vehicle Details, is filled only for codes
                    ' outside EPS/APLL/APLL01.
                    If ScrType = 1 Then

                        ' For other codes, RepD is sized to the node count up front and OrigRow
                        ' starts at 0, so row n holds record n.
                        If (SYBEMEXCode <> "EPS") And (SYBEMEXCode <> "APLL") And (SYBEMEXCode <> "APLL01") Then
                            RepD.ReDim(0, xNodeList.Count - 1, 0, 5)

                        Else
                            OrigRow = -1   'First row of grid is column labels row
                        End If
                        For Inx = 0 To xNodeList.Count - 1

                            ' For EPS and APLL codes, only records whose field 3 equals PCname are
                            ' kept. RepD grows by one row per kept record. When nothing matches,
                            ' RepD keeps upper bound -1 and nothing is bound.
                            If (SYBEMEXCode = "EPS") Or (SYBEMEXCode = "APLL") Or (SYBEMEXCode = "APLL01") Then
                                If (field((xNodeList.Item(Inx).InnerText), "^", 3) = PCname) Then

                                    'Check the name
                                    OrigRow = OrigRow + 1
                                    RepD.ReDim(0, OrigRow, 0, 5)
                                    RepD(OrigRow, NewIndex(1)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 1))
                                    ' Capitalise is applied to the query and response text, then
                                    ' Trim strips the surrounding spaces.
                                    RepD(OrigRow, NewIndex(2)) = Trim(Capitalise(field((xNodeList.Item(Inx).InnerText), "^", 2)))
                                    RepD(OrigRow, NewIndex(3)) = Trim(Capitalise(field((xNodeList.Item(Inx).InnerText), "^", 4)))
                                    RepD(OrigRow, NewIndex(4)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 5))
                                End If
                            Else
                                RepD(OrigRow, NewIndex(1)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 1))
                                RepD(OrigRow, NewIndex(2)) = Trim(Capitalise(field((xNodeList.Item(Inx).InnerText), "^", 2)))
                                RepD(OrigRow, NewIndex(3)) = Trim(Capitalise(field((xNodeList.Item(Inx).InnerText), "^", 4)))
                                RepD(OrigRow, NewIndex(4)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 5))
                                RepD(OrigRow, NewIndex(5)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 6))
                                OrigRow = OrigRow + 1
                            End If

                        Next

                    End If
                    ' Screen 2 puts field 1 and field 3 on two lines of the same cell, joined by
                    ' vbCrLf. That is why this screen turns on word wrap for column 2.
                    If ScrType = 2 Then
                        RepD.ReDim(0, xNodeList.Count - 1, 0, 5)
                        For Inx = 0 To xNodeList.Count - 1

                            RepD(OrigRow, NewIndex(1)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 2))
                            RepD(OrigRow, NewIndex(2)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 1)) & vbCrLf & Trim(Capitalise(field((xNodeList.Item(Inx).InnerText), "^", 3)))
                            RepD(OrigRow, NewIndex(3)) = Trim(Capitalise(field((xNodeList.Item(Inx).InnerText), "^", 5)))
                            RepD(OrigRow, NewIndex(4)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 4))
                            OrigRow = OrigRow + 1
                        Next
                    End If

                    ' Every screen 3 report sizes RepD to Count + 2 rows. Records fill rows 0 to
                    ' Count - 1, row Count stays blank as a spacer, and the total is written to
                    ' row Count + 1. With 10 records, data is in rows 0 to 9 and the total in row
                    ' 11.
                    If ScrType = 3 Then
                        If xNodeList.Count > 0 Then
                            If cmbRep.Text = "Top 10 Vehicles" Then
                                Make = String.Empty
                                RepD.ReDim(0, xNodeList.Count + 1, 0, 5)
                                For Inx = 0 To xNodeList.Count - 1

                                    RepD(OrigRow, NewIndex(1)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 1))
                                    RepD(OrigRow, NewIndex(2)) = Trim(Replace(field((xNodeList.Item(Inx).InnerText), "^", 2), "%20", " "))
                                    RepD(OrigRow, NewIndex(3)) = Trim(Replace(field((xNodeList.Item(Inx).InnerText), "^", 3), "%20", " "))
                                    OrigRow = OrigRow + 1
                                    ' Make doubles as a running total of field 1. Val of the empty
                                    ' start is 0, so counts "5" then "3" leave Make as "8". The
                                    ' String variable receives the converted sum.
                                    Make = Val(Make) + Val(Trim(field((xNodeList.Item(Inx).InnerText), "^", 1)))

                                Next
                                RepD(OrigRow + 1, NewIndex(1)) = Make
                            End If

                            If cmbRep.Text = "Top 10 Product/Sub Group" Then
                                Make = String.Empty
                                RepD.ReDim(0, xNodeList.Count + 1, 0, 5)
                                For Inx = 0 To xNodeList.Count - 1

                                    RepD(OrigRow, NewIndex(1)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 1))
                                    idx = -1
                                    ' The sub group code in field 2 has "%2d" turned back into "-"
                                    ' and is looked up in column 3 of PrsGAr. A hit copies PrsGAr
                                    ' columns 0 and 2 into the grid; a miss leaves both cells
                                    ' blank.
                                    If Not PrsGAr Is Nothing Then idx = PrsGAr.Find(0, 3, Replace(Trim(field((xNodeList.Item(Inx).InnerText), "^", 2)), "%2d", "-"), _
                                            XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ)
                                    If idx >= 0 Then
                                        RepD(OrigRow, NewIndex(2)) = PrsGAr(idx, 0)
                                        RepD(OrigRow, NewIndex(3)) = PrsGAr(idx, 2)
                                    End If

                                    OrigRow = OrigRow + 1
                                    Make = Val(Make) + Val(Trim(field((xNodeList.Item(Inx).InnerText), "^", 1)))

                                Next
                                RepD(OrigRow + 1, NewIndex(1)) = Make
                            End If

                            If cmbRep.Text = "Top 10 Vehicles by Sub Group" Then
                                Make = String.Empty
                                RepD.ReDim(0, xNodeList.Count + 1, 0, 5)
                                For Inx = 0 To xNodeList.Count - 1

                                    RepD(OrigRow, NewIndex(1)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 1))
                                    ' "%20" is turned back into a space in the make and model
                                    ' before display.
                                    RepD(OrigRow, NewIndex(2)) = Trim(Replace(field((xNodeList.Item(Inx).InnerText), "^", 2), "%20", " "))
                                    RepD(OrigRow, NewIndex(3)) = Trim(Replace(field((xNodeList.Item(Inx).InnerText), "^", 3), "%20", " "))
                                    idx = -1
                                    ' Same PrsGAr lookup as the product report, but the code comes
                                    ' from field 4, and the results land in columns 4 and 5.
                                    If Not PrsGAr Is Nothing Then idx = PrsGAr.Find(0, 3, Replace(Trim(field((xNodeList.Item(Inx).InnerText), "^", 4)), "%2d", "-"), _
                                          XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ)
                                    If idx >= 0 Then
                                        RepD(OrigRow, NewIndex(4)) = PrsGAr(idx, 0)
                                        RepD(OrigRow, NewIndex(5)) = PrsGAr(idx, 2)
                                    End If

                                    OrigRow = OrigRow + 1
                                    Make = Val(Make) + Val(Trim(field((xNodeList.Item(Inx).InnerText), "^", 1)))

                                Next
                                RepD(OrigRow + 1, NewIndex(1)) = Make
                            End If

                            If cmbRep.Text = "Vehicle by Year Analysis" Then
                                Make = String.Empty
                                ' This report uses seven columns, 0 to 6. Column 6 takes field 5
                                ' as the count for each make, model and year row.
                                RepD.ReDim(0, xNodeList.Count + 1, 0, 6)
                                For Inx = 0 To xNodeList.Count - 1

                                    RepD(OrigRow, NewIndex(1)) = Trim(Replace(field((xNodeList.Item(Inx).InnerText), "^", 1), "%20", " "))
                                    RepD(OrigRow, NewIndex(2)) = Trim(Replace(field((xNodeList.Item(Inx).InnerText), "^", 2), "%20", " "))
                                    RepD(OrigRow, NewIndex(3)) = Trim(Replace(field((xNodeList.Item(Inx).InnerText), "^", 3), "%20", " "))
                                    idx = -1
                                    If Not PrsGAr Is Nothing Then idx = PrsGAr.Find(0, 3, Replace(Trim(field((xNodeList.Item(Inx).InnerText), "^", 4)), "%2d", "-"), _
                                            XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ)
                                    If idx >= 0 Then
                                        RepD(OrigRow, NewIndex(4)) = PrsGAr(idx, 0)
                                        RepD(OrigRow, NewIndex(5)) = PrsGAr(idx, 2)
                                    End If

                                    RepD(OrigRow, NewIndex(6)) = field((xNodeList.Item(Inx).InnerText), "^", 5)


                                    OrigRow = OrigRow + 1
                                    Make = Val(Make) + Val(Trim(field((xNodeList.Item(Inx).InnerText), "^", 1)))

                                Next
                                RepD(OrigRow + 1, NewIndex(1)) = Make
                            End If


                        End If
                    End If

                    ' Screen 4 uses 14 columns, 0 to 13. The product group code in field 7 is
                    ' looked up in PrsGAr column 3. A hit uses the name from column 2 and adds it
                    ' to cmbPGrp once. A miss falls back to the raw field 7 text, which is never
                    ' added to the combo.
                    If ScrType = 4 Then
                        RepD.ReDim(0, xNodeList.Count - 1, 0, 13)
                        For Inx = 0 To xNodeList.Count - 1
                            idx = -1
                            'Find the Prod Group
                            If Not PrsGAr Is Nothing Then idx = PrsGAr.Find(0, 3, field((xNodeList.Item(Inx).InnerText), "^", 7), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ)
                            If idx >= 0 Then
                                PGrp = PrsGAr(idx, 2)
                                If Not InList(cmbPGrp, PGrp, False) Then
                                    cmbPGrp.Items.Add(PGrp)
                                End If
                            Else
                                PGrp = String.Empty
                                If Trim(field((xNodeList.Item(Inx).InnerText), "^", 7)) <> String.Empty Then
                                    PGrp = field((xNodeList.Item(Inx).InnerText), "^", 7)
                                End If
                            End If

                            RepD(OrigRow, NewIndex(1)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 1))
                            RepD(OrigRow, NewIndex(2)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 2))
                            RepD(OrigRow, NewIndex(3)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 3))

                            ' A value of "0.00" in field 5 or "0" in field 4 leaves the cell blank
                            ' instead of showing zero. Field 6 is cut to its first 11 characters.
                            If field((xNodeList.Item(Inx).InnerText), "^", 5) <> "0.00" Then RepD(OrigRow, NewIndex(4)) = Format(Trim(field((xNodeList.Item(Inx).InnerText), "^", 5)), "0.0", False)
                            If field((xNodeList.Item(Inx).InnerText), "^", 4) <> "0" Then RepD(OrigRow, NewIndex(5)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 4))
                            RepD(OrigRow, NewIndex(6)) = Strings.Left(Trim(field((xNodeList.Item(Inx).InnerText), "^", 6)), 11)
                            RepD(OrigRow, NewIndex(7)) = PGrp
                            RepD(OrigRow, NewIndex(8)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 8))
                            RepD(OrigRow, NewIndex(9)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 9))
                            RepD(OrigRow, NewIndex(10)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 11))
                            RepD(OrigRow, NewIndex(11)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 20))
                            ' The User Details cell joins fields 14, 15 and 16 with ", ". Empty
                            ' parts still leave their separators, as in "A, , C".
                            RepD(OrigRow, NewIndex(12)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 14)) & ", " & Trim(field((xNodeList.Item(Inx).InnerText), "^", 15)) & ", " & Trim(field((xNodeList.Item(Inx).InnerText), "^", 16))
                            RepD(OrigRow, NewIndex(13)) = Trim(field((xNodeList.Item(Inx).InnerText), "^", 21))
                            OrigRow = OrigRow + 1
                        Next

                    End If

                    ' Screen 5 uses 22 columns, 0 to 21. Each record's fields are read into named
                    ' locals first, because several columns are written conditionally below.
                    If ScrType = 5 Then
                        RepD.ReDim(0, xNodeList.Count - 1, 0, 21)

                        For Inx = 0 To xNodeList.Count - 1
                            Make = field(xNodeList.Item(Inx).InnerText, "^", 1)
                            Model = field(xNodeList.Item(Inx).InnerText, "^", 2)
                            Year = field(xNodeList.Item(Inx).InnerText, "^", 3)
                            Eng = field(xNodeList.Item(Inx).InnerText, "^", 4)
                            EngSize = field(xNodeList.Item(Inx).InnerText, "^", 5)
                            ' Each "amp;" in the comment is replaced with "&", so "A amp; B" shows
                            ' as "A & B".
                            Comm = Replace(field(xNodeList.Item(Inx).InnerText, "^", 6), "amp;", "&")
                            tPCname = field(xNodeList.Item(Inx).InnerText, "^", 7)
                            SecDesc = field(xNodeList.Item(Inx).InnerText, "^", 8)
                            DType = field(xNodeList.Item(Inx).InnerText, "^", 9)
                            ARType = field(xNodeList.Item(Inx).InnerText, "^", 10)
                            AccDate = field(xNodeList.Item(Inx).InnerText, "^", 11)
                            PGrp = field(xNodeList.Item(Inx).InnerText, "^", 12)
                            ModDate = field(xNodeList.Item(Inx).InnerText, "^", 13)
                            ContactName = field(xNodeList.Item(Inx).InnerText, "^", 16)
                            OrigSupp = field(xNodeList.Item(Inx).InnerText, "^", 17)
                            Mailby = field(xNodeList.Item(Inx).InnerText, "^", 19)
                            PartNo = field(xNodeList.Item(Inx).InnerText, "^", 18)
                            Section = field(xNodeList.Item(Inx).InnerText, "^", 15)
                            SYBEMEXResp = field(xNodeList.Item(Inx).InnerText, "^", 20)
                            RespMailTo = field(xNodeList.Item(Inx).InnerText, "^", 21)
                            SybemexC = field(xNodeList.Item(Inx).InnerText, "^", 22)

                            ' Column 0 takes the part of Section before its first "-"; for example
                            ' "AB-12" gives "AB". The full Section still goes to column 18.
                            RepD(OrigRow, NewIndex(0)) = field(Section, "-", 1)

                            RepD(OrigRow, NewIndex(1)) = Make
                            RepD(OrigRow, NewIndex(2)) = Model
                            RepD(OrigRow, NewIndex(3)) = Year
                            RepD(OrigRow, NewIndex(4)) = Eng
                            RepD(OrigRow, NewIndex(5)) = Format(EngSize, "0.0", False)
                            RepD(OrigRow, NewIndex(6)) = Comm
                            RepD(OrigRow, NewIndex(7)) = tPCname
                            RepD(OrigRow, NewIndex(8)) = SecDesc
                            RepD(OrigRow, NewIndex(9)) = DType
                            RepD(OrigRow, NewIndex(10)) = ARType
                            RepD(OrigRow, NewIndex(11)) = AccDate
                            RepD(OrigRow, NewIndex(12)) = PGrp
                            RepD(OrigRow, NewIndex(13)) = ModDate
                            RepD(OrigRow, NewIndex(14)) = ContactName
                            RepD(OrigRow, NewIndex(15)) = OrigSupp
                            RepD(OrigRow, NewIndex(16)) = Mailby
                            RepD(OrigRow, NewIndex(17)) = PartNo
                            RepD(OrigRow, NewIndex(18)) = Section
                            ' Column 19 is written in layers, and the last write wins. The optComp
                            ' choice is first, and UPART codes replace it with RespMailTo. EPS
                            ' replaces it with field 23. So only APLL/APLL01 and other codes keep
                            ' the optComp choice.
                            If optComp.Checked Then
                                RepD(OrigRow, NewIndex(19)) = RespMailTo
                            Else
                                RepD(OrigRow, NewIndex(19)) = SYBEMEXResp
                            End If

                            ' For APLL codes, SybemexC replaces the PCname value already written
                            ' to column 7. For every other code it goes to column 20.
                            If (SYBEMEXCode = "APLL") Or (SYBEMEXCode = "APLL01") Then
                                RepD(OrigRow, NewIndex(7)) = SybemexC
                            Else
                                RepD(OrigRow, NewIndex(20)) = SybemexC
                            End If
                            ' For UPART codes, column 20 is replaced by field 24, overriding
                            ' SybemexC. Column 21 gets field 23 only for completed queries,
                            ' matching the "Response" column shown later.
                            If (SYBEMEXCode = "UPART") Or (SYBEMEXCode = "UPARTE") Then
                                RepD(OrigRow, NewIndex(19)) = RespMailTo
                                RepD(OrigRow, NewIndex(20)) = field(xNodeList.Item(Inx).InnerText, "^", 24)
                                If optComp.Checked Then RepD(OrigRow, NewIndex(21)) = field(xNodeList.Item(Inx).InnerText, "^", 23)
                            End If
                            ' EPS puts fields 23 and 24 into columns 19 and 20, overriding both
                            ' earlier writes.
                            If (SYBEMEXCode = "EPS") Then
                                RepD(OrigRow, NewIndex(19)) = field(xNodeList.Item(Inx).InnerText, "^", 23)
                                RepD(OrigRow, NewIndex(20)) = field(xNodeList.Item(Inx).InnerText, "^", 24)
                            End If
                            OrigRow = OrigRow + 1

                            ' The filter combos gain each value once, via InList. A blank product
                            ' group is skipped, but a blank make or section description is still
                            ' added once.
                            If Trim(PGrp) <> String.Empty Then
                                If Not InList(cmbPGrp, PGrp, False) Then cmbPGrp.Items.Add(PGrp)
                            End If
                            If Not InList(cmbMake, Make, False) Then cmbMake.Items.Add(Make)
                            If Not InList(cmbSec, SecDesc, False) Then cmbSec.Items.Add(SecDesc)
                        Next


                    End If
                End If
            Else
                ' The parse error is only stored in VRMErr; nothing is shown to the user here.
                VRMErr = "Parse error = " & ParseErr
            End If
            ' Drops the reference to the parsed document before the layout pass.
            xmlD = Nothing

            ' Every screen starts with a vertical scrollbar that is always shown; screen 5
            ' switches to both scrollbars later.
            grdPref.ScrollBars = ScrollBars.Vertical : grdPref.ScrollOptions = ScrollFlags.AlwaysVisible

            ' Label3 counts every RepD row, including blank slots and the extra EPS room. Label4
            ' shows only the sections matched in PrefAr2.
            If ScrType = 0 Then
                Label3.Text = "Total sections : " & RepD.UpperBound(1) + 1
                Label4.Text = "Total sections used : " & OrigRow
                ' Blank slots have an empty string in column 4, so a descending text sort places
                ' them after the filled rows. grdColIdx is sorted the same way on its own, so
                ' matched and new sections are ordered separately rather than interleaved.
                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 4, Globals.SortOrder.XORDER_DESCEND, Globals.DataType.XTYPE_STRING) 'Descending column 5 (4)
                grdColIdx.QuickSort(grdColIdx.LowerBound(1), grdColIdx.UpperBound(1), 4, Globals.SortOrder.XORDER_DESCEND, Globals.DataType.XTYPE_STRING)
                ' The merge starts at row OrigRow, the first blank slot after sorting. It
                ' overwrites the blank rows with new sections and skips any grdColIdx row whose
                ' section is empty.
                RowsUsed = OrigRow
                ' When no new sections exist, NoOriginalRows is -1 and the loop does not run.
                NoOriginalRows = grdColIdx.UpperBound(1)
                For Inx = 0 To NoOriginalRows
                    If Trim(grdColIdx(Inx, 0)) <> String.Empty Then
                        RepD(RowsUsed, NewIndex(0)) = grdColIdx(Inx, 0)
                        RepD(RowsUsed, NewIndex(1)) = grdColIdx(Inx, 1)
                        RepD(RowsUsed, NewIndex(2)) = grdColIdx(Inx, 2)
                        RepD(RowsUsed, NewIndex(3)) = grdColIdx(Inx, 3)
                        RepD(RowsUsed, NewIndex(4)) = grdColIdx(Inx, 4)
                        RepD(RowsUsed, NewIndex(5)) = grdColIdx(Inx, 5)
                        RowsUsed = RowsUsed + 1
                    End If
                Next

                grdPref.Rows.DefaultSize = 17

                grdPref.Cols(0).Width = TwipIt(1035.213)
                grdPref.Cols(1).Width = TwipIt(4094.929)
                grdPref.Cols(2).Width = TwipIt(3509.858)
                grdPref.Cols(3).Width = TwipIt(3179.906)
                grdPref.Cols(4).Width = TwipIt(1080)
                ' All columns from 4 onward are hidden, then only 5, 20 and 21 are shown again.
                ' The width set on column 4 above therefore has no visible effect while it stays
                ' hidden.
                For Inx = 4 To grdPref.Cols.Count - 1
                    grdPref.Cols(Inx).Visible = False
                Next Inx

                grdPref.Cols(1).Visible = True
                grdPref.Cols(2).Visible = True
                grdPref.Cols(3).Visible = True
                grdPref.Cols(5).Visible = True
                grdPref.Cols(20).Visible = True
                grdPref.Cols(21).Visible = True
                grdPref.Cols(0).AllowEditing = False
                grdPref.Cols(1).AllowEditing = False
                grdPref.Cols(2).AllowEditing = False
                ' Of the four visible data columns, only Date Modified can be edited, and it
                ' cannot be resized.
                grdPref.Cols(3).AllowEditing = True
                grdPref.Cols(3).AllowResizing = False
                grdPref.Cols(0).Caption = "Section"
                grdPref.Cols(1).Caption = "Section Description"
                grdPref.Cols(2).Caption = "Supplier"
                grdPref.Cols(3).Caption = "Date Modified"
                grdPref.Cols(4).Caption = String.Empty

                ' This alignment loop starts at column 1, so column 0 keeps its existing
                ' alignment. The same pattern appears on every screen.
                For Inx = 1 To grdPref.Cols.Count - 1
                    grdPref.Cols(Inx).TextAlign = TextAlignEnum.LeftTop
                Next
            End If

            If ScrType = 1 Then

                ' Tall rows leave room for wrapped query and response text. The header row is kept
                ' at 17 so it does not take the same height.
                grdPref.Rows.DefaultSize = TwipIt(1400)
                grdPref.Rows(0).Height = 17

                grdPref.Cols(1).Caption = "Date Logged"
                grdPref.Cols(2).Caption = "Original Query"
                grdPref.Cols(3).Caption = "SYBEMEX Response"
                ' UPART codes get a different caption for the response column; the data in it is
                ' the same.
                If (SYBEMEXCode = "UPART") Or (SYBEMEXCode = "UPARTE") Then
                    grdPref.Cols(3).Caption = "Prileria Response"
                End If


                grdPref.Cols(4).Caption = "Response Date"
                grdPref.Cols(5).Caption = "Vehicle Details"
                grdPref.Cols(2).StyleDisplay.WordWrap = True
                grdPref.Cols(3).StyleDisplay.WordWrap = True
                grdPref.Cols(5).StyleDisplay.WordWrap = True


                grdPref.Cols(1).Width = TwipIt(1300)
                grdPref.Cols(2).Width = TwipIt(3000)
                grdPref.Cols(3).Width = TwipIt(3000)
                grdPref.Cols(4).Width = TwipIt(1290)
                grdPref.Cols(5).Width = TwipIt(2200)

                grdPref.Cols(0).Visible = False
                grdPref.Cols(1).Visible = True
                grdPref.Cols(2).Visible = True
                grdPref.Cols(3).Visible = True
                grdPref.Cols(4).Visible = True
                grdPref.Cols(5).Visible = True
                grdPref.Cols(1).AllowEditing = False ' Date Logged
                grdPref.Cols(2).AllowEditing = False
                grdPref.Cols(3).AllowEditing = True
                grdPref.Cols(4).AllowEditing = True
                grdPref.Cols(5).AllowEditing = True
                grdPref.Cols(3).AllowResizing = False
                grdPref.Cols(4).AllowResizing = False
                For Inx = 1 To grdPref.Cols.Count - 1
                    grdPref.Cols(Inx).TextAlign = TextAlignEnum.LeftTop
                Next

                ' The total counts RepD rows. On the EPS/APLL path with no PCname match, the upper
                ' bound is -1 and the label reads 0.
                Label3.Text = "Total Queries : " & RepD.UpperBound(1) + 1
                Label3.Visible = True
                ' Completed queries are sorted by column 4 as dates, newest first. Incomplete ones
                ' are sorted by column 1, also as dates.
                If optComp.Checked Then
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 4, Globals.SortOrder.XORDER_DESCEND, Globals.DataType.XTYPE_DATE)
                Else
                    RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 1, Globals.SortOrder.XORDER_DESCEND, Globals.DataType.XTYPE_DATE)
                End If


            End If

            ' Screen 2 sorts column 1 as text rather than as a date, unlike screen 1.
            If ScrType = 2 Then

                grdPref.Rows.DefaultSize = TwipIt(1000)
                grdPref.Rows(0).Height = 17

                grdPref.Cols(1).Width = TwipIt(1300)
                grdPref.Cols(2).Width = TwipIt(4100)
                grdPref.Cols(3).Width = TwipIt(4100)
                grdPref.Cols(4).Width = TwipIt(1290)
                grdPref.Cols(1).Caption = "Date Logged"
                grdPref.Cols(2).Caption = "Original Query"
                grdPref.Cols(3).Caption = "SYBEMEX Response"
                grdPref.Cols(4).Caption = "Response Date"

                If (SYBEMEXCode = "UPART") Or (SYBEMEXCode = "UPARTE") Then
                    grdPref.Cols(3).Caption = "Response"
                End If

                grdPref.Cols(1).Visible = True
                grdPref.Cols(2).Visible = True
                grdPref.Cols(3).Visible = True
                grdPref.Cols(4).Visible = True
                grdPref.Cols(3).AllowResizing = False
                grdPref.Cols(1).AllowEditing = False
                grdPref.Cols(2).AllowEditing = False
                grdPref.Cols(2).StyleDisplay.WordWrap = True
                grdPref.Cols(3).StyleDisplay.WordWrap = True

                Label3.Text = "Total Queries : " & RepD.UpperBound(1) + 1
                Label3.Visible = True

                For Inx = 1 To grdPref.Cols.Count - 1
                    grdPref.Cols(Inx).TextAlign = TextAlignEnum.LeftTop
                Next

                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 1, Globals.SortOrder.XORDER_DESCEND, Globals.DataType.XTYPE_STRING)

            End If

            ' Screen 3 applies no sort, so rows keep the server's order and the total row stays at
            ' the bottom.
            If ScrType = 3 Then

                grdPref.Rows.DefaultSize = TwipIt(500)
                grdPref.Rows(0).Height = 17

                ' The captions line up with the parse step: count in column 1, then make and model
                ' from fields 2 and 3.
                If cmbRep.Text = "Top 10 Vehicles" Then

                    grdPref.Cols(1).Width = TwipIt(3500)
                    grdPref.Cols(2).Width = TwipIt(3650)
                    grdPref.Cols(3).Width = TwipIt(3650)

                    grdPref.Cols(1).Caption = "Total Count"
                    grdPref.Cols(2).Caption = "Make"
                    grdPref.Cols(3).Caption = "Model"

                    grdPref.Cols(1).AllowEditing = False
                    grdPref.Cols(2).AllowEditing = False

                    grdPref.Cols(1).Visible = True
                    grdPref.Cols(2).Visible = True
                    grdPref.Cols(3).Visible = True
                    grdPref.Cols(4).Visible = True
                    grdPref.Cols(5).Visible = False

                End If

                If cmbRep.Text = "Top 10 Product/Sub Group" Then

                    grdPref.Cols(1).Width = TwipIt(3500)
                    grdPref.Cols(2).Width = TwipIt(3650)
                    grdPref.Cols(3).Width = TwipIt(3650)

                    grdPref.Cols(1).Caption = "Total Count"
                    grdPref.Cols(2).Caption = "Product Group"
                    grdPref.Cols(3).Caption = "Sub Group"


                    grdPref.Cols(1).AllowEditing = False
                    grdPref.Cols(2).AllowEditing = False


                    grdPref.Cols(1).Visible = True
                    grdPref.Cols(2).Visible = True
                    grdPref.Cols(3).Visible = True
                    grdPref.Cols(5).Visible = False
                    grdPref.Cols(6).Visible = False

                End If

                If cmbRep.Text = "Top 10 Vehicles by Sub Group" Then

                    grdPref.Cols(1).Width = TwipIt(1500)
                    grdPref.Cols(2).Width = TwipIt(2000)
                    grdPref.Cols(3).Width = TwipIt(2000)
                    grdPref.Cols(4).Width = TwipIt(2300)
                    grdPref.Cols(5).Width = TwipIt(3000)

                    grdPref.Cols(1).Caption = "Total Count"
                    grdPref.Cols(2).Caption = "Make"
                    grdPref.Cols(3).Caption = "Model"
                    grdPref.Cols(4).Caption = "Product Group"
                    grdPref.Cols(5).Caption = "Sub Group"

                    grdPref.Cols(1).AllowEditing = False
                    grdPref.Cols(2).AllowEditing = False
                    grdPref.Cols(1).AllowResizing = False
                    grdPref.Cols(2).AllowResizing = False
                    grdPref.Cols(5).AllowResizing = False

                    grdPref.Cols(1).Visible = True
                    grdPref.Cols(2).Visible = True
                    grdPref.Cols(3).Visible = True
                    grdPref.Cols(4).Visible = True
                    grdPref.Cols(5).Visible = True
                    grdPref.Cols(6).Visible = False

                End If

                ' This report shows columns 1 to 7. The count from field 5 sits in column 6, and
                ' column 7 is also made visible.
                If cmbRep.Text = "Vehicle by Year Analysis" Then

                    grdPref.Cols(1).Width = TwipIt(1700)
                    grdPref.Cols(2).Width = TwipIt(1700)
                    grdPref.Cols(3).Width = TwipIt(1700)
                    grdPref.Cols(4).Width = TwipIt(2300)
                    grdPref.Cols(5).Width = TwipIt(2700)
                    grdPref.Cols(6).Width = TwipIt(690)

                    grdPref.Cols(1).Caption = "Make"
                    grdPref.Cols(2).Caption = "Model"
                    grdPref.Cols(3).Caption = "Year"
                    grdPref.Cols(4).Caption = "Sub Group"
                    grdPref.Cols(5).Caption = "Product Group"
                    grdPref.Cols(6).Caption = "Count"

                    grdPref.Cols(1).AllowEditing = False
                    grdPref.Cols(2).AllowEditing = False
                    grdPref.Cols(1).AllowResizing = False
                    grdPref.Cols(2).AllowResizing = False
                    grdPref.Cols(5).AllowResizing = False

                    grdPref.Cols(1).Visible = True
                    grdPref.Cols(2).Visible = True
                    grdPref.Cols(3).Visible = True
                    grdPref.Cols(4).Visible = True
                    grdPref.Cols(5).Visible = True
                    grdPref.Cols(6).Visible = True
                    grdPref.Cols(7).Visible = True

                End If


                For Inx = 1 To grdPref.Cols.Count - 1
                    grdPref.Cols(Inx).TextAlign = TextAlignEnum.LeftTop
                Next

            End If

            ' Screen 4 layout. All captions and widths are set by index before the Part No. column
            ' is moved.
            If ScrType = 4 Then
                grdPref.Rows.DefaultSize = TwipIt(800)
                grdPref.Rows(0).Height = 22
                grdPref.Cols(0).Visible = False
                grdPref.Cols(1).Caption = "Make" : grdPref.Cols(1).Width = TwipIt(820) : grdPref.Cols(1).Visible = True
                grdPref.Cols(2).Caption = "Model" : grdPref.Cols(2).Width = TwipIt(760) : grdPref.Cols(2).Visible = True
                grdPref.Cols(3).Caption = "Sub Model" : grdPref.Cols(3).Width = TwipIt(760) : grdPref.Cols(3).Visible = True
                grdPref.Cols(4).Caption = "Eng" : grdPref.Cols(4).Visible = True
                grdPref.Cols(4).Width = TwipIt(500)
                grdPref.Cols(5).Visible = True : grdPref.Cols(5).Width = TwipIt(600)
                grdPref.Cols(5).Caption = "Year"
                grdPref.Cols(6).Caption = "Date Logged" : grdPref.Cols(6).Visible = True : grdPref.Cols(6).Width = TwipIt(1000)
                grdPref.Cols(7).Caption = "Product Group" : grdPref.Cols(7).Visible = True
                grdPref.Cols(8).Caption = "Supplier" : grdPref.Cols(8).Visible = True : grdPref.Cols(8).Width = TwipIt(1200)
                grdPref.Cols(9).Caption = "Comments" : grdPref.Cols(9).Visible = True : grdPref.Cols(9).Width = TwipIt(1800)
                grdPref.Cols(10).Visible = False
                grdPref.Cols(11).Caption = "Machine ID" : grdPref.Cols(11).Visible = True : grdPref.Cols(11).Width = TwipIt(1000)
                grdPref.Cols(12).Caption = "User Details" : grdPref.Cols(12).Visible = True : grdPref.Cols(12).Width = TwipIt(100)
                grdPref.Cols(13).Caption = "Part No." : grdPref.Cols(13).Visible = True : grdPref.Cols(13).Width = TwipIt(1300)
                ' Move(4) puts Part No. at position 4, and the former columns 4 to 12 each shift
                ' one place right. Every index used after this line refers to the new positions.
                grdPref.Cols(13).Move(4)
                grdPref.Cols(9).StyleDisplay.WordWrap = True : grdPref.Cols(12).StyleDisplay.WordWrap = True
                grdPref.Cols(1).AllowEditing = False : grdPref.Cols(2).AllowEditing = False
                grdPref.Cols(3).AllowResizing = False : grdPref.Cols(4).AllowResizing = False
                grdPref.Cols(14).Visible = False : grdPref.Cols(15).Visible = False : grdPref.Cols(16).Visible = False
                grdPref.Cols(17).Visible = False : grdPref.Cols(18).Visible = False : grdPref.Cols(19).Visible = False
                grdPref.Cols(20).Visible = False : grdPref.Cols(21).Visible = False

                For Inx = 1 To grdPref.Cols.Count - 1
                    grdPref.Cols(Inx).TextAlign = TextAlignEnum.LeftTop
                Next

                ' The centering for columns 5 to 7 must come after the LeftTop loop; otherwise the
                ' loop would overwrite it.
                grdPref.Cols(5).TextAlign = TextAlignEnum.CenterTop : grdPref.Cols(5).TextAlignFixed = TextAlignEnum.CenterTop
                grdPref.Cols(6).TextAlign = TextAlignEnum.CenterTop : grdPref.Cols(6).TextAlignFixed = TextAlignEnum.CenterTop
                grdPref.Cols(7).TextAlign = TextAlignEnum.CenterTop : grdPref.Cols(7).TextAlignFixed = TextAlignEnum.CenterTop

                ' The lost-sales count is taken before sorting. Column 1 is sorted as text in
                ' descending order, and the whole grid is then made read-only.
                Label3.Text = "Total Lost Sales : " & RepD.UpperBound(1) + 1
                Label3.Visible = True
                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 1, Globals.SortOrder.XORDER_DESCEND, Globals.DataType.XTYPE_STRING)
                grdPref.AllowEditing = False

            End If

            If ScrType = 5 Then

                grdPref.Rows.DefaultSize = TwipIt(1500)
                grdPref.Rows(0).Height = 17
                ' The sort happens before the layout. That order is harmless because RepD is bound
                ' only at the very end.
                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 1, Globals.SortOrder.XORDER_DESCEND, Globals.DataType.XTYPE_STRING)

                ' Columns 0 to 19 are all shown first; the following lines hide the ones this
                ' screen does not use.
                For Inx = 0 To 19
                    grdPref.Cols(Inx).Visible = True
                Next

                grdPref.Cols(0).Width = TwipIt(1100)
                grdPref.Cols(1).Width = TwipIt(750)
                grdPref.Cols(2).Width = TwipIt(750)
                grdPref.Cols(3).Width = TwipIt(750)
                grdPref.Cols(4).Width = TwipIt(750)
                grdPref.Cols(5).Width = TwipIt(380)
                grdPref.Cols(6).Width = TwipIt(1500)
                grdPref.Cols(7).Width = TwipIt(1900)
                grdPref.Cols(8).Width = TwipIt(500)
                grdPref.Cols(9).Width = TwipIt(900)
                grdPref.Cols(11).Width = TwipIt(1750)
                grdPref.Cols(12).Width = TwipIt(1400)
                grdPref.Cols(16).Width = TwipIt(2300)
                grdPref.Cols(17).Width = TwipIt(3500)

                grdPref.Cols(0).Caption = "Reg"
                grdPref.Cols(1).Caption = "Make"
                grdPref.Cols(2).Caption = "Model"
                grdPref.Cols(3).Caption = "Smodel"
                grdPref.Cols(4).Caption = "Year"
                grdPref.Cols(5).Caption = "Eng"
                grdPref.Cols(6).Caption = "Comment"
                grdPref.Cols(7).Caption = "PCname"
                grdPref.Cols(8).Caption = "Sec"
                grdPref.Cols(9).Caption = "Part No"

                grdPref.Cols(11).Caption = "Date Created"
                grdPref.Cols(12).Caption = "Prod Group"
                grdPref.Cols(14).Caption = "Contact Name"
                grdPref.Cols(16).Caption = "Query"
                grdPref.Cols(17).Caption = "Contact Email"
                grdPref.Cols(19).Caption = "Response"
                grdPref.Cols(20).Caption = "Response Date"

                grdPref.Cols(6).StyleDisplay.WordWrap = True
                grdPref.Cols(8).Visible = True
                grdPref.Cols(9).Visible = True
                grdPref.Cols(10).Visible = False
                grdPref.Cols(11).Visible = True
                grdPref.Cols(12).Visible = True
                grdPref.Cols(13).Visible = False
                grdPref.Cols(14).Visible = True
                grdPref.Cols(15).Visible = False
                grdPref.Cols(16).Visible = True
                grdPref.Cols(17).Visible = True
                grdPref.Cols(18).Visible = False
                grdPref.Cols(19).Visible = True
                grdPref.Cols(20).Visible = True
                grdPref.Cols(21).Visible = False

                grdPref.Cols(0).AllowEditing = False
                grdPref.Cols(1).AllowEditing = False
                grdPref.Cols(2).AllowEditing = False
                grdPref.Cols(3).AllowResizing = False
                grdPref.Cols(4).AllowResizing = False
                grdPref.Cols(5).AllowResizing = True : grdPref.Cols(6).AllowResizing = True
                ' For incomplete queries, column 19 is relabeled as an ID ("ECP ID" for EPS) and
                ' the Response Date column is hidden. For completed ones both stay visible, and
                ' EPS widens the response column and wraps its text.
                If optIncomp.Checked Then
                    If SYBEMEXCode = "EPS" Then
                        grdPref.Cols(19).Caption = "ECP ID"
                    Else
                        grdPref.Cols(19).Caption = "ID"
                    End If
                    grdPref.Cols(20).Visible = False
                Else
                    grdPref.Cols(19).Visible = True
                    grdPref.Cols(20).Visible = True
                    If SYBEMEXCode = "EPS" Then
                        grdPref.Cols(19).Width = TwipIt(3400)
                        grdPref.Cols(19).StyleDisplay.WordWrap = True
                        grdPref.Cols(20).Width = TwipIt(700)
                    End If
                End If

                ' For UPART codes, column 19 becomes Branch and moves to position 0. The width
                ' that follows applies to the moved Branch column, and the editing flags set below
                ' on 5 to 8 address the shifted positions. The "Response" column 21 appears only
                ' for completed queries.
                If (SYBEMEXCode = "UPART") Or (SYBEMEXCode = "UPARTE") Then
                    grdPref.Cols(19).Caption = "Branch"
                    grdPref.Cols(19).Visible = True : grdPref.Cols(19).Move(0) : grdPref.Cols(0).Width = TwipIt(1200)
                    If optComp.Checked Then
                        grdPref.Cols(21).Caption = "Response"
                        grdPref.Cols(21).Visible = True
                        grdPref.Cols(21).StyleDisplay.WordWrap = True
                    End If
                End If

                grdPref.Cols(5).AllowEditing = True
                grdPref.Cols(6).AllowEditing = True
                grdPref.Cols(7).AllowEditing = True
                grdPref.Cols(8).AllowEditing = True

                For Inx = 1 To grdPref.Cols.Count - 1
                    grdPref.Cols(Inx).TextAlign = TextAlignEnum.LeftTop
                Next
                ' Only screen 5 turns on both scrollbars and enables export in this method, then
                ' moves focus to the grid.
                grdPref.ScrollBars = ScrollBars.Both
                cmdExport2.Enabled = True
                grdPref.Focus()

            End If

            ' ExtendLastCol stretches the last visible column to fill the grid width on every
            ' screen.
            grdPref.ExtendLastCol = True
            ' Binding and selecting row 0 happen only when RepD has rows. With no rows, the grid
            ' keeps its new layout but no data.
            If RepD.UpperBound(1) >= 0 Then
                UpdateTdbGrid(grdPref, RepD)
                SetRow(grdPref, 0, False, False)
            End If

            ' Re-enabling here, on the success path, pairs with the Catch below, so the button
            ' comes back after either outcome.
            cmdDisplay2.Enabled = True
        Catch ex As Exception
            ' E7000 receives the module name plus this method's name and the exception. The button
            ' is re-enabled so a failed fetch does not leave the screen locked.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            cmdDisplay2.Enabled = True
        Finally
            ' Finally resets the cursor on every exit, including the early Exit Sub paths taken
            ' before the wait cursor was set.
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
End Namespace
