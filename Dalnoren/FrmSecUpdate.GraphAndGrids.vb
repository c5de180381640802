' Event handlers for a report form that holds its rows in RepD and its part rows in ApartGrd, each
' shown in a grid. A button swaps grdPref for a pie chart built from the first ten rows of RepD.
' Clicking either grid's header row sorts the backing array by that column and redraws it. The
' direction alternates through the form-level Xord flag, which both grids share, and sorting is
' held off while the Resizing flag is set by the column-resize events. Edits are written back into
' the arrays, focused inputs are tinted with Tab_On/Tab_Off, and the complete/incomplete options
' empty the report; Option Compare Text makes every string comparison here ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits c1.Win.C1Ribbon.C1RibbonForm


#Region " Graph Routines "

    ''' <summary>
    ''' The button caption is the mode flag: "Graph/3" means the grid is showing, so a click builds
    ''' the chart and changes the caption to "Back/3"; any other caption takes the Else branch and
    ''' restores the grid.
    ''' </summary>
    Private Sub cmdGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ChartSeries As C1.Win.C1Chart.ChartDataSeriesCollection
        Dim Series As C1.Win.C1Chart.ChartDataSeries

        Try

            If cmdGraph.Text = "Graph/3" Then
                cmdGraph.Text = "Back/3"
                cmdDisplay2.Enabled = False
                grdPref.Visible = False
                MSChart1.Visible = True

                MSChart1.Top = 1
                MSChart1.Left = grdPref.Left
                MSChart1.Width = grdPref.Width

                MSChart1.Reset()
                MSChart1.BackColor = SystemColors.Control

                MSChart1.ChartArea.Style.Font = New System.Drawing.Font("Segoe", 14)

                MSChart1.ChartGroups(0).ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie

                ChartSeries = MSChart1.ChartGroups(0).ChartData.SeriesList
                ' Each toggle adds ten new series below, so clearing the list first keeps repeated
                ' toggles from stacking old slices onto the new chart.
                ChartSeries.Clear()

                MSChart1.Header.Style.Font = New System.Drawing.Font("Segoe", 14, _
                 FontStyle.Bold Or FontStyle.Underline)

                MSChart1.Header.Visible = True
                ' The chart header repeats the report name selected in cmbRep.
                MSChart1.Header.Text = cmbRep.Text

                MSChart1.Legend.Visible = True
                MSChart1.Legend.Style.Font = New System.Drawing.Font("Segoe", 10)

                Dim QtyValue As String = String.Empty
                Dim QtyLabel As String = String.Empty

                ' Ten series are always added, one pie slice per row. Rows past RepD.UpperBound(1)
                ' become an empty label with value 0. For example, with UpperBound(1) = 2, passes
                ' 1 to 3 read rows 0 to 2 and passes 4 to 10 add zero series.
                For II As Integer = 1 To 10
                    ' II runs from 1, so II - 1 is the zero-based row in RepD's first dimension;
                    ' an empty RepD has UpperBound(1) = -1 and gives ten zero slices.
                    If II - 1 <= RepD.UpperBound(1) Then
                        ' The quantity comes from column NewIndex(6) for the vehicle-by-year
                        ' report and from NewIndex(1) for every other report. Val turns
                        ' non-numeric text into 0, and under Option Strict Off the number is
                        ' stored back into the string.
                        If cmbRep.Text = "Vehicle by Year Analysis" Then
                            QtyValue = Val(RepD.Value(II - 1, NewIndex(6)))
                        Else
                            QtyValue = Val(RepD.Value(II - 1, NewIndex(1)))
                        End If

                        ' The label layout follows the combo's position, not its text. QtyLabel is
                        ' declared outside the loop, so an index other than 0 to 3 keeps the label
                        ' from the previous pass, or an empty one on the first pass.
                        Select Case cmbRep.SelectedIndex
                            Case 0
                                ' Case 0 joins columns NewIndex(2) and NewIndex(3) with a space;
                                ' cases 2 and 3 also append ", " and column NewIndex(5), giving
                                ' the form "A B, C".
                                QtyLabel = RepD.Value((II - 1), NewIndex(2)) & " " & RepD.Value(II - 1, NewIndex(3))
                            Case 1
                                QtyLabel = RepD.Value((II - 1), NewIndex(3))
                            Case 2
                                QtyLabel = RepD.Value((II - 1), NewIndex(2)) & " " & RepD.Value(II - 1, NewIndex(3)) & ", " & RepD.Value(II - 1, NewIndex(5))
                            Case 3
                                QtyLabel = RepD.Value((II - 1), NewIndex(2)) & " " & RepD.Value(II - 1, NewIndex(3)) & ", " & RepD.Value(II - 1, NewIndex(5))

                        End Select
                    Else
                        QtyLabel = String.Empty
                        QtyValue = 0
                    End If

                    ' Each series holds a single point, so its one Y value is the size of its
                    ' slice.
                    Series = ChartSeries.AddNewSeries
                    Series.PointData.Length = 1

                    Series.DataLabel.Visible = True
                    ' The quantity text is shown as the slice label, placed to the north and
                    ' offset by 10.
                    Series.DataLabel.Text = QtyValue
                    Series.DataLabel.Compass = C1.Win.C1Chart.LabelCompassEnum.North

                    Series.DataLabel.Offset = 10
                    Series.DataLabel.Style.Font = New System.Drawing.Font("Segoe", 12, FontStyle.Bold)

                    ' QtyValue is a string, so Val converts it back to a number for the plotted
                    ' value.
                    Series.Y(0) = Val(QtyValue)
                    Series.Label = QtyLabel


                Next
            Else
                ' Returning to the grid re-enables cmdDisplay2, which stays disabled while the
                ' chart is shown.
                cmdGraph.Text = "Graph/3"
                MSChart1.Visible = False
                grdPref.Visible = True
                cmdDisplay2.Enabled = True
            End If

            Exit Sub

        Catch ex As Exception
            ' Every handler in this file reports failures the same way, passing the module name
            ' joined to the current method's name to E7000.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


#End Region


#Region " Grid Routines "
    ''' <summary>
    ''' The editor text is copied into RepD only when UseFilters is False. The grid column is used
    ''' directly as RepD's column index, so grid columns must line up one-to-one with RepD's second
    ''' dimension.
    ''' </summary>
    Private Sub grdPref_ValidateEdit(ByVal sender As Object, ByVal e As c1.Win.C1FlexGrid.ValidateEditEventArgs) Handles grdPref.ValidateEdit

        Try

            If UseFilters = False Then
                If grdPref.Editor IsNot Nothing Then
                    RepD(GetRow(grdPref), grdPref.Col) = grdPref.Editor.Text
                End If

            End If
            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    '^ Subroutine to Resizing if user is resizing Columns so
    ' This way the sort will not be execute by mistake
    Private Sub grdPref_BeforeResizeColumn(ByVal sender As Object, ByVal e As c1.Win.C1FlexGrid.RowColEventArgs) Handles grdPref.BeforeResizeColumn

        Try
            ' Resizing is a single form-level flag, and both grids' resize and click handlers read
            ' and write it.
            Resizing = True
            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    '^ Subroutine to Resizing if user is resizing Columns so
    ' This way the sort will not be execute by mistake
    Private Sub grdPref_AfterResizeColumn(ByVal sender As Object, ByVal e As c1.Win.C1FlexGrid.RowColEventArgs) Handles grdPref.AfterResizeColumn

        Try
            Resizing = False
            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' A click on header row 0 sorts all of RepD by the clicked column, and then the grid is
    ''' rebuilt. Columns NewIndex(1), NewIndex(4) and NewIndex(11) sort as dates only when the form
    ''' caption is one of the two query reports. NewIndex(6) always sorts as a date, and every other
    ''' column sorts as a string.
    ''' </summary>
    Private Sub grdPref_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPref.Click

        Try
            ' HitTest() with no arguments tests the current mouse position, and row 0 is the
            ' header row; data rows start at grid row 1, as OwnerDrawCell's e.Row - 1 shows.
            If grdPref.HitTest().Row = 0 Then
                If Resizing = False Then
                    '* Quick Sort
                    If RepD.UpperBound(1) > -1 Then
                        HeadClick = True

                        ' The hit column is passed straight to QuickSort as RepD's column index,
                        ' relying on the same one-to-one column mapping as ValidateEdit.
                        Dim Ctrl As Integer = grdPref.HitTest().Column

                        If Xord = True Then
                            If (Me.Text = "VRM Query Report" Or Me.Text = "Data Query Report") And (Ctrl = NewIndex(1) Or Ctrl = NewIndex(4) Or Ctrl = NewIndex(11)) Then
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), _
                                    Ctrl, SortOrder.XORDER_ASCEND, DataType.XTYPE_DATE)
                            ElseIf Ctrl = NewIndex(6) Then
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), _
                                Ctrl, SortOrder.XORDER_ASCEND, DataType.XTYPE_DATE)
                            Else
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), _
                                        Ctrl, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                            End If

                            ' Xord flips after each sort, so clicks alternate ascending and
                            ' descending. Because tdbAPartInfo_Click flips the same flag, a header
                            ' click in one grid changes the direction of the next sort in the
                            ' other.
                            Xord = False
                        Else
                            If (Me.Text = "VRM Query Report" Or Me.Text = "Data Query Report") And (Ctrl = NewIndex(1) Or Ctrl = NewIndex(4) Or Ctrl = NewIndex(11)) Then
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), _
                                        Ctrl, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE)
                            ElseIf Ctrl = NewIndex(6) Then
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), _
                                Ctrl, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE)
                            Else
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), _
                                        Ctrl, SortOrder.XORDER_DESCEND, DataType.XTYPE_STRING)
                            End If

                            Xord = True
                        End If

                        ' Nothing on screen changes until the grid is refilled from the reordered
                        ' RepD; SetRow then runs with row 0.
                        UpdateTdbGrid(grdPref, RepD)
                        SetRow(grdPref, 0, False, False)
                    End If
                End If
            End If

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub grdPref_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPref.MouseMove

        Try
            ' The tooltip is refreshed on every mouse move over the grid.
            SetToolTip(grdPref, ToolTip1)
            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub grdPref_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPref.MouseDoubleClick

        Try
            ' A double-click is handed on to grdPref_PostEvent with argument 1.
            grdPref_PostEvent(1)

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Data rows other than the current row get highlight styles. Style1 is applied when the second
    ''' '^'-separated field of column NewIndex(4), taken in upper case, is "X". Style2 is applied
    ''' when column NewIndex(5) is "V7", and it wins if both match because it is assigned last. The
    ''' current row is skipped so its selection look is kept.
    ''' </summary>
    Private Sub grdPref_OwnerDrawCell(ByVal sender As Object, ByVal e As c1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles grdPref.OwnerDrawCell

        Try
            If e.Row > 0 Then
                Dim I As Object
                I = e.Row - 1

                If e.Row <> grdPref.Row Then
                    ' Both guards keep lookups inside RepD: the row must exist, and the second
                    ' dimension must reach column NewIndex(5).
                    If RepD.UpperBound(1) >= I Then
                        If RepD.UpperBound(2) >= NewIndex(5) Then
                            If field(UCase(RepD.Value(I, NewIndex(4))), "^", 2) = "X" Then
                                e.Style = grdPref.Styles("Style1")
                            End If

                            If RepD.Value(I, NewIndex(5)) = "V7" Then
                                e.Style = grdPref.Styles("Style2")
                            End If
                        End If
                    End If
                End If
            End If

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region


#Region " Tdb AParts Routines "

    Private Sub tdbAPartInfo_BeforeResizeColumn(ByVal sender As Object, ByVal e As c1.Win.C1FlexGrid.RowColEventArgs) Handles tdbAPartInfo.BeforeResizeColumn

        Try
            Resizing = True
            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    '^ Subroutine to Resizing if user is resizing Columns so
    ' This way the sort will not be execute by mistake
    Private Sub tdbAPartInfo_AfterResizeColumn(ByVal sender As Object, ByVal e As c1.Win.C1FlexGrid.RowColEventArgs) Handles tdbAPartInfo.AfterResizeColumn

        Try
            Resizing = False
            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' This works like the grdPref header sort, but over ApartGrd. It shares the Xord and Resizing
    ''' flags, sets no HeadClick and calls no SetRow after redrawing.
    ''' </summary>
    Private Sub tdbAPartInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbAPartInfo.Click

        Try

            If tdbAPartInfo.HitTest().Row = 0 Then
                If Resizing = False Then
                    '* Quick Sort
                    If ApartGrd.UpperBound(1) > -1 Then

                        Dim Ctrl As Integer = tdbAPartInfo.HitTest().Column

                        If Xord = True Then

                            ' Fixed columns 3 to 6 sort as integers, so for example "10" follows
                            ' "9". All other columns sort as strings.
                            If Ctrl = 4 Or Ctrl = 5 Or Ctrl = 3 Or Ctrl = 6 Then
                                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), _
                                    Ctrl, SortOrder.XORDER_ASCEND, DataType.XTYPE_INTEGER)
                            Else
                                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), _
                                    Ctrl, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                            End If

                            Xord = False
                        Else

                            If Ctrl = 4 Or Ctrl = 5 Or Ctrl = 3 Or Ctrl = 6 Then
                                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), _
                                    Ctrl, SortOrder.XORDER_DESCEND, DataType.XTYPE_INTEGER)
                            Else
                                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), _
                                    Ctrl, SortOrder.XORDER_DESCEND, DataType.XTYPE_STRING)
                            End If

                            Xord = True
                        End If

                        UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    End If
                End If
            End If

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub tdbAPartInfo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbAPartInfo.MouseMove

        Try
            SetToolTip(tdbAPartInfo, ToolTip1)
            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Only numeric entries are accepted. A rejected entry shows a message, cancels the edit, puts
    ''' the previous ApartGrd value back in the editor and closes it. An accepted entry is written
    ''' into ApartGrd and, unless SYBEMEXCode is EPS or ECPL, column 15 of that row is set to "Y".
    ''' </summary>
    Private Sub tdbAPartInfo_ValidateEdit(ByVal sender As Object, ByVal e As c1.Win.C1FlexGrid.ValidateEditEventArgs) Handles tdbAPartInfo.ValidateEdit

        Try
            Dim R As Integer = (GetRow(tdbAPartInfo))
            Dim S As String = tdbAPartInfo.Editor.Text
            ' The local named Val hides the Val function inside this method and holds the cell's
            ' value from before the edit.
            Dim Val As String = ApartGrd.Value(R, e.Col)

            ' An empty entry is not numeric, so clearing a cell is rejected and the old value
            ' comes back.
            If Not IsNumeric(S) Then
                MsgBox("Invalid Entry        ", MsgBoxStyle.Information, "Qty")
                e.Cancel = True 'non-numeric input
                tdbAPartInfo.Editor.Text = Val
                tdbAPartInfo.FinishEditing()
            Else
                ApartGrd(R, e.Col) = S
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" Then
                    ApartGrd(R, 15) = "Y"
                End If
            End If

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

#End Region


#Region "Password Section"

    Private Sub txtPword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPword.Enter

        Try
            ' The password box takes the Tab_On colour while focused, and Leave restores Tab_Off.
            txtPword.BackColor = Tab_On

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtPword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPword.KeyPress

        Try

            ' Pressing Enter in the password box acts as a click on cmdOk.
            If e.KeyChar = Chr(Keys.Enter) Then
                cmdOk.PerformClick()
            End If

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub txtPword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPword.Leave

        Try
            txtPword.BackColor = Tab_Off

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region


#Region "Complete/Incomplete DDL routines"

    ''' <summary>
    ''' Switching options empties the report. Going by its arguments, the ReDim leaves RepD with
    ''' UpperBound(1) at -1 and columns 0 to 19, which the sort and graph code read as no rows. The
    ''' list, grid rows and cmbPGrp items are cleared, and export stays off until new data is
    ''' loaded.
    ''' </summary>
    Private Sub optComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optComp.Click

        Try
            RepD.Clear()
            RepD.ReDim(-1, -1, 0, 19)
            List1.Items.Clear()
            ClearRows(grdPref)
            cmbPGrp.Items.Clear()
            cmdExport2.Enabled = False

            ' For EPS, v is enabled in complete mode and disabled again by OptIncomp_Click.
            If SYBEMEXCode = "EPS" Then
                v.Enabled = True
            End If

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    Private Sub OptIncomp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIncomp.Click

        Try

            RepD.Clear()
            RepD.ReDim(-1, -1, 0, 19)
            List1.Items.Clear()
            ClearRows(grdPref)
            cmbPGrp.Items.Clear()
            cmdExport2.Enabled = False

            If SYBEMEXCode = "EPS" Then
                v.Enabled = False
            End If

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region


#Region "make & Screen Attach Routines"

    ''' <summary>
    ''' While focused, the branch combo shows white text on Tab_On; Leave sets it back to Tab_Off
    ''' and black.
    ''' </summary>
    Private Sub cmbBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBranch.Enter

        Try
            cmbBranch.BackColor = Tab_On
            cmbBranch.ForeColor = Color.White

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbBranch_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBranch.DropDown

        Try
            cmbBranch.BackColor = Tab_On
            cmbBranch.ForeColor = Color.White

            ' For the UPART and UPARTE codes the dropped-down list is also bolded, and
            ' cmbBranch_Leave removes the bold.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbBranch.ForeColor = Color.White
                SetFontBold(cmbBranch, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub cmbBranch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBranch.Leave

        Try
            cmbBranch.BackColor = Tab_Off
            cmbBranch.ForeColor = Color.Black

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbBranch.ForeColor = Color.Black
                SetFontBold(cmbBranch, False)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' On focus the make combo only changes its background; white bold text is added on DropDown,
    ''' and only for UPART and UPARTE.
    ''' </summary>
    Private Sub cmbMake_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMake.Enter

        Try
            cmbMake.BackColor = Tab_On

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMake_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMake.DropDown

        Try
            cmbMake.BackColor = Tab_On

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbMake.ForeColor = Color.White
                SetFontBold(cmbMake, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


#End Region

End Class
End Namespace
