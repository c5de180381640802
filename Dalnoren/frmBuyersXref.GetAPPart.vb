' Shows the parts that match the cross-reference on the selected row of flxGrid in
' flxAutoPartDets, and handles editing in that grid. GetAPPart fills it either from the in-memory
' PriceFileArr (when UsePriceFA is set) or from a delimited string returned by ACLink.APGetPrices,
' which it parses into dtAP. GetArncPart fills it from ArncAr through the GetAPartGridCol column
' mapping. The mouse and key handlers limit editing to columns 3 and 6, and they pass Enter to
' APInclude. Option Compare Text makes every string comparison here case-insensitive, including
' the CatPart <> APCatPart cache check.
Option Compare Text

Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub GetAPPart()
        ' Nothing happens when no grid is bound or only the header row is selected (Row 0).
        If flxGrid.DataSource IsNot Nothing And flxGrid.Row > 0 Then
            WriteAClog("GetAPPart -Start")
            Dim rw As C1.Win.C1FlexGrid.Row = flxGrid.Rows(flxGrid.Row)
            Dim CatPart As String = rw("Cross Reference")
            If UsePriceFA = True Then
                Dim tmpindex As Integer
                Dim Loadindex As Integer
                ' Empties ApartGrd and keeps 16 columns (0 to 15), so no rows from an earlier part
                ' are left behind.
                ApartGrd.ReDim(-1, -1, 0, 15)
                flxAutoPartDets.DataSource = Nothing
                tmpindex = -1
                Loadindex = -1
                If Trim(CatPart) <> "" Then
                    ' Find searches column 0 from the given start row and returns a negative index
                    ' when nothing matches. Each later call starts one row past the last hit, so
                    ' all matching rows are gathered in order.
                    tmpindex = PriceFileArr.Find(0, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    Do While tmpindex >= 0
                        ApartGrd.AppendRows(1)
                        Loadindex = ApartGrd.UpperBound(1)
                        ApartGrd(Loadindex, 0) = CStr(PriceFileArr(tmpindex, 0))
                        ApartGrd(Loadindex, 1) = CStr(PriceFileArr(tmpindex, 1))
                        ' Price-file columns 2 and 3 are swapped here: column 2 lands in grid
                        ' column 3 (captioned "Sell") and column 3 lands in grid column 2
                        ' ("Trade").
                        ApartGrd(Loadindex, 3) = Format(CStr(PriceFileArr(tmpindex, 2)), "0.00", False)
                        ApartGrd(Loadindex, 2) = Format(CStr(PriceFileArr(tmpindex, 3)), "0.00", False)
                        ApartGrd(Loadindex, 4) = CStr(PriceFileArr(tmpindex, 4))
                        ' This stops the loop before Find is asked to start past the last row of
                        ' the array.
                        If tmpindex + 1 > PriceFileArr.UpperBound(1) Then
                            tmpindex = -1
                        Else
                            tmpindex = PriceFileArr.Find(tmpindex + 1, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        End If
                    Loop
                End If
                ' The grid is only rebound when at least one row was found. With no matches it
                ' stays unbound from the earlier assignment, but the column setup below still
                ' runs.
                If ApartGrd.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(flxAutoPartDets, ApartGrd)
                    flxAutoPartDets.Row = 1
                End If

                flxAutoPartDets.Cols(0).Width = 100
                flxAutoPartDets.Cols(0).Caption = "Part Number"
                flxAutoPartDets.Cols(1).Width = 250
                flxAutoPartDets.Cols(1).Caption = "Description"
                flxAutoPartDets.Cols(2).Caption = "Trade"
                flxAutoPartDets.Cols(3).Caption = "Sell"

                flxAutoPartDets.Cols(5).Visible = False
                flxAutoPartDets.Cols(6).Visible = False
                flxAutoPartDets.Cols(7).Visible = False
                flxAutoPartDets.Cols(8).Visible = False
                flxAutoPartDets.Cols(9).Visible = False
                flxAutoPartDets.Cols(10).Visible = False
                flxAutoPartDets.Cols(11).Visible = False
            Else
                Dim ShwCost As Boolean = False

                PopAPCust()
                ' The service is only queried when the cross-reference differs from the one last
                ' loaded (APCatPart). Clicking the same row again keeps the current grid and only
                ' re-applies the highlight.
                If CatPart <> APCatPart Then

                    If flxAutoPartDets.DataSource IsNot Nothing Then
                        ' Remembers whether the user had the cost column showing, so the rebuilt
                        ' grid keeps that choice.
                        ShwCost = flxAutoPartDets.Cols("Cost Price").Visible
                    Else
                        ShwCost = False
                    End If
                    flxAutoPartDets.DataSource = Nothing
                    flxAutoPartDets.Clear()
                    APCatPart = CatPart
                    Dim ApartRes As String = String.Empty
                    Dim PerSupp As String = CStr(rw("Prefix"))
                    Dim FirstCreated As String = "A"
                    flxAutoPartDets.DataSource = Nothing

                    WriteAClog("CatPart = " & CatPart & " PerSupp = " & PerSupp & " Cust1 = " & Cust1 & " Cust2 = " & Cust2)
                    ACLink.APGetPrices(CatPart, PerSupp, Cust1, Cust2, ApartRes)

                    dtAP.Clear()
                    WriteAClog(ApartRes)
                    If ApartRes <> "" Then
                        ' The result holds rows separated by "^", and each row holds fields
                        ' separated by "~". Field order: 0 part, 1 description, 2 Cust1, 3 Cust2,
                        ' 4 Free, 5 cost, 6 product info, 7 order qty, 8 comp data, 12 Min, 13
                        ' Max.
                        Dim strGrid() As String = ApartRes.Split("^")
                        Dim strRow() As String
                        For arrRw As Integer = 0 To strGrid.Length - 1
                            strRow = strGrid(arrRw).Split("~")
                            Dim dr As DataRow = dtAP.NewRow()
                            dr("Part Number") = strRow(0)
                            dr("Description") = strRow(1)
                            dr("Free") = strRow(4)
                            dr("Cust1") = strRow(2)
                            dr("Cust2") = strRow(3)
                            dr("Cost Price") = strRow(5)
                            ' Product info and order qty are only read when the row has at least 8
                            ' fields. Shorter rows leave those columns empty.
                            If strRow.Length > 7 Then
                                dr("Order Qty") = strRow(7)
                                dr("Product Information") = strRow(6)
                            End If
                            If MinMax Then
                                If strRow.Count >= 13 Then dr("Min") = strRow(12)
                                If strRow.Count >= 14 Then dr("Max") = strRow(13)
                            End If
                            Dim compvl As Double = 0
                            Dim fldval As String = ""
                            ' Comp adds up the numbers found in field 8, in its segments after
                            ' "(T)" and after "(TO)". For each segment it takes the second piece
                            ' split on "!", then the first piece split on "@". For example,
                            ' "x!3.5@y" adds 3.5. Values that are zero, negative or not numeric
                            ' are skipped.
                            If UseCompCol = True AndAlso strRow.Count > 8 Then
                                For jcnt As Integer = 2 To CInt(field_max(strRow(8), "(T)")) + 1
                                    fldval = field(strRow(8), "(T)", CInt(jcnt))
                                    fldval = field(fldval, "!", 2)
                                    fldval = field(fldval, "@", 1)
                                    If Val(fldval) > 0 Then compvl += Val(fldval)
                                Next
                                For jcnt As Integer = 2 To CInt(field_max(strRow(8), "(TO)")) + 1
                                    fldval = field(strRow(8), "(TO)", CInt(jcnt))
                                    fldval = field(fldval, "!", 2)
                                    fldval = field(fldval, "@", 1)
                                    If Val(fldval) > 0 Then compvl += Val(fldval)
                                Next
                            End If
                            dr("Comp") = compvl
                            ' Only the first row returned gets Sort "A". It therefore stays on
                            ' top, and the remaining "B" rows are ordered by Free, Min and Max,
                            ' all descending.
                            If FirstCreated = "A" Then
                                dr("Sort") = "A"
                                FirstCreated = ""
                            Else
                                dr("Sort") = "B"
                            End If
                            dtAP.Rows.Add(dr)
                        Next
                        Dim DBView As New DataView(dtAP)
                        DBView.Sort = "Sort ASC, Free DESC, Min DESC, Max DESC"
                        flxAutoPartDets.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                        flxAutoPartDets.AllowFiltering = True
                        flxAutoPartDets.AutoResize = True
                        ' ToTable copies the rows in the view's sorted order, so the grid is bound
                        ' to a new table and not to dtAP itself.
                        flxAutoPartDets.DataSource = DBView.ToTable
                        ' The two customer columns take the current Cust1 and Cust2 values as
                        ' their captions.
                        flxAutoPartDets.Cols("Cust1").Caption = Cust1
                        flxAutoPartDets.Cols("Cust2").Caption = Cust2
                        flxAutoPartDets.Cols("SaleStatus").Visible = False
                        flxAutoPartDets.Cols("Cost Price").Visible = ShwCost
                        flxAutoPartDets.Row = 1
                    End If
                    flxAutoPartDets.ScrollBars = ScrollBars.Both
                    ' If the result was empty, dtAP has no rows and the column-hiding step is
                    ' skipped.
                    If dtAP.Rows.Count >= 1 Then
                        flxAutoPartDets.Cols(0).Visible = False
                        flxAutoPartDets.Cols("Sort").Visible = False
                        If MinMax = False Then
                            flxAutoPartDets.Cols("Min").Visible = False
                            flxAutoPartDets.Cols("Max").Visible = False
                        End If
                        If UseCompCol = False Then
                            flxAutoPartDets.Cols("Comp").Visible = False
                        End If
                    End If
                    flxAutoPartDets.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                    flxAutoPartDets.Styles.EmptyArea.BackColor = Color.WhiteSmoke
                End If
                ' Runs on every call, even when the cached grid was kept.
                ACSetHighlightedLine(flxAutoPartDets)
                WriteAClog("GetAPPart -Finish")
            End If
        End If
    End Sub

    Private Sub flxAutoPartDets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flxAutoPartDets.MouseDown
        ACSetHighlightedLine(flxAutoPartDets)

        ' A click on a data row starts editing in the clicked column. A right-click on the header
        ' toggles the cost column, but only when the class-level ShwCost allows it; this is a
        ' different variable from the local of the same name in GetAPPart.
        If flxAutoPartDets.MouseRow > 0 Then
            APStartEdit()
        Else

            If flxAutoPartDets.MouseRow = 0 And e.Button = Windows.Forms.MouseButtons.Right AndAlso ShwCost Then

                If flxAutoPartDets.Cols("Cost Price").Visible Then

                    flxAutoPartDets.Cols("Cost Price").Visible = False
                Else
                    flxAutoPartDets.Cols("Cost Price").Visible = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Only column 3 can always be edited. Column 6 can be edited only when AmendPrices is 1.
    ''' lastColUsed records which of the two was used last, so arrow keys return to it.
    ''' </summary>
    Private Sub APStartEdit()
        If flxAutoPartDets.DataSource IsNot Nothing Then
            Dim mouseCol As Integer = flxAutoPartDets.MouseCol
            ' Ends any pending update batch on the grid before the editor is opened.
            flxAutoPartDets.EndUpdate()
            Select Case mouseCol
                Case 3
                    flxAutoPartDets.Col = 3
                    flxAutoPartDets.StartEditing()
                    flxAutoPartDets.Editor.[Select]()
                    lastColUsed = 3
                Case 6
                    If AmendPrices = 1 Then
                        flxAutoPartDets.Col = 6
                        flxAutoPartDets.StartEditing()
                        flxAutoPartDets.Editor.[Select]()
                        lastColUsed = 6
                    End If
            End Select
        End If

    End Sub
    Private Sub flxAutoPartDets_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxAutoPartDets.AfterEdit
        If flxAutoPartDets.DataSource IsNot Nothing Then
            ' Only an edit finished by pressing Return calls APInclude, with True. A plain Enter
            ' keypress is handled in KeyDown, which calls it with False.
            If KeyboardState.IsKeyPressed(Keys.Return) = True Then
                APInclude(True)
            End If
        End If
    End Sub

    Private Sub flxAutoPartDets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flxAutoPartDets.KeyDown

        If flxAutoPartDets.DataSource IsNot Nothing Then

            Select Case e.KeyCode

                Case Keys.Enter
                    ' The editor is opened before APInclude runs and finished after it. The key is
                    ' also suppressed, so the grid does not move to the next row.
                    flxAutoPartDets.StartEditing()
                    APInclude(False)
                    e.Handled = True
                    e.SuppressKeyPress = True
                    flxAutoPartDets.FinishEditing()
                ' Arrow keys change the row, but the current column snaps back to 3 or 6,
                ' whichever was edited last.
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    If lastColUsed = 6 Then
                        flxAutoPartDets.Col = 6
                    Else
                        flxAutoPartDets.Col = 3
                    End If
            End Select
        End If
        ACSetHighlightedLine(flxAutoPartDets)
    End Sub


    Private Sub flxAutoPartDets_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxAutoPartDets.StartEdit
        ' An edit that starts in any column other than 3 or 6 is finished right away, which stops
        ' editing in those columns.
        If flxAutoPartDets.Col <> 3 And Not flxAutoPartDets.Col = 6 Then
            flxAutoPartDets.FinishEditing()
        End If

    End Sub
    Private Sub GetArncPart()
        ' Creates ApartGrd on first use, before ReDim clears it.
        If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB
        Dim CatPart As String = CStr(flxGrid.Rows(flxGrid.Row)("Cross Reference"))
        Dim tmpindex As Integer
        Dim Loadindex As Integer
        ApartGrd.ReDim(-1, -1, 0, 15)
        ' Setting the row count to the number of fixed rows removes all data rows and keeps the
        ' header.
        flxAutoPartDets.Rows.Count = flxAutoPartDets.Rows.Fixed ''delete all rw in grid
        If Trim(CatPart) <> String.Empty Then
            tmpindex = ArncAr.Find(0, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
            Do While tmpindex >= 0
                ApartGrd.AppendRows(1)
                Loadindex = ApartGrd.UpperBound(1)
                ' ArncAr columns are written to grid positions looked up through GetAPartGridCol,
                ' not to fixed indices.
                ApartGrd(Loadindex, GetAPartGridCol(1)) = CStr(ArncAr(tmpindex, 0))
                ApartGrd(Loadindex, GetAPartGridCol(2)) = CStr(ArncAr(tmpindex, 3))
                ApartGrd(Loadindex, GetAPartGridCol(4)) = Format(CStr(ArncAr(tmpindex, 1)), "0.00", False)
                ApartGrd(Loadindex, GetAPartGridCol(3)) = Format(CStr(ArncAr(tmpindex, 4)), "0.00", False)
                ApartGrd(Loadindex, GetAPartGridCol(5)) = CStr(ArncAr(tmpindex, 2))
                ApartGrd(Loadindex, GetAPartGridCol(6)) = CStr(ArncAr(tmpindex, 6))
                ApartGrd(Loadindex, GetAPartGridCol(8)) = CStr(ArncAr(tmpindex, 5))
                ApartGrd(Loadindex, GetAPartGridCol(7)) = CStr(ArncAr(tmpindex, 7))
                If tmpindex + 1 > ArncAr.UpperBound(1) Then
                    tmpindex = -1
                Else
                    tmpindex = ArncAr.Find(tmpindex + 1, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                End If
                ' On one specific machine name, the two supplier text fields are overwritten and
                ' the loop stops after the first match.
                If UCase(PCname) = "DEV-WORKSTATION-01" Then
                    ApartGrd(Loadindex, GetAPartGridCol(5)) = "Autoparts"
                    ApartGrd(Loadindex, GetAPartGridCol(7)) = "Sample Supplies"
                    tmpindex = -1
                End If
            Loop
        End If
        flxAutoPartDets.Row = 0
        If Loadindex >= 0 Then
            UpdateTdbGrid(flxAutoPartDets, ApartGrd)
            ' Moves the selection to the first row through SetRow, with both options off.
            SetRow(flxAutoPartDets, 0, False, False)
        End If
        flxAutoPartDets.Cols(0).Visible = False
        flxAutoPartDets.Cols(9).Visible = False

    End Sub
    ''' <summary>
    ''' Scans every column for one whose Index equals the value asked for and returns its position.
    ''' If several match, the last one wins. If none match, the input value is returned unchanged.
    ''' </summary>
    Private Function GetAPartGridCol(ByVal Index As Integer) As Integer
        Dim errLoc As Object
        Dim tmpval As Integer
        tmpval = Index
        Try
            Dim y As Integer
            For y = 0 To flxAutoPartDets.Cols.Count - 1
                If flxAutoPartDets.Cols(y).Index = Index Then
                    tmpval = y
                End If
            Next
        Catch ex As Exception
            ' errLoc is never assigned, so String.Concat treats it as empty and the logged
            ' location is just the method name. The function still returns the value found before
            ' the error.
            E7000(String.Concat(errLoc, System.Reflection.MethodBase.GetCurrentMethod().Name), ex, "", False)
        End Try
        Return tmpval
    End Function


End Class
End Namespace
