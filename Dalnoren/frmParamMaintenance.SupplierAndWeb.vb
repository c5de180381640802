Option Compare Text

Imports System.IO
Imports System.Xml

Namespace Dalnoren
Partial Public Class frmParamMaintenance
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents fraVALLERO As System.Windows.Forms.GroupBox

#Region "Auotcat"

#Region "Update Web"

    Private Sub UpdateWeb()
        Dim swu As StreamWriter = Nothing
        Dim strInString As String
        Dim strsname As String
        Dim straddy As String
        Dim strXML As String
        Const XMLSubTag As Integer = 0
        Const XMLTag As Integer = 0
        Dim TagData(3, 1) As String

        Try
            cmdUpdate.Enabled = False

            WebSadd.Clear()
            WebSadd.ReDim(0, 0, 0, 2)
            strInString = Format(Now(), "ddMMyyyy HHmm", False)

            swu = OpenWriter(Path & "ws.dl", False)
            swu.WriteLine(strInString)
            For i As Integer = 0 To lstWeb.Items.Count() - 1
                straddy = [Field](lstWeb.Items(i), Chr(160), 1) & Chr(160) & Trim$([Field](lstWeb.Items(i), Chr(160), 2))
                WebSadd(WebSadd.UpperBound(1), 0) = [Field](lstWeb.Items(i), Chr(160), 1)
                WebSadd(WebSadd.UpperBound(1), 1) = Trim$([Field](lstWeb.Items(i), Chr(160), 2))
                WebSadd.AppendRows(1)
                swu.WriteLine(Encr(straddy, True))
            Next i
            CloseWriter(swu, True)
            XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & strInString & "&Mchn=MAMWEBU"
            GetRemoteXML(XmlUrl, Nothing, "", 0)
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password, False) & _
                     "&MAMc=" & SYBEMEXCode & "&V=30"
            GetRemoteXML(XmlUrl, Nothing, "", 0)
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False


            'Update Webstes with ACW call.
            Dim strURL As String
            strURL = MainUrl
            Dim strData As String = String.Empty


            strURL = [Field](strURL, "//", 2)
            strURL = "https://" & [Field](strURL, "/", 2) & "/acweb/"

            strXML = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbNewLine
            strXML &= "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbNewLine
            strXML &= "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbNewLine
            strXML &= "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbNewLine
            strXML &= "  <soap:Body>" & vbNewLine
            strXML &= "    <UpdateSuppWeb xmlns=" & Chr(34) & "https://www.partsservice.example/services/ACWeb/" & Chr(34) & ">" & vbNewLine
            strXML &= "      <prfs>" & vbNewLine
            strXML &= "          <CustomerID>" & SYBEMEXCode & "</CustomerID>" & vbNewLine
            strXML &= "          <emails>" & vbNewLine
            For i As Integer = 0 To lstWeb.Items.Count() - 1
                strsname = Trim$([Field](lstWeb.Items(i), Chr(160), 1))
                straddy = Trim$([Field](lstWeb.Items(i), Chr(160), 2))
                strXML &= "            <SuppEmail>" & vbNewLine
                strXML &= "              <sname>" & strsname & "</sname>" & vbNewLine
                strXML &= "              <email>" & straddy & "</email>" & vbNewLine
                strXML &= "            </SuppEmail>" & vbNewLine
            Next i
            strXML &= "          </emails>" & vbNewLine
            strXML &= "      </prfs>" & vbNewLine
            strXML &= "    </UpdateSuppWeb>" & vbNewLine
            strXML &= "  </soap:Body>" & vbNewLine
            strXML &= "</soap:Envelope>" & vbNewLine
            strXML = Replace(strXML, "&", "amp;")

            TagData(XMLSubTag, XMLTag) = "Host"
            TagData(XMLSubTag, XMLTag + 1) = "www.partsservice.example"
            TagData(XMLSubTag + 1, XMLTag) = "Content-Type"
            TagData(XMLSubTag + 1, XMLTag + 1) = "text/xml; charset=utf-8"
            TagData(XMLSubTag + 2, XMLTag) = "Content-Length"
            TagData(XMLSubTag + 2, XMLTag + 1) = Len(strXML)
            TagData(XMLSubTag + 3, XMLTag) = "SOAPAction"
            TagData(XMLSubTag + 3, XMLTag + 1) = "https://www.partsservice.example/services/ACWeb/UpdateSuppWeb"

            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False

            Dim strerror As String = String.Empty
            Dim strpageFailureStatus As String = String.Empty
            Dim strpageFailureResponse As String = String.Empty

            If Not PostWS(strXML, TagData, "https://www.partsservice.example/ACWeb/acweb.asmx", "POST", strerror, strpageFailureStatus, strpageFailureResponse) Then
                MsgBox("Please contact Contoso Technical Support and quote : Supplier Web Address Update. " & strpageFailureStatus & " " & strpageFailureResponse)
                Exit Sub
            End If
            MsgBox("Supplier Websites have been updated.         ", vbInformation, "Complete")

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            cmdUpdate.Enabled = True
            CloseWriter(swu, True)
        End Try

    End Sub

