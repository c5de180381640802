' Rebuilds the parts grid whenever one of the sixteen filter combos changes. Rows of PrtGrd that
' pass every active filter are copied into TmpGrd, sorted and shown in tdbParts, and each combo's
' list is refilled from the matched rows with earlier selections restored. Choosing "Other" as
' supplier, or the FOAS/LorviDor case, instead goes through frmConfig and DisplayDets. Filterrun
' stays True while the code itself changes combos, so the nested SelectedIndexChanged events
' return at once. If nothing matches, the other filters are cleared and the pass runs once more
' with ShowAllData set; Option Compare Text makes every string = and InStr here case-insensitive.
Option Compare Text

Imports System.ComponentModel.BackgroundWorker
Imports System.Threading.Thread
Imports System.Data.SqlClient
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports System.Net.Mail
Imports System.Reflection

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all sixteen combos; the combo that fired is worked out from its name, and
    ''' the rest of the method treats it as FCol.
    ''' </summary>
    Private Sub cmbFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmbFilter0.SelectedIndexChanged, cmbFilter1.SelectedIndexChanged, _
            cmbFilter2.SelectedIndexChanged, cmbFilter3.SelectedIndexChanged, _
            cmbFilter4.SelectedIndexChanged, cmbFilter5.SelectedIndexChanged, cmbFilter6.SelectedIndexChanged, _
            cmbFilter7.SelectedIndexChanged, cmbFilter8.SelectedIndexChanged, cmbFilter9.SelectedIndexChanged, _
            cmbFilter10.SelectedIndexChanged, cmbFilter11.SelectedIndexChanged, cmbFilter12.SelectedIndexChanged, _
            cmbFilter13.SelectedIndexChanged, cmbFilter14.SelectedIndexChanged, cmbFilter15.SelectedIndexChanged

        ' Declared outside the Try and never reset inside the loop, so PlusStrs starts at 0 and
        ' then keeps the last value given to it for the rest of the call.
        Dim ColInc, PlusStrs As Integer

        Try
            ' Combos can raise SelectedIndexChanged while the form is still being built; nothing
            ' is filtered until the form exists.
            If Me.Created = False Then
                Exit Sub
            End If

            Dim FindFld As String = String.Empty
            Dim Cf0 As String = String.Empty
            Dim Cf1 As String = String.Empty
            Dim Cf2 As String = String.Empty
            Dim Cf3 As String = String.Empty
            Dim Cf4 As String = String.Empty
            Dim Cf5 As String = String.Empty
            Dim Cf6 As String = String.Empty
            Dim Cf7 As String = String.Empty
            Dim Cf8 As String = String.Empty
            Dim Cf9 As String = String.Empty
            Dim Cf10 As String = String.Empty
            Dim Cf11 As String = String.Empty
            Dim Cf12 As String = String.Empty
            Dim Cf13 As String = String.Empty
            Dim Cf14 As String = String.Empty
            Dim Cf15 As String = String.Empty
            Dim LastCol As String = String.Empty

            Dim i, Indx, Indx2, rCnt, rCnt2, NewCnt, SgpCol, FoldCnt, WidCol, Loop2, BmCol As Integer
            Dim HeadOK, FoundOK, FindData As Boolean
            Dim PostStr As String
            ' The name's text from character 10 on (just after "cmbFilter") is the combo number:
            ' "cmbFilter12" gives "12", so FCol = 12.
            Dim FCol As Integer = CInt(Int(Val(Mid(sender.Name, 10))))

            ' A new dialog is made on each call; it is disposed only on the "Other" path, just
            ' before that path exits.
            Dim frmCfg As New frmConfig
            RunDistinct = False

            ' Filterrun is set True below around every change this method makes to combo items or
            ' selections, so those nested events stop here instead of filtering again.
            If Filterrun = True Then
                Exit Sub
            End If

            ' A combo with a single item offers no real choice, so there is nothing to refilter.
            If cmbFilter(FCol).Items.Count = 1 Then
                Exit Sub
            End If

            Loop2 = 0
            If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" And RunPrileriaOwnData = True Then
                FilterPrileriaData(FCol)
                Click_tdbParts()
                Exit Sub
            End If

            ' Runs at most two passes. The first pass leaves via GoTo SkipReset as soon as it
            ' finds at least one row; a second pass happens only when none matched, after the
            ' other filters are cleared.
            Do

                PostStr = String.Empty

                ShowMBut = False
                ShowABut = False
                BmCol = 35
                If RunLarge = True Then BmCol = 40

                MatchFields = String.Empty

                ' LastCol ends as the lowest positive value in column 33 (38 in the large layout)
                ' over all PrtGrd rows. For values "0", "3" and "1" it becomes "1"; values of 99
                ' or more never replace the starting "99".
                LastCol = "99"

                ' In the large layout every fixed column index used here moves by five (31→36,
                ' 33→38, 36→41, 39→44, 13→18).
                BmCol = 33
                If RunLarge = True Then BmCol = 38

                For i = 0 To PrtGrd.UpperBound(1)
                    If Val(PrtGrd(i, BmCol)) > 0 Then
                        If PrtGrd(i, BmCol) < Val(LastCol) Then
                            LastCol = PrtGrd(i, BmCol)
                        End If
                    End If
                Next

                ' Taken either for the FOAS/LorviDor case while OtherSec is still empty, or when
                ' supplier combo 4 has just been set to "Other" outside USA. Under Option Compare
                ' Text, "other" would match too.
                If (SYBEMEXCode = "FOAS" And FoneVALLEROAllowed = True And cmbFilter4.Text = "LorviDor" _
                    And OtherSec = String.Empty) OrElse (FCol = 4 And cmbFilter4.SelectedIndex > (-1) _
                    AndAlso (cmbFilter4.Items(cmbFilter4.SelectedIndex) = "Other" And USA = False)) Then
                    ' OtherSec is checked after the dialog to decide whether to refilter. Clearing
                    ' it and its companions first means only a value set during this pass counts.
                    cmdDisplay.Enabled = False
                    OtherSubGrp = String.Empty
                    OtherSec = String.Empty
                    OtherSupp = String.Empty

                    ' The FOAS/LorviDor case skips the dialog and sets OtherSec itself, so the
                    ' re-filter below still runs.
                    If SYBEMEXCode = "FOAS" And FoneVALLEROAllowed = True And cmbFilter4.Text = "LorviDor" Then
                        OtherSec = "ZZZ"
                    Else
                        frmCfg.xScr = False
                        frmCfg.xSgrp = lblInfo.Text
                        frmCfg.xSOther = True
                    End If

                    ' When combo 2 has text, the current grid row is looked up in PrsGAr to find
                    ' its subgroup. With FiltArray the search uses the sixth "^" field of TmpGrd's
                    ' column 33/38 against PrsGAr column 3; otherwise it uses PrtGrd's raw value
                    ' against column 0. GetRow(tdbParts) is used directly as the array row.
                    Indx = (-1)
                    If Trim(cmbFilter2.Text) <> String.Empty Then
                        If FiltArray = True Then
                            Indx = PrsGAr.Find(0, 3, field(TmpGrd(GetRow(tdbParts), BmCol), "^", 6), _
                                 XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ)
                        Else
                            Indx = PrsGAr.Find(0, 0, PrtGrd(GetRow(tdbParts), BmCol), _
                                 XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ)
                        End If
                        ' A hit shows the dialog for that subgroup and jumps past the lblInfo
                        ' lookup.
                        If Indx >= 0 Then
                            OtherSubGrp = PrsGAr(Indx, 3)
                            frmCfg.xSgrp = OtherSubGrp
                            frmCfg.ShowDialog()
                            GoTo SkipOut
                        End If
                    End If
                    ' Fallback lookup: the subgroup named in lblInfo is searched in PrsGAr column
                    ' 3.
                    Indx = PrsGAr.Find(0, 3, lblInfo.Text, _
                         XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ)
                    If Indx >= 0 Then
                        OtherSubGrp = PrsGAr(Indx, 3)
                        ' For EPS, when the active array has no data rows (UpperBound 0 means only
                        ' row 0 exists), a mail is sent with the vehicle and group selections
                        ' joined by commas. The registration part is taken as the first " - "
                        ' field of cmbVrmLast.
                        If SYBEMEXCode = "EPS" Then
                            HeadOK = False
                            If FiltArray = True Then
                                If TmpGrd.UpperBound(1) = 0 Then
                                    HeadOK = True
                                End If
                            Else
                                If PrtGrd.UpperBound(1) = 0 Then
                                    HeadOK = True
                                End If
                            End If

                            If HeadOK = True Then
                                SendMail(field(cmbVrmLast.Text, " - ", 1) & "," & _
                                cmbMake.Text & "," & cmbMod.Text & "," & _
                                cmbSubMod.Text & "," & cmbEng.Text & "," & cmbYear.Text & _
                                "," & lstPrgGrp.Text & "," & lstSubGrp.Text)
                            End If
                        End If
                        ' The empty branches mean the dialog is not shown for ECPL display mode,
                        ' for a form titled "LOAD TESTING", or for the FOAS/LorviDor case.
                        If SYBEMEXCode = "ECPL" And ECPLDisplay = True Then
                        ElseIf Me.Text = "LOAD TESTING" Then
                        ElseIf SYBEMEXCode = "FOAS" And FoneVALLEROAllowed = True And cmbFilter4.Text = "LorviDor" Then
                        Else
                            frmCfg.xSgrp = OtherSubGrp
                            frmCfg.ShowDialog()
                        End If
                    End If
