' Handles user interaction on the exhaust form: filter combo boxes losing focus, keys pressed
' inside the embedded browsers, paired toolbar items, and grid selections. Browser key presses go
' through ProcessKeys, which maps Escape and the function keys to clicks on toolbar buttons.
' Choosing a row in tdbParts2 writes an image page to a local HTML file and loads it into
' WebComp1. It also gathers the part's descriptive fields from tmpGrd, or failing that prtGrd,
' into a caret-delimited string that PopProdInfo pairs into rows of Esupp2 for GrdPrtInfoC. Option
' Compare Text makes every string comparison here case-insensitive, including the section and
' SYBEMEXCode checks.
Option Compare Text
Imports System.IO
Imports XArrayDBObject.XArrayDB
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Math
Imports C1.Win.C1FlexGrid
Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cmbFilter_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFilter17.Leave, cmbFilter16.Leave, cmbFilter15.Leave, cmbFilter14.Leave, cmbFilter13.Leave, cmbFilter12.Leave, cmbFilter11.Leave, cmbFilter10.Leave, cmbFilter9.Leave, cmbFilter8.Leave, cmbFilter7.Leave, cmbFilter6.Leave, cmbFilter5.Leave, cmbFilter4.Leave, cmbFilter3.Leave, cmbFilter2.Leave, cmbFilter1.Leave, cmbFilter0.Leave
        Try
            ' "cmbFilter" is nine characters, so the text from character 10 is the index, e.g.
            ' "cmbFilter12" gives 12.
            Dim Mods As Integer = Int(Val(Mid(sender.Name, 10)))
            ' Combos 0-3 track the width of the matching tdbParts column plus one, combos 15-17
            ' get a fixed width, and combos 4-14 keep their current width.
            If Mods < 4 Then
                cmbFilter(Mods).Width = tdbParts.Cols(Mods).Width + 1
            ElseIf Mods > 14 Then
                cmbFilter(Mods).Width = TwipIt(63)
            End If
            cmbFilter(Mods).BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbFilter(Mods).ForeColor = Color.Black
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ' Handles keypress events on the webforms
    Private Sub WebBrowser1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown, WebComp1.PreviewKeyDown, webCompO.PreviewKeyDown
        Try
            ProcessKeys(e.KeyCode)
            ' The Boolean property takes 1 as True, so the browser still receives the key as
            ' ordinary input after ProcessKeys has acted on it.
            e.IsInputKey = 1
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ' When the visible state changes on one button change the state of the button next to it on the ribbon
    Private Sub cmd_VisibleChanged(ByVal sender As System.Windows.Forms.ToolStripButton, ByVal e As System.EventArgs) Handles cmdQuit.VisibleChanged, cmdHelp.VisibleChanged, cmdDisplay.VisibleChanged, cmdComp.VisibleChanged, cmdStockMB.VisibleChanged, cmdFback.VisibleChanged, cmdEmail.VisibleChanged
        Try
            ' Relies on toolbar order: the item directly after the sender is its companion and is
            ' given the same visibility.
            Dim fInd As Integer = ToolStrip1.Items.IndexOf(sender)
            ToolStrip1.Items(fInd + 1).Visible = ToolStrip1.Items(fInd).Visible
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdExh_PostEvent(ByVal MsgId As Integer)
        Try
            ' Only message 1 is acted on, and only when the current column is the exhaust column
            ' 9. Empty or "0" becomes "1", and any other value becomes "0", so the cell works as a
            ' toggle.
            If MsgId = 1 Then
                If GrdExh.Col = GetExhCol(9) Then
                    If ExhArr(GetRow(GrdExh), GetExhCol(9)) = String.Empty Or ExhArr(GetRow(GrdExh), GetExhCol(9)) = "0" Then
                        ExhArr(GetRow(GrdExh), GetExhCol(9)) = "1"
                    Else
                        ExhArr(GetRow(GrdExh), GetExhCol(9)) = "0"
                    End If
                    ' Copies the toggled array value back into the visible cell so the grid and
                    ' ExhArr agree.
                    GrdExh(GrdExh.Row, GrdExh.Col) = ExhArr(GetRow(GrdExh), GetExhCol(9))
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts_PostEvent(ByVal MsgId As Integer)
        Try
            ' Rows 0 and 1 never trigger the display; only a selection from row 2 onward clicks
            ' cmdDisplay.
            If tdbParts.Row > 1 Then
                cmdDisplay.PerformClick()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts2_PostEvent(ByVal MsgId As Integer)
        Dim sw As IO.StreamWriter = Nothing
        Try
            Dim Sect As String = String.Empty
            Dim Sect1 As String = String.Empty
            Dim Backups As String = String.Empty
            Dim fInd As Integer
            Dim INd2 As Integer
            Dim Index As Integer

            ' Blanks the browser, text box and info grid first, so a row with no part code does
            ' not leave the previous part's image or details on screen.
            WebComp1.Navigate("about:blank")
            txtExsys1.Text = String.Empty

            Esupp2.Clear()
            GrdPrtInfoC.Rows.Count = GrdPrtInfoC.Rows.Fixed
            If Trim(tmpGrd(GetRow(tdbParts2), 3)) = String.Empty Then
                Exit Sub
            End If
            ' Column 37 holds the image section, column 4 the part code used for the image name
            ' and the lookup below.
            Sect = tmpGrd(GetRow(tdbParts2), 37)
            Backups = tmpGrd(GetRow(tdbParts2), 39)
            txtExsys1.Text = tmpGrd(GetRow(tdbParts2), 4)

            ' For "WAL" and part "AB123", CurImg becomes "AB123.rle" and the path below becomes
            ' "wap/AB/AB123.rle". "EEC" leaves CurImg unchanged, and any other section uses
            ' "<code>.gif" under a folder named after the section.
            If Sect = "WAL" Then
                CurImg = txtExsys1.Text & ".rle"
            ElseIf Sect <> "EEC" Then
                CurImg = txtExsys1.Text & ".gif"
            End If

            ' When NetDown is set, the part code stays filled in but no page is written and the
            ' details are not loaded.
            If NetDown Then Exit Sub
            sw = OpenWriter(Path & Pcn & "ecv.html", False)
            If Sect = "WAL" Then
                ' With ImageProp 0 the image is wrapped in a body whose context menu is disabled;
                ' otherwise only the img line is written.
                If ImageProp = 0 Then sw.WriteLine("<" & "body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                sw.WriteLine("    <img src=" & Chr(34) & PicUrl & "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg & Chr(34) & "></font></tr></td>")
                ' ImageUsing records the relative image path that was written into the page.
                ImageUsing = "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg
                If ImageProp = 0 Then sw.WriteLine("</body>")
            Else
                If ImageProp = 0 Then sw.WriteLine("<" & "body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                sw.WriteLine("    <img src=" & Chr(34) & PicUrl & Sect & "/" & CurImg & Chr(34) & "></font></tr></td>")
                ImageUsing = Sect & "/" & CurImg
                If ImageProp = 0 Then sw.WriteLine("</body>")
            End If
            CloseWriter(sw, True)

            ' DoingEvents is raised only while pending messages are pumped, before the browser is
            ' pointed at the rewritten file.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            WebComp1.Navigate(Path & Pcn & "ecv.html")

            Sect = String.Empty
            ' Looks up the part code in column 4 of tmpGrd. RunLarge selects columns 16-34,
            ' otherwise 11-29; either way 19 fields are joined, each followed by "^".
            fInd = tmpGrd.Find(0, 4, tmpGrd(GetRow(tdbParts2), 4))
            If fInd >= 0 Then
                If RunLarge = True Then
                    For INd2 = 16 To 34
                        Sect = Sect & tmpGrd(fInd, INd2) & "^"
                    Next INd2
                Else
                    For INd2 = 11 To 29
                        Sect = Sect & tmpGrd(fInd, INd2) & "^"
                    Next INd2
                End If
            Else
                ' Falls back to prtGrd, matched on column 3 of FullPrt for the selected row. If
                ' neither grid matches, Sect stays empty and no details are shown.
                fInd = prtGrd.Find(0, 4, FullPrt(GetRow(tdbParts2), 3))
                If fInd >= 0 Then
                    If RunLarge = True Then
                        For INd2 = 16 To 34
                            Sect = Sect & prtGrd(fInd, INd2) & "^"
                        Next INd2
                    Else
                        For INd2 = 11 To 29
                            Sect = Sect & prtGrd(fInd, INd2) & "^"
                        Next INd2
                    End If
                End If
            End If

            If Trim(Sect) <> String.Empty Then
                PopProdInfo(Esupp2, Sect)

                ' UpperBound(1) is -1 when PopProdInfo produced no rows, so the grid is filled
                ' only when there is at least one pair.
                If Esupp2.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(GrdPrtInfoC, Esupp2)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Runs on the error path as well, so the page writer is released even if the write is
            ' interrupted.
            CloseWriter(sw, False)
        End Try
    End Sub
    Private Sub ProcessKeys(ByVal fKey As Keys, Optional ByVal SuppressKey As Boolean = False)
        Try
            Select Case fKey
                Case Keys.Escape
                    ' SuppressKey is passed by value, so these assignments stay inside this
                    ' method.
                    SuppressKey = True
                    cmdQuit.PerformClick()
                Case Keys.F2
                    SuppressKey = True
                    ' F2 closes the image comparison when frmImgComp is showing, and otherwise
                    ' opens the display.
                    If frmImgComp.Visible Then
                        cmdClose.PerformClick()
                    Else
                        cmdDisplay.PerformClick()
                    End If
                Case Keys.F3
                    SuppressKey = True
                    If cmdComp.Visible Then cmdComp.PerformClick()
                Case Keys.F4
                    SuppressKey = True
                    If cmdStockMB.Visible Then cmdStockMB.PerformClick()
                Case Keys.F5
                    SuppressKey = True
                    ' F5 and F11 both click cmdInclude but for complementary sets of codes: F11
                    ' only for the five listed codes, F5 only for all others.
                    If Not (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And cmdInclude.Visible = True Then
                        cmdInclude.PerformClick()
                    End If
                Case Keys.F6
                    SuppressKey = True
                    If cmdFback.Visible Then cmdFback.PerformClick()
                Case Keys.F8
                    SuppressKey = True
                    cmdEmail.PerformClick()
                Case Keys.F11
                    SuppressKey = True
                    If (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And cmdInclude.Visible = True Then
                        cmdInclude.PerformClick()
                    End If
                ' F7, F9 and F10 are recognised but do nothing.
                Case Keys.F7

                Case Keys.F9

                Case Keys.F10

            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a caret-delimited string of detail values into rows of Arn, two non-blank values per
    ''' row. Each value is paired with a heading taken from the SuppInfo row for the current
    ''' section, using the value's position in Dets as the column. It also sets the GrdPrtInfo row
    ''' height from the longest value.
    ''' </summary>
    Private Sub PopProdInfo(ByRef Arn As XArrayDBObject.XArrayDB, ByVal Dets As String)
        Try
            Dim tmpDetString As String = String.Empty
            Dim fInd As String = String.Empty
            Dim FirCount As Integer = 0
            Dim Mlen As Integer = 0
            Dim SuppInd As Integer

            Dim SuppInd2 As Integer = -1
            ' Starts at -1 so that the first row written is 0. The string is converted to a number
            ' when it is incremented and used as an index.
            Dim OutInd As String = -1

            ' Sec is a form-level field. If prtGrd has no match for txtExhaust, it keeps whatever
            ' section it held before.
            If FiltArray Then
                Sec = tmpGrd(GetRow(tdbParts), 37)
            Else
                SuppInd2 = prtGrd.Find(0, 4, txtExhaust.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                If SuppInd2 >= 0 Then
                    Sec = prtGrd(SuppInd2, 37)
                End If
            End If
            For SuppInd = 1 To field_max(Dets, "^")
                If Trim(field(Dets, "^", SuppInd)) <> String.Empty Then
                    FirCount = FirCount + 1
                    ' Values of 20 characters or more raise Mlen to length/20, rounded when stored
                    ' as an Integer: 45 characters gives 2.25, so Mlen is 2 and the row height is
                    ' 34.
                    If Len(Trim(field(Dets, "^", SuppInd))) >= 20 Then
                        If Mlen < ((Len(Trim(field(Dets, "^", SuppInd))) / 20)) Then
                            Mlen = Len(Trim(field(Dets, "^", SuppInd))) / 20
                        End If
                    End If
                    tmpDetString = tmpDetString & field(Dets, "^", SuppInd) & "^"
                    fInd = -1
                    fInd = SuppInfo.Find(0, 0, Sec)
                    If fInd >= 0 Then
                        tmpDetString = tmpDetString & SuppInfo(CInt(fInd), SuppInd) & "^"
                    Else
                        ' When the section is not found in SuppInfo, the heading "info" is used
                        ' instead.
                        tmpDetString = tmpDetString & "info" & "^"
                    End If

                    ' After two values, tmpDetString is "v1^h1^v2^h2^". Columns 0 and 2 get the
                    ' headings and columns 1 and 3 get the values.
                    If FirCount = 2 Then
                        OutInd = OutInd + 1
                        ' Grows Arn to OutInd+1 rows with columns 0-4 before the new row is
                        ' written.
                        Arn.ReDim(0, OutInd, 0, 4)
                        Arn(OutInd, 0) = field(tmpDetString, "^", 2)
                        Arn(OutInd, 1) = field(tmpDetString, "^", 1)
                        Arn(OutInd, 2) = field(tmpDetString, "^", 4)
                        Arn(OutInd, 3) = field(tmpDetString, "^", 3)
                        tmpDetString = String.Empty
                        FirCount = 0
                    End If
                End If
            Next
            ' An odd value left over gets a row of its own, with only the heading and value
            ' columns 0 and 1 filled.
            If FirCount = 1 And Trim(tmpDetString) <> String.Empty Then
                OutInd = OutInd + 1
                Arn.ReDim(0, OutInd, 0, 4)
                Arn(OutInd, 0) = field(tmpDetString, "^", 2)
                Arn(OutInd, 1) = field(tmpDetString, "^", 1)
                tmpDetString = String.Empty
                FirCount = 0
            End If

            ' Mlen 0 gives the default 17, Mlen 1 gives 30, and larger values scale at 17 per
            ' unit.
            If Mlen > 1 Then
                GrdPrtInfo.Rows.DefaultSize = Mlen * 17
            ElseIf Mlen = 1 Then
                GrdPrtInfo.Rows.DefaultSize = 30
            Else
                GrdPrtInfo.Rows.DefaultSize = 17
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
