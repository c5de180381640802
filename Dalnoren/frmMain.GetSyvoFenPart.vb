' Fills the part-details grid for the part selected in the catalogue grid, and chooses which
' lookup to run for a part. GetACPart picks a lookup from the source flags and the current code.
' One of its branches calls GetSyvoFenPart, which scans ArncAr for every record with the selected
' part number and writes one ApartGrd row for each stocked branch. ApartGrd is emptied on each
' call, then sorted and copied into flxAutoPartDets.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports System.Data.OleDb
Imports C1.Win.C1Command
Imports System.Net.Mail

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Global Declarations "

#End Region

#Region " Conditions Part Numbers "

    Private Sub GetSyvoFenPart()
        Dim f, i, lRow, MyStr, fld As Object

        If ApartGrd Is Nothing Then
            ApartGrd = xArrayCOM.newXArrayDB
        End If

        ' Reads the Part Number cell of the current catalogue row. GetACPart exits before calling
        ' here when that grid has one row or less, or has no data source.
        Dim UCaseSYBEMEXCode As String = flxCatParts.Rows(flxCatParts.Row).Item("Part Number")

        MyStr = String.Empty

        ' Empties ApartGrd to no rows while keeping columns 0 to 18, and cuts the display grid
        ' back to its fixed rows, so results from the previous part never mix in.
        ApartGrd.ReDim(-1, -1, 0, 18)
        flxAutoPartDets.Rows.Count = flxAutoPartDets.Rows.Fixed

        If Trim(UCaseSYBEMEXCode) <> String.Empty Then
            ' Find starts at the given row and looks for a row whose column 0 equals the part
            ' number. The loop repeats Find from the next row so that every matching record is
            ' visited.
            i = ArncAr.Find(0, 0, UCaseSYBEMEXCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
            While i >= 0

                MyStr = String.Empty

                ' Columns 8 to 17 hold one quantity per branch. Each is packed as Name=value
                ' followed by ^, for example Manchester=3^Blackburn=^, so the next loop can split
                ' it back into a branch and a quantity.
                For f = 8 To 17
                    fld = String.Empty
                    Select Case f
                        Case 8
                            fld = "Manchester"
                        Case 9
                            fld = "Blackburn"
                        Case 10
                            fld = "Bellshill"
                        Case 11
                            fld = "Burnley"
                        Case 12
                            fld = "Bretton"
                        Case 13
                            fld = "Borehamwood"
                        Case 14
                            fld = "Edinburgh"
                        Case 15
                            fld = "Kirkcaldy"
                        Case 16
                            fld = "Luton"
                        Case 17
                            fld = "Sunderland"
                    End Select

                    MyStr = MyStr & fld & "=" & ArncAr(i, f) & "^"
                Next

                For f = 1 To field_max(MyStr, "^") + 1
                    ' A branch is listed only when its name occurs in SyvofenBranchs and its
                    ' quantity is not blank.
                    If InStr(UCase(SyvofenBranchs), UCase(Trim(field(field(MyStr, "^", Val(f)), "=", 1)))) <> 0 _
                    AndAlso Trim(field(field(MyStr, "^", Val(f)), "=", 2)) <> String.Empty Then
                        ApartGrd.AppendRows(1)
                        lRow = ApartGrd.UpperBound(1)
                        ' Record fields 0 to 7 go to grid columns 1 to 6, 8 and 9. The branch name
                        ' goes to column 11 and its quantity to column 10.
                        ApartGrd(lRow, GetAPartGridCol(1)) = ArncAr(i, 0)
                        ApartGrd(lRow, GetAPartGridCol(2)) = ArncAr(i, 1)
                        ApartGrd(lRow, GetAPartGridCol(3)) = ArncAr(i, 2)
                        ApartGrd(lRow, GetAPartGridCol(4)) = ArncAr(i, 3)
                        ApartGrd(lRow, GetAPartGridCol(5)) = ArncAr(i, 4)
                        ApartGrd(lRow, GetAPartGridCol(6)) = ArncAr(i, 5)
                        ApartGrd(lRow, GetAPartGridCol(8)) = ArncAr(i, 6)
                        ApartGrd(lRow, GetAPartGridCol(9)) = ArncAr(i, 7)
                        ApartGrd(lRow, GetAPartGridCol(11)) = field(field(MyStr, "^", Val(f)), "=", 1)
                        ApartGrd(lRow, GetAPartGridCol(10)) = field(field(MyStr, "^", Val(f)), "=", 2)
                        If Trim(ArncAr(i, 18)) <> String.Empty Then
                            ApartGrd(lRow, GetAPartGridCol(0)) = ArncAr(i, 18)
                        End If
                        ' In this mode, column 4 takes record field 5 instead of field 3. Column 6
                        ' becomes twice the number in raw column 3, so 12.5 gives 25.00.
                        If SyvofenVelvotoBranch Then
                            ApartGrd(lRow, GetAPartGridCol(4)) = ArncAr(i, 5)
                            ApartGrd(lRow, GetAPartGridCol(6)) = Format((Val(ApartGrd(lRow, 3)) * 2), "0.00", False)
                        End If
                    End If
                Next

                ' Ends the loop rather than starting Find past the upper bound.
                If i + 1 > ArncAr.UpperBound(1) Then
                    i = -1
                Else
                    i = ArncAr.Find(i + 1, 0, UCaseSYBEMEXCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                End If

                ' On this machine name, the last appended row gets fixed values in columns 5 and
                ' 7, and the search stops after the first matching record.
                If UCase(PCname) = "TEST-PC.EXAMPLE" Then
                    ApartGrd(lRow, GetAPartGridCol(5)) = "Autoparts"
                    ApartGrd(lRow, GetAPartGridCol(7)) = "Demo Traders"

                    i = -1
                End If

            End While
        End If

        ' Sorts all rows by column 11 as integers, largest first.
        Call ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 11, Globals.SortOrder.XORDER_DESCEND, Globals.DataType.XTYPE_INTEGER)

        flxAutoPartDets.Row = 0

        If lRow >= 0 Then
            ' Copies ApartGrd into flxAutoPartDets and selects its first row.
            Call UpdateTdbGrid(flxAutoPartDets, ApartGrd)
            Call SetRow(flxAutoPartDets, 0, False, False)
        End If

        ' The CatPart column is hidden after every refresh, even when nothing was found.
        flxAutoPartDets.Cols("CatPart").Visible = False
    End Sub

    Public Sub GetACPart()

        Try
            Call WriteAClog("GetACPart - Start")

            ' Option Compare Text makes the code comparisons below case-insensitive. FPS codes are
            ' handled before the empty-grid check, and UseArnC takes precedence over
            ' UseQuickCo.
            If ApartLink Or UseArnC Or UseQuickCo Then
                If FPSStockCodes.Contains(SYBEMEXCode) Then
                    Call GetFPSAPPrices()
                    Exit Sub
                ElseIf SYBEMEXCode = "FPST2" Then
                    Call GetFPSPrices()
                    Exit Sub
                Else
                    If Me.flxCatParts.Rows.Count <= 1 Or Me.flxCatParts.DataSource Is Nothing Then Exit Sub

                    If UseArnC Then
                        Call GetArncPart()
                        Exit Sub
                    ElseIf UseQuickCo Then
                        Call GetSyvoFenPart()
                        Exit Sub
                    ElseIf Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "FPST" Then
                        Call GetFpsPart()
                        Exit Sub
                    ElseIf ApartLink Then

                        Call WriteAClog("GetACPart - ApartLink = Start")
                        Call GetAPPart()
                        Call WriteAClog("GetACPart - ApartLink = End")

                    End If
                End If

            End If

            ' Every branch that finds a handler, other than ApartLink, exits before this line. So
            ' only the ApartLink path and the no-match paths log the end.
            Call WriteAClog("GetACPart - End")

        Catch ex As Exception
            ' Any exception is logged with its message and is not rethrown, so the caller never
            ' sees the failure.
            Call WriteAClog("GetACPart ERROR - " & ex.Message)
        End Try

    End Sub

#End Region
End Class
End Namespace
