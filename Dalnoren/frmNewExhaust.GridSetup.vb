Option Compare Text
Imports System.Data.SqlClient
Imports XArrayDBObject
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Form Variables"
#End Region

#Region "Controls"
#End Region

#Region "Setup Functions"
    Private Sub SetupTdbPartsGrid(ByRef grid As SYBEMEXFlexGrid)
        Try
            With grid
                ' Setting the Column Captions for tdbparts
                With .Rows(0)
                    .HeightDisplay = 17
                    .StyleDisplay.Font = New System.Drawing.Font("Segoe UI", 8.25!)
                    .StyleDisplay.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                End With
                .Rows.DefaultSize = 20
                .FocusRect = FocusRectEnum.None
                ' Indices 0 to 14 are used below and by AdjustFilteringComboBoxes, so the count
                ' must stay at least 15.
                .Cols.Count = 15
                .Cols(0).Caption = "Model details"
                .Cols(1).Caption = "Years"
                .Cols(2).Caption = "Description"
                .Cols(3).Caption = "Part"
                .Cols(4).Caption = String.Empty
                .Cols(5).Caption = String.Empty
                .Cols(6).Caption = "Supplier"
                .Cols(7).Caption = "Pos"
                .Cols(8).Caption = "Ft"
                .Cols(9).Caption = "Body"
                .Cols(10).Caption = "CC"
                .Cols(11).Caption = "Cyl"
                .Cols(12).Caption = "Cam"
                .Cols(13).Caption = "Valve"
                .Cols(14).Caption = "Trans"

                .Cols(0).Width = TwipIt(2489.953)
                .Cols(1).Width = TwipIt(1200.189)
                .Cols(2).Width = TwipIt(1695.118)
                .Cols(3).Width = TwipIt(1440)
                .Cols(4).Width = TwipIt(1544.882)
                .Cols(5).Width = TwipIt(1544.882)
                .Cols(6).Width = TwipIt(1544.882)
                .Cols(7).Width = TwipIt(404.7874)
                .Cols(8).Width = TwipIt(615.1182)
                .Cols(9).Width = TwipIt(959.8111)
                .Cols(10).Width = TwipIt(585.0709)
                .Cols(11).Width = TwipIt(315.2126)
                .Cols(12).Width = TwipIt(780.0945)
                .Cols(13).Width = TwipIt(569.7638)
                .Cols(14).Width = TwipIt(540.2835)
                ' Columns 4 and 5 are hidden and have no caption. AdjustFilteringComboBoxes skips
                ' them when sizing the combos.
                .Cols(4).Visible = False
                .Cols(5).Visible = False

                ' Style and Align the column Captions
                For counter = 0 To .Cols.Count - 1
                    .Cols(counter).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                    .Cols(counter).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                    .Cols(counter).AllowEditing = False
                    ' Resizing is blocked on tdbParts because the filter combo boxes take their
                    ' widths and positions from its columns. A resized column would leave them out
                    ' of line.
                    If grid Is tdbParts Then .Cols(counter).AllowResizing = False

                Next

                .SelectionMode = SelectionModeEnum.Row
                .Styles.Normal.Border.Color = Color.Gray
                .Styles.Highlight.Border.Color = Color.Gray
                .Styles.EmptyArea.BackColor = SystemColors.Control

                .ScrollBars = ScrollBars.Vertical
                .ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
            End With
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub SetupPrtInfoGrid(ByRef grid As SYBEMEXFlexGrid)
        Try
            With grid
                .Rows.DefaultSize = 17
                .Cols(0).Width = TwipIt(1604.976)
                .Cols(1).Width = TwipIt(2099.906)
                .Cols(2).Width = TwipIt(1604.976)
                .Cols(3).Width = TwipIt(2099.906)
                ' The grid must already have at least five columns. Widths are set for 0 to 3
                ' only, and column 4 is hidden.
                .Cols(4).Visible = False
                .SelectionMode = SelectionModeEnum.Row
                .HighLight = HighLightEnum.Never
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
                With .Styles.Add("Bold")
                    .Font = New Font("Segoe UI", 8.25!, FontStyle.Bold)
                    .Border.Color = Color.Gray
                    .BackColor = Color.Yellow
                    .ForeColor = Color.Black
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                    .WordWrap = True

                End With
                With .Styles.Normal
                    .Border.Color = Color.Gray
                    .BackColor = Color.Yellow
                    .ForeColor = Color.Black
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                End With
                For jj As Integer = 0 To .Cols.Count - 1
                    .Cols(jj).AllowEditing = False
                    ' Even-numbered columns get the bold style and odd-numbered columns the normal
                    ' style, both on a yellow background.
                    If jj Mod 2 <> 0 Then .Cols(jj).Style = .Styles.Normal Else .Cols(jj).Style = .Styles("Bold")
                Next
                .Styles.EmptyArea.BackColor = SystemColors.Control
            End With
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    'Returns the corresponding A Part column # for the given Exhaust Part column
    Private Function GetAPartCol(index As Integer) As Integer
        Dim col As Integer = 0
        Try
            'Skipping the S Part Column in A Part Grid
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                ' For EPS and ECPLPL, exhaust columns 4 to 8 move one to the right and column 9
                ' goes to 4. Example: 6 becomes 7, 9 becomes 4, 12 stays 12.
                If index < 4 Or index > 9 Then
                    col = index
                ElseIf index = 9 Then
                    col = 4
                Else
                    col = index + 1
                End If
            Else
                col = index
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        ' Errors are reported through E7000 and not rethrown, so callers always get a column
        ' number back.
        Return col
    End Function
    Private Function GetExhCol(index As Integer) As Integer
        Dim col As Integer = 0
        Try
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL") And (Sec = "BOS" Or Sec = "EJM") Then
                ' This only applies to EPS or ECPLPL in section BOS or EJM. Columns 0 to 7 shift
                ' right by one, 8 goes to 0, and anything above 8 is unchanged. Example: 3 becomes
                ' 4, 8 becomes 0.
                If index > 8 Then
                    col = index
                ElseIf index = 8 Then
                    col = 0
                Else
                    col = index + 1
                End If
            Else
                col = index
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        Return col
    End Function

