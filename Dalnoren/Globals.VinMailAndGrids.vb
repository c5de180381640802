' Holds vehicle-identification decoding, calls to the remote customer-data service, outgoing mail,
' and restyling of forms and grids for "UPART" accounts. Module-level state is shared across
' calls: VINDecode reads VrmC and writes its result back into VrmC.IdentFULL, and Prileriaise sets
' Tab_On to red for the main form. Remote requests are built as query-string URLs from MainUrl,
' UserName and the encrypted Password, then sent through GetRemoteXML. Option Compare Text makes
' every "=", "<>" and Select Case string test here case-insensitive, so "astra" and "ASTRA" match
' alike.
Option Compare Text

Imports System.Xml
Imports System.Web.Services.Protocols
Imports System.Web.Services

Namespace Dalnoren
Partial Public Module Globals

    ''' <summary>
    ''' Set to red by Prileriaise when it restyles the main form.
    ''' </summary>
    Public Tab_On As System.Drawing.Color
    ''' <summary>
    ''' Read by VINDecode for its VIN text, which also stores its decoded result here in IdentFULL.
    ''' </summary>
    Public VrmC As clsVRM
    ''' <summary>
    ''' VINDecode has a parameter with this same name, so inside that function Md means the string
    ''' argument, not this list.
    ''' </summary>
    Public Md As XmlNodeList
    Public Sm As XmlNodeList
    ''' <summary>
    ''' Picks the Prileriaise colour scheme: light grey when True, light blue when False. When False
    ''' it also turns GrdPrtInfo red.
    ''' </summary>
    Public RunPrileriaOwnData As Boolean
    'Used to return module name for error handlers

