Option Compare Text
Option Explicit On

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub mnuRemD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemD.Click
        Try

            'Delete this dealer from the spreadsheet
            'Declare local variables
            Dim LoopCtr1 As Integer
            Dim LoopCtr2 As Integer
            Dim i As Integer
            Dim SelD As String
            Dim CompToDel As String
            Dim k As Integer
            Dim l As Integer

            'Exit if not a data row selected
            If GetRow(tdbParts) < tdbParts.Rows.Fixed Then
                Exit Sub
            End If
            ' Save the scroll position and selected row so they can be restored once the grid
            ' reloads.
            l = tdbParts.Rows(tdbParts.TopRow).DataIndex
            k = GetRow(tdbParts)

            'See if we are deleting from filtered array
            If FiltArray = True Then
                'Yes, if all already filtered parts have been removed then we must be using the ResGrd
                If UseResGrd = False Then
                    If TmpGrd.UpperBound(1) < GetRow(tdbParts) Then Exit Sub
                    SelD = Trim(UCase(TmpGrd(GetRow(tdbParts), 1)))

                    'Yes, now delete all other insts of this dealer
                    For LoopCtr1 = 0 To TmpGrd.UpperBound(1)
                        ' The For bound was fixed when the loop started, so after rows are deleted
                        ' it can run past the shrunk array. This guard stops the loop there.
                        If LoopCtr1 > TmpGrd.UpperBound(1) Then Exit For
                        CompToDel = Trim(UCase(TmpGrd(LoopCtr1, 1)))
                        If CompToDel = SelD Then
                            TmpGrd.DeleteRows(LoopCtr1, 1)
                            ' Step back one so the row that slid into this index is tested too.
                            ' For example, with dealers A,A,B, both A rows go.
                            LoopCtr1 -= 1
                        End If
                    Next
                    'Update tdbGrid
                    UpdateTdbGrid(tdbParts, TmpGrd)
                Else
                    SelD = Trim(UCase(ResGrd(GetRow(tdbParts), 1)))

                    'Yes, now delete all other insts of this dealer
                    For LoopCtr1 = 0 To ResGrd.UpperBound(1)
                        If LoopCtr1 > ResGrd.UpperBound(1) Then Exit For
                        CompToDel = Trim(UCase(ResGrd(LoopCtr1, 1)))
                        If CompToDel = SelD Then
                            ResGrd.DeleteRows(LoopCtr1, 1)
                            LoopCtr1 -= 1
                        End If
                    Next
                    'Update tdbGrid
                    UpdateTdbGrid(tdbParts, ResGrd)
                End If
            Else
                'No, clear the temp array
                TmpGrd.Clear()

                'Resize temp array
                TmpGrd.ReDim(0, -1, 1, PrtGrd.UpperBound(2))
                SelD = Trim(UCase(PrtGrd(GetRow(tdbParts), 1)))

                'Yes, now delete all other insts of this dealer
                For LoopCtr1 = 0 To PrtGrd.UpperBound(1)
                    CompToDel = Trim(UCase(PrtGrd(LoopCtr1, 1)))
                    'See if this row already deleted
                    If CompToDel <> SelD Then
                        TmpGrd.AppendRows(1)
                        For LoopCtr2 = 1 To PrtGrd.UpperBound(2)
                            TmpGrd(TmpGrd.UpperBound(1), LoopCtr2) = PrtGrd(LoopCtr1, LoopCtr2)
                        Next
                    End If
                Next
                'Set UseResGrd to false as need to show ALL parts that still have stock and apply Dealer filter
                UseResGrd = False
                ' From here on, further removals work on this reduced TmpGrd rather than on
                ' PrtGrd.
                FiltArray = True
                'Update tdbGrid
                UpdateTdbGrid(tdbParts, TmpGrd)
            End If

            'Check that there are still more lines to display as it is possible that all were just deleted
            If tdbParts.Rows.Count > k Then
                tdbParts.TopRow = (l + tdbParts.Rows.Fixed + 1)
                SetRow(tdbParts, k, False, False)
            Else
                'Less lines to display so just move down to next available line
                tdbParts.TopRow = l + tdbParts.Rows.Fixed + 1
                ' Otherwise fall back to the first data row or the row above the old one.
                If (k - 1) > GetRow(tdbParts) Then
                    SetRow(tdbParts, 1, False, False)
                Else
                    SetRow(tdbParts, k - 1, False, False)
                End If
            End If

            'Update Record count
            If UseResGrd = True Then
                lblTotRec.Text = "Total parts found = " & ResGrd.UpperBound(1)
            Else
                lblTotRec.Text = "Total parts found = " & TmpGrd.UpperBound(1)
            End If

            ' Only one row is left past the fixed rows.
            If tdbParts.Rows.Count = tdbParts.Rows.Fixed + 1 Then
                ClearDataTDBPartsEmpty()
            End If

        Catch ex As System.Exception

            ' The module prefix plus the method name identify where the error was raised.
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    Private Sub mnuRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemove.Click
        Try

            'Remove selected line from display
            'Declare local variables
            Dim LoopCtr1 As Integer
            Dim LoopCtr2 As Integer
            Dim i As Integer
            Dim k As Integer
            Dim l As Integer

            'Exit if not a data row selected
            If GetRow(tdbParts) < tdbParts.Rows.Fixed Then Exit Sub
            If TmpGrd.UpperBound(1) < GetRow(tdbParts) Then Exit Sub

            ' Save the top row and current row before the grid reloads, because UpdateTdbGrid
            ' replaces its rows.
            l = tdbParts.Rows(tdbParts.TopRow).DataIndex
            k = GetRow(tdbParts)

            'Look to see if selected line is from original results or filtered list
            If UseRes = True Then
                'Delete this record from grid and update tdbparts control
                ResGrd.DeleteRows(GetRow(tdbParts), 1)
                UpdateTdbGrid(tdbParts, ResGrd)
            Else
                'Check if this could be displaying previously filtered lines
                If FiltArray = True Then
                    'Delete this record from grid and update tdbparts control
                    TmpGrd.DeleteRows(GetRow(tdbParts), 1)
                Else
                    'No, clear the temp array
                    TmpGrd.Clear()

                    'Resize temp array
                    TmpGrd.ReDim(0, PrtGrd.UpperBound(1), 1, PrtGrd.UpperBound(2))

                    'Yes, move the selected displayed PrtGrd to this array
                    For LoopCtr1 = 0 To PrtGrd.UpperBound(1)
                        For LoopCtr2 = 1 To PrtGrd.UpperBound(2)
                            TmpGrd(LoopCtr1, LoopCtr2) = PrtGrd(LoopCtr1, LoopCtr2)
                        Next
                    Next
                    'Set UseResGrd to false as need to show ALL parts that still have stock
                    UseResGrd = False
                    ' Later removals now work on TmpGrd instead of rebuilding from PrtGrd, so
                    ' earlier removals persist.
                    FiltArray = True
                    ' The grid row number is used directly as the array row, so TmpGrd must hold
                    ' the same rows in the same order as the grid.
                    TmpGrd.DeleteRows(GetRow(tdbParts), 1)
                End If
                'Update tdbGrid
                UpdateTdbGrid(tdbParts, TmpGrd)
            End If

            'Check that there are still more lines to display as it is possible that all were just deleted
            If tdbParts.Rows.Count > k Then
                tdbParts.TopRow = (l + tdbParts.Rows.Fixed + 1)
                SetRow(tdbParts, k, False, False)
            Else
                'Less lines to display so just move down to next available line
                tdbParts.TopRow = l + tdbParts.Rows.Fixed + 1
                SetRow(tdbParts, k - 1, False, False)
            End If

            ' Called after the row is reselected so it acts on the new current row.
            Click_tdbParts()

            If tdbParts.Rows.Count = tdbParts.Rows.Fixed + 1 Then
                ClearDataTDBPartsEmpty()
            End If

            'Update Record count
            lblTotRec.Text = "Total parts found = " & If(UseRes, ResGrd.UpperBound(1), TmpGrd.UpperBound(1))

        Catch ex As System.Exception

            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try

    End Sub
    Private Sub mnuRemRed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemRed.Click
        Try

            'Remove this Variant and Reduced Variant from spreadsheet
            'Declare local variables
            Dim LoopCtr1 As Integer
            Dim LoopCtr2 As Integer
            Dim i As Integer
            Dim RVar As String
            Dim RevRVar As String
            Dim DelRow As String
            Dim VariantCode As String = String.Empty
            Dim Yom As String = String.Empty
            Dim YR As String = String.Empty
            Dim Mth As String = String.Empty
            Dim k As Integer
            Dim l As Integer

            'Exit if not a data row selected
            If GetRow(tdbParts) < tdbParts.Rows.Fixed Then Exit Sub
            l = tdbParts.TopRow
            k = GetRow(tdbParts)

            'See if we are deleting from filtered array
            If FiltArray = True Then
                'Yes, if all already filtered parts have been removed then we must be using the ResGrd
                If UseRes = False Then
                    If TmpGrd.UpperBound(1) < GetRow(tdbParts) Then Exit Sub
                    RVar = Trim(UCase(TmpGrd(GetRow(tdbParts), 1)))

                    'Yes, now delete all other insts of this reduced variant
                    For LoopCtr1 = 0 To TmpGrd.UpperBound(1)
                        If LoopCtr1 > TmpGrd.UpperBound(1) Then Exit For
                        ' Must be reset on every row, because SeeIfDeleteLine leaves the cell text
                        ' in this flag when the row does not match.
                        DelRow = "N"
                        RevRVar = TmpGrd(LoopCtr1, 2)
                        SeeIfDeleteLine(RevRVar, VariantCode, YR, Yom, Mth, DelRow)

                        If DelRow = "Y" Then
                            TmpGrd.DeleteRows(LoopCtr1, 1)
                            LoopCtr1 -= 1
                        End If
                    Next
                    'Update tdbGrid
                    UpdateTdbGrid(tdbParts, TmpGrd)
                Else
                    RVar = Trim(UCase(ResGrd(GetRow(tdbParts), 1)))

                    'Yes, now delete all other insts of this reduced variant
                    For LoopCtr1 = 0 To ResGrd.UpperBound(1)
                        If LoopCtr1 > ResGrd.UpperBound(1) Then Exit For
                        DelRow = "N"
                        RevRVar = ResGrd(LoopCtr1, 2)
                        SeeIfDeleteLine(RevRVar, VariantCode, YR, Yom, Mth, DelRow)

                        If DelRow = "Y" Then
                            ResGrd.DeleteRows(LoopCtr1, 1)
                            LoopCtr1 -= 1
                        End If
                    Next
                    'Update tdbGrid
                    UpdateTdbGrid(tdbParts, ResGrd)
                End If
            Else
                'No, clear the temp array
                TmpGrd.Clear()

                'Resize temp array
                TmpGrd.ReDim(0, PrtGrd.UpperBound(1), 1, PrtGrd.UpperBound(2))

                'Yes, move ALL parts to this array
                For LoopCtr1 = 0 To PrtGrd.UpperBound(1)
                    For LoopCtr2 = 1 To PrtGrd.UpperBound(2)
                        TmpGrd(LoopCtr1, LoopCtr2) = PrtGrd(LoopCtr1, LoopCtr2)
                    Next
                Next

                RVar = Trim(UCase(TmpGrd(GetRow(tdbParts), 1)))

                'Yes, now delete all other insts of this reduced variant
                For LoopCtr1 = 0 To TmpGrd.UpperBound(1)
                    If LoopCtr1 > TmpGrd.UpperBound(1) Then Exit For
                    DelRow = "N"
                    RevRVar = TmpGrd(LoopCtr1, 2)
                    SeeIfDeleteLine(RevRVar, VariantCode, YR, Yom, Mth, DelRow)

                    If DelRow = "Y" Then
                        TmpGrd.DeleteRows(LoopCtr1, 1)
                        LoopCtr1 -= 1
                    End If
                Next

                'Set UseResGrd to false as need to show ALL parts that still have stock and apply Rvar filter
                UseResGrd = False
                'Update tdbGrid
                UpdateTdbGrid(tdbParts, TmpGrd)
                FiltArray = True
            End If

            'Check that there are still more lines to display as it is possible that all were just deleted
            If tdbParts.Rows.Count > k Then
                SetRow(tdbParts, k, False, False)
                ' TopRow is restored after SetRow so the selection does not scroll the saved view
                ' away.
                tdbParts.TopRow = l
            ElseIf tdbParts.Rows.Count > tdbParts.Rows.Fixed + 1 Then
                'Less lines to display so just move down to next available line
                If (k - 1) > GetRow(tdbParts) Then
                    SetRow(tdbParts, 1, False, False)
                    tdbParts.TopRow = 1
                Else
                    SetRow(tdbParts, k - 1, False, False)
                    tdbParts.TopRow = k - 1
                End If
            End If

            'Update Record count
            If UseResGrd = True Then
                lblTotRec.Text = "Total parts found = " & ResGrd.UpperBound(1)
            Else
                lblTotRec.Text = "Total parts found = " & TmpGrd.UpperBound(1)
            End If

            Click_tdbParts()

            If tdbParts.Rows.Count = tdbParts.Rows.Fixed + 1 Then
                ClearDataTDBPartsEmpty()
            End If

        Catch ex As System.Exception

            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    Private Sub SeeIfDeleteLine(ByRef SelD As String, ByRef VRMMth As String, ByRef VRMyr As String, ByRef yr As String, ByRef mth As String, ByRef tstr As String)
        Try
            ' Blank cells and an empty VrmC.YOM never mark a row for deletion.
            If Trim(SelD) <> String.Empty Then
                If VrmC.YOM <> String.Empty Then
                    ' The month comes from FirstReg unless YOM has a "/" with a non-empty first
                    ' part, in which case that part is used instead.
                    VRMMth = field(VrmC.FirstReg, "/", 2)
                    If InStr(VrmC.YOM, "/") <> 0 Then
                        If field(VrmC.YOM, "/", 1) <> String.Empty Then
                            VRMMth = field(VrmC.YOM, "/", 1)
                        End If
                    End If
                    ' Keep the last two characters of the chosen year, e.g. "2015" gives "15", to
                    ' match the two-digit year taken from the cell.
                    VRMyr = Strings.Right(cmbYear.Text, 2)
                    ' The flag is overwritten with the cell text and becomes "Y" only on a match,
                    ' so the caller resets it to "N" before each row.
                    tstr = SelD
                    ' The value must start "MM/": "07/15" gives mth "07" and yr "15". Otherwise
                    ' mth and yr are cleared, since they are the caller's
                    ' ByRef variables reused across rows.
                    If InStr(tstr, "/") = 3 Then
                        mth = Strings.Left(tstr, 2)
                        yr = Mid(tstr, 4, 2)
                    Else
                        mth = String.Empty
                        yr = String.Empty
                    End If
                    'VRM registered in set year or later
                    If cmbYear.Text = field(VrmDets(13, 0), "/", 2) Or cmbYear.Text = VrmDets(13, 0) Then
                        If Trim(VRMMth) <> String.Empty And Trim(VRMyr) <> String.Empty And Trim(mth) <> String.Empty And Trim(yr) <> String.Empty Then
                            If VRMyr = yr Then
                                ' Months are compared as text under Option Compare Text, so the
                                ' order is right only when both have two digits, e.g. "03" <=
                                ' "11".
                                If VRMMth <= mth Then
                                    tstr = "Y"
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As System.Exception

            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub
End Class
End Namespace
