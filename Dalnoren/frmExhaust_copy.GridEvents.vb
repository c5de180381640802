' Handles follow-up work after a row is chosen in the exhaust, comparison or linked catalogue
' grids, and maps function keys to the form's buttons. GrdExh_PostEvent builds a lookup key from
' the linked catalogue row, finds a code in PrefAr2 and hands a part key plus that code to
' GetApartPrices. grdComp_PostEvent writes an HTML page showing the chosen comparison part's
' picture, gathers that part's product fields from TmpGrd or PrtGrd into a caret-joined string,
' loads them into GrdPrtInfo1 through Esupp2, and points WebBrowser1 at the page. CompareInfo runs
' that handler and swaps which panel and buttons are visible. Option Compare Text makes every
' string "=" test here case-insensitive.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports System.Math
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Does nothing unless ApartLink is set; any exception is passed to E7000 with the module and
    ''' method name.
    ''' </summary>
    Private Sub GrdExh_PostEvent(ByVal MsgId As Integer)

        Try
            If ApartLink Then
                Dim TmpRow As Integer = GetRow(GrdExh)
                ' DataIndex gives the data row behind the selected catalogue row, which is then
                ' used as the row index into TmpGrd or PrtGrd.
                Dim gRow As Integer = MForm.flxCatParts.Rows(MForm.flxCatParts.Row).DataIndex
                ' ExhArr must have at least two rows (upper bound above 0), so a single-row array
                ' is skipped like an out-of-range row.
                If TmpRow >= 0 AndAlso TmpRow <= ExhArr.UpperBound(1) AndAlso ExhArr.UpperBound(1) > 0 Then
                    Dim TmpPCNValue As String = String.Empty
                    Dim TmpIdx As Integer = -1
                    ' FiltArray picks TmpGrd over PrtGrd, and RunLarge shifts the columns read by
                    ' five (37 and 40 instead of 32 and 35); the key is one column's value, a
                    ' caret, then what field returns for position 6 of the other column, matched
                    ' against column 4 of PrefAr2.
                    If FiltArray = True Then
                        If RunLarge Then
                            TmpIdx = PrefAr2.Find(0, 4, TmpGrd(gRow, 37) & "^" & field(TmpGrd(gRow, 40), "^", 6), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        Else
                            TmpIdx = PrefAr2.Find(0, 4, TmpGrd(gRow, 32) & "^" & field(TmpGrd(gRow, 35), "^", 6), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        End If
                    Else
                        If RunLarge Then
                            TmpIdx = PrefAr2.Find(0, 4, PrtGrd(gRow, 37) & "^" & field(PrtGrd(gRow, 40), "^", 6), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        Else
                            TmpIdx = PrefAr2.Find(0, 4, PrtGrd(gRow, 32) & "^" & field(PrtGrd(gRow, 35), "^", 6), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        End If
                    End If
                    ' With no match TmpIdx stays -1, so an empty code is passed on below.
                    If TmpIdx >= 0 Then
                        TmpPCNValue = PrefAr2(TmpIdx, 3)
                    End If
                    ' For these two codes the PrefAr2 result is not used: the part key comes from
                    ' the column GetExhCol gives for 8 when it is non-blank, otherwise from column
                    ' 0, and the second argument is column 6.
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                        If Trim(ExhArr(TmpRow, GetExhCol(8))) = String.Empty Then
                            GetApartPrices(ExhArr(TmpRow, GetExhCol(0)), ExhArr(TmpRow, GetExhCol(6)))
                        Else
                            GetApartPrices(ExhArr(TmpRow, GetExhCol(8)), ExhArr(TmpRow, GetExhCol(6)))
                        End If
                    Else
                        GetApartPrices(ExhArr(TmpRow, GetExhCol(0)), TmpPCNValue)
                    End If
                End If


            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Acts only when MsgId is 1; the writer is declared outside Try so Finally can still close it
    ''' if writing the page fails part way.
    ''' </summary>
    Private Sub grdComp_PostEvent(ByVal MsgId As Integer)
        Dim TmpWriter As StreamWriter = Nothing
        Try

            Dim i As Integer
            Dim TmpStr As String
            Dim TmpIdx As Integer
            Dim ImgName As String
            Dim PartNo As String
            If MsgId = 1 Then
                PartNo = FullPrt(GetRow(GrdComp), 5)
                ImgName = FullPrt(GetRow(GrdComp), 6)
                ' For these codes the picture is always TIO/ plus column 3 of the selected FullPrt
                ' row with .gif; the branch below still tests column 5 of FullPrt, not PartNo.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    If PartNo = "EJM" Then
                        PartNo = "TIO"
                    End If
                    ImgName = "TIO/" & FullPrt(GetRow(GrdComp), 3) & ".gif"
                End If
                TmpWriter = OpenWriter(Path & Pcn & "ec.html", False)
                ' The three branches write the same markup except that TIO parts get a "/" between
                ' PicUrl and the image name; when ImageProp is 0 the image is wrapped in a body
                ' that blocks the right-click menu.
                If FullPrt(GetRow(GrdComp), 5) = "WAL" Then
                    If ImageProp = 0 Then
                        TmpWriter.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    TmpWriter.WriteLine("    <img src=" & Chr(34) & PicUrl & ImgName & Chr(34) & "></font></tr></td>")
                    If ImageProp = 0 Then
                        TmpWriter.WriteLine("</body>")
                    End If
                ElseIf FullPrt(GetRow(GrdComp), 5) = "TIO" Then
                    If ImageProp = 0 Then
                        TmpWriter.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    TmpWriter.WriteLine("    <img src=" & Chr(34) & PicUrl & "/" & ImgName & Chr(34) & "></font></tr></td>")
                    If ImageProp = 0 Then
                        TmpWriter.WriteLine("</body>")
                    End If
                Else
                    If ImageProp = 0 Then
                        TmpWriter.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    TmpWriter.WriteLine("    <img src=" & Chr(34) & PicUrl & ImgName & Chr(34) & "></font></tr></td>")
                    If ImageProp = 0 Then
                        TmpWriter.WriteLine("</body>")
                    End If
                End If
                CloseWriter(TmpWriter, True)
                TmpStr = String.Empty
                TmpIdx = -1
                ' The part number in FullPrt column 3 is looked up in column 4 of TmpGrd first;
                ' PrtGrd is searched only when TmpGrd is Nothing or has no match.
                If Not TmpGrd Is Nothing Then TmpIdx = TmpGrd.Find(0, 4, FullPrt(GetRow(GrdComp), 3), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                If TmpIdx >= 0 Then
                    If RunLarge Then
                        ' Nineteen columns are joined, each followed by "^", so a found row always
                        ' yields a non-empty string ending in a caret, even when every value is
                        ' blank.
                        For i = 16 To 34
                            TmpStr = TmpStr & TmpGrd(TmpIdx, i) & "^"
                        Next i
                    Else
                        For i = 11 To 29
                            TmpStr = TmpStr & TmpGrd(TmpIdx, i) & "^"
                        Next i
                    End If
                Else
                    If Not PrtGrd Is Nothing Then TmpIdx = PrtGrd.Find(0, 4, FullPrt(GetRow(GrdComp), 3), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If TmpIdx >= 0 Then
                        If RunLarge Then
                            For i = 16 To 34
                                TmpStr = TmpStr & PrtGrd(TmpIdx, i) & "^"
                            Next i
                        Else
                            For i = 11 To 29
                                TmpStr = TmpStr & PrtGrd(TmpIdx, i) & "^"
                            Next i
                        End If
                    End If
                End If
                ' Esupp2 and GrdPrtInfo1 are emptied before refilling, so a part with no match
                ' shows an empty grid instead of the previous part's data.
                Esupp2.ReDim(-1, -1, 0, 0)
                GrdPrtInfo1.Rows.Count = 0
                If Trim(TmpStr) <> String.Empty Then
                    PopProdInfo(Esupp2, TmpStr)
                End If
                If Esupp2.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(GrdPrtInfo1, Esupp2)
                End If

                ' The page file was closed further up, before this navigation, and DoEvents lets
                ' pending window messages run before the browser loads it.
                System.Windows.Forms.Application.DoEvents()
                WebBrowser1.Navigate(Path & Pcn & "ec.html")
                txtExsys1.Text = FullPrt(GetRow(GrdComp), 3)
                GrdComp.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(TmpWriter, False)
        End Try
    End Sub
    Private Sub CompareInfo()
        Try
            ' Rows past the end of FullPrt are ignored, leaving the panels as they were.
            If GetRow(GrdComp) > FullPrt.UpperBound(1) Then
                Exit Sub
            End If
            grdComp_PostEvent(1)
            GrdPrtInfo1.Visible = True
            GrdPrtInfo1.BringToFront()
            ' GrdPrtInfo1 is placed at a fixed spot; cmdCompInfo is hidden and cmdExhaust shown,
            ' which is the state F7 tests in ProcessKeys to pick which of them to click.
            GrdPrtInfo1.Left = 295
            GrdPrtInfo1.Top = 240
            cmdExhaust.Visible = True
            cmdExhaust.BringToFront()
            cmdCompInfo.Text = "Exhaust/7"
            cmdCompInfo.Visible = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
    ''' <summary>
    ''' Escape, F2 and F10 trigger no button.
    ''' </summary>
    Private Sub ProcessKeys(fKey As System.Windows.Forms.Keys, Optional SuppressKey As Boolean = False)
        Try
            Select Case fKey
                Case Keys.Escape
                    SuppressKey = True
                Case Keys.F1
                    SuppressKey = True
                    cmdHelp.PerformClick()
                Case Keys.F2
                    SuppressKey = True
                Case Keys.F3
                    SuppressKey = True
                    cmdComp.PerformClick()
                Case Keys.F4
                    SuppressKey = True
                    cmdStockMB.PerformClick()
                Case Keys.F5
                    SuppressKey = True
                    ' F5 includes a part only for codes outside this list and only while
                    ' cmdInclude is visible; pending edits in tdbAPartInfo are committed first.
                    If Not (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" _
                            Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And cmdInclude.Visible = True Then
                        tdbAPartInfo.FinishEditing()
                        tdbAPartInfo.Update()
                        cmdInclude.PerformClick()
                    End If
                Case Keys.F6
                    SuppressKey = True
                    ' F6 uses cmdUse when it is visible and falls back to cmdFback.
                    If cmdUse.Visible = True Then
                        cmdUse.PerformClick()
                    Else
                        cmdFback.PerformClick()
                    End If
                Case Keys.F7
                    SuppressKey = True
                    If GrdPrtInfo1.Visible = True Then
                        cmdExhaust.PerformClick()
                    Else
                        cmdCompInfo.PerformClick()
                    End If
                Case Keys.F8
                    SuppressKey = True
                    cmdEmail.PerformClick()
                Case Keys.F9
                    SuppressKey = True
                    cmdXref.PerformClick()
                Case Keys.F11
                    SuppressKey = True
                    ' F11 covers the same code list that F5 excludes, and clicks cmdInclude
                    ' without committing tdbAPartInfo edits or checking visibility.
                    If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" _
                        Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                        cmdInclude.PerformClick()
                    End If

                Case Keys.F10

            End Select


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
        End Try
    End Sub

End Class
End Namespace
