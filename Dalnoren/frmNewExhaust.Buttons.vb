' Handles the buttons and grid events of the exhaust parts form: passing parts to ACLink, running
' a text search that reloads the tdbParts grid, rebuilding the filter combo lists, and setting row
' styles and selection mode on tdbParts. The handlers share the form's arrays. FiltArray picks
' tmpGrd over prtGrd, FullPrt holds the full list, and resGrd and ExhArr serve the search and
' include paths. Column 44 of the active array drives both highlighting and selection mode. Every
' handler sends exceptions to E7000 with the module and method name and carries on. Option Compare
' Text makes the "=" and InStr string tests here case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports XArrayDBObject
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Sizer

Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Builds a vehicle description, then sends parts to ACLink.APPassPart as
    ''' "&lt;prefix&gt;&lt;part&gt;~&lt;value&gt;~&lt;description&gt;". The prefix comes from
    ''' PrefAr2, or is empty when no PrefAr2 row matches.
    ''' </summary>
    Private Sub cmdInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInclude.Click

        Try
            ' Check if the selected row is to be included in Sent estimated parts list

            Dim strPrt As String = String.Empty
            Dim strAcatNo As String = String.Empty

            ' Each optional value is added with a trailing space, and make and model are always
            ' added. For example, VRM "AB12", no year, make "X" and model "Y" give "AB12 X Y ".
            If CurVRM <> String.Empty Then
                strPrt = CurVRM & " "
            End If
            If CurYear <> String.Empty Then
                strPrt = strPrt & CurYear & " "
            End If
            strPrt = strPrt & CurMake & " " & CurModel & " "
            If CurSMod <> String.Empty Then
                strPrt = strPrt & CurSMod & " "
            End If
            If CurEng <> String.Empty Then
                strPrt = strPrt & CurEng & " "
            End If

            Dim Findloc As Integer = -1

            ' If ExhArr has rows, every row flagged "1" in its column 9 is sent. Otherwise only
            ' the selected tdbParts row is sent.
            If ExhArr.UpperBound(1) <> -1 Then

                ' The prefix is looked up once, by exact string match on PrefAr2 column 4, using
                ' the first ExhArr row's key, so all sent rows share it. A negative result leaves
                ' strAcatNo empty.
                If Not PrefAr2 Is Nothing Then Findloc = PrefAr2.Find(0, 4, ExhArr(0, GetExhCol(10)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)


                If Findloc >= 0 Then strAcatNo = PrefAr2.Item(Findloc, 3)
                For i As Integer = 0 To ExhArr.UpperBound(1)
                    If ExhArr(i, GetExhCol(9)) = "1" Then
                        ACLink.APPassPart(strAcatNo & ExhArr(i, GetExhCol(0)) & "~" & ExhArr(i, GetExhCol(6)) & "~" & strPrt)
                    End If
                Next
            Else

                If Not PrefAr2 Is Nothing Then
                    If FiltArray = True Then
                        ' The filtered key is tmpGrd column 37 with "^EXHT-EX" appended. The
                        ' unfiltered key is FullPrt column 18 as it stands.
                        Findloc = PrefAr2.Find(0, 4, tmpGrd(GetRow(tdbParts), 37) & "^EXHT-EX", XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    Else
                        Findloc = PrefAr2.Find(0, 4, FullPrt(GetRow(tdbParts), 18), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    End If
                End If

                If Findloc >= 0 Then strAcatNo = PrefAr2.Item(Findloc, 3)
                ' The single-row path always sends "1" as the middle field, where the ExhArr path
                ' sends column 6.
                If FiltArray = True Then
                    ACLink.APPassPart(strAcatNo & tmpGrd(GetRow(tdbParts), 4) & "~" & "1" & "~" & strPrt)

                Else
                    ACLink.APPassPart(strAcatNo & FullPrt(GetRow(tdbParts), 3) & "~" & "1" & "~" & strPrt)
                End If
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
    ''' <summary>
    ''' Only hides frmImgComp, so the form instance and its state stay available to be shown again.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            frmImgComp.Visible = False
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
    ''' <summary>
    ''' Builds a "^"-terminated list of search texts, passes it with the active array to
    ''' cmdGoUpdateArray, reloads tdbParts from that array and moves to row 1.
    ''' </summary>
    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        Try
            ' search through grid for selected subtext and move to the first match
            Dim srchtxt As String = String.Empty
            Dim getlen As String = String.Empty
            Dim nCount As String = String.Empty
            Dim txtComp As String = String.Empty
            srchtxt = String.Empty

            ' Load the text to be searched
            ' Check to see if the Frame3 is visible, If so then
            ' the user is looking for multiple lines of search text else use the
            ' text in the grid cell
            If Frame3.Visible = True Then
                For x As Integer = 0 To lstDistinct.Items.Count - 1
                    If lstDistinct.GetItemChecked(x) = True Then
                        ' Checked items hold "text^count". For example, checked "BOX^3" and
                        ' "PIPE^5" give srchtxt "BOX^PIPE^" and nCount "3^5^".
                        srchtxt = srchtxt & Trim(field(lstDistinct.Items(x), "^", 1)) & "^"
                        nCount = nCount & field(lstDistinct.Items(x), "^", 2) & "^"
                    End If
                Next
            Else
                ' The single-cell path takes the current GrdPrtInfo cell and leaves nCount empty.
                srchtxt = GrdPrtInfo(GetRow(GrdPrtInfo), GrdPrtInfo.Col) & "^"
            End If
            ' With Frame3 showing and no item checked, the panel is closed and focus goes to
            ' cmbFilter0 without any search.
            If Trim(srchtxt) = String.Empty Then
                If Frame3.Visible = False Then
                    MsgBox("Please select some valid search text.     ", MsgBoxStyle.Information, "Text Search")
                End If
                Frame3.Text = String.Empty
                Frame3.Visible = False
                cmbFilter0.Focus()
                Exit Sub
            End If

            txtComp = String.Empty


            ' txtComp is filled from column 7 of the selected row only for a single-cell search
            ' with chkAllS unchecked. Otherwise it stays empty.
            If Frame3.Visible = False Then
                If chkAllS.Checked = False Then
                    If FiltArray = True Then
                        txtComp = tmpGrd(GetRow(tdbParts), 7)
                    Else
                        txtComp = prtGrd(GetRow(tdbParts), 7)
                    End If
                End If

            End If


            ' The column index handed to cmdGoUpdateArray depends on RunLarge.
            Dim iCol As Integer
            If RunLarge Then
                iCol = 44
            Else
                iCol = 39
            End If
            Dim retVal As String = String.Empty
            ' The array is chosen in this order: resGrd when UseRes is set, then tmpGrd when
            ' filtered, then prtGrd. Only the last two clear UseResGrd.
            If UseRes = True Then
                Call cmdGoUpdateArray(resGrd, iCol, txtComp, srchtxt, nCount)
                UpdateTdbGrid(tdbParts, resGrd)
            ElseIf FiltArray = True Then
                Call cmdGoUpdateArray(tmpGrd, iCol, txtComp, srchtxt, nCount)
                UseResGrd = False
                UpdateTdbGrid(tdbParts, tmpGrd)
            Else
                Call cmdGoUpdateArray(prtGrd, iCol, txtComp, srchtxt, nCount)
                UseResGrd = False
                UpdateTdbGrid(tdbParts, prtGrd)
            End If

            SetRow(tdbParts, 1, True, True)
            tdbParts.Focus()

            Frame3.Text = String.Empty
            Frame3.Visible = False
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the button caption, chooses FullPrt or the matched array, refills the filter combos
    ''' with the distinct non-blank values of that array, and reloads tdbParts.
    ''' </summary>
    Private Sub cmdShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowAll.Click
        Try
            Dim tmp2GrdShowAll As XArrayDB = xArrayCOM.newXArrayDB
            Dim iCol As Integer
            ' The last two combos in cmbFilter are left untouched, and each of the others is reset
            ' to just "(All)".
            For j As Integer = 0 To cmbFilter.Count - 3
                cmbFilter(j).Items.Clear()
                cmbFilter(j).Items.Add("(All)")
            Next
            If FiltArray = True Then
                tmp2GrdShowAll = tmpGrd
            Else
                tmp2GrdShowAll = prtGrd
            End If
            ' The caption is tested before it is flipped. Clicking "Show Matched" loads FullPrt
            ' and shows "Show All". Clicking "Show All" keeps tmpGrd or prtGrd and shows "Show
            ' Matched".
            If cmdShowAll.Text = "Show Matched" Then
                tmp2GrdShowAll = FullPrt
                cmdShowAll.Text = "Show All"
            Else
                cmdShowAll.Text = "Show Matched"
            End If

            ' Combo iCol reads a shifted source column. For the matched array the shift is +3 for
            ' combos 4 to 13 and +1 for the others. For FullPrt it is +2 and 0. For example, combo
            ' 5 reads column 8 of prtGrd but column 7 of FullPrt.
            For i = 0 To tmp2GrdShowAll.UpperBound(1)
                For iCol = 0 To cmbFilter.Count - 3
                    If iCol >= 4 And iCol < 14 Then
                        If cmdShowAll.Text = "Show Matched" Then
                            If InList(cmbFilter(iCol), tmp2GrdShowAll(i, iCol + 3), False) = False And _
                            Trim(tmp2GrdShowAll(i, iCol + 3)) <> String.Empty Then
                                cmbFilter(iCol).Items.Add(tmp2GrdShowAll(i, iCol + 3))
                            End If
                        Else
                            If InList(cmbFilter(iCol), tmp2GrdShowAll(i, iCol + 2), False) = False And _
                            Trim(tmp2GrdShowAll(i, iCol + 2)) <> String.Empty Then
                                cmbFilter(iCol).Items.Add(tmp2GrdShowAll(i, iCol + 2))
                            End If
                        End If
                    Else
                        If cmdShowAll.Text = "Show Matched" Then
                            If InList(cmbFilter(iCol), tmp2GrdShowAll(i, iCol + 1), False) = False And _
                            Trim(tmp2GrdShowAll(i, iCol + 1)) <> String.Empty Then
                                cmbFilter(iCol).Items.Add(tmp2GrdShowAll(i, iCol + 1))
                            End If
                        Else
                            If InList(cmbFilter(iCol), tmp2GrdShowAll(i, iCol), False) = False And _
                            Trim(tmp2GrdShowAll(i, iCol)) <> String.Empty Then
                                cmbFilter(iCol).Items.Add(tmp2GrdShowAll(i, iCol))
                            End If
                        End If
                    End If
                Next
            Next
            ' An empty source leaves the grid as it was, though the combos have already been
            ' reset.
            If tmp2GrdShowAll.UpperBound(1) >= 0 Then
                Call UpdateTdbGrid(tdbParts, tmp2GrdShowAll)
                Call SetRow(tdbParts, 1, True, True)
            End If

        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts_BeforeRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles tdbParts.BeforeRowColChange
        Try
            ' Cancels any move whose new range starts at grid row 1 while the grid holds data
            ' rows.
            If tdbParts.Rows.Count > tdbParts.Rows.Fixed AndAlso e.NewRange.r1 = 1 Then e.Cancel = True
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Styles unselected data rows from the first "^" field of column 44. "Y" gives Highlight1, and
    ''' a field containing "X" gives Highlight2.
    ''' </summary>
    Private Sub tdbParts_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles tdbParts.OwnerDrawCell
        Try
            ' Only prtGrd is checked for content, even when the rows are then read from tmpGrd.
            If Not prtGrd Is Nothing Then
                If prtGrd.UpperBound(1) >= 0 Then

                    ' Row 0 and the current row are skipped, so the header and the selection keep
                    ' their own look.
                    If e.Row > 0 AndAlso e.Row <> tdbParts.Row Then
                        If FiltArray = True Then
                            ' Subtracting Rows.Fixed turns a grid row into an array row. With one
                            ' fixed row, grid row 3 reads array row 2.
                            If field(UCase(tmpGrd(e.Row - tdbParts.Rows.Fixed, 44)), "^", 1) = "Y" Then
                                e.Style = tdbParts.Styles("Highlight1")
                            Else
                                ' InStr returns the match position, and any position above zero
                                ' counts as True. Because "Y" is tested first, a plain "Y" never
                                ' reaches this test.
                                If InStr(field(UCase(tmpGrd(e.Row - tdbParts.Rows.Fixed, 44)), "^", 1), "X") Then
                                    e.Style = tdbParts.Styles("Highlight2")
                                End If
                            End If
                        Else
                            If field(UCase(prtGrd(e.Row - tdbParts.Rows.Fixed, 44)), "^", 1) = "Y" Then
                                e.Style = tdbParts.Styles("Highlight1")
                            Else
                                If InStr(field(UCase(prtGrd(e.Row - tdbParts.Rows.Fixed, 44)), "^", 1), "X") Then
                                    e.Style = tdbParts.Styles("Highlight2")
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub


    Private Sub tdbParts_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdbParts.RowColChange
        Try
            ' Row selection is restored on every change, then switched to cell selection for rows
            ' whose column 44 field contains "X", the same rows that get Highlight2.
            tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row 'default the selection mode in the tdbparts view
            If tdbParts.Rows.Count <> tdbParts.Rows.Fixed Then
                ' When the new row sits at the top and is row 2 or below, the grid scrolls so one
                ' row above stays visible.
                If tdbParts.TopRow = tdbParts.Row And tdbParts.Row - 1 > 0 Then
                    tdbParts.TopRow = tdbParts.Row - 1
                End If
                ' tdbParts_PostEvent(1) runs before the selection mode is decided.
                Call tdbParts_PostEvent(1)
                If FiltArray = True Then
                    If InStr(field(UCase(tmpGrd(GetRow(tdbParts), 44)), "^", 1), "X") Then
                        tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
                    End If
                Else
                    If InStr(field(UCase(prtGrd(GetRow(tdbParts), 44)), "^", 1), "X") Then
                        tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
                    End If
                End If
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' One handler serves six grids, and the sender is cast to C1FlexGrid to pick the grid that
    ''' gets the tooltip.
    ''' </summary>
    Private Sub tdbParts_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        tdbParts.MouseMove, tdbParts2.MouseMove, _
        GrdExh.MouseMove, GrdPrtInfo.MouseMove, GrdPrtInfoC.MouseMove, GrdPrtInfoO.MouseMove
        'show infotips on the grid if the data overflows the cell width
        Try
            SetToolTip(CType(sender, C1.Win.C1FlexGrid.C1FlexGrid), ToolTip1)
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts2_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdbParts2.RowColChange
        Try
            ' The post-event runs only when tdbParts2 has data rows below its fixed rows.
            If tdbParts2.Rows.Count > tdbParts2.Rows.Fixed Then
                Call tdbParts2_PostEvent(1)
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
End Class
End Namespace
