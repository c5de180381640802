' Handles the buttons on the exhaust form. cmdDisplay_Click takes the exhaust system number in
' txtExhaust and works out the section code sec. It writes a one-image HTML page and points
' WebBrowser1 at it, then loads the parts into ExhArr and GrdExh, either from a local query when
' NetDown is set or from a remote XML request. cmdComp_Click switches between that view and a
' comparison panel, reusing the sec and CurImg that the display step left behind. The other
' handlers pass the selected row of ApartGrd to a stock lookup or to the feedback dialog, and
' every page is written to the same Path & Pcn & "v.html" file.
Option Compare Text

Imports System.Xml
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports System.Reflection

Namespace Dalnoren
Partial Public Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cmdDisplay_Click(sender As System.Object, e As System.EventArgs) Handles cmdDisplay.Click
        Dim Pos As Integer
        Dim sw As StreamWriter = Nothing
        Dim excode As String
        Dim restext As String
        Dim criteria As String
        Dim row As Integer
        Dim i As Integer
        Dim TotPartsFound As Integer

        Try
            excode = String.Empty
            restext = String.Empty
            criteria = String.Empty

            ImageUsing = String.Empty

            ' The Tag holds the last number displayed successfully (set near the end of this
            ' method), so clicking again with unchanged text does nothing. The not-found path
            ' clears the Tag so that a retry is allowed.
            If Trim(txtExhaust.Text) = Trim(txtExhaust.Tag) Then
                Exit Sub
            End If

            row = frmMain.flxCatParts.Row

            If row < 0 Then
                MsgBox("Exhaust system number not found. ", MsgBoxStyle.Information, "System Number")
                Exit Sub
            End If

            ' When compClicked is True, sec keeps whatever value it already holds instead of being
            ' read from the selected catalog row's "Sec" column.
            If compClicked = False Then
                sec = frmMain.flxCatParts.Rows(row)("Sec")
            End If

            If sec = "" Then
                MsgBox("Exhaust system number not found. ", MsgBoxStyle.Information, "System Number")
                Exit Sub
            End If

            ' The Finally block re-enables the button on every exit from the Try, including each
            ' early Exit Sub and any exception.
            cmdDisplay.Enabled = False

            Esupp1.Clear()
            ' This leaves Esupp1 with five columns and no rows, so UpperBound(1) is -1 and
            ' GrdPrtInfo is refreshed at the end only if rows have been added.
            Esupp1.ReDim(0, -1, 0, 4)

            ' The literal is the label text when no vehicle fields are filled. With vehicle
            ' details present, the image name follows the system number unless sec is "EEC": for
            ' example, CurImg "999.gif" with txtExhaust "1234" becomes "1234.gif".
            If lblVehDets.Text <> "Vehicle Details : ,  ,  ,  " Then
                If field(CurImg, ".", 1) <> txtExhaust.Text AndAlso sec <> "EEC" Then
                    CurImg = txtExhaust.Text & ".gif"
                End If
            Else
                CurImg = String.Empty
            End If

            If lblVehDets.Text = "Vehicle Details : ,  ,  ,  " Or lblVehDets.Text = "Vehicle details : " Then
                GetExSec()
            End If

            ' For UPART codes using their own data, the section is forced to "UXX" after GetExSec
            ' runs. CurImg keeps only its second "/" segment, so "a/123.gif" becomes "123.gif".
            If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                GetExSec()
                sec = "UXX"

                If InStr(CurImg, "/") <> 0 Then CurImg = field(CurImg, "/", 2)
            End If

            ' Each click starts a fresh array with no rows and nine columns (0 to 8), matching
            ' GetExhCol(0) to GetExhCol(8). The grid is cut back to its fixed header rows.
            ExhArr = xArrayCOM.newXArrayDB()

            ExhArr.ReDim(-1, -1, 0, 8)
            GrdExh.Rows.Count = GrdExh.Rows.Fixed

            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or FoneECPAllowed = True) AndAlso sec = "EJM" Then
                sec = "TIO"
            End If

            ' For a section outside this list, EPS and ECPLPL users still fall through with a
            ' zeroed count and a blank page. Everyone else gets the message, has the Tag cleared
            ' and leaves.
            If sec <> "BOS" And sec <> "TIO" And sec <> "WAL" And sec <> "MTS" And sec <> "GXE" And sec <> "UXX" And sec <> "OGF" And sec <> "EFZ" And sec <> "OOK" Then
                lblPFnd.Text = "Total parts found = 0"
                WebBrowser1.Navigate("about:blank")
                cmdDisplay.Enabled = True
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then
                    MsgBox("Exhaust system number not found.     ", MsgBoxStyle.Information, "System Number")
                    txtExhaust.Tag = ""
                    Exit Sub
                End If
            End If

            ' For EFZ numbers ending in "A", the image drops that letter, and the whole name is
            ' upper-cased: "123a.gif" becomes "123A.GIF" and then "123.GIF".
            If sec = "EFZ" And UCase(Strings.Right(txtExhaust.Text, 1)) = "A" Then
                CurImg = Replace(UCase(CurImg), "A.GIF", ".GIF")
            End If

            ' The page is built only when the network is up. ImageProp = 0 wraps the image in a
            ' body that blocks the browser's context menu.
            If NetDown = False Then
                sw = OpenWriter(Path & Pcn & "v.html", False)
                If ImageProp = 0 Then
                    sw.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                End If

                If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                    sw.WriteLine("    <img src=" & Chr(34) & "http)://images.example/catalog/partimages/large/" & CurImg & Chr(34) & "></font></tr></td>")
                ElseIf sec = "OGF" Then
                    ' OGF and OOK sections have no image folder of their own, so they use the TIO
                    ' folder.
                    sw.WriteLine("    <img src=" & Chr(34) & PicUrl & Replace(sec, "OGF", "TIO") & "/" & CurImg & Chr(34) & "></font></tr></td>")
                ElseIf sec = "OOK" Then
                    sw.WriteLine("    <img src=" & Chr(34) & PicUrl & Replace(sec, "OOK", "TIO") & "/" & CurImg & Chr(34) & "></font></tr></td>")
                Else
                    sw.WriteLine("    <img src=" & Chr(34) & PicUrl & sec & "/" & CurImg & Chr(34) & "></font></tr></td>")
                End If

                ' ImageUsing records "<folder>/<image>" with OGF and OOK mapped to TIO, so "OGF"
                ' and "123.gif" give "TIO/123.gif". When NetDown is set it stays empty from the
                ' start of the method.
                ImageUsing = Replace(sec, "OGF", "TIO")
                ImageUsing = Replace(ImageUsing, "OOK", "TIO") & "/" & CurImg
                If ImageProp = 0 Then
                    sw.WriteLine("</body>")
                End If
                CloseWriter(sw, True)

                WebBrowser1.Navigate(Path & Pcn & "v.html")
                ' DoingEvents is True only while DoEvents pumps messages, which gives the browser
                ' a chance to start loading.
                DoingEvents = True
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False
            End If

            ' excode is the supplier label written into column 2 of every row. Sections that match
            ' none of these tests leave it empty, and EPS or ECPLPL users get one shared label for
            ' BOS and TIO.
            If UCase(sec) = "BOS" Then
                excode = "Bosal"
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then excode = "Central Motor Factors"
            End If

            If UCase(sec) = "TIO" Or (UCase(sec) = "OGF") Then
                excode = "Klarius (Timax)"
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then excode = "Central Motor Factors"
            End If

            If UCase(sec) = "WAP" Or UCase(sec) = "WAL" Then
                excode = "Walker"
            End If

            If UCase(sec) = "EFZ" Then
                excode = "EuroFlo"
            End If

            lblPFnd.Text = "Total parts found = 0"

            Dim u As String

            If NetDown = True Then
                ' The result is a single string with records separated by "#" and fields by "~".
                ' Fields 2, 3 and 4 of each record go to columns 0, 1 and 6. Price and the two
                ' numeric columns default to "0.00", "0" and "0", and column 7 defaults to "N".
                restext = GetLocalData("SELECT part, [desc], quantity FROM Exhaustpart WITH (NOLOCK) WHERE [section] = " & Qte(sec) & " AND systemno = " & Qte(txtExhaust.Text))
                If Trim(restext) <> String.Empty Then
                    u = "#"
                    ' field appears to be 1-based, so record i is read with index i + 1.
                    For i = 0 To field_max(restext, u) - 1
                        ExhArr.AppendRows(1)
                        row = ExhArr.UpperBound(1)
                        ExhArr(row, GetExhCol(0)) = field(field(restext, "#", i + 1), "~", 2)
                        ExhArr(row, GetExhCol(1)) = field(field(restext, "#", i + 1), "~", 3)
                        ExhArr(row, GetExhCol(2)) = excode
                        ExhArr(row, GetExhCol(3)) = "0.00"
                        ExhArr(row, GetExhCol(4)) = "0"
                        ExhArr(row, GetExhCol(5)) = "0"
                        ExhArr(row, GetExhCol(6)) = field(field(restext, "#", i + 1), "~", 4)
                        ExhArr(row, GetExhCol(7)) = "N"
                        TotPartsFound += 1
                    Next i
                End If
            Else
                ' ECP-style users get the CWREP query, keyed by section and system number, for
                ' sections other than TIO, and the GetCustDatQ query for TIO. All others use
                ' GetExDets, with OGF and OOK sent as TIO.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or FoneECPAllowed = True Then
                    If sec <> "TIO" Then
                        XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=" & sec & "&Mfg=0&modl=0&Supp=" & Trim(txtExhaust.Text) & "&V=8&Lim=0"
                    Else
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & txtExhaust.Text & "&V=46"
                    End If
                Else
                    Dim xsec As String
                    xsec = Replace(sec, "OGF", "TIO")
                    xsec = Replace(xsec, "OOK", "TIO")
                    XmlUrl = MainUrl & "GetExDets?SysNo=" & txtExhaust.Text & "&Sec=" & xsec
                End If


                WriteAClog(" display exhaust start   - " & Microsoft.VisualBasic.Timer)

                Dim FoneXML As New Xml.XmlDocument
                Dim FoneError As String = String.Empty
                Dim foneXmlList As Xml.XmlNodeList

                ' On failure VRMErr keeps the error text and no rows are added. Each "AC" element
                ' is one part, and its child nodes are read by position: 0 gives the part, 1 the
                ' description, 2 column 6 and, for ECP users, 3 column 8.
                If GetRemoteXML(XmlUrl, FoneXML, FoneError, 0) = True Then
                    TotPartsFound = 0

                    If FoneXML.GetElementsByTagName("AC").Count > 0 Then

                        foneXmlList = FoneXML.GetElementsByTagName("AC")
                        For i = 0 To foneXmlList.Count - 1
                            ExhArr.AppendRows(1)
                            row = ExhArr.UpperBound(1)
                            ExhArr(row, GetExhCol(0)) = foneXmlList.Item(i).ChildNodes(0).InnerText

                            ' Here child 1 holds "description - supplier". Field 1 becomes the
                            ' description and field 2 replaces excode: "Rear box - ABC" gives
                            ' "Rear box" and "ABC".
                            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or FoneECPAllowed = True) And sec <> "TIO" Then
                                ExhArr(row, GetExhCol(1)) = Trim(field(foneXmlList.Item(i).ChildNodes(1).InnerText, "-", 1))
                                excode = Trim(field(foneXmlList.Item(i).ChildNodes(1).InnerText, "-", 2))
                            Else
                                ExhArr(row, GetExhCol(1)) = foneXmlList.Item(i).ChildNodes(1).InnerText
                            End If
                            ExhArr(row, GetExhCol(2)) = excode
                            ExhArr(row, GetExhCol(3)) = "0.00"
                            ExhArr(row, GetExhCol(4)) = "0"
                            ExhArr(row, GetExhCol(5)) = "0"
                            ExhArr(row, GetExhCol(6)) = foneXmlList.Item(i).ChildNodes(2).InnerText
                            ExhArr(row, GetExhCol(7)) = "N"

                            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or FoneECPAllowed = True) Then
                                ExhArr(row, GetExhCol(8)) = foneXmlList.Item(i).ChildNodes(3).InnerText
                            End If

                            TotPartsFound += 1
                        Next
                    End If
                    FoneXML = Nothing
                Else
                    VRMErr = "Parse error = " & FoneError
                End If
                WriteAClog(" display exhaust end   - " & Microsoft.VisualBasic.Timer)
            End If

            ' When nothing was found, GrdExh keeps only the fixed rows set earlier.
            If ExhArr.UpperBound(1) >= 0 Then
                UpdateTdbGrid(GrdExh, ExhArr)
                SetRow(GrdExh, 0, False, False)
            End If

            Pos = -1

            ' The matching row is found by searching column 4 of TmpGrd (when FiltArray is set) or
            ' PrtGrd for the trimmed system number. Its columns 11 to 29, or 16 to 34 when
            ' RunLarge is set, are joined with a trailing "^" after each of the 19 values.
            If FiltArray = True Then
                If Not TmpGrd Is Nothing Then
                    Pos = TmpGrd.Find(0, 4, Trim(txtExhaust.Text), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                End If
                If Pos >= 0 Then
                    If RunLarge = False Then
                        For col = 11 To 29
                            criteria = criteria & TmpGrd(Pos, col) & "^"
                        Next
                    Else
                        For col = 16 To 34
                            criteria = criteria & TmpGrd(Pos, col) & "^"
                        Next
                    End If
                End If
            Else
                If Not PrtGrd Is Nothing Then
                    Pos = PrtGrd.Find(0, 4, Trim(txtExhaust.Text), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                End If
                If Pos >= 0 Then
                    If RunLarge = False Then
                        For col = 11 To 29
                            criteria = criteria & PrtGrd(Pos, col) & "^"
                        Next
                    Else
                        For col = 16 To 34
                            criteria = criteria & PrtGrd(Pos, col) & "^"
                        Next
                    End If
                End If
            End If

            ' If no row matched, criteria falls back to the trimmed dt.
            If Trim(criteria) = String.Empty Then
                criteria = Trim(dt)
            End If

            lblPFnd.Text = "Total parts found = " & TotPartsFound
            ' Storing the number here lets the check at the top skip a redisplay of the same
            ' system.
            txtExhaust.Tag = txtExhaust.Text

            If Esupp1.UpperBound(1) >= 0 Then
                UpdateTdbGrid(GrdPrtInfo, Esupp1)
            End If
        Catch ex As Exception
            ' E7000 receives the module name joined to this method's name for its report.
            E7000(ModuleName & MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            cmdDisplay.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' The button text acts as the state: "Comp/3" opens the comparison panel and "Back/3" returns
    ''' to the parts view.
    ''' </summary>
    Private Sub cmdComp_Click(sender As System.Object, e As System.EventArgs) Handles cmdComp.Click

        Dim sw As StreamWriter = Nothing

        Try
            ' This applies the same image-naming rule as cmdDisplay_Click, so both pages show the
            ' current system number's image.
            If field(CurImg, ".", 1) <> txtExhaust.Text AndAlso sec <> "EEC" Then
                CurImg = txtExhaust.Text & ".gif"
            End If

            If cmdComp.Text = "Comp/3" Then
                Panel2.BringToFront()
                Panel2.Visible = True
                cmdComp.Text = "Back/3"

                ' WebBrowser2 is only blanked here. The generated page is loaded into WebBrowser1.
                WebBrowser2.Navigate("about:blank")

                sw = OpenWriter(Path & Pcn & "v.html", False)

                ' This rewrites the shared sec itself, so the Back branch and any later handler
                ' that reuses sec see TIO in place of OGF or OOK.
                sec = Replace(sec, "OGF", "TIO")
                sec = Replace(sec, "OOK", "TIO")

                If ImageProp = 0 Then
                    sw.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                End If

                sw.WriteLine("    <img src=" & Chr(34) & PicUrl & sec & "/" & CurImg & Chr(34) & "></font></tr></td>")

                If ImageProp = 0 Then
                    sw.WriteLine("</body>")
                End If
                CloseWriter(sw, True)

                WebBrowser1.Navigate(Path & Pcn & "v.html")
                DoingEvents = True
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False

                'Reposition to orig after browser
                txtExsys2.Top = CInt(TwipIt(4700))
                txtExsys2.Left = CInt(TwipIt(600))
                ' txtExsys2 shows the image name up to the first ".", which is the system number.
                txtExsys2.Text = field(CurImg, ".", 1)
                txtExsys2.BringToFront()
                txtExsys2.Visible = True

                ' FillGrid runs before CompareInfo. The exhaust grid, text box and part-info grid
                ' stay hidden while the comparison panel is shown.
                FillGrid()

                tdbAPartInfo.Visible = False
                txtExhaust.Visible = False
                GrdExh.Visible = False

                GrdComp.Focus()

                CompareInfo()

            Else
                Panel2.Visible = False
                Panel4.BringToFront()

                ' The Back branch empties Esupp2 to no rows and one column and restores the
                ' part-info button text.
                Esupp2.Clear()
                Esupp2.ReDim(-1, -1, 0, 0)

                cmdExhaust.Text = "Info/5"
                GrdPrtInfo1.Visible = False
                txtExsys2.Visible = False

                sw = OpenWriter(Path & Pcn & "v.html", False)
                If ImageProp = 0 Then
                    sw.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                End If
                sw.WriteLine("    <img src=" & Chr(34) & PicUrl & sec & "/" & CurImg & Chr(34) & "></font></tr></td>")
                If ImageProp = 0 Then
                    sw.WriteLine("</body>")
                End If
                CloseWriter(sw, True)


                ' In this branch DoEvents runs before Navigate, the reverse of the order used in
                ' the other branch.
                DoingEvents = True
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False

                WebBrowser1.Navigate(Path & Pcn & "v.html")

                ' The part-info grid comes back only when UseAPGrid is set and the code does not
                ' start with "APLL".
                If UseAPGrid = True AndAlso Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                    tdbAPartInfo.Visible = True
                End If

                txtExhaust.Visible = True
                txtExhaust.Visible = True
                GrdExh.Visible = True

                cmdComp.Text = "Comp/3"
            End If
        Catch ex As Exception
            E7000(ModuleName & MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' CloseWriter runs on every exit, including after an exception. sw is still Nothing if
            ' OpenWriter was never reached.
            CloseWriter(sw, False)
        End Try
    End Sub

    Private Sub cmdStockMB_Click(sender As System.Object, e As System.EventArgs) Handles cmdStockMB.Click
        Try
            ' A stock lookup needs more than one grid row and a non-empty ApartGrd. The part
            ' number comes from column GetAPartCol(0) of the row selected in tdbAPartInfo, and an
            ' empty value stops the call.
            If GrdExh.Rows.Count > 1 AndAlso ApartGrd IsNot Nothing Then
                If ApartGrd.UpperBound(1) < 0 Then
                    Exit Sub
                End If
                If ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)) = String.Empty Then Exit Sub

                ACLink.APShowB214(CStr(ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))))
            End If
        Catch ex As Exception
            E7000(ModuleName & MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdFback_Click(sender As System.Object, e As System.EventArgs) Handles cmdFback.Click
        Try
            Dim xVehicleDetails As String = String.Empty
            Dim xData As String = String.Empty
            Dim xRegN As String = String.Empty
            Dim xPos As Integer = -1

            Dim logForm As New FrmLogDetails
            ' The dialog is opened for screen 3 and receives its data through public fields set
            ' before ShowDialog.
            logForm.xWhichScreen = 3

            ' xRegN comes from column 0 of the PrsGAr row whose column 3 equals the text of
            ' MForm.lblInfo, and it stays empty when no row matches.
            If Not PrsGAr Is Nothing Then
                xPos = PrsGAr.Find(0, 3, MForm.lblInfo.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            End If

            If xPos >= 0 Then
                xRegN = CStr(PrsGAr(xPos, 0))
            End If

            ' With no VRM result, the vehicle is described as "Make^Model[^SubModel]^Engine^Year",
            ' and the sub-model appears only when it is not blank. Otherwise the dialog gets the
            ' registration from the text before the first "-" in cmbVrm, and xVehicleDetails stays
            ' empty.
            If Trim(CStr(VrmDets(0, 0))) = String.Empty Then
                xVehicleDetails = CurMake & "^" & CurModel
                If Trim(CurSMod) <> String.Empty Then
                    xVehicleDetails = xVehicleDetails & "^" & Trim(CurSMod)
                End If
                xVehicleDetails = xVehicleDetails & "^" & Trim(CurEng)
                xVehicleDetails = xVehicleDetails & "^" & Trim(CurYear)
            Else
                logForm.xRegN = Trim(field(MForm.cmbVrm.Text, "-", 1))
            End If

            If MForm.grdVRMnew.Visible = True Then
                logForm.xUseVrm = True
            Else
                logForm.xUseVrm = False
            End If

            Dim row As Integer

            row = GetRow(tdbAPartInfo)
            ' The layout is "Make, Model^^col3^col0*vehicle*reg*col0*col3", taken from the
            ' selected ApartGrd row. When the selected row is out of range, the four part values
            ' are empty but the separators stay in place.
            If ApartGrd IsNot Nothing AndAlso row >= 0 AndAlso row <= ApartGrd.UpperBound(1) Then
                xData = CurMake & ", " & CurModel & "^^" & ApartGrd(row, GetAPartCol(3)) & "^" & ApartGrd(row, GetAPartCol(0)) & "*" & xVehicleDetails & "*" & xRegN & "*" & ApartGrd(row, GetAPartCol(0)) & "*" & ApartGrd(row, GetAPartCol(3))
            Else
                xData = CurMake & ", " & CurModel & "^^" & String.Empty & "^" & String.Empty & "*" & xVehicleDetails & "*" & xRegN & "*" & String.Empty & "*" & String.Empty
            End If

            logForm.xDataDetails = xData
            logForm.xVehDetails = CurMake & "^" & CurModel & "^" & CurSMod & "^" & CurEng & "^" & CurYear


            logForm.ShowDialog()

        Catch ex As Exception
            E7000(ModuleName & MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached elsewhere with
    ''' AddHandler.
    ''' </summary>
    Private Sub cmdCompInfo_Click(sender As System.Object, e As System.EventArgs)
        CompareInfo()
    End Sub

End Class
End Namespace