SkipOut:
                    If SYBEMEXCode = "FOAS" And FoneVALLEROAllowed = True And cmbFilter4.Text = "LorviDor" Then
                    Else
                        frmCfg.xSOther = False
                    End If
                    cmdDisplay.Enabled = True
                    ' A non-empty OtherSec forces a full reload. All filter combos are cleared
                    ' while Filterrun is True, so no nested refilter runs. ShowAllData and
                    ' FiltArray are forced on, and DisplayDets is called.
                    If OtherSec <> String.Empty Then
                        ShowBrHy = True
                        FiltArray = True
                        ShowAllData = True
                        ColInc = 5
                        If RunLarge = True Then ColInc = 15
                        ' ColInc of 5 or 15 covers combos 0–5, or 0–15 in the large layout.
                        Filterrun = True
                        For i = 0 To ColInc
                            cmbFilter(i).SelectedIndex = (-1)
                        Next

                        Filterrun = False
                        DisplayDets()
                        ' A comma after the first character of OtherSec selects supplier item 0.
                        ' Filterrun is False by then, so this raises the handler again. Otherwise
                        ' the supplier named in OtherSupp is selected, but only if the list holds
                        ' it.
                        If OtherSec <> String.Empty And InStr(OtherSec, ",") > 1 Then
                            cmbFilter4.SelectedIndex = 0
                        ElseIf Trim(OtherSupp) <> String.Empty Then
                            For i = 0 To cmbFilter4.Items.Count - 1
                                If cmbFilter4.Items(i) = OtherSupp Then
                                    SetCombo(cmbFilter4, OtherSupp)
                                End If
                            Next
                        End If
                        ' Cleared after use so a later selection does not apply the same "Other"
                        ' choice again.
                        OtherSec = String.Empty
                        OtherSubGrp = String.Empty
                        OtherSupp = String.Empty
                    End If
                    ShowBrHy = False
                    If tdbParts.Enabled = False Then
                        tdbParts.Enabled = True
                    End If
                    ' Selects the first data row and runs the row-click logic so details follow
                    ' the new grid.
                    If tdbParts.Rows.Count >= 1 Then
                        SetRow(tdbParts, 1, True, True)
                        tdbParts.Focus()

                        Click_tdbParts()
                    End If
                    ' This path ends here; the normal matching below does not run for it.
                    frmCfg.Dispose()
                    Exit Sub
                ElseIf FCol = 4 And cmbFilter4.SelectedIndex > (-1) Then
                    If cmbFilter4.Items(cmbFilter4.SelectedIndex) = "(All)" Then
                        FiltArray = False
                        ShowAllData = True
                    Else
                        ShowAllData = True
                    End If
                End If
                NewCnt = 0
                FoundOK = False
                ' Values of 4 or more give FCol+3 and lower ones FCol+1, so FCol 2 gives 3 and
                ' FCol 6 gives 9. Only combos 0–3 stay within 4 for the width choice below.
                If FCol >= 4 Then
                    WidCol = FCol + 3
                ElseIf FCol >= 5 Then
                    WidCol = FCol + 2
                Else
                    WidCol = FCol + 1
                End If

                ' The BrSolid/BrVented toggles and their button colours are cleared so a new
                ' filter starts without them.
                BrSolid = False
                BrVented = False
                cmdSolid.BackColor = System.Drawing.SystemColors.Control
                cmdVented.BackColor = System.Drawing.SystemColors.Control

                ' A single subgroup is selected automatically.
                If lstSubGrp.Items.Count = 1 Then lstSubGrp.SelectedIndex = 0
                ' Add those parts that match into a separate array.
                TmpGrd.Clear()
                ' Leaves only row 0, with columns 1–61. Matches are appended from row 1 on, so
                ' UpperBound(1) = 0 later means nothing matched.
                TmpGrd.ReDim(0, 0, 1, 61)
                ' FindData (show everything) holds only when ShowAllData is on and no combo has an
                ' index above 0. Index 0 is "(All)", as the list rebuild below adds it first.
                If ShowAllData = True Then
                    FindData = True
                    UseRes = False
                    ' Cycle through filters to see if anything has been selected.
                    ColInc = 5
                    If RunLarge = True Then ColInc = 15
                    For i = 0 To ColInc
                        If cmbFilter(i).SelectedIndex > 0 Then
                            FindData = False
                            Exit For
                        End If
                    Next
                Else
                    FindData = False
                End If
                If FindData = True Then
                    ' Find all parts
                    FiltArray = False
                    For rCnt = 1 To PrtGrd.UpperBound(1)
                        If ShowAllData = False Then
                            BmCol = 31
                            If RunLarge = True Then BmCol = 36

                            If PrtGrd(rCnt, BmCol) <> "2" Then
                                ResGrd.AppendRows(1)
                                Indx2 = ResGrd.UpperBound(1)
                                ResGrd(Indx2, 1) = CStr(PrtGrd(rCnt, 1))
                                ResGrd(Indx2, 2) = CStr(PrtGrd(rCnt, 2))
                                ResGrd(Indx2, 3) = CStr(PrtGrd(rCnt, 3))
                                ResGrd(Indx2, 4) = CStr(PrtGrd(rCnt, 4))
                                ResGrd(Indx2, 5) = CStr(PrtGrd(rCnt, 5))
                                For rCnt2 = 6 To 55
                                    ResGrd(Indx2, rCnt2) = PrtGrd(rCnt, rCnt2)
                                    If rCnt2 = 47 Then
                                        If Trim(ResGrd(Indx2, rCnt2)) <> String.Empty Then
                                            If InStr(MatchFields, ResGrd(Indx2, rCnt2)) = 0 Then
                                                MatchFields &= ResGrd(Indx2, rCnt2)
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If

                        ' Columns 1–5 are copied as strings and 6–57 as stored. Each non-blank
                        ' column 47 value is appended to MatchFields unless it already occurs in
                        ' it as a substring. MatchFields is later split on "^".
                        TmpGrd.AppendRows(1)
                        Indx2 = TmpGrd.UpperBound(1)
                        TmpGrd(Indx2, 1) = CStr(PrtGrd(rCnt, 1))
                        TmpGrd(Indx2, 2) = CStr(PrtGrd(rCnt, 2))
                        TmpGrd(Indx2, 3) = CStr(PrtGrd(rCnt, 3))
                        TmpGrd(Indx2, 4) = CStr(PrtGrd(rCnt, 4))
                        TmpGrd(Indx2, 5) = CStr(PrtGrd(rCnt, 5))
                        For rCnt2 = 6 To 57
                            TmpGrd(Indx2, rCnt2) = PrtGrd(rCnt, rCnt2)
                            If rCnt2 = 47 Then
                                If Trim(TmpGrd(Indx2, rCnt2)) <> String.Empty Then
                                    If InStr(MatchFields, TmpGrd(Indx2, rCnt2)) = 0 Then
                                        MatchFields &= TmpGrd(Indx2, rCnt2)
                                    End If
                                End If
                            End If
                        Next

                        BmCol = 39
                        If RunLarge = True Then BmCol = 44
                        ' A row whose first "^" field in column 39/44 contains "X" sets ShowABut,
                        ' which makes cmdShowAll visible at the end.
                        If InStr(field(TmpGrd(Indx2, BmCol), "^", 1), "X") <> 0 Then
                            ShowABut = True
                        End If

                        NewCnt = NewCnt + 1
                        BmCol = 13
                        If RunLarge = True Then BmCol = 18
                        ' When OeTypes is True, each distinct non-blank upper-cased value from
                        ' column 13/18 is added to cmbBrSup. That combo is shown only once it
                        ' holds more than one item.
                        If OeTypes() = True Then
                            If Trim(TmpGrd(Indx2, BmCol)) <> String.Empty Then
                                If InList(cmbBrSup, UCase(TmpGrd(Indx2, BmCol))) = False Then
                                    cmbBrSup.Items.Add(UCase(TmpGrd(Indx2, BmCol)))
                                End If
                            End If
                        End If
                    Next
                Else
                    FiltArray = True
                    UseRes = False
                    ' Find matching parts.
                    BmCol = 36
                    If RunLarge = True Then BmCol = 41
                    For rCnt = 1 To PrtGrd.UpperBound(1)
                        FoundOK = False
                        ColInc = 5
                        If RunLarge = True Then ColInc = 15
                        ' Each row is tested against every combo whose index is above 0. Any
                        ' failed test sends the row to NextOut, so a row survives only when it
                        ' passes all active combos.
                        For rCnt2 = 0 To ColInc
                            If cmbFilter(rCnt2).SelectedIndex >= 1 Then
                                ' Combos 0–3 need an exact (case-insensitive) match with columns
                                ' 1–4. With ShowAllData off, the row must also carry the LastCol
                                ' value, unless an earlier combo already accepted it.
                                If rCnt2 < 4 Then
                                    If PrtGrd(rCnt, rCnt2 + 1) = cmbFilter(rCnt2).Text Then
                                        If ShowAllData = True Then
                                            FoundOK = True
                                            Continue For
                                        Else
                                            ' Find the lower part number.
                                            If Val(PrtGrd(rCnt, BmCol - 3)) = Val(LastCol) Then
                                                If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then
                                                    Select Case UCase(PrtGrd(rCnt, 7))
                                                        Case "PRILERIA"
                                                            If aBodyLineOK(PrtGrd(rCnt, 10), PrtGrd(rCnt, 53)) = False Then
                                                                GoTo NextOut
                                                            ElseIf aValveLineOK(PrtGrd(rCnt, 14), PrtGrd(rCnt, 50)) = True Then
                                                            Else
                                                                GoTo NextOut
                                                            End If
                                                    End Select
                                                Else
                                                    FoundOK = True
                                                End If
                                                Continue For
                                            ElseIf FoundOK = True Then
                                                Continue For
                                            Else
                                                GoTo NextOut
                                            End If
                                        End If
                                    Else
                                        GoTo NextOut
                                    End If
                                ElseIf rCnt2 >= 14 Then
                                    If XX >= "1152" Then
                                        PlusStrs = 34
                                    End If
                                Else
                                    PlusStrs = 3
                                End If
                                ' See if the part matches with just the letters in the filter.
                                If ((Strings.Left(PrtGrd(rCnt, rCnt2 + PlusStrs), Len(cmbFilter(rCnt2).Text)) = cmbFilter(rCnt2).Text Or _
                                    (cmbFilter(rCnt2).Text = "(Blank)" And Trim(PrtGrd(rCnt, rCnt2 + PlusStrs)) = String.Empty)) Or _
                                    InStr(PrtGrd(rCnt, rCnt2 + PlusStrs), cmbFilter(rCnt2).Text)) = 0 Then
                                    GoTo NextOut
                                End If
                                If ShowAllData = True Then
                                    FoundOK = True
                                Else
                                    ' Find the lower part number.
                                    If Val(PrtGrd(rCnt, BmCol - 3)) <> Val(LastCol) Then
                                        GoTo NextOut
                                    End If
                                    FoundOK = True
                                End If
                            End If
                        Next
                        ' FoundOK rows are copied like in the show-all path, but every column is
                        ' converted to a string.
                        If FoundOK = True Then
                            TmpGrd.AppendRows(1)
                            Indx2 = TmpGrd.UpperBound(1)
                            TmpGrd(Indx2, 1) = CStr(PrtGrd(rCnt, 1))
                            TmpGrd(Indx2, 2) = CStr(PrtGrd(rCnt, 2))
                            TmpGrd(Indx2, 3) = CStr(PrtGrd(rCnt, 3))
                            TmpGrd(Indx2, 4) = CStr(PrtGrd(rCnt, 4))
                            TmpGrd(Indx2, 5) = CStr(PrtGrd(rCnt, 5))
                            For rCnt2 = 6 To 57
                                TmpGrd(Indx2, rCnt2) = CStr(PrtGrd(rCnt, rCnt2))
                                If rCnt2 = 47 Then
                                    If Trim(TmpGrd(Indx2, rCnt2)) <> String.Empty Then
                                        If InStr(MatchFields, TmpGrd(Indx2, rCnt2)) = 0 Then
                                            MatchFields &= TmpGrd(Indx2, rCnt2)
                                        End If
                                    End If
                                End If
                            Next
                            If InStr(field(TmpGrd(Indx2, BmCol + 3), "^", 1), "X") <> 0 Then
                                ShowABut = True
                            End If
                            NewCnt = NewCnt + 1
                        ElseIf PrtGrd(rCnt, BmCol - 3) = Val(LastCol) Then
                            If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then
                                Select Case UCase(PrtGrd(rCnt, 7))
                                    Case "PRILERIA"
                                        If aBodyLineOK(PrtGrd(rCnt, 10), PrtGrd(rCnt, 53)) = False Then
                                            GoTo NextOut2
                                        ElseIf aValveLineOK(PrtGrd(rCnt, 14), PrtGrd(rCnt, 50)) = True Then
                                        Else
                                            GoTo NextOut2
                                        End If
                                End Select
                            End If

                            TmpGrd.AppendRows(1)
                            Indx2 = TmpGrd.UpperBound(1)
                            TmpGrd(Indx2, 1) = CStr(PrtGrd(rCnt, 1))
                            TmpGrd(Indx2, 2) = CStr(PrtGrd(rCnt, 2))
                            TmpGrd(Indx2, 3) = CStr(PrtGrd(rCnt, 3))
                            TmpGrd(Indx2, 4) = CStr(PrtGrd(rCnt, 4))
                            TmpGrd(Indx2, 5) = CStr(PrtGrd(rCnt, 5))
                            For rCnt2 = 6 To 57
                                TmpGrd(Indx2, rCnt2) = CStr(PrtGrd(rCnt, rCnt2))
                                If rCnt2 = 47 Then
                                    If Trim(TmpGrd(Indx2, rCnt2)) <> String.Empty Then
                                        If InStr(MatchFields, TmpGrd(Indx2, rCnt2)) = 0 Then
                                            MatchFields &= TmpGrd(Indx2, rCnt2)
                                        End If
                                    End If
                                End If
                            Next
                            If InStr(field(TmpGrd(Indx2, BmCol + 3), "^", 1), "X") <> 0 Then
                                ShowABut = True
                            End If
                            NewCnt = NewCnt + 1
