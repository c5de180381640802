Option Compare Text

Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cmdDisplay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click
        Dim Wstm As System.IO.StreamWriter = Nothing
        Dim shp As String = String.Empty
        Dim str As String = String.Empty
        Dim prd As String = String.Empty
        Dim mcat As String = String.Empty
        Dim i As Integer
        Dim n As Integer
        Dim tmp As Integer

        Try
            'v8.4.0.1 Added moving handling of getting the passed product code into .product2 here since its needed in application code now
            If FiltArray Then
                ' Sec is cleared when no row in prtGrd matches the typed number.
                Sec = tmpGrd(GetRow(tdbParts), 37)
            Else
                Dim f As Integer = -1
                'v8.4.0.5 added check here to prevent missing product info
                f = prtGrd.Find(0, 4, txtExhaust.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                If f >= 0 Then
                    Sec = prtGrd(f, 37)
                Else
                    Sec = String.Empty
                End If
            End If

            'v8.4.4 Keep image the same if different product code but same (system) number
            ImageUsing = String.Empty
            'v8.4.0.1 If they type in a product with no system number, then pick up the system number on the grid for that product and show that instead
            Dim typedCode As String = txtExhaust.Text
            txtExhaust.Text = tdbParts.GetData(tdbParts.Row, 3)
            'v8.4.0.5 check the system number taken from the grid
            If Trim(txtExhaust.Text) = String.Empty Then Exit Sub

            ' txtExhaust now holds the grid's system number, so this lookup uses the typed text
            ' kept above.
            If FiltArray Then
                prd = tmpGrd(GetRow(tdbParts), 44)
            Else
                Dim k As Integer = -1
                If Not prtGrd Is Nothing Then
                    k = prtGrd.Find(0, 4, typedCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                End If
                If k >= 0 Then
                    prd = prtGrd(k, 44)
                End If
            End If

            ' Disabled so the click cannot run again mid-lookup. Finally always re-enables it,
            ' including on early Exit Sub.
            cmdDisplay.Enabled = False
            'v8.4.0.4 moved here
            Esupp1.ReDim(-1, -1, 0, 4)
            GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed

            'v8.4.0.7 moved this code here from above here due to some use of .supp applications that use the image file, this has to be set here
            'otherwise will tend to use previous file names value and get the wrong one
            If lblVehDets.Text = "Vehicle Details : ,  ,  ,  " Then
                CurImg = String.Empty
            Else
                ' If the current image's base name already equals the system number, the image is
                ' kept. EEC also keeps the previous image; WAL uses .rle and everything else .gif.
                If Field(CurImg, ".", 1) = txtExhaust.Text Then
                ElseIf Sec = "WAL" Then
                    CurImg = txtExhaust.Text & ".rle"
                ElseIf Sec = "EEC" Then
                Else
                    CurImg = txtExhaust.Text & ".gif"
                End If
            End If

            ' Either label text means no vehicle details, so the section is fetched by GetExSec.
            If lblVehDets.Text = "Vehicle Details : ,  ,  ,  " Or lblVehDets.Text = "Vehicle details : " Then
                GetExSec()
            End If

            ExhArr = XArrayCOM.newXArrayDB
            'v8.4.3.1 added thixto avoid problems of first two columns not being cleared out (just trnying to clear rows as you cols were not an issue)
            ExhArr.ReDim(-1, -1, 0, 10)
            GrdExh.Rows.Count = GrdExh.Rows.Fixed

            'v8.3.0.1 quick fix
            'v8.4.4 Removed these changes from 7.9 for VW, told to add back
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                If Sec = "EJM" Then
                    Sec = "TIO"
                End If
            End If
            'v8.1.3.10 added WAL
            'v8.2.0.0 added TIO
            'v8.3.0.2 added MTS
            'v8.4.3.1 added GXE
            If Sec <> "BOS" And Sec <> "TIO" And Sec <> "WAL" And Sec <> "MTS" And Sec <> "GXE" Then
                lblPFnd.Text = "Total parts found = 0"
                WebBrowser1.Navigate("about:blank")
                cmdDisplay.Enabled = True
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" And Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                    MsgBox("Exhaust system number not found.     ", MsgBoxStyle.Information, "System Number")
                    Exit Sub
                End If
            End If

            If NetDown = False Then
                'v8.1.1.9 protected open writers otherwise these deadlock
                Wstm = OpenWriter(Path & Pcn & "v" & ".html", False)
                ' For WAL the image sits under a folder named after the first two characters, e.g.
                ' CurImg "AB123.rle" gives "wap/AB/AB123.rle".
                If Sec = "WAL" Then
                    ' ImageProp 0 wraps the image in a body that blocks the right-click menu.
                    If ImageProp = 0 Then
                        Wstm.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    Wstm.WriteLine("    <img src=" & Chr(34) & PicUrl & "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    ImageUsing = "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg
                    If ImageProp = 0 Then
                        Wstm.WriteLine("</body>")
                    End If
                Else
                    If ImageProp = 0 Then
                        Wstm.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    ' BAM and BNX images have no section folder in the URL, but ImageUsing still
                    ' includes the section.
                    If Sec = "BAM" Or Sec = "BNX" Then
                        Wstm.WriteLine("    <img src=" & Chr(34) & PicUrl & CurImg & Chr(34) & "></font></tr></td>")
                    Else
                        'v7.3.0.3 section folder added to the url
                        Wstm.WriteLine("    <img src=" & Chr(34) & PicUrl & Sec & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    End If
                    ImageUsing = Sec & "/" & CurImg
                    If ImageProp = 0 Then
                        Wstm.WriteLine("</body>")
                    End If
                End If
                ' The page has to be closed and written before either browser loads it; both
                ' browsers show the same file.
                CloseWriter(Wstm, True)
                ' DoingEvents tells other handlers that DoEvents is pumping messages.
                DoingEvents = True
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False
                WebBrowser1.Navigate(Path & Pcn & "v" & ".html")
                webCompO.Navigate(Path & Pcn & "v" & ".html")
            End If

            'v7.9.0.0 moved here
            'v8.3.0.4 Fix 480 (get the actual supplier id rather than manufacturer)
            If UCase(Sec) = "BOS" Then 'v8.3.0.4 put in that for AC section BOS then make that Bosal
                shp = "Bosal"
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    shp = "Northway Motor Supplies"
                End If
            End If
            If UCase(Sec) = "TIO" Then  'v8.2.0.0
                shp = "Timax"
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    shp = "Northway Motor Supplies"
                End If
            End If
            'v8.1.3.10 added WAL to the manu bit, to get the app to do Walker sections properly
            If UCase(Sec) = "WAP" Or UCase(Sec) = "WAL" Then
                shp = "Walker"
            End If

            'v0.0.3.0
            lblPFnd.Text = "Total parts found = 0"
            'v8.2.0.4 added this stuff and changed first line again!
            If NetDown Then
                'v7.1.0.1
                'v8.2.0.3 no trim on the second line
                str = GetLocalData("SELECT part, [desc], quantity FROM Exhaustpart WITH (nolock) WHERE [section] = " & Qte(Sec) & " AND systemno = " & Qte(txtExhaust.Text))
                If Trim(str) <> String.Empty Then
                    For i = 0 To field_max(str, "#") - 1
                        ExhArr.AppendRows(1)
                        Dim t As Integer = ExhArr.UpperBound(1)
                        ExhArr(t, GetExhCol(0)) = Field(Field(str, "#", i + 1), "~", 2)
                        ExhArr(t, GetExhCol(1)) = Field(Field(str, "#", i + 1), "~", 3)
                        ExhArr(t, GetExhCol(2)) = shp
                        ExhArr(t, GetExhCol(3)) = "0.00"
                        ExhArr(t, GetExhCol(4)) = "0"
                        ExhArr(t, GetExhCol(5)) = "0"
                        ExhArr(t, GetExhCol(6)) = Field(Field(str, "#", i + 1), "~", 4) 'v8.2.0.4
                        ExhArr(t, GetExhCol(7)) = "N"
                        'v7.5.0.1
                        ExhArr(t, GetExhCol(9)) = "1"
                        tmp += 1
                    Next
                End If
            Else
                Me.Enabled = False
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then '9.0.2.2
                    'v8.3.0.1 removed the lower as the vrmdet6 procedure does this capitals check
                    If Sec <> "TIO" Then
                        ' TIO uses a different request, passing the system number as MAMc.
                        XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=" & Sec & "&Mfg=0&modl=0&Supp=" & Trim(txtExhaust.Text) & "&V=8&Lim=0"
                    Else
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & txtExhaust.Text & "&V=46"
                    End If
                Else
                    'v7.9.0.1
                    XmlUrl = MainUrl & "GetExDets?SysNo=" & txtExhaust.Text & "&Sec=" & Sec
                End If

                Dim xDoc As New System.Xml.XmlDocument
                Dim xNodeList As System.Xml.XmlNodeList
                Dim Prsd As String = String.Empty
                If GetRemoteXML(XmlUrl, xDoc, Prsd, 0) Then
                    'v8.2.0.4 moved here to ensure we only reset this on successful reading in of the xml
                    tmp = 0
                    If xDoc.GetElementsByTagName("AC").Count > 0 Then
                        xNodeList = xDoc.GetElementsByTagName("AC")
                        For i = 0 To xNodeList.Count - 1
                            ExhArr.AppendRows(1)
                            Dim t As Integer = ExhArr.UpperBound(1)
                            ' Child nodes are read by position: 0 part, 1 description, 2 quantity,
                            ' 3 application. A missing child throws and ends up in the handler
                            ' below.
                            ExhArr(t, GetExhCol(0)) = xNodeList.Item(i).ChildNodes.Item(0).InnerText
                            If Strings.Left(SYBEMEXCode, 4) = "APLL" And UCase(Sec) = "BOS" Then
                                ' Inserts a hyphen after the third character, e.g. "ABC1234"
                                ' becomes "ABC-1234".
                                ExhArr(t, GetExhCol(0)) = Strings.Left(xNodeList.Item(i).ChildNodes.Item(0).InnerText, 3) & "-" & Mid(xNodeList.Item(i).ChildNodes.Item(0).InnerText, 4)
                            End If
                            'v8.3.0.1 Added changes to get correct links display system number hyphen list in the section
                            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL") And Sec <> "TIO" Then
                                'v9.0.2.2 modified
                                ExhArr(t, GetExhCol(1)) = Trim(Field(xNodeList.Item(i).ChildNodes.Item(1).InnerText, "-", 1))
                                shp = Trim(Field(xNodeList.Item(i).ChildNodes.Item(1).InnerText, "-", 2))
                            Else
                                ExhArr(t, GetExhCol(1)) = xNodeList.Item(i).ChildNodes.Item(1).InnerText
                            End If
                            ExhArr(t, GetExhCol(2)) = shp
                            ExhArr(t, GetExhCol(3)) = "0.00"
                            ExhArr(t, GetExhCol(4)) = "0"
                            ExhArr(t, GetExhCol(5)) = "0"
                            ExhArr(t, GetExhCol(6)) = xNodeList.Item(i).ChildNodes.Item(2).InnerText
                            ExhArr(t, GetExhCol(7)) = "N"
                            'v7.5.0.1
                            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL") And Sec = "TIO" Then
                                'v9.1.0.3 changed to show application on tdbNav
                                ExhArr(t, GetExhCol(8)) = xNodeList.Item(i).ChildNodes.Item(3).InnerText
                            End If
                            ' Tags each online row with its section and the EXHT-EX type.
                            ExhArr(t, GetExhCol(10)) = Sec & "^" & "EXHT-EX"
                            tmp += 1
                        Next
                    End If
                Else
                    ' On a failed read ExhArr stays empty and the count stays 0. Only VRMErr
                    ' records the reason.
                    VRMErr = "Parse error = " & Prsd
                End If
                xDoc = Nothing
                Me.Enabled = True
            End If

            ' With no rows, the grid stays as cleared above.
            If ExhArr.UpperBound(1) >= 0 Then
                'v8.4.3.1 added thixto avoid problems of first two columns not being cleared out (just trying to clear rows as you cols were not an issue)
                UpdateTdbGrid(GrdExh, ExhArr)
                SetRow(GrdExh, 0, False, False)
            End If
            'v8.3.0.5 added grab for prd for 9 col add in this function
            If FiltArray Then
                ' RunLarge moves the 19 product-info columns from 11-29 to 16-34; each value is
                ' followed by "^".
                i = tmpGrd.Find(0, 44, prd, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                If i >= 0 Then
                    If Not RunLarge Then
                        For n = 11 To 29
                            mcat = String.Concat(mcat, tmpGrd(i, n), "^")
                        Next
                    Else
                        For n = 16 To 34
                            mcat = String.Concat(mcat, tmpGrd(i, n), "^")
                        Next
                    End If
                End If
            Else
                'v8.4.4
                i = prtGrd.Find(0, 44, prd, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                If i >= 0 Then
                    If Not RunLarge Then
                        For n = 11 To 29
                            mcat = String.Concat(mcat, prtGrd(i, n), "^")
                        Next
                    Else
                        For n = 16 To 34
                            mcat = String.Concat(mcat, prtGrd(i, n), "^")
                        Next
                    End If
                End If
            End If

            ' mcat ends in "^" whenever a product row was found, so even an all-blank row gives
            ' "^^^…" and is kept; dt is used only when no product row matched.
            If Trim(mcat) = String.Empty Then mcat = Trim(dt)
            PopProdInfo(Esupp1, mcat)
            If Esupp1.UpperBound(1) >= 0 Then 'v8.3.0.4
                UpdateTdbGrid(GrdPrtInfo, Esupp1)
                UpdateTdbGrid(GrdPrtInfoO, Esupp1)
            End If
            'Display description etc
            lblPFnd.Text = "Total parts found = " & tmp
            ' Records which system number is currently displayed.
            txtExhaust.Tag = txtExhaust.Text

        Catch excep As Exception
            ' Errors are reported under the module and method name. The writer, button and form
            ' are still restored in Finally.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep, "", False)
        Finally
            CloseWriter(Wstm, False)
            cmdDisplay.Enabled = True
            Me.Enabled = True
        End Try
    End Sub

    Private Sub cmdComp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdComp.Click
        Try
            'v8.4.1.0 fixed to ensure that when you open the form you can move via click into the grid above for a row of part details
            If tmpGrd.UpperBound(1) >= 0 Then
                UpdateTdbGrid(tdbParts2, tmpGrd)
                ' Selects the row at index 1 and focuses the grid so clicking moves through part
                ' rows.
                SetRow(tdbParts2, 1, True, True)
                tdbParts2.Focus()
            End If

            ' Places the comparison panel near the top-left corner and in front of other controls.
            frmImgComp.Top = CInt(TwipIt(10))
            frmImgComp.Left = CInt(TwipIt(10))
            frmImgComp.Visible = True
            frmImgComp.BringToFront()
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep, "", False)
        End Try
    End Sub

    Private Sub cmdStockMB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStockMB.Click
        Try
            ' Exits unless ApartGrd has at least two rows (upper bound 1 or more).
            If ApartGrd.UpperBound(1) < 1 Then Exit Sub
            If ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)) = String.Empty Then Exit Sub
            ACLink.APShowB214(ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)))
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep, "", False)
        End Try
    End Sub


    Private Sub cmdFback_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFback.Click
        Try
            Dim VehStr As String = String.Empty
            Dim prodstr As String = String.Empty
            Dim config As String = String.Empty
            Dim ml As Integer = -1
            If Not PrsGAr Is Nothing Then
                ml = PrsGAr.Find(0, 3, MForm.lblInfo.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            End If
            If ml >= 0 Then
                config = PrsGAr(ml, 0)
            End If
            Dim p As New FrmLogDetails
            p.xWhichScreen = 3
            ' With no registration details the vehicle is described as
            ' make^model^[submodel^]engine^year; otherwise the registration is passed instead.
            If Trim(VrmDets(0, 0)) = String.Empty Then
                VehStr = CurMake & "^" & CurModel
                If Trim(CurSMod) <> String.Empty Then
                    VehStr = VehStr & "^" & Trim(CurSMod)
                End If
                'v7.6.0.4
                VehStr = VehStr & "^" & Trim(CurEng)
                VehStr = VehStr & "^" & Trim(CurYear)
            Else
                'v8.3.0.0
                p.xRegN = Trim(MForm.cmbVrm.Text)
            End If
            'v8.1.3.1 added this if then
            If MForm.grdVRMnew.Visible = True Then
                p.xUseVrm = True
            Else
                p.xUseVrm = False
            End If
            ' A selected row carries part number and description. No row sends blanks in the
            ' same layout.
            If GetRow(tdbAPartInfo) <= ApartGrd.UpperBound(1) Then
                ' Layout: "make, model^^desc^part*vehicle*config*part*desc".
                prodstr = CurMake & ", " & CurModel & "^^" & ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3)) & "^" & ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)) & "*" & VehStr & "*" & config & "*" & ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)) & "*" & ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3))
            Else
                'v8.4.2.7 added config to end to be consistent with regular code
                prodstr = CurMake & ", " & CurModel & "^^" & String.Empty & "^" & String.Empty & "*" & VehStr & "*" & config & "*" & String.Empty & "*" & String.Empty
            End If
            p.xDataDetails = prodstr
            'led to believe this no longer needs to be used as used elsehwere to get VC, but for now pass it just in case
            p.xVehDetails = CurMake & "^" & CurModel & "^" & CurSMod & "^" & CurEng & "^" & CurYear
            p.ShowDialog()
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep, "", False)
        End Try
    End Sub

    Private Sub cmdEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEmail.Click
        Try
            Dim p As New frmEmail
            p.ShowDialog()
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep, "", False)
        End Try
    End Sub

    Private Sub cmdAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAll.Click
        Try
            Dim i As Integer
            ' Array and grid are set together so they stay in step. Grid rows are offset by the
            ' fixed header rows.
            For i = 0 To ExhArr.UpperBound(1)
                ExhArr(i, GetExhCol(9)) = "1"
                GrdExh.SetData(i + GrdExh.Rows.Fixed, GetExhCol(9), "1")
            Next
            GrdExh.Focus()
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep, "", False)
        End Try
    End Sub

    Private Sub cmdNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNone.Click
        Try
            Dim i As Integer
            For i = 0 To ExhArr.UpperBound(1)
                ExhArr(i, GetExhCol(9)) = "0"
                GrdExh.SetData(i + GrdExh.Rows.Fixed, GetExhCol(9), "0")
            Next
            GrdExh.Focus()
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep, "", False)
        End Try
    End Sub

End Class
End Namespace