#End Region

#Region "Processing Filtering Functions"
    'Updates the collection array used as source for the grid with all the parts that satisfy the search condition determined by the user
    Private Sub cmdGoUpdateArray(ByRef grid As XArrayDB, Coln As Integer, ByRef Sp As String, ByRef st As String, ByRef chkfield As String)

        Try
            Dim Lpcountr, Lpcountr2, Lpcountr3 As Integer
            Dim StTemp As String = String.Empty
            Dim MatchCol As Boolean
            For lpcountr = 0 To grid.UpperBound(1)
                ' MatchCol and StTemp are reset for each row, so one row's findings never count
                ' for the next.
                MatchCol = True
                StTemp = String.Empty
                ' Every row's mark is reset to "Z" before matching, so marks left by an earlier
                ' search are cleared. Replace starts at position 1 and changes only the first
                ' occurrence of the first "^" field's text in the cell.
                grid(lpcountr, Coln) = Replace(grid(lpcountr, Coln), [Field](grid(lpcountr, Coln), "^", 1), "Z", 1, 1)
                'First we check to see if a Model Filtering is required
                If Trim(Sp) <> String.Empty Then 'if search based on model other than All Models
                    ' A blank Sp means all models. Otherwise column 7 must equal Sp before any
                    ' name is searched.
                    If grid(lpcountr, 7) <> Sp Then MatchCol = False
                End If
                If MatchCol Then
                    'We will not search if a Model Filtering is Required and there is no Match  
                    'If Searching Based on Line is Required related Logic 
                    For Lpcountr2 = Coln - 28 To Coln - 8
                        'First we seek the choices based on Commom Name 
                        For Lpcountr3 = 1 To field_max(st, "^")
                            ' Option Compare Text makes this InStr and the model comparison
                            ' case-insensitive. A name matches anywhere inside the cell text.
                            If InStr(grid(lpcountr, Lpcountr2), [Field](st, "^", Lpcountr3)) <> 0 Then
                                'A match has been found
                                If chkSelAll2.Checked Then
                                    ' chkfield runs parallel to st. The name at position Lpcountr3
                                    ' only counts if it was found in the column number given at
                                    ' that same position in chkfield.
                                    If [Field](chkfield, "^", Lpcountr3) = Lpcountr2 Then
                                        'Active Line No part is in the model,checking if All Commom Name has to be clubbed
                                        If chkSelAll1.Checked = False Then
                                            'Putting Y in the col to highlight co-lumn
                                            grid(lpcountr, Coln) = Replace(grid(lpcountr, Coln), [Field](grid(lpcountr, Coln), "^", 1), "Y", 1, 1)
                                            ' Exit For leaves only the name loop. The column loop
                                            ' goes on, and any further match keeps the mark at
                                            ' "Y".
                                            Exit For
                                        Else
                                            ' When all names must match, each distinct name found
                                            ' is added once to StTemp. After all columns are
                                            ' scanned, the row is marked only if StTemp holds as
                                            ' many names as st.
                                            If InStr("^" & StTemp, "^" & [Field](st, "^", Lpcountr3) & "^") = 0 Then
                                                StTemp = StTemp & [Field](st, "^", Lpcountr3) & "^"
                                            End If
                                        End If
                                    End If
                                Else
                                    'If no Line wise filtering required just search for the Part Name
                                    If chkSelAll1.Checked = False Then
                                        'Putting Y in the col to highlight co-lumn
                                        grid(lpcountr, Coln) = Replace(grid(lpcountr, Coln), [Field](grid(lpcountr, Coln), "^", 1), "Y", 1, 1)
                                        Exit For
                                    Else
                                        If InStr("^" & StTemp, "^" & [Field](st, "^", Lpcountr3) & "^") = 0 Then
                                            StTemp = StTemp & [Field](st, "^", Lpcountr3) & "^"
                                        End If
                                    End If

                                End If
                            End If
                        Next Lpcountr3
                    Next Lpcountr2
                End If
                'Reaching Here mean All the Common Name Part matching are in the temp variable that has to checked for clubbing
                'The such a columns will automatic be checked for scanning so just guessing from that the check clubbing will not be performed
                If chkSelAll1.Checked Then
                    'Assuming no clubbing is needed
                    If field_max(StTemp, "^") = field_max(st, "^") Then
                        'In the above code we are also maked the Search flag as Y we have will highlight the rows
                        'Putting Y in the col to highlight
                        grid(lpcountr, Coln) = Replace(grid(lpcountr, Coln), [Field](grid(lpcountr, Coln), "^", 1), "Y", 1, 1)
                    End If
                End If
            Next Lpcountr
            ' An ascending string sort on the mark column puts "Y" rows ahead of "Z" rows, so the
            ' matches stand together at the top.
            grid.QuickSort(grid.LowerBound(1), grid.UpperBound(1), Coln, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region

#Region "Utility Functions"
    Private Sub CreateControlarrays()

        Try
            ' cmbFilter and chkSelAll must already hold at least 18 and 3 elements. Each index
            ' equals the control's number, and AdjustFilteringComboBoxes depends on these indices,
            ' so this must run before it.
            cmbFilter(0) = cmbFilter0
            cmbFilter(1) = cmbFilter1
            cmbFilter(2) = cmbFilter2
            cmbFilter(3) = cmbFilter3
            cmbFilter(4) = cmbFilter4
            cmbFilter(5) = cmbFilter5
            cmbFilter(6) = cmbFilter6
            cmbFilter(7) = cmbFilter7
            cmbFilter(8) = cmbFilter8
            cmbFilter(9) = cmbFilter9
            cmbFilter(10) = cmbFilter10
            cmbFilter(11) = cmbFilter11
            cmbFilter(12) = cmbFilter12
            cmbFilter(13) = cmbFilter13
            cmbFilter(14) = cmbFilter14
            cmbFilter(15) = cmbFilter15
            cmbFilter(16) = cmbFilter16
            cmbFilter(17) = cmbFilter17

            chkSelAll(0) = chkSelAll0
            chkSelAll(1) = chkSelAll1
            chkSelAll(2) = chkSelAll2
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub AdjustFilteringComboBoxes()
        Try
            ' First, set the width of the combo boxes to be equal those of the
            ' columns in the exhaust parts grid
            For i = 0 To 12  ' loop only throught the part columns
                ' Combos 0 to 3 follow grid columns 0 to 3. Combos 4 to 12 skip the hidden columns
                ' 4 and 5 and follow grid columns 6 to 14. The +1 width and the -1 left overlap
                ' neighbouring borders by one pixel.
                If i < 4 Then
                    cmbFilter(i).Width = tdbParts.Cols(i).Width + 1
                ElseIf i >= 4 And i < 14 Then
                    cmbFilter(i).Width = tdbParts.Cols(i + 2).Width + 1
                End If
            Next i
            cmbFilter(14).Width = tdbParts.Cols(14).Width + 1
            ' Align the combo boxes with the part columns in the grid
            cmbFilter(16).Width = TwipIt(63)
            cmbFilter0.Left = tdbParts.Left + 1
            For i = 1 To 11  ' loop only throught the part columns
                cmbFilter(i).Left = cmbFilter(i - 1).Left + cmbFilter(i - 1).Width - 1
            Next i
            ' Only combos 0 to 11 are chained. cmbFilter14 is placed after cmbFilter11 (grid
            ' column 13), where grid column 14 starts, and it has that column's width.
            cmbFilter14.Left = cmbFilter11.Left + cmbFilter11.Width - 1

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Sub
    'Copies the entire contents of an xArray into a new xArray (and returns a reference to it),
    'so that a reset can later be performed on the original array by copying the temporary XArray
    'back to original array reference
    Private Function CreateCopyForArray(ByVal source As XArrayDB) As XArrayDB
        Dim lpcntr1, LpCntr2 As Integer
        Dim TempArray As XArrayDB = Nothing
        Try
            TempArray = xArrayCOM.newXArrayDB()
            ' The copy keeps the source's lower and upper bounds in both dimensions, so indices
            ' carry over unchanged.
            TempArray.ReDim(source.LowerBound(1), source.UpperBound(1), source.LowerBound(2), source.UpperBound(2))
            For lpcntr1 = source.LowerBound(1) To source.UpperBound(1)
                For LpCntr2 = source.LowerBound(2) To source.UpperBound(2)

                    TempArray(lpcntr1, LpCntr2) = source(lpcntr1, LpCntr2)

                Next LpCntr2
            Next lpcntr1
            Return TempArray
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            ' On failure the returned array may be only partly filled, or Nothing if it could not
            ' be created.
            Return TempArray
        End Try
    End Function
#End Region

#Region "Filtering"
#End Region

End Class
End Namespace