#Region "THe SOAP Code"
#End Region

    ''' <summary>
    ''' Only Md is used; mk, Yr and Sm have no effect. The result is the sixth character of
    ''' VrmC.VIN, relabelled for three models. For example, model "astra" with sixth character "G"
    ''' gives "IV(G)". A letter with no mapping passes through unchanged, and any other model gives
    ''' an empty result.
    ''' </summary>
    Public Function VINDecode(ByVal mk As String, ByVal Md As String, ByVal Yr As String, ByVal Sm As String) As String

        VINDecode = String.Empty

        Try

            ' A blank model returns empty before VrmC is touched, so IdentFULL keeps its previous
            ' value.
            If Trim(Md) = String.Empty Then
                VINDecode = String.Empty
                Exit Function
            End If

            VINDecode = String.Empty

            Select Case Trim(UCase(Md))
                Case "ASTRA"
                    VINDecode = Mid(VrmC.VIN, 6, 1)
                    Select Case VINDecode
                        Case "F"
                            VINDecode = "III(F)"
                        Case "G"
                            VINDecode = "IV(G)"
                        Case "H"
                            VINDecode = "V(H)"
                    End Select

                Case "CORSA"
                    VINDecode = Mid(VrmC.VIN, 6, 1)
                    Select Case VINDecode
                        Case "B"
                            VINDecode = "I(B)"
                        Case "C"
                            VINDecode = "II(C)"
                        Case "D"
                            VINDecode = "III(D)"
                    End Select

                Case "VECTRA"
                    VINDecode = Mid(VrmC.VIN, 6, 1)
                    Select Case VINDecode
                        Case "B"
                            VINDecode = "I(B)"
                        Case "C"
                            VINDecode = "II(C)"
                    End Select

            End Select

            'If the Ident returns '0' which we dont need hence remove it. 
            If VINDecode = "0" Then
                VINDecode = String.Empty
            End If

            ' The decoded value is both returned and stored, so callers can read either one.
            VrmC.IdentFULL = VINDecode

        Catch ex As Exception
            ' On error, E7000 reports it and the function returns whatever was assigned before the
            ' failure.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Function

    Public Sub RemoveLogin()

        Try

            ' Sends request type V=114 with MAMc set to the user name and Pcn joined by "^". The
            ' reply is neither parsed nor checked.
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & UserName & "^" & Pcn & _
          "&V=114"

            GetRemoteXML(XmlUrl, Nothing, "", 0)

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    Public Sub AddDataHeader(ByVal SecName As String)

        Try

            Dim r As Int16
            Dim n As Int16
            Dim sp As Int16

            ' A blank section name makes no request, so SuppInfo stays as it was.
            If Trim(SecName) = String.Empty Then Exit Sub

            ' Request type V=47, with the section name passed as MAMc.
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SecName & "&V=47"
            Dim Cx As XmlDocument
            Dim Acn As XmlNodeList
            Dim EmsgOnly As String = String.Empty


            Cx = New XmlDocument
            If GetRemoteXML(XmlUrl, Cx, EmsgOnly, 0) = True Then

                ' ChildNodes(1) is the document's second top-level node. Rows are read only when
                ' it has children.
                If Cx.ChildNodes(1).ChildNodes.Count > 0 Then

                    Acn = Cx.GetElementsByTagName("AC")
                    'now check if ACn contains datra
                    For r = 0 To Acn.Count - 1
                        ' Each "AC" element adds one row after the current last row of SuppInfo,
                        ' with columns 0 to 22. Calling this repeatedly keeps adding rows.
                        n = SuppInfo.UpperBound(1) + 1
                        SuppInfo.ReDim(0, n, 0, 22)
                        sp = field_max(Acn(r).InnerText, "^")
                        ' Field positions are 1-based in field but stored from column 0. The loop
                        ' runs field_max + 1 times, so "^"-field f of the element's text lands in
                        ' column f - 1.
                        For f = 1 To sp + 1
                            SuppInfo(n, f - 1) = field(Acn(r).InnerText, "^", f)
                        Next
                    Next r
                End If

            Else
                ' A failed fetch or parse leaves SuppInfo unchanged and records the error text in
                ' VRMErr for the caller.
                VRMErr = "Parse error = " & EmsgOnly
            End If

            Acn = Nothing
            Cx = Nothing

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Percent-encodes only these five characters, so "a+b,c" becomes "a%2bb%2cc". Other reserved
    ''' characters, including "%", pass through as they are.
    ''' </summary>
    Public Function FormatUrl(ByVal XMlstr As String) As String

        FormatUrl = String.Empty

        Try

            XMlstr = Replace(XMlstr, "+", "%2b")
            XMlstr = Replace(XMlstr, "-", "%2d")
            XMlstr = Replace(XMlstr, ">", "%3e")
            XMlstr = Replace(XMlstr, "<", "%3c")

            XMlstr = Replace(XMlstr, ",", "%2c")
            FormatUrl = XMlstr

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Function

    Public Sub SendMail(ByVal SendMailtxt As String)

        Try

            ' Ampersands become spaces first, so the message text carries no "&" by the time
            ' EscapeDataString encodes it into the Supp parameter.
            SendMailtxt = Replace(SendMailtxt, "&", " ")

            ' Request type V=10, with an empty Sg value and the PC name as Mfg. The reply is
            ' ignored.
            XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=" & _
                    "&Mfg=" & PCname _
                     & "&modl=0" & "&Supp=" & System.Uri.EscapeDataString(SendMailtxt) & "&V=10&Lim=0"
            GetRemoteXML(XmlUrl, Nothing, "", 0)

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub


    Public Sub SendSYBEMEXEmail(ByVal Message As String, ByVal Subject As String, Optional ByVal SendTo As String = "")
        Dim SOAPopt As String
        Dim hV(3, 1) As String
        Dim emsg As String = String.Empty
        Dim ResultsXML As String = String.Empty

        ' A fixed service recipient is always included. When SendTo is given, it is joined to that
        ' recipient with ";".
        If SendTo <> "" Then
            SendTo = SendTo & ";automated@mailer.example"
        Else
            SendTo = "automated@mailer.example"
        End If

        ' Builds a SOAP 1.1 envelope by hand. SecurityElement.Escape turns characters such as <, >
        ' and & in the recipients, subject and body into XML entities, so user text cannot break
        ' the markup.
        SOAPopt = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf & _
         "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf & _
"xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf & _
"xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf & _
"  <soap:Body>" & vbCrLf & _
"    <SendEMail xmlns=" & Chr(34) & "https://www.catalogue-service.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf & _
"      <UserName>" & "service_user" & "</UserName>" & vbCrLf & _
"      <Password>" & "SERVICE_PASSWORD" & "</Password>" & vbCrLf & _
"      <MailTo>" & System.Security.SecurityElement.Escape(SendTo) & "</MailTo>" & vbCrLf & _
"      <Subject>" & System.Security.SecurityElement.Escape(Subject) & "</Subject>" & vbCrLf & _
"      <Body>" & System.Security.SecurityElement.Escape(Message) & "</Body>" & vbCrLf & _
"    </SendEMail>" & vbCrLf & _
"  </soap:Body>" & vbCrLf & _
"</soap:Envelope>" & vbCrLf

        ' Each row of hV is a header pair, with the name in column 0 and the value in column 1.
        ' Four rows are declared, matching the four headers set here.
        hV(0, 0) = "Host"
        hV(0, 1) = "www.catalogue-service.example"

        hV(1, 0) = "Content-Type"
        hV(1, 1) = "text/xml; charset=utf-8"

        hV(2, 0) = "Content-Length"
        ' The length is the character count of the envelope string.
        hV(2, 1) = SOAPopt.Length

        hV(3, 0) = "SOAPAction"
        hV(3, 1) = "https://www.catalogue-service.example/services/ACWeb/SendEMail"


        ' emsg and ResultsXML are passed in but not examined afterwards, and no error handler
        ' surrounds this call.
        PostWS(SOAPopt, hV, "https://www.catalogue-service.example/ACWeb/acweb.asmx", "POST", emsg, Nothing, ResultsXML)

    End Sub

    Public Sub Prileriaise(ByRef frm As Windows.Forms.Form)

        Try

            ' Only codes starting with "UPART", in any letter case, are restyled; for all others
            ' the form is left as it is.
            If Left(SYBEMEXCode, 5) <> "UPART" Then Exit Sub


            Dim LBckC As Color

            If RunPrileriaOwnData = True Then
                LBckC = Color.FromArgb(240, 240, 240)
            Else
                LBckC = Color.FromArgb(191, 215, 253)
            End If


            frm.BackColor = LBckC
            Dim i As Integer
            ' Only direct children of the form get their colours changed. Grids inside a Panel or
            ' GroupBox are found by the inner loop, but other nested controls keep their colours.
            For i = 0 To frm.Controls.Count - 1 'sets the form style options such as back colour for Prileria
                If TypeOf frm.Controls.Item(i) Is Button Then
                    frm.Controls.Item(i).BackColor = LBckC
                End If
                If TypeOf frm.Controls.Item(i) Is Panel Or TypeOf frm.Controls.Item(i) Is GroupBox Then
                    frm.Controls.Item(i).BackColor = LBckC
                End If
                If TypeOf frm.Controls.Item(i) Is C1.Win.C1FlexGrid.C1FlexGrid Then
                    SetupGrid(frm.Controls.Item(i), LBckC)
                End If
                If TypeOf frm.Controls.Item(i) Is ToolStrip Then
                    frm.Controls.Item(i).BackColor = LBckC
                End If
                If TypeOf frm.Controls.Item(i) Is RadioButton Then
                    frm.Controls.Item(i).BackColor = LBckC
                End If

                If TypeOf frm.Controls.Item(i) Is CheckBox Then
                    frm.Controls.Item(i).BackColor = LBckC
                End If


                If TypeOf frm.Controls.Item(i) Is Label Then
                    frm.Controls.Item(i).BackColor = LBckC
                End If


                'one level down 
                If TypeOf frm.Controls.Item(i) Is GroupBox Or TypeOf frm.Controls.Item(i) Is Panel Then
                    For a = 0 To frm.Controls.Item(i).Controls.Count - 1
                        If TypeOf frm.Controls.Item(i).Controls.Item(a) Is C1.Win.C1FlexGrid.C1FlexGrid Then
                            SetupGrid(frm.Controls.Item(i).Controls.Item(a), LBckC)
                        End If
                    Next
                End If

            Next i

            ' The main-form changes go through refMainForm rather than frm, so they assume
            ' refMainForm is the form being styled.
            If TypeOf frm Is MainForm Then

                refMainForm.imgUPART.Visible = True
                refMainForm.imgUPART.Top = refMainForm.lstMulti.Top
                refMainForm.imgUPART.Left = TwipIt(783)

                refMainForm.Text = "UNICAT v2.0"
                refMainForm.lblMsg.ForeColor = Color.White
                refMainForm.lblMsg.BackColor = Color.Red
                refMainForm.lblMsg.Font = New Font("Arial", refMainForm.lblMsg.Font.Size, FontStyle.Bold)
                Tab_On = Color.Red

                refMainForm.lstPrgGrp.ForeColor = Color.FromArgb(0, 51, 102)


                refMainForm.BackColor = LBckC

                ' These two frames always get the light-blue value, even when the grey own-data
                ' scheme is active.
                refMainForm.frmGrpS.BackColor = Color.FromArgb(191, 215, 253)
                refMainForm.frmPword.BackColor = Color.FromArgb(191, 215, 253)

                'dont colour the reg number as prileria new one is now orange
                If RunPrileriaOwnData = False Then refMainForm.GrdPrtInfo.BackColor = Color.Red

            End If

            If TypeOf frm Is frmBuyersGuide Then Dim bg As frmBuyersGuide = frm

        Catch ex As Exception

            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

            ' Errors are reported through E7000 and also written to the log with the exception
            ' message.
            WriteAClog("Prileriaise ERROR - " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' The header style gets dark-blue text on light blue only when the grid has fixed rows. The
    ''' grid body and empty area take the colour passed in by the caller.
    ''' </summary>
    Private Sub SetupGrid(ByRef grid As SYBEMEXFlexGrid, ByVal BckC As Color)

        Try

            With grid


                'fixed 
                If .Rows.Fixed > 0 Then
                    With .Styles.Fixed
                        .ForeColor = Color.FromArgb(0, 51, 102)
                        .BackColor = Color.FromArgb(191, 215, 253)
                    End With
                End If

                .BackColor = BckC
                .Styles.EmptyArea.BackColor = BckC

            End With

            ' These three named grids end up with white text on the caller's colour.
            If UCase(grid.Name) = "GRDPRTINFO" Or UCase(grid.Name) = "GRDPRTINFO1" Or UCase(grid.Name) = "GRDCOMPINFO" Then
                grid.BackColor = BckC
                grid.ForeColor = Color.White
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub


    ''' <summary>
    ''' Selects the first item that matches Item and stops. If nothing matches, the current
    ''' selection is left as it is. The match rule depends on the control's name and flags:
    ''' LSTSELMAKE compares an item's first two characters, whatever the flags. PPart compares whole
    ''' items. Instring checks that Item contains the item's first "^" field from the fourth
    ''' character on, trimmed. LSTMODEL and LSTMAKE compare that same trimmed field for equality.
    ''' Any other control compares whole items.
    ''' </summary>
    Public Sub SetCombo(ByRef cmb As Object, ByVal Item As String, Optional ByVal PPart As Boolean = False, Optional ByVal Instring As Boolean = False)

        Try

            'error fix for out of range when list empty
            If Item = String.Empty And cmb.Items.Count > 0 Then cmb.SelectedIndex = 0

            Dim I As Integer
            Dim cf As Boolean

            I = 0
            cf = False

            ' cmb is late-bound, so Items, Name and SelectedIndex are resolved at run time on
            ' whatever control is passed in.
            Do While I < cmb.Items.Count And cf = False

                Select Case UCase(cmb.Name)

                    Case "LSTSELMAKE"
                        If UCase(Left(cmb.Items(I), 2)) = UCase(Item) Then
                            cf = True
                            cmb.SelectedIndex = I
                        Else
                            I = I + 1
                        End If

                    Case Else

                        If PPart Then

                            If UCase(cmb.Items(I)) = UCase(Item) Then
                                cf = True
                                cmb.SelectedIndex = I
                            Else
                                I = I + 1
                            End If

                        Else

                            If Instring = True Then

                                If InStr(UCase(Item), Trim(Mid(field(UCase(cmb.Items(I)), "^", 1), 4)), CompareMethod.Text) Then
                                    cf = True
                                    cmb.SelectedIndex = I
                                Else
                                    I = I + 1
                                End If

                            Else
                                If UCase(cmb.name) = "LSTMODEL" Or UCase(cmb.Name) = "LSTMAKE" Then
                                    ' For example, item "01 FORD^x" gives the field "01 FORD".
                                    ' Taking it from the fourth character gives "FORD", which
                                    ' matches Item "ford".
                                    If Trim(UCase(Mid(field(cmb.Items(I), "^", 1), 4))) = UCase(Item) Then
                                        cf = True
                                        cmb.SelectedIndex = I
                                    Else
                                        I = I + 1
                                    End If

                                Else


                                    If UCase(cmb.Items(I)) = UCase(Item) Then
                                        cf = True
                                        cmb.SelectedIndex = I
                                    Else
                                        I = I + 1
                                    End If
                                End If

                            End If

                        End If


                End Select

            Loop

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

End Module
End Namespace
