' Handles the events of the preference grid grdPref: it keeps the cursor in the editable columns,
' checks each edit, and writes accepted values back into SuppAr or PrefAr and into the matching
' row of Tg. When optSupp is checked, grid rows come from SuppAr and columns are addressed through
' NewIndex; otherwise PrefAr columns are used directly, with 3 for the preference and 4 for the
' ApartLink value. After each preference edit, PrefStr is rebuilt from every preference that is
' not "X". MouseRowEdit carries a clicked row from ValidateEdit to AfterEdit so editing can
' continue there. Option Compare Text makes the comparisons with "X", "EPS", "V7" and similar
' values case-insensitive.
Option Compare Text
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Grid Code "

    Private Sub grdPref_Enter(sender As Object, e As EventArgs) Handles grdPref.Enter
        Try

            ' A grid with only fixed rows has nothing to edit, and row 0 is the header, so editing
            ' opens only on a data row, in preference column NewIndex(3).
            If grdPref.Rows.Count = grdPref.Rows.Fixed Then Exit Sub
            If grdPref.Row = 0 Then Exit Sub
            With grdPref
                .Col = NewIndex(3)
                .StartEditing()
                .Editor.Select()
            End With

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("grdPref_Enter ERROR - " & ex.Message)

        End Try
    End Sub

    Private Sub grdPref_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPref.MouseMove
        Try
            ' The tooltip is refreshed on every mouse move over the grid.
            SetToolTip(grdPref, ToolTipGrid)

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("grdPref_MouseMove ERROR - " & ex.Message)

        End Try
    End Sub

    Private Sub grdPref_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPref.MouseClick
        Try
            ' A click on the header row sorts by the clicked column, but only when data rows
            ' exist, and then reopens the editor. Any other click adds the current row to the
            ' selection when SOther is set.
            If grdPref.MouseRow = 0 And grdPref.MouseCol >= 0 Then
                If grdPref.Rows.Count > grdPref.Rows.Fixed Then
                    SortGrid(grdPref.MouseCol)
                    With grdPref
                        .StartEditing()
                        .Editor.Select()
                    End With
                End If

            Else
                If SOther = True Then
                    grdPref.Rows.Selected.Add(grdPref.Row)
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("grdPref_MouseClick ERROR - " & ex.Message)

        End Try
    End Sub

    Private Sub grdPref_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPref.MouseDoubleClick
        Try

            ' Double-clicking a data row acts the same as pressing cmdUse.
            If grdPref.Row = 0 Then Exit Sub
            cmdUse.PerformClick()

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("grdPref_MouseDoubleClick ERROR - " & ex.Message)

        End Try
    End Sub

    Private Sub grdPref_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdPref.RowColChange
        Try

            If grdPref.Rows.Count = grdPref.Rows.Fixed Then Exit Sub
            If grdPref.Row = 0 Then Exit Sub
            ' Any non-empty Tag on the grid makes this handler do nothing.
            If grdPref.Tag <> String.Empty Then Exit Sub

            Dim ColCur As Integer = grdPref.Col
            If optSupp.Checked = True Then
                If IsNothing(SuppAr) Then Exit Sub
                If SuppAr.UpperBound(1) >= 0 Then
                    If ColCur = NewIndex(3) Then
                        optSupp.Tag = NewIndex(3)
                        With grdPref
                            .StartEditing()
                            .Editor.Select()
                        End With
                    End If
                    If ColCur = NewIndex(4) And ApartLink = True Then
                        optSupp.Tag = NewIndex(4)
                        With grdPref
                            .StartEditing()
                            .Editor.Select()
                        End With
                    End If
                    grdPref.Col = optSupp.Tag
                End If

            Else
                If IsNothing(PrefAr) Then Exit Sub
                If PrefAr.UpperBound(1) >= 0 Then
                    ' In preference mode, any column at or left of 3 snaps to 3 and opens the
                    ' editor; for example, clicking column 1 lands in column 3. Columns past 4 are
                    ' left alone without opening the editor.
                    If ColCur <= 3 Then
                        grdPref.Col = 3 : ColCur = 3
                    End If
                    If ColCur = 3 Then
                        With grdPref
                            .StartEditing()
                            .Editor.Select()
                        End With
                    End If
                    If ColCur = 4 And ApartLink = True Then
                        With grdPref
                            .StartEditing()
                            .Editor.Select()
                        End With
                    End If
                End If

            End If
            ' When SOther is set, focus is put back on the grid.
            If SOther = True Then grdPref.Focus()

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("grdPref_RowColChange ERROR - " & ex.Message)

        End Try
    End Sub

    Private Sub grdPref_ValidateEdit(ByVal sender As System.Object, ByVal e As ValidateEditEventArgs) Handles grdPref.ValidateEdit
        Try
            Dim iRow As Integer = GetRow(grdPref)
            Dim OrigVal As String = grdPref.GetData(e.Row, e.Col)
            Dim i As Integer, NewVal As String
            ' Unchanged text returns without touching the arrays or Tg.
            If grdPref.Editor.Text = OrigVal Then Exit Sub
            ' Column NewIndex(2) is read-only here, so any edit to it is reverted.
            If e.Col = NewIndex(2) Then grdPref.Editor.Text = OrigVal : Exit Sub
            If e.Col = NewIndex(3) Then
                ' For these codes, text that is not numeric becomes "X". Numeric text that equals
                ' the original after Val counts as unchanged; for example, "05" gives CStr(Val)
                ' "5", which matches an original of "5".
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    If Not IsNumeric(grdPref.Editor.Text) Then
                        grdPref.Editor.Text = "X"
                    Else
                        If CStr(Val(grdPref.Editor.Text)) = OrigVal Then Exit Sub
                    End If
                End If
                ' NewVal is kept for the apply-to-all prompt and for the copy loop below.
                NewVal = grdPref.Editor.Text
                ' Val reads only leading digits and gives 0 for "X", so "X" passes this check,
                ' "1A" counts as 1, and "100" is rejected. Setting e.Cancel keeps the editor open
                ' with its text selected.
                If Val(grdPref.Editor.Text) < 0 Or Val(grdPref.Editor.Text) > 99 Then
                    grdPref.Editor.Text = "X"
                    MsgBox("Please make sure your preference is a valid one between 1 and 99 or X to disable.  ", vbInformation, "Invalid preference")
                    e.Cancel = True : CType(grdPref.Editor, TextBox).SelectAll() : Exit Sub
                End If
                ' Text that is neither numeric nor "X" is accepted only if it starts with "1";
                ' "1A" passes, while "2A" is reverted to the original.
                If Not IsNumeric(grdPref.Editor.Text) And UCase(grdPref.Editor.Text) <> "X" Then
                    If Strings.Left(grdPref.Editor.Text, 1) <> "1" Then
                        MsgBox("Please note you can only use Preference ordering on preference level 1.  ", vbInformation, "Invalid preference")
                        e.Cancel = True : grdPref.Editor.Text = OrigVal : CType(grdPref.Editor, TextBox).SelectAll() : Exit Sub
                    End If
                End If

                i = -1
                If optSupp.Checked = True Then
                    ' The new value goes into SuppAr, and then into the Tg row whose column 6
                    ' equals the key "column 0 ^ column 7" of that supplier row. Only a
                    ' non-negative Find result counts as a match.
                    SuppAr(iRow, NewIndex(3)) = grdPref.Editor.Text
                    i = Tg.Find(0, 6, SuppAr(iRow, NewIndex(0)) & "^" & SuppAr(iRow, NewIndex(7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If i >= 0 Then Tg(i, 3) = SuppAr(iRow, NewIndex(3)) : Tg(i, 4) = SuppAr(iRow, NewIndex(4))
                    ' PrefStr joins every preference that is not "X", each followed by "^". For
                    ' example, "1", "X", "2" gives "1^2^".
                    PrefStr = String.Empty
                    Dim pslim As Integer = SuppAr.UpperBound(1)
                    For i = 0 To pslim
                        If UCase(SuppAr(i, NewIndex(3))) <> "X" Then
                            PrefStr = PrefStr & SuppAr(i, NewIndex(3)) & "^"
                        End If
                    Next
                    ' Editing the first data row while the left button is down stores the clicked
                    ' data row, or -1 for a fixed row, so AfterEdit can move editing there.
                    If iRow = 0 Then
                        If Windows.Forms.Control.MouseButtons = MouseButtons.Left Then
                            MouseRowEdit = -1
                            If grdPref.MouseRow >= grdPref.Rows.Fixed Then MouseRowEdit = grdPref.MouseRow
                        End If

                        ' With more than one supplier row, the user may copy NewVal to every other
                        ' row in SuppAr, in the grid and in Tg.
                        If SuppAr.UpperBound(1) >= 1 Then
                            Dim WhatToDo As MsgBoxResult = MsgBox("Do you want to apply preference level " & NewVal & " to all lines for this supplier?         ", vbQuestion + vbYesNo, "Preference level")
                            If WhatToDo = vbYes Then
                                Dim y As Integer, lim As Integer = SuppAr.UpperBound(1)
                                For y = 1 To lim
                                    i = -1
                                    SuppAr(y, NewIndex(3)) = NewVal
                                    ' Array row y is shown at grid row y plus the fixed-row count;
                                    ' with one fixed row, array row 1 appears at grid row 2.
                                    grdPref(y + grdPref.Rows.Fixed, NewIndex(3)) = NewVal
                                    i = Tg.Find(0, 6, SuppAr(y, NewIndex(0)) & "^" & SuppAr(y, NewIndex(7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                                    If i >= 0 Then Tg(i, 3) = NewVal
                                Next
                                grdPref.Refresh()
                            End If
                        End If
                    End If

                Else
                    ' Preference mode writes column 3 of PrefAr directly.
                    PrefAr(iRow, 3) = grdPref.Editor.Text

                    ' Tg is searched only when its UpperBound(2) is not 0. The key is PrefAr
                    ' column 0 and column 2 joined with "^".
                    If Tg.UpperBound(2) <> 0 Then
                        i = Tg.Find(0, 6, PrefAr(iRow, 0) & "^" & PrefAr(iRow, 2), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        If i >= 0 Then Tg(i, 3) = PrefAr(iRow, 3) : Tg(i, 4) = PrefAr(iRow, 4)
                    End If
                    PrefStr = String.Empty
                    Dim lim As Integer = PrefAr.UpperBound(1)
                    For i = 0 To lim
                        If UCase(PrefAr(i, 3)) <> "X" Then
                            PrefStr = PrefStr & PrefAr(i, 3) & "^"
                        End If
                    Next
                End If

            End If
            ' The second editable column is written only when ApartLink is set. Its Tg row also
            ' receives the current preference value.
            If e.Col = NewIndex(4) And ApartLink = True Then

                If optSupp.Checked = True Then
                    SuppAr(iRow, NewIndex(4)) = grdPref.Editor.Text
                    i = -1
                    i = Tg.Find(0, 6, SuppAr(iRow, NewIndex(0)) & "^" & SuppAr(iRow, NewIndex(7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If i >= 0 Then Tg(i, 3) = SuppAr(iRow, NewIndex(3)) : Tg(i, 4) = SuppAr(iRow, NewIndex(4))
                Else
                    ' The key's second part is column 3 of the first PrsGAr row whose column 2
                    ' matches cmbSubGroup's text. If no row matches, gc stays empty and the key
                    ' ends in "^".
                    Dim gc As String = String.Empty
                    Dim pslim As Integer = PrsGAr.UpperBound(1)
                    For i = 0 To pslim
                        If PrsGAr(i, 2) = cmbSubGroup.Text Then gc = PrsGAr(i, 3) : Exit For
                    Next
                    PrefAr(iRow, 4) = grdPref.Editor.Text : i = -1
                    i = Tg.Find(0, 6, PrefAr(iRow, 0) & "^" & gc, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If i >= 0 Then Tg(i, 3) = PrefAr(iRow, 3) : Tg(i, 4) = PrefAr(iRow, 4)
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("grdPref_ValidateEdit ERROR - " & ex.Message)

        End Try
    End Sub

    Private Sub grdPref_AfterEdit(ByVal sender As System.Object, ByVal e As RowColEventArgs) Handles grdPref.AfterEdit
        Try

            ' If a row was stored and the grid is already on it, the stored row is cleared. On row
            ' 1 in the preference column, a Left key is sent; otherwise the editor reopens with
            ' its text selected.
            If MouseRowEdit >= 0 Then
                If grdPref.Row = MouseRowEdit Then
                    MouseRowEdit = -1
                    If grdPref.Row = 1 And grdPref.Col = NewIndex(3) Then
                        SendKeys.Send("{LEFT}")

                    Else
                        grdPref.StartEditing() : CType(grdPref.Editor, TextBox).SelectAll()
                    End If
                Else
                    ' If the grid is not yet on the stored row, it moves there and MouseRowEdit
                    ' stays set.
                    grdPref.Row = MouseRowEdit
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("grdPref_AfterEdit ERROR - " & ex.Message)

        End Try
    End Sub

    Private Sub grdPref_OwnerDrawCell(ByVal sender As Object, ByVal e As OwnerDrawCellEventArgs) Handles grdPref.OwnerDrawCell
        Try
            ' DataIndex maps the shown row, which may be sorted, to its array row. A negative
            ' value, as for fixed rows, skips drawing changes.
            Dim AcRow As Integer = grdPref.Rows(e.Row).DataIndex
            If AcRow < 0 Then Exit Sub
            ' Rows other than the current one in supplier mode are highlighted when their
            ' preference is not "X" or their NewIndex(9) value is "V7" or "V8".
            If e.Row <> grdPref.Row Then
                If optSupp.Checked = True Then
                    If UCase(SuppAr(AcRow, NewIndex(3))) <> "X" Then e.Style = ACColours.NormalHighlight
                    If SuppAr(AcRow, NewIndex(9)) = "V7" Then e.Style = ACColours.NormalHighlight
                    If SuppAr(AcRow, NewIndex(9)) = "V8" Then e.Style = ACColours.NormalHighlight
                End If
            End If

            ' On every row, "V7" and "V8" highlight column NewIndex(1) in supplier mode. In
            ' preference mode, column 2 is drawn green for "V7" and blue for "V8".
            If optSupp.Checked = True Then
                If SuppAr(AcRow, NewIndex(9)) = "V7" Then
                    If e.Col = NewIndex(1) Then e.Style = ACColours.NormalHighlight
                ElseIf SuppAr(AcRow, NewIndex(9)) = "V8" Then
                    If e.Col = NewIndex(1) Then e.Style = ACColours.NormalHighlight
                End If
            ElseIf PrefAr(AcRow, 6) = "V7" Then
                If e.Col = 2 Then e.Style = ACColours.GreenLine
            ElseIf PrefAr(AcRow, 6) = "V8" Then
                If e.Col = 2 Then e.Style = ACColours.BlueLine
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("grdPref_OwnerDrawCell ERROR - " & ex.Message)

        End Try
    End Sub

#End Region

#Region "Handles"

    Private Sub Cmd_VisibleChanged(ByVal sender As System.Windows.Forms.ToolStripButton, ByVal e As System.EventArgs) Handles cmdQuit.VisibleChanged, cmdDef.VisibleChanged, cmdUse.VisibleChanged, _
        cmdExport.VisibleChanged, CmdDisplay.VisibleChanged, cmdUpdate.VisibleChanged, cmdUserGroups.VisibleChanged, cmdLostSale.VisibleChanged, cmdUpdateG.VisibleChanged, cmdQuitG.VisibleChanged
        Try
            ' Visibility changes raised while the form is still being built are ignored.
            If Not Me.Created Then Exit Sub

            Dim i As Integer, CurStrip As ToolStrip
            ' Each listed button is followed on its strip by an item whose visibility is copied
            ' from the button, so the two are shown and hidden together.
            CurStrip = sender.GetCurrentParent
            i = CurStrip.Items.IndexOf(sender)
            CurStrip.Items(i + 1).Visible = CurStrip.Items(i).Visible

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex)
            WriteAClog("Cmd_VisibleChanged ERROR - " & ex.Message)

        End Try
    End Sub

#End Region

End Class
End Namespace
