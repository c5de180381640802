Option Compare Text
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports System.Drawing
Imports System.Reflection
Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cmdDisplay_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim SBl As IO.StreamWriter = Nothing
        Dim SerTxt As String = String.Empty
        Dim StockTxt As String = String.Empty
        Dim I As Integer
        Dim Sp As Integer
        Dim Found As Integer
        Dim R As Integer

        Try
            Dim FilterData As String = String.Empty

            Globals.ImageUsing = String.Empty

            If Trim(txtExhaust.Text) = Trim(CStr(txtExhaust.Tag)) Then Exit Sub

            cmdDisplay.Enabled = False
            Esupp1.Clear()
            Esupp1.ReDim(0, -1, 0, 4)

            If lblVehDets.Text <> "Vehicle Details : ,  ,  ,  " Then
                If Globals.Field(CurImg, ".", 1) <> txtExhaust.Text Then
                    If Globals.Sec = "WAL" Then
                        CurImg = txtExhaust.Text & ".rle"
                    ElseIf Globals.Sec = "EEC" Then
                    Else
                        CurImg = txtExhaust.Text & ".gif"
                    End If
                End If
            Else
                CurImg = String.Empty
            End If

            If (lblVehDets.Text = "Vehicle Details : ,  ,  ,  ") Or (lblVehDets.Text = "Vehicle details : ") Then
                GetExSec()
            End If


            If Strings.Left(Globals.SYBEMEXCode, 5) = "UPART" And Globals.RunPrileriaOwnData Then
                GetExSec()
                Globals.Sec = "UXX"
                If InStr(CurImg, "/") <> 0 Then
                    CurImg = Globals.Field(CurImg, "/", 2)
                End If
            End If
            ExhArr = Globals.xArrayCOM.newXArrayDB()
            ExhArr.ReDim(-1, -1, 0, 8)
            GrdExh.Rows.Count = GrdExh.Rows.Fixed

            If (Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Or Globals.FoneECPAllowed) AndAlso Globals.Sec = "EJM" Then
                Globals.Sec = "TIO"
            End If

            If Globals.Sec <> "BOS" And Globals.Sec <> "TIO" And Globals.Sec <> "WAL" And Globals.Sec <> "MTS" And Globals.Sec <> "GXE" _
                             And Globals.Sec <> "UXX" And Globals.Sec <> "OGF" And Globals.Sec <> "EFZ" Then
                lblPFnd.Text = "Total parts found = 0"
                WebBrowser1.Navigate("about:blank")
                cmdDisplay.Enabled = True
                If Globals.SYBEMEXCode <> "EPS" And Globals.SYBEMEXCode <> "ECPLPL" Then    ' generate message showing not avail : for a selecte part in vrm
                    MsgBox("Exhaust system number not found.     ", MsgBoxStyle.Information, "System Number")
                    Exit Sub
                End If
            End If

            If Globals.Sec = "EFZ" And UCase(Strings.Right(txtExhaust.Text, 1)) = "A" Then
                CurImg = Replace(UCase(CurImg), "A.GIF", ".GIF")
            End If

            If Globals.NetDown = False Then
                SBl = Globals.OpenWriter(Globals.Path & Globals.Pcn & "v.html", False)
                If Globals.Sec = "WAL" Then
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    SBl.WriteLine("    <img src=" & Chr(34) & Globals.PicUrl & "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    Globals.ImageUsing = "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("</body>")
                    End If
                Else
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    If Strings.Left(Globals.SYBEMEXCode, 5) = "UPART" And Globals.RunPrileriaOwnData Then
                        SBl.WriteLine("    <img src=" & Chr(34) & "http://partimages.example/partimages/large/" & CurImg & Chr(34) & "></font></tr></td>")
                    Else
                        SBl.WriteLine("    <img src=" & Chr(34) & Globals.PicUrl & Replace(Globals.Sec, "OGF", "TIO") & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    End If
                    Globals.ImageUsing = Replace(Globals.Sec, "OGF", "TIO") & "/" & CurImg
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("</body>")
                    End If
                End If
                Globals.CloseWriter(SBl, True)
                WebBrowser1.Navigate(Globals.Path & Globals.Pcn & "v.html")
                Globals.DoingEvents = True
                Application.DoEvents()
                Globals.DoingEvents = False
            End If
            If UCase(Globals.Sec) = "BOS" Then
                SerTxt = "Bosal"
                If Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Then
                    SerTxt = "Northway Motor Factors"
                End If
            End If

            If UCase(Globals.Sec) = "TIO" Or UCase(Globals.Sec) = "OGF" Then
                SerTxt = "Klarius (Timax)"
                If Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Then
                    SerTxt = "Northway Motor Factors"
                End If
            End If
            If UCase(Globals.Sec) = "WAP" Or UCase(Globals.Sec) = "WAL" Then
                SerTxt = "Walker"
            End If
            If UCase(Globals.Sec) = "EFZ" Then
                SerTxt = "EuroFlo"
            End If
            lblPFnd.Text = "Total parts found = 0"
            If Globals.NetDown Then
                StockTxt = Globals.GetLocalData("SELECT part, [desc], quantity FROM Exhaustpart WITH (NOLOCK) WHERE [section] = " & Globals.Qte(Globals.Sec) & " AND systemno = " & Globals.Qte(txtExhaust.Text))
                If Trim(StockTxt) = String.Empty Then

                Else
                    For J = 0 To Globals.field_max(StockTxt, "#") - 1
                        ExhArr.AppendRows(1)
                        I = ExhArr.UpperBound(1)
                        ExhArr(I, GetExhCol(0)) = Globals.Field(Globals.Field(StockTxt, "#", J + 1), "~", 2)
                        ExhArr(I, GetExhCol(1)) = Globals.Field(Globals.Field(StockTxt, "#", J + 1), "~", 3)
                        ExhArr(I, GetExhCol(2)) = SerTxt
                        ExhArr(I, GetExhCol(3)) = "0.00"
                        ExhArr(I, GetExhCol(4)) = "0"
                        ExhArr(I, GetExhCol(5)) = "0"
                        ExhArr(I, GetExhCol(6)) = Globals.Field(Globals.Field(StockTxt, "#", J + 1), "~", 4)
                        ExhArr(I, GetExhCol(7)) = "N"
                        Sp = Sp + 1
                    Next
                End If
            Else
                If Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Or Globals.FoneECPAllowed Then
                    If Globals.Sec <> "TIO" Then
                        Globals.XmlUrl = Globals.MainUrl & "CWREP?UserName=" & Globals.UserName & "&Password=" & Enc.Encr(Globals.Password, False) & "&Mamc=" & Globals.SYBEMEXCode & "&Sg=" & Globals.Sec & "&Mfg=0&modl=0&Supp=" & Trim(txtExhaust.Text) & "&V=8&Lim=0"
                    Else
                        Globals.XmlUrl = Globals.MainUrl & "GetCustDatQ?UserName=" & Globals.UserName & "&Password=" & Enc.Encr(Globals.Password, False) & "&MAMc=" & txtExhaust.Text & "&V=46"
                    End If
                Else
                    Globals.XmlUrl = Globals.MainUrl & "GetExDets?SysNo=" & txtExhaust.Text & "&Sec=" & Replace(Globals.Sec, "OGF", "TIO")
                End If
                Globals.WriteAClog(" display exhaust start   - " & Timer)
                Dim ParseError As String = String.Empty
                Dim XmlDoc As New System.Xml.XmlDocument
                Dim ACNodes As System.Xml.XmlNodeList
                If GetRemoteXML(XmlUrl, XmlDoc, ParseError, 0) Then    ' this will be all nodes for the section
                    Sp = 0
                    If XmlDoc.GetElementsByTagName("AC").Count > 0 Then
                        ACNodes = XmlDoc.GetElementsByTagName("AC")
                        For I = 0 To ACNodes.Count - 1
                            ExhArr.AppendRows(1)
                            R = ExhArr.UpperBound(1)
                            ExhArr(R, GetExhCol(0)) = ACNodes.Item(I).ChildNodes(0).InnerText
                            If (Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Or Globals.FoneECPAllowed) And Globals.Sec <> "TIO" Then
                                ExhArr(R, GetExhCol(1)) = Trim(Globals.Field(ACNodes.Item(I).ChildNodes(1).InnerText, "-", 1))
                                SerTxt = Trim(Globals.Field(ACNodes.Item(I).ChildNodes(1).InnerText, "-", 2))
                            Else
                                ExhArr(R, GetExhCol(1)) = ACNodes.Item(I).ChildNodes(1).InnerText
                            End If
                            ExhArr(R, GetExhCol(2)) = SerTxt
                            ExhArr(R, GetExhCol(3)) = "0.00"
                            ExhArr(R, GetExhCol(4)) = "0"
                            ExhArr(R, GetExhCol(5)) = "0"
                            ExhArr(R, GetExhCol(6)) = ACNodes.Item(I).ChildNodes(2).InnerText
                            ExhArr(R, GetExhCol(7)) = "N"
                            If Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Or Globals.FoneECPAllowed Then
                                ExhArr(R, GetExhCol(8)) = ACNodes.Item(I).ChildNodes(3).InnerText
                            End If
                            Sp = Sp + 1
                        Next
                    End If
                    XmlDoc = Nothing
                Else
                    'nothing returned 
                    VRMErr = "Parse error = " & ParseError
                End If
                Globals.WriteAClog(" display exhaust end   - " & Timer)

            End If
            If ExhArr.UpperBound(1) >= 0 Then
                Globals.UpdateTdbGrid(GrdExh, ExhArr)
                Globals.SetRow(GrdExh, 0, False, False)
            End If
            Found = -1
            If Globals.FiltArray = True Then
                If Not Globals.TmpGrd Is Nothing Then Found = Globals.TmpGrd.Find(0, 4, Trim(txtExhaust.Text), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                If Found >= 0 Then
                    If Not Globals.RunLarge Then
                        For I = 11 To 29
                            FilterData = FilterData & Globals.TmpGrd(Found, I) & "^"
                        Next
                    Else
                        For I = 16 To 34
                            FilterData = FilterData & Globals.TmpGrd(Found, I) & "^"
                        Next
                    End If
                End If
            Else
                If Not Globals.PrtGrd Is Nothing Then Found = Globals.PrtGrd.Find(0, 4, Trim(txtExhaust.Text), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                If Found >= 0 Then
                    If Not Globals.RunLarge Then
                        For I = 11 To 29
                            FilterData = FilterData & Globals.PrtGrd(Found, I) & "^"
                        Next
                    Else
                        For I = 16 To 34
                            FilterData = FilterData & Globals.PrtGrd(Found, I) & "^"
                        Next
                    End If
                End If
            End If
            If Trim(FilterData) = String.Empty Then
                FilterData = Trim(dt)
            End If
            lblPFnd.Text = "Total parts found = " & Sp
            txtExhaust.Tag = txtExhaust.Text
            If Esupp1.UpperBound(1) >= 0 Then Globals.UpdateTdbGrid(GrdPrtInfo, Esupp1)

        Catch ex As Exception
            Globals.E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            cmdDisplay.Enabled = True
        End Try

    End Sub
    Private Sub cmdComp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SBl As IO.StreamWriter = Nothing
        Try
            If Globals.Field(CurImg, ".", 1) <> txtExhaust.Text Then
                If Globals.Sec = "WAL" Then
                    CurImg = txtExhaust.Text & ".rle"
                ElseIf Globals.Sec = "EEC" Then
                Else
                    CurImg = txtExhaust.Text & ".gif"
                End If
            End If
            If cmdComp.Text = "Comp/3" Then
                If Strings.Left(Globals.SYBEMEXCode, 5) = "UPART" Then
                    cmdExhaust.Left = 764
                    cmdExhaust.Height = cmdUse.Height
                    cmdExhaust.Top = cmdUse.Top
                    cmdUse.Left = 820
                    WebBrowser1.Width = 869
                End If
                cmdComp.Text = "Back/3"
                WebBrowser1.Height = 188
                WebBrowser1.Top = 310
                WebBrowser1.Navigate("about:blank")
                SBl = Globals.OpenWriter(Globals.Path & Globals.Pcn & "v.html", False)
                If Globals.Sec = "WAL" Then
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    SBl.WriteLine("    <img src=" & Chr(34) & Globals.PicUrl & "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("</body>")
                    End If
                Else
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    SBl.WriteLine("    <img src=" & Chr(34) & Globals.PicUrl & Replace(Globals.Sec, "OGF", "TIO") & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("</body>")
                    End If
                End If
                Globals.CloseWriter(SBl, True)
                WebBrowser1.Navigate(Globals.Path & Globals.Pcn & "v.html")
                Application.DoEvents()
                txtExsys2.Top = TwipIt(4700)
                txtExsys2.Left = TwipIt(600)
                txtExsys2.Text = Globals.Field(CurImg, ".", 1)
                txtExsys2.BringToFront()
                txtExsys2.Visible = True


                Me.FillGrid()
                tdbAPartInfo.Visible = False
                txtExhaust.Visible = False
                GrdExh.Visible = False
                GrdComp.Focus()
                CompareInfo()
            Else
                Esupp2.Clear()
                Esupp2.ReDim(-1, -1, 0, 0)
                GrdPrtInfo1.Rows.Count = 0
                cmdCompInfo.Text = "Info/5"
                cmdCompInfo.Visible = False
                GrdPrtInfo1.Visible = False
                txtExsys2.Visible = False
                SBl = Globals.OpenWriter(Globals.Path & Globals.Pcn & "v.html", False)
                If Globals.Sec = "WAL" Then
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    SBl.WriteLine("    <img src=" & Chr(34) & Globals.PicUrl & "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("</body>")
                    End If
                Else
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    SBl.WriteLine("    <img src=" & Chr(34) & Globals.PicUrl & Replace(Globals.Sec, "OGF", "TIO") & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    If Globals.ImageProp = 0 Then
                        SBl.WriteLine("</body>")
                    End If
                End If
                Globals.CloseWriter(SBl, True)
                Application.DoEvents()
                WebBrowser1.Navigate(Globals.Path & Globals.Pcn & "v.html")
                If Globals.UseAPGrid = True AndAlso Strings.Left(Globals.SYBEMEXCode, 4) <> "APLL" Then tdbAPartInfo.Visible = True
                txtExhaust.Visible = True

                txtExhaust.Visible = True
                GrdExh.Visible = True
                cmdComp.Text = "Comp/3"
                WebBrowser1.Height = 256
                WebBrowser1.Top = 241
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Globals.CloseWriter(SBl, False)
        End Try

    End Sub
    Private Sub cmdStockMB_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not ApartGrd Is Nothing Then
                If ApartGrd.UpperBound(1) < 0 Then Exit Sub
                If ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)) = String.Empty Then Exit Sub
                ACLink.APShowB214(ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)))
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdFback_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Dim SerialNumber As String = String.Empty
            Dim strData As String = String.Empty
            Dim logNumber As String = String.Empty
            Dim ind As Integer = -1
            Dim fwb As FrmLogDetails = New FrmLogDetails

            If Not Globals.PrsGAr Is Nothing Then
                ind = Globals.PrsGAr.Find(0, 3, MForm.lblInfo.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            End If
            If ind >= 0 Then logNumber = Globals.PrsGAr(ind, 0)
            If Trim(Globals.VrmDets(0, 0)) = String.Empty Then
                SerialNumber = Globals.CurMake & "^" & Globals.CurModel
                If Trim(Globals.CurSMod) <> String.Empty Then SerialNumber = SerialNumber & "^" & Trim(Globals.CurSMod)
                SerialNumber = SerialNumber & "^" & Trim(Globals.CurEng)
                SerialNumber = SerialNumber & "^" & Trim(Globals.CurYear)
            Else
                fwb.xRegN = Trim(MForm.txtVRM.Text)

            End If
            If MForm.grdVRMnew.Visible Then
                fwb.xUseVrm = True
            Else
                fwb.xUseVrm = False
            End If
            Dim I As Integer
            I = GetRow(tdbAPartInfo)
            If I <= ApartGrd.UpperBound(1) Then
                strData = Globals.CurMake & ", " & Globals.CurModel & "^" & "" & "^" & ApartGrd(I, Me.GetAPartCol(3)) & "^" & ApartGrd(I, GetAPartCol(0)) & "*" & SerialNumber & "*" & logNumber & "*" & ApartGrd(I, GetAPartCol(0)) & "*" & ApartGrd(I, GetAPartCol(3))
            Else
                strData = Globals.CurMake & ", " & Globals.CurModel & "^" & "" & "^" & "" & "^" & "" & "*" & SerialNumber & "*" & logNumber & "*" & "" & "*" & ""
            End If
            fwb.xDataDetails = strData

            fwb.xVehDetails = Globals.CurMake & "^" & Globals.CurModel & "^" & Globals.CurSMod & "^" & Globals.CurEng & "^" & Globals.CurYear
            fwb.ShowDialog()


        Catch ex As Exception
            Globals.E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub cmdCompInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CompareInfo()

    End Sub
End Class
End Namespace