#End Region

#Region "Update VALLERO PARAMETERS"

    Private Sub UpdateVALLERO()
        Dim swu As StreamWriter = Nothing

        Try
            Me.Cursor = Cursors.WaitCursor
            cmdUpdate.Enabled = False
            cmdQuit.Enabled = False
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                VALLEROSysID = txtECPID.Text
                ECPpwd = txtECPPW.Text
                ECPurl = txtKURL.Text
                XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & chkUpd.Checked & "^" &
                         chkShAll.Checked & "^" & chkMSG.Checked & "^" & chkMsgScroll.Checked & "^" &
                         chkCompCol.Checked & "^" & VALLEROSysID & "^" & ECPpwd & "^" &
                         ECPurl & "^" & chkNotes.Checked & "^" & chkExplorer.Checked & "^" & _
                         chkOther.Checked & "^" & chkImg.Checked & "^" & chkFPS.Checked & "^" & _
                         chkInclude.Checked & "^" & UpartUseHPIVRM & "^" & chkShowNote.Checked & "&Mchn=MAMONLY"
                GetRemoteXML(XmlUrl, Nothing, "", 0)
                If Trim(txtMCHUrl.Text) <> String.Empty Then
                    swu = OpenWriter(Path & "ECPU.dl", False)

                    swu.WriteLine(txtMCHUrl.Text)
                    swu.WriteLine(chkLOCAL.Checked)
                    CloseWriter(swu, True)
                End If
            Else
                WriteParams("GNAME=" & txtECPID.Text)
            End If
            MsgBox("VALLERO Parameter Update Complete             ", vbInformation, "VALLERO Parameter Setup")

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            cmdUpdate.Enabled = True
            cmdQuit.Enabled = True
            Me.Cursor = Cursors.Default
            CloseWriter(swu, True)
        End Try

    End Sub

#End Region

