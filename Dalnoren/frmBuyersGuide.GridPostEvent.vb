' Handles a post event from the buyers guide grid, tdbBuyG, by acting on the selected row of
' MForm._BuyG according to MsgId, the current mode shown in fraBuy.Text and SYBEMEXCode. With
' MsgId 2 it either re-runs the guide as a cross reference for the row's part or copies the row's
' vehicle and product group into MForm's selection combos and closes the guide. Otherwise it may
' fetch product information, load ACR prices, fill MForm._ApartGrd from PriceFileArr and show a
' small image preview in WebBrowser1. Option Compare Text makes every string comparison and InStr
' in this file case-insensitive, including the mode and code checks.
Option Compare Text

Imports System.Math
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports C1.Win.C1FlexGrid
Imports System.Security.Permissions
Imports System.IO.Ports
Imports System.Drawing.Imaging
Imports System.Reflection
Imports XArrayDBObject

Imports Autocat.Globals

Namespace Dalnoren
Partial Public Class frmBuyersGuide
    Inherits System.Windows.Forms.Form

#Region "BuyersGuideMethods"

    ''' <summary>
    ''' Every early Exit Sub still runs the Finally block, so the image writer is closed on all
    ''' paths.
    ''' </summary>
    Private Sub tdbBuyG_PostEvent(ByVal MsgId As Integer)
        Dim c As Integer
        Dim sr As StreamWriter = Nothing
        Try
            Dim EI As String

            Dim Tmp = String.Empty
            ' A grid whose first column carries this caption is showing a loaded cross reference
            ' message, not guide rows, so there is nothing to act on.
            If tdbBuyG.Cols(0).Caption = "Suppliers Cross Reference Data Loaded" Then
                Exit Sub
            End If


            ' Nothing to do when the grid has only fixed rows or no data row is current.
            If tdbBuyG.Rows.Count <= tdbBuyG.Rows.Fixed Then
                Exit Sub
            ElseIf tdbBuyG.Row <= 0 Then
                Exit Sub
            End If


            ' GetRow(tdbBuyG) is used below as the first index into MForm._BuyG, so a row past its
            ' upper bound would index out of range.
            If MForm._BuyG.UpperBound(1) < GetRow(tdbBuyG) Then
                Exit Sub
            End If
            ' MsgId 2 selects the row outright, and every branch inside it ends with Exit Sub.
            If MsgId = 2 Then

                ' For these three codes, a cross reference list is handed to MForm's part info
                ' handling instead. The source is reversed: _BuyG when both cross reference combos
                ' are blank, otherwise BuygTmp.
                If ((SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And fraBuy.Text = "Cross Reference") Then
                    'If using screen resulting from partinfo search - REVERSE FROM NORMAL
                    If Trim(cmbXrefSupp.Text) = String.Empty And Trim(cmbXrefProd.Text) = String.Empty Then
                        If UCase(MForm._BuyG(GetRow(tdbBuyG), 1)) = "EURO CAR PARTS" Then
                            MForm.GetApartPrices(MForm._BuyG(GetRow(tdbBuyG), 0), String.Empty)
                        End If
                        MForm.Click_tdbAPartInfo()
                        Exit Sub
                    Else
                        ' Because of Option Compare Text, this match ignores case just like the
                        ' UCase comparison above.
                        If BuygTmp(GetRow(tdbBuyG), 1) = "Euro Car Parts" Then
                            MForm.GetApartPrices(BuygTmp(GetRow(tdbBuyG), 0), String.Empty)
                        End If
                        MForm.Click_tdbAPartInfo()
                        Exit Sub

                    End If
                End If

                ' Drills into the selected cross reference. The current part is kept in lblXref,
                ' the guide is reset, and the row's column 1 part number is displayed, with
                ' cmdBack offering a return.
                If fraBuy.Text = "Cross Reference" Then

                    lblXref.Text = txtBuyPrt.Text
                    cmdXbuy.Enabled = False
                    Click_cmdBuyGuide()
                    txtBuyPrt.Text = MForm._BuyG(GetRow(tdbBuyG), 1)
                    cmdDisBuy.PerformClick()
                    cmdBack.Visible = True
                    If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" And SYBEMEXCode <> "ECPLPL" Then
                        cmdPrint.Visible = True
                    End If

                    Exit Sub
                Else

                    ' An existing VRM selection would conflict with the row's vehicle, so the user
                    ' must agree to clear it. Answering No leaves everything untouched.
                    If Trim(MForm.cmbVrmLast.Text) <> String.Empty Then
                        If MsgBox("Do you want to clear the VRM details and populate with this application?    ", vbYesNo + vbQuestion, "Clear VRM") = vbNo Then
                            Exit Sub
                        Else
                            MForm.cmbVrmLast.SelectedIndex = -1
                            MForm.cmbVrmLast.Tag = String.Empty
                            MForm.cmbMake.SelectedIndex = -1
                            MForm.cmbMod.Items.Clear()
                            MForm.cmbSubMod.Items.Clear()
                            MForm.cmbEng.Items.Clear()
                            MForm.lstSelEng.Items.Clear()
                            MForm.lstSelEng.Items.Clear()
                            MForm.cmbYear.Items.Clear()
                            MForm.VRMGrid.Visible = False
                        End If
                    End If

                    ' Order matters because each Get call fills the next combo from the one just
                    ' set: make, then models, sub models, engines and years. Column 7 holds
                    ' caret-separated parts; for example "M1^S2^1.6^2004^K12" gives model M1, sub
                    ' model S2, engine 1.6, year 2004 and lookup key K12.
                    With MForm
                        SetCombo(.cmbMake, MForm._BuyG(GetRow(tdbBuyG), 0), False, False)
                        GetModel()
                        SetCombo(.cmbMod, field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 1), False, False)
                        GetSubModel()
                        If Trim(field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 2)) <> String.Empty AndAlso .cmbSubMod.Items.Count >= 0 Then
                            If InList(.cmbSubMod, Trim(field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 2)), False) Then
                                .cmbSubMod.Text = Trim(field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 2))
                                SetCombo(.cmbSubMod, Trim(field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 2)), False, False)
                            End If
                            GetEng()
                        End If
                        ' The engine part goes through Format with a "0.0" pattern so that it can
                        ' match the engine entries listed in cmbEng.
                        SetCombo(.cmbEng, Format(field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 3), "0.0", False), False, False)
                        GetYears()
                        ' If the row's year is not offered, the last year in the list is chosen
                        ' instead, when any exist.
                        If InList(.cmbYear, field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 4), False) Then
                            .cmbYear.Text = field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 4)
                        Else
                            If MForm.cmbYear.Items.Count > 0 Then MForm.cmbYear.SelectedIndex = MForm.cmbYear.Items.Count - 1
                        End If

                        ' Product and sub group come from Globals.PrsGAr, where column 0 is the
                        ' program group, 2 the sub group, 3 a key and 4 a code field searched for
                        ' column 9 of the row.
                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                            .txtECPSC0.Enabled = False
                            c = -1

                            ' Looks for an exact match of column 9 in PrsGAr column 4 first. The
                            ' scan below accepts the code anywhere inside column 4.
                            c = Globals.PrsGAr.Find(0, 4, MForm._BuyG(GetRow(tdbBuyG), 9), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                            If c >= 0 Then
                                SetCombo(.lstPrgGrp, Globals.PrsGAr(c, 0), False, False)
                                SetCombo(.lstSubGrp, Globals.PrsGAr(c, 2), False, False)
                            Else
                                ' Linear scan that stops at the first PrsGAr row whose column 4
                                ' contains the code. If none does, the group combos stay as they
                                ' were.
                                Dim e As Integer
                                e = -1
                                c = -1
                                Tmp = String.Empty
                                e = Globals.PrsGAr.UpperBound(1)
                                c = 0
                                Do While c <= e
                                    'symcode for eps
                                    If InStr(Globals.PrsGAr(c, 4), MForm._BuyG(GetRow(tdbBuyG), 9)) <> 0 Then
                                        Tmp = "FOUND"
                                        SetCombo(.lstPrgGrp, Globals.PrsGAr(c, 0), False, False)
                                        Application.DoEvents()
                                        SetCombo(.lstSubGrp, Globals.PrsGAr(c, 2), False, False)
                                        Application.DoEvents()
                                        Exit Do
                                    End If
                                    c = c + 1
                                Loop

                            End If
                        Else
                            Dim e As Integer
                            Dim d As Integer
                            d = -1
                            e = -1
                            EI = String.Empty
                            e = Globals.PrsGAr.UpperBound(1)
                            d = 0
                            ' Same substring scan for all other codes; EI becomes "FOUND" on a
                            ' hit, which skips both fallbacks.
                            Do While d <= e
                                'general
                                If InStr(Globals.PrsGAr(d, 4), MForm._BuyG(GetRow(tdbBuyG), 9)) <> 0 Then
                                    EI = "FOUND"

                                    SetCombo(.lstPrgGrp, Globals.PrsGAr(d, 0), False, False)
                                    SetCombo(.lstSubGrp, Globals.PrsGAr(d, 2), False, False)
                                    Exit Do
                                End If
                                d = d + 1
                            Loop

                            'If no code found to set the prog and subgroup - try again using the symbol code
                            If EI = String.Empty Then
                                EI = Trim(MForm._BuyG(GetRow(tdbBuyG), 9))
                                e = -1
                                e = Globals.PrsGAr.Find(0, 3, Trim(field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 5)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                Do While e >= 0
                                    If Globals.PrsGAr(e, 4) = String.Empty Then
                                        SetCombo(.lstPrgGrp, Globals.PrsGAr(e, 0), False, False)
                                        SetCombo(.lstSubGrp, Globals.PrsGAr(e, 2), False, False)

                                        Exit Do
                                    Else
                                        ' Moves the search start past the rejected row before
                                        ' calling Find again. Otherwise the same row would be
                                        ' returned forever.
                                        If (e + 1) < Globals.PrsGAr.UpperBound(1) Then
                                            e = e + 1
                                            e = Globals.PrsGAr.Find(e, 3, Trim(field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 5)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                        Else
                                            e = -1
                                        End If

                                    End If
                                Loop
                            End If

                            'If no code found to set the prog and subgroup - try again using the symbol code
                            If EI = String.Empty Then
                                ' Second fallback. The program group comes from the first key
                                ' match, and the sub group from the first row whose column 4
                                ' contains EI. If no such row exists, it falls back to the key
                                ' match row itself when its column 4 contains EI.
                                e = -1
                                e = Globals.PrsGAr.Find(0, 3, Trim(field(MForm._BuyG(GetRow(tdbBuyG), 7), "^", 5)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                If e >= 0 Then
                                    EI = Trim(MForm._BuyG(GetRow(tdbBuyG), 9))
                                    SetCombo(.lstPrgGrp, Globals.PrsGAr(e, 0), False, False)
                                    Dim lastpos As Integer = e
                                    e = -1
                                    e = Globals.PrsGAr.UpperBound(1)
                                    d = 0
                                    Do While d <= e
                                        If InStr(Globals.PrsGAr(d, 4), EI) <> 0 Then
                                            SetCombo(.lstSubGrp, Globals.PrsGAr(d, 2), False, False)
                                            EI = "FOUND"
                                            Exit Do
                                        End If
                                        d = d + 1
                                    Loop
                                    If EI <> "FOUND" Then
                                        If InStr(Globals.PrsGAr(lastpos, 4), EI) <> 0 Then
                                            SetCombo(.lstSubGrp, Globals.PrsGAr(lastpos, 2), False, False)
                                        End If
                                    End If


                                End If
                            End If

                        End If
                    End With
                    ' Records the final vehicle selection in the Cur fields. A blank engine is
                    ' stored as "0", and fuel is always reset.
                    CurMake = MForm.cmbMake.Text
                    CurModel = MForm.cmbMod.Text
                    CurSMod = MForm.cmbSubMod.Text
                    CurEng = MForm.cmbEng.Text
                    CurYear = MForm.cmbYear.Text
                    CurFuel = String.Empty
                    If MForm.cmbEng.Text = String.Empty Then CurEng = "0"
                    ' Closing the guide finishes the selection; nothing after this runs for MsgId
                    ' 2.
                    cmdBuyClose.PerformClick()
                    Exit Sub
                End If
            End If

            'REQUEST PRODUCT INFO
            If MForm._BuyG.UpperBound(1) >= GetRow(tdbBuyG) Then
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" And SYBEMEXCode <> "ECPLPL" Then
                    If fraBuy.Text = "Buyers Guide" Then
                        If MForm._BuyG.UpperBound(1) < GetRow(tdbBuyG) Then Exit Sub
                        ' Requests product information for the row's column 10 value from the
                        ' remote service, with the user name and the password passed through
                        ' Enc.Encr.
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & MForm._BuyG(GetRow(tdbBuyG), 10) & "&V=64"

                        Dim XmlDocument As New XmlDocument
                        Dim XMLnNodes As XmlNodeList
                        Dim ErrStr As String = String.Empty

                        ' Only the first AC element's text is kept. On a failed request VRMErr
                        ' records the error and Tmp stays empty, so PopProdInfo receives an empty
                        ' string.
                        If GetRemoteXML(XmlUrl, XmlDocument, ErrStr, 0) Then
                            Tmp = String.Empty
                            If XmlDocument.ChildNodes(1).ChildNodes.Count > 0 Then
                                XMLnNodes = XmlDocument.GetElementsByTagName("AC")
                                If XMLnNodes.Count > 0 Then Tmp = XMLnNodes.Item(0).InnerText
                            End If
                        Else
                            VRMErr = "Parse error = " & ErrStr
                        End If
                        XMLnNodes = Nothing
                        XmlDocument = Nothing
                        If ProdInfoBuy Is Nothing Then ProdInfoBuy = xArrayCOM.newXArrayDB()
                        ' Empties ProdInfoBuy to zero rows with columns 0 to 3 before PopProdInfo
                        ' refills it, so results from an earlier row never remain.
                        ProdInfoBuy.ReDim(-1, -1, 0, 3)
                        PopProdInfo(ProdInfoBuy, Tmp)
                        ' Shrinks the guide grid to make room for the product grid below it.
                        ' Positions are given in twips and converted by TwipIt.
                        tdbBuyG.Height = TwipIt(1860)
                        tdbProdBuy.Top = TwipIt(2580)
                        tdbProdBuy.Left = TwipIt(3360)
                        lblBuyRFnd.Left = TwipIt(8100)
                        tdbProdBuy.Visible = True
                        Globals.UpdateTdbGrid(tdbProdBuy, ProdInfoBuy)
                    End If
                End If
            End If
            ' When cmdDisc is showing and ApartLink is on, ACR prices are requested for the row's
            ' column 1 part, with column 10 passed along.
            If cmdDisc.Visible = True Then
                Dim Website As String = MForm._BuyG(GetRow(tdbBuyG), 10)
                'GET ACR LINK
                If ApartLink = True Then
                    MForm.GetApartPrices(MForm._BuyG(GetRow(tdbBuyG), 1), Website)
                End If
                'END Get ACR LINK
            End If

            If UsePriceFA Then
                If MForm._ApartGrd Is Nothing Then MForm._ApartGrd = xArrayCOM.newXArrayDB()
                ' Clears _ApartGrd to zero rows and 16 columns, then appends one row for every
                ' PriceFileArr row whose column 0 equals the trimmed part number in txtBuyPrt.
                MForm._ApartGrd.ReDim(-1, -1, 0, 15)
                Dim i As Integer = -1
                Dim J As Integer = -1

                If Trim(txtBuyPrt.Text) <> String.Empty Then
                    i = PriceFileArr.Find(0, 0, Trim(txtBuyPrt.Text), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    Do While i >= 0
                        MForm._ApartGrd.AppendRows(1)
                        J = MForm._ApartGrd.UpperBound(1)
                        MForm._ApartGrd(J, 0) = CStr(PriceFileArr(i, 0))
                        MForm._ApartGrd(J, 1) = CStr(PriceFileArr(i, 1))
                        ' Source columns 2 and 3 are written crossed into grid columns 3 and 2,
                        ' each formatted with a "0.00" pattern.
                        MForm._ApartGrd(J, 3) = Format(CStr(PriceFileArr(i, 2)), "0.00", False)
                        MForm._ApartGrd(J, 2) = Format(CStr(PriceFileArr(i, 3)), "0.00", False)
                        MForm._ApartGrd(J, 4) = CStr(PriceFileArr(i, 4))
                        ' Each repeat starts Find one row past the last hit, and the loop ends
                        ' when Find returns a negative index or the last row has been matched.
                        If (i + 1) <= PriceFileArr.UpperBound(1) Then i = PriceFileArr.Find(i + 1, 0, Trim(txtBuyPrt.Text), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING) Else i = -1
                    Loop
                End If
            End If

            ' On the small layout the image preview appears only when column 5 was clicked. Any
            ' other column at most copies the part number and stops.
            If Not RunLarge Then
                If tdbBuyG.Col <> 5 Then
                    If fraBuy.Text = "Cross Reference" Then
                        If SelectTopLine > 0 Then
                            If Strings.Left(SYBEMEXCode, 5) <> "UPART" Then txtBuyPrt.Text = MForm._BuyG(GetRow(tdbBuyG), 1)
                        End If
                    End If
                    Exit Sub
                End If

            End If
            ' Column 6 holds a tilde-separated image reference, and only its first part is used.
            ' An empty column 6 falls through to the Else branch, which hides the preview.
            If MForm._BuyG(GetRow(tdbBuyG), 6) <> String.Empty And SYBEMEXCode <> "ECPLPL" And SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" And SYBEMEXCode <> "ECPLPL" Then
                ' Writes a one-image HTML page to Path & Pcn & "v.html", which WebBrowser1 then
                ' loads. HtmlEncode escapes the image source for the attribute.
                sr = OpenWriter(Path & Pcn & "v.html", False)

                ' With ImageProp 0 the page is wrapped in a body that suppresses the context menu.
                If ImageProp = 0 Then
                    sr.WriteLine("<body oncontextmenu=" & ControlChars.Quote & "return false" & ControlChars.Quote & ">")
                End If

                If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                    ' For UPART codes with RunPrileriaOwnData, a reference containing a slash is
                    ' taken as a path under PicUrl; otherwise it is a bare file name under the
                    ' fixed small image folder.
                    If InStr(field(MForm._BuyG(GetRow(tdbBuyG), 6), "~", 1), "/") <> 0 Then
                        sr.WriteLine("    <img src=" & ControlChars.Quote & System.Net.WebUtility.HtmlEncode(PicUrl & field(MForm._BuyG(GetRow(tdbBuyG), 6), "~", 1)) & ControlChars.Quote & " hspace = " & ControlChars.Quote & "0" & ControlChars.Quote & ControlChars.Quote & "></font></tr></td>")


                    Else
                        sr.WriteLine("    <img src=" & ControlChars.Quote & "http://images.example/partimages/small/" & System.Net.WebUtility.HtmlEncode(field(MForm._BuyG(GetRow(tdbBuyG), 6), "~", 1)) & ControlChars.Quote & " hspace = " & ControlChars.Quote & "0" & ControlChars.Quote & ControlChars.Quote & "></font></tr></td>")

                    End If

                Else

                    sr.WriteLine("    <img src=" & ControlChars.Quote & System.Net.WebUtility.HtmlEncode(PicUrl & field(MForm._BuyG(GetRow(tdbBuyG), 6), "~", 1)) & ControlChars.Quote & " hspace = " & ControlChars.Quote & "0" & ControlChars.Quote & ControlChars.Quote & "></font></tr></td>")
                End If

                If ImageProp = 0 Then
                    sr.WriteLine("</body>")
                End If

                ' The file must be closed before Navigate, or the browser could read an unflushed
                ' page.
                CloseWriter(sr, True)

                ' ImageUsing keeps the same file name under "large/".
                ImageUsing = "large/" & field(MForm._BuyG(GetRow(tdbBuyG), 6), "~", 1)
                Application.DoEvents()

                ' Hides MForm's own preview so that only this form's browser and full-view button
                ' are visible.
                MForm.WebBrowser1.Visible = False
                MForm.cmdFull.Visible = False

                WebBrowser1.Visible = True
                cmdFull.Visible = True
                WebBrowser1.Navigate(Path & Pcn & "v.html")
                ' The preview is 229 by 155 pixels. In the large layout it sits just right of the
                ' grid; otherwise it is moved to a fixed twip position.
                WebBrowser1.Width = 229
                WebBrowser1.Top = tdbBuyG.Top - 5
                WebBrowser1.Height = 155
                If RunLarge Then
                    picCross.Visible = False
                    WebBrowser1.Left = tdbBuyG.Left + tdbBuyG.Width
                Else
                    WebBrowser1.Left = TwipIt(567)
                    WebBrowser1.Top = TwipIt(333)
                End If
                ' cmdFull is anchored to the preview's bottom-left corner and picCross to its
                ' top-left, so both follow the browser's final position.
                cmdFull.Top = WebBrowser1.Top + WebBrowser1.Height - cmdFull.Height
                cmdFull.Left = WebBrowser1.Left + 2
                WebBrowser1.Visible = True
                picCross.Visible = True
                cmdFull.Visible = True
                WebBrowser1.BringToFront()
                cmdFull.Enabled = True
                cmdFull.BringToFront()
                MForm.cmdIMGRec.BringToFront()
                picCross.Top = WebBrowser1.Top + 2
                picCross.Left = WebBrowser1.Left + 2
                picCross.Visible = True
                picCross.BringToFront()


            Else
                ' With no image, the preview controls are hidden, except under the three codes
                ' above, which leave them as they are.
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" And SYBEMEXCode <> "ECPLPL" Then
                    WebBrowser1.Visible = False
                    picCross.Visible = False
                    cmdFull.Visible = False
                End If

            End If

            ' In cross reference mode with SelectTopLine set, the row's column 1 part is shown in
            ' txtBuyPrt, except for UPART codes.
            If fraBuy.Text = "Cross Reference" Then
                If SelectTopLine > 0 Then
                    If Strings.Left(SYBEMEXCode, 5) <> "UPART" Then txtBuyPrt.Text = MForm._BuyG(GetRow(tdbBuyG), 1)
                End If
            End If
        Catch ex As Exception
            ' Errors go to E7000, tagged with ModuleName and this method's name, and are not
            ' rethrown.
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, String.Empty, False)
        Finally
            ' Runs on every exit, whether by Exit Sub, normal completion or an exception. sr may
            ' still be Nothing when no page was written.
            CloseWriter(sr, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
