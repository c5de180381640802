' Handles keyboard and grid events for the exhaust adapter display form. Key presses in the three
' embedded browsers go through ProcessKeys, which turns function keys into clicks on the form's
' buttons. Picking a row in tdbParts2 writes a small HTML page that shows the part image, points
' WebComp1 at it, and then joins twenty xinfo columns into one caret-delimited string. PopProdInfo
' splits that string into caption and value pairs in Esupp2, which fill GrdPrtInfoC. Every handler
' catches its own exceptions and passes them to E7000 with the module and method name.
Option Compare Text
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports C1.Win.C1Ribbon

Namespace Dalnoren
Partial Public Class frmNewExhaustVer2
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Autocat
    'Display Program for Exhaust Adapters

    Private Sub cmbFilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            Dim Indx As Integer
            ' The index is whatever follows the ninth character of the sender's name, so a name
            ' like "cmbFilter3" gives 3, and a name with no number gives 0.
            Indx = Int(Val(Mid(sender.Name, 10)))
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
                ' Up or Down arrow sets the matching combo back to having no item selected.
                cmbFilter(Indx).SelectedIndex = -1
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three browsers. Setting IsInputKey after ProcessKeys makes the
    ''' control treat the key as ordinary input rather than as a navigation key.
    ''' </summary>
    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown, WebComp1.PreviewKeyDown, webCompO.PreviewKeyDown
        Try
            ' SuppressKey is passed ByVal, so anything ProcessKeys sets it to is not seen here.
            ProcessKeys(e.KeyCode, False)
            e.IsInputKey = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmd_VisibleChanged(ByVal sender As ToolStripButton, ByVal e As System.EventArgs)
        Try
            ' The item right after the button takes on the button's visibility, so the two show
            ' and hide together.
            Dim cmdIndx As Integer = Me.ToolStrip1.Items.IndexOf(CType(sender, ToolStripItem))
            Me.ToolStrip1.Items.Item(cmdIndx + 1).Visible = Me.ToolStrip1.Items.Item(cmdIndx).Visible
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub GrdExh_PostEvent(MsgId As Integer)
        Try
            ' Only message 1 does anything, and only when the current column is the one
            ' GetExhCol(9) returns.
            If MsgId <> 1 Then Exit Sub
            If GrdExh.Col <> GetExhCol(9) Then Exit Sub 'Info SDS
            ' Empty or "0" becomes "1", and any other value becomes "0". ExhArr is addressed
            ' through GetRow, but the grid cell is written through Row.
            If ExhArr(GrdExh.GetRow, GetExhCol(9)) = String.Empty Or ExhArr(GrdExh.GetRow, GetExhCol(9)) = "0" Then
                ExhArr(GrdExh.GetRow, GetExhCol(9)) = "1"

            Else
                ExhArr(GrdExh.GetRow, GetExhCol(9)) = "0"

            End If
            GrdExh.Item(GrdExh.Row, GrdExh.Col) = ExhArr(GrdExh.GetRow, GetExhCol(9))
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts_PostEvent(ByVal MsgId As Integer)
        Try
            ' Row 0 does nothing. Any other row displays the part through the same path as the
            ' Display button.
            If tdbParts.Row > 0 Then
                cmdDisplay.PerformClick()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbParts2_PostEvent(ByVal MsgId As Integer)
        Dim Wr As StreamWriter = Nothing
        Try
            Dim Code As String = String.Empty
            Dim IName As String = String.Empty
            Dim Dets As String = String.Empty

            ' The image, the part number and the info grid are cleared first, so an early exit
            ' leaves empty panes rather than the previous part.
            WebComp1.Navigate("about:blank")
            txtExsys1.Text = String.Empty
            Esupp2.Clear()
            GrdPrtInfoC.Rows.Count = GrdPrtInfoC.Rows.Fixed
            With PartsList
                ' If column 3 of the row is blank, the method stops with everything cleared.
                If Trim(.AsEnumerable()(tdbParts2.GetRow).Item(3)) = String.Empty Then Exit Sub
                Code = .AsEnumerable()(tdbParts2.GetRow).Item("Sec")
                IName = .AsEnumerable()(tdbParts2.GetRow).Item("ImgPath")
                txtExsys1.Text = .AsEnumerable()(tdbParts2.GetRow).Item("Part Number")
            End With
            ' The file name depends on the section. For example, part AB123 in "WAL" gives
            ' AB123.rle, "EEC" uses the stored ImgPath as it is, and any other section gives
            ' AB123.gif.
            If Code = "WAL" Then
                CurImg = txtExsys1.Text & ".rle"
            ElseIf Code = "EEC" Then
                CurImg = IName
            Else
                CurImg = txtExsys1.Text & ".gif"
            End If
            ' When the network is down, the method skips the page and also the info grid.
            If NetDown Then GoTo Upd002
            Wr = OpenWriter(Path & Pcn & "ecv.html", False)
            If Code = "WAL" Then
                ' With ImageProp 0 the image is wrapped in a body that blocks the right-click
                ' menu.
                If ImageProp = 0 Then
                    Wr.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                End If
                ' WAL images sit under "wap" in a subfolder named after the first two characters
                ' of the file, so AB123.rle is at wap/AB/AB123.rle. ImageUsing keeps that same
                ' relative path.
                Wr.WriteLine("    <img src=" & Chr(34) & PicUrl & "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg & Chr(34) & "></font></tr></td>")
                ImageUsing = "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg
                If ImageProp = 0 Then
                    Wr.WriteLine("</body>")
                End If
            Else
                If ImageProp = 0 Then
                    Wr.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                End If
                Wr.WriteLine("    <img src=" & Chr(34) & PicUrl & Code & "/" & CurImg & Chr(34) & "></font></tr></td>")
                ImageUsing = Code & "/" & CurImg
                If ImageProp = 0 Then
                    Wr.WriteLine("</body>")
                End If
            End If
            CloseWriter(Wr, True)
            ' DoingEvents is true only while pending messages are processed, just before WebComp1
            ' loads the new file.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            WebComp1.Navigate(Path & Pcn & "ecv.html")
            Dets = String.Empty
            ' Each of xinfo1 to xinfo20 is followed by a caret, even when empty. The string is
            ' therefore never blank, and PopProdInfo decides which entries count.
            For i As Integer = 1 To 20
                Dets = Dets & PartsList.Rows(tdbParts2.GetRow).Item("xinfo" & i.ToString) & "^"
            Next
            If Trim(Dets) <> String.Empty Then
                PopProdInfo(Esupp2, Dets)
                ' An upper bound of 0 or more means PopProdInfo added at least one row.
                If Esupp2.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(GrdPrtInfoC, Esupp2)
                End If
            End If
Upd002:
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' The writer goes to CloseWriter on every way out, including an exception raised while
            ' writing.
            CloseWriter(Wr, False)
        End Try
    End Sub
    ''' <summary>
    ''' The keys that act are Escape, F2 to F6, F8 and F11. F7, F9 and F10 match a case but do
    ''' nothing.
    ''' </summary>
    Private Sub ProcessKeys(ByVal fKey As Keys, Optional ByVal SuppressKey As Boolean = False)
        Try
            Select Case fKey
                Case Keys.Escape
                    SuppressKey = True
                    cmdQuit.PerformClick()
                Case Keys.F2
                    SuppressKey = True
                    ' F2 toggles the view: it closes the image comparison when frmImgComp is
                    ' showing, and otherwise displays the part.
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
                    ' F5 and F11 both click cmdInclude, split by SYBEMEXCode. The five listed
                    ' codes use F11 and all other codes use F5.
                    If Not (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And cmdInclude.Visible Then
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
                    If (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And cmdInclude.Visible Then
                        cmdInclude.PerformClick()
                    End If
                Case Keys.F7
                Case Keys.F9
                Case Keys.F10
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Non-empty fields are taken two at a time. For values v1 and v2, InfoHold becomes
    ''' "v1^cap1^v2^cap2^", and the row is written as cap1, v1, cap2, v2 in columns 0 to 3.
    ''' </summary>
    Private Sub PopProdInfo(ByRef Arn As XArrayDBObject.XArrayDB, ByVal Dets As String)
        Try
            Dim InfoHold As String = String.Empty
            Dim tp As String = String.Empty
            Dim cnt As Integer = 0
            ' Starting at -1 makes the first row added index 0.
            Dim nx As String = -1
            Dim maxLns As Integer = 0
            For i As Integer = 1 To field_max(Dets, "^")
                If Trim(field(Dets, "^", i)) <> String.Empty Then
                    cnt += 1
                    ' Only values of 20 or more characters count. A 45-character value gives 45/20
                    ' = 2.25, stored as 2, which makes the row height 34.
                    If Len(Trim(field(Dets, "^", i))) >= 20 Then
                        If maxLns < Len(Trim(field(Dets, "^", i))) / 20 Then
                            maxLns = Len(Trim(field(Dets, "^", i))) / 20
                        End If
                    End If
                    InfoHold = InfoHold & field(Dets, "^", i) & "^"
                    tp = -1
                    ' Captions come from the SuppInfo row whose column 0 matches Sec. Column i is
                    ' the value's original xinfo position, so skipping blank fields does not shift
                    ' the captions. If no row matches, the caption is "info".
                    tp = SuppInfo.Find(0, 0, Sec)
                    If tp >= 0 Then
                        InfoHold = InfoHold & SuppInfo(tp, i) & "^"
                    Else
                        InfoHold = InfoHold & "info^"
                    End If
                    If cnt = 2 Then
                        nx += 1
                        Arn.ReDim(0, nx, 0, 4)
                        Arn(nx, 0) = field(InfoHold, "^", 2)
                        Arn(nx, 1) = field(InfoHold, "^", 1)
                        Arn(nx, 2) = field(InfoHold, "^", 4)
                        Arn(nx, 3) = field(InfoHold, "^", 3)
                        InfoHold = String.Empty
                        cnt = 0
                    End If
                End If
            Next
            ' A leftover odd field fills only columns 0 and 1 of its own row.
            If cnt = 1 And Trim(InfoHold) <> String.Empty Then
                nx += 1
                Arn.ReDim(0, nx, 0, 4)
                Arn(nx, 0) = field(InfoHold, "^", 2)
                Arn(nx, 1) = field(InfoHold, "^", 1)
                InfoHold = String.Empty
                cnt = 0
            End If
            'adjust GrdPrtInfo row height accordingly
            If maxLns > 1 Then
                ' Each 20 characters of the longest value adds 17 pixels of height. A single line
                ' gets 30, and short values get 17.
                GrdPrtInfo.Rows.DefaultSize = maxLns * 17
            ElseIf maxLns = 1 Then
                GrdPrtInfo.Rows.DefaultSize = 30
            Else
                GrdPrtInfo.Rows.DefaultSize = 17
            End If
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
End Class
End Namespace
