' Draws the parts grid cell by cell, layering colours and images onto the style of each cell.
' tdbParts_OwnerDrawCell picks one source array (ResGrd when UseRes is set, else TmpGrd when
' FiltArray is set, else PrtGrd). It passes that array to TdbPartsFetchRowStyle for row colours,
' then calls tdbPartsFetchCellStyle, which may override the colour of one cell. It then adds
' pictures to columns 4 and 5. Each later step overwrites e.Style, so the order of the checks
' decides which colour wins. Option Compare Text makes the string tests here ignore case.
Option Compare Text

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Basic Stuff"

    ''' <summary>
    ''' Row is an array index, not a grid row. Each check below can replace the style set by an
    ''' earlier one, so the last check that matches decides the colour.
    ''' </summary>
    Private Sub TdbPartsFetchRowStyle(ByVal Grd As XArrayDBObject.XArrayDB, ByVal coln As Integer, ByVal row As Integer, ByRef e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs)
        Try

            ' Grid rows past the end of the array keep their default style.
            If row > Grd.UpperBound(1) Then Exit Sub

            ' A non-empty column 56 sets a lime background and keeps the current text colour.
            If Grd(row, 56) <> String.Empty Then e.Style = GetCustomStyle(tdbParts, Color.Lime, e.Style.ForeColor, False)

            ' Coln is the code column, 36 or 41. If field 1 of its "^"-delimited value is "X", the
            ' row turns cyan, or pale green for the APLL codes.
            If field(UCase(Grd(row, coln)), "^", 1) = "X" Then
                e.Style = GetCustomStyle(tdbParts, Color.Cyan, Color.Black, False)
                If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Or SYBEMEXCode = "APLL01" Then e.Style = GetCustomStyle(tdbParts, Color.FromArgb(192, 255, 192), e.Style.ForeColor, False)
            End If
            ' Coln + 3 (column 39 when coln is 36) matches if "X" appears anywhere in its first
            ' field, not only as the whole field.
            If InStr(field(UCase(Grd(row, coln + 3)), "^", 1), "X") <> 0 Then
                e.Style = GetCustomStyle(tdbParts, Color.Cyan, Color.Black, False)
                If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Or SYBEMEXCode = "APLL01" Then e.Style = GetCustomStyle(tdbParts, Color.FromArgb(192, 255, 192), e.Style.ForeColor, False)
            End If
            ' A column 54 value of "X" keeps both current colours and only sets the last flag to
            ' True.
            If Grd(row, 54) = "X" Then e.Style = GetCustomStyle(tdbParts, e.Style.BackColor, e.Style.ForeColor, True)
            If field(UCase(Grd(row, coln + 3)), "^", 1) = "Y" Then
                e.Style = GetCustomStyle(tdbParts, Color.Yellow, Color.Black, False)
            End If
            ' This runs after the "Y" test, so a value such as "Y^A" ends up light green rather
            ' than yellow.
            If field(UCase(Grd(row, coln + 3)), "^", 2) = "A" Then
                e.Style = GetCustomStyle(tdbParts, Color.FromArgb(128, 255, 128), Color.Black, False)
            End If

            If UCase(Grd(row, coln)) = "FPS" Then
                e.Style = GetCustomStyle(tdbParts, Color.Lime, Color.Black, False)
            End If

            ' For ECPL only the text colour changes, so the background from the earlier checks
            ' stays. A "K" in column 37 wins over the blue used for TEST.
            If SYBEMEXCode = "ECPL" Then
                If field(UCase(Grd(row, 1)), "^", 2) = "TEST" Then
                    e.Style = GetCustomStyle(tdbParts, e.Style.BackColor, Color.Blue, False)
                End If
                If Microsoft.VisualBasic.Left(Grd(row, 37), 1) = "K" Then
                    e.Style = GetCustomStyle(tdbParts, e.Style.BackColor, Color.Red, False)
                End If

            End If

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub
    Private Sub tdbPartsFetchCellStyle(ByRef e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs)
        Try

            Dim MonthF As String = String.Empty
            Dim MonthT As String = String.Empty
            Dim VF As String = String.Empty
            Dim Yr As String = String.Empty
            Dim ListLbl As String = String.Empty
            Dim HYr As String = String.Empty
            Dim CanDo As Boolean = True

            ' The current cell always shows the highlight style and skips the vehicle-age test.
            If e.Col = tdbParts.Col And e.Row = tdbParts.Row Then
                e.Style = tdbParts.Styles.Highlight
                Exit Sub
            End If

            ' Only column 1 gets the age warning, and only when a YOM value exists.
            If e.Col = 1 Then
                If VrmC.YOM = String.Empty Then Exit Sub


                CanDo = True

                'CHECK VEHICLE AGE
                VF = field(VrmC.FirstReg, "/", 2)
                ' A YOM of the form "x/y" with a non-empty first part replaces the FirstReg value
                ' as the vehicle's start month.
                If InStr(VrmC.YOM, "/") <> 0 Then
                    If field(VrmC.YOM, "/", 1) <> String.Empty Then
                        VF = field(VrmC.YOM, "/", 1)
                    End If
                End If

                Yr = Microsoft.VisualBasic.Right(cmbYear.Text, 2)
                HYr = VrmDets(13, 0)
                ' A YOM longer than four characters supplies both the start month and the
                ' comparison year.
                If Len(VrmC.YOM) > 4 Then
                    'LET USE THE YOM INSTEAD
                    VF = field(VrmC.YOM, "/", 1)
                    Yr = Microsoft.VisualBasic.Right(cmbYear.Text, 2)
                    HYr = field(VrmC.YOM, "/", 2)
                End If

                ListLbl = tdbParts.GetData(e.Row, 1)
                ' For example, a label "03/08" gives MonthF "03" and MonthT "08". A label without
                ' "/" at position 3 leaves both empty, and the test below then fails.
                If InStr(ListLbl, "/") = 3 Then
                    MonthF = Microsoft.VisualBasic.Left(ListLbl, 2)
                    MonthT = Mid(ListLbl, 4, 2)
                End If

                'IF 12 MONTH LISTING, CAR THE SAME AND LISTING AGE IS GREATER THAN CAR AGE
                If cmbYear.Text = HYr AndAlso cmbYear.Text = Microsoft.VisualBasic.Right(VrmC.FirstReg, 4) AndAlso (Trim(VF) <> String.Empty And Trim(Yr) <> String.Empty And Trim(MonthF) <> String.Empty And Trim(MonthT) <> String.Empty) Then
                    ' The comparisons are string comparisons, so "05" < "09" holds. The warning
                    ' fires when the listing ends in the selected year but starts after the
                    ' vehicle's month.
                    If Yr = MonthT Then
                        If VF < MonthF Then
                            If UseRes Then
                                ' A non-empty column 56 on the drawn row stops the red warning.
                                If ResGrd(e.Row - tdbParts.Rows.Fixed, 56) <> String.Empty Then
                                    CanDo = False
                                End If
                            ElseIf FiltArray Then
                                If TmpGrd(e.Row - tdbParts.Rows.Fixed, 56) <> String.Empty Then
                                    CanDo = False
                                End If
                            Else
                                If PrtGrd(e.Row - tdbParts.Rows.Fixed, 56) <> String.Empty Then
                                    CanDo = False
                                End If
                            End If
                            If CanDo Then e.Style = GetCustomStyle(tdbAPartInfo, Color.Red, Color.White, False)
                            ListLbl = "Y"
                        End If
                    End If
                End If

            End If

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

