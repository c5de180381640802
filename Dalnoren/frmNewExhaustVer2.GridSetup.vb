' Lays out the form's parts, part-information and exhaust grids, and supplies the helpers used
' when filling and selecting them. SetupGrids is the entry point: it applies one shared layout to
' both parts grids and another to the three part-information grids, then configures the exhaust
' grid inline. GetAPartCol and GetExhCol remap column indexes when SYBEMEXCode (and, for exhaust,
' Sec) selects the EPS/ECPLPL layout. cmdGoUpdateArray flags XArrayDB rows that match search terms
' and sorts the flagged rows first. Option Compare Text makes string comparisons such as
' SYBEMEXCode = "EPS" case-insensitive.
Option Compare Text
Imports C1.Win.C1FlexGrid
Imports XArrayDBObject
Imports System
Imports System.Reflection
Imports C1.Win.C1Command
Imports C1.Win.C1List
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1TrueDBGrid
Namespace Dalnoren
Partial Public Class frmNewExhaustVer2
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Set Up Grids"
    ''' <summary>
    ''' Runs once per form to build the grid layouts; each helper has its own error handler, so one
    ''' failing grid does not stop the setup of the others.
    ''' </summary>
    Private Sub SetupGrids()
        Try
            SetupTdbPartsGrid(tdbParts)
            SetupTdbPartsGrid(tdbParts2)
            SetupPrtInfoGrid(GrdPrtInfo)
            SetupPrtInfoGrid(GrdPrtInfoC)
            SetupPrtInfoGrid(GrdPrtInfoO)
            ' The exhaust grid keeps 10 columns, indexes 0 to 9, and its captions and widths below
            ' address exactly that range.
            With GrdExh
                .FocusRect = FocusRectEnum.None
                .Cols.Count = 10
                .Cols(0).Caption = "Part Number"
                .Cols(1).Caption = "Product Line"
                .Cols(2).Caption = "Supplier"
                .Cols(3).Caption = "Price"
                .Cols(4).Caption = "Free"
                .Cols(5).Caption = "Comp Free"
                .Cols(6).Caption = "Qty"
                .Cols(7).Caption = "Inc"
                .Cols(8).Caption = "VALLERO Part Number"
                .Cols(9).Caption = "Sel"
                ' Widths are written as twip figures and passed through TwipIt before being
                ' assigned.
                .Cols(0).Width = TwipIt(3240)
                .Cols(1).Width = TwipIt(3660.095)
                .Cols(2).Width = TwipIt(4245.166)
                .Cols(3).Width = TwipIt(645.1654)
                .Cols(4).Width = TwipIt(720.0001)
                .Cols(5).Width = TwipIt(1035.213)
                .Cols(6).Width = TwipIt(764.7874)
                .Cols(7).Width = TwipIt(540.2835)
                .Cols(8).Width = TwipIt(1544.882)
                .Cols(9).Width = TwipIt(345.2599)
                ' A Boolean data type makes the FlexGrid show the Sel cells as check boxes.
                .Cols(9).DataType = GetType(Boolean)
                ' Hidden columns still hold their data; only Part Number, Product Line, Supplier,
                ' Qty and Sel are shown.
                .Cols(3).Visible = False
                .Cols(4).Visible = False
                .Cols(5).Visible = False
                .Cols(7).Visible = False
                .Cols(8).Visible = False
                .FocusRect = FocusRectEnum.None
                .SelectionMode = SelectionModeEnum.Row
                For i As Integer = 0 To .Cols.Count - 1
                    .Cols(i).TextAlign = TextAlignEnum.LeftTop
                    .Cols(i).TextAlignFixed = TextAlignEnum.LeftTop
                Next


                .Styles.Normal.Border.Color = Color.Gray
                .Styles.Highlight.Border.Color = Color.Gray

                ' The vertical scroll bar stays visible even when all rows fit, so the visible
                ' column area keeps the same width.
                .ScrollBars = ScrollBars.Vertical
                .ScrollOptions = ScrollFlags.AlwaysVisible

            End With

            ' Below the EmptyArea must be Control color
            GrdExh.Styles.EmptyArea.BackColor = SystemColors.Control

            tdbParts2.Cols.Count = 15

        Catch ex As Exception
            ' Errors go to E7000 tagged with module and method name and are not rethrown; any
            ' steps after the failing one are skipped.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Gives tdbParts and tdbParts2 the same 15-column, read-only, row-selecting layout with a
    ''' Segoe UI header row.
    ''' </summary>
    Private Sub SetupTdbPartsGrid(ByRef grid As SYBEMEXFlexGrid)
        Try
            With grid
                ' Row 0 is the fixed header row; data rows use the 20-pixel default size set next.
                .Rows(0).HeightDisplay = 17
                .Rows(0).StyleDisplay.Font = New Font("Segoe UI", 8.25!)
                .Rows(0).StyleDisplay.TextAlign = TextAlignEnum.LeftTop
                .Rows.DefaultSize = 20
                .FocusRect = FocusRectEnum.None
                .Cols.Count = 15
                .Cols(0).Caption = "Model details"
                .Cols(1).Caption = "Years"
                .Cols(2).Caption = "Description"
                .Cols(3).Caption = "Part"
                ' Columns 4 and 5 have no caption and are hidden below, so they can carry data
                ' without being shown.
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

                .Cols(4).Visible = False
                .Cols(5).Visible = False


                For i As Integer = 0 To .Cols.Count - 1
                    .Cols(i).TextAlign = TextAlignEnum.LeftTop
                    .Cols(i).TextAlignFixed = TextAlignEnum.LeftTop
                    ' Every column is read-only, so the user can select rows in these grids but
                    ' cannot edit them.
                    .Cols(i).AllowEditing = False
                    ' Only tdbParts locks column widths; tdbParts2 still lets the user resize its
                    ' columns.
                    If grid Is tdbParts Then .Cols(i).AllowResizing = False
                Next

                .SelectionMode = SelectionModeEnum.Row
                .Styles.Normal.Border.Color = Color.Gray
                .Styles.Highlight.Border.Color = Color.Gray
                .Styles.EmptyArea.BackColor = SystemColors.Control
                .ScrollBars = ScrollBars.Vertical
                .ScrollOptions = ScrollFlags.AlwaysVisible

            End With
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Does not set Cols.Count, so the grid must already have at least five columns (indexes 0 to
    ''' 4) before this runs.
    ''' </summary>
    Private Sub SetupPrtInfoGrid(ByRef grid As SYBEMEXFlexGrid)
        Try
            With grid
                .Rows.DefaultSize = 17
                .Cols(0).Width = TwipIt(1604.976)
                .Cols(1).Width = TwipIt(2099.906)
                .Cols(2).Width = TwipIt(1604.976)
                .Cols(3).Width = TwipIt(2099.906)
                .Cols(4).Visible = False 'Dim empty flag
                .SelectionMode = SelectionModeEnum.Row


                ' HighLight Never keeps the selected row in the same pale yellow as the other
                ' rows.
                .HighLight = HighLightEnum.Never

                .FocusRect = FocusRectEnum.None
                ' Styles.Add is called on each grid's own style collection, so each grid gets its
                ' own "Bold" style.
                Dim rcs As CellStyle = .Styles.Add("Bold")
                rcs.Font = New Font("Segoe UI", 8.25!, FontStyle.Bold)
                rcs.Border.Color = Color.Black
                rcs.BackColor = Color.FromArgb(255, 250, 205)
                rcs.ForeColor = Color.Black
                rcs.TextAlign = TextAlignEnum.LeftTop
                rcs.WordWrap = True
                Dim rcd As CellStyle = .Styles.Normal
                rcd.Border.Color = Color.Black
                rcd.BackColor = Color.FromArgb(255, 250, 205)
                rcd.ForeColor = Color.Black
                rcd.TextAlign = TextAlignEnum.LeftTop
                For ind As Integer = 0 To .Cols.Count - 1
                    .Cols(ind).AllowEditing = False
                    ' Even-indexed columns get the bold style and odd ones the normal style:
                    ' columns 0 and 2 are bold, 1 and 3 normal, and hidden column 4 is also bold.
                    If ind Mod 2 <> 0 Then
                        .Cols(ind).Style = .Styles.Normal
                    Else
                        .Cols(ind).Style = .Styles.Item("Bold")
                    End If
                Next
                .Styles.EmptyArea.BackColor = SystemColors.Control
            End With
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region
#Region "Get Part Information"
    ''' <summary>
    ''' Under EPS/ECPLPL, indexes 0 to 3 and 10 and up stay the same, 9 maps to 4, and 4 to 8 shift
    ''' up by one. For example, 4 becomes 5 and 8 becomes 9. Other codes return the index unchanged,
    ''' and an error returns 0.
    ''' </summary>
    Private Function GetAPartCol(index As Integer) As Integer
        Dim Col1 As Integer = 0
        Try
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then 'EPS
                If index < 4 Or index > 9 Then
                    Col1 = index
                ElseIf index = 9 Then
                    Col1 = 4
                Else
                    Col1 = index + 1
                End If
            Else
                Col1 = index
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        Return Col1
    End Function

#End Region
#Region "Get Exhaust Information"
    ''' <summary>
    ''' Under EPS/ECPLPL with Sec BOS or EJM, indexes 9 and up stay the same, 8 maps to 0, and 0 to
    ''' 7 shift up by one. For example, 0 becomes 1 and 7 becomes 8. Otherwise the index is returned
    ''' unchanged.
    ''' </summary>
    Private Function GetExhCol(index As Integer) As Integer
        Dim Col As Integer = 0
        Try
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL") And (Sec = "BOS" Or Sec = "EJM") Then 'EPS
                If index > 8 Then
                    Col = index
                ElseIf index = 8 Then
                    Col = 0
                Else
                    Col = index + 1
                End If
            Else
                Col = index
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        Return Col
    End Function
#End Region
    ''' <summary>
    ''' Uses the first "^" field of column Coln as a per-row flag: "Z" means unmatched and "Y" means
    ''' matched. Sp restricts matching to rows whose column 7 equals it, and st holds the
    ''' "^"-separated search terms.
    ''' </summary>
    Private Sub cmdGoUpdateArray(ByRef grid As XArrayDB, ByVal Coln As Integer, ByRef Sp As String, ByRef st As String, ByRef chkfield As String)
        Try
            Dim J As Integer = 0
            Dim SelectedItems As String = String.Empty
            Dim sel As Boolean = False
            For i As Integer = 0 To grid.UpperBound(1)
                sel = True
                SelectedItems = String.Empty
                ' Resets the flag to Z by replacing the first occurrence of the first field; text
                ' after the first "^" is kept.
                grid.Value(i, Coln) = Replace(grid.Value(i, Coln), field(grid.Value(i, Coln), "^", 1), "Z", 1, 1)
                If Trim(Sp) <> String.Empty Then
                    If grid.Value(i, 7) <> Sp Then
                        sel = False
                    End If
                End If
                If sel = True Then
                    ' Scans the 21 columns from Coln-28 to Coln-8; with Coln 40, that is columns
                    ' 12 to 32. Coln must therefore be at least 28 above the array's lower column
                    ' bound.
                    For j = Coln - 28 To Coln - 8
                        For J1 As Integer = 1 To field_max(st, "^")
                            If InStr(grid.Value(i, j), field(st, "^", J1)) <> 0 Then

                                ' With chkSelAll2 checked, term J1 only counts when it is found in
                                ' the column whose number is field J1 of chkfield.
                                If chkSelAll2.Checked = True Then
                                    ' A non-numeric chkfield entry makes CDbl throw, so the
                                    ' handler abandons the remaining rows and the sort.
                                    If CDbl(field(chkfield, "^", J1)) = j Then
                                        If chkSelAll1.Checked = False Then
                                            ' In any-term mode (chkSelAll1 unchecked), the first
                                            ' match sets Y; Exit For only leaves the term loop,
                                            ' but the flag is already set.
                                            grid.Value(i, Coln) = Replace(grid.Value(i, Coln), field(grid.Value(i, Coln), "^", 1), "Y", 1, 1)
                                            Exit For
                                        Else
                                            ' Wrapping both sides in "^" stops a term such as "AB"
                                            ' from counting as present inside a collected term
                                            ' such as "XAB".
                                            If InStr("^" & SelectedItems, "^" & field(st, "^", J1) & "^") = 0 Then
                                                SelectedItems = SelectedItems & field(st, "^", J1) & "^"
                                            End If
                                        End If
                                    End If
                                Else
                                    If chkSelAll1.Checked = False Then
                                        grid.Value(i, Coln) = Replace(grid.Value(i, Coln), field(grid.Value(i, Coln), "^", 1), "Y", 1, 1)
                                        Exit For
                                    Else
                                        If InStr("^" & SelectedItems, "^" & field(st, "^", J1) & "^") = 0 Then
                                            SelectedItems = SelectedItems & field(st, "^", J1) & "^"
                                        End If
                                    End If
                                End If

                            End If
                        Next J1
                    Next j
                End If
                If chkSelAll1.Checked = True Then
                    ' In all-terms mode, a row becomes Y only when field_max reports as many
                    ' distinct collected terms as it reports for st.
                    If field_max(SelectedItems, "^") = field_max(st, "^") Then
                        grid.Value(i, Coln) = Replace(grid.Value(i, Coln), field(grid.Value(i, Coln), "^", 1), "Y", 1, 1)
                    End If
                End If
            Next i
            ' An ascending string sort on the flag column puts Y rows ahead of Z rows.
            grid.QuickSort(grid.LowerBound(1), grid.UpperBound(1), Coln, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Builds a new XArrayDB with the same bounds and copies each cell value. If an error occurs,
    ''' the partly filled copy is returned, or Nothing if creation itself failed.
    ''' </summary>
    Private Function CreateCopyForArray(ByVal source As XArrayDB) As XArrayDB
        Dim tempxar As XArrayDB = Nothing
        Dim i As Integer
        Dim j As Integer

        Try
            tempxar = xArrayCOM.newXArrayDB
            tempxar.ReDim(source.LowerBound(1), source.UpperBound(1), source.LowerBound(2), source.UpperBound(2))
            For i = source.LowerBound(1) To source.UpperBound(1)
                For j = source.LowerBound(2) To source.UpperBound(2)
                    tempxar.Value(i, j) = source.Value(i, j)
                Next j
            Next i

            Return tempxar
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            Return tempxar
        End Try
    End Function
#Region "Filter"

    ''' <summary>
    ''' After filtering, makes the first visible data row current, starting at row 1 to skip the
    ''' header. If no row is visible, the current row is left as it was.
    ''' </summary>
    Private Sub tdbParts_AfterFilter(sender As Object, e As EventArgs) Handles tdbParts.AfterFilter
        Dim rw As Integer = 0
        For rw = 1 To tdbParts.Rows.Count - 1
            If tdbParts.Rows(rw).IsVisible Then
                tdbParts.Row = rw
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same rule as the tdbParts handler, applied to tdbParts2.
    ''' </summary>
    Private Sub tdbParts2_AfterFilter(sender As Object, e As EventArgs) Handles tdbParts2.AfterFilter
        Dim rw As Integer = 0
        For rw = 1 To tdbParts2.Rows.Count - 1
            If tdbParts2.Rows(rw).IsVisible Then
                tdbParts2.Row = rw
                Exit For
            End If
        Next
    End Sub
#End Region

End Class
End Namespace
