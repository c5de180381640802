' Collects a sender address, branch, recipient and note, builds an HTML message and sends it over
' SMTP, with Option Compare Text making the plain string comparisons and InStr below ignore case.
' On load, sender and branch are restored from a per-machine file built from Path, "cdm" and
' PCname, and a send that passes validation rewrites that file. The caller must set ImgPath and
' MsgDets before Send is pressed, because cmdSend_Click reads both to choose the title and body.
' SendEmail downloads the embedded images into a temp folder, sends, removes the files and
' disposes the form.
Option Compare Text

Imports System.Net.Mail

Namespace Dalnoren
Public Class frmEmailNew
    Public Property FormName As String
    Public Property ImgPath As String
    Public Property MsgDets As String
    ''' <summary>
    ''' Set by cmdSend_Click and passed to SendEmail as the subject.
    ''' </summary>
    Dim title As String

    Private Sub frmEmailNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Cleared first so that a missing or empty settings file leaves both fields blank.
        txtFrom.Text = ""
        txtBranch.Text = ""
        Fman = New SYBEMEXFocusManager()

        Fman.AddForm(Me, "", "", "")
        ' The file holds the sender on its first line and the branch on its second; each EOF check
        ' lets a one-line file fill only the sender.
        If IO.File.Exists(Path & "cdm" & PCname) Then
            Dim f As Long = FreeFile()
            FileOpen(f, Path & "cdm" & PCname, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            If Not EOF(f) Then txtFrom.Text = LineInput(f)
            If Not EOF(f) Then txtBranch.Text = LineInput(f)
            FileClose(f)
        End If
        If CustEmail <> "" Then
            txtSendTo.Text = CustEmail
        End If

    End Sub

    Private Sub cmdSend_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        Dim erlab As New TextBox
        Try
            ' These checks only reject empty text or text with no "@"; the MailAddress
            ' constructors below parse properly and throw into the Catch.
            If txtFrom.Text <> String.Empty Then
                If InStr(txtFrom.Text, "@") = 0 Then
                    MsgBox("Please enter a valid email address          ", MsgBoxStyle.Information, "Address")
                    txtFrom.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Please enter a valid email address          ", MsgBoxStyle.Information, "Address")
                txtFrom.Focus()
                Exit Sub
            End If
            If txtSendTo.Text <> String.Empty Then
                If InStr(txtSendTo.Text, "@") = 0 Then
                    MsgBox("Please enter a valid email address          ", MsgBoxStyle.Information, "Address")
                    txtSendTo.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Please enter a valid email address          ", MsgBoxStyle.Information, "Address")
                txtSendTo.Focus()
                Exit Sub
            End If
            Dim f As Long
            Dim linktext As String = ""
            erlab = txtFrom
            Dim fto As New MailAddress(txtFrom.Text)
            erlab = txtSendTo
            Dim ttto As New MailAddress(txtSendTo.Text)
            f = FreeFile()
            ' Runs only after both addresses have parsed, so an address that fails to parse is
            ' never saved for the next load.
            FileOpen(f, Path & "cdm" & PCname, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(f, txtFrom.Text)
            PrintLine(f, txtBranch.Text)
            FileClose(f)
            ' String.Contains is case-sensitive whatever Option Compare Text says, so the
            ' path is lowered first, as in the link choice below.
            If ImgPath.ToLower.Contains("pdf") Then
                title = "Autocat+ PDF Bulletin"
            Else
                title = "Autocat+ Image"
            End If

            ' Non-PDF paths embed one image through content ID ACmtfd, which SendEmail attaches
            ' under that ID.
            If ImgPath.ToLower.Contains("pdf") = False Then
                linktext = "<img src=cid:ACmtfd><br><br>"
            Else
                ' The text after the last slash is a semicolon list of folder names, each linked
                ' to its index.html. For example, "a/b/x;y" gives spos 4, basePath "a/b/" and
                ' links to "a/b/x/index.html" and "a/b/y/index.html". With no slash, spos is 0 and
                ' basePath is empty.
                Dim spos As Integer = ImgPath.LastIndexOf("/") + 1
                Dim fdet As String = ImgPath.Substring(spos)
                Dim basePath As String = ImgPath.Substring(0, spos)

                For Each files As String In fdet.Split(";")
                    linktext += "<a href=""" & basePath & files & "/index.html"">" & files & "</a><br><br>"

                Next
            End If
            ' The body order is the underlined title, then the image or links, time, note and
            ' sender, and finally the caller's MsgDets.
            Dim msg As String = "<p class=MsoPlainText><b><u><span style='font-size:14.0pt'>" & title & "</span></u></b></p>"

            msg = msg + linktext
            msg = msg + "<p class=MsoPlainText><b>Time : </b>" & Date.Now & "</p>"
            msg = msg + "<p class=MsoPlainText><b>Message : </b>" & txtAddText.Text & "<br><br>"
            msg = msg + "<p class=MsoPlainText><b>Email from :</b> " & txtFrom.Text & "</p>"
            msg += MsgDets
            SendEmail(txtSendTo.Text, msg, title)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            erlab.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' The MsgDets parameter hides the form property of the same name, so the body used here is
    ''' whatever cmdSend_Click built.
    ''' </summary>
    Sub SendEmail(SendTo As String, MsgDets As String, SubJect As String)
        Dim proxyobj As New Net.WebClient
        Dim Email As New MailMessage()
        Dim plainView As AlternateView = Nothing
        Dim Smtp As SmtpClient = Nothing
        Try
            WriteAClog("SendEmail - 1")
            Dim ImgYN As String = ""
            Dim strimg As String = String.Empty
            Dim attURL As String = "https://www.catalogue.example/ACWeb/download/logo/ml.bmp"
            Dim caution As String = "<br><br><p class=MsoBodyText><span style='font-size:8.0pt;mso-bidi-font-size:8.0pt'>The information in this e-mail is intended only for the addressee(s) named above. Access to this e-mail by anyone else is unauthorised. If you are not the intended recipient of this message any disclosure, copying, distribution or any action taken in reliance on it is prohibited and may be unlawful. Sample Systems Limited does not warrant that any attachments are free from viruses or other defects and accept no liability for any losses resulting from infected e-mail transmissions. Please note that any views expressed in this e-mail may be those of the originator and do not necessarily reflect those of this organisation. A subsidiary of Sample Holdings Corp. Registered office: 1 Example Road, Exampletown, EX1 1EX. Registered in England. Registration No. 0000000. VAT No. 000 0000 00 <o:p></o:p></span></p>"
            ' The logo is referenced by content ID ACfigb and must match the LinkedResource added
            ' below.
            plainView = AlternateView.CreateAlternateViewFromString(MsgDets & "<br><br><img src=cid:ACfigb>" & caution, Nothing, "text/html")
            WriteAClog("SendEmail - 2")
            ' temp1 receives the logo and temp2 the non-PDF image; both are loaded as linked
            ' resources before sending.
            If IO.Directory.Exists(Application.StartupPath & "\temp") = False Then
                IO.Directory.CreateDirectory(Application.StartupPath & "\temp")
            End If
            WriteAClog("SendEmail - 3")
            proxyobj.DownloadFile(ServerUrl(attURL), Application.StartupPath & "\temp\temp1")
            WriteAClog("SendEmail - 4")

            If ImgPath.ToLower.Contains("pdf") = False Then
                proxyobj.DownloadFile(ServerUrl(ImgPath), Application.StartupPath & "\temp\temp2")
            End If
            proxyobj.Dispose()
            WriteAClog("SendEmail - 5")
            ' LinkedResource reads from the file path, so each download must finish before this
            ' point.
            Dim linkedImage As New LinkedResource(Application.StartupPath & "\temp\temp1")
            linkedImage.ContentId = "ACfigb"
            plainView.LinkedResources.Add(linkedImage)
            WriteAClog("SendEmail - 6")
            If ImgPath.ToLower.Contains("pdf") = False Then
                linkedImage = New LinkedResource(Application.StartupPath & "\temp\temp2")
                linkedImage.ContentId = "ACmtfd"
                plainView.LinkedResources.Add(linkedImage)
            End If
            WriteAClog("SendEmail - 8")
            Email.AlternateViews.Add(plainView)

            Email.Subject = SubJect
            ' MailAddressCollection.Add accepts a comma-separated list, so semicolon-separated
            ' recipients are converted first.
            SendTo = Replace(SendTo, ";", ",")
            WriteAClog("SendEmail - 9")
            Email.To.Add(SendTo)
            WriteAClog("SendEmail - 10")
            Email.From = New MailAddress("webservices@mail.example")


            Smtp = New SmtpClient("smtp.gmail.com")
            Smtp.EnableSsl = True
            Smtp.Credentials = New Net.NetworkCredential("webservices@mail.example", "SMTP_PASSWORD_PLACEHOLDER")
            Smtp.Port = 587
            Smtp.Send(Email)
            WriteAClog("SendEmail - 11")

            ' The cleanup and form disposal run only after a successful send. On an exception the
            ' message is shown, and the downloaded files and the form stay.
            MsgBox("Email sent.", MsgBoxStyle.Information)
            Email.Dispose()
            Smtp.Dispose()
            linkedImage.Dispose()
            IO.File.Delete(Application.StartupPath & "\temp\temp1")
            ' File.Delete does not throw for a missing file, so this also runs for PDF paths where
            ' temp2 was never downloaded.
            IO.File.Delete(Application.StartupPath & "\temp\temp2")
            IO.Directory.Delete(Application.StartupPath & "\temp")
            Me.Dispose()
            WriteAClog("SendEmail - 12")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on both paths and releases the client, view, message and SMTP client even when
            ' a step above threw.
            proxyobj.Dispose()
            If plainView IsNot Nothing Then plainView.Dispose()
            Email.Dispose()
            If Smtp IsNot Nothing Then Smtp.Dispose()
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closes the form without sending or saving the sender details.
        Me.Dispose()
    End Sub

    Private Sub frmEmailNew_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Dispose()
            Case Keys.F2
                ' Goes through the same validation and send path as clicking the button.
                cmdSend.PerformClick()
        End Select
    End Sub
End Class
End Namespace