#Region "Update Supplier Information"

    '************************************************************************************************
    'Sub:           UpdateSupplierInformation()
    '
    'Description:   Saves the Local Array (SinfARu) with the edits made by the 
    '               user during this session and sends them to the web service
    '************************************************************************************************

    Private Sub UpdateSupplierInformation()
        Dim swu As StreamWriter = Nothing
        Dim strOut As String
        Dim strInString As String
        Dim strXML As String
        Dim strnote As String
        Const XMLSubTag As Integer = 0
        Const XMLTag As Integer = 0
        Dim TagData(3, 1) As String

        Try
            cmdUpdate.Enabled = False
            strOut = "00"
            Me.Cursor = Cursors.WaitCursor
            If Trim$(strOut) <> Trim$(SINFver) Then
                If File.Exists(Path & "lsi.lck") Then
                    strInString = FileDateTime(Path & "lsi.lck")
                    While File.Exists(Path & "lsi.lck")
                        DoingEvents = True
                        Application.DoEvents()
                        DoingEvents = False
                        If DateDiff("s", strInString, Now()) > 10 Then
                            File.Delete(Path & "lsi.lck")
                        End If
                    End While
                End If
                swu = OpenWriter(Path & "lsi.lck", False)
                CloseWriter(swu, True)
                SINFver = Format(Now(), "ddMMyyyy HHmmss", False)
                swu = OpenWriter(Path & "sif.dl", False)
                swu.WriteLine(SINFver)
                For i As Integer = 0 To SinfARu.UpperBound(1)
                    If SinfARu(i, 1) <> String.Empty Then
                        strXML = String.Empty
                        strXML = SinfARu(i, 0) & "~" & SinfARu(i, 1) & "~" & SinfARu(i, 2) & "~" & SinfARu(i, 3) & "~" & SinfARu(i, 4)
                        strXML = Encr(strXML, False)
                        swu.WriteLine(strXML)
                    End If
                Next
                CloseWriter(swu, True)

                If File.Exists(Path & "lsi.lck") Then File.Delete(Path & "lsi.lck")

                XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & SINFver & "&Mchn=MAMSINFV"
                GetRemoteXML(XmlUrl, Nothing, "", 0)
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=44"
                GetRemoteXML(XmlUrl, Nothing, "", 0)
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False

                'Update Supplier Notes SERVICE
                strXML = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbNewLine
                strXML &= "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbNewLine
                strXML &= "  <soap:Body>" & vbNewLine
                strXML &= "    <UpSINF xmlns=" & Chr(34) & "https://www.partsservice.example/services/ACWeb/" & Chr(34) & ">" & vbNewLine
                strXML &= "      <prfs>" & vbNewLine
                strXML &= "       <notes>" & vbNewLine
                For i As Integer = 0 To SinfARu.UpperBound(1)
                    If Trim$(SinfARu(i, 4)) <> String.Empty Then
                        strXML &= "      <snote>" & vbNewLine
                        strXML &= "       <a>" & SinfARu(i, 0) & "</a>" & vbNewLine
                        strnote = FormatString(SinfARu(i, 1))
                        strXML &= "       <b>" & strnote & "</b>" & vbNewLine
                        strnote = FormatString(SinfARu(i, 2))
                        strXML &= "       <c>" & strnote & "</c>" & vbNewLine
                        strnote = FormatString(SinfARu(i, 3))
                        strXML &= "       <d>" & strnote & "</d>" & vbNewLine
                        strnote = FormatString(SinfARu(i, 4))
                        strXML &= "       <e>" & strnote & "</e>" & vbNewLine
                        strXML &= "      </snote>" & vbNewLine
                    End If
                Next i
                strXML &= "       </notes>" & vbNewLine
                strXML &= "      <mamcode>" & SYBEMEXCode & "</mamcode>" & vbNewLine
                strXML &= "      </prfs>" & vbNewLine
                strXML &= "    </UpSINF>" & vbNewLine
                strXML &= "  </soap:Body>" & vbNewLine
                strXML &= "</soap:Envelope>"

                TagData(XMLSubTag, XMLTag) = "Host"
                TagData(XMLSubTag, XMLTag + 1) = "www.partsservice.example"
                TagData(XMLSubTag + 1, XMLTag) = "Content-Type"
                TagData(XMLSubTag + 1, XMLTag + 1) = "text/xml; charset=utf-8"
                TagData(XMLSubTag + 2, XMLTag) = "Content-Length"
                TagData(XMLSubTag + 2, XMLTag + 1) = Len(strXML)
                TagData(XMLSubTag + 3, XMLTag) = "SOAPAction"
                TagData(XMLSubTag + 3, XMLTag + 1) = "https://www.partsservice.example/services/ACWeb/UpSINF"

                Dim strerror As String = String.Empty
                Dim strpageFailureStatus As String = String.Empty
                Dim strpageFailureResponse As String = String.Empty

                If Not PostWS(strXML, TagData, "https://www.partsservice.example/ACWeb/acweb.asmx", "POST", strerror, strpageFailureStatus, strpageFailureResponse) Then
                    MsgBox("Please contact Contoso Technical Support and quote : Update SINF Details. " & strpageFailureStatus & " " & strpageFailureResponse)
                    Exit Sub
                End If
                MsgBox("Update Complete         ", vbInformation, "Supplier Information Fields")
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            cmdUpdate.Enabled = True
            Me.Cursor = Cursors.Default
            CloseWriter(swu, True)
        End Try

    End Sub

    Private Function FormatString(ByVal strQuery As String) As String
        Try
            strQuery = Replace(strQuery, "-", "%2d")
            strQuery = Replace(strQuery, "&", "amp;")
            Return strQuery

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            Return String.Empty
        End Try

    End Function

