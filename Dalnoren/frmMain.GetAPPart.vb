' Fills the auto-part details grid (flxAutoPartDets) with rows for the part number selected in the
' catalogue grid (flxCatParts). GetArncPart scans ArncAr, and GetAPPart's price-file branch scans
' PriceFileArr, for rows whose column 0 equals that part number and copies them into the shared
' ApartGrd buffer, which UpdateTdbGrid binds to the grid. GetAPPart's other branch runs only when
' the part differs from APCatPart, the last part shown. It calls ACLink.APGetPrices, parses the
' returned text into the AutoPartParts table, then sorts it and binds it. Both paths of GetAPPart
' that reach the end set APPart and call ResolveAPStockList. Option Compare Text makes every
' string comparison here ignore case.
Option Compare Text
Option Explicit On

Imports System.Data.OleDb
Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports C1.Win.C1Command
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Variable Declarations"

    'Declarations

#End Region

    ''' <summary>
    ''' Copies every ArncAr row matching the selected part into ApartGrd. Target columns go through
    ''' GetAPartGridCol, so the source order can differ from the grid order: source column 3 goes to
    ''' slot 2, and source 1 goes to slot 4.
    ''' </summary>
    Private Sub GetArncPart()

        ' GetArncPart creates ApartGrd if it is Nothing. GetAPPart's price-file branch calls ReDim
        ' on it without that check.
        If ApartGrd Is Nothing Then
            ApartGrd = xArrayCOM.newXArrayDB
        End If

        Dim X
        Dim Y As Object
        Dim CatPart As String = flxCatParts.Rows(flxCatParts.Row).Item("Part Number")

        ' Sets the row upper bound to -1, which the code treats as no rows (see the UpperBound(1)
        ' >= 0 test in GetAPPart). Keeps 16 columns, indexes 0 to 15.
        ApartGrd.ReDim(-1, -1, 0, 15)
        ' Setting the row count to the fixed count drops all data rows and keeps only the header
        ' rows.
        flxAutoPartDets.Rows.Count = flxAutoPartDets.Rows.Fixed

        If Trim(CatPart) <> String.Empty Then

            ' Searches column 0 from row 0 for an exact string match. A negative result means no
            ' match, which is what the loop condition relies on.
            X = ArncAr.Find(0, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)

            Do While X >= 0
                ApartGrd.AppendRows(1)
                Y = ApartGrd.UpperBound(1)
                ApartGrd(Y, GetAPartGridCol(1)) = ArncAr(X, 0)
                ApartGrd(Y, GetAPartGridCol(2)) = ArncAr(X, 3)
                ' Two-decimal formatting turns 12.5 into "12.50". Source columns 1 and 4 land in
                ' slots 4 and 3 respectively, crossed over.
                ApartGrd(Y, GetAPartGridCol(4)) = Format(ArncAr(X, 1), "0.00")
                ApartGrd(Y, GetAPartGridCol(3)) = Format(ArncAr(X, 4), "0.00")
                ApartGrd(Y, GetAPartGridCol(5)) = ArncAr(X, 2) 'StmSupp
                ApartGrd(Y, GetAPartGridCol(6)) = ArncAr(X, 6) 'StmLC
                ApartGrd(Y, GetAPartGridCol(8)) = ArncAr(X, 5)
                ApartGrd(Y, GetAPartGridCol(7)) = ArncAr(X, 7)

                ' Each Find resumes one past the previous match. The loop stops once that start
                ' would pass the upper bound.
                If X + 1 > ArncAr.UpperBound(1) Then
                    ' A start row past the upper bound is never passed to Find; -1 ends the loop
                    ' instead.
                    X = -1
                Else
                    X = ArncAr.Find(X + 1, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)

                End If

                ' When the machine name equals this value, ignoring case, the supplier and
                ' stockist slots of the first row are overwritten with fixed text. Forcing X to -1
                ' stops the loop after that single row.
                If UCase(PCname) = "TEST-PC-01" Then
                    ApartGrd(Y, GetAPartGridCol(5)) = "Autoparts"
                    ApartGrd(Y, GetAPartGridCol(7)) = "Demo Stockist"
                    X = -1
                End If
            Loop
        End If

        ' Row 0 is the header row, so nothing is selected until SetRow picks the first data row.
        flxAutoPartDets.Row = 0
        If Y >= 0 Then
            UpdateTdbGrid(flxAutoPartDets, ApartGrd)
            SetRow(flxAutoPartDets, 0)
        End If

        ' These three columns are hidden whether or not any rows were found.
        flxAutoPartDets.Cols("CatPart").Visible = False
        flxAutoPartDets.Cols(0).Visible = False
        flxAutoPartDets.Cols(9).Visible = False
    End Sub

    ''' <summary>
    ''' Has two branches. When UsePriceFA is set, it fills the grid from PriceFileArr and returns
    ''' early. Otherwise it fetches prices through ACLink only when the selected part has changed.
    ''' </summary>
    Private Sub GetAPPart()
        'Purpose: Fill Auto part details grid with selected AutoPart
        Dim iLoop As Object, jLoop As Object, kLoop As Object
        ' ResultCount is a progress marker and is written to the log with any exception message.
        ' For example, "err 11" means the failure came after the grid was cleared and before the
        ' returned string was checked.
        Dim ResultCount As Integer = 0


        Try


            ' Needs a bound catalogue grid and a data row selected; row 0 is the header.
            If flxCatParts.DataSource IsNot Nothing And flxCatParts.Row > 0 Then

                WriteAClog("GetAPPart -Start")
                Console.WriteLine("GetAPPart -Start - " & Date.Now)
                Dim R As Row = flxCatParts.Rows(flxCatParts.Row)
                Dim CatPart As String = R.Item("Part Number")
                Console.WriteLine("GetAPPart - PartNumber = " & CatPart)

                ResultCount = 1

                ' The price-file path ends in Exit Sub. Nothing below it runs: APCatPart is not
                ' updated and ResolveAPStockList is not called.
                If UsePriceFA = True Then
                    ResultCount = 2
                    ApartGrd.ReDim(-1, -1, 0, 15)
                    ' The grid is unbound before ApartGrd is refilled, so it never shows the
                    ' buffer halfway through a rebuild.
                    flxAutoPartDets.DataSource = Nothing

                    iLoop = -1
                    jLoop = -1

                    If Trim(CatPart) <> "" Then
                        ResultCount = 2
                        iLoop = PriceFileArr.Find(0, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        Do While iLoop >= 0
                            ApartGrd.AppendRows(1)
                            jLoop = ApartGrd.UpperBound(1)
                            ' Columns 0, 1 and 4 are copied straight across. Source columns 2 and
                            ' 3 are formatted and land in grid columns 3 and 2.
                            ApartGrd(jLoop, 0) = PriceFileArr(iLoop, 0)
                            ApartGrd(jLoop, 1) = PriceFileArr(iLoop, 1)
                            ApartGrd(jLoop, 3) = Format(PriceFileArr(iLoop, 2), "0.00")
                            ApartGrd(jLoop, 2) = Format(PriceFileArr(iLoop, 3), "0.00")
                            ApartGrd(jLoop, 4) = PriceFileArr(iLoop, 4)
                            If iLoop + 1 > PriceFileArr.UpperBound(1) Then
                                iLoop = -1
                            Else
                                iLoop = PriceFileArr.Find(iLoop + 1, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                            End If
                        Loop
                        ResultCount = 3
                    End If

                    ' An upper bound of 0 or more means at least one row was appended. With no
                    ' matches, the grid stays unbound.
                    If ApartGrd.UpperBound(1) >= 0 Then
                        ResultCount = 4
                        UpdateTdbGrid(flxAutoPartDets, ApartGrd)
                        flxAutoPartDets.Row = 1
                    End If

                    ResultCount = 5
                    ' Captions and widths are fixed here because the buffer's columns carry no
                    ' names. Columns 5 to 11 are not filled by this branch and are hidden.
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
                    flxAutoPartDets.Cols("CatPart").Visible = False
                    ResultCount = 6
                    Exit Sub
                End If

                ResultCount = 7
                Dim costvis As Boolean = False
                ' Runs on every call, including when the part has not changed.
                Call PopAPCust()

                ResultCount = 8
                ' Refetches only when the part differs from the one last shown. With the same
                ' part, control skips to the final lines and the existing rows are kept.
                If CatPart <> APCatPart Then
                    ResultCount = 9
                    If flxAutoPartDets.DataSource IsNot Nothing Then
                        ' Saves whether the cost column is visible so the rebuilt grid keeps that
                        ' setting. With no data source there is no column to read, so it defaults
                        ' to hidden.
                        costvis = flxAutoPartDets.Cols("Cost Price").Visible
                    Else
                        costvis = False
                    End If

                    ResultCount = 10
                    flxAutoPartDets.DataSource = Nothing
                    flxAutoPartDets.Clear()
                    ' APCatPart is set before the fetch. The Catch block clears it, so a failed
                    ' fetch is retried on the next call.
                    APCatPart = CatPart
                    ResultCount = 11
                    Dim ErrString As String = String.Empty
                    Dim PerSupp As String = R.Item("Prefix")
                    Dim Prompt As String = "A"
                    flxAutoPartDets.DataSource = Nothing
                    WriteAClog("CatPart = " & CatPart & " PerSupp = " & PerSupp & " Cust1 = " & Cust1 & " Cust2 = " & Cust2)
                    ' The code treats ErrString as the returned price data after this call. An
                    ' empty string leaves the grid cleared and unbound.
                    ACLink.APGetPrices(CatPart, PerSupp, Cust1, Cust2, ErrString)
                    ' The table is emptied so rows from the previous part do not remain.
                    ACDATASET.Tables("AutoPartParts").Clear()

                    WriteAClog(ErrString)
                    ResultCount = 12
                    If ErrString <> "" Then
                        ResultCount = 14
                        ' Records are separated by "^" and fields by "~". Field 0 is the part, 1
                        ' the description, 2 and 3 the two customer prices, 4 Free, 5 Cost Price,
                        ' 6 product information, 7 order quantity, 8 the stock text, 12 Min and 13
                        ' Max.
                        Dim parRecs As String() = ErrString.Split("^")

                        For Each rec As String In parRecs

                            ' Each record has its own Try. A record with fewer than six fields
                            ' throws at dataArray(5), is dropped, and does not stop the remaining
                            ' records.
                            Try
                                Dim dataArray As String()
                                dataArray = rec.Split("~")

                                Dim apDR As DataRow
                                apDR = ACDATASET.Tables("AutoPartParts").NewRow

                                apDR("Part Number") = dataArray(0)
                                apDR("Description") = dataArray(1)
                                ' Qty is filled only for plug parts: the label reads "PLUG-FI" or
                                ' the product code is in PlugProdCodes, and the Sec value is not
                                ' "OWN".
                                If lblInfo.Text = "PLUG-FI" OrElse PlugProdCodes.Contains(R.Item("ProdCode")) Then
                                    If R.Item("SEC") <> "OWN" Then
                                        ' Finds the supplier's row in SuppInfo, then takes the
                                        ' first column k (from 1) whose text contains "PLUG" and
                                        ' reads catalogue field "xinfo" & k. A match in column 3
                                        ' reads R.Item("xinfo3"). If the supplier is not found,
                                        ' Qty is left unassigned.
                                        Dim suppIdx As Integer = SuppInfo.Find(0, 0, R.Item("Sec"), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ)
                                        If suppIdx >= 0 Then
                                            For kLoop = 1 To SuppInfo.UpperBound(2)


                                                If SuppInfo(suppIdx, kLoop) Is Nothing Then
                                                Else
                                                    If CStr(SuppInfo(suppIdx, kLoop)).ToUpper().Contains("PLUG") Then
                                                        apDR("Qty") = R.Item("xinfo" & kLoop)
                                                        Exit For
                                                    Else
                                                        apDR("Qty") = ""
                                                    End If
                                                End If

                                            Next
                                        End If
                                    Else
                                        apDR("Qty") = ""
                                    End If
                                Else
                                    apDR("Qty") = ""
                                End If

                                apDR("Free") = dataArray(4)
                                apDR("Cust1") = dataArray(2)
                                apDR("Cust2") = dataArray(3)
                                apDR("Cost Price") = dataArray(5)
                                ' Fields 6 and 7 are read only when the record has at least 8
                                ' fields.
                                If dataArray.Length > 7 Then
                                    apDR("Order Qty") = dataArray(7)
                                    apDR("Product Information") = dataArray(6)
                                End If
                                If MinMax Then
                                    ' Min at index 12 needs at least 13 fields, and Max at index
                                    ' 13 needs at least 14.
                                    If dataArray.Count >= 13 Then
                                        apDR("Min") = dataArray(12)
                                    End If
                                    If dataArray.Count >= 14 Then
                                        apDR("Max") = dataArray(13)
                                    End If
                                End If

                                Dim stockqty As Double = 0
                                Dim stock As String = ""
                                ' Comp totals the stock in field 8 over two segment groups, "(T)"
                                ' and "(TO)". Each segment from the second on is narrowed by "!"
                                ' and then "@". Only values that Val reads as positive are added.
                                If UseCompCol AndAlso (dataArray.Count > 8) Then
                                    ' Stock for the faster transit time
                                    For jLoop = 2 To field_max(dataArray(8), "(T)") + 1
                                        stock = field(dataArray(8), "(T)", jLoop)
                                        stock = field(stock, "!", 2)
                                        stock = field(stock, "@", 1)
                                        If Val(stock) > 0 Then
                                            stockqty += Double.Parse(stock)
                                        End If
                                    Next
                                    ' Stock for the original or backup location
                                    For jLoop = 2 To field_max(dataArray(8), "(TO)") + 1
                                        stock = field(dataArray(8), "(TO)", jLoop)
                                        stock = field(stock, "!", 2)
                                        stock = field(stock, "@", 1)
                                        If Val(stock) > 0 Then
                                            stockqty += Double.Parse(stock)
                                        End If
                                    Next
                                End If

                                apDR("Comp") = stockqty

                                ' The first record added is marked "A" and all later ones "B". The
                                ' sort below therefore keeps the first returned record at the top
                                ' and orders the rest by Free, then Min, then Max, all descending.
                                If Prompt = "A" Then
                                    apDR("Sort") = "A"
                                    Prompt = ""
                                Else
                                    apDR("Sort") = "B"
                                End If
                                ACDATASET.Tables("AutoPartParts").Rows.Add(apDR)
                            Catch
                            End Try
                        Next

                        ResultCount = 15
                        Dim apDV As New DataView(ACDATASET.Tables("AutoPartParts"))
                        apDV.Sort = "Sort ASC, Free DESC, Min DESC, Max DESC"

                        flxAutoPartDets.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns

                        flxAutoPartDets.AllowFiltering = True
                        flxAutoPartDets.AllowEditing = False
                        flxAutoPartDets.AutoResize = True
                        ' ToTable copies the rows in sorted order, so the grid is bound to a
                        ' snapshot rather than to the live table.
                        flxAutoPartDets.DataSource = apDV.ToTable
                        ' The customer price columns take the current Cust1 and Cust2 values as
                        ' captions.
                        flxAutoPartDets.Cols("Cust1").Caption = Cust1
                        flxAutoPartDets.Cols("Cust2").Caption = Cust2

                        flxAutoPartDets.Cols("SaleStatus").Visible = False
                        flxAutoPartDets.Cols("Cost Price").Visible = costvis
                        flxAutoPartDets.Row = 1

                        ResultCount = 16

                        flxAutoPartDets.ScrollBars = ScrollBars.Both

                        'Hide Column
                        If ACDATASET.Tables("AutoPartParts").Rows.Count >= 1 Then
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

                        ResultCount = 17
                        If NewApCols = False Then
                            If flxAutoPartDets.Cols.Contains("Type") Then
                                flxAutoPartDets.Cols("Type").Visible = False
                            End If
                        End If
                        ' When ProdInformation is 1, Product Information moves to column position
                        ' 2 and gets a narrower width when NewApCols is set.
                        If (ProdInformation = 1) Then
                            flxAutoPartDets.Cols("Product Information").Move(2)
                            If NewApCols = True Then
                                flxAutoPartDets.Cols("Product Information").Width = 150
                            Else
                                flxAutoPartDets.Cols("Product Information").Width = 200
                            End If
                        End If

                        ResultCount = 18

                    End If
                    flxAutoPartDets.Cols("CatPart").Visible = False
                    ' Reached both after a fresh fetch and when the part is unchanged. Stores the
                    ' highlighted row's part number in APPart before ResolveAPStockList runs.
                    APPart = flxAutoPartDets.Rows(flxAutoPartDets.Row).Item("Part Number")
                    ResolveAPStockList()
                    Console.WriteLine("GetAPPart -Finish - " & Date.Now & " " & APPart)
                    WriteAClog("GetAPPart -Finish")
                    ResultCount = 19

                End If

            End If

        Catch ex As Exception
            ' Clearing APCatPart forces the next call for the same part to fetch again instead of
            ' reusing a partly built grid.
            APCatPart = String.Empty
            WriteAClog("GetAPPart - err " & ResultCount & " " & ex.Message)
        End Try

    End Sub

End Class
End Namespace
