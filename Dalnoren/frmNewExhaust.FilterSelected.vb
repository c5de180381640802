' Rebuilds the exhaust parts grid each time a filter combo box changes its selection. One shared
' handler finds which combo fired. It copies matching "EXHT-EX" rows from prtGrd into tmpGrd:
' every such row when ShowAllData is on and nothing is selected, otherwise rows passing each
' selected combo's test and, without ShowAllData, sitting at the lowest positive level qR. It then
' sorts both grids, pushes tmpGrd into tdbParts, refills the combo lists from the surviving rows
' and restores the earlier selections. Option Compare Text makes every string comparison, InStr
' and Select Case here case-insensitive, and RunLarge moves most column numbers up by five.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.Math
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Ribbon
Imports System.Resources

Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Serves cmbFilter0 to cmbFilter17 alike; the combo index is taken from the sender's name, not
    ''' from the handles list.
    ''' </summary>
    Private Sub cmbFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFilter8.SelectedIndexChanged, cmbFilter7.SelectedIndexChanged, cmbFilter6.SelectedIndexChanged, cmbFilter5.SelectedIndexChanged, cmbFilter4.SelectedIndexChanged, cmbFilter3.SelectedIndexChanged, cmbFilter1.SelectedIndexChanged, cmbFilter17.SelectedIndexChanged, cmbFilter16.SelectedIndexChanged, cmbFilter15.SelectedIndexChanged, cmbFilter14.SelectedIndexChanged, cmbFilter13.SelectedIndexChanged, cmbFilter12.SelectedIndexChanged, cmbFilter11.SelectedIndexChanged, cmbFilter10.SelectedIndexChanged, cmbFilter0.SelectedIndexChanged, cmbFilter9.SelectedIndexChanged, cmbFilter2.SelectedIndexChanged
        Try
            ' Selection events raised before the form exists are ignored.
            If Not Me.Created Then Exit Sub
            ' Filterrun is set True below while this handler clears and refills the combos, so the
            ' events those changes raise return here instead of filtering again.
            If Filterrun Then Exit Sub
            Dim i, j, k, l, m, n, o, p, q, w As Integer
            Dim v As Integer
            Dim q1 As String = String.Empty
            Dim q2 As String = String.Empty
            Dim q3 As String = String.Empty
            Dim q4 As String = String.Empty
            Dim q5 As String = String.Empty
            Dim q6 As String = String.Empty
            Dim q7 As String = String.Empty
            Dim q8 As String = String.Empty
            Dim q9 As String = String.Empty
            Dim q10 As String = String.Empty
            Dim q11 As String = String.Empty
            Dim q12 As String = String.Empty
            Dim q13 As String = String.Empty
            Dim q14 As String = String.Empty
            Dim q15 As String = String.Empty
            Dim q16 As String = String.Empty
            Dim q0 As String = String.Empty
            Dim qR As String = String.Empty
            Dim fld1, fld2 As Integer
            Dim u As Integer
            Dim t As String
            Dim boo As Boolean
            Dim allRows As Boolean
            Dim x, y As Integer

            ' "cmbFilter" is nine characters, so Mid from position 10 leaves the number:
            ' "cmbFilter12" gives 12, which then indexes the cmbFilter array.
            x = Int(Val(Mid(CType(sender.Name(), String), 10)))
            RunDistinct = False
            ' A combo with a single entry offers nothing to filter by, so no work is done.
            If cmbFilter(x).Items.Count = 1 Then Exit Sub
            ' These flags and MatchFields are rebuilt from the rows copied below.
            ShowMBut = False
            ShowABut = False
            MatchFields = String.Empty

            ' qR starts at "99" as a ceiling, and the loop leaves it at the smallest positive
            ' value below 99 in column 38 (33 when small). For example, values 3, 0, 2 and 5 give
            ' "2".
            qR = "99"
            If RunLarge Then
                fld1 = 38
                fld2 = 40
            Else
                fld1 = 33
                fld2 = 35
            End If

            ' Mod 7000170
            For i = 0 To prtGrd.UpperBound(1)
                ' Val turns blank or non-numeric cells into 0, so such rows never lower qR.
                If Val(prtGrd(i, fld1)) > 0 AndAlso prtGrd(i, fld1) < Val(qR) Then qR = prtGrd(i, fld1)
            Next

            j = 0
            boo = False
            ' y is used only by the width step after filtering: x from 0 to 3 gives y from 1 to 4,
            ' and x of 4 or more gives x + 3.
            If x >= 4 Then
                y = x + 3
            ElseIf x >= 5 Then
                y = x + 2
            Else
                y = x + 1
            End If

            ' Mod 7000165
            tmpGrd.ReDim(0, 0, 1, 61)
            ' allRows stays True only when ShowAllData is on and none of the first 6 combos (16
            ' with RunLarge) has a selection above index 0.
            If ShowAllData Then
                allRows = True
                UseRes = False
                w = 5
                If RunLarge Then w = 15
                For u = 0 To w
                    If cmbFilter(u).SelectedIndex > 0 Then
                        allRows = False
                        Exit For
                    End If
                Next u
            Else
                allRows = False
            End If
            ' Unfiltered path: each row whose sixth "^"-separated part of column 40 is "EXHT-EX"
            ' goes into tmpGrd, whatever the combos hold.
            If allRows Then
                FiltArray = False
                For i = 1 To prtGrd.UpperBound(1)
                    If [Field](prtGrd(i, 40), "^", 6) = "EXHT-EX" Then
                        If Not ShowAllData Then
                            fld1 = 31
                            If RunLarge Then fld1 = 36
                            If prtGrd(i, fld1) <> "2" Then
                                resGrd.AppendRows(1)
                                p = resGrd.UpperBound(1)
                                resGrd(p, 1) = CStr(prtGrd(i, 1))
                                resGrd(p, 2) = CStr(prtGrd(i, 2))
                                resGrd(p, 3) = CStr(prtGrd(i, 3))
                                resGrd(p, 4) = CStr(prtGrd(i, 4))
                                resGrd(p, 5) = CStr(prtGrd(i, 5))
                                For u = 6 To 55
                                    resGrd(p, u) = prtGrd(i, u)
                                    If u = 47 Then
                                        If Trim(CType(resGrd(p, u), String)) <> String.Empty Then
                                            If InStr(MatchFields, CType(resGrd(p, u), String)) = 0 Then
                                                MatchFields += CType(resGrd(p, u), String)
                                            End If
                                        End If
                                    End If
                                Next u
                            End If
                        End If

                        ' Mod 7000165
                        tmpGrd.AppendRows(1)
                        ' p is the row just appended; columns 1 to 5 are stored as strings and 6
                        ' to 57 as they are.
                        p = tmpGrd.UpperBound(1)
                        tmpGrd(p, 1) = CStr(prtGrd(i, 1))
                        tmpGrd(p, 2) = CStr(prtGrd(i, 2))
                        tmpGrd(p, 3) = CStr(prtGrd(i, 3))
                        tmpGrd(p, 4) = CStr(prtGrd(i, 4))
                        tmpGrd(p, 5) = CStr(prtGrd(i, 5))
                        For u = 6 To 57
                            tmpGrd(p, u) = prtGrd(i, u)
                            ' MatchFields collects non-blank column 47 values. InStr tests
                            ' containment, so a value already found inside MatchFields is not
                            ' added again: after "AB", a later "B" is skipped.
                            If u = 47 Then
                                If Trim(CType(tmpGrd(p, u), String)) <> String.Empty Then
                                    If InStr(MatchFields, CType(tmpGrd(p, u), String)) = 0 Then
                                        MatchFields += CType(tmpGrd(p, u), String)
                                    End If
                                End If
                            End If
                        Next u
                        If RunLarge Then
                            fld1 = 44
                        Else
                            fld1 = 39
                        End If
                        ' ShowABut is raised when the first "^" part of column 44 (39 small)
                        ' contains an X in either case.
                        If InStr([Field](tmpGrd(p, fld1), "^", 1), "X") Then ShowABut = True
                        ' j counts copied rows here, but it is reused as a loop counter when the
                        ' combos are refilled.
                        j = j + 1
                        If RunLarge Then
                            fld1 = 18
                        Else
                            fld1 = 13
                        End If
                    End If
                Next i
            Else
                ' Filtered path. fld1 is 41 or 36, so fld1 - 3 is the column that set qR and fld1
                ' + 3 is the column tested for ShowABut.
                FiltArray = True
                UseRes = False
                If RunLarge Then
                    fld1 = 41
                Else
                    fld1 = 36
                End If

                For i = 1 To prtGrd.UpperBound(1)
                    If [Field](prtGrd(i, 40), "^", 6) = "EXHT-EX" Then
                        boo = False
                        If RunLarge Then
                            w = 15
                        Else
                            w = 5
                        End If

                        ' Each combo with a selection tests the row, and any failure jumps to
                        ' xnxt_i, dropping it. boo ends True if some selected combo accepted the
                        ' row, and stays False only when no combo has a selection.
                        For l = 0 To w
                            If cmbFilter(l).SelectedIndex >= 1 Then
                                ' Combos 0 to 3 need the whole text of columns 1 to 4 to equal the
                                ' chosen item; index 0 is excluded by the test above.
                                If l < 4 Then
                                    If CStr(prtGrd(i, l + 1)) <> cmbFilter(l).Text Then GoTo xnxt_i
                                    ' checks for 1,2 3,4 and 5 index prtGrd
                                    If ShowAllData Then
                                        boo = True
                                    Else
                                        ' Without ShowAllData, a row passes here if it sits at the
                                        ' qR level or an earlier combo already accepted it;
                                        ' otherwise it is dropped.
                                        If Val(prtGrd(i, fld1 - 3)) = Val(qR) Then
                                            boo = True
                                        ElseIf boo Then
                                        Else
                                            GoTo xnxt_i
                                        End If
                                    End If
                                Else
                                    ' The column read is l + v. Combos 4 to 13 read columns 7 to
                                    ' 16 (v = 3). Combos 14 and 15 read columns 48 and 49 when XX
                                    ' compares at or above "1152"; this is a string comparison, so
                                    ' "2" also counts as above.
                                    If l >= 14 Then
                                        If XX >= "1152" Then
                                            v = 34
                                        End If
                                    Else
                                        v = 3
                                    End If
                                    ' Boolean Or Integer is bitwise, so the result is 0 only when
                                    ' there is no prefix match, no "(Blank)" match and InStr finds
                                    ' nothing. A row therefore survives when the cell contains the
                                    ' chosen text anywhere. For example, a cell "Front, Rear" with
                                    ' "Rear" chosen gives InStr = 8 and passes.
                                    If (((Strings.Left(prtGrd(i, l + v), Len(cmbFilter(l).Text)) = cmbFilter(l).Text) Or cmbFilter(l).Text = "(Blank)" And Trim(prtGrd(i, l + v)) = String.Empty) Or InStr(prtGrd(i, l + v), cmbFilter(l).Text)) = 0 Then
                                        GoTo xnxt_i
                                    Else
                                        If ShowAllData Then
                                            boo = True
                                        Else
                                            ' For combos 4 and up, the row must also sit at the qR
                                            ' level unless ShowAllData is on.
                                            If Val(prtGrd(i, fld1 - 3)) <> Val(qR) Then GoTo xnxt_i
                                            boo = True
                                        End If
                                    End If
                                End If
                            End If
                        Next l

                        ' At least one selected combo accepted the row, so it is copied with the
                        ' same column layout as the unfiltered path.
                        If boo Then
                            ' Mod 7000165
                            tmpGrd.AppendRows(1)
                            p = tmpGrd.UpperBound(1)
                            tmpGrd(p, 1) = CStr(prtGrd(i, 1))
                            tmpGrd(p, 2) = CStr(prtGrd(i, 2))
                            tmpGrd(p, 3) = CStr(prtGrd(i, 3))
                            tmpGrd(p, 4) = CStr(prtGrd(i, 4))
                            tmpGrd(p, 5) = CStr(prtGrd(i, 5))
                            For u = 6 To 57
                                tmpGrd(p, u) = CStr(prtGrd(i, u))
                                If u = 47 Then
                                    If Trim(CType(tmpGrd(p, u), String)) <> String.Empty Then
                                        If InStr(MatchFields, CType(tmpGrd(p, u), String)) = 0 Then
                                            MatchFields += CType(tmpGrd(p, u), String)
                                        End If
                                    End If
                                End If
                            Next u
                            If InStr([Field](tmpGrd(p, fld1 + 3), "^", 1), "X") Then ShowABut = True
                            j = j + 1
                        Else
                            ' Mod 7000170
                            If prtGrd(i, fld1 - 3) = Val(qR) Then
                                ' Mod 7000165
                                tmpGrd.AppendRows(1)
                                p = tmpGrd.UpperBound(1)
                                tmpGrd(p, 1) = CStr(prtGrd(i, 1))
                                tmpGrd(p, 2) = CStr(prtGrd(i, 2))
                                tmpGrd(p, 3) = CStr(prtGrd(i, 3))
                                tmpGrd(p, 4) = CStr(prtGrd(i, 4))
                                tmpGrd(p, 5) = CStr(prtGrd(i, 5))
                                For u = 6 To 57
                                    tmpGrd(p, u) = CStr(prtGrd(i, u))
                                    If u = 47 Then
                                        If Trim(CType(tmpGrd(p, u), String)) <> String.Empty Then
                                            If InStr(MatchFields, CType(tmpGrd(p, u), String)) = 0 Then
                                                MatchFields += CType(tmpGrd(p, u), String)
                                            End If
                                        End If
                                    End If
                                Next u
                                If InStr([Field](tmpGrd(p, fld1 + 3), "^", 1), "X") Then ShowABut = True
                                j = j + 1
                            End If
                        End If
                    End If
