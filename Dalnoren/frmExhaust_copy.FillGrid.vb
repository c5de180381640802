' Event handlers and a loader for a form that lists parts in GrdComp and shows details for the
' selected part. FillGrid copies rows into the eight-column FullPrt array, from the filtered
' TmpGrd or the full PrtGrd depending on FiltArray, then sorts FullPrt and binds it to GrdComp.
' cmdUse_Click reads the selected FullPrt row and looks the part up again in the same source. It
' then fills Esupp1 and GrdPrtInfo and triggers cmdComp and cmdDisplay. Row changes in GrdComp go
' through grdComp_PostEvent, gated by doPost and by the grid's Tag. Option Compare Text makes
' every = and <> string comparison here case-insensitive.
Option Compare Text

Imports C1.Win.C1FlexGrid


Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

 
    Private Sub cmdUse_Click(sender As System.Object, e As System.EventArgs)
        Dim i As Integer, j As Integer
        Dim tmpstr As String
        Try
            tmpstr = String.Empty

            ' Needs FullPrt already filled by FillGrid, because the GrdComp row indexes it: column
            ' 3 is the part searched for below, column 6 goes to CurImg and column 5 to Sec.
            txtExhaust.Text = FullPrt(GetRow(GrdComp), 3)
            CurImg = FullPrt(GetRow(GrdComp), 6)
            Sec = FullPrt(GetRow(GrdComp), 5)

            ' Both detail arrays and their grids are emptied, but only Esupp1 is refilled here, so
            ' GrdPrtInfo1 is left with zero rows.
            Esupp1.Clear()
            Esupp1.ReDim(-1, -1, 0, 0)
            GrdPrtInfo.Rows.Count = 0

            Esupp2.Clear()
            Esupp2.ReDim(-1, -1, 0, 0)
            GrdPrtInfo1.Rows.Count = 0

            ' Searches the same source FillGrid used, matching on column 4, which FillGrid copied
            ' into FullPrt column 3. When a row is found, columns 11 through 29 (19 values) are
            ' joined with "^" after each, e.g. "a^b^...^". When none is found, tmpstr stays as set
            ' above and that is what PopProdInfo receives.
            If FiltArray Then
                i = TmpGrd.Find(0, 4, FullPrt(GetRow(GrdComp), 3))
                If i >= 0 Then
                    For j = 11 To 29
                        tmpstr = tmpstr & TmpGrd(i, j) & "^"
                    Next j
                End If
            Else
                i = PrtGrd.Find(0, 4, FullPrt(GetRow(GrdComp), 3))
                If i >= 0 Then
                    For j = 11 To 29
                        tmpstr = tmpstr & PrtGrd(i, j) & "^"
                    Next j
                End If
            End If

            PopProdInfo(Esupp1, tmpstr)

            ' GrdPrtInfo is rebound only when PopProdInfo produced at least one row; otherwise it
            ' keeps the zero rows set above.
            If Esupp1.UpperBound(1) >= 0 Then
                UpdateTdbGrid(GrdPrtInfo, Esupp1)
            End If

            ' These run after txtExhaust, CurImg, Sec and Esupp1 are updated, so they see the
            ' newly selected part.
            cmdComp.PerformClick()
            cmdDisplay.PerformClick()
            Exit Sub
        Catch ex As Exception
            ' E7000 gets the module and method name so the failure is reported with its location;
            ' the handler then ends without rethrowing.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Private Sub cmdBuyDisplay_Click(sender As System.Object, e As System.EventArgs)

        Try
            GetCrossRef()
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' A drag of GrdPrtInfo1 starts only with the left button; the press point, in the grid's own
    ''' coordinates, is kept for MouseMove.
    ''' </summary>
    Private Sub GrdPrtInfo1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            If e.Button = Windows.Forms.MouseButtons.Left Then
                doDrag = True
                With OriginalCoords
                    .X = e.X
                    .Y = e.Y
                End With
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub GrdPrtInfo1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try

            ' e.X and e.Y are relative to the moving grid, so adding their offset from the press
            ' point keeps the same spot under the pointer. Example: Left 100, press at X 20,
            ' pointer at X 35 gives Left 115.
            If doDrag Then
                GrdPrtInfo1.Location = New Point(GrdPrtInfo1.Left + e.X - _
                OriginalCoords.X, GrdPrtInfo1.Top + e.Y - OriginalCoords.Y)
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' On release the grid snaps to one of four spots instead of staying where it was dropped.
    ''' </summary>
    Private Sub GrdPrtInfo1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim x As Single
        Dim y As Single
        Dim loc As Point
        Try

            If e.Button = Windows.Forms.MouseButtons.Left Then
                doDrag = False
                ' Defaults are snap X 295 with threshold 199; UPART codes use 432 and 220. y holds
                ' the horizontal threshold, not a Y position.
                x = 295
                y = 199

                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    x = 432
                    y = 220
                End If

                With GrdPrtInfo1
                    ' Example with default codes: dropped at Left 250, which is above 199, snaps
                    ' to X 295; dropped at Left 150 snaps to X 6.
                    If .Location.X > y Then
                        loc.X = x
                    Else
                        loc.X = 6
                    End If
                    ' The grid's vertical middle decides: Top 150 with Height 120 gives 210, which
                    ' is above 200, so Y 240. Top 50 with the same height gives 110, so Y 100.
                    If .Location.Y + (.Size.Height / 2) > 200 Then
                        loc.Y = 240

                    Else
                        loc.Y = 100
                    End If
                End With

                GrdPrtInfo1.Location = loc
                GrdPrtInfo1.BringToFront()
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Styling applies only to codes FPST2 and FPST3. r turns the grid row into an ApartGrd index
    ''' by subtracting the fixed rows, so header rows (r &lt; 0) keep their style.
    ''' </summary>
    Private Sub tdbAPartInfo_FetchRowStyle(ByVal sender As Object, ByVal e As OwnerDrawCellEventArgs)
        Dim r As Integer
        Try

            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                r = e.Row - tdbAPartInfo.Rows.Fixed
                If r >= 0 Then
                    ' A row is highlighted when its GetAPartCol(10) column holds "Y" in any case,
                    ' or when it is the grid's current row.
                    If UCase(ApartGrd(r, GetAPartCol(10))) = "Y" Or e.Row = tdbAPartInfo.Row Then
                        e.Style = tdbAPartInfo.Styles("Highlighted")
                    Else
                        e.Style = tdbAPartInfo.Styles("NotHighlighted")
                    End If
                End If
            End If
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Private Sub tdbAPartInfo_ValidateEdit(ByVal sender As Object, ByVal e As ValidateEditEventArgs)
        Dim Value As String
        Dim val2 As String
        Try

            ' Unchanged text is accepted with no check; only a changed value is validated.
            Value = tdbAPartInfo.Editor.Text
            val2 = ApartGrd(GetRow(tdbAPartInfo), e.Col)
            If val2 <> Value Then
                ' A non-numeric change is cancelled and the old value restored before editing
                ' ends. A numeric one is stored in the GetAPartCol(2) column, whatever e.Col is.
                If Not IsNumeric(Value) Then
                    MsgBox("Invalid Entry")
                    e.Cancel = True

                    tdbAPartInfo.Editor.Text = val2
                    tdbAPartInfo.FinishEditing()
                Else
                    ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2)) = Value
                End If
            End If
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Private Sub tdbAPartInfo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' Only when ShwCost is set and row 0 was clicked does this swap columns 6 and 7,
            ' leaving exactly one of them visible after each click.
            If Not ShwCost Then Exit Sub
            If tdbAPartInfo.MouseRow <> 0 Then Exit Sub

            If tdbAPartInfo.Cols(6).Visible Then
                tdbAPartInfo.Cols(6).Visible = False
                tdbAPartInfo.Cols(7).Visible = True
            Else
                tdbAPartInfo.Cols(6).Visible = True
                tdbAPartInfo.Cols(7).Visible = False
            End If
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub ToolStripButtons_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim i As Integer

        Try
            ' The item right after the sender takes its visibility, so the pair show and hide
            ' together. If the sender is the last item, Items(i + 1) throws and E7000 reports it.
            i = ToolStrip1.Items.IndexOf(sender)

            ToolStrip1.Items(i + 1).Visible = ToolStrip1.Items(i).Visible
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Private Sub txtExhaust_Enter(sender As Object, e As System.EventArgs)
        Try
            txtExhaust.BackColor = Tab_On
            txtExhaust.SelectAll()
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Private Sub txtExhaust_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Try
            ' Code 13 is Enter: the keystroke is replaced and cmdDisplay is clicked instead, so
            ' Enter in the box runs the display.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = ""

                cmdDisplay.PerformClick()
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Private Sub txtExhaust_Leave(sender As Object, e As System.EventArgs)
        Try
            txtExhaust.BackColor = Tab_Off
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub GrdComp_BeforeRowColChange(ByVal sender As Object, ByVal e As RangeEventArgs)
        Try

            ' Posting is armed only when the row changes; moving between columns in the same row
            ' does not post.
            If e.NewRange.r1 = e.OldRange.r1 Then
                doPost = False
            Else
                doPost = True
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Private Sub GrdComp_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A non-empty Tag, set by FillGrid while rebinding, stops the row changes caused by
        ' loading from reaching grdComp_PostEvent.
        If GrdComp.Tag <> String.Empty Then
            Exit Sub
        End If
        If doPost Then
            grdComp_PostEvent(1)
        End If
    End Sub
    Private Sub GrdExh_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unlike GrdComp, this grid posts on every row or column change with no gating.
        GrdExh_PostEvent(1)
    End Sub

    Private Sub grid_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ProcessKeys(e.KeyCode, False)
        ' Marking the key as an input key sends it to the control's normal key handling instead of
        ' preprocessing it as a dialog key.
        e.IsInputKey = True
    End Sub
    ''' <summary>
    ''' Source row i + 1 goes to FullPrt row i, so source row 0 is skipped: a source UpperBound of
    ''' 10 copies rows 1 to 10 into FullPrt rows 0 to 9.
    ''' </summary>
    Private Sub FillGrid()
        Dim i As Integer, j As Integer, z As Integer
        Try

            FullPrt.Clear()

            If FiltArray Then
                FullPrt.ReDim(0, TmpGrd.UpperBound(1) - 1, 0, 7)
            Else
                FullPrt.ReDim(0, PrtGrd.UpperBound(1) - 1, 0, 7)
            End If

            ' j moves the last two reads: with RunLarge, columns 37 and 39 go to FullPrt columns 5
            ' and 6; otherwise columns 32 and 34 do.
            If RunLarge Then
                j = 12
            Else
                j = 7
            End If

            If FiltArray Then
                z = TmpGrd.UpperBound(1) - 1
                For i = 0 To z
                    FullPrt(i, 0) = CStr(TmpGrd(i + 1, 1))
                    FullPrt(i, 1) = CStr(TmpGrd(i + 1, 2))
                    FullPrt(i, 2) = CStr(TmpGrd(i + 1, 3))
                    FullPrt(i, 3) = CStr(TmpGrd(i + 1, 4))
                    FullPrt(i, 4) = CStr(TmpGrd(i + 1, 7))
                    FullPrt(i, 5) = CStr(TmpGrd(i + 1, j + 25))
                    FullPrt(i, 6) = CStr(TmpGrd(i + 1, j + 27))
                    ' Column 7 is the sort key, and it is filled only for codes starting with
                    ' UPART.
                    If Strings.Left(SYBEMEXCode, 5) = "UPART" Then

                        ' In the filtered data an "A" needs both the PRILERIA match and EXHAUST
                        ' PART. The unfiltered branch below checks PRILERIA only.
                        If UCase(FullPrt(i, 4)) = "PRILERIA" And UCase(FullPrt(i, 2)) = "EXHAUST PART" Then
                            FullPrt(i, 7) = "A"
                        Else
                            FullPrt(i, 7) = "B"
                        End If
                    End If
                Next i
            Else
                z = PrtGrd.UpperBound(1) - 1
                For i = 0 To z
                    FullPrt(i, 0) = PrtGrd(i + 1, 1)
                    FullPrt(i, 1) = PrtGrd(i + 1, 2)
                    FullPrt(i, 2) = PrtGrd(i + 1, 3)
                    FullPrt(i, 3) = PrtGrd(i + 1, 4)
                    FullPrt(i, 4) = PrtGrd(i + 1, 7)
                    FullPrt(i, 5) = PrtGrd(i + 1, j + 25)
                    FullPrt(i, 6) = PrtGrd(i + 1, j + 27)

                    If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                        If UCase(FullPrt(i, 4)) = "PRILERIA" Then
                            FullPrt(i, 7) = "A"
                        Else
                            FullPrt(i, 7) = "B"
                        End If
                    End If
                Next i
            End If

            If FullPrt.UpperBound(1) >= 0 Then
                ' An ascending text sort on column 7 puts "A" rows before "B" rows. With no rows,
                ' GrdComp is not rebound and keeps its old contents.
                FullPrt.QuickSort(FullPrt.LowerBound(1), FullPrt.UpperBound(1), 7, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

                ' Tag must be set before binding and before moving to row 1, because both can
                ' raise RowColChange; clearing it afterwards lets user row changes post again.
                GrdComp.Tag = "donotpost"
                UpdateTdbGrid(GrdComp, FullPrt)
                GrdComp.Row = 1
                GrdComp.Tag = String.Empty

            End If

            txtExsys1.Text = String.Empty
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Clears a Tag left set by an exception during binding; otherwise GrdComp would stop
            ' posting row changes.
            If GrdComp.Tag <> String.Empty Then
                GrdComp.Tag = String.Empty
            End If
        End Try
    End Sub

End Class
End Namespace