#End Region


#Region "Web Supplier Updates"

    Private Sub GetAllSupp()
        Dim xmlDoc As XmlDocument
        Try

            Dim strout As String = String.Empty
            Dim xmlnodelist As XmlNodeList
            If cmbSupp.Items.Count = 0 Then
                txtWebAdd.Text = String.Empty
                XmlUrl = MainUrl & "GetAllSupp?"
                xmlDoc = New XmlDocument
                If GetRemoteXML(XmlUrl, xmlDoc, strout, 0) Then
                    If xmlDoc.ChildNodes(1).ChildNodes.Count > 0 Then
                        xmlnodelist = xmlDoc.GetElementsByTagName("AC")
                        For i As Integer = 0 To xmlnodelist.Count - 1
                            If Trim$(xmlnodelist.Item(i).InnerText) <> String.Empty Then
                                cmbSupp.Items.Add(xmlnodelist.Item(i).InnerText)
                            End If
                        Next
                    End If
                Else
                    VRMErr = "Parse error = " & strout
                End If
                xmlDoc = Nothing
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

#End Region

#Region "Form Events"

    '*******************************************************************************************************
    ' Subroutine Name:      SetupFrames()
    ' Function Called:      None
    ' Inputs:               none
    ' Returns:              Nothing
    ' Description:          This routine sets the dimensions of the Main Pannel for each option
    '*******************************************************************************************************
    Private Sub SetupFrames()

        Try
            fraParams.Top = 2
            fraParams.Left = 5
            fraParams.Width = Me.Width - 25
            fraBlank.Height = fraParams.Height
            fraBlank.Width = fraParams.Width
            fraBlank.Top = fraParams.Top
            fraBlank.Left = fraParams.Left
            fraCtrMsg.Height = fraParams.Height
            fraCtrMsg.Width = fraParams.Width
            fraCtrMsg.Top = fraParams.Top
            fraCtrMsg.Left = fraParams.Left
            fraECP.Height = fraParams.Height
            fraECP.Width = fraParams.Width
            fraECP.Top = fraParams.Top
            fraECP.Left = fraParams.Left
            fraFPS.Height = fraParams.Height
            fraFPS.Width = fraParams.Width
            fraFPS.Top = fraParams.Top
            fraFPS.Left = fraParams.Left
            fraLoadPrices.Height = fraParams.Height
            fraLoadPrices.Width = fraParams.Width
            fraLoadPrices.Top = fraParams.Top
            fraLoadPrices.Left = fraParams.Left
            fraSuppField.Height = fraParams.Height
            fraSuppField.Width = fraParams.Width
            fraSuppField.Top = fraParams.Top
            fraSuppField.Left = fraParams.Left
            fraTrace.Height = fraParams.Height
            fraTrace.Width = fraParams.Width
            fraTrace.Top = fraParams.Top
            fraTrace.Left = fraParams.Left
            fraVeh.Width = fraParams.Width
            fraVeh.Height = fraParams.Height
            fraVeh.Top = fraParams.Top
            fraVeh.Left = fraParams.Left
            fraWeb.Height = fraParams.Height - 15
            fraWeb.Top = fraParams.Top + 10
            fraWeb.Left = (Me.Width - fraWeb.Width) / 2
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub 'SetupFrames

#End Region

#End Region

#Region "CX events"

#Region "Control events"
    Private Sub frmSetup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub


#End Region

#End Region

End Class
End Namespace