NextOut2:
                        Else
NextOut:
                        End If
                    Next
                End If
                ' Held True while combo widths, items and selections are rewritten below. It is
                ' cleared at the end, or before the reset to "(All)" when both passes fail.
                Filterrun = True
                ' Combos 0–3 take the width of grid column FCol, and later combos that of column
                ' FCol+2. Combo 5 is also moved to sit right after combo 4 and sized to grid
                ' column 7.
                If WidCol <= 4 Then
                    cmbFilter(FCol).Width = tdbParts.Cols(FCol).Width
                Else
                    cmbFilter(FCol).Width = tdbParts.Cols(FCol + 2).Width
                    If FCol = 5 Then
                        cmbFilter5.Left = cmbFilter4.Left + cmbFilter4.Width
                        cmbFilter5.Width = tdbParts.Cols(7).Width
                    End If
                End If
                cmdShowAll.Text = "Show Matched"
                If FindData = True Then
                    cmdShowAll.Text = "Show Matched"
                End If
                BmCol = 39
                If RunLarge = True Then BmCol = 44

                ' Both arrays are sorted ascending as text on column 39/44 before display, so
                ' TmpGrd row order follows that column, not PrtGrd's original order.
                TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), BmCol, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                PrtGrd.QuickSort(PrtGrd.LowerBound(1), PrtGrd.UpperBound(1), BmCol, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

                If FindData = True Then
                    UseRes = False
                    UseResGrd = False
                End If

                UpdateTdbGrid(tdbParts, TmpGrd)

                ' NewCnt counts every row appended to TmpGrd in either path.
                lblTotRec.Text = "Total parts found = " & NewCnt
                If TmpGrd.UpperBound(1) >= 1 Then
                    SetRow(tdbParts, 0, True, True)
                End If
                tdbParts_PostEvent(1)

                ' Current selections are saved before any list is cleared so they can be
                ' re-selected afterwards. Combos 6–15 are read only in the large layout.
                Cf0 = cmbFilter0.Text
                Cf1 = cmbFilter1.Text
                Cf2 = cmbFilter2.Text
                Cf3 = cmbFilter3.Text
                Cf4 = cmbFilter4.Text
                Cf5 = cmbFilter5.Text
                If RunLarge = True Then
                    Cf6 = cmbFilter6.Text
                    Cf7 = cmbFilter7.Text
                    Cf8 = cmbFilter8.Text
                    Cf9 = cmbFilter9.Text
                    Cf10 = cmbFilter10.Text
                    Cf11 = cmbFilter11.Text
                    Cf12 = cmbFilter12.Text
                    Cf13 = cmbFilter13.Text
                    Cf14 = cmbFilter14.Text
                    Cf15 = cmbFilter15.Text
                End If

                ' Put the options for each filter from the new grid.
                FoldCnt = 0
                SgpCol = (-1)
                ColInc = 5
                If RunLarge = True Then ColInc = 15
                For i = 0 To ColInc
                    If cmbFilter(i).SelectedIndex > 0 Then
                        FoldCnt = FoldCnt + 1
                        SgpCol = i
                    End If
                Next

                For i = 0 To ColInc
                    If FoldCnt = 1 Then
                        If i <> SgpCol Then
                            cmbFilter(i).Items.Clear()
                            cmbFilter(i).Items.Add("(All)")
                        End If
                    End If
                Next

                ' With offset 33 and the 1-based rCnt2, combo 14 (rCnt2 15) reads column 48, the
                ' same column its filter test uses.
                If XX >= "1152" Then
                    PlusStrs = 33
                End If

                ' rCnt2 is 1-based and fills combo rCnt2-1. Combos 0–3 read columns 1–4. Combos
                ' 4–13 read column rCnt2+2, so combo 4 reads column 7, and an empty cell there
                ' adds "(Blank)". Higher combos skip blanks.
                For rCnt = 1 To TmpGrd.UpperBound(1)
                    ColInc = 6
                    If RunLarge = True Then ColInc = 16
                    For rCnt2 = 1 To ColInc
                        If rCnt2 >= 5 Then
                            If rCnt2 <= 14 Then
                                If InList(cmbFilter(rCnt2 - 1), TmpGrd(rCnt, rCnt2 + 2)) = False Then
                                    If Trim(TmpGrd(rCnt, rCnt2 + 2)) <> String.Empty Then
                                        cmbFilter(rCnt2 - 1).Items.Add(Trim(TmpGrd(rCnt, rCnt2 + 2)))
                                    Else
                                        If InList(cmbFilter(rCnt2 - 1), "(Blank)") = False Then
                                            cmbFilter(rCnt2 - 1).Items.Add("(Blank)")
                                        End If
                                    End If
                                End If
                            Else
                                If InList(cmbFilter(rCnt2 - 1), Trim(TmpGrd(rCnt, rCnt2 + PlusStrs))) = False Then
                                    If Trim(TmpGrd(rCnt, rCnt2 + PlusStrs)) <> String.Empty Then
                                        cmbFilter(rCnt2 - 1).Items.Add(Trim(TmpGrd(rCnt, rCnt2 + PlusStrs)))
                                    End If
                                End If
                            End If
                        ElseIf rCnt2 - 1 = 2 Then
                            ' For combo 2, four upper-case category names read from column 38/43
                            ' are listed in fixed mixed case. Any other row lists its own column 3
                            ' text instead.
                            Select Case UCase(TmpGrd(rCnt, BmCol - 1))
                                Case "BALL JOINTS, LINKS, WISHBONES ETC."
                                    If InList(cmbFilter(rCnt2 - 1), "Ball Joints, Links, Wishbones etc.") = False Then
                                        cmbFilter(rCnt2 - 1).Items.Add("Ball Joints, Links, Wishbones etc.")
                                    End If
                                Case "TRACK/TIE ROD ENDS"
                                    If InList(cmbFilter(rCnt2 - 1), "Track/Tie Rod Ends") = False Then
                                        cmbFilter(rCnt2 - 1).Items.Add("Track/Tie Rod Ends")
                                    End If
                                Case "STEERING & SUSP COMP."
                                    If InList(cmbFilter(rCnt2 - 1), "Steering & Susp Comp.") = False Then
                                        cmbFilter(rCnt2 - 1).Items.Add("Steering & Susp Comp.")
                                    End If
                                Case "BOLTS, BUSHES ETC"
                                    If InList(cmbFilter(rCnt2 - 1), "Bolts, Bushes etc") = False Then
                                        cmbFilter(rCnt2 - 1).Items.Add("Bolts, Bushes etc")
                                    End If
                                Case Else
                                    If InList(cmbFilter(rCnt2 - 1), Trim(TmpGrd(rCnt, rCnt2))) = False Then
                                        If Trim(TmpGrd(rCnt, rCnt2)) <> String.Empty Then
                                            cmbFilter(rCnt2 - 1).Items.Add(Trim(TmpGrd(rCnt, rCnt2)))
                                        End If
                                    End If
                            End Select
                        Else
                            If InList(cmbFilter(rCnt2 - 1), Trim(TmpGrd(rCnt, rCnt2))) = False Then
                                If Trim(TmpGrd(rCnt, rCnt2)) <> String.Empty Then
                                    cmbFilter(rCnt2 - 1).Items.Add(Trim(TmpGrd(rCnt, rCnt2)))
                                End If
                            End If
                        End If
                    Next
                Next

                ' Saved selections are put back through SetCombo. Filterrun is still True, so this
                ' does not start another filter pass.
                If Trim(Cf0) <> String.Empty Then
                    SetCombo(cmbFilter0, Cf0)
                End If

                If Trim(Cf1) <> String.Empty Then
                    SetCombo(cmbFilter1, Cf1)
                End If

                If Trim(Cf2) <> String.Empty Then
                    SetCombo(cmbFilter2, Cf2)
                End If

                If Trim(Cf3) <> String.Empty Then
                    SetCombo(cmbFilter3, Cf3)
                End If

                If Trim(Cf4) <> String.Empty Then
                    SetCombo(cmbFilter4, Cf4)
                End If

                If Trim(Cf5) <> String.Empty Then
                    SetCombo(cmbFilter5, Cf5)
                End If

                If RunLarge = True Then
                    If Trim(Cf6) <> String.Empty Then
                        SetCombo(cmbFilter6, Cf6)
                    End If
                    If Trim(Cf7) <> String.Empty Then
                        SetCombo(cmbFilter7, Cf7)
                    End If
                    If Trim(Cf8) <> String.Empty Then
                        SetCombo(cmbFilter8, Cf8)
                    End If
                    If Trim(Cf9) <> String.Empty Then
                        SetCombo(cmbFilter9, Cf9)
                    End If
                    If Trim(Cf10) <> String.Empty Then
                        SetCombo(cmbFilter10, Cf10)
                    End If
                    If Trim(Cf11) <> String.Empty Then
                        SetCombo(cmbFilter11, Cf11)
                    End If
                    If Trim(Cf12) <> String.Empty Then
                        SetCombo(cmbFilter12, Cf12)
                    End If
                    If Trim(Cf13) <> String.Empty Then
                        SetCombo(cmbFilter13, Cf13)
                    End If
                    If Trim(Cf14) <> String.Empty Then
                        SetCombo(cmbFilter14, Cf14)
                    End If
                    If Trim(Cf15) <> String.Empty Then
                        SetCombo(cmbFilter15, Cf15)
                    End If
                End If
                BmCol = 36
                If RunLarge = True Then BmCol = 41
                ' When a specific cmbBrSup value is chosen, column 36/41 is rewritten as "X" for
                ' rows whose column 11/16 equals it and blank for all others. The change goes to
                ' TmpGrd or PrtGrd, whichever FiltArray says is shown, and the grid is redrawn.
                If cmbBrSup.Visible = True And cmbBrSup.Items.Count > 1 AndAlso cmbBrSup.SelectedIndex > (-1) Then
                    If cmbBrSup.Items(cmbBrSup.SelectedIndex) <> "(All)" And _
                    cmbBrSup.Items(cmbBrSup.SelectedIndex) <> String.Empty Then
                        If FiltArray = True Then
                            For rCnt = 1 To TmpGrd.UpperBound(1)
                                TmpGrd(rCnt, BmCol) = String.Empty
                                If UCase(TmpGrd(rCnt, BmCol - 25)) = cmbBrSup.Items(cmbBrSup.SelectedIndex) Then
                                    TmpGrd(rCnt, BmCol) = "X"
                                End If
                            Next
                            UseResGrd = False
                            UpdateTdbGrid(tdbParts, TmpGrd)
                        Else
                            For rCnt = 1 To PrtGrd.UpperBound(1)
                                PrtGrd(rCnt, BmCol) = String.Empty
                                If UCase(PrtGrd(rCnt, BmCol - 25)) = cmbBrSup.Items(cmbBrSup.SelectedIndex) Then
                                    PrtGrd(rCnt, BmCol) = "X"
                                End If
                            Next
                            UseResGrd = False
                            UpdateTdbGrid(tdbParts, PrtGrd)
                        End If
                    End If
                End If

                If tdbParts.Rows.Count >= 1 Then
                    SetRow(tdbParts, 1, True, True)
                End If

                If tdbParts.Enabled = False Then
                    tdbParts.Enabled = True
                End If
                ' The grid takes focus only when a search form exists and is hidden.
                Dim frmSch2 As frmSearch = FindFormByName("frmSearch")
                If Not (frmSch2 Is Nothing) Then
                    If frmSch2.Visible = False Then
                        tdbParts.Focus()
                    End If
                End If

                ' Create the supplier filter.
                For rCnt = 0 To PrtGrd.UpperBound(1)
                    If Trim(PrtGrd(rCnt, 7)) <> String.Empty Then
                        If InList(cmbFilter4, Trim(PrtGrd(rCnt, 7))) = False Then
                            cmbFilter4.Items.Add(Trim(PrtGrd(rCnt, 7)))
                        End If
                    End If
                Next

                ' No parts selected.
                If TmpGrd.UpperBound(1) = 0 Then
                    ' After an empty result, every saved selection except the combo just changed
                    ' (FCol+1 compared with 1-based numbers) is cleared. The loop then runs again
                    ' with only that filter. With FCol 2, combos 0, 1 and 3 onward are cleared and
                    ' combo 2 is kept.
                    If Trim(Cf0) <> String.Empty Then
                        If FCol + 1 <> 1 Then cmbFilter0.SelectedIndex = (-1)
                    End If
                    If Trim(Cf1) <> String.Empty Then
                        If FCol + 1 <> 2 Then cmbFilter1.SelectedIndex = (-1)
                    End If
                    If Trim(Cf2) <> String.Empty Then
                        If FCol + 1 <> 3 Then cmbFilter2.SelectedIndex = (-1)
                    End If
                    If Trim(Cf3) <> String.Empty Then
                        If FCol + 1 <> 4 Then cmbFilter3.SelectedIndex = (-1)
                    End If
                    If Trim(Cf4) <> String.Empty Then
                        If FCol + 1 <> 5 Then cmbFilter4.SelectedIndex = (-1)
                    End If
                    If Trim(Cf5) <> String.Empty Then
                        If FCol + 1 <> 6 Then cmbFilter5.SelectedIndex = (-1)
                    End If
                    If RunLarge = True Then
                        If Trim(Cf6) <> String.Empty Then
                            If FCol + 1 <> 7 Then cmbFilter6.SelectedIndex = (-1)
                        End If
                        If Trim(Cf7) <> String.Empty Then
                            If FCol + 1 <> 8 Then cmbFilter7.SelectedIndex = (-1)
                        End If
                        If Trim(Cf8) <> String.Empty Then
                            If FCol + 1 <> 9 Then cmbFilter8.SelectedIndex = (-1)
                        End If
                        If Trim(Cf9) <> String.Empty Then
                            If FCol + 1 <> 10 Then cmbFilter9.SelectedIndex = (-1)
                        End If
                        If Trim(Cf10) <> String.Empty Then
                            If FCol + 1 <> 11 Then cmbFilter10.SelectedIndex = (-1)
                        End If
                        If Trim(Cf11) <> String.Empty Then
                            If FCol + 1 <> 12 Then cmbFilter11.SelectedIndex = (-1)
                        End If
                        If Trim(Cf12) <> String.Empty Then
                            If FCol + 1 <> 13 Then cmbFilter12.SelectedIndex = (-1)
                        End If
                        If Trim(Cf13) <> String.Empty Then
                            If FCol + 1 <> 14 Then cmbFilter13.SelectedIndex = (-1)
                        End If
                        If Trim(Cf14) <> String.Empty Then
                            If FCol + 1 <> 15 Then cmbFilter14.SelectedIndex = (-1)
                        End If
                    End If
                Else
                    GoTo SkipReset
                End If

                ' The retry always uses ShowAllData, which drops the lowest-LastCol restriction.
                ShowAllData = True

                Loop2 = Loop2 + 1
            Loop Until Loop2 = 2

            Filterrun = False
            ' Reached only when both passes matched nothing. Filterrun is False here, so resetting
            ' the changed combo to "(All)" raises the handler again.
            cmbFilter(FCol).SelectedIndex = 0

SkipReset:
            ' The blank entry and "Other" are appended to the supplier list once, while NetDown is
            ' False and RemoveOther is 0.
            If NetDown = False And RemoveOther = 0 Then
                If InList(cmbFilter4, "Other") = False Then
                    If InList(cmbFilter4, String.Empty) = False Then
                        cmbFilter4.Items.Add(String.Empty)
                    End If
                    cmbFilter4.Items.Add("Other")
                End If
            End If

            ' The button is brought to the front only while no buyers-guide form is open.
            If ShowABut = True Then
                cmdShowAll.Visible = True
                If FindFormByName("frmBuyersGuide") Is Nothing Then
                    cmdShowAll.BringToFront()
                End If
            Else
                cmdShowAll.Visible = False
            End If

            ' cmbBrSup is hidden unless it offers more than "(All)" or a single value. Its left
            ' edge depends on the layout and its top follows the toolbar and quit button.
            If cmbBrSup.Items.Count <= 1 Then
                cmbBrSup.Visible = False
            Else
                If RunLarge = True Then
                    cmbBrSup.Left = 425
                Else
                    cmbBrSup.Left = 472
                    cmbBrSup.Visible = True
                End If
                cmbBrSup.Top = ToolStrip1.Top + cmdQuit.Bounds.Top - 26
            End If
            Filterrun = False

            FilTxt = String.Empty
            ' Column 1 marks matched vehicle details with "4". Old marks are first reset, to "0"
            ' in rows 0 to 6 and to "2" from row 7 on. The reset loop runs up to the upper
            ' bound.
            If VrmDets.UpperBound(1) > 1 Then
                For i = 0 To VrmDets.UpperBound(1)
                    If i < 7 Then
                        If VrmDets(i, 1) = "4" Then
                            VrmDets(i, 1) = "0"
                        End If
                    Else
                        If VrmDets(i, 1) = "4" Then
                            VrmDets(i, 1) = "2"
                        End If
                    End If
                Next
                ' For each "^" field of MatchFields, the matching VrmDets row is marked "4".
                ' "valve" is replaced by the model text and marks row 1, and row 2 too when the
                ' model is over 17 characters. "bhp" marks row 23.
                If Trim(MatchFields) <> String.Empty Then
                    For rCnt = 1 To field_max(MatchFields, "^")
                        FindFld = field(MatchFields, "^", rCnt)
                        If FindFld = "valve" Then
                            FindFld = VrmC.Model
                            If Len(FindFld) > 17 Then
                                VrmDets(1, 1) = "4"
                                VrmDets(2, 1) = "4"
                            Else
                                VrmDets(1, 1) = "4"
                            End If
                        End If
                        If FindFld = "bhp" Then
                            VrmDets(23, 1) = "4"
                        End If
                        Indx = (-1)
                        ' The field is looked up in column 0. A hit below row 7 marks the row
                        ' after it, so a hit at row 9 marks row 10.
                        Indx = VrmDets.Find(0, 0, FindFld, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ)
                        If Indx >= 0 Then
                            If Indx < 7 Then
                                VrmDets(Indx, 1) = "4"
                            Else
                                VrmDets(Indx + 1, 1) = "4"
                            End If
                        End If
                    Next
                End If
                ' The vehicle-details grid is redrawn so the new "4" marks show.
                UpdateTdbGrid(VRMGrid, VrmDets)
            End If

            cmdIndval()

            ' Check to see if a supplier has been deselected during the re-assessed of suppliers.
            LastSuppSel = cmbFilter4.Text

            ' Selects the first grid row once filtering is finished.
            If tdbParts.Rows.Count >= 1 Then
                SetRow(tdbParts, 0, True, True)
            End If

        Catch ex As Exception
            ' Any exception goes to E7000 with the module and method name and is not rethrown. The
            ' handler then returns with whatever state it had reached.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
