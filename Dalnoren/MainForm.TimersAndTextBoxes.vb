Option Compare Text

Imports System.IO
Imports System.Reflection.MethodBase
Imports System.Security
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Xml

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Events"

#Region "Timlbl Events"
    Private Sub TimLbl_Timer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimLbl.Tick
        Dim DummyDate As String
        Dim DummyXml1 As XmlDocument
        Try
            If RunBackupURL Then
                If (DateDiff("n", LastPriCheck, Format(Now, "HH:mm:ss", False)) + 1440) Mod 1440 >= CheckPriInterval Then
                    XmlUrl = OrigMainUrl & "GetLoginDEC?UName=" & UserName & "^" & Pcn & "&pword=" & Enc.Encr(Password, False)
                    WriteAClog(" try primary server start   - " & DateAndTime.Timer)

                    Dim PriDoc As New XmlDocument
                    Dim Terr As String = String.Empty
                    If GetRemoteXML(XmlUrl, PriDoc, Terr, 0) Then 'server available - Quit
                        Dim SYBEMEXName As String = "Autocat+"
                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                            SYBEMEXName = "EPS"
                        ElseIf SYBEMEXCode = "UPART" Then
                            SYBEMEXName = "UPART"
                        End If
                        Dim StrMsg As String = "The Primary Server is now available, " & SYBEMEXName & " will now shut down" & _
                            " - Please re-start " & SYBEMEXName & " to connect to the Primary Server    "
                        MsgBox(StrMsg, vbInformation, "Connect to Primary")
                        RemoveLogin()
                        Try
                            If File.Exists(Path & "TESTBACKUP") Then File.Delete(Path & "TESTBACKUP")
                        Catch ex As Exception
                        End Try
                        End
                    Else 'Server still not reachable - inform user
                        WriteAClog(" errcode   - " & DateAndTime.Timer & ",   " & Terr)
                        MsgBox(XmlUrl & " - " & "Primary Server still unavailable - next check will be in " _
                               & CheckPriInterval & " Minutes", vbInformation, "Primary Server")
                        LastPriCheck = Format(Now, "HH:mm:ss", False)
                        VRMErr = "Parse error = " & Terr
                    End If
                    WriteAClog(" try primary server end   - " & DateAndTime.Timer)
                End If

                'If not UPART then display next check time in the title bar
                If Not Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    'ECPL and EPS checking time interval on bar display mode
                    Text = field(Text, "* * * *  CHECK", 1) & "* * * *  CHECK INTERVAL = " & _
                    (CheckPriInterval - DateDiff("n", LastPriCheck, Format(Now, "HH:mm:ss", False))) & " Minutes"
                End If

                'Record backup log on this machine
                If RecordBackupLog = False Then
                    XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=0&Mfg=0&modl=0&Supp=" & PCname & "&V=100&Lim=0"
                    DummyXml1 = Nothing : DummyDate = String.Empty
                    GetRemoteXML(XmlUrl, DummyXml1, DummyDate, 0)
                    RecordBackupLog = True          'record log
                End If
            End If

            If CtrMsgS = 1 Then
                TmpMsg = lblMsg.Text
                TmpMsg = Mid(TmpMsg, 2, Len(TmpMsg)) & Strings.Left(TmpMsg, 1)
                lblMsg.Text = TmpMsg
            Else
                CtrMsgC += 1
                If CtrMsgC > field_max(CtrMsg, "-") Then CtrMsgC = 1
                TmpMsg = Trim$(field(CtrMsg, "-", CtrMsgC))
                lblMsg.Text = TmpMsg
                ADCtr = 40
            End If

            ADCtr += 1
            If ADCtr >= 40 Then
                CtrAdc += 1
                If CtrAdc > field_max(TmpAd, "~") Then CtrAdc = 1
                Dim TmpData As String = Trim$(field(TmpAd, "~", CtrAdc))
                Dim Tmperr1 As String = field(TmpData, "^", 1)
                Dim Tmperr2 As String = field(field(TmpData, "^", 2), "-", 1)
                Label1(11).Text = Tmperr1
                Label21.Text = Tmperr2
                ADCtr = 0
            End If

            VRMctr += 1
            If VRMctr >= 4000 Then
                VRMctr = 0
                If File.Exists(VRMPath & "lv.dl") Then
                    DummyDate = CStr(Date.ParseExact(VrmDate, "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentCulture).AddDays(1))
                    If CDate(DummyDate) <= Today Then
                        If File.Exists(VRMPath & "lv.lck") Then
                            DummyDate = FileDateTime(VRMPath & "lv.lck")
                            Do While File.Exists(VRMPath & "lv.lck")
                                System.Windows.Forms.Application.DoEvents()
                                If DateDiff("s", DummyDate, Now()) > 10 Then
                                    File.Delete(VRMPath & "lv.lck")
                                End If
                            Loop
                        End If
                        File.Create(VRMPath & "lv.lck").Close()
                        If File.Exists(VRMPath & "lv.dl") Then
                            DummyDate = CStr(CDate(field(FileDateTime(VRMPath & "lv.dl"), " ", 1)).AddDays(1))
                            If CDate(DummyDate) <= Today Then File.Delete(VRMPath & "lv.dl")
                        End If
                        File.Delete(VRMPath & "lv.lck")
                        VrmDate = Format(Now, "dd/MM/yyyy", False)
                    End If
                End If
            End If

            If Trim$(LastUsed) <> String.Empty Then
                If DateDiff("h", LastUsed, Now()) >= 3 Then  'after 3 hours
                    Call cmdQuit_Click(cmdQuit, New EventArgs)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region 'Timlbl Events

#Region "txtECPSC Events"
    Private Sub txtECPSC_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtECPSC1.Enter, txtECPSC0.Enter
        Dim Idx As Integer
        Try
            Idx = CInt(Int(Val(Mid$(sender.Name, 9))))
            txtECPSC(Idx).BackColor = Tab_On
            txtECPSC(Idx).SelectAll()
            lstSubGrp.SelectedIndex = -1
            lstPrgGrp.SelectedIndex = -1
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtECPSC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtECPSC1.KeyPress, txtECPSC0.KeyPress
        Dim frm As frmBuyersGuide
        Dim TmpIdx As Integer
        Try
            TmpIdx = CInt(Int(Val(Mid$(sender.Name, 9))))
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                cmdXref_Click(cmdXref, New EventArgs)
                frm = FindFormByName("frmBuyersGuide")
                If frm IsNot Nothing Then
                    frm.txtBuyPrt.Text = txtECPSC(TmpIdx).Text
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtECPSC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtECPSC1.Leave, txtECPSC0.Leave
        Try
            sender.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region 'txtECPSC Events

#Region "txtPrtFly Events"
    Private Sub txtPrtFly_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrtFly.Enter
        Try
            txtPrtFly.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                txtPrtFly.ForeColor = Color.White
                SetFontBold(txtPrtFly, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtPrtFly_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrtFly.KeyPress
        Dim swr As StreamWriter = Nothing
        Try
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                WebBrowser1.Navigate("about:blank")

                WriteAClog(" txtPrtFly.Text start   - " & DateAndTime.Timer)
                If SYBEMEXCode = "EPS" Then
                    If Len(txtPrtFly.Text) = 8 Then
                        GetApartPrices(txtPrtFly.Text, String.Empty)
                        Exit Sub
                    Else
                        If File.Exists(Path & "ecpvlg.html") Then File.Delete(Path & "ecpvlg.html")
                        XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=0&Mfg=0&modl=0&Supp=" & System.Net.WebUtility.UrlEncode(txtPrtFly.Text) & "&V=7&Lim=0"
                    End If
                ElseIf SYBEMEXCode = "ECPL" Then
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" & System.Net.WebUtility.UrlEncode(txtPrtFly.Text) & "&Up=6"
                ElseIf SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Then
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" & System.Net.WebUtility.UrlEncode(txtPrtFly.Text) & "&Up=7"
                Else
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" & System.Net.WebUtility.UrlEncode(txtPrtFly.Text) & "&Up=4"
                End If
                Dim xDoc As New XmlDocument
                Dim terr As String = String.Empty
                Dim xmlnodeL As XmlNodeList

                If GetRemoteXML(XmlUrl, xDoc, terr, 0) Then
                    If xDoc.GetElementsByTagName("AC").Count > 0 Then
                        xmlnodeL = xDoc.GetElementsByTagName("AC")
                        If xmlnodeL.Count >= 0 Then
                            If SYBEMEXCode = "EPS" Then
                                swr = OpenWriter(Path & "ecpv.html", False)
                                If ImageProp = 0 Then swr.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                                swr.WriteLine("    <img src=" & Chr(34) & PicUrl & "ecp/" & System.Net.WebUtility.HtmlEncode(Trim$(field(xmlnodeL.Item(0).InnerText, "^", 2))) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                                If ImageProp = 0 Then swr.WriteLine("</body>")
                                CloseWriter(swr, True)
                                WebBrowser1.Navigate(Path & "ecpv.html")
                                swr = OpenWriter(Path & "ecpvlg.html", False)
                                If ImageProp = 0 Then swr.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & " leftmargin=0 topmargin=0 bottommargin=0 rightmargin=0 >")
                                swr.WriteLine("<CENTER>")
                                swr.WriteLine("    <img src=" & Chr(34) & PicUrl & "ecp/large/" & System.Net.WebUtility.HtmlEncode(Trim$(field(xmlnodeL.Item(0).InnerText, "^", 2))) & Chr(34) & " alt=" & Chr(34) & System.Net.WebUtility.HtmlEncode(txtPrtFly.Text) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                                swr.WriteLine("</CENTER>")
                                If ImageProp = 0 Then swr.WriteLine("</body>")
                                CloseWriter(swr, True)
                            Else
                                If Trim$(field(xmlnodeL.Item(0).InnerText, "^", 6)) <> String.Empty Then LoadLargeImg(False, Trim$(field(xmlnodeL.Item(0).InnerText, "^", 6)), True)
                            End If
                        End If
                    End If

                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                        If xDoc.GetElementsByTagName("AC1").Count > 0 Then
                            xmlnodeL = xDoc.GetElementsByTagName("AC1")
                            If xmlnodeL.Count >= 0 Then
                                If SYBEMEXCode = "EPS" Then
                                    swr = OpenWriter(Path & "ecpv.html", False)
                                    If ImageProp = 0 Then swr.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                                    swr.WriteLine("    <img src=" & Chr(34) & PicUrl & System.Net.WebUtility.HtmlEncode(Trim$(xmlnodeL.Item(0).InnerText)) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                                    If ImageProp = 0 Then swr.WriteLine("</body>")
                                    CloseWriter(swr, True)
                                    WebBrowser1.Navigate(Path & "ecpv.html")
                                    swr = OpenWriter(Path & "ecpvlg.html", False)
                                    If ImageProp = 0 Then swr.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & " leftmargin=0 topmargin=0 bottommargin=0 rightmargin=0>")
                                    swr.WriteLine("    <img src=" & Chr(34) & PicUrl & "large/" & System.Net.WebUtility.HtmlEncode(Trim$(xmlnodeL.Item(0).InnerText)) & Chr(34) & " alt=" & Chr(34) & System.Net.WebUtility.HtmlEncode(txtPrtFly.Text) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                                    If ImageProp = 0 Then swr.WriteLine("</body>")
                                    CloseWriter(swr, True)
                                Else
                                    If Trim$(field(xmlnodeL.Item(0).InnerText, "^", 6)) <> String.Empty Then LoadLargeImg(False, Trim$(field(xmlnodeL.Item(0).InnerText, "^", 6)), True)
                                End If
                            End If
                        End If
                    End If
                Else
                    VRMErr = "Parse error = " & terr
                End If
                xmlnodeL = Nothing : xDoc = Nothing
                WriteAClog(" txtPrtFly.Text end   - " & DateAndTime.Timer)
                System.Windows.Forms.Application.DoEvents()
            End If
            If SYBEMEXCode = "EPS" Then cmdFull.Enabled = True
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        Finally
            CloseWriter(swr, False)
        End Try
    End Sub

    Private Sub txtPrtFly_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrtFly.Leave
        Try
            txtPrtFly.BackColor = Tab_Off
            SetFontBold(txtPrtFly, False)
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region 'txtPrtFly Events

#Region "txtPword Events"
    Private Sub txtPword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPword.Enter
        Try
            txtPword.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtPword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPword.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                cmdPWok_Click(cmdPWok, New EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtPword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPword.Leave
        Try
            txtPword.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region 'txtPword Events

#Region "txtSearch Events"
    Private Sub txtSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.Enter
        Try
            txtSearch.BackColor = Tab_On
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                txtSearch.ForeColor = Color.White
                SetFontBold(txtSearch, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                txtSearch.Enabled = False
                SubSearch()
                txtSearch.Enabled = True
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtSearch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.Leave
        Try
            txtSearch.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region 'txtSearch Events

#Region "txtYr Events"
    Private Sub txtYr_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYr.Enter
        Try
            txtYr.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtYr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYr.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                lstSelYear.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region 'txtYr Events

#End Region 'Events

End Class
End Namespace
