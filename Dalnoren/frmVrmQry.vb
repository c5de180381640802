' Collects and submits a query about the vehicle registration selected on the main form, then
' saves the user's contact details for next time. On load it prefills the contact boxes from a
' saved file, fills the checkbox array and, when a registration is selected, shows the main form's
' vehicle data with certain rows highlighted. The Next button checks the contact panel and reveals
' the query panel. Send checks that panel, posts a SOAP request unless running locally, and
' rewrites the contact file that Load reads. Option Compare Text makes every string comparison
' here case-insensitive.
Option Compare Text
Imports System.IO
Namespace Dalnoren
Public Class frmVRMQry

   ''' <summary>
   ''' Created in Load only when a registration is selected; the grid is switched to owner drawing
   ''' in that same branch, so OwnerDrawCell never uses it before it exists.
   ''' </summary>
   Private HighLightVRM As C1.Win.C1FlexGrid.CellStyle
   Private ECPNum As String = ""
   ''' <summary>
   ''' Sixteen slots, indices 0 to 15, filled by CreateControlarrays and read in that order by the
   ''' Send loop.
   ''' </summary>
   Private chkVRM(15) As CheckBox

   Private Sub frmDataQry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Fman = New SYBEMEXFocusManager()
      Fman.AddForm(Me, "", "", "")      'specify no special color, infocentre or button color
      ' The same startup-folder path is written at the end of cmdSend_Click. Only the first line
      ' is read, split on "^". The stored e-mail fills both the e-mail and confirmation boxes, so
      ' a saved address passes the Next check untouched. The fourth stored field is not read back.
      If File.Exists(Application.StartupPath & "\cdv8" & Pcn) Then
         Dim oReader As StreamReader = New StreamReader(Application.StartupPath & "\cdv8" & Pcn)
         Dim sCust As String = oReader.ReadLine
         txtCConn.Text = field(sCust, "^", 1)
         txtCCno.Text = field(sCust, "^", 2)
         txtCemail.Text = field(sCust, "^", 3)
         txtCustc.Text = field(sCust, "^", 3)
         oReader.Close()
         oReader.Dispose()
      End If
      ' Keeps the contact panel in front until btnNext validates it.
      Panel3.SendToBack()
      lblCustId.Text = Mamcode
      CreateControlarrays()
      ' An empty first "-" field of the combo text means no registration is selected, so the grid
      ' is left unbound and unstyled.
      If Trim$(field(frmMain.cmbVrm.Text, "-", 1)) = "" Then
      Else
         HighLightVRM = VRMGrid.Styles.Add("H")
         HighLightVRM.BackColor = Color.SteelBlue
         HighLightVRM.ForeColor = Color.White
         ' OwnerDraw is required for the OwnerDrawCell event to be raised.
         VRMGrid.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
         PopulateVRMDetails()
      End If
   End Sub

   Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
      ' Checks run in order, and the first failure focuses its box and stops. Send is enabled only
      ' after all three pass.
      If txtCConn.Text = "" Then
         MsgBox("Please enter a valid contact name.", MsgBoxStyle.Information)
         txtCConn.Focus()
         Exit Sub
      End If
      If txtCCno.Text = "" Then
         MsgBox("Please enter a valid contact number.", MsgBoxStyle.Information)
         txtCCno.Focus()
         Exit Sub
      End If
      If txtCemail.Text <> txtCustc.Text Then
         MsgBox("Please confirm your e-mail address.", MsgBoxStyle.Information)
         txtCustc.Focus()
         Exit Sub
      End If
      cmdSend.Enabled = True
      Panel2.SendToBack()
      Panel3.BringToFront()
   End Sub

   Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
      Me.Dispose()
   End Sub


   Private Sub PopulateVRMDetails()
      lblVrm.Text = Trim$(field(frmMain.cmbVrm.Text, "-", 1))
      ' The grid binds to the same data source object as the main form's grid instead of loading
      ' its own data.
      VRMGrid.DataSource = frmMain.grdVRMnew.DataSource
      VRMGrid.Cols(0).Width = 200
   End Sub

   Private Sub VRMGrid_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles VRMGrid.OwnerDrawCell
      ' Row 0 is the header and is never restyled. Cells are matched on their text, so any data
      ' cell holding one of these labels is highlighted.
      If e.Row <> 0 Then
         Dim sHighLight As String = e.Text
         Select Case sHighLight
            Case "Transmission", "Engine No", "VIN", "Year of Manufacture", "Door Plan", "Date First Registered", "Colour", "Number of Gears", "BHP/KW", "Co2 Emission"
               e.Style = HighLightVRM
         End Select
      End If
   End Sub

   Private Sub txtDataLog_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataLog.TextChanged
      ' For example, 200 typed characters show "Characters Left = 45".
      Me.lblcharLeft.Text = "Characters Left = " & 245 - txtDataLog.Text.Length
   End Sub

   Private Sub frmDataQry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
      Me.Dispose()
   End Sub

   Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
      Dim sWhere As Object
      Dim I As Integer
      Dim SoapRequest As String
      Dim Replystring(3, 1) As String
      Dim me_reply As String = String.Empty
      Dim ex_reply As String = String.Empty
      Dim strVRM As String = String.Empty
      Dim sYear As String = String.Empty
      Dim sEng As String = String.Empty
      Dim oWriter As StreamWriter = Nothing
      Try

         ' At least one of the sixteen boxes must be ticked before anything is sent.
         If chkVRM0.Checked = False AndAlso chkVRM1.Checked = False AndAlso chkVRM2.Checked = False AndAlso chkVRM3.Checked = False AndAlso _
            chkVRM4.Checked = False AndAlso chkVRM5.Checked = False AndAlso chkVRM6.Checked = False AndAlso _
            chkVRM7.Checked = False AndAlso chkVRM8.Checked = False AndAlso chkVRM9.Checked = False AndAlso _
            chkVRM10.Checked = False AndAlso chkVRM11.Checked = False AndAlso chkVRM12.Checked = False AndAlso _
            chkVRM13.Checked = False AndAlso chkVRM14.Checked = False AndAlso chkVRM15.Checked = False Then
            MsgBox("You must select one or more checkbox to Continue", MsgBoxStyle.Information, "Log VRM Detail")
            Exit Sub
         End If

         If txtDataLog.Text.Trim = String.Empty Then
            MsgBox("You must enter a field comment to Continue", MsgBoxStyle.Information, "Log VRM Detail")
            txtDataLog.Focus()
            Exit Sub
         End If

         ' When PromptOPC is 1, the code is only checked for being non-empty; the typed value is
         ' not kept.
         If PromptOPC = 1 Then
            If InputBox("Please enter your Operator Code   ", "Operator Code").Trim = String.Empty Then
               MsgBox("You must enter a valid Operator Code to Continue", MsgBoxStyle.Information, "Operator Code")
               Exit Sub
            End If
         End If

         If Mamcode = "EPS" Or Mamcode = "ECPL" Or Mamcode = "APLL" Or Mamcode = "APLL01" Or Mamcode = "UPART" Or Mamcode = "UPARTE" Then
            Dim sPCNm = PCname
         Else
            If PromptOPC <> 1 Then
               Dim sOpr1 = Oper
            End If
         End If


         Dim sRangec = frmMain.ddCarList.Text
         Dim sMod3 = frmMain.lstSelMod.Text
         Dim sModt = frmMain.lstSelSmod.Text
         Dim sEnt = frmMain.lstSelEng.Text
         Dim sYeart = frmMain.lstSelYear.Text

         sYear = frmMain.lstSelYear.Text
         If sYear <> String.Empty Then '***Valid
         End If
         sEng = frmMain.lstSelEng.Text
         If sEng <> String.Empty Then '***Valid
         End If

         ' Disabled before posting so a repeat click cannot resend; only passing btnNext again
         ' re-enables it.
         cmdSend.Enabled = False


         ' When RunLocal is True nothing is posted, but the contact files below are still written.
         If RunLocal = False Then
            'Build the SOAP request.
            SoapRequest = "<?xml version=" & """" & "1.0" & """" & " encoding=" & """" & "utf-8" & """" & "?>" & vbCrLf
            SoapRequest &= "<soap:Envelope xmlns:xsi=" & """" & "http://www.w3.org/2001/XMLSchema-instance" & """" & " xmlns:xsd=" & """" & "http://www.w3.org/2001/XMLSchema" & """" & " xmlns:soap=" & """" & "http://schemas.xmlsoap.org/soap/envelope/" & """" & ">" & vbCrLf
            SoapRequest &= "  <soap:Body>" & vbCrLf
            SoapRequest &= "    <UpVRMerr xmlns=" & """" & "https://www.vehiclequery.example/services/ACWeb/" & """" & ">" & vbCrLf
            SoapRequest &= "      <UserName>" & UserName & "</UserName>" & vbCrLf
            SoapRequest &= "      <Password>" & Enc.Encr(Password) & "</Password>" & vbCrLf
            ' Enum GetHashCode returns the underlying CheckState value (0 unchecked, 1 checked, 2
            ' indeterminate). With only boxes 0 and 2 ticked this gives "1+0+1+" followed by
            ' thirteen more "0+".
            For I = 0 To 15
               strVRM &= CStr(chkVRM(I).CheckState.GetHashCode) & "+"
            Next
            SoapRequest &= "        <MAMc>" & Mamcode & "</MAMc>" & vbCrLf
            SoapRequest &= "        <VRM>" & Trim$(field(lblVrm.Text, "-", 1)) & "</VRM>" & vbCrLf
            ' The comment follows a "MMM dd yyyy" date and "^". Ampersands become "and" before the
            ' escaping, so the escape step never turns one into an entity.
            SoapRequest &= "        <Uc>" & Format(Now, "MMM dd yyyy") & "^" & System.Security.SecurityElement.Escape(Replace(txtDataLog.Text.Trim, "&", "and")) & "</Uc>" & vbCrLf
            ' Contact name, number and e-mail, then the checkbox string, all separated by "^".
            SoapRequest &= "        <Cdets>" & System.Security.SecurityElement.Escape(txtCConn.Text.Trim) & "^" & System.Security.SecurityElement.Escape(txtCCno.Text.Trim) & "^" & System.Security.SecurityElement.Escape(txtCemail.Text.Trim) & "^" & strVRM & "</Cdets>" & vbCrLf
            SoapRequest &= "    </UpVRMerr>" & vbCrLf
            SoapRequest &= "  </soap:Body>" & vbCrLf
            SoapRequest &= "</soap:Envelope>"

            ' Each row is a header pair, with the name in column 0 and the value in column 1,
            ' passed to PostWS with the body.
            Replystring(0, 0) = "Host"
            Replystring(0, 1) = "www.vehiclequery.example"
            Replystring(1, 0) = "Content-Type"
            Replystring(1, 1) = "text/xml" & "; charset=utf-8"
            Replystring(2, 0) = "Content-Length"
            Replystring(2, 1) = Len(SoapRequest)
            Replystring(3, 0) = "SOAPAction"
            Replystring(3, 1) = "https://www.vehiclequery.example/services/ACWeb/UpVRMerr"

            'Post SOAP web service to ACWeb vehicle query VRM
            If PostWS(SoapRequest, Replystring, "https://www.vehiclequery.example/ACWeb/acweb.asmx", "POST", me_reply, ex_reply) = True Then
               ' A True result from PostWS means success; otherwise the text PostWS put in
               ' ex_reply is shown to the user.
               MsgBox("Your VRM query will be dealt with as soon as possible, " & _
               "Thank you for your query.        ", _
               MsgBoxStyle.Information, "Update")
            Else
               MsgBox("Please contact SYBEMEX Technical Support and quote : Create VRM Query. " & ex_reply)
            End If

         End If

         ' Written after a failed post as well, because a posting failure does not throw here. The
         ' branch text is stored as the fourth field.
         oWriter = OpenWriter(Path & "cd" & PCname, False)
         oWriter.WriteLine(txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & txtBranch.Text)
         CloseWriter(oWriter, True)

         ' Rewrites the file Load reads, so the next opening of the form is prefilled with these
         ' values.
         Dim sWriter As New StreamWriter(Application.StartupPath & "\cdv8" & Pcn)
         sWriter.WriteLine(txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & txtBranch.Text)

         Call sWriter.Close()
         Call sWriter.Dispose()

      Catch ex As Exception
         ' Every exception ends here, so the contact files are not written if the post throws.
         E7000(sWhere & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
      Finally
         ' Runs on every exit, including the early validation returns while oWriter is still
         ' Nothing.
         CloseWriter(oWriter, False)
      End Try
   End Sub


   Private Sub CreateControlarrays()
      Dim sWhere As Object
      Try
         chkVRM(0) = chkVRM0
         chkVRM(1) = chkVRM1
         chkVRM(2) = chkVRM2
         chkVRM(3) = chkVRM3
         chkVRM(4) = chkVRM4
         chkVRM(5) = chkVRM5
         chkVRM(6) = chkVRM6
         chkVRM(7) = chkVRM7
         chkVRM(8) = chkVRM8
         chkVRM(9) = chkVRM9
         chkVRM(10) = chkVRM10
         chkVRM(11) = chkVRM11
         chkVRM(12) = chkVRM12
         chkVRM(13) = chkVRM13
         chkVRM(14) = chkVRM14
         chkVRM(15) = chkVRM15

      Catch ex As Exception
         E7000(sWhere & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
      End Try
   End Sub

   Private Sub frmVRMQry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      ' PerformClick does nothing on a disabled button, so F2 cannot send before the contact panel
      ' has passed Next.
      Select Case e.KeyCode
         Case Keys.F2
            cmdSend.PerformClick()
         Case Keys.F5
            btnNext.PerformClick()
         Case Keys.Escape
            Me.Dispose()  '<== PERFORMS QUIT
      End Select
   End Sub

End Class
End Namespace
