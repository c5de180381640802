' Holds module-wide state and the calls that talk to remote services: part lookups and posts
' through FPSAllServicesRev3, SOAP email posting through PostWS, and GetCustDatQ, UpTm and
' GetAllVehiclesNEW requests through GetRemoteXML. Results land in shared fields such as ADPResp,
' CtrMsg, TmpAd, RSSFeeds, WebSadd and VRMErr rather than in return values, so callers read them
' after the call. Several methods first check RunBackupURL and NetDown to choose between the
' primary service, the backup proxy, local data, or doing nothing. LoadWebS and DownlMMI keep
' cache files under Path that later runs compare against before fetching again. Option Compare
' Text makes the =, <> and < string tests here case-insensitive.
Option Compare Text

Imports System.Text
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Reflection
Imports System.Threading
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports XArrayDBObject
Imports XAdvancedSortObject
Imports System.Xml
Imports ACWebDB
Imports System.ComponentModel

Namespace Dalnoren
Partial Public Module Globals

    ''' <summary>
    ''' Set to True only around the Application.DoEvents call in DownlMMI's wait loop, so other code
    ''' can tell it is running inside a pumped message.
    ''' </summary>
    Public DoingEvents As Boolean
    Public Branch As String
    Public PCname As String
    Public XmlUrl As String
    ''' <summary>
    ''' Filled by the FPSAllServicesRev3 call in ADP; cleared at the start of every ADP call and
    ''' again on any exception.
    ''' </summary>
    Public ADPResp As String
    ''' <summary>
    ''' Caret-terminated list built by GetRSSFeeds; it is appended to and never cleared here, so two
    ''' calls list each feed twice.
    ''' </summary>
    Public RSSFeeds As String

    ''' <summary>
    ''' Control message for the user; GetCtrMsg sets it to "^" before a fetch, so "^" means none
    ''' arrived, and may prefix it with the AC1 text.
    ''' </summary>
    Public CtrMsg As String
    ''' <summary>
    ''' The same message without the AC1 prefix.
    ''' </summary>
    Public CtrMsgOr As String
    ''' <summary>
    ''' Tilde-terminated list of the AC2 advert entries kept by GetCtrMsg.
    ''' </summary>
    Public TmpAd As String
    ''' <summary>
    ''' Receives "Parse error = " plus the error text whenever a GetRemoteXML fetch in this module
    ''' fails.
    ''' </summary>
    Public VRMErr As String
    Public UserName As String ' For the new V5 website user names style
    Public Password As String ' For the new V5 website passwords style
    Public SYBEMEXCode As String ' Central table for the customers

    ''' <summary>
    ''' LoadWebS compares it with the first line of ws.dl, and any difference forces a fresh
    ''' download.
    ''' </summary>
    Public WebSVer As String ' Web service version

    ''' <summary>
    ''' Replaced with a new document before each DownlMMI fetch and set to Nothing once it has been
    ''' saved.
    ''' </summary>
    Public VObjXml As XmlDocument

    ''' <summary>
    ''' Base address to which method names such as GetCustDatQ, UpTm and GetAllVehiclesNEW are
    ''' appended.
    ''' </summary>
    Public MainUrl As String
    Public UPMSURL As String

    ''' <summary>
    ''' When True, GetCtrMsg and DownlMMI return at once and GetRSSFeeds uses the backup proxy.
    ''' </summary>
    Public RunBackupURL As Boolean
    ''' <summary>
    ''' When True, GetCtrMsg reads the local ctrmsg table instead of the web service and DownlMMI
    ''' skips the download.
    ''' </summary>
    Public NetDown As Boolean
    ''' <summary>
    ''' Set by ADP on reply code 105 and cleared only by an enquiry call (Webs = 1).
    ''' </summary>
    Public DisInc As Boolean

    Public refMainForm As MainForm

    Public soap As String

    Public ACwebV8DataPrimary As ACwebv8Data.SYBEMEXCatalogue
    Public AcwebBackupV8AllServices As AcwebBackupV8.SYBEMEXCatalogue

    ''' <summary>
    ''' User in column 0 and password in column 1, filled and sorted by LoadWebS; it always carries
    ''' one extra empty row.
    ''' </summary>
    Public WebSadd As XArrayDB
    ''' <summary>
    ''' Column 0 is searched by GetCtrMsg for the first field of each AC2 advert.
    ''' </summary>
    Public SupAdv As XArrayDB

    ''' <param name="Webs">1 = Enquiries; 2 = Parts Post</param>
    Public Function ADP(ByVal XMlstr As String, ByVal Webs As Integer) As Integer
        ' Stays 0 when Webs is neither 1 nor 2, because no service is called; the caller then gets
        ' 0 back with ADPResp empty.
        Dim ResCode As Integer = 0
        Dim SysVar As String = String.Empty
        Try
            ADPResp = String.Empty
            If Webs = 1 Then
                SysVar = "Enquiry"
                ' Each enquiry clears DisInc; only a 105 reply sets it again, and parts posts
                ' leave it as it is.
                DisInc = False
            End If
            If Webs = 2 Then SysVar = "Parts Post"
            ' The part system (FPSAllServicesRev3) answers in ADPResp.
            If Webs = 1 Then ResCode = FPSAllServicesRev3.PartLookup(XMlstr, ADPResp)
            If Webs = 2 Then ResCode = FPSAllServicesRev3.PartsPost(XMlstr, ADPResp)
            ' Known failure codes each raise an information box titled with SysVar; 112 only
            ' updates the main form label, and any other code, including 0, passes silently to the
            ' return value.
            Select Case ResCode
                Case 100
                    MsgBox("Unspecified error          " & "Code - 100" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 101
                    MsgBox("DB connection error        " & "Code - 101" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 102
                    MsgBox("Invalid XML document       " & "Code - 102" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 103
                    MsgBox("Invalid System ID          " & "Code - 103" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 104
                    MsgBox("Invalid Password           " & "Code - 104" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 105 ' DisInc = Disable inbound (Lite version)
                    DisInc = True
                    MsgBox("PC Name not found          " & "Code - 105" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 106
                    MsgBox("Invalid Branch             " & "Code - 106" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 108
                    MsgBox("Database read error        " & "Code - 108" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 109
                    MsgBox("Database write error       " & "Code - 109" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 110
                    MsgBox("XML parse error            " & "Code - 110" & "  - (" & PCname & ")", MsgBoxStyle.Information, SysVar)
                Case 112
                    refMainForm.lblECPCust.Text = "No ADP session found - 112"

            End Select


        Catch ex As Exception
            ' The log line records the code reached before the failure, which is still 0 if the
            ' service call itself threw.
            WriteECPlog("ADP - " & SysVar & " - " & ResCode & " - " & PCname & " - " & DisInc)

            ADPResp = String.Empty
            ' Error 91 (object variable not set) is skipped with no report; error 438 for the EPS
            ' code marks the response as not connected instead of going to E7000.
            If Err.Number = 91 Then GoTo skipAll
            If Err.Number = 438 And SYBEMEXCode = "EPS" Then
                ADPResp = "Not Connected"
            Else
                E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, SysVar)
            End If

skipAll:
        End Try
        Return ResCode
    End Function

    Public Sub SendMailAttach(ByVal Body As String, SendTo As String, Subject As String, attach As String)

        ' Four header rows of name and value; PostWS reads rows 0, 1 and 3 by position, so the row
        ' order must stay as filled below.
        Dim sHD(3, 1) As String

        Try
            ' & must be escaped first; doing it after < and > would turn the new &lt; and &gt;
            ' into &amp;lt; and &amp;gt;.
            Body = Replace(Body, "&", "&amp;")
            Body = Replace(Body, "<", "&lt;")
            Body = Replace(Body, ">", "&gt;")

            ' SOAP 1.1 envelope for SendEMailAT; only Body is escaped above, so SendTo, Subject
            ' and attach are inserted exactly as given.
            Dim Env As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf
            Env &= "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf
            Env &= "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf
            Env &= "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf
            Env &= "  <soap:Body>" & vbCrLf
            Env &= "    <SendEMailAT xmlns=" & Chr(34) & "https://www.catalogue-host.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf
            Env &= "      <UserName>" & "mail_service_user" & "</UserName>" & vbCrLf
            Env &= "      <Password>" & "YOUR_MAIL_SERVICE_PASSWORD" & "</Password>" & vbCrLf
            Env &= "      <MailTo>" & SendTo & "</MailTo>" & vbCrLf
            Env &= "      <Subject>" & Subject & "</Subject>" & vbCrLf
            Env &= "      <Body>" & Body & "</Body>" & vbCrLf
            Env &= "      <Attachm>" & attach & "</Attachm>" & vbCrLf
            Env &= "    </SendEMailAT>" & vbCrLf
            Env &= "  </soap:Body>" & vbCrLf
            Env &= "</soap:Envelope>" & vbCrLf


            sHD(0, 0) = "Host"
            sHD(0, 1) = "www.catalogue-host.example"
            sHD(1, 0) = "Content-Type"
            sHD(1, 1) = "text/xml; charset=utf-8"
            sHD(2, 0) = "Content-Length"
            ' PostWS computes its own Content-Length from the UTF-8 byte count, so this row's
            ' value is not what gets sent.
            sHD(2, 1) = Len(Env)
            sHD(3, 0) = "SOAPAction"
            sHD(3, 1) = "https://www.catalogue-host.example/services/ACWeb/SendEMailAT"

            Dim Response As String = String.Empty
            Dim strStatus As String = String.Empty

            ' strStatus is passed as a non-Nothing string so that PostWS fills it with the status
            ' code; it stays empty when PostWS fails by exception.
            If Not PostWS(Env, sHD, "https://www.catalogue-host.example/email/email.asmx", "POST", , strStatus) Then
                MsgBox("Problem sending email - " & strStatus, MsgBoxStyle.Information, "Email")
            Else
                MsgBox("The email has been sent.     ", MsgBoxStyle.Information, "Email sent")
            End If

            ' Reported to UpTm whether or not the mail went out, tagging the machine as MAIL with
            ' the code, PC name and attachment.
            XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & SYBEMEXCode & "-" & PCname & "-" & attach & "&Mchn=MAIL"

            GetRemoteXML(XmlUrl)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when a response with status OK is read; any exception is reported through
    ''' E7000 and yields False.
    ''' </summary>
    Public Function PostWS(ByVal Envelope As String, ByVal Headers(,) As String, ByVal URL As String, Optional ByVal Method As String = "POST", Optional ByRef strResponse As String = "", Optional ByRef statusCode As String = Nothing, Optional ByRef statusDescription As String = Nothing) As Boolean

        Try
            Dim _request As HttpWebRequest = WebRequest.Create(ServerUrl(URL))

            ' The Host header from Headers(0, 1) is applied only when the CatalogueServer setting
            ' is empty; otherwise the host comes from the address ServerUrl returns.
            If My.Settings.CatalogueServer = String.Empty Then _request.Host = Headers(0, 1)
            _request.ContentType = Headers(1, 1)
            ' Byte count rather than character count: a body holding one "é" is 1 character but 2
            ' UTF-8 bytes, and a StreamWriter built on a stream writes UTF-8, so the length
            ' matches what is sent.
            _request.ContentLength = System.Text.Encoding.UTF8.GetByteCount(Envelope)
            _request.Headers.Add(Headers(3, 0), Headers(3, 1))
            _request.Method = Method

            Using requestStream As Stream = _request.GetRequestStream()
                Using sWriter As StreamWriter = New StreamWriter(requestStream)
                    sWriter.Write(Envelope)
                End Using
            End Using

            'GET RESPONSE
            Dim _response As HttpWebResponse = _request.GetResponse
            strResponse = New StreamReader(_response.GetResponseStream).ReadToEnd
            ' Closing hands the connection back; Mono keeps it busy until then.
            _response.Close()

            'Check if receiving status reference
            If statusCode IsNot Nothing Then statusCode = _response.StatusCode
            If statusDescription IsNot Nothing Then statusDescription = _response.StatusDescription
            ' HttpWebRequest.GetResponse normally throws a WebException for error statuses, so
            ' most failures arrive in the Catch rather than here.
            If _response.StatusCode <> HttpStatusCode.OK Then
                Return False
            End If

            Return True

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Starts the file through the shell with the given verb, so a document opens in its associated
    ''' program; True means only that Start returned, not that the program succeeded.
    ''' </summary>
    Public Function ShellEx(ByVal Sfile As String, Optional ByVal eShowCmd As ProcessWindowStyle = ProcessWindowStyle.Normal, Optional ByVal sParameters As String = "", Optional ByVal sDefaultDir As String = "", Optional ByVal sOperation As String = "open", Optional ByVal Owner As Int32 = 0) As Boolean
        Try
            Dim proc As New Process
            With proc.StartInfo
                .WindowStyle = eShowCmd
                .Arguments = sParameters
                .WorkingDirectory = sDefaultDir
                ' Verb is honoured only when UseShellExecute is True.
                .UseShellExecute = True
                .Verb = sOperation
                .FileName = Sfile
            End With

            proc.Start()
            Return True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
            Return False
        End Try

    End Function

    Public Sub GetCtrMsg()
        Try
            ' In backup mode CtrMsg, CtrMsgOr and TmpAd keep their previous values.
            If RunBackupURL Then Exit Sub
            If NetDown Then
                Dim strControl = GetLocalData("SELECT msgs FROM ctrmsg WITH (NOLOCK)")
                If Trim(strControl) <> String.Empty Then
                    ' #, ~ and Â are stripped from the stored text before use; ~ is also the
                    ' separator TmpAd uses.
                    strControl = Replace(strControl, "#", String.Empty)
                    strControl = Replace(strControl, "~", String.Empty)
                    CtrMsg = Replace(strControl, "Â", String.Empty)
                    CtrMsgOr = Replace(strControl, "Â", String.Empty)
                End If

            Else
                Dim intCount As Int32
                ' Specific GUI for UPARTE
                If SYBEMEXCode = "UPARTE" Then
                    ' The UPARTE code asks for version 6 under the UPART code; every other code
                    ' asks for version 270 under its own code.
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & "UPART" & "&V=6"
                Else
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=270"
                End If

                Dim xmlDoc As New Xml.XmlDocument
                Dim xmlRow As XmlNodeList

                Dim ErrStr As String = String.Empty

                ' Sentinel: if the fetch fails or no single AC element comes back, CtrMsg stays
                ' "^".
                CtrMsg = "^"
                If GetRemoteXML(XmlUrl, xmlDoc, ErrStr) Then
                    'Control Messages
                    If xmlDoc.ChildNodes(1).ChildNodes.Count > 0 Then
                        xmlRow = xmlDoc.GetElementsByTagName("AC")

                        ' Only a reply with exactly one AC element updates the message; zero or
                        ' several leave the sentinel in place.
                        If xmlRow.Count = 1 Then
                            CtrMsg = Replace(xmlRow(0).InnerText, "Â", String.Empty)
                            CtrMsgOr = Replace(xmlRow(0).InnerText, "Â", String.Empty)
                        End If

                        ' These Item(0) reads require AC1 and AC2 elements in the reply; when one
                        ' is missing, reading InnerText fails and control passes to the Catch.
                        If UCase(xmlDoc.GetElementsByTagName("AC1").Item(0).InnerText) <> String.Empty Then
                            CtrMsg = "           - SYBEMEX message - " & UCase(xmlDoc.GetElementsByTagName("AC1").Item(0).InnerText) & " -       " & CtrMsg
                        End If
                    End If

                    TmpAd = String.Empty
                    If UCase(xmlDoc.GetElementsByTagName("AC2").Item(0).InnerText) <> String.Empty Then
                        xmlRow = xmlDoc.GetElementsByTagName("AC2")
                        For intCount = 0 To xmlRow.Count - 1
                            ' An entry is kept when the first caret field of its text is found in
                            ' SupAdv column 0 or equals "Dalnoren Plus v5"; an entry that meets
                            ' both tests is appended twice.
                            If SupAdv.Find(0, 0, field(xmlDoc.GetElementsByTagName("AC2").Item(intCount).InnerText, "^", 1), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT) >= 0 Then
                                TmpAd = TmpAd & xmlDoc.GetElementsByTagName("AC2").Item(intCount).InnerText & "~"
                            End If

                            If field(xmlDoc.GetElementsByTagName("AC2").Item(intCount).InnerText, "^", 1) = "Dalnoren Plus v5" Then
                                TmpAd = TmpAd & xmlDoc.GetElementsByTagName("AC2").Item(intCount).InnerText & "~"
                            End If
                        Next
                    End If

                Else
                    VRMErr = "Parse error = " & ErrStr
                End If

                xmlDoc = Nothing

            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)

        End Try
    End Sub

    Public Sub GetRSSFeeds()

        ' There is no Try block here, so a failed service call propagates to the caller; only
        ' column 0 of the first table is read.
        If Not RunBackupURL Then
            Dim ds As DataSet = ACwebV8DataPrimary.GetRSSFeeds(UserName, Enc.Encr(Password))

            For Each dr As DataRow In ds.Tables(0).Rows
                RSSFeeds &= dr(0) & "^"
            Next

        Else

            Dim dsBu As DataSet = AcwebBackupV8AllServices.GetRSSFeeds(UserName, Enc.Encr(Password))

            For Each dr As DataRow In dsBu.Tables(0).Rows
                RSSFeeds &= dr(0) & "^"
            Next

        End If

    End Sub

    Public Sub LoadWebS()
        '****************************************************************************************************
        '* Description: Brings in the customer email addresses from the web service...
        '****************************************************************************************************
        Dim rw As Int32 = 0
        ' Holds the version stamp, which is the first line of ws.dl or empty when the file is
        ' missing; an empty stamp differs from any non-empty WebSVer and so forces a download.
        Dim strControl As String = String.Empty
        Dim strUsr As String = String.Empty
        Dim strPdw As String = String.Empty
        Dim fs As StreamReader = Nothing
        Dim w As StreamWriter = Nothing

        Try


            WebSadd.Clear()
            ' ReDim(0, 0, 0, 2) leaves one empty row; each record is written into the last row and
            ' then a row is appended, so two records fill rows 0 and 1 and leave row 2 empty.
            WebSadd.ReDim(0, 0, 0, 2)
            strControl = String.Empty
            If File.Exists(Path & "ws.dl") Then
                fs = OpenReader(Path & "ws.dl")
                ' An empty file jumps straight to the loop, which then ends at once.
                If fs.EndOfStream Then GoTo EndP
                strControl = fs.ReadLine

EndP:
                While Not fs.EndOfStream

                    Dim ln As String = fs.ReadLine
                    ' Each line after the stamp is one encrypted record of user and password
                    ' separated by Chr(160).
                    Dim Txt As String = Enc.Decr(ln, True)
                    strUsr = field(Txt, Chr(160), 1)
                    strPdw = field(Txt, Chr(160), 2)

                    strUsr = Replace(strUsr, "amp;", "&")
                    strPdw = Replace(strPdw, "amp;", "&")
                    WebSadd(WebSadd.UpperBound(1), 0) = UCase(strUsr)
                    WebSadd(WebSadd.UpperBound(1), 1) = strPdw
                    WebSadd.AppendRows(1)
                End While

                CloseReader(fs, True)
            End If

            ' When the stamps differ, the cached rows are discarded and the list is rebuilt from
            ' the service.
            If strControl <> WebSVer Then

                WebSadd.Clear()
                WebSadd.ReDim(0, 0, 0, 2)
                ' ECPLPL asks for the EPS list; every other code asks for its own list, both at
                ' version 31.
                If SYBEMEXCode = "ECPLPL" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & "EPS" & "&V=31"
                Else
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=31"
                End If

                Dim xmlDoc As New Xml.XmlDocument
                Dim xmlRow As XmlNodeList
                Dim ErrorStr As String = String.Empty

                If GetRemoteXML(XmlUrl, xmlDoc, ErrorStr) Then
                    xmlRow = xmlDoc.GetElementsByTagName("AC")

                    w = OpenWriter(Path & "ws.dl")
                    ' The new stamp is the current time as ddMMyyyy HHmm; it is written as the
                    ' file's first line and then sent to UpTm.
                    strControl = Format(Now, "ddMMyyyy HHmm")
                    w.WriteLine(strControl)

                    For rw = 0 To xmlRow.Count - 1
                        strUsr = (field(xmlRow(rw).InnerText, "^", 1))
                        strPdw = (field(xmlRow(rw).InnerText, "^", 2))

                        strUsr = Replace(strUsr, "amp;", "&")
                        WebSadd(WebSadd.UpperBound(1), 0) = strUsr
                        WebSadd(WebSadd.UpperBound(1), 1) = strPdw
                        WebSadd.AppendRows(1)
                        ' Written in the same encrypted, Chr(160)-separated form that the read
                        ' loop above expects.
                        w.WriteLine(Enc.Encr(strUsr & Chr(160) & strPdw, True))
                    Next
                    CloseWriter(w, True)
                Else
                    VRMErr = "Parse error = " & ErrorStr
                End If
                xmlDoc = Nothing

                ' Runs even when the download failed, in which case the previous stamp is sent.
                XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & strControl & "&Mchn=MAMWEBU"

                GetRemoteXML(XmlUrl)

            End If

            ' Sorted ascending on column 0 as strings, so the empty extra row moves to the top.
            WebSadd.QuickSort(WebSadd.LowerBound(1), WebSadd.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)

        Finally
            CloseReader(fs, True)
            CloseWriter(w, True)

        End Try
    End Sub

    ''' <summary>
    ''' DlF forces the download, skipping the time-of-day, missing-file and same-month checks.
    ''' </summary>
    Public Sub DownlMMI(Optional ByVal DlF As Boolean = False)
        Dim strDateTime As String = String.Empty
        Dim strNowDateTime As String = String.Empty

        Dim strDateTimeCV As String = String.Empty

        Dim fs As StreamReader = Nothing
        Dim w As StreamWriter = Nothing
        Try
            WriteAClog("DownlMMI - 1")

            If NetDown Then Exit Sub
            If RunBackupURL Then Exit Sub

            If Not DlF Then
                ' Zero-padded 24-hour text compares correctly as strings: "10:05" < "11:30" exits,
                ' while "13:00" continues.
                If Format(Now, "HH:mm") < "11:30" Then Exit Sub
            End If

            ' dlmmi marks a download already running; this waits, keeping the UI responsive, until
            ' the file disappears or is more than 10 seconds older than now, in which case it is
            ' deleted.
            If File.Exists(Path & "dlmmi") Then
                strDateTimeCV = FileDateTime(Path & "dlmmi")
                While File.Exists(Path & "dlmmi")
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                    If DateDiff("s", strDateTimeCV, Now) > 10 Then
                        File.Delete(Path & "dlmmi")
                    End If
                End While
            End If

            WriteAClog("DownlMMI - 2")

            If Not DlF Then
                If Not File.Exists(Path & "ACtmpvn.xml") Then
                    MsgBox("Please contact SYBEMEX Technical support and quote " & vbCrLf & "Missing Model Index", MsgBoxStyle.Information, "Model index")
                    Exit Sub
                End If
            End If

            WriteAClog("DownlMMI - 3")

            If File.Exists(Path & "ACtmpvn.xml") Then
                ' MMyy stamps: a model index written in the current month gives equal stamps and,
                ' unless forced, ends the call.
                strDateTime = Format(FileDateTime(Path & "actmpvn.xml"), "MMyy")
                strNowDateTime = Format(Now, "MMyy")
            Else
                ' When forced with no file present, strNowDateTime stays empty and this stamp only
                ' names the archive file.
                strDateTime = Format(Now, "MMyy")
            End If
            If Not DlF Then
                If strDateTime = strNowDateTime Then Exit Sub
            End If

            Dim frmA As frmWhatsNew
            ' Reuses an open frmWhatsNew if there is one and switches it to screen 2.
            frmA = FindFormByName("frmWhatsNew")
            If frmA Is Nothing Then
                frmA = New frmWhatsNew
            End If
            frmA.xWhichScreen = 2
            frmA.Show()

            XmlUrl = MainUrl & "GetAllVehiclesNEW?"

            VObjXml = New Xml.XmlDocument ' A fresh document each time - a report of thread over-writing
            Dim ErrStr As String = String.Empty
            WriteAClog("DownlMMI - 4")
            If GetRemoteXML(XmlUrl, VObjXml, ErrStr) Then
                'Control Messages

                If VObjXml.GetElementsByTagName("ACData").Count > 0 Then
                    ' The current file is renamed to its month-stamped name only when a file with
                    ' that archive name already exists; failures here are ignored, and the Save
                    ' below overwrites actmpvn.xml either way.
                    If File.Exists(Path & "actmpvn" & strDateTime & ".xml") Then
                        Try
                            File.Delete(Path & "actmpvn" & strDateTime & ".xml")
                            My.Computer.FileSystem.RenameFile(Path & "actmpvn.xml", "actmpvn" & strDateTime & ".xml")
                        Catch ex As Exception

                        End Try
                    End If
                    VObjXml.Save(Path & "actmpvn.xml")
                End If

            Else
                VRMErr = "Parse error = " & ErrStr
            End If
            VObjXml = Nothing

            ' File.Delete does not throw when the file is absent.
            File.Delete(Path & "dlmmi")

            WriteAClog("DownlMMI - 5")

            GetMakeModelAP()

            ' Codes starting with UPART also fetch a second index from UPMSURL into actmpvnUA.xml,
            ' with the same archive rules.
            If SYBEMEXCode.ToUpper.StartsWith("UPART") Then

                If UPMSURL.Trim = String.Empty Then UPMSURL = "https://parts-portal.example/acweb/acweb.asmx/"
                XmlUrl = UPMSURL & "GetAllVehiclesNEW?"

                VObjXml = New Xml.XmlDocument
                If GetRemoteXML(XmlUrl, VObjXml, ErrStr) Then
                    'Control Messages
                    If VObjXml.GetElementsByTagName("ACData").Count > 0 Then
                        If File.Exists(Path & "actmpvnUA" & strDateTime & ".xml") Then
                            Try
                                File.Delete(Path & "actmpvnUA" & strDateTime & ".xml")
                                My.Computer.FileSystem.RenameFile(Path & "actmpvnUA.xml", "actmpvnUA" & strDateTime & ".xml")
                            Catch ex As Exception

                            End Try
                        End If
                        VObjXml.Save(Path & "actmpvnUA.xml")
                    End If
                Else
                    VRMErr = "Parse error = " & ErrStr
                End If
                VObjXml = Nothing
            End If


            WriteAClog("DownlMMI - 6")

            ' Called last, once the saved index files are in place.
            Enc.EncryptXml()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            CloseReader(fs, True)
            CloseWriter(w, True)

        End Try

    End Sub
End Module
End Namespace
