' Refreshes everything tied to the part chosen in the tdbParts grid: the part image in WebBrowser1
' or in the image compare form, the GrdPrtInfo product-info grid built from ProdInfo, the e-mail
' text, Apart prices, notes, PDF tech notes, web-shop items, the VRM match markers in VrmDets and
' the selected row in tdbAPartInfo. Row data is read from one of three grids, chosen in the same
' order at nearly every step: ResGrd when UseRes is set, else TmpGrd when FiltArray is set, else
' PrtGrd. The image and product-info work runs only when MsgId is 1, while the steps after it run
' for any MsgId. SentLastLine and PressENT carry state from one call to the next. Option Compare
' Text makes the = comparisons of strings here ignore case.
Option Compare Text
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports System.Web.Services.Protocols

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Apart"
    ''' <summary>
    ''' Inside the MsgId 1 section, GoTo labels steer the flow: L3 skips the image work and goes to
    ''' the part number and product info, L2 ends the image work, L1 handles a browser at a position
    ''' not in the known list, and L4 skips the product-info grid when the compare form shows the
    ''' image instead.
    ''' </summary>
    Public Sub tdbParts_PostEvent(ByVal MsgId As Integer)
        Dim xImgComp As String
        Dim FrmCompImg As frmImageCompare
        Try
            Dim R As Integer
            Dim i As Integer
            Dim Num As Integer
            Dim fsImgCache As System.IO.StreamWriter
            Dim Row As Integer
            Dim xSec As String = String.Empty
            Dim ShowThisNote As Boolean
            Dim sCol1 As String
            Dim sCol2 As String = String.Empty
            Dim sCol3 As String = String.Empty
            Dim AA As Integer
            Dim ChkK As String
            Dim Fit As String = String.Empty

            Dim ChkYom As String = String.Empty
            Dim ChkYomLast As String = String.Empty
            Dim UseYear1 As String = String.Empty
            Dim OpenForm As frmNotes
            Dim BuyG As frmBuyersGuide
            ' BuyG and FrmCompImg are looked up once per call, and their Nothing checks below
            ' choose between the buyer's guide, compare-form and main-browser paths.
            BuyG = FindFormByName("frmBuyersGuide")
            FrmCompImg = FindFormByName("frmImageCompare")
            ' Clicks on column 5, or on column 4 while lblInfo shows "EXHT-EX", clear SentLastLine
            ' so that they are not swallowed by the last-line guard that follows.
            If tdbParts.Col = 4 And lblInfo.Text = "EXHT-EX" Then SentLastLine = False
            If tdbParts.Col = 5 Then SentLastLine = False
            ' A repeat call on the last rows returns at once once SentLastLine has been set. For
            ' example, with 12 rows and 1 fixed row the limit is 12 - 1 - 1 = 10, so a GetRow
            ' result of 10 or more counts as the last line. A GetRow result of 1 never takes this
            ' exit.
            If GetRow(tdbParts) <> 1 Then
                If GetRow(tdbParts) >= tdbParts.Rows.Count - tdbParts.Rows.Fixed - 1 Then
                    If SentLastLine = True Then Exit Sub
                End If
            End If

            ' For UPART codes with no compare form open, the main browser is blanked first and
            ' TestTraceRemImages is cleared, so the image steps further down are not suppressed.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                If FrmCompImg Is Nothing Then
                    WebBrowser1.Navigate("about:blank")
                    TestTraceRemImages = False
                End If
            End If

            ' The flag is cleared here and set again only at the end of a run that reaches the
            ' last rows, so a call that exits early does not leave it set.
            SentLastLine = False
            Dim SendDefault As Boolean = False

            ' When GETPriceRET is 1 and Enter was not pressed, the Apart grid is emptied and shows
            ' a two-cell prompt instead of prices. SendDefault then blocks the GetApartPrices
            ' calls later in this call.
            If GETPriceRET = 1 And PressENT = False Then
                If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB
                ApartGrd.ReDim(-1, -1, 0, 15)
                tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed + 1
                tdbAPartInfo.Item(1, 0) = "Please Press Enter"
                tdbAPartInfo.Item(1, 1) = " or Return to see parts"
                SendDefault = True
            End If
            ' These values are rebuilt from scratch on each call. MatchFields in particular must
            ' start empty because the VRM step only fills it under some conditions.
            EmailDets = String.Empty
            txtPrtFly.Text = String.Empty
            CurImgLoaded = String.Empty
            MatchFields = String.Empty
            ' PressENT is consumed here, so the next call made without Enter shows the prompt
            ' again while GETPriceRET is 1.
            PressENT = False
            ' There is nothing to show when the grid is listing sections (caption "Section") or
            ' holds only fixed rows.
            If tdbParts.Cols(0).Caption = "Section" Then Exit Sub
            If tdbParts.Rows.Count = tdbParts.Rows.Fixed Then Exit Sub

            ' The row bound is checked against PrtGrd whichever of the three grids is read later.
            If PrtGrd.UpperBound(1) < GetRow(tdbParts) Then Exit Sub

            txtWebS.Text = String.Empty
            cmdComp.Enabled = True
            CurImg = String.Empty
            cmdPicF.Visible = False
            Dim NumLines As Integer = 0
            Sec = String.Empty
            Zoom = 0
            Zoom2 = 0
            Dim P As Integer = 0
            ' Ms is the column of the section (supplier) code. The other columns are offsets from
            ' it: Ms - 30 is 2 or 7, and Ms + 2 (the image name) is 34 or 39, for Ms values of 32
            ' and 37.
            Dim Ms As Integer = 32
            If RunLarge = True Then Ms = 37

            ' Only MsgId 1 reloads the image and rebuilds ProdInfo. For other values ProdInfo
            ' keeps its previous rows, and those rows still feed the row-height pass near the end.
            If MsgId = 1 Then
                Row = GetRow(tdbParts)
                ' Sec receives the code from column Ms and xSec the text from column Ms - 30 of
                ' the chosen grid, both for the current row.
                If UseRes = True Then
                    Sec = ResGrd(Row, Ms)
                    xSec = ResGrd(Row, Ms - 30)
                ElseIf FiltArray = True Then
                    Sec = TmpGrd(Row, Ms)
                    xSec = TmpGrd(Row, Ms - 30)
                Else
                    Sec = PrtGrd(Row, Ms)
                    xSec = PrtGrd(Row, Ms - 30)
                End If
                ' Row 0 returns here, before any display is changed, even though Sec and xSec have
                ' already been read.
                If Row = 0 Then Exit Sub
                Num = -1
                ' A Nothing Sec is turned into an empty string so that it can still be used as a
                ' search key.
                If Sec Is Nothing Then Sec = String.Empty
                ' Sec is searched for in column 0 of SuppInfo. A result of -1 means no row
                ' matched, and in that case AddDataHeader is given Sec before the product-info
                ' loop searches SuppInfo again with the same key.
                Num = SuppInfo.Find(0, 0, Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                If Num = -1 Then AddDataHeader(Sec)

                ' The log lines tagged "TDBPARTS" trace each stage of this method in order.
                WriteAClog("TDBPARTS - " & Sec & "  " & xSec)
                ' While the compare form is open, it receives the part number (column 4) and the
                ' image name (column Ms + 2) instead of the main browser. The jump to L4 then
                ' skips the main image, the part-number label and the GrdPrtInfo rebuild.
                If TestTraceImages = False Then
                    If FrmCompImg Is Nothing = False Then
                        FrmCompImg.WebBrowser2.Navigate("about:blank")
                        If UseRes = True Then
                            FrmCompImg.txtImgComp.Text = ResGrd(Row, 4)
                            ImgComp = ResGrd(Row, Ms + 2)
                        ElseIf FiltArray = True Then
                            FrmCompImg.txtImgComp.Text = TmpGrd(Row, 4)
                            ImgComp = TmpGrd(Row, Ms + 2)
                        Else
                            FrmCompImg.txtImgComp.Text = PrtGrd(Row, 4)
                            ImgComp = PrtGrd(Row, Ms + 2)
                        End If
                        ' LoadLargeImg is called only when there is an image name. GetImgInfo runs
                        ' in either case and receives the current ProdInfo and ProdInfo2.
                        If Trim$(ImgComp) <> String.Empty Then
                            WriteAClog("TDBPARTS - " & " Loadimage")
                            LoadLargeImg(True, "", False)
                        End If
                        WriteAClog("TDBPARTS - " & " Getimageinfo - " & Row)
                        FrmCompImg.GetImgInfo(Row, ProdInfo2, ProdInfo)
                        GoTo L4
                    Else
                        ' A form titled "LOAD TESTING" never navigates the browser. The same check
                        ' guards the later Navigate call as well.
                        If Me.Text <> "LOAD TESTING" Then
                            If TestTraceRemImages = False Then WebBrowser1.Navigate("about:blank")
                        End If
                        ' Full view and print stay disabled unless the image path below enables
                        ' them, so rows without an image leave both buttons off.
                        cmdFull.Enabled = False
                        cmdPrint.Enabled = False

                        ' The image steps are skipped (GoTo L3) when column 5 is not "1" and the
                        ' image column Ms + 2 is empty. A row with "1" in column 5 goes on even
                        ' when it has no image name.
                        If UseRes = True Then
                            If UCase(ResGrd(Row, 5)) <> "1" Then
                                If ResGrd(Row, Ms + 2) = String.Empty Then
                                    WriteAClog("TDBPARTS - " & " RES - bipass")
                                    GoTo L3
                                End If
                            End If
                        ElseIf FiltArray = True Then
                            If UCase(TmpGrd(Row, 5)) <> "1" Then
                                If TmpGrd(Row, Ms + 2) = String.Empty Then
                                    WriteAClog("TDBPARTS - " & " TMP - bipass")
                                    GoTo L3
                                End If
                            End If
                        Else
                            If UCase(PrtGrd(Row, 5)) <> "1" Then
                                If PrtGrd(Row, Ms + 2) = String.Empty Then
                                    WriteAClog("TDBPARTS - " & " PRT - bipass")
                                    GoTo L3
                                End If
                            End If
                        End If
L0:
                        ' For these section codes the empty Then branch skips all image handling,
                        ' so cmdFull and cmdPrint remain disabled.
                        If Sec = "BOS" Or Sec = "TIO" Or Sec = "WAL" Or Sec = "MTS" Or Sec = "GXE" Or Sec = "UXX" Or Sec = "OGF" Or Sec = "AXP" Or Sec = "EFZ" Then
                        Else

                            ' UPART codes with an empty section and lblInfo "EXHT-EX" also skip
                            ' the image.
                            If Strings.Left(SYBEMEXCode, 5) = "UPART" And Sec = String.Empty And lblInfo.Text = "EXHT-EX" Then
                            Else
                                cmdFull.Enabled = True

                                cmdPrint.Enabled = True
                                ' CurImg and xImgComp both start as the raw image cell. xImgComp
                                ' is the name that goes into the generated HTML pages.
                                If UseRes = True Then
                                    CurImg = ResGrd(Row, Ms + 2)
                                    xImgComp = ResGrd(Row, Ms + 2)
                                ElseIf FiltArray = True Then
                                    CurImg = TmpGrd(Row, Ms + 2)
                                    xImgComp = TmpGrd(Row, Ms + 2)
                                Else
                                    CurImg = PrtGrd(Row, Ms + 2)
                                    xImgComp = PrtGrd(Row, Ms + 2)
                                End If
                                CPic = String.Empty

                                ' CurImgLoaded keeps the full cell value, including any "~" part,
                                ' before CurImg is cut down below.
                                CurImgLoaded = CurImg

                                ' An image cell that contains "~" is reduced to its first "~"
                                ' piece, CPic is set to "1", and the cmdPicF button is shown next
                                ' to cmdFull. When XX equals "800" the button is placed against
                                ' the browser instead.
                                If InStr(CurImg, "~") <> 0 Then
                                    CurImg = Field(CurImg, "~", 1)
                                    xImgComp = CurImg
                                    CPic = "1"
                                    cmdPicF.Visible = True
                                    cmdPicF.Top = cmdFull.Top
                                    cmdPicF.Left = 977
                                    cmdPicF.Enabled = True
                                    cmdPicF.BringToFront()
                                    If XX = "800" Then
                                        cmdPicF.Top = ToolStrip1.Top + cmdQuit.Bounds.Top + 32
                                        cmdPicF.Left = WebBrowser1.Left + 1
                                    End If

                                End If
                                If XX = "800" Then
                                    cmdFull.Top = WebBrowser1.Top + 1
                                    cmdFull.Left = WebBrowser1.Left + 1
                                End If
                                WriteAClog("TDBPARTS - " & " Curimage" & CurImg)
                                ' Microsoft.VisualBasic.Timer gives the seconds since midnight, so
                                ' TestTraceLINE grows into a comma-separated list of stage
                                ' timestamps.
                                TestTraceLINE = TestTraceLINE & "," & Microsoft.VisualBasic.Timer
                                If TestTraceRemImages = False Then
                                    ' These codes cannot arrive here because the outer test
                                    ' already excluded them. The jump to L2 skips both the HTML
                                    ' page and the L1 layout path.
                                    If Sec = "BOS" Or Sec = "TIO" Or Sec = "WAL" Or Sec = "MTS" Or Sec = "GXE" Or Sec = "UXX" Or Sec = "OGF" Then
                                        GoTo L2
                                    End If
                                    ' A small HTML page is written only when the browser sits at
                                    ' one of these Top positions. Any other position goes to L1,
                                    ' which moves the browser or loads the large image instead.
                                    If WebBrowser1.Top = 423 Or WebBrowser1.Top = 22 Or WebBrowser1.Top = 130 Or WebBrowser1.Top = 386 Or WebBrowser1.Top = 51 Or WebBrowser1.Top = 24 Or WebBrowser1.Top = 43 Then
                                        ' The page is written to Path & Pcn & "v.html", replacing
                                        ' any earlier content, and the browser is then pointed at
                                        ' that file.
                                        fsImgCache = OpenWriter(Path & Pcn & "v.html", False)
                                        ' When ImageProp is 0, the image is wrapped in a body
                                        ' whose oncontextmenu handler returns false, which turns
                                        ' off the browser's right-click menu.
                                        If ImageProp = 0 Then
                                            fsImgCache.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                                        End If


                                        ' For UPART with own data, an image name without "/" is
                                        ' loaded from a fixed host path instead of PicUrl. Names
                                        ' that contain "/" still use PicUrl.
                                        If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                                            If InStr(xImgComp, "/") <> 0 Then
                                                fsImgCache.WriteLine("    <img src=" & Chr(34) & PicUrl & xImgComp & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                                            Else
                                                fsImgCache.WriteLine("    <img src=" & Chr(34) & "http://parts-images.example/catalogue/partimages/small/" & xImgComp & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")

                                            End If
                                        Else
                                            fsImgCache.WriteLine("    <img src=" & Chr(34) & PicUrl & xImgComp & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                                        End If


                                        If ImageProp = 0 Then
                                            fsImgCache.WriteLine("</body>")
                                        End If
                                        ' SMSurl always holds the PicUrl form of the image, even
                                        ' when the page itself used the fixed host.
                                        SMSurl = PicUrl & xImgComp
                                        CloseWriter(fsImgCache, True)
                                        ' DoEvents lets pending window messages run after the file
                                        ' is closed and before the browser navigates.
                                        Application.DoEvents()
                                        If Me.Text <> "LOAD TESTING" Then WebBrowser1.Navigate(Path & Pcn & "v.html")
                                    Else
                                        GoTo L1
                                    End If
                                End If
                                ' EPS and ECPLPL also write ecpvlg.html, which uses the "large/"
                                ' folder under PicUrl. This is skipped when xSec equals either of
                                ' the two supplier names tested here.
                                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                                    If UCase$(xSec) <> "EURO CAR PARTS" And UCase$(Strings.Left(xSec, 8)) <> "VALLERO " Then
                                        fsImgCache = OpenWriter(Path & "ecpvlg.html", False)
                                        If ImageProp = 0 Then
                                            fsImgCache.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                                        End If
                                        fsImgCache.WriteLine("    <img src=" & Chr(34) & PicUrl & "large/" & xImgComp & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")

                                        If ImageProp = 0 Then
                                            fsImgCache.WriteLine("</body>")
                                        End If

                                        CloseWriter(fsImgCache, True)
                                        Application.DoEvents()
                                    End If
                                End If
                                ' After a page has been written, the L1 layout step is skipped.
                                GoTo L2
L1:
                                ' With the buyer's guide open and RunLarge set, the browser is
                                ' docked at Top 51, 320 wide and 234 high, 328 from the form's
                                ' right edge. The exception is when XX is not above 1152 and the
                                ' code is not EPS, ECPLPL or ECPL; then the browser moves to Top
                                ' 130, Left 788.
                                If Not BuyG Is Nothing Then
                                    If RunLarge = True Then
                                        If XX > 1152 Then
                                            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" And SYBEMEXCode <> "ECPL" Then
                                                WebBrowser1.Top = 51
                                                WebBrowser1.Height = 234
                                                WebBrowser1.Left = Me.Width - 328
                                                WebBrowser1.Width = 320
                                            Else
                                                WebBrowser1.Top = 51
                                                WebBrowser1.Width = 320
                                                WebBrowser1.Height = 234
                                                WebBrowser1.Left = Me.Width - 328
                                            End If
                                        Else
                                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL" Then
                                                WebBrowser1.Top = 51
                                                WebBrowser1.Height = 234
                                                WebBrowser1.Left = Me.Width - 328
                                                WebBrowser1.Width = 320
                                            Else
                                                WebBrowser1.Top = 130
                                                WebBrowser1.Left = 788
                                            End If
                                        End If
                                    Else
                                        ' Without RunLarge, a browser at Top 360 is handled
                                        ' through cmdZoom_Click before Click_tdbParts is called.
                                        If WebBrowser1.Top = 360 Then
                                            cmdZoom_Click(cmdZoom, New System.EventArgs)
                                        End If
                                    End If

                                    Click_tdbParts()
                                Else
                                    ' Without the buyer's guide, this path loads the large image
                                    ' instead of laying out the browser.
                                    LoadLargeImg(False, "", False)
                                End If
L2:

                                TestTraceLINE = TestTraceLINE & "," & Microsoft.VisualBasic.Timer
                            End If
                        End If
                    End If
                End If
' L3 is reached both by the image bypass and by falling through after the image work.
L3:

                If UseRes = True Then
                    lblPartNum = "Part number  :  " & ResGrd(Row, 4)
                ElseIf FiltArray = True Then
                    lblPartNum = "Part number  :  " & TmpGrd(Row, 4)
                Else
                    lblPartNum = "Part number  :  " & PrtGrd(Row, 4)
                End If
                ' Tdesc collects cell values and their SuppInfo labels as "value^label^" pairs.
                ' NumFound counts the cells taken since the last row was written, and ProdCount is
                ' the last ProdInfo row index, starting at -1.
                Dim Tdesc As String = String.Empty
                Dim ProdCount As Integer = -1
                Dim TprtInfo As Boolean
                Dim NumFound As Integer = 0
                ' ProdInfo is emptied to zero rows with columns 0 to 5 before it is refilled from
                ' the current row.
                ProdInfo.Clear()
                ProdInfo.ReDim(0, -1, 0, 5)
                WriteAClog("TDBPARTS - " & " prodinfo")

                TestTraceLINE = TestTraceLINE & "," & Microsoft.VisualBasic.Timer

                ' Ms2 covers 20 columns: 11 to 30 when Ms is 32, and 16 to 35 when Ms is 37. The
                ' label column in SuppInfo is Ms2 - 15 with RunLarge and Ms2 - 10 without it, so
                ' both cases read SuppInfo columns 1 to 20 for the same position.
                Dim Ms2 As Integer
                If UseRes = True Then
                    Dim xSupp As String = String.Empty

                    ' For AAM with RunLarge, Sec is replaced by the second "~" piece of column 35,
                    ' so labels come from that supplier's SuppInfo row. xSupp keeps "AAM" so that
                    ' column 35, the last of the 16 to 35 range, contributes only its first "~"
                    ' piece.
                    If Sec = "AAM" And RunLarge = True Then
                        xSupp = Sec
                        Sec = Field(ResGrd(Row, 35), "~", 2)
                    End If
                    ' Empty cells are skipped completely: they add nothing to Tdesc and do not
                    ' count toward a pair.
                    For Ms2 = (Ms - 21) To Ms - 2
                        If Trim$(ResGrd(Row, Ms2)) <> String.Empty Then
                            TprtInfo = False
                            ' A cell containing ".PDF" still counts toward the pair. With RunLarge
                            ' it adds no value text and no label.
                            If InStr(UCase(ResGrd(Row, Ms2)), ".PDF") <> 0 Then
                                'Show as part note dont add to info
                                TprtInfo = True
                                NumFound = NumFound + 1
                            Else
                                NumFound = NumFound + 1
                                If xSupp = "AAM" And RunLarge = True And Ms2 = 35 Then
                                    Tdesc = Tdesc & Field(ResGrd(Row, Ms2), "~", 1) & "^"
                                Else
                                    Tdesc = Tdesc & ResGrd(Row, Ms2) & "^"
                                End If
                            End If
                            ' NumLines tracks the tallest cell, measured in lines of 31 characters
                            ' when XX is "1024" and 20 otherwise. It is an Integer, so a
                            ' 70-character value gives 70 / 31 = 2.26, which is stored as 2.
                            If XX = "1024" Then
                                If Len(ResGrd(Row, Ms2)) > 31 Then
                                    If NumLines < Len(ResGrd(Row, Ms2)) / 31 Then
                                        NumLines = Len(ResGrd(Row, Ms2)) / 31
                                    End If
                                End If
                            Else
                                If Len(ResGrd(Row, Ms2)) > 20 Then
                                    If NumLines < Len(ResGrd(Row, Ms2)) / 20 Then
                                        NumLines = Len(ResGrd(Row, Ms2)) / 20
                                    End If
                                End If
                            End If
                            ' The supplier row is searched for again for each non-empty cell,
                            ' using the possibly replaced Sec. If no row is found, the literal
                            ' label "info" is used.
                            Num = -1
                            Num = SuppInfo.Find(0, 0, Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If Num >= 0 Then
                                ' With RunLarge, some labels remove their value from Tdesc again
                                ' and take NumFound back down by one, so those cells vanish from
                                ' the grid. Replace removes every occurrence of the "value^" text,
                                ' not only the one just added.
                                If RunLarge = True Then
                                    If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                                        ' UPART codes hide cells whose label is "LCV".
                                        If UCase(SuppInfo(Num, Ms2 - 15)) = "LCV" Then
                                            TprtInfo = True
                                            Tdesc = Replace(Tdesc, ResGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                            NumFound = NumFound - 1
                                        End If
                                    End If
                                    ' ECPLPL hides the supplier-number cells, under either of the
                                    ' two label spellings.
                                    If SYBEMEXCode = "ECPLPL" And (UCase(SuppInfo(Num, Ms2 - 15)) = "SUPPLIER NR" Or UCase(SuppInfo(Num, Ms2 - 15)) = "SUPPLIER NUMBER") Then
                                        TprtInfo = True
                                        Tdesc = Replace(Tdesc, ResGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                        NumFound = NumFound - 1
                                    End If
                                    ' A "QTY OF FIT" cell is hidden from the pairs, but its value
                                    ' is kept in Fit. Fit is never cleared within a call, so every
                                    ' row written after that cell carries it in column 4.
                                    If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL") And UCase(SuppInfo(Num, Ms2 - 15)) = "QTY OF FIT" Then
                                        Fit = ResGrd(Row, Ms2)
                                        TprtInfo = True
                                        Tdesc = Replace(Tdesc, ResGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                        NumFound = NumFound - 1
                                    End If
                                    ' The label is appended only for cells that were not hidden or
                                    ' marked as PDF.
                                    If TprtInfo = False Then
                                        Tdesc = Tdesc & SuppInfo(Num, Ms2 - 15) & "^"
                                    End If
                                Else

                                    ' Without RunLarge the label is appended for every non-empty
                                    ' cell, including PDF cells.
                                    Tdesc = Tdesc & SuppInfo(Num, Ms2 - 10) & "^"

                                End If

                            Else
                                Tdesc = Tdesc & "info^"
                            End If
                            ' After two cells Tdesc reads "v1^l1^v2^l2^". The row takes pieces 2,
                            ' 1, 4 and 3, giving label1, value1, label2, value2, with Fit in
                            ' column 4. For example, "12mm" labelled Width and "Front" labelled
                            ' Axle give Width, 12mm, Axle, Front.
                            If NumFound = 2 Then
                                ProdCount = ProdCount + 1

                                ProdInfo.ReDim(0, ProdCount, 0, 5)
                                ProdInfo(ProdCount, 0) = Field(Tdesc, "^", 2)
                                ProdInfo(ProdCount, 1) = Field(Tdesc, "^", 1)
                                ProdInfo(ProdCount, 2) = Field(Tdesc, "^", 4)
                                ProdInfo(ProdCount, 3) = Field(Tdesc, "^", 3)
                                ProdInfo(ProdCount, 4) = Fit


                                Tdesc = String.Empty
                                NumFound = 0
                            End If
                        End If
                    Next

                ElseIf FiltArray = True Then
                    ' The TmpGrd pass follows the same rules as the ResGrd pass, except that it
                    ' wraps at 41 characters when XX is "1024", adds ECPL to the QTY OF FIT test,
                    ' and hides labels that start with "H " or "M ".
                    Dim xSupp As String = String.Empty
                    If Sec = "AAM" And RunLarge = True Then
                        xSupp = Sec
                        Sec = Field(TmpGrd(Row, 35), "~", 2)
                    End If
                    For Ms2 = (Ms - 21) To Ms - 2
                        If Trim$(TmpGrd(Row, Ms2)) <> String.Empty Then
                            TprtInfo = False
                            If InStr(UCase(TmpGrd(Row, Ms2)), ".PDF") <> 0 Then
                                'Show as part note dont add to info
                                TprtInfo = True
                                NumFound = NumFound + 1
                            Else
                                NumFound = NumFound + 1
                                If xSupp = "AAM" And RunLarge = True And Ms2 = 35 Then
                                    Tdesc = Tdesc & Field(TmpGrd(Row, Ms2), "~", 1) & "^"
                                Else
                                    Tdesc = Tdesc & TmpGrd(Row, Ms2) & "^"
                                End If
                            End If
                            ' Here a 90-character value with XX "1024" gives 90 / 41 = 2.2, which
                            ' is stored as 2 lines.
                            If XX = "1024" Then
                                If Len(TmpGrd(Row, Ms2)) > 41 Then
                                    If NumLines < Len(TmpGrd(Row, Ms2)) / 41 Then
                                        NumLines = Len(TmpGrd(Row, Ms2)) / 41
                                    End If
                                End If
                            Else
                                If Len(TmpGrd(Row, Ms2)) > 20 Then
                                    If NumLines < Len(TmpGrd(Row, Ms2)) / 20 Then
                                        NumLines = Len(TmpGrd(Row, Ms2)) / 20
                                    End If
                                End If
                            End If
                            Num = -1
                            Num = SuppInfo.Find(0, 0, Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If Num >= 0 Then
                                If RunLarge = True Then
                                    If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                                        If UCase(SuppInfo(Num, Ms2 - 15)) = "LCV" Then
                                            TprtInfo = True
                                            Tdesc = Replace(Tdesc, TmpGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                            NumFound = NumFound - 1
                                        End If
                                    End If
                                    If SYBEMEXCode = "ECPLPL" And (UCase(SuppInfo(Num, Ms2 - 15)) = "SUPPLIER NR" Or UCase(SuppInfo(Num, Ms2 - 15)) = "SUPPLIER NUMBER") Then
                                        TprtInfo = True
                                        Tdesc = Replace(Tdesc, TmpGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                        NumFound = NumFound - 1
                                    End If
                                    If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL") And UCase(SuppInfo(Num, Ms2 - 15)) = "QTY OF FIT" Then
                                        Fit = TmpGrd(Row, Ms2)
                                        TprtInfo = True
                                        Tdesc = Replace(Tdesc, TmpGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                        NumFound = NumFound - 1
                                    End If
                                    ' For EPS, ECPLPL and ECPL, a label whose first two characters
                                    ' are "H " or "M " (in any case) has its cell hidden in the
                                    ' same way as the cells above.
                                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL" Then
                                        If UCase$(Strings.Left(SuppInfo(Num, Ms2 - 15), 2)) = "H " Then
                                            Tdesc = Replace(Tdesc, TmpGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                            NumFound = NumFound - 1
                                            TprtInfo = True
                                        End If
                                        If UCase$(Strings.Left(SuppInfo(Num, Ms2 - 15), 2)) = "M " Then
                                            Tdesc = Replace(Tdesc, TmpGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                            NumFound = NumFound - 1
                                            TprtInfo = True
                                        End If
                                    End If
                                    If TprtInfo = False Then
                                        Tdesc = Tdesc & SuppInfo(Num, Ms2 - 15) & "^"
                                    End If
                                Else

                                    Tdesc = Tdesc & SuppInfo(Num, Ms2 - 10) & "^"

                                End If

                            Else
                                Tdesc = Tdesc & "info^"
                            End If
                            ' When a pair completes, ProdInfo grows by one row, and Tdesc and
                            ' NumFound start over for the next pair.
                            If NumFound = 2 Then
                                ProdCount = ProdCount + 1

                                ProdInfo.ReDim(0, ProdCount, 0, 5)
                                ProdInfo(ProdCount, 0) = Field(Tdesc, "^", 2)
                                ProdInfo(ProdCount, 1) = Field(Tdesc, "^", 1)
                                ProdInfo(ProdCount, 2) = Field(Tdesc, "^", 4)
                                ProdInfo(ProdCount, 3) = Field(Tdesc, "^", 3)
                                ProdInfo(ProdCount, 4) = Fit


                                Tdesc = String.Empty
                                NumFound = 0
                            End If
                        End If
                    Next

                Else
                    ' The PrtGrd pass also requires column 1 of the row to be non-empty, and it
                    ' wraps at 40 characters when XX is "1024".
                    Dim xSupp As String
                    xSupp = String.Empty
                    If Sec = "AAM" And RunLarge = True Then
                        xSupp = Sec
                        Sec = Field(PrtGrd(Row, 35), "~", 2)
                    End If
                    For Ms2 = (Ms - 21) To Ms - 2
                        If Trim$(PrtGrd(Row, Ms2)) <> String.Empty And Trim$(PrtGrd(Row, 1)) <> String.Empty Then
                            TprtInfo = False

                            If InStr(UCase(PrtGrd(Row, Ms2)), ".PDF") <> 0 Then
                                'Show as part note dont add to info
                                TprtInfo = True
                                NumFound = NumFound + 1
                            Else
                                NumFound = NumFound + 1

                                If xSupp = "AAM" And RunLarge = True And Ms2 = 35 Then
                                    Tdesc = Tdesc & Field(PrtGrd(Row, Ms2), "~", 1) & "^"
                                Else
                                    Tdesc = Tdesc & PrtGrd(Row, Ms2) & "^"
                                End If
                            End If

                            If XX = "1024" Then
                                If Len(PrtGrd(Row, Ms2)) > 40 Then
                                    If NumLines < Len(PrtGrd(Row, Ms2)) / 40 Then
                                        NumLines = Len(PrtGrd(Row, Ms2)) / 40

                                    End If
                                End If

                            Else

                                If Len(PrtGrd(Row, Ms2)) > 20 Then
                                    If NumLines < Len(PrtGrd(Row, Ms2)) / 20 Then
                                        NumLines = Len(PrtGrd(Row, Ms2)) / 20
                                    End If
                                End If
                            End If
                            Num = -1
                            Num = SuppInfo.Find(0, 0, Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If Num >= 0 Then
                                If RunLarge = True Then
                                    If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                                        If UCase(SuppInfo(Num, Ms2 - 15)) = "LCV" Then
                                            TprtInfo = True
                                            Tdesc = Replace(Tdesc, PrtGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                            NumFound = NumFound - 1
                                        End If
                                    End If
                                    If SYBEMEXCode = "ECPLPL" And (UCase(SuppInfo(Num, Ms2 - 15)) = "SUPPLIER NR" Or UCase(SuppInfo(Num, Ms2 - 15)) = "SUPPLIER NUMBER") Then
                                        TprtInfo = True
                                        Tdesc = Replace(Tdesc, PrtGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                        NumFound = NumFound - 1
                                    End If
                                    ' This branch accepts EPS, ECPL and ECPLPL for QTY OF FIT, the
                                    ' same set as the TmpGrd pass.
                                    If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And UCase(SuppInfo(Num, Ms2 - 15)) = "QTY OF FIT" Then
                                        Fit = PrtGrd(Row, Ms2)
                                        TprtInfo = True
                                        Tdesc = Replace(Tdesc, PrtGrd(Row, Ms2) & "^", String.Empty, 1, -1, vbTextCompare)
                                        NumFound = NumFound - 1
                                    End If
                                    If TprtInfo = False Then
                                        Tdesc = Tdesc & SuppInfo(Num, Ms2 - 15) & "^"
                                    End If
                                Else

                                    Tdesc = Tdesc & SuppInfo(Num, Ms2 - 10) & "^"

                                End If

                            Else
                                Tdesc = Tdesc & "info^"
                            End If

                            ' Same pair packing as in the other two grids: pieces 2, 1, 4 and 3 of
                            ' Tdesc go to columns 0 to 3, and Fit goes to column 4.
                            If NumFound = 2 Then
                                ProdCount = ProdCount + 1

                                ProdInfo.ReDim(0, ProdCount, 0, 5)
                                ProdInfo(ProdCount, 0) = Field(Tdesc, "^", 2)
                                ProdInfo(ProdCount, 1) = Field(Tdesc, "^", 1)
                                ProdInfo(ProdCount, 2) = Field(Tdesc, "^", 4)
                                ProdInfo(ProdCount, 3) = Field(Tdesc, "^", 3)
                                ProdInfo(ProdCount, 4) = Fit


                                Tdesc = String.Empty
                                NumFound = 0
                            End If
                        End If
                    Next

                End If


                ' An odd cell left after the loop becomes a row of its own, holding only a label
                ' in column 0 and a value in column 1.
                If NumFound = 1 And Trim$(Tdesc) <> String.Empty Then
                    ProdCount = ProdCount + 1

                    ProdInfo.ReDim(0, ProdCount, 0, 5)
                    ProdInfo(ProdCount, 0) = Field(Tdesc, "^", 2)
                    ProdInfo(ProdCount, 1) = Field(Tdesc, "^", 1)
                    Tdesc = String.Empty
                    NumFound = 0

                End If
                'SUPP GRID
                If RunLarge = False Then
                    ' Without RunLarge, labels get 1250 and values 1900 (both through TwipIt), and
                    ' column 4, which holds Fit, is hidden.
                    GrdPrtInfo.Cols(1).Width = TwipIt(1900)

                    GrdPrtInfo.Cols(3).Width = TwipIt(1900)
                    GrdPrtInfo.Cols(0).Width = TwipIt(1250)
                    GrdPrtInfo.Cols(2).Width = TwipIt(1250)
                    GrdPrtInfo.Cols(4).Visible = False
                End If
                ' Rows are 225 per line through TwipIt. For example, NumLines 3 gives TwipIt(675),
                ' a single line gives TwipIt(450), and 0 gives TwipIt(225).
                If NumLines > 1 Then
                    GrdPrtInfo.Rows.DefaultSize = TwipIt(NumLines * 225)
                ElseIf NumLines = 1 Then
                    GrdPrtInfo.Rows.DefaultSize = TwipIt(450)
                Else
                    GrdPrtInfo.Rows.DefaultSize = TwipIt(225)
                End If
                ' Any handler that reads GrdPrtInfo.Tag while UpdateTdbGrid refills the grid from
                ' ProdInfo sees "Updating".
                GrdPrtInfo.Tag = "Updating"
                UpdateTdbGrid(GrdPrtInfo, ProdInfo)
                GrdPrtInfo.Tag = String.Empty
                ' The first product-info row is selected after the refill.
                SetRow(GrdPrtInfo, 0, True, False)
                TestTraceLINE = TestTraceLINE & "," & Microsoft.VisualBasic.Timer
' L4 is also where the compare-form path rejoins.
L4:
                '------------------------------------------------------------------------------------------------

                If UseRes = True Then
                    ' An open buyer's guide receives the part number from column 4 when the chosen
                    ' grid has rows above 0 and the cell is not empty.
                    If BuyG IsNot Nothing Then
                        If ResGrd.UpperBound(1) > 0 Then
                            If ResGrd(GetRow(tdbParts), 4) <> String.Empty Then BuyG.txtBuyPrt.Text = ResGrd(GetRow(tdbParts), 4)
                        End If
                    End If

                ElseIf BuyG IsNot Nothing Then
                    If FiltArray = True Then
                        If TmpGrd.UpperBound(1) > 0 Then
                            If TmpGrd(GetRow(tdbParts), 4) <> String.Empty Then BuyG.txtBuyPrt.Text = TmpGrd(GetRow(tdbParts), 4)
                        End If

                    Else
                        If PrtGrd.UpperBound(1) > 0 Then
                            If PrtGrd(GetRow(tdbParts), 4) <> String.Empty Then BuyG.txtBuyPrt.Text = PrtGrd(GetRow(tdbParts), 4)

                        End If

                    End If
                End If
            End If

            ' The e-mail text is built for every MsgId. Line breaks are written as escaped
            ' "&lt;br&gt;", and "&" in the description becomes " and ", so "Pads & Discs" becomes
            ' "Pads  and  Discs".
            If UseRes = True Then
                ' The vehicle part of the text uses the first "-" piece of cmbVrmLast, trimmed,
                ' followed by make, model, engine and year.
                EmailDets = "&lt;br&gt;&lt;br&gt;" & "Vehicle Details : " & Trim(Field(cmbVrmLast.Text, "-", 1)) & " - " _
                    & cmbMake.Text & ", " & cmbMod.Text & ", " & cmbEng.Text & ", " & cmbYear.Text _
                    & "&lt;br&gt;"
                EmailDets = EmailDets & "Part Number = " & ResGrd(GetRow(tdbParts), 4) & "   " _
                    & Replace(ResGrd(GetRow(tdbParts), 7), "&", " and ")
            ElseIf FiltArray = True Then
                EmailDets = "&lt;br&gt;&lt;br&gt;" & "Vehicle Details : " & Trim(Field(cmbVrmLast.Text, "-", 1)) & " - " _
                    & cmbMake.Text & ", " & cmbMod.Text & ", " & cmbEng.Text & ", " & cmbYear.Text _
                    & "&lt;br&gt;"
                EmailDets = EmailDets & "Part Number = " & TmpGrd(GetRow(tdbParts), 4) & "   " _
                    & Replace(TmpGrd(GetRow(tdbParts), 7), "&", " and ")
            Else
                EmailDets = "&lt;br&gt;&lt;br&gt;" & "Vehicle Details : " & Trim(Field(cmbVrmLast.Text, "-", 1)) & " - " _
                    & cmbMake.Text & ", " & cmbMod.Text & ", " & cmbEng.Text & ", " & cmbYear.Text _
                    & "&lt;br&gt;"
                EmailDets = EmailDets & "Part Number = " & PrtGrd(GetRow(tdbParts), 4) & "   " _
                    & Replace(PrtGrd(GetRow(tdbParts), 7), "&", " and ")
            End If
            WriteAClog("TDBPARTS - " & " getprices")
            ' Prices are requested only when ApartLink is set, the chosen grid has at least one
            ' row index of 1 or more, and no Enter prompt was raised in this call.
            If ApartLink = True Then

                If UseRes = True Then
                    If ResGrd.UpperBound(1) >= 1 Then
                        Dim xPref As String = String.Empty

                        R = -1
                        ' The key joins the supplier code and the sixth "^" piece of column Ms +
                        ' 3, and it is looked for in column 4 of PrefAr2. For example, code "ABC"
                        ' with sixth piece "X" searches for "ABC^X". On a match, column 3 gives
                        ' the prefix.
                        R = PrefAr2.Find(0, 4, ResGrd(GetRow(tdbParts), Ms) & "^" & Field(ResGrd(GetRow(tdbParts), Ms + 3), "^", 6), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        If R >= 0 Then xPref = PrefAr2(R, 3)


                        If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                            R = -1
                            ' For UPART own data, PrileriaPrefs is searched by the upper-cased
                            ' description in column 7, and its column 1 replaces the prefix.
                            R = PrileriaPrefs.Find(0, 0, UCase$(ResGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If R >= 0 Then xPref = PrileriaPrefs(R, 1)
                        End If


                        ' "*" characters are removed from the ResGrd and TmpGrd part numbers
                        ' before the price request. The PrtGrd branch passes the part number as it
                        ' stands.
                        If SendDefault = False Then GetApartPrices(Replace(ResGrd(GetRow(tdbParts), 4), "*", String.Empty), xPref)
                    End If
                ElseIf FiltArray = True Then
                    If TmpGrd.UpperBound(1) >= 1 Then
                        Dim xPref As String = String.Empty

                        R = -1
                        R = PrefAr2.Find(0, 4, TmpGrd(GetRow(tdbParts), Ms) & "^" & Field(TmpGrd(GetRow(tdbParts), Ms + 3), "^", 6), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        If R >= 0 Then xPref = PrefAr2(R, 3)
                        ' When both lookups hit, the PrileriaPrefs prefix wins because it is
                        ' assigned last.
                        If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                            R = -1
                            R = PrileriaPrefs.Find(0, 0, UCase$(TmpGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If R >= 0 Then xPref = PrileriaPrefs(R, 1)
                        End If
                        If SendDefault = False Then GetApartPrices(Replace(TmpGrd(GetRow(tdbParts), 4), "*", String.Empty), xPref)
                    End If
                Else
                    If PrtGrd.UpperBound(1) >= 1 Then
                        Dim xPref As String = String.Empty

                        R = -1
                        R = PrefAr2.Find(0, 4, PrtGrd(GetRow(tdbParts), Ms) & "^" & Field(PrtGrd(GetRow(tdbParts), Ms + 3), "^", 6), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        If R >= 0 Then xPref = PrefAr2(R, 3)
                        If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                            R = -1
                            R = PrileriaPrefs.Find(0, 0, UCase$(PrtGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If R >= 0 Then xPref = PrileriaPrefs(R, 1)
                        End If
                        If SendDefault = False Then GetApartPrices(PrtGrd(GetRow(tdbParts), 4), xPref)
                    End If
                End If
            End If
            ' A click on column 4 for the listed section codes, or for UPART own data, opens the
            ' exhaust view through cmdExhaust_Click.
            If tdbParts.Col = 4 Then
                If Sec = "BOS" Or Sec = "TIO" Or Sec = "WAL" Or Sec = "MTS" Or Sec = "GXE" Or Sec = "UXX" Or Sec = "OGF" Or Sec = "AXP" Or Sec = "EFZ" Or (Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True) Then
                    cmdExhaust_Click(cmdExhaust, New System.EventArgs)
                End If
            End If
            WriteAClog("TDBPARTS - " & " notes")
            ' A note is shown only for a click on column 5 of a row whose column 6 is not empty.
            ' In other cases cmdCancel is shown, and when the grid has no rows the flag stays
            ' False.
            If UseRes = True Then
                If ResGrd.UpperBound(1) >= 1 Then
                    If tdbParts.Col = 5 And ResGrd(GetRow(tdbParts), 6) <> String.Empty Then
                        ShowThisNote = True
                    Else
                        ShowThisNote = False
                        cmdCancel.Visible = True
                    End If
                End If
            Else
                If FiltArray = True Then
                    If TmpGrd.UpperBound(1) >= 1 Then
                        If tdbParts.Col = 5 And TmpGrd(GetRow(tdbParts), 6) <> String.Empty Then
                            ShowThisNote = True
                        Else
                            ShowThisNote = False
                            cmdCancel.Visible = True
                        End If
                    End If
                Else
                    If PrtGrd.UpperBound(1) >= 1 Then
                        If tdbParts.Col = 5 And PrtGrd(GetRow(tdbParts), 6) <> String.Empty Then
                            ShowThisNote = True

                        Else
                            ShowThisNote = False
                            cmdCancel.Visible = True
                        End If
                    End If
                End If
            End If

            ' An open notes form is reused if there is one. Otherwise a new one is made, put into
            ' ShowNote mode, and shown without blocking, with this form as owner.
            If ShowThisNote = True Then
                OpenForm = FindFormByName("frmNotes")
                If OpenForm Is Nothing Then OpenForm = New frmNotes
                OpenForm._MainForm = Me
                OpenForm.xWhichScreen = frmNotes.ScreenMode.ShowNote

                WriteAClog("TDBPARTS - " & " shownotes")
                ' cmdCancel is disabled while the note is shown, which reverses the Visible
                ' setting made for the non-note case.
                cmdCancel.Enabled = False
                If UseRes = True Then
                    ' DisplayNotes receives Ms, the current row and the chosen grid, so it can
                    ' read any column of that row.
                    OpenForm.DisplayNotes(Ms, GetRow(tdbParts), ResGrd)
                ElseIf FiltArray = True Then
                    OpenForm.DisplayNotes(Ms, GetRow(tdbParts), TmpGrd)
                Else
                    OpenForm.DisplayNotes(Ms, GetRow(tdbParts), PrtGrd)
                End If
                OpenForm.Owner = Me
                OpenForm.Show()
            Else
                ' When no note applies, any notes form still open from an earlier row is closed.
                OpenForm = Globals.FindFormByName("frmNotes")
                If OpenForm Is Nothing = False Then OpenForm.Close()
            End If
            WriteAClog("TDBPARTS - " & " technotes")

            ' A frmWhatsNew instance is created on each column 4 click, but it is shown only when
            ' column 41 ends in ".PDF", and it is disposed in either case.
            If tdbParts.Col = 4 Then
                Dim TechNotes As New frmWhatsNew
                If UseRes = True Then
                    If UCase$(Strings.Right(ResGrd(GetRow(tdbParts), 41), 4)) = ".PDF" Then
                        TechNotes.xWhichScreen = 3
                        ' The PDF address is PicUrl with "images" replaced by "PDF". A value
                        ' containing ";" is appended whole; any other value is cut before ".pdf"
                        ' and followed by "/index.html".
                        If InStr(ResGrd(GetRow(tdbParts), 41), ";") Then
                            TechNotes.xNoteUrl = Replace(PicUrl, "images", "PDF") & ResGrd(GetRow(tdbParts), 41)
                        Else
                            TechNotes.xNoteUrl = Replace(PicUrl, "images", "PDF") & Field(ResGrd(GetRow(tdbParts), 41), ".pdf", 1) & "/" & "index.html"
                        End If
                        ' ImageUsing records the "/PDF/.../index.html" path even when the ";" form
                        ' was used for the address.
                        ImageUsing = "/PDF/" & Field(ResGrd(GetRow(tdbParts), 41), ".pdf", 1) & "/" & "index.html"
                        ' ShowDialog blocks here until the tech-notes form closes, so the web-shop
                        ' and VRM steps wait for it.
                        TechNotes.ShowDialog()
                    End If
                ElseIf FiltArray = True Then
                    If UCase$(Strings.Right(TmpGrd(GetRow(tdbParts), 41), 4)) = ".PDF" Then
                        TechNotes.xWhichScreen = 3
                        If InStr(TmpGrd(GetRow(tdbParts), 41), ";") Then
                            TechNotes.xNoteUrl = Replace(PicUrl, "images", "PDF") & TmpGrd(GetRow(tdbParts), 41)
                        Else
                            TechNotes.xNoteUrl = Replace(PicUrl, "images", "PDF") & Field(TmpGrd(GetRow(tdbParts), 41), ".pdf", 1) & "/" & "index.html"
                        End If
                        ImageUsing = "/PDF/" & Field(TmpGrd(GetRow(tdbParts), 41), ".pdf", 1) & "/" & "index.html"
                        TechNotes.ShowDialog()
                    End If
                Else
                    If UCase$(Strings.Right(PrtGrd(GetRow(tdbParts), 41), 4)) = ".PDF" Then
                        TechNotes.xWhichScreen = 3
                        If InStr(PrtGrd(GetRow(tdbParts), 41), ";") Then
                            TechNotes.xNoteUrl = Replace(PicUrl, "images", "PDF") & PrtGrd(GetRow(tdbParts), 41)
                        Else
                            TechNotes.xNoteUrl = Replace(PicUrl, "images", "PDF") & Field(PrtGrd(GetRow(tdbParts), 41), ".pdf", 1) & "/" & "index.html"

                        End If
                        ImageUsing = "/PDF/" & Field(PrtGrd(GetRow(tdbParts), 41), ".pdf", 1) & "/" & "index.html"
                        TechNotes.ShowDialog()
                    End If
                End If
                TechNotes.Dispose()
            End If
            WriteAClog("TDBPARTS - " & " ws")

            ' Web-shop items are listed only when the compare form is closed. lstWSItems collects
            ' column 1 of each WebSadd row whose column 0 equals the upper-cased description in
            ' column 7.
            If FrmCompImg Is Nothing Then
                lstWSItems.Clear()
                R = -1
                If UseRes = True Then
                    R = WebSadd.Find(0, 0, UCase$(ResGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    ' After a match at R the search resumes at R + 1. For example, matches at rows
                    ' 3 and 5 add both items, and the loop ends when Find returns no further match
                    ' or R passes the upper bound.
                    Do While R > 0
                        lstWSItems.Add(WebSadd(R, 1))
                        R = R + 1
                        If R <= WebSadd.UpperBound(1) Then
                            R = WebSadd.Find(R, 0, UCase$(ResGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

                        Else
                            R = -1
                        End If
                    Loop
                ElseIf FiltArray = True Then
                    R = WebSadd.Find(0, 0, UCase$(TmpGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    Do While R > 0
                        lstWSItems.Add(WebSadd(R, 1))
                        R = R + 1
                        If R <= WebSadd.UpperBound(1) Then
                            R = WebSadd.Find(R, 0, UCase$(TmpGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        Else
                            R = -1
                        End If
                    Loop
                Else
                    R = WebSadd.Find(0, 0, UCase$(PrtGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    Do While R > 0
                        lstWSItems.Add(WebSadd(R, 1))
                        R = R + 1
                        If R <= WebSadd.UpperBound(1) Then
                            R = WebSadd.Find(R, 0, UCase$(PrtGrd(GetRow(tdbParts), 7)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        Else
                            R = -1
                        End If
                    Loop
                End If


                ' The first web-shop item is shown in txtWebS, trimmed.
                If lstWSItems.Count >= 1 Then txtWebS.Text = Trim$(lstWSItems.Item(0))
                If RunLarge = True Then cmdWS.Left = cmdDisplay.Left
                ' cmdWS is positioned according to RunLarge, UseAPGrid and XX.
                If UseAPGrid = False Then
                    If XX = "1024" Then
                        cmdWS.Left = cmdInclude.Left
                        cmdWS.Top = 76
                    Else
                        cmdWS.Left = cmdInclude.Left + 52
                    End If
                End If
            End If
            WriteAClog("TDBPARTS - " & " matched")
            ' Column 1 of VrmDets holds a marker per detail row. Rows 0 to 6 have "4" and "8"
            ' reset to "0", and later rows have "4" reset to "2". Row 26 (if present) becomes "0",
            ' and rows 17 and 23 become "2", before this row's matches are applied.
            If VrmDets.UpperBound(1) > 1 Then
                Dim iZ As Integer
                For iZ = 0 To VrmDets.UpperBound(1) - 1
                    If iZ < 7 Then

                        If VrmDets(iZ, 1) = "4" Or VrmDets(iZ, 1) = "8" Then
                            VrmDets(iZ, 1) = "0"
                        End If
                    Else
                        If VrmDets(iZ, 1) = "4" Then VrmDets(iZ, 1) = "2"
                    End If
                Next
                If VrmDets.UpperBound(1) >= 26 Then VrmDets(26, 1) = "0"
                VrmDets(17, 1) = "2"
                VrmDets(23, 1) = "2"
                Dim XXX As Boolean
                XXX = False

                ' Matching runs only when column 56 of the row is empty. Otherwise VrmDets keeps
                ' just the reset values and is still written to VRMGrid.
                If UseRes = True Then
                    If ResGrd(GetRow(tdbParts), 56) = String.Empty Then
                        XXX = True
                    Else
                        XXX = False
                    End If
                ElseIf FiltArray = True Then
                    If TmpGrd(GetRow(tdbParts), 56) = String.Empty Then
                        XXX = True
                    Else
                        XXX = False
                    End If
                Else
                    If PrtGrd(GetRow(tdbParts), 56) = String.Empty Then
                        XXX = True
                    Else
                        XXX = False
                    End If

                End If


                If XXX = True Then

                    If UseRes = True Then
                        ' MatchFields is the "^"-separated list in column 47. A value of just "^"
                        ' is treated as empty further down.
                        MatchFields = ResGrd(GetRow(tdbParts), 47)
                    ElseIf FiltArray = True Then
                        MatchFields = TmpGrd(GetRow(tdbParts), 47)
                    Else
                        MatchFields = PrtGrd(GetRow(tdbParts), 47)
                    End If

                    ' For codes other than EPS, ECPL, ECPLPL and those starting with UPART or
                    ' APLL, rows 1 and 23, the engine-code rows 3 to 5 that equal VrmC.EngC, rows
                    ' 3 and 4 that contain "CC", and the "Door Plan" row are first marked "8".
                    If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" And SYBEMEXCode <> "ECPLPL" And Strings.Left(SYBEMEXCode, 5) <> "UPART" And Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                        VrmDets(1, 1) = "8"
                        VrmDets(23, 1) = "8"
                        If VrmDets(3, 0) = VrmC.EngC Then VrmDets(3, 1) = "8"
                        If VrmDets(4, 0) = VrmC.EngC Then VrmDets(4, 1) = "8"
                        If VrmDets(5, 0) = VrmC.EngC Then VrmDets(5, 1) = "8"
                        If InStr(UCase(VrmDets(3, 0)), "CC") > 0 Then VrmDets(3, 1) = "8"
                        If InStr(UCase(VrmDets(4, 0)), "CC") > 0 Then VrmDets(4, 1) = "8"
                        R = -1
                        ' A search result below 7 marks that same VrmDets row. Results of 7 or
                        ' more mark the row after it (R + 1). The same rule is used for the match
                        ' keys below.
                        R = VrmDets.Find(0, 0, "Door Plan", XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        If R >= 0 Then
                            If R < 7 Then
                                VrmDets(R, 1) = "8"
                            Else
                                VrmDets(R + 1, 1) = "8"
                            End If
                        End If
                    End If
                    If MatchFields = "^" Then MatchFields = String.Empty
                    If Trim$(MatchFields) <> String.Empty Then
                        ' Each key marks rows with "4". For example, "VINNO^cc" marks row 9 and
                        ' any of rows 3 and 4 whose text contains "CC", plus any row whose column
                        ' 0 equals the key.
                        For i = 1 To field_max(MatchFields, "^")
                            ChkK = Field(MatchFields, "^", i)
                            ' Both "valve" and "MARK" look at VrmC.Model. Only "MARK" with a model
                            ' longer than 17 characters also marks row 2.
                            If ChkK = "valve" Then
                                ChkK = VrmC.Model
                                If Len(ChkK) > 17 Then
                                    VrmDets(1, 1) = "4"
                                Else
                                    VrmDets(1, 1) = "4"
                                End If
                            End If
                            If ChkK = "MARK" Then
                                ChkK = VrmC.Model
                                If Len(ChkK) > 17 Then
                                    VrmDets(1, 1) = "4"
                                    VrmDets(2, 1) = "4"
                                Else
                                    VrmDets(1, 1) = "4"
                                End If
                            End If
                            If ChkK = "IDENT" Then
                                VrmDets(5, 1) = "4"
                            End If
                            If ChkK = "bhp" Then VrmDets(23, 1) = "4"

                            If ChkK = "VINNO" Then VrmDets(9, 1) = "4"
                            If ChkK = "ENGNO" Then
                                If VrmDets(3, 0) = VrmC.EngC Then VrmDets(3, 1) = "4"
                                If VrmDets(4, 0) = VrmC.EngC Then VrmDets(4, 1) = "4"
                                If VrmDets(5, 0) = VrmC.EngC Then VrmDets(5, 1) = "4"
                            End If
                            If ChkK = "cc" Then
                                If InStr(UCase(VrmDets(3, 0)), "CC") > 0 Then VrmDets(3, 1) = "4"
                                If InStr(UCase(VrmDets(4, 0)), "CC") > 0 Then VrmDets(4, 1) = "4"
                            End If

                            R = -1
                            R = VrmDets.Find(0, 0, ChkK, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If R >= 0 Then
                                If R < 7 Then
                                    VrmDets(R, 1) = "4"
                                Else
                                    VrmDets(R + 1, 1) = "4"
                                End If
                            End If
                            ' "INDVAL" rewrites the text of row 27, when that row exists, as well
                            ' as marking it.
                            If ChkK = "INDVAL" Then
                                If VrmDets.UpperBound(1) >= 27 Then
                                    VrmDets(27, 0) = "ADL INDVAL Match"
                                    VrmDets(27, 1) = "4"
                                End If
                            End If
                            ' Row 17 is set back to "2" on each pass, so after the loop it holds
                            ' either "2" or the "R" from the year check.
                            VrmDets(17, 1) = "2"
                            ChkYomLast = String.Empty
                            ' The year check needs a first-registration value. ChkYom takes its
                            ' second "/" piece, or the first "/" piece of VrmC.YOM when that piece
                            ' is not empty.
                            If Trim$(VrmC.FirstReg) <> String.Empty Then
                                ChkYom = Field(VrmC.FirstReg, "/", 2)
                                If InStr(VrmC.YOM, "/") <> 0 Then
                                    If Field(VrmC.YOM, "/", 1) <> String.Empty Then
                                        ChkYom = Field(VrmC.YOM, "/", 1)
                                    End If
                                End If

                                ' UseYear1 is the last two characters of cmbYear. ChkYomLast comes
                                ' from VrmDets(13, 0), or from the second "/" piece of YOM when
                                ' YOM is longer than 4 characters.
                                UseYear1 = Microsoft.VisualBasic.Right(cmbYear.Text, 2)
                                ChkYomLast = VrmDets(13, 0)
                                If Len(VrmC.YOM) > 4 Then
                                    ChkYom = Field(VrmC.YOM, "/", 1)
                                    UseYear1 = Microsoft.VisualBasic.Right(cmbYear.Text, 2)
                                    ChkYomLast = Field(VrmC.YOM, "/", 2)

                                End If

                                If UseRes = True Then
                                    sCol1 = ResGrd(GetRow(tdbParts), 2)
                                ElseIf FiltArray = True Then
                                    sCol1 = TmpGrd(GetRow(tdbParts), 2)
                                Else
                                    sCol1 = PrtGrd(GetRow(tdbParts), 2)
                                End If

                                ' Column 2 is split only when its "/" is at position 3. For
                                ' example, "06/19" gives sCol2 "06" and sCol3 "19".
                                If InStr(sCol1, "/") = 3 Then
                                    sCol2 = Strings.Left(sCol1, 2)
                                    sCol3 = Mid(sCol1, 4, 2)

                                End If
                                ' Example: cmbYear "2019", FirstReg ending "2019", ChkYomLast
                                ' "2019", ChkYom "03" and column 2 "06/19". UseYear1 "19" equals
                                ' sCol3, and the text "03" sorts before "06", so row 17 gets "R"
                                ' in columns 1 and 2.
                                If cmbYear.Text = ChkYomLast And cmbYear.Text = Microsoft.VisualBasic.Right(VrmC.FirstReg, 4) And Trim$(ChkYom) <> String.Empty And Trim$(UseYear1) <> String.Empty And Trim$(sCol2) <> String.Empty And Trim$(sCol3) <> String.Empty Then
                                    If UseYear1 = sCol3 And ChkYom < sCol2 Then
                                        VrmDets(17, 1) = "R"
                                        VrmDets(17, 2) = "R"
                                    End If
                                End If

                            End If

                        Next
                    End If
                End If
                ' VRMGrid is refreshed from VrmDets after the markers are settled.
                UpdateTdbGrid(VRMGrid, VrmDets)
            End If

            WriteAClog("TDBPARTS - " & " hdrs")

            ' Row height is raised again from the ProdInfo labels, at 10 characters per line when
            ' XX is "1024" and 7 otherwise. NumLines only grows here, starting from the value left
            ' by the product-info loop.
            For P = 0 To ProdInfo.UpperBound(1)

                If XX = "1024" Then
                    If Len(ProdInfo(P, 0)) / 10 > NumLines Then
                        NumLines = Len(ProdInfo(P, 0)) / 10
                    End If
                Else
                    If Len(ProdInfo(P, 0)) / 7 > NumLines Then
                        NumLines = Len(ProdInfo(P, 0)) / 7
                    End If
                End If
            Next
            If NumLines > 1 Then
                GrdPrtInfo.Rows.DefaultSize = TwipIt(NumLines * 225)
            ElseIf NumLines = 1 Then
                ' Here a single line gives TwipIt(225) when XX is "1024", unlike the earlier
                ' setting of TwipIt(450).
                If XX = "1024" Then
                    GrdPrtInfo.Rows.DefaultSize = TwipIt(225)
                Else
                    GrdPrtInfo.Rows.DefaultSize = TwipIt(450)
                End If
            Else
                GrdPrtInfo.Rows.DefaultSize = TwipIt(225)
            End If
            WriteAClog("TDBPARTS - " & " click")

            ' EPS, ECPL and ECPLPL also run the Apart info row handler with MsgId 1. Focus passes
            ' to tdbAPartInfo and then back to tdbParts, with DoEvents letting pending messages
            ' run between the steps.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                Application.DoEvents()
                WriteAClog("TDBPARTS - " & " tdbapartinfo_click")
                tdbAPartInfo_PostEvent(1)
                tdbAPartInfo.Focus()
                Application.DoEvents()
                WriteAClog("TDBPARTS - " & " setfocus")
                tdbParts.Focus()
            End If
            WriteAClog("TDBPARTS - " & " visible")
            txtECPSC1.Visible = False
            WriteAClog("TDBPARTS - " & " end" & vbCrLf)


            ' When CatPartAPH is set, tdbAPartInfo selects the first ApartGrd row whose column
            ' from GetAPartGridCol(0) equals it.
            If Trim$(CatPartAPH) <> String.Empty Then
                For AA = ApartGrd.LowerBound(1) To ApartGrd.UpperBound(1)
                    If ApartGrd(AA, GetAPartGridCol(0)) = CatPartAPH Then
                        SetRow(tdbAPartInfo, AA, False, False)
                        Exit For
                    End If
                Next
            End If

            If TestTrace = True Then
                WriteAClog("ENDTRACE")
            End If
            ' The flag is set here so that the next call on the last rows exits at the guard near
            ' the top.
            If GetRow(tdbParts) >= tdbParts.Rows.Count - tdbParts.Rows.Fixed - 1 Then
                SentLastLine = True
            End If

        Catch ex As Exception
            ' Errors are reported through E7000 with the module and method name, and also logged
            ' with the description and number that the Err object picks up from the caught
            ' exception.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("TDBPARTS - " & Err.Description & " = " & Err.Number)
        End Try
    End Sub
 #End Region
End Class
End Namespace
