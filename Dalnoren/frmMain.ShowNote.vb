' Checks a vehicle registration lookup against the catalogue part selected in flxCatParts and
' shades the matching rows of grdVRMnew grey, orange or red. It also loads catalogue notes from
' the ACwebV8DataRev1 service, either into the CatNotes table bound to flxCatNotes or into
' PrnArray for printing, and shows who shares the first note. Results pass between methods through
' ACDATASET tables and the form-level Tg and PrnArray arrays. Option Compare Text makes every =
' and <> between strings here ignore case; Contains and IndexOf are not affected, so the body
' check uppercases both sides itself.
Option Compare Text
Imports System.Data.SqlClient
Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid
Imports Autocat.Globals
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "VRM"
    ''' <summary>
    ''' Reads fixed rows of the VRM table and styles the grdVRMnew row with the same index: 1
    ''' valves, 3 cc, 4 engine code, 9 engine number, 15 body, 17 registration date, 23 power, 25
    ''' euro spec. The table needs at least 24 rows; a shorter one throws inside the Try and is only
    ''' logged.
    ''' </summary>
    Private Sub MatchVRMFields()

        Try
            WriteAClog("matchvrmfields start")
            If ACDATASET.Tables("VRM").Rows.Count > 0 Then
                Dim Year As Object
                Dim Value As String
                Dim Matched As Boolean = False
                Dim dt As DataTable = ACDATASET.Tables("VRM")
                Dim Prow As Row = flxCatParts.Rows(flxCatParts.Row)
                Dim Vi As String = ""
                Dim MGD As Object = ACDATASET.Tables("VRM").Rows(17)(0)
                Dim Vdb, Vsng, Dif2usT As Double

                Year = field(Prow.Item("Years"), "-", 1)
                If Trim(MGD) <> "" Then
                    ' Keeps characters 4–5 and the last two, so "12/05/2010" becomes "05/10", to
                    ' be read later as month and year.
                    MGD = Mid(MGD, 4, 2) + "/" + Strings.Right(MGD, 2)
                End If


                ' A part whose v7 is "A" is not compared: all eight checked rows go back to the
                ' normal style.
                If Prow.Item("v7") = "A" Then
                    grdVRMnew.Rows(1).Style = ACColours.NormalLine
                    grdVRMnew.Rows(3).Style = ACColours.NormalLine
                    grdVRMnew.Rows(4).Style = ACColours.NormalLine
                    grdVRMnew.Rows(9).Style = ACColours.NormalLine
                    grdVRMnew.Rows(15).Style = ACColours.NormalLine
                    grdVRMnew.Rows(17).Style = ACColours.NormalLine
                    grdVRMnew.Rows(23).Style = ACColours.NormalLine
                    grdVRMnew.Rows(25).Style = ACColours.NormalLine
                Else

                    Year = field(Prow.Item("Years"), "-", 1)

                    'find valves
                    Vi = dt.Rows(1)(0).ToString.ToLower.Replace("v", "")
                    ' The part lists valve counts joined by "+". "16V" becomes "16" and matches
                    ' "8+16".
                    For Each Value In Prow.Item("Valve").ToString.Split(New Char() {"+"c})
                        If Vi = Value Then
                            grdVRMnew.Rows(1).Style = ACColours.GreyLine
                            Matched = True
                        End If
                    Next
                    If Not Matched Then
                        grdVRMnew.Rows(1).Style = ACColours.OrangeLine
                    End If

                    'CC
                    Matched = False
                    ' Same test for engine size: "1598cc" becomes "1598".
                    Vi = Trim(dt.Rows(3)(0).ToString.ToLower.Replace("cc", ""))
                    For Each Value In Prow.Item("CC").ToString.Split(New Char() {"+"c})
                        If Vi = Value Then
                            grdVRMnew.Rows(3).Style = ACColours.GreyLine
                            Matched = True
                        End If
                    Next
                    If Not Matched Then
                        grdVRMnew.Rows(3).Style = ACColours.OrangeLine
                    End If
                    ' The engine code and body tests do not use Matched, so this reset is what
                    ' starts the power test unmatched.
                    Matched = False


                    'engine code
                    If EngCodeMached(Prow.Item("EngCode")) Then
                        grdVRMnew.Rows(4).Style = ACColours.GreyLine
                    Else
                        grdVRMnew.Rows(4).Style = ACColours.OrangeLine
                    End If

                    'Body
                    Vi = UCase(dt.Rows(15)(0).ToString)
                    ' Drops everything from the first bracket, so "HATCHBACK (5 DOOR)" becomes
                    ' "HATCHBACK". A part body contained in that text counts as a match; a null
                    ' part body is orange.
                    If Vi.IndexOf("(") >= 0 Then Vi = Vi.Remove(Vi.IndexOf("(")).Trim
                    If Not IsDBNull(Prow("Body")) Then
                        If Vi.Contains(UCase(Prow("Body"))) = False Then
                            grdVRMnew.Rows(15).Style = ACColours.OrangeLine
                        Else
                            grdVRMnew.Rows(15).Style = ACColours.GreyLine
                        End If
                    Else
                        grdVRMnew.Rows(15).Style = ACColours.OrangeLine
                    End If

                    Year = field(Prow.Item("Years"), "-", 1)

                    ' A bare year such as "2005" becomes "01/2005", and the parse below adds
                    ' another "01/" to give "01/01/2005".
                    If Year.Length < 5 Then
                        Year = "01/" & Year
                    End If

                    ' A null BHP leaves row 23 as it was, while an empty one turns it orange. Each
                    ' comma-separated value must lie above the VRM power less 3% and at or below
                    ' the VRM power plus 3%, rounded by Format. With 100, the range is over 97 and
                    ' up to 103. A value that fails to parse counts as no match.
                    If Not IsDBNull(Prow.Item("BHP")) Then
                        If Prow.Item("BHP") <> "" Then
                            For Each Value In Prow.Item("BHP").ToString.Split(New Char() {","c})
                                If Double.TryParse(field(dt.Rows(23)(0), "/", 1), Vdb) And Double.TryParse(Value, Vsng) Then
                                    Dif2usT = (3 * Vdb) / 100
                                    If Vsng > (Vdb - Dif2usT) And Vsng <= CDbl(Format(Vdb + (3 * Vdb) / 100, 0)) Then
                                        grdVRMnew.Rows(23).Style = ACColours.GreyLine
                                        Matched = True
                                    End If
                                End If
                            Next
                            If Not Matched Then
                                grdVRMnew.Rows(23).Style = ACColours.OrangeLine
                            End If
                        Else
                            grdVRMnew.Rows(23).Style = ACColours.OrangeLine
                        End If

                    End If

                    Dim dtf, dtt As Date


                    ' Both dates are parsed with the current culture. If either fails, row 17
                    ' keeps its earlier style. A registration month before the start of the part's
                    ' year range turns it red.
                    If Date.TryParse("01/" & MGD, dtf) And Date.TryParse("01/" & Year, dtt) Then
                        grdVRMnew.Rows(17).Style = ACColours.NormalLine

                        If dtf < dtt Then
                            If Date.Parse("01/" & MGD) < Date.Parse("01/" & Year) Then
                                grdVRMnew.Rows(17).Style = ACColours.RedLine
                            End If
                        End If
                    End If

                    If Not MatchEuroSpec(Prow) Then
                        grdVRMnew.Rows(25).Style = ACColours.OrangeLine
                    Else
                        grdVRMnew.Rows(25).Style = ACColours.GreyLine

                    End If

                    If Not MatchEngNo(Prow) Then 'VRM field
                        grdVRMnew.Rows(9).Style = ACColours.OrangeLine
                    Else
                        grdVRMnew.Rows(9).Style = ACColours.GreyLine
                    End If
                End If
            End If
            WriteAClog("matchvrmfields finish")

        Catch ex As Exception
            ' Rows styled before the error keep their new styles.
            WriteAClog("matchvrmfields error " & ex.ToString)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Loads the notes matching the given filter values into flxCatNotes, or into PrnArray when Prn
    ''' is True. When RunBackupURL is set, it returns before anything is cleared, so the previous
    ''' notes stay on screen.
    ''' </summary>
    Public Sub ShowNote(ByVal Nsc As String, ByVal Npr As String, ByVal Nma As String, ByVal Nmo As String, ByVal Nsm As String, ByVal Nes As String, ByVal Nyr As String, Optional ByVal Prn As Boolean = False)
        Dim scrname As Object
        If RunBackupURL Then Return
        WriteAClog("shownote start")
        Dim ds As DataSet
        Dim sMt As String = String.Empty
        Dim dr As DataRow

        Dim C, x As Integer

        ' This runs before the Try, so a failed or skipped fetch (NetDown) still leaves the grid
        ' bound to an empty table.
        ACDATASET.Tables("CatNotes").Rows.Clear()
        Try
            ' Both arrays are created on first use, then emptied to zero rows with columns 0 to 8.
            If Tg Is Nothing Then Tg = xArrayCOM.newXArrayDB
            Tg.Clear()
            Tg.ReDim(0, -1, 0, 8)

            If PrnArray Is Nothing Then PrnArray = xArrayCOM.newXArrayDB
            PrnArray.Clear()
            PrnArray.ReDim(0, -1, 0, 8)


            x = -1
            ' Blank engine size and year filters are sent as "0".
            If Trim(Nes) = String.Empty Then
                Nes = "0"
            End If
            If Trim(Nyr) = String.Empty Then
                Nyr = "0"
            End If
            'shared notes
            If Not NetDown Then
                ' When SharedNotes is set, "^1" is added to the account code sent to GetActNote.
                If Trim(SharedNotes) = String.Empty Then
                    ds = ACwebV8DataRev1.GetActNote(UserName, Enc.Encr(Password, False), SYBEMEXCode, Nsc, Npr, Nma, Nmo, Nsm, Nes, Nyr)
                Else
                    ds = ACwebV8DataRev1.GetActNote(UserName, Enc.Encr(Password, False), SYBEMEXCode & "^1", Nsc, Npr, Nma, Nmo, Nsm, Nes, Nyr)

                End If

                ' In each row of table AC, item 0 is a "^"-joined record: piece 1 make, 2 model, 3
                ' sub model, 4 note, 6 invoice flag. Item 1 is the year range, item 2 the engine
                ' size, item 3 the note id and item 4 the owner code. Notes whose id is found in
                ' column 0 of SharedNotesINV are left out.
                If ds.Tables("AC").Rows.Count > 0 Then
                    If Prn Then
                        ' PrnArray gets one row per returned note, indexed by C, so a note left
                        ' out by the filter leaves its slot unfilled.
                        PrnArray.ReDim(0, ds.Tables("AC").Rows.Count - 1, 0, 8)
                        For C = 0 To ds.Tables("AC").Rows.Count - 1
                            If SharedNotesINV.Find(0, 0, ds.Tables("AC").Rows(C).Item(3), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT) = -1 Then
                                PrnArray(C, 0) = field(ds.Tables("AC").Rows(C).Item(0), "^", 1)
                                PrnArray(C, 1) = field(ds.Tables("AC").Rows(C).Item(0), "^", 2)
                                PrnArray(C, 2) = field(ds.Tables("AC").Rows(C).Item(0), "^", 3)
                                ' Chr(194) characters are removed from the note text here and in
                                ' the other three note copies.
                                PrnArray(C, 5) = Replace(field(ds.Tables("AC").Rows(C).Item(0), "^", 4), Chr(194), String.Empty)
                                PrnArray(C, 4) = ds.Tables("AC").Rows(C).Item(1)
                                PrnArray(C, 3) = Format(ds.Tables("AC").Rows(C).Item(2), "0.0")
                            End If

                        Next
                    Else
                        For C = 0 To ds.Tables("AC").Rows.Count - 1
                            dr = ACDATASET.Tables("CatNotes").NewRow
                            If SharedNotesINV.Find(0, 0, ds.Tables("AC").Rows(C).Item(3), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT) = -1 Then
                                ' x counts the kept notes, and Tg grows to the same number of
                                ' rows.
                                x = x + 1
                                Tg.ReDim(0, x, 0, 8)
                                dr("Make") = field(ds.Tables("AC").Rows(C).Item(0), "^", 1)
                                dr("Model") = field(ds.Tables("AC").Rows(C).Item(0), "^", 2)
                                dr("Sub Model") = field(ds.Tables("AC").Rows(C).Item(0), "^", 3)
                                dr("Note") = Replace(field(ds.Tables("AC").Rows(C).Item(0), "^", 4), Chr(194), String.Empty)
                                dr("Year Range") = ds.Tables("AC").Rows(C).Item(1)
                                dr("Engine Size") = Format(ds.Tables("AC").Rows(C).Item(2), "0.0")
                                ' "A" marks a note owned by SYBEMEXCode. Other owners get
                                ' "X^owner", which the lblShared check reads below.
                                dr("Shared") = "A"


                                If ds.Tables("AC").Rows(C).Item(4) <> SYBEMEXCode Then
                                    dr("Shared") = "X^" & ds.Tables("AC").Rows(C).Item(4)
                                End If
                                dr("Nid") = ds.Tables("AC").Rows(C).Item(3)
                                dr("Invoice") = field(ds.Tables("AC").Rows(C).Item(0), "^", 6)
                                ' When more than one note has invoice flag "1", sMt ends up
                                ' holding the last one.
                                If dr("Invoice") = "1" Then
                                    sMt = dr("Note")
                                End If
                                ACDATASET.Tables("CatNotes").Rows.Add(dr)
                            End If
                        Next
                    End If

                End If

                'national notes
                If ds.Tables("AC1").Rows.Count > 0 Then
                    If Prn Then
                        ' Print rows from AC1 go after those from AC. If AC had no rows,
                        ' UpperBound is -1 and P starts at 0.
                        Dim P As Integer = PrnArray.UpperBound(1) + 1
                        PrnArray.ReDim(0, P + ds.Tables("AC1").Rows.Count - 1, 0, 8)
                        For C = 0 To ds.Tables("AC1").Rows.Count - 1
                            If SharedNotesINV.Find(0, 0, ds.Tables("AC1").Rows(C).Item(3), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT) = -1 Then
                                PrnArray(P + C, 0) = field(ds.Tables("AC1").Rows(C).Item(0), "^", 1)
                                PrnArray(P + C, 1) = field(ds.Tables("AC1").Rows(C).Item(0), "^", 2)
                                PrnArray(P + C, 2) = field(ds.Tables("AC1").Rows(C).Item(0), "^", 3)
                                PrnArray(P + C, 5) = Replace(field(ds.Tables("AC1").Rows(C).Item(0), "^", 4), Chr(194), String.Empty)
                                PrnArray(P + C, 4) = ds.Tables("AC1").Rows(C).Item(1)
                                PrnArray(P + C, 3) = Format(ds.Tables("AC1").Rows(C).Item(2), "0.0")
                            End If

                        Next
                    Else
                        ' National notes skip the SharedNotesINV filter and have no Nid. Make,
                        ' model and Shared are left blank, and the invoice flag is piece 2 split
                        ' on Chr(165) rather than piece 6 split on "^".
                        For C = 0 To ds.Tables("AC1").Rows.Count - 1
                            dr = ACDATASET.Tables("CatNotes").NewRow
                            dr("Make") = String.Empty
                            dr("Model") = String.Empty
                            dr("Note") = Replace(field(ds.Tables("AC1").Rows(C).Item(0), "^", 4), Chr(194), String.Empty)
                            dr("Shared") = String.Empty
                            dr("Sub Model") = String.Empty
                            dr("Invoice") = field(ds.Tables("AC1").Rows(C).Item(0), Chr(165), 2)
                            If dr("Invoice") = "1" Then
                                sMt = dr("Note")
                            End If
                            ACDATASET.Tables("CatNotes").Rows.Add(dr)
                        Next
                    End If

                End If


            End If

            ' Sorts Tg ascending as text on column 6.
            Tg.QuickSort(Tg.LowerBound(1), Tg.UpperBound(1), 6, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING)

            flxCatNotes.DataSource = ACDATASET.Tables("CatNotes")

            ' Each of the six data columns gets a sixth of the sizer width less 5: a width of 1200
            ' gives 195.
            Dim w1 As Integer = (C1Sizer4.Width / 6) - 5

            flxCatNotes.Cols(1).Width = w1
            flxCatNotes.Cols(2).Width = w1
            flxCatNotes.Cols(3).Width = w1
            flxCatNotes.Cols(4).Width = w1
            flxCatNotes.Cols(5).Width = w1
            flxCatNotes.Cols(6).Width = w1

            ' Column 0 is the grid's fixed header column; Shared, Nid and Invoice are kept only
            ' for code.
            flxCatNotes.Cols(0).Visible = False
            flxCatNotes.Cols("Shared").Visible = False
            flxCatNotes.Cols("Nid").Visible = False
            flxCatNotes.Cols("Invoice").Visible = False

            flxCatNotes.Styles(CellStyleEnum.Normal).WordWrap = True
            flxCatNotes.AllowResizing = AllowResizingEnum.Rows


            ' Runs after WordWrap is set, so each row grows to fit its wrapped note text.
            flxCatNotes.AutoSizeRows()

            ' show shared notes with
            If flxCatNotes.Rows.Count > 1 Then
                Dim noteRow As Row = flxCatNotes.Rows(1)
                lblShared.Visible = False
                If field(noteRow.Item("Shared"), "^", 1) = "X" Then
                    lblShared.Text = "Shared Notes with :  " & field(noteRow.Item("Shared"), "^", 2)
                    lblShared.Visible = True

                End If

            End If


            WriteAClog("shownote finish")

        Catch ex As Exception
            Dim Mtd As String = Reflection.MethodBase.GetCurrentMethod.Name
            ' Errors go to E7000 together with this method's name.
            E7000(scrname & Mtd, ex, "", False)
        End Try

    End Sub

    Private Sub btnCloseNote_Click(sender As Object, e As EventArgs) Handles btnCloseNote.Click
        pnlCatNote.Visible = False
    End Sub


    Private Sub btnFacet_Click(sender As Object, e As EventArgs) Handles btnFacet.Click
        If frmFACET.Visible Then
            frmFACET.Dispose()
        Else
            ' Opens the FACET window at the top-right corner of grdVRMnew in screen coordinates; a
            ' second click disposes it instead.
            frmFACET.LocationValue = grdVRMnew.PointToScreen(New Point(grdVRMnew.Width - 2, -1))
            frmFACET.Show()
        End If

        ' After either branch, if any form of type FACET is open, the default FACET instance is
        ' disposed.
        If Application.OpenForms.OfType(Of FACET).Any Then
            FACET.Dispose()
        End If
    End Sub
End Class
End Namespace
