' Sends email from the catalogue program by one of three routes: a customer order and a branch
' order are each posted as a SOAP SendEMail request to a web service and followed by an
' acknowledgement to the sender, and any other message goes out through SendMailAttach with an
' image or bulletin. xType must be set before the form loads, because frmEmail_Load reads UseARC
' to swap the free-text recipient box for the cmbTo list and to show the order fields. On load,
' the sender address and branch are restored from a per-PC file, and GetInfoFromMainForm copies
' the current vehicle selection from frmMain into the private Main* fields. cmdSend_Click checks
' the addresses and writes the sender and branch back to the same file. It then builds the body
' from the Main* fields and frmMain's "Included" table and writes the globals EmailDets, ProdDets
' and XmlUrl. Option Compare Text makes every "=" string test below case-insensitive, so for
' example "arc" matches "ARC".
Option Compare Text
Option Explicit On

Imports System.IO
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Ribbon
Imports System.ComponentModel
Imports System.Xml
Imports System.Reflection

Namespace Dalnoren
Public Class frmEmail

#Region "   Declarations"

    ''' <summary>
    ''' Every E7000 call in this class prefixes this to the current method name, so each error
    ''' report names both the file and the method that raised it.
    ''' </summary>
    Const ModuleName = "FrmEmail.vb/"

    ''' <summary>
    ''' Set to True by xType for both "ARC" and "Quick" and never set back to False here. Once set,
    ''' it holds for the life of this form instance.
    ''' </summary>
    Private UseARC As Boolean

    ''' <summary>
    ''' These fields are filled once, in frmEmail_Load, by GetInfoFromMainForm, and cmdSend_Click
    ''' reads them for the "Vehicle Details" line. Changes made on the main form after this dialog
    ''' opens do not reach the email.
    ''' </summary>
    Private MainCmbVrmLast As String
    Private MainCmbMake As String
    Private MainCmbMod As String
    Private MainCmbEng As String
    Private MainCmbYear As String
    ''' <summary>
    ''' GetInfoFromMainForm sets this to True only when a frmBuyersXref form is found and visible.
    ''' The caption field is only ever cleared there.
    ''' </summary>
    Private MainFraBuyVisible As Boolean
    Private MainFraBuyCaption As String

#End Region

    ''' <summary>
    ''' Setting this fills cmbTo and sets UseARC. It must be set before the form loads, because
    ''' frmEmail_Load reads UseARC to decide which send-to control is shown. "ARC" loads a fixed
    ''' branch list and "Quick" loads the list from SyvofenEmails. Any other value leaves both
    ''' UseARC and the list unchanged.
    ''' </summary>
    Public WriteOnly Property xType() As String
        Set(ByVal sArC As String)
            ' Failures are passed to E7000 and not rethrown, so an exception part way through
            ' leaves cmbTo holding only the addresses added before it.
            Try
                ' Each accepted value clears cmbTo before filling it, so setting xType a second
                ' time replaces the list rather than adding to it.
                If sArC = "ARC" Then
                    UseARC = True
                    cmbTo.Items.Clear()
                    ' On the one named workstation, the list holds a single address instead of the
                    ' full branch list.
                    If UCase(PCname) = "DEV-WORKSTATION" Then
                        cmbTo.Items.Add("developer@devteam.example")
                    Else
                        cmbTo.Items.Add("glasgow@branches.example")
                        cmbTo.Items.Add("dundee@branches.example")
                        cmbTo.Items.Add("aberdeen@branches.example")
                        cmbTo.Items.Add("newcastle@branches.example")
                        cmbTo.Items.Add("edinburgh@branches.example")
                        cmbTo.Items.Add("falkirk@branches.example")
                        cmbTo.Items.Add("huddersfield@branches.example")
                        cmbTo.Items.Add("carlisle@branches.example")
                        cmbTo.Items.Add("inverness@branches.example")
                        cmbTo.Items.Add("kirkcaldy@branches.example")
                        cmbTo.Items.Add("stoke@branches.example")
                        cmbTo.Items.Add("wigan@branches.example")
                        cmbTo.Items.Add("traffordpark@branches.example")

                    End If
                End If
                ' This is a separate If and not an ElseIf, but the two values cannot both match,
                ' so at most one block runs for each assignment.
                If sArC = "Quick" Then
                    UseARC = True
                    cmbTo.Items.Clear()
                    If UCase(PCname) = "DEV-WORKSTATION" Then
                        cmbTo.Items.Add("developer@devteam.example")
                    Else
                        ' Each "^"-separated field of SyvofenEmails is trimmed, and blank fields
                        ' are skipped, so empty entries never reach the list.
                        For iloop = 1 To field_max(SyvofenEmails, "^")
                            If Trim(field(SyvofenEmails, "^", Val(iloop))) <> String.Empty Then
                                cmbTo.Items.Add(Trim(field(SyvofenEmails, "^", Val(iloop))))
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property

    Private Sub frmEmail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim v As String
        ' The reader starts as Nothing, so the Finally block can pass it to CloseReader even when
        ' the file does not exist or opening it failed.
        Dim srRead As StreamReader = Nothing
        Try
            ' Fman is shared state outside this form and is replaced each time the dialog loads.
            Fman = New SYBEMEXFocusManager
            Fman.AddForm(Me, "", "", "")

            If File.Exists(Path & "cdm" & PCname) Then
                srRead = OpenReader(Path & "cdm" & PCname)
                v = String.Empty
                If Not srRead.EndOfStream Then v = srRead.ReadLine
                txtFrom.Text = v
                v = String.Empty
                If Not srRead.EndOfStream Then v = srRead.ReadLine
                txtBranch.Text = v
                ' CloseReader is called here with True on the normal path and again in Finally
                ' with False, so the reader is handed back on both the success path and the
                ' exception path.
                CloseReader(srRead, True)
            End If
            ' This must run before any send, because cmdSend_Click builds the vehicle line only
            ' from the fields it fills.
            Call GetInfoFromMainForm()
            CentreMe(Me)

            Prileriaise(Me)

            ' cmbTo is moved onto txtSendTo's exact position, so the two controls share one slot.
            ' cmdSend_Click later tests cmbTo.Visible to choose the branch-order route.
            If UseARC = True Then
                txtSendTo.Visible = False
                cmbTo.Top = txtSendTo.Top
                cmbTo.Left = txtSendTo.Left
                cmbTo.Visible = True
                cmbTo.BringToFront()
                lblOrderNo.Visible = True
                lblBranchName.Visible = True
                lblDateParts.Visible = True
                txtOrder.Visible = True
                txtBranch.Visible = True
                txtReqd.Visible = True
            End If

            ' The recipient is prefilled only on the plain attachment route. When Cust2 holds
            ' several "^"-separated entries, only the first is used: "first^second" becomes
            ' "first". Without a "^", Split returns one element and the whole value is copied.
            If Not (UseSyvoFen Or UseARC) Then
                If ApartLink = True AndAlso ACLink.Cust2 IsNot Nothing Then
                    If ACLink.Cust2.Split("^"c).Length > 1 Then
                        txtSendTo.Text = ACLink.Cust2.Split("^"c)(0)
                    Else
                        txtSendTo.Text = ACLink.Cust2
                    End If
                End If
            End If
            ' The caret goes to the start with nothing selected, so the restored From text is not
            ' left highlighted when the form opens.
            txtFrom.SelectionLength = 0
            txtFrom.SelectionStart = 0

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
            ' The caught exception has already been logged by E7000, and the user is also told
            ' that loading failed. Err holds that same exception inside this Catch.
            MsgBox("frmEmail_Load " & Err.Description & " - " & Err.ToString, MsgBoxStyle.Information, "Email")
        Finally
            CloseReader(srRead, False)
        End Try
    End Sub

#Region "   Arrow Keys"
    Private Sub frmEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Escape and F2 close the dialog. F3 sends only while cmdSend is enabled, and
            ' cmdSend_Click disables it during an attachment send, so F3 cannot start a second
            ' send while one is in progress.
            Select Case e.KeyCode
                Case Keys.Escape, Keys.F2
                    cmdClose.PerformClick()
                Case Keys.F3
                    If cmdSend.Enabled Then cmdSend.PerformClick()
            End Select
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

    Private Sub frmEmail_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Because the form is disposed as soon as it closes, this instance cannot be shown
            ' again. Each use needs a new frmEmail with xType set again before loading.
            Dispose()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Close raises FormClosed, which disposes the form. cmdSend_Click clicks this button
            ' itself after a successful attachment send.
            Close()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' There are three paths. With UseSyvoFen, the order goes to cmbTo through the web service,
    ''' followed by an acknowledgement and a usage call tagged QUICK. With cmbTo visible, a branch
    ''' order is sent after its mandatory fields are checked, followed by an acknowledgement and a
    ''' usage call tagged ARNC. Both order paths leave the dialog open. Otherwise an image or
    ''' bulletin is sent with SendMailAttach, and then the form closes.
    ''' </summary>
    Private Sub cmdSend_Click(sender As System.Object, e As System.EventArgs) Handles cmdSend.Click
        ' The writer starts as Nothing, so the Finally block can pass it to CloseWriter even when
        ' no From address was saved.
        Dim srWriter As StreamWriter = Nothing

        ' Four header rows are indexed 0 to 3. Column 0 holds the header name and column 1 its
        ' value, and every SOAP post below refills and reuses the same array.
        Dim saHead(3, 1) As String
        Dim rStr As String = String.Empty
        Dim rStr2 As String = String.Empty
        Dim sTo As String
        Dim ToEmail As String

        Try

            ' An empty From address passes at this point. A non-empty one needs only an "@"
            ' somewhere in it, so "a@" is accepted.
            If txtFrom.Text <> String.Empty AndAlso InStr(txtFrom.Text, "@") = 0 Then
                MsgBox("Please enter a valid email address          ", MsgBoxStyle.Information, "Address")
                txtFrom.Focus()
                Exit Sub
            End If

            ' The customer-order and branch-order routes check the combo. The attachment route
            ' checks the free-text box. Each check needs only a non-empty value containing "@".
            If UseSyvoFen Or UseArnC = True Then
                If cmbTo.Text = String.Empty OrElse InStr(cmbTo.Text, "@") = 0 Then
                    MsgBox("Please select a valid 'Send To' email address          ", MsgBoxStyle.Information, "Address")
                    txtFrom.Focus()
                    Exit Sub
                End If
            Else
                If txtSendTo.Text = String.Empty OrElse InStr(txtSendTo.Text, "@") = 0 Then
                    MsgBox("Please enter a valid 'Send To' email address          ", MsgBoxStyle.Information, "Address")
                    txtFrom.Focus()
                    Exit Sub
                End If
            End If
            ' The sender and branch are saved before anything is sent, so they are remembered for
            ' the next opening even if the send later fails or a mandatory-field check stops it.
            If txtFrom.Text.Trim <> String.Empty Then
                srWriter = OpenWriter(Path & "cdm" & PCname, False)
                srWriter.WriteLine(txtFrom.Text)
                srWriter.WriteLine(txtBranch.Text)
                CloseWriter(srWriter, True)
            End If
            ' This route needs a From address because the acknowledgement is mailed to it.
            If UseSyvoFen = True Then
                If txtFrom.Text.Trim = String.Empty Then
                    MsgBox("Please enter a From email address to continue    ", MsgBoxStyle.Information, "Mandatory")
                    txtFrom.Focus()
                    Exit Sub
                End If

                ToEmail = String.Empty
                ' The HTML line breaks are written as escaped entities because the body sits
                ' inside the XML Body element, so the service receives them as literal <br> tags.
                ' Text the user types goes through XmlText so that &, < and > cannot break the
                ' envelope. The vehicle text and table values are not escaped.
                EmailDets = "&lt;br&gt;&lt;br&gt;" & "From " & XmlText(txtFrom.Text) & "&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & "Vehicle Details : " & Trim(field(MainCmbVrmLast, "-", 1)) & " - " & _
                    MainCmbMake & ", " & MainCmbMod & ", " & MainCmbEng & ", " & MainCmbYear & "&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & _
                    "Order Number    : " & XmlText(txtOrder.Text) & "&lt;br&gt;&lt;br&gt;" & "Branch          : " & XmlText(txtBranch.Text) & "&lt;br&gt;&lt;br&gt;" & _
                    "PC Name         : " & Pcn & "&lt;br&gt;&lt;br&gt;" & "Date Parts Reqd : " & XmlText(txtReqd.Text) & "&lt;br&gt;&lt;br&gt;" & _
                    "&lt;br&gt;&lt;br&gt;" & "Email order for the following parts " & "&lt;br&gt;&lt;br&gt;"
                ' Each row of frmMain's "Included" table adds one line made of columns 0, 1 and 3,
                ' then the quantity from column 2. For example, the row ("A","B",2,"C") gives "A -
                ' B - C - QTY = 2".
                For Each sRow As DataRow In My.MyProject.Forms.frmMain.ACDATASET.Tables("Included").Rows
                    EmailDets = EmailDets & sRow.Item(0) & " - " & sRow.Item(1) & " - " & sRow.Item(3) & " - QTY = " & sRow.Item(2) & "      -       " & "&lt;br&gt;"
                Next
                EmailDets = EmailDets & "&lt;br&gt;&lt;br&gt;" & XmlText(txtAddText.Text) & "&lt;br&gt;&lt;br&gt;&lt;br&gt;&lt;br&gt;"
                ' The envelope is built by string concatenation. MailTo takes cmbTo.Text without
                ' XmlText, while the subject and the sender's text are escaped.
                Dim SOAP As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf &
                                        "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf &
                                        "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf &
                                        "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf &
                                        "  <soap:Body>" & vbCrLf &
                                        "    <SendEMail xmlns=" & Chr(34) & "https://www.orderservice.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf &
                                        "      <UserName>" & "YOUR_USERNAME" & "</UserName>" & vbCrLf &
                                        "      <Password>" & "YOUR_PASSWORD" & "</Password>" & vbCrLf &
                                        "      <MailTo>" & cmbTo.Text & "</MailTo>" & vbCrLf &
                                        "      <Subject>" & "Autocat " & AutocatVer & " Order  " & XmlText(txtOrder.Text) & "</Subject>" & vbCrLf &
                                        "      <Body>" & EmailDets & "</Body>" & vbCrLf &
                                        "    </SendEMail>" & vbCrLf &
                                        "  </soap:Body>" & vbCrLf &
                                        "</soap:Envelope>" & vbCrLf
                saHead(0, 0) = "Host" : saHead(0, 1) = "www.orderservice.example"
                saHead(1, 0) = "Content-Type" : saHead(1, 1) = "text/xml; charset=utf-8"
                ' The Content-Length value is the character count of the SOAP string.
                saHead(2, 0) = "Content-Length" : saHead(2, 1) = SOAP.Length
                saHead(3, 0) = "SOAPAction" : saHead(3, 1) = "https://www.orderservice.example/services/ACWeb/SendEMail"
                ' The outcome of the order post is shown to the user, and rStr2 supplies the text
                ' of the failure message. The acknowledgement below is sent whether or not this
                ' post succeeded.
                If PostWS(SOAP, saHead, "https://www.orderservice.example/ACWeb/acweb.asmx", "POST", rStr, Nothing, rStr2) = True Then
                    MsgBox("The email has been sent.     ", MsgBoxStyle.Information, "sent email")
                Else
                    MsgBox("Problem sending email - " & rStr2, MsgBoxStyle.Information, "Email")
                End If
                ' The acknowledgement body names the chosen recipient and lists the same parts,
                ' but leaves out the order number, branch, PC name and date required.
                EmailDets = "&lt;br&gt;&lt;br&gt;" & "Ordered from : " & cmbTo.Text & "&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & "Vehicle Details : " & Trim(field(MainCmbVrmLast, "-", 1)) & " - " & _
                    MainCmbMake & ", " & MainCmbMod & ", " & MainCmbEng & ", " & MainCmbYear & "&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & _
                    "Email order for the following parts " & "&lt;br&gt;&lt;br&gt;"
                For Each sRow As DataRow In My.MyProject.Forms.frmMain.ACDATASET.Tables("Included").Rows
                    EmailDets = EmailDets & sRow.Item(0) & " - " & sRow.Item(1) & " - " & sRow.Item(3) & " - QTY = " & sRow.Item(2) & "      -       " & "&lt;br&gt;"
                Next
                EmailDets = EmailDets & "&lt;br&gt;&lt;br&gt;" & XmlText(txtAddText.Text) & "&lt;br&gt;&lt;br&gt;&lt;br&gt;&lt;br&gt;"
                SOAP = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf &
                                        "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf &
                                        "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf &
                                        "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf &
                                        "  <soap:Body>" & vbCrLf &
                                        "    <SendEMail xmlns=" & Chr(34) & "https://www.orderservice.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf &
                                        "      <UserName>" & "YOUR_USERNAME" & "</UserName>" & vbCrLf &
                                        "      <Password>" & "YOUR_PASSWORD" & "</Password>" & vbCrLf &
                                        "      <MailTo>" & XmlText(txtFrom.Text) & "</MailTo>" & vbCrLf &
                                        "      <Subject>" & "Autocat " & AutocatVer & " Order Acknowledgement" & "</Subject>" & vbCrLf &
                                        "      <Body>" & EmailDets & "</Body>" & vbCrLf &
                                        "    </SendEMail>" & vbCrLf &
                                        "  </soap:Body>" & vbCrLf &
                                        "</soap:Envelope>" & vbCrLf
                saHead(0, 0) = "Host" : saHead(0, 1) = "www.orderservice.example"
                saHead(1, 0) = "Content-Type" : saHead(1, 1) = "text/xml; charset=utf-8"
                saHead(2, 0) = "Content-Length" : saHead(2, 1) = SOAP.Length
                saHead(3, 0) = "SOAPAction" : saHead(3, 1) = "https://www.orderservice.example/services/ACWeb/SendEMail"
                ' The result of the acknowledgement post is not checked, so a failed
                ' acknowledgement is never reported to the user.
                PostWS(SOAP, saHead, "https://www.orderservice.example/ACWeb/acweb.asmx", "POST", rStr, Nothing, Nothing)
                ' The usage call appends an empty string after the last "-", so Tm always ends
                ' with a dash. For code X and PC name PC1, this gives Tm=X-PC1-&Mchn=QUICK. The
                ' XML reply is not examined.
                XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & SYBEMEXCode & "-" & PCname & "-" & String.Empty & "&Mchn=QUICK"
                Dim xResp As XmlDocument = Nothing
                GetRemoteXML(XmlUrl, xResp, "", 0)
                ' Leaving here keeps the dialog open. The Finally block still re-enables both
                ' buttons and restores the cursor.
                Exit Sub
            End If

            ' cmbTo is visible only when xType set UseARC before loading. The four mandatory
            ' checks run in a fixed order, and each stops at the first empty box and moves focus
            ' to it.
            If cmbTo.Visible = True Then
                If txtOrder.Text.Trim = String.Empty Then
                    MsgBox("Please enter an order number to continue    ", MsgBoxStyle.Information, "Mandatory Order number")
                    txtOrder.Focus()
                    Exit Sub
                End If
                If txtBranch.Text.Trim = String.Empty Then
                    MsgBox("Please enter an Branch name to continue    ", MsgBoxStyle.Information, "Mandatory Branch name")
                    txtBranch.Focus()
                    Exit Sub
                End If
                If txtFrom.Text.Trim = String.Empty Then
                    MsgBox("Please enter a From email address to continue    ", MsgBoxStyle.Information, "Mandatory")
                    txtFrom.Focus()
                    Exit Sub
                End If
                If txtReqd.Text.Trim = String.Empty Then
                    MsgBox("Please enter a Dates part required to continue    ", MsgBoxStyle.Information, "Mandatory")
                    txtReqd.Focus()
                    Exit Sub
                End If
                ToEmail = String.Empty
                EmailDets = "&lt;br&gt;&lt;br&gt;" & "From " & XmlText(txtFrom.Text) & "&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & "Vehicle Details : " & Trim(field(MainCmbVrmLast, "-", 1)) & " - " & _
                MainCmbMake & ", " & MainCmbMod & ", " & MainCmbEng & ", " & MainCmbYear & "&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & _
                "Order Number    : " & XmlText(txtOrder.Text) & "&lt;br&gt;&lt;br&gt;" & "Branch Name     : " & XmlText(txtBranch.Text) & "&lt;br&gt;&lt;br&gt;" & _
                "Date Parts Reqd : " & XmlText(txtReqd.Text) & "&lt;br&gt;&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & "Email order for the following parts " & "&lt;br&gt;&lt;br&gt;"
                ' The Branch column is compared in upper case against four fixed names. MRL SOUTH
                ' becomes blank, three others become short codes, and any other branch is kept as
                ' written. For example, "mrl royston" is printed as ATRR. Column 4 adds a bin
                ' location to each line.
                For Each sRow As DataRow In My.MyProject.Forms.frmMain.ACDATASET.Tables("Included").Rows
                    ToEmail = sRow.Item("Branch")
                    sTo = UCase(ToEmail)
                    If sTo = "MRL SOUTH" Then
                        ToEmail = String.Empty
                    ElseIf sTo = "ABERDEEN MENZIES ROAD" Then
                        ToEmail = "APA"
                    ElseIf sTo = "DUNDEE KINGSWAY (RENAULT / NISSAN)" Then
                        ToEmail = "APD"
                    ElseIf sTo = "MRL ROYSTON" Then
                        ToEmail = "ATRR"
                    Else
                        ToEmail = sRow.Item("Branch")
                    End If
                    EmailDets = EmailDets & sRow.Item(0) & " - " & sRow.Item(1) & " - " & sRow.Item(3) & " - QTY = " & sRow.Item(2) & "      -       " & ToEmail & _
                        "    Bin Location = " & sRow.Item(4) & "&lt;br&gt;"
                Next
                EmailDets = EmailDets & "&lt;br&gt;&lt;br&gt;" & XmlText(txtAddText.Text) & "&lt;br&gt;&lt;br&gt;&lt;br&gt;&lt;br&gt;"

                Dim SOAP As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf &
                                        "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf &
                                        "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf &
                                        "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf &
                                        "  <soap:Body>" & vbCrLf &
                                        "    <SendEMail xmlns=" & Chr(34) & "https://www.orderservice.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf &
                                        "      <UserName>" & "YOUR_USERNAME" & "</UserName>" & vbCrLf &
                                        "      <Password>" & "YOUR_PASSWORD" & "</Password>" & vbCrLf &
                                        "      <MailTo>" & cmbTo.Text & "</MailTo>" & vbCrLf &
                                        "      <Subject>" & "Autocat " & AutocatVer & " Order" & "</Subject>" & vbCrLf &
                                        "      <Body>" & EmailDets & "</Body>" & vbCrLf &
                                        "    </SendEMail>" & vbCrLf &
                                        "  </soap:Body>" & vbCrLf &
                                        "</soap:Envelope>" & vbCrLf
                saHead(0, 0) = "Host" : saHead(0, 1) = "www.orderservice.example"
                saHead(1, 0) = "Content-Type" : saHead(1, 1) = "text/xml; charset=utf-8"
                saHead(2, 0) = "Content-Length" : saHead(2, 1) = SOAP.Length
                saHead(3, 0) = "SOAPAction" : saHead(3, 1) = "https://www.orderservice.example/services/ACWeb/SendEMail"

                If PostWS(SOAP, saHead, "https://www.orderservice.example/ACWeb/acweb.asmx", "POST", rStr, Nothing, rStr2) = True Then
                    MsgBox("The email has been sent.     ", MsgBoxStyle.Information, "sent email")
                Else
                    MsgBox("Problem sending email - " & rStr2, MsgBoxStyle.Information, "Email")
                End If

                ' Acknowledgement lines carry only the part columns and the quantity, without the
                ' branch code or the bin location that the order lines carry.
                EmailDets = "&lt;br&gt;&lt;br&gt;" & "Ordered from : " & cmbTo.Text & "&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & "Vehicle Details : " & Trim(field(MainCmbVrmLast, "-", 1)) & " - " & _
                MainCmbMake & ", " & MainCmbMod & ", " & MainCmbEng & ", " & MainCmbYear & "&lt;br&gt;" & "&lt;br&gt;&lt;br&gt;" & _
                "Email order for the following parts " & "&lt;br&gt;&lt;br&gt;"
                For Each sRow As DataRow In My.MyProject.Forms.frmMain.ACDATASET.Tables("Included").Rows
                    EmailDets = EmailDets & sRow.Item(0) & " - " & sRow.Item(1) & " - " & sRow.Item(3) & " - QTY = " & sRow.Item(2) & "&lt;br&gt;"
                Next
                EmailDets = EmailDets & "&lt;br&gt;&lt;br&gt;" & XmlText(txtAddText.Text) & "&lt;br&gt;&lt;br&gt;&lt;br&gt;&lt;br&gt;"
                SOAP = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf &
                                        "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf &
                                        "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf &
                                        "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf &
                                        "  <soap:Body>" & vbCrLf &
                                        "    <SendEMail xmlns=" & Chr(34) & "https://www.orderservice.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf &
                                        "      <UserName>" & "YOUR_USERNAME" & "</UserName>" & vbCrLf &
                                        "      <Password>" & "YOUR_PASSWORD" & "</Password>" & vbCrLf &
                                        "      <MailTo>" & XmlText(txtFrom.Text) & "</MailTo>" & vbCrLf &
                                        "      <Subject>" & "Autocat " & AutocatVer & " Order Acknowledgement" & "</Subject>" & vbCrLf &
                                        "      <Body>" & EmailDets & "</Body>" & vbCrLf &
                                        "    </SendEMail>" & vbCrLf &
                                        "  </soap:Body>" & vbCrLf &
                                        "</soap:Envelope>" & vbCrLf
                saHead(0, 0) = "Host" : saHead(0, 1) = "www.orderservice.example"
                saHead(1, 0) = "Content-Type" : saHead(1, 1) = "text/xml; charset=utf-8"
                saHead(2, 0) = "Content-Length" : saHead(2, 1) = SOAP.Length
                saHead(3, 0) = "SOAPAction" : saHead(3, 1) = "https://www.orderservice.example/services/ACWeb/SendEMail"
                ' As on the first route, the result of the acknowledgement post is ignored.
                PostWS(SOAP, saHead, "https://www.orderservice.example/ACWeb/acweb.asmx", "POST", rStr, Nothing, Nothing)
                ' This usage call builds Tm from Pcn rather than PCname and tags itself ARNC, so
                ' both order routes can be told apart in the usage data.
                XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & SYBEMEXCode & "-" & Pcn & "-" & String.Empty & "&Mchn=ARNC"
                Dim xResp As XmlDocument = Nothing
                GetRemoteXML(XmlUrl, xResp, "", 0)
                Exit Sub
            End If
            ' ProdDets is rebuilt from frmMain.flxPartInfo only when frmIMGRecog is not open.
            ' Otherwise the global keeps whatever it already held. Each grid row adds two bold
            ' label and value pairs, from columns 0/1 and 2/3.
            If FormActive("frmIMGRecog") = False Then
                ProdDets = "<br><b>Additional Information</b><br><br>"
                With My.MyProject.Forms.frmMain.flxPartInfo
                    Dim TxRows As DataTable = DirectCast(.DataSource, DataTable)
                    For Each tRow As DataRow In TxRows.Rows
                        ProdDets = CStr(ProdDets & "<b>" & tRow.Item(0) & " : </b>" & tRow.Item(1) & "<br>" & "<b>" & tRow.Item(2) & " : </b>" & tRow.Item(3) & "<br>")
                    Next
                End With
                If ProdDets <> "" Then
                    ' Only the ampersands are escaped, because this text goes into an HTML body
                    ' through SendMailAttach and the <b> and <br> tags must stay live.
                    ProdDets = ProdDets.Replace("&", "&amp;")
                End If
            End If
            ' EmailDets is not reset on this route, so any text it already holds is kept. The
            ' vehicle line, built from the Cur* globals, is added in front only when that label is
            ' missing.
            If InStr(EmailDets, "Vehicle Details :") = 0 Then
                EmailDets = "&lt;br&gt;&lt;br&gt;" & "Vehicle Details : " & Trim(field(CurVRM, "-", 1)) & " - " & CurMake & _
                    ", " & CurModel & ", " & CurEng & ", " & CurYear & "&lt;br&gt;" & EmailDets
            End If
            ' Both buttons are disabled and messages are pumped once, so the wait cursor and the
            ' disabled state are painted before the SendMailAttach call. DoingEvents is True only
            ' while Application.DoEvents runs.
            Cursor = Cursors.WaitCursor
            cmdSend.Enabled = False
            cmdClose.Enabled = False
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            ' SYBEMEXCode selects the body wording, the subject and the copy address. Left(…, 5)
            ' = "UPART" covers every code starting with UPART. The last argument is ImageUsing
            ' followed by "^" and a second address.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                SendMailAttach("EPS Image <br><br> Email from : " & txtFrom.Text & "<br><br>Email text : " & txtAddText.Text & _
                                        "<br><br>" & EmailDets, txtSendTo.Text, "EPS Image", ImageUsing & "^images@catalogue.example")
            ElseIf Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                'sending a Prileria image.
                If field(ImageUsing, "/", 2) = "PDF" Then
                    ' The PDF form of an UPART message adds instructions for opening the
                    ' bulletin's index.html, and is sent with a PDF subject.
                    EmailDets = EmailDets & "<br><br><b>Please save all files to your machine then double click the index.html file to view the technical bulletin<b>" & _
                        "<br><br>"
                    SendMailAttach("Fenmenix Image <br><br> Email from : " & txtFrom.Text & _
                                        "<br><br>Email text : " & txtAddText.Text & "<br><br>" & EmailDets & "<br><br>" & ProdDets & "<br><br><p class=MsoBodyText><span style='font-size:8.0pt;mso-bidi-font-size:8.0pt'>This image has been sent to you in relation to an Autocat " & AutocatVer & " enquiry and remains the property and responsibility of the product supplier. Images are subject to change and no responsibility can be accepted for losses or damages arising from use of this image.<o:p></o:p></span></p>", txtSendTo.Text, "Fenmenix PDF", ImageUsing & "^images@supplier.example")
                Else
                    SendMailAttach("Fenmenix Image <br><br> Email from : " & txtFrom.Text & _
                                        "<br><br>Email text : " & txtAddText.Text & "<br><br>" & EmailDets & "<br><br>" & ProdDets & "<br><br><p class=MsoBodyText><span style='font-size:8.0pt;mso-bidi-font-size:8.0pt'>This image has been sent to you in relation to an Autocat " & AutocatVer & " enquiry and remains the property and responsibility of the product supplier. Images are subject to change and no responsibility can be accepted for losses or damages arising from use of this image.<o:p></o:p></span></p>", txtSendTo.Text, "Fenmenix Image", ImageUsing & "^images@supplier.example")
                End If

            ElseIf field(ImageUsing, "/", 2) = "PDF" Then
                ' The PDF test compares the second "/"-separated field of ImageUsing. This branch
                ' leaves ProdDets out of the body, unlike the plain image send below it.
                EmailDets = EmailDets & "<br><br><b>Please save all files to your machine then double click the index.html file to view the technical bulletin<b>" & _
                        "<br><br>"
                SendMailAttach("<br><br> Email from : " & txtFrom.Text & _
                                        "<br><br>Email text : " & txtAddText.Text & "<br><br>" & EmailDets & "<br><br><p class=MsoBodyText><span style='font-size:8.0pt;mso-bidi-font-size:8.0pt'>This image has been sent to you in relation to an Autocat " & AutocatVer & " enquiry and remains the property and responsibility of the product supplier. Images are subject to change and no responsibility can be accepted for losses or damages arising from use of this image.<o:p></o:p></span></p>", txtSendTo.Text, "Autocat " & AutocatVer & " PDF Bulletin", ImageUsing & "^images@catalogue.example")
            Else
                'Send email from Autocat
                SendMailAttach("<br><br> Email from : " & txtFrom.Text & _
                                        "<br><br>Email text : " & txtAddText.Text & "<br><br>" & EmailDets & "<br><br>" & ProdDets & "<br><br><p class=MsoBodyText><span style='font-size:8.0pt;mso-bidi-font-size:8.0pt'>This image has been sent to you in relation to an Autocat " & AutocatVer & " enquiry and remains the property and responsibility of the product supplier. Images are subject to change and no responsibility can be accepted for losses or damages arising from use of this image.<o:p></o:p></span></p>", txtSendTo.Text, "Autocat " & AutocatVer & " Image", ImageUsing & "^images@catalogue.example")
            End If

            ' cmdClose is enabled first because PerformClick raises Click only on a button that
            ' can take focus. The dialog closes only after SendMailAttach returns without an
            ' exception. An exception goes to Catch, and the form stays open.
            cmdClose.Enabled = True
            cmdClose.PerformClick()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' Finally runs on every exit, including the early validation returns, so the buttons
            ' are always re-enabled and the cursor is always restored.
            CloseWriter(srWriter, False)
            cmdSend.Enabled = True
            cmdClose.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#Region "   Control Look"

    Private Sub cmbTo_Enter(sender As Object, e As System.EventArgs) Handles cmbTo.DropDown, cmbTo.Enter
        Try
            ' cmbTo is also highlighted when its list drops down, not only when it gets focus.
            ' Tab_On and Tab_Off are shared colours used to mark the focused field.
            cmbTo.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbTo_Leave(sender As Object, e As System.EventArgs) Handles cmbTo.Leave
        Try
            cmbTo.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtFC_Enter(sender As Object, e As System.EventArgs) Handles txtSendTo.Enter, txtFrom.Enter, txtAddText.Enter
        Try
            ' sender is an Object and its properties are set by late binding. The foreground swap
            ' happens only for the exact codes UPART and UPARTE, while cmdSend_Click treats every
            ' code beginning with UPART alike.
            sender.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then sender.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtFC_Leave(sender As Object, e As System.EventArgs) Handles txtSendTo.Leave, txtFrom.Leave, txtAddText.Leave
        Try
            sender.BackColor = Tab_Off
            ' This mirrors txtFC_Enter, restoring black text on leave for the same two codes.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then sender.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txt_Enter(sender As Object, e As System.EventArgs) Handles txtOrder.Enter, txtBranch.Enter, txtReqd.Enter
        Try
            ' The order fields change only their background, with no code-dependent foreground
            ' change.
            sender.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txt_Leave(sender As Object, e As System.EventArgs) Handles txtOrder.Leave, txtBranch.Leave, txtReqd.Leave
        Try
            sender.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

    Private Sub GetInfoFromMainForm()
        Try
            ' The form returned by FindFormByName is not used afterwards. All values are read from
            ' the default frmMain instance instead.
            Dim frmMainMAin As frmMain = DirectCast(FindFormByName("MainForm"), frmMain)
            ' Everything is cleared first, so if reading a control throws, the fields read before
            ' it keep their new values and the rest stay empty instead of holding values from an
            ' earlier call.
            MainCmbVrmLast = String.Empty
            MainCmbMake = String.Empty
            MainCmbMod = String.Empty
            MainCmbEng = String.Empty
            MainCmbYear = String.Empty
            MainFraBuyVisible = False
            MainFraBuyCaption = String.Empty
            MainCmbVrmLast = My.MyProject.Forms.frmMain.cmbVrm.Text
            MainCmbMake = My.MyProject.Forms.frmMain.ddCarList.Text
            MainCmbMod = My.MyProject.Forms.frmMain.lstSelMod.Text
            MainCmbEng = My.MyProject.Forms.frmMain.lstSelEng.Text
            MainCmbYear = My.MyProject.Forms.frmMain.lstSelYear.Text
            Dim FormObj As frmBuyersXref = DirectCast(FindFormByName("frmBuyersXref"), frmBuyersXref)
            ' The flag is raised only when the cross-reference form exists and is visible. It
            ' stays False if the form is absent or hidden.
            If FormObj IsNot Nothing Then If FormObj.Visible = True Then MainFraBuyVisible = True
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' SecurityElement.Escape replaces &lt;, &gt;, ", ' and &amp; with XML entities. For example,
    ''' "A&amp;B" becomes "A&amp;amp;B". A null input returns null.
    ''' </summary>
    Private Function XmlText(ByVal s As String) As String
        Return System.Security.SecurityElement.Escape(s)
    End Function

End Class
End Namespace
