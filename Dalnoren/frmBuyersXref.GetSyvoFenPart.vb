' Fills and formats flxAutoPartDets with part details for the cross reference on the row selected
' in flxGrid, and lets the user add a chosen detail row to the "Included" table of
' frmMain.ACDATASET. SetUpApGrd applies one of two column layouts, chosen by the UsePrineRex and
' UseSyvoFen flags. GetSyvoFenPart searches PrinerexAr, builds one ApartGrd row for each matching
' part and branch, then sorts it and copies it into the grid. PrineRexInclude and SyvoFenInclude
' add the current detail row and mark it SOLD. The owner-draw handler outlines the current row.
Option Compare Text
Imports Autocat.Globals
Imports System.Math
Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '****************************************************
    '* Subroutine:   SetUpApGrd
    '*
    '* Purpose:      Sets up the grid for the API Return 
    '*
    '****************************************************
    Private Sub SetUpApGrd()

        ' PrineRex layout: eight captioned columns, with Brand Supplier moved to position 7 after
        ' alignment is set.
        If UsePrineRex Then

            flxAutoPartDets.Cols(1).Caption = "Part Number"
            flxAutoPartDets.Cols(1).Width = 80
            flxAutoPartDets.Cols(2).Caption = "Description"
            flxAutoPartDets.Cols(2).Width = 150
            flxAutoPartDets.Cols(3).Caption = "Sell"
            flxAutoPartDets.Cols(4).Caption = "Retail"
            flxAutoPartDets.Cols(5).Caption = "Free"
            flxAutoPartDets.Cols(5).Width = 50
            flxAutoPartDets.Cols(6).Caption = "Branch"
            flxAutoPartDets.Cols(6).Width = 150
            flxAutoPartDets.Cols(7).Caption = "Bin Loc"
            flxAutoPartDets.Cols(7).Width = 80
            flxAutoPartDets.Cols(8).Caption = "Brand Supplier"
            flxAutoPartDets.ScrollBars = ScrollBars.Both

            flxAutoPartDets.Cols(GetAPartGridCol(4)).TextAlign = 0
            flxAutoPartDets.Cols(GetAPartGridCol(7)).TextAlign = 0

            flxAutoPartDets.Cols(GetAPartGridCol(5)).TextAlign = 0

            flxAutoPartDets.Cols(GetAPartGridCol(8)).TextAlign = 0


            '' Move Brand Suppier
            flxAutoPartDets.Cols(GetAPartGridCol(8)).Move(7)


            ' The grid is read-only; rows reach the Included table only through the Include
            ' methods.
            flxAutoPartDets.AllowEditing = False
        ElseIf UseSyvoFen Then

            ' SyvoFen layout: captions, widths and alignment for columns 1 to 11. Columns 0, 7 and
            ' 8 are hidden.
            flxAutoPartDets.Cols(1).Caption = "Part Number"
            flxAutoPartDets.Cols(2).Caption = "Supplier"
            flxAutoPartDets.Cols(3).Caption = "Description"
            flxAutoPartDets.Cols(4).Caption = "Cost"
            flxAutoPartDets.Cols(6).Caption = "Group"
            flxAutoPartDets.Cols(5).Caption = "RRP"
            flxAutoPartDets.Cols(8).Caption = "Group"
            flxAutoPartDets.Cols(9).Caption = "Trade"

            flxAutoPartDets.Cols(11).Caption = "Branch"
            flxAutoPartDets.Cols(10).Caption = "Stock"

            flxAutoPartDets.Cols(1).Width = 120
            flxAutoPartDets.Cols(2).Width = 75
            flxAutoPartDets.Cols(3).Width = 170
            flxAutoPartDets.Cols(4).Width = 50
            flxAutoPartDets.Cols(6).Width = 50
            flxAutoPartDets.Cols(5).Width = 50
            flxAutoPartDets.Cols(8).Width = 50
            flxAutoPartDets.Cols(9).Width = 50
            flxAutoPartDets.Cols(11).Width = 130
            flxAutoPartDets.Cols(10).Width = 50

            flxAutoPartDets.Cols(6).TextAlign = 0
            flxAutoPartDets.Cols(5).TextAlign = 0
            flxAutoPartDets.Cols(8).TextAlign = 0
            flxAutoPartDets.Cols(9).TextAlign = 0
            flxAutoPartDets.Cols(11).TextAlign = 0
            flxAutoPartDets.Cols(10).TextAlign = 0

            flxAutoPartDets.Cols(0).Visible = False
            flxAutoPartDets.Cols(5).Visible = True
            flxAutoPartDets.Cols(6).Visible = True
            flxAutoPartDets.Cols(7).Visible = False
            flxAutoPartDets.Cols(8).Visible = False
            flxAutoPartDets.Cols(9).Visible = True
            flxAutoPartDets.Cols(11).Visible = True
            flxAutoPartDets.Cols(10).Visible = True


            flxAutoPartDets.ScrollBars = ScrollBars.Both
        End If
    End Sub

    Private Sub PrineRexInclude()
        Try
            ' Row 0 is the header and a negative Row means no selection, so either case adds
            ' nothing.
            If flxAutoPartDets.Row > 0 Then
                Dim sRow As Integer = flxAutoPartDets.Row
                Dim ACPartsRow As C1.Win.C1FlexGrid.Row = flxAutoPartDets.Rows(sRow)
                Dim ACPart As String = ACPartsRow(1)
                ' Option Compare Text makes this test case-insensitive. A row already marked SOLD
                ' is never added twice.
                If ACPartsRow(3) <> "SOLD" Then
                    Dim dr As DataRow = frmMain.ACDATASET.Tables("Included").NewRow

                    dr("Part Number") = ACPart
                    dr("Product Line") = flxGrid.Rows(flxGrid.Row)("Product")
                    ' Quantity is fixed at one, so the extended price equals the unit price.
                    dr("Qty") = "1"
                    dr("Unit Price") = ACPartsRow(3)
                    dr("Ext Price") = ACPartsRow(3)
                    dr("Branch") = ACPartsRow(6)
                    frmMain.ACDATASET.Tables("Included").Rows.Add(dr)

                    ' Overwriting the Sell cell marks the row as used, and the grid no longer
                    ' shows its price.
                    ACPartsRow(3) = "SOLD"
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as a missing table or column, is reported to the user instead of
            ' being raised.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    '****************************************************
    '* Procedure:    flxAutoPartDets_OwnerDrawCell
    '*
    '* Purpose:    processes the flxAutoPartDets Grid
    '*
    '****************************************************
    Private Sub flxAutoPartDets_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) _
    Handles flxAutoPartDets.OwnerDrawCell
        Dim RowFound As Boolean

        ' The header row, and any cell drawn while DoingEvents is set, keeps its default style.
        If e.Row = 0 Or DoingEvents Then
            Exit Sub
        End If
        RowFound = False
        'highlight current row
        If e.Row = flxAutoPartDets.Row Then RowFound = True

        ' The shared Highlight style is changed on every cell draw. The border is one pixel wide
        ' only while the current row is drawn, and zero otherwise.
        If RowFound Then flxAutoPartDets.Styles.Highlight.Border.Width = 1 Else _
            flxAutoPartDets.Styles.Highlight.Border.Width = 0

        If RowFound Then
            flxAutoPartDets.Styles.Highlight.Border.Color = Color.Black
            flxAutoPartDets.Styles.Highlight.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Double
            flxAutoPartDets.Styles.Highlight.Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Horizontal
        End If

        If Not RowFound Then
            e.Style = ACColours.NormalLine
        Else
            e.Style = ACColours.NormalHighlight
        End If
    End Sub

    Private Sub GetSyvoFenPart()
        ' These are declared as Object, so arithmetic and comparisons on them are late-bound.
        Dim saccntnum, srow, r, c, sCol As Object
        Dim barc, str As String
        ' ApartGrd is created once and reused by later calls.
        If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB

        ' The Cross Reference value of the main grid's selected row is the search key.
        str = Me.flxGrid.Rows(flxGrid.Row)("Cross Reference")

        saccntnum = String.Empty

        ApartGrd.ReDim(-1, -1, 0, 18)

        ' Cutting the grid back to its fixed rows clears old results, even when nothing matches.
        flxAutoPartDets.Rows.Count = flxAutoPartDets.Rows.Fixed


        ' A blank key skips the search, which leaves the grid empty.
        If Trim(str) <> String.Empty Then
            ' Finds the first PrinerexAr row whose column 0 equals the key. A negative result ends
            ' the loop.
            srow = PrinerexAr.Find(0, 0, str, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

            While srow >= 0
                saccntnum = String.Empty
                ' PrinerexAr columns 8 to 17 each hold one branch's value. They are joined as
                ' "Name= value^"; for example, 3 in column 8 and nothing in column 9 gives
                ' "Manchester= 3^Blackburn= ^".
                For r = 8 To 17
                    barc = String.Empty
                    Select Case r
                        Case 8
                            barc = "Manchester"
                        Case 9
                            barc = "Blackburn"
                        Case 10
                            barc = "Bellshill"
                        Case 11
                            barc = "Burnley"
                        Case 12
                            barc = "Bretton"
                        Case 13
                            barc = "Borehamwood"
                        Case 14
                            barc = "Edinburgh"
                        Case 15
                            barc = "Kirkcaldy"
                        Case 16
                            barc = "Luton"
                        Case 17
                            barc = "Sunderland"
                    End Select
                    saccntnum = saccntnum & barc & "= " & PrinerexAr(srow, r) & "^"

                Next r

                For c = 1 To field_max(saccntnum, "^") + 1
                    ' This is a substring test on uppercased text. It keeps a branch whose trimmed
                    ' name appears anywhere in SyvofenBranchs.
                    If InStr(UCase(SyvofenBranchs), UCase(Trim(field(field(saccntnum, "^", Val(c)), "=", 1)))) Then

                        ' A branch with a blank value is skipped. Each remaining listed branch
                        ' becomes its own grid row.
                        If Trim(field(field(saccntnum, "^", Val(c)), "=", 2)) <> String.Empty Then
                            ApartGrd.AppendRows(1)
                            ' sCol holds the index of the row just appended, not a column.
                            sCol = ApartGrd.UpperBound(1)
                            ' PrinerexAr columns 0 to 7 are copied across; source columns 6 and 7
                            ' go to grid columns 8 and 9.
                            ApartGrd(sCol, GetAPartGridCol(1)) = PrinerexAr(srow, 0)
                            ApartGrd(sCol, GetAPartGridCol(2)) = PrinerexAr(srow, 1)
                            ApartGrd(sCol, GetAPartGridCol(3)) = PrinerexAr(srow, 2)
                            ApartGrd(sCol, GetAPartGridCol(4)) = PrinerexAr(srow, 3)
                            ApartGrd(sCol, GetAPartGridCol(5)) = PrinerexAr(srow, 4)
                            ApartGrd(sCol, GetAPartGridCol(6)) = PrinerexAr(srow, 5)
                            ApartGrd(sCol, GetAPartGridCol(8)) = PrinerexAr(srow, 6)
                            ApartGrd(sCol, GetAPartGridCol(9)) = PrinerexAr(srow, 7)
                            ApartGrd(sCol, GetAPartGridCol(11)) = field(field(saccntnum, "^", Val(c)), "=", 1)
                            ' The value is stored untrimmed, so it keeps the space that follows
                            ' "=".
                            ApartGrd(sCol, GetAPartGridCol(10)) = field(field(saccntnum, "^", Val(c)), "=", 2)

                            ' Column 18 is copied only when it is not blank.
                            If Trim(PrinerexAr(srow, 18)) <> String.Empty Then ApartGrd(sCol, GetAPartGridCol(0)) = PrinerexAr(srow, 18)

                            ' When SyvofenVelvotoBranch is set, Cost is taken from source column
                            ' 5, and grid column 6 becomes twice ApartGrd column 3, formatted to
                            ' two decimals. For example, 4.5 gives "9.00", and a non-numeric value
                            ' gives "0.00".
                            If SyvofenVelvotoBranch Then
                                ApartGrd(sCol, GetAPartGridCol(4)) = PrinerexAr(srow, 5)
                                ApartGrd(sCol, GetAPartGridCol(6)) = Format(Val(ApartGrd(sCol, 3)) * 2, "0.00")
                            End If
                        End If
                    End If
                Next c

                ' Stops past the last row. Otherwise the search resumes one row later, so every
                ' matching row is processed once.
                If srow + 1 > PrinerexAr.UpperBound(1) Then
                    srow = -1
                Else
                    srow = PrinerexAr.Find(srow + 1, 0, str, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                End If

                ' When the machine name matches this literal, two cells of the last appended row
                ' are overwritten and the loop ends after the first match.
                If UCase(PCname) = "TEST-PC.EXAMPLE" Then
                    ApartGrd(sCol, GetAPartGridCol(5)) = "Autoparts"
                    ApartGrd(sCol, GetAPartGridCol(7)) = "Sample Supplies"
                    srow = -1
                End If

            End While
        End If
        'sort the array descending
        ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 11, SortOrder.XORDER_DESCEND, DataType.XTYPE_INTEGER)

        ' The current row is reset to the header before the grid is reloaded.
        flxAutoPartDets.Row = 0

        ' sCol is assigned only when at least one branch row was appended. The grid is then filled
        ' from ApartGrd and its first row is selected.
        If sCol >= 0 Then
            UpdateTdbGrid(flxAutoPartDets, ApartGrd)
            SetRow(flxAutoPartDets, 0)
        End If
    End Sub
    ''' <summary>
    ''' Works like PrineRexInclude for the SyvoFen layout. The price comes from column 4, the branch
    ''' from column 11, and no extended price is set.
    ''' </summary>
    Private Sub SyvoFenInclude()
        Try
            If flxAutoPartDets.Row > 0 Then
                Dim sRow As Integer = flxAutoPartDets.Row
                Dim ACPartsRow As C1.Win.C1FlexGrid.Row = flxAutoPartDets.Rows(sRow)
                Dim ACPart As String = ACPartsRow(1)
                If ACPartsRow(3) <> "SOLD" Then
                    Dim dr As DataRow = frmMain.ACDATASET.Tables("Included").NewRow

                    dr("Part Number") = ACPart
                    dr("Product Line") = flxGrid.Rows(flxGrid.Row)("Product")
                    dr("Qty") = "1"
                    dr("Unit Price") = ACPartsRow(4)

                    dr("Branch") = ACPartsRow(11)

                    frmMain.ACDATASET.Tables("Included").Rows.Add(dr)

                    ' Writes SOLD into the same column tested above, so this row cannot be
                    ' included again.
                    ACPartsRow(3) = "SOLD"
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

End Class
End Namespace