' Jump target for rows rejected by any combo.
xnxt_i:
                Next i
            End If
            ' Set before any combo list is touched, so the events raised below are swallowed by
            ' the guard at the top.
            Filterrun = True
            ' Combos 0 to 3 follow the widths of tdbParts columns 0 to 3. cmbFilter5 (x = 5) is
            ' placed right after cmbFilter4 and sized to column 7.
            If y <= 4 Then
                cmbFilter(x).Width = tdbParts.Cols(x).Width
            ElseIf x = 5 Then
                cmbFilter5.Left = cmbFilter4.Left + cmbFilter4.Width
                cmbFilter5.Width = tdbParts.Cols(7).Width
            End If

            If RunLarge Then
                fld1 = 44
            Else
                fld1 = 39
            End If
            ' Both grids are sorted ascending as text on column 44 (39 small).
            tmpGrd.QuickSort(tmpGrd.LowerBound(1), tmpGrd.UpperBound(1), fld1, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING)
            prtGrd.QuickSort(prtGrd.LowerBound(1), prtGrd.UpperBound(1), fld1, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING)

            If allRows Then
                UseRes = False
                UseResGrd = False
            End If

            ' Row 0 holds no part, so an upper bound above 0 means at least one row matched. The
            ' grid is then reloaded with row 1 selected; otherwise tdbParts is cut back to its
            ' fixed rows.
            If tmpGrd.UpperBound(1) > 0 Then
                UpdateTdbGrid(tdbParts, tmpGrd)
                SetRow(tdbParts, 1, True, True)
                Call tdbParts_PostEvent(1)
            Else
                tdbParts.Rows.Count = tdbParts.Rows.Fixed
            End If


            ' The texts are saved before the lists are cleared, because Items.Clear drops the
            ' selection. cmbFilter16 and cmbFilter17 are not saved.
            q1 = cmbFilter0.Text
            q2 = cmbFilter1.Text
            q3 = cmbFilter2.Text
            q4 = cmbFilter3.Text
            q5 = cmbFilter4.Text
            q6 = cmbFilter5.Text

            If RunLarge Then
                q7 = cmbFilter6.Text
                q8 = cmbFilter7.Text
                q9 = cmbFilter8.Text
                q10 = cmbFilter9.Text
                q11 = cmbFilter10.Text
                q12 = cmbFilter11.Text
                q13 = cmbFilter12.Text
                q14 = cmbFilter13.Text
                q15 = cmbFilter14.Text
                q16 = cmbFilter15.Text
            End If

            ' m counts the combos holding a selection, and n keeps the last such index.
            m = 0
            n = -1
            If RunLarge Then
                w = 15
            Else
                w = 5
            End If
            For i = 0 To w
                If cmbFilter(i).SelectedIndex > 0 Then
                    m = m + 1
                    n = i
                End If
            Next i

            ' With exactly one active combo, its list is left whole so the user can switch to a
            ' sibling value. Every other list is reduced to "(All)" and refilled from the filtered
            ' rows. For example, if only cmbFilter2 is set, it keeps all its categories while the
            ' others show only values still present.
            For i = 0 To w
                If m = 1 Then
                    If i <> n Then
                        cmbFilter(i).Items.Clear()
                        cmbFilter(i).Items.Add("(All)")
                    End If
                Else
                    cmbFilter(i).Items.Clear()
                    cmbFilter(i).Items.Add("(All)")
                End If
            Next i

            ' Mod 7000169
            If XX >= "1152" Then
                v = 33
            End If
            For i = 1 To tmpGrd.UpperBound(1)
                If [Field](tmpGrd(i, 40), "^", 6) = "EXHT-EX" Then
                    If RunLarge Then
                        w = 16
                    Else
                        w = 6
                    End If

                    ' j is 1-based and feeds combo j - 1. For j from 5 to 14 the column is j + 2,
                    ' matching l + 3 in the filter: j = 5 reads column 7 into cmbFilter4.
                    For j = 1 To w
                        If j >= 5 Then
                            If j <= 14 Then
                                ' Comma lists are split into fields 1 to m + 1, and each trimmed
                                ' non-blank piece is added once: "Front, Rear" adds "Front" and
                                ' "Rear".
                                If InStr(tmpGrd(i, j + 2), ",") Then
                                    m = [Field_max](tmpGrd(i, j + 2), ",")
                                    For k = 1 To m + 1
                                        If Not InList(cmbFilter(j - 1), [Field](tmpGrd(i, j + 2), ",", k), False) Then
                                            ' Mod 7000169
                                            If Trim([Field](tmpGrd(i, j + 2), ",", k)) <> String.Empty Then cmbFilter(j - 1).Items.Add(Trim([Field](tmpGrd(i, j + 2), ",", k)))
                                        End If
                                    Next
                                Else
                                    If Not InList(cmbFilter(j - 1), tmpGrd(i, j + 2), False) Then
                                        ' Mod 7000169
                                        If Trim(tmpGrd(i, j + 2)) <> String.Empty Then cmbFilter(j - 1).Items.Add(Trim(tmpGrd(i, j + 2)))
                                    End If
                                End If
                            Else
                                If Not InList(cmbFilter(j - 1), tmpGrd(i, j + v), False) Then
                                    ' Mod 7000169
                                    If Trim(tmpGrd(i, j + v)) <> String.Empty Then cmbFilter(j - 1).Items.Add(Trim(tmpGrd(i, j + v)))
                                End If
                            End If
                        Else
                            ' cmbFilter2 reads column fld1 - 1 (43 large, 38 small, since fld1
                            ' still holds the sort column). Four known category names are stored
                            ' in fixed casing whatever case the cell has; any other value comes
                            ' from column 3.
                            If j - 1 = 2 Then
                                Select Case UCase(tmpGrd(i, fld1 - 1))
                                    Case "BALL JOINTS, LINKS, WISHBONES ETC."
                                        If Not InList(cmbFilter(j - 1), "Ball Joints, Links, Wishbones etc.", False) Then cmbFilter(j - 1).Items.Add("Ball Joints, Links, Wishbones etc.")
                                    Case "TRACK/TIE ROD ENDS"
                                        If Not InList(cmbFilter(j - 1), "Track/Tie Rod Ends", False) Then cmbFilter(j - 1).Items.Add("Track/Tie Rod Ends")
                                    Case "STEERING & SUSP COMP."
                                        If Not InList(cmbFilter(j - 1), "Steering & Susp Comp.", False) Then cmbFilter(j - 1).Items.Add("Steering & Susp Comp.")
                                    Case "BOLTS, BUSHES ETC"
                                        If Not InList(cmbFilter(j - 1), "Bolts, Bushes etc", False) Then cmbFilter(j - 1).Items.Add("Bolts, Bushes etc")
                                    Case Else
                                        If Not InList(cmbFilter(j - 1), tmpGrd(i, j), False) Then
                                            ' Mod 7000169
                                            If Trim(tmpGrd(i, j)) <> String.Empty Then cmbFilter(j - 1).Items.Add(Trim(tmpGrd(i, j)))
                                        End If
                                End Select
                            Else
                                ' And is bitwise here: InStr's position And True stays nonzero,
                                ' while j = 1 gives 0. Column 1 is therefore never split on
                                ' commas, but columns 2 and 4 are.
                                If (InStr(tmpGrd(i, j), ",") And j <> 1) Then
                                    m = [Field_max](tmpGrd(i, j), ",")
                                    For k = 1 To m + 1
                                        If Not InList(cmbFilter(j - 1), [Field](tmpGrd(i, j), ",", k), False) Then
                                            If Trim([Field](tmpGrd(i, j), ",", k)) <> String.Empty Then cmbFilter(j - 1).Items.Add(Trim([Field](tmpGrd(i, j), ",", k)))
                                        End If
                                    Next
                                Else
                                    If Not InList(cmbFilter(j - 1), tmpGrd(i, j), False) Then
                                        ' Mod 7000169
                                        If Trim(tmpGrd(i, j)) <> String.Empty Then cmbFilter(j - 1).Items.Add(Trim(tmpGrd(i, j)))
                                    End If
                                End If
                            End If
                        End If
                    Next j
                End If
            Next i

            ' Reset previous selections
            If Trim(q1) <> String.Empty Then SetCombo(cmbFilter0, q1, False, False)
            ' Blank saved texts are skipped. Filterrun is still True, so any change events
            ' SetCombo raises return at once.
            If Trim(q2) <> String.Empty Then SetCombo(cmbFilter1, q2, False, False)
            If Trim(q3) <> String.Empty Then SetCombo(cmbFilter2, q3, False, False)
            If Trim(q4) <> String.Empty Then SetCombo(cmbFilter3, q4, False, False)
            If Trim(q5) <> String.Empty Then SetCombo(cmbFilter4, q5, False, False)
            If Trim(q6) <> String.Empty Then SetCombo(cmbFilter5, q6, False, False)
            If RunLarge Then
                If Trim(q7) <> String.Empty Then SetCombo(cmbFilter6, q7, False, False)
                If Trim(q8) <> String.Empty Then SetCombo(cmbFilter7, q8, False, False)
                If Trim(q9) <> String.Empty Then SetCombo(cmbFilter8, q9, False, False)
                If Trim(q10) <> String.Empty Then SetCombo(cmbFilter9, q10, False, False)
                If Trim(q11) <> String.Empty Then SetCombo(cmbFilter10, q11, False, False)
                If Trim(q12) <> String.Empty Then SetCombo(cmbFilter11, q12, False, False)
                If Trim(q13) <> String.Empty Then SetCombo(cmbFilter12, q13, False, False)
                If Trim(q14) <> String.Empty Then SetCombo(cmbFilter13, q14, False, False)
                If Trim(q15) <> String.Empty Then SetCombo(cmbFilter14, q15, False, False)
                If Trim(q16) <> String.Empty Then SetCombo(cmbFilter15, q16, False, False)
            End If

            If RunLarge Then
                fld1 = 41
            Else
                fld1 = 36
            End If
            ' The grid is re-enabled and takes focus only when frmSearch is not showing.
            If Not tdbParts.Enabled Then tdbParts.Enabled = True
            If Not frmSearch.Visible Then tdbParts.Focus()
            ' cmbFilter4 is topped up from every EXHT-EX row of prtGrd, starting at row 0, not
            ' just the filtered rows. Whole column 7 values are used without comma splitting, so
            ' the list can offer values with no rows in the current result.
            For i = 0 To prtGrd.UpperBound(1)
                If [Field](prtGrd(i, 40), "^", 6) = "EXHT-EX" Then
                    If Trim(prtGrd(i, 7)) <> String.Empty Then
                        If Not InList(cmbFilter4, Trim(prtGrd(i, 7)), False) Then cmbFilter4.Items.Add(Trim(prtGrd(i, 7)))
                    End If
                End If
            Next
            ' Cleared last, so the next user selection filters again.
            Filterrun = False
        Catch ex As Exception
            ' Cleared on error as well; otherwise every later selection would stop at the
            ' Filterrun check.
            Filterrun = False
            ' The error is reported through E7000 with the module and method name.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