#End Region

    Private Sub tdbParts_OwnerDrawCell(sender As Object, e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles tdbParts.OwnerDrawCell
        Try

            'EXIT IF WE'VE CLICKED ON THE SS HEADER
            If e.Row = 0 Then Exit Sub

            Dim CodeCol As Integer = 36
            ' The array index is the grid row minus the fixed rows. With one fixed row, grid row 5
            ' reads array row 4.
            Dim CRow As Integer = e.Row - tdbParts.Rows.Fixed
            ' RunLarge moves the code column used by TdbPartsFetchRowStyle from 36 to 41.
            If RunLarge Then CodeCol = 41

            ' Row colours come from ResGrd first, then TmpGrd, then PrtGrd. The picture columns
            ' below follow the same order.
            If UseRes Then
                TdbPartsFetchRowStyle(ResGrd, CodeCol, CRow, e)
            ElseIf FiltArray Then
                TdbPartsFetchRowStyle(TmpGrd, CodeCol, CRow, e)
            Else
                TdbPartsFetchRowStyle(PrtGrd, CodeCol, CRow, e)
            End If

            ' This runs after the row style, so the highlight or red warning replaces the row
            ' colour for that cell.
            tdbPartsFetchCellStyle(e)

            'GRID IMAGES
            Dim PicGrd As XArrayDBObject.XArrayDB = If(UseRes, ResGrd, If(FiltArray, TmpGrd, PrtGrd))
            If e.Col = 4 AndAlso e.Row > 0 Then
                If tdbParts.Cols(4).Visible Then
                    If Not PicGrd Is Nothing Then
                        ' The bounds check stops grid rows beyond the array from indexing past it.
                        If PicGrd.UpperBound(1) >= CRow Then
                            ' Array column 5 chooses the column 4 picture: "1" and "2" select
                            ' different images, and any other value leaves none.
                            If PicGrd(CRow, 5) = "1" Then
                                e.Image = My.Resources.GridPicture
                            End If
                            If PicGrd(CRow, 5) = "2" Then
                                e.Image = My.Resources.GridPicture2
                            End If
                        End If
                    End If
                End If
            End If
            If e.Col = 5 AndAlso e.Row > 0 Then
                If tdbParts.Cols(5).Visible Then
                    If Not PicGrd Is Nothing Then
                        If PicGrd.UpperBound(1) >= CRow Then
                            ' Array column 6 set to "1" adds the column 5 picture.
                            If PicGrd(CRow, 6) = "1" Then
                                e.Image = My.Resources.GridPictureCol5
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    Private Sub tdbParts_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tdbParts.KeyPress

        Try
            ' For EPS, Enter only opens the part info action and skips the rest of the Enter
            ' handling.
            If SYBEMEXCode = "EPS" Then
                If Asc(e.KeyChar) = 13 Then
                    e.KeyChar = String.Empty
                    Click_tdbAPartInfo()
                    Exit Sub
                End If
            End If

            If Asc(e.KeyChar) = 13 Then
                ' The key is cleared so the grid does not act on Enter itself.
                e.KeyChar = String.Empty
                ' With GETPriceRET equal to 1, PressENT is set before posting event 1.
                If GETPriceRET = 1 Then
                    PressENT = True
                    tdbParts_PostEvent(1)
                End If
                tdbParts.Col = 0
                ' The include runs only when the current tdbAPartInfo row already has a value in
                ' column 2.
                If ApartLink Then
                    If tdbAPartInfo(tdbAPartInfo.Row, 2) <> String.Empty Then
                        Call cmdInclude_Click(cmdInclude, New System.EventArgs)
                    End If
                End If
            End If

            ' Digits 1 to 9 are stored as numbers, for example '3' gives 51 - 48 = 3. The same
            ' value goes to column 2 of both tdbAPartInfo and the matching ApartGrd row, so the
            ' two stay in step. Zero is ignored.
            If Asc(e.KeyChar) >= Asc("1") And Asc(e.KeyChar) <= Asc("9") Then
                tdbAPartInfo(tdbAPartInfo.Row, 2) = Val(Asc(e.KeyChar)) - 48
                ApartGrd(GetRow(tdbAPartInfo), 2) = Val(Asc(e.KeyChar)) - 48
            End If

        Catch Ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, Ex, "", False)
        End Try

    End Sub

End Class
End Namespace
