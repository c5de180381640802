' Event handlers for a parts form that send selected exhaust parts, tagged with a vehicle
' description, to ACLink. They also filter the parts grid by chosen text, rebuild the filter
' drop-down lists, and size and highlight those drop-downs. FiltArray chooses tmpGrd over prtGrd,
' UseRes puts resGrd ahead of both, and RunLarge moves the column ranges by 5. Right-clicking
' GrdPrtInfo fills lstDistinct and shows Frame3, and cmdGo then searches on the checked items
' while Frame3 is visible, or on the current cell otherwise. Option Compare Text makes the string
' comparisons below case-insensitive.
Option Compare Text


Namespace Dalnoren
Partial Public Class frmNewExhaustVer2
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Builds ViStr from the vehicle fields, each followed by one space; blank optional fields are
    ''' skipped, while make and model are always added. For example, year "Y1", make "M", model "D"
    ''' and nothing else set gives "Y1 M D ".
    ''' </summary>
    Private Sub cmdInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInclude.Click
        Try
            Dim ViStr As String
            Dim ViStr2 As String
            ViStr = String.Empty
            ViStr2 = String.Empty
            If CurVRM <> String.Empty Then ViStr = CurVRM & " "
            If CurYear <> String.Empty Then ViStr = ViStr & CurYear & " "
            ViStr = ViStr & CurMake & " " & CurModel & " "
            If CurSMod <> String.Empty Then ViStr = ViStr & CurSMod & " "
            If CurEng <> String.Empty Then ViStr = ViStr & CurEng & " "
            Dim srchInd As Integer = -1
            ' With rows in ExhArr, every row flagged "1" is sent; otherwise only the current
            ' tdbParts row is sent.
            If ExhArr.UpperBound(1) <> -1 Then
                If Not PrefAr2 Is Nothing Then
                    ' Looks up the key from the first ExhArr row in column 4 of PrefAr2, starting
                    ' at row 0; srchInd stays -1 when PrefAr2 is Nothing or nothing matches.
                    srchInd = PrefAr2.Find(0, 4, ExhArr(0, GetExhCol(10)), _
                                              XArrayDBObject.XORDER.XORDER_ASCEND, _
                                              XArrayDBObject.XCOMP.XCOMP_EQ, _
                                              XArrayDBObject.XTYPE.XTYPE_STRING)
                End If
                If srchInd >= 0 Then
                    ' Column 3 of the matching row becomes a prefix on every part string; it stays
                    ' empty when there is no match.
                    ViStr2 = PrefAr2(srchInd, 3)
                End If
                For I = 0 To ExhArr.UpperBound(1)
                    ' Each part goes out as prefix & column 0 & "~" & column 6 & "~" & vehicle
                    ' text, with the columns found through GetExhCol.
                    If ExhArr(I, GetExhCol(9)) = "1" Then ACLink.APPassPart( _
                          ViStr2 & ExhArr(I, GetExhCol(0)) & "~" & _
                          ExhArr(I, GetExhCol(6)) & "~" & ViStr)
                Next
            Else
                ' The lookup key depends on the source array: column 37 of tmpGrd with "^EXHT-EX"
                ' appended, or column 18 of FullPrt.
                If FiltArray Then
                    srchInd = PrefAr2.Find(0, 4, tmpGrd(GetRow(tdbParts), 37) & "^EXHT-EX", _
                                               XArrayDBObject.XORDER.XORDER_ASCEND, _
                                               XArrayDBObject.XCOMP.XCOMP_EQ, _
                                               XArrayDBObject.XTYPE.XTYPE_STRING)
                Else
                    srchInd = PrefAr2.Find(0, 4, FullPrt(GetRow(tdbParts), 18), _
                                           XArrayDBObject.XORDER.XORDER_ASCEND, _
                                           XArrayDBObject.XCOMP.XCOMP_EQ, _
                                           XArrayDBObject.XTYPE.XTYPE_STRING)
                End If
                If srchInd >= 0 Then
                    ViStr2 = PrefAr2(srchInd, 3)
                End If
                ' The single-row path always puts "1" in the middle "~" field, where the ExhArr
                ' path uses column 6.
                If FiltArray Then
                    ACLink.APPassPart(ViStr2 & tmpGrd(GetRow(tdbParts), 4) & _
                                      "~" & "1" & "~" & ViStr)
                Else
                    ACLink.APPassPart(ViStr2 & FullPrt(GetRow(tdbParts), 3) & _
                                      "~" & "1" & "~" & ViStr)
                End If
            End If
        Catch ex As Exception
            ' Errors are passed to E7000 with the module and method name rather than rethrown, so
            ' the form stays open.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Only hides frmImgComp, so its state remains for the next time it is shown.
            frmImgComp.Visible = False
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' SrchTxt and ColStr are lists with a "^" after each entry.
    ''' </summary>
    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        Try
            Dim SrchTxt As String = String.Empty
            Dim PrtStr As String = String.Empty
            Dim ColStr As String = String.Empty
            Dim I As Integer, ArrCol As Integer
            If Frame3.Visible Then
                For I = 0 To lstDistinct.Items.Count - 1
                    If lstDistinct.GetItemChecked(I) Then
                        ' The first "^" field is trimmed to remove padding, and the second field
                        ' is kept as the source column. For example, an entry "ABC", then spaces,
                        ' then "^23" adds "ABC^" to SrchTxt and "23^" to ColStr.
                        SrchTxt = SrchTxt & Trim(field(lstDistinct.Items(I), "^", 1)) & "^"
                        ColStr = ColStr & field(lstDistinct.Items(I), "^", 2) & "^"
                    End If
                Next
            Else
                ' In single-cell mode only the current GrdPrtInfo cell is used, and ColStr stays
                ' empty.
                If Trim(GrdPrtInfo(GetRow(GrdPrtInfo), GrdPrtInfo.Col)) <> String.Empty Then SrchTxt = GrdPrtInfo(GetRow(GrdPrtInfo), GrdPrtInfo.Col) & "^"
            End If
            ' With no search text, the warning appears only in single-cell mode, but Frame3 is
            ' cleared and hidden in both modes.
            If Trim(SrchTxt) = String.Empty Then
                If Not Frame3.Visible Then MsgBox("Please select some valid search text.     ", MsgBoxStyle.Information, "Text Search")
                Frame3.Text = String.Empty
                Frame3.Visible = False
                Exit Sub
            End If
            PrtStr = String.Empty
            ' PrtStr narrows the search to the current part's column 7 only in single-cell mode
            ' with chkAllS unchecked; otherwise an empty string is passed.
            If Not Frame3.Visible AndAlso Not chkAllS.Checked Then
                If FiltArray Then
                    PrtStr = tmpGrd(GetRow(tdbParts), 7)
                Else
                    PrtStr = prtGrd(GetRow(tdbParts), 7)
                End If
            End If
            ' 44 versus 39 keeps the same 5-column offset as tIndex 16 versus 11 in
            ' GrdPrtInfo_MouseDown.
            If RunLarge = True Then
                ArrCol = 44
            Else
                ArrCol = 39
            End If
            ' Array priority is resGrd, then tmpGrd, then prtGrd; the last two clear UseResGrd.
            If UseRes = True Then
                cmdGoUpdateArray(resGrd, ArrCol, PrtStr, SrchTxt, ColStr)
                UpdateTdbGrid(tdbParts, resGrd)
            ElseIf FiltArray Then
                cmdGoUpdateArray(tmpGrd, ArrCol, PrtStr, SrchTxt, ColStr)
                UseResGrd = False
                UpdateTdbGrid(tdbParts, tmpGrd)
            Else
                cmdGoUpdateArray(prtGrd, ArrCol, PrtStr, SrchTxt, ColStr)
                UseResGrd = False
                UpdateTdbGrid(tdbParts, prtGrd)
            End If
            ' After reloading, selection goes back to data row 1 so the view starts at the top of
            ' the filtered result.
            SetRow(tdbParts, 1, True, True)
            tdbParts.Focus()
            Frame3.Text = String.Empty
            Frame3.Visible = False
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The button caption names the next action and acts as the toggle state.
    ''' </summary>
    Private Sub cmdShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowAll.Click
        Try
            Dim tmpArray As XArrayDBObject.XArrayDB
            Dim I As Integer, J As Integer
            tmpArray = xArrayCOM.newXArrayDB
            ' Resets filter combos 0 to 12 so each holds only "(All)" before new values are added.
            For J = 0 To 12
                cmbFilter(J).Items.Clear()
                cmbFilter(J).Items.Add("(All)")
            Next
            If FiltArray = True Then
                tmpArray = tmpGrd
            Else
                tmpArray = prtGrd
            End If
            ' Caption "Show Matched" on click loads FullPrt and switches to "Show All"; otherwise
            ' the current array is kept and the caption becomes "Show Matched".
            If cmdShowAll.Text = "Show Matched" Then
                tmpArray = FullPrt
                cmdShowAll.Text = "Show All"
            Else
                cmdShowAll.Text = "Show Matched"
            End If
            For I = 0 To tmpArray.UpperBound(1)
                ' Column offsets depend on the array: J+1 (or J+3 for combos 4 to 13) for
                ' tmpGrd/prtGrd, J (or J+2) for FullPrt. For example, J=5 reads column 8 of prtGrd
                ' but column 7 of FullPrt.
                For J = 0 To cmbFilter.Count - 3
                    If J >= 4 And J < 14 Then
                        If cmdShowAll.Text = "Show Matched" Then
                            ' A value is added only when it is non-blank and not already in the
                            ' combo, so each list holds distinct values.
                            If (Not InList(cmbFilter(J), tmpArray(I, J + 3), False)) And (Not Trim(tmpArray(I, J + 3)) = String.Empty) Then cmbFilter(J).Items.Add(tmpArray(I, J + 3))
                        Else
                            If (Not InList(cmbFilter(J), tmpArray(I, J + 2), False)) And (Not Trim(tmpArray(I, J + 2)) = String.Empty) Then cmbFilter(J).Items.Add(tmpArray(I, J + 2))
                        End If
                    Else
                        If cmdShowAll.Text = "Show Matched" Then
                            If (Not InList(cmbFilter(J), tmpArray(I, J + 1), False)) And (Not Trim(tmpArray(I, J + 1)) = String.Empty) Then cmbFilter(J).Items.Add(tmpArray(I, J + 1))
                        Else
                            If (Not InList(cmbFilter(J), tmpArray(I, J), False)) And (Not Trim(tmpArray(I, J)) = String.Empty) Then cmbFilter(J).Items.Add(tmpArray(I, J))
                        End If
                    End If
                Next
            Next
            ' The grid is left alone when the chosen array has no rows.
            If tmpArray.UpperBound(1) >= 0 Then
                UpdateTdbGrid(tdbParts, tmpArray)
                SetRow(tdbParts, 1, True, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts_BeforeRowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles tdbParts.BeforeRowColChange
        Try
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbParts.MouseMove
        Try
            Dim xFlx As C1.Win.C1FlexGrid.C1FlexGrid
            xFlx = sender
            SetToolTip(xFlx, ToolTip1) 'Updates the Tooltip for the current cell.
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts_OwnerDrawCell(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles tdbParts.OwnerDrawCell
        Try
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdbParts.RowColChange
        Try
            ' Row selection mode is set again on every change.
            tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            ' When the current row is the top visible row, the grid scrolls back by one so the row
            ' above stays in view; row 0 is excluded.
            If tdbParts.TopRow = tdbParts.Row And tdbParts.Row > 0 Then
                tdbParts.TopRow = tdbParts.Row - 1
            End If

            tdbParts_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts2_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdbParts2.RowColChange
        Try
            ' Posting happens only when data rows exist beyond the fixed header rows.
            If tdbParts2.Rows.Count > tdbParts2.Rows.Fixed Then
                tdbParts2_PostEvent(1)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' A right-click gathers distinct non-blank values from the 21 columns tIndex to tIndex+20 of
    ''' the active array into lstDistinct.
    ''' </summary>
    Private Sub GrdPrtInfo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrdPrtInfo.MouseDown
        Try
            Dim I As Integer, J As Integer
            Dim xTxt As String
            Dim tIndex As Integer
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Nothing happens when GrdPrtInfo has only fixed rows.
                If GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed Then Exit Sub
                RunDistinct = True
                chkAllS.Checked = False
                chkAll.Checked = True
                xTxt = GrdPrtInfo(GetRow(GrdPrtInfo), GrdPrtInfo.Col)
                lstDistinct.Items.Clear()
                tdbDistinct.Visible = False
                lstDistinct.Visible = True
                If RunLarge = True Then
                    tIndex = 16
                Else
                    tIndex = 11
                End If
                If UseRes = True Then
                    For I = 0 To resGrd.UpperBound(1)
                        For J = tIndex To tIndex + 20
                            If Not Trim(resGrd(I, J)) = String.Empty Then
                                If Not InList(lstDistinct, resGrd(I, J)) Then lstDistinct.Items.Add(resGrd(I, J))
                            End If
                        Next
                    Next
                Else
                    If FiltArray Then
                        For I = 0 To tmpGrd.UpperBound(1)
                            For J = tIndex To tIndex + 20
                                If Not Trim(tmpGrd(I, J)) = String.Empty Then
                                    ' In the tmpGrd branch each entry is padded with 250 spaces
                                    ' and tagged "^" plus its column index. Equal values from
                                    ' different columns therefore get separate entries, and cmdGo
                                    ' can read the column back out.
                                    If InList(lstDistinct, tmpGrd(I, J) & Space(250) & "^" & J, False) = False Then lstDistinct.Items.Add(tmpGrd(I, J) & Space(250) & "^" & J)
                                End If
                            Next
                        Next
                    Else
                        For I = 0 To prtGrd.UpperBound(1)
                            For J = tIndex To tIndex + 20
                                If Not Trim(prtGrd(I, J)) = String.Empty Then
                                    If Not InList(lstDistinct, prtGrd(I, J)) Then lstDistinct.Items.Add(prtGrd(I, J))
                                End If
                            Next
                        Next
                    End If
                End If
                ' Frame3 is placed and sized in twips through TwipIt; it moves up to 380 only when
                ' the form height is exactly TwipIt(11105).
                Frame3.Top = TwipIt(5690)
                If Me.Height = TwipIt(11105) Then Frame3.Top = TwipIt(380)
                Frame3.Left = TwipIt(8130)
                Frame3.Height = TwipIt(4900)
                Frame3.Width = TwipIt(5350)
                lstDistinct.Height = TwipIt(4200)
                lstDistinct.Width = TwipIt(5280)
                ' The three select-all boxes start unchecked, matching the fresh list in which
                ' nothing is checked.
                chkSelAll0.Checked = False
                chkSelAll1.Checked = False
                chkSelAll2.Checked = False
                Frame3.Visible = True
                Frame3.BringToFront()
                lstDistinct.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdExh_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrdExh.MouseClick
        Try
            GrdExh_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' These combo handlers have no Handles clause, so they run only when attached at run time.
    ''' </summary>
    Private Sub cmbFilter_Enter(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The combo index comes from the name after its ninth character. For example,
            ' "cmbFilter12" gives "12", and Val then yields 12.
            Dim cInd As Integer = Int(Val(Mid(sender.Name, 10)))
            cmbFilter(cInd).BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbFilter_DropDown(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim cInd As Integer = Int(Val(Mid(sender.Name, 10)))
            cmbFilter(cInd).BackColor = Tab_On
            ' The match on SYBEMEXCode ignores case because of Option Compare Text.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbFilter(cInd).ForeColor = Color.White
            If cmbFilter(cInd).Items.Count = 0 Then Exit Sub
            ' Label2 is used to measure the text: each item goes on its own line, AutoSize fits
            ' the label to the longest item, and the combo is widened to that width plus 22 if
            ' narrower; it is never narrowed here.
            Label2.Text = String.Empty
            For I = 0 To cmbFilter(cInd).Items.Count - 1
                Label2.Text = Label2.Text & Trim(cmbFilter(cInd).Items(I)) & vbCrLf
            Next
            Label2.AutoSize = True
            Label2.Left = 10
            If cmbFilter(cInd).Width < (Label2.Width + 22) Then cmbFilter(cInd).Width = Label2.Width + 22
            cmbFilter(cInd).BringToFront()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the combo width to its grid column plus 1 after the drop-down closes. Combos 4 to
    ''' 13 map to column index+2, matching the +2 shift in cmdShowAll; for example, combo 6 sizes to
    ''' column 8. Combos above 14 get a fixed TwipIt(63).
    ''' </summary>
    Private Sub cmbFilter_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim cInd As Integer
            cInd = Int(Val(Mid(sender.Name, 10)))
            If cInd < 4 Then
                cmbFilter(cInd).Width = tdbParts.Cols(cInd).Width + 1
            ElseIf (cInd >= 4) And (cInd < 14) Then
                cmbFilter(cInd).Width = tdbParts.Cols(cInd + 2).Width + 1
            ElseIf cInd = 14 Then
                cmbFilter(cInd).Width = tdbParts.Cols(cInd).Width + 1
            ElseIf cInd > 14 Then
                cmbFilter(cInd).Width = TwipIt(63)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
