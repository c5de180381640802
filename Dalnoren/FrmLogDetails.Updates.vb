' Sends catalogue notes, data queries and VRM queries from the log details form to a SOAP web
' service. Each of the three Sub routines validates form input and hand-builds the envelope as a
' string, passing every value through XmlText. It then fills a four-row header table, posts
' through PostWS and reports the outcome in a message box. They read form controls and outside
' state such as RunLocal, PromptOPC, Oper and PCname, and nothing is built or sent while RunLocal
' is True. Option Compare Text makes every = and <> string comparison here ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Xml
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Prefix for the location string passed to E7000; each handler appends its method name, giving
    ''' for example FrmLogDetails.vb/UpdateNote.
    ''' </summary>
    Private Const ModuleName As String = "FrmLogDetails.vb/"

    ''' <summary>
    ''' Creates one catalogue note from the form's selections and note text by posting a CreateNote
    ''' request. Each validation failure shows a message, moves focus to the field to fix where
    ''' there is one, and leaves without sending.
    ''' </summary>
    Private Sub UpdateNote()
        Try

            Dim i As Integer
            Dim StrX, uNo, uCom As String
            Dim ErrMsg(3, 1) As String
            Dim strError As String = String.Empty
            Dim strResult As String = String.Empty
            Dim tBadList, uModel, uSModel, Long1 As String
            Dim uYr, uEngs As String

            ' Year and engine size default to the string 0, which is what the service receives
            ' when they are not used.
            uYr = "0"
            uEngs = "0"
            ' An unchecked year box with an end year typed is rejected. A checked year box needs a
            ' numeric end year, and IsNumeric of an empty box is False, so a blank end year is
            ' rejected too.
            If chkYr.Checked = False Then
                If txtEDYR.Text.Trim <> String.Empty Then
                    MsgBox("You have entered an End Year but not selected to use the Years.  Please select the Year or remove the End Year to continue.   ", MsgBoxStyle.Information, "End Year")
                    txtEDYR.Focus()
                    Exit Sub
                End If
            ElseIf IsNumeric(txtEDYR.Text) = False Then
                MsgBox("Please enter a valid End Year        ", MsgBoxStyle.Information, "End Year")
                txtEDYR.Focus()
                Exit Sub
            End If

            ' Oper is kept outside this method, so the code typed here is reused by later calls
            ' and the prompt only appears while Oper is blank. Cancelling the InputBox returns an
            ' empty string and stops the send.
            If PromptOPC = 1 Then
                If Trim(Oper) = String.Empty Then
                    Oper = InputBox("Please enter your Operator Code   ", "Operator Code")
                    If Trim(Oper) = String.Empty Then
                        MsgBox("You must enter a valid Operator Code to Continue", MsgBoxStyle.Information, "Operator Code")
                        Exit Sub
                    End If
                End If
            End If

            If txtDataLog.Text.Trim = String.Empty Then
                MsgBox("Please enter a valid note for this application.       ", MsgBoxStyle.Information, "Invalid note")
                txtDataLog.Focus()
                Exit Sub
            End If

            '////TEXT BAD CHAR CHECK
            tBadList = "!£$%^&*()?/\"
            ' Mid is 1-based, so i walks each of the twelve listed characters; the first one found
            ' in the note stops the send.
            For i = 1 To Len(tBadList)
                If InStr(txtDataLog.Text, Mid(tBadList, i, 1), CompareMethod.Text) <> 0 Then
                    MsgBox("Please make sure your note text doesnt contain any of the following characters.    " & "!£$%^&*()?/\     ", MsgBoxStyle.Information, "Characters")
                    txtDataLog.Focus()
                    Exit Sub
                End If
            Next i

            StrX = String.Empty

            ' These codes record the PC name with the note; all other codes record the operator
            ' code.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                uCom = PCname

            Else
                uCom = Oper
            End If

            cmdSend.Enabled = False

            '////GET MODEL CODEs
            uModel = lblMake.Text
            ' Model and sub-model are sent only when their boxes are checked, otherwise as empty
            ' strings; the make label is always used.
            If chkModel.Checked Then uSModel = lblModel.Text Else uSModel = String.Empty
            If chkSubModel.Checked Then Long1 = lblSModel.Text Else Long1 = String.Empty
            If chkEngS.Checked Then uEngs = lblEngS.Text
            If chkYr.Checked Then uYr = txtYr.Text

            ' Blank year or engine-size text forces 0 even when its box is checked, so the service
            ' never gets an empty Yr or Es.
            If txtYr.Text.Trim = String.Empty Then uYr = "0"
            If lblEngS.Text.Trim = String.Empty Then uEngs = "0"

            ' A general note replaces the make with GENERALNOTE, so the Man element no longer
            ' carries the make.
            If chkGeneral.Checked Then
                uModel = "GENERALNOTE"
            End If

            uNo = chkMake.CheckState.GetHashCode & "^" & chkModel.CheckState.GetHashCode & "^" & chkSubModel.CheckState.GetHashCode & "^" & chkEngS.CheckState.GetHashCode & "^" & chkYr.CheckState.GetHashCode

            '////UPDATE CATALOGUE NOTES
            If RunLocal = False Then
                ' The envelope is plain text; only the values go through XmlText, so a note
                ' containing < is escaped while the tags stay literal.
                StrX = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbNewLine
                StrX = StrX & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbNewLine
                StrX = StrX & "  <soap:Body>" & vbNewLine
                StrX = StrX & "    <CreateNote xmlns=" & Chr(34) & "https://www.partscatalogue.example/services/ACWeb/" & Chr(34) & ">" & vbNewLine
                StrX = StrX & "      <prfs>" & vbNewLine
                ' Man carries the make and the end year joined by ^. Make ABC with an empty end
                ' year gives ABC^, and a general note gives GENERALNOTE^ followed by the end year.
                StrX = StrX & "        <Man>" & XmlText(uModel & "^" & txtEDYR.Text.Trim) & "</Man>" & vbNewLine
                StrX = StrX & "        <Model>" & XmlText(uSModel) & "</Model>" & vbNewLine
                StrX = StrX & "        <Smod>" & XmlText(Long1) & "</Smod>" & vbNewLine
                StrX = StrX & "        <Yr>" & XmlText(uYr) & "</Yr>" & vbNewLine
                StrX = StrX & "        <Es>" & XmlText(uEngs) & "</Es>" & vbNewLine
                ' Com joins the note text and the PC name or operator code chosen above with ^.
                StrX = StrX & "        <Com>" & XmlText(txtDataLog.Text & "^" & uCom) & "</Com>" & vbNewLine
                ' Val turns NotesLive into a number, giving 0 when it does not start with digits.
                StrX = StrX & "        <V>" & Val(NotesLive) & "</V>" & vbNewLine
                StrX = StrX & "        <Sec>" & XmlText(lblSecCode.Text) & "</Sec>" & vbNewLine
                ' Part takes column 3 of the first row of DatAr; UpdateQuery sends the same cell.
                StrX = StrX & "        <Part>" & XmlText(DatAr(0, 3)) & "</Part>" & vbNewLine
                StrX = StrX & "        <Mc>" & XmlText(SYBEMEXCode) & "</Mc>" & vbNewLine
                ' Ampersands in PrdGp become underscores before escaping, so A&B is sent as A_B.
                StrX = StrX & "        <Nv>" & XmlText(Replace(PrdGp, "&", "_",,, CompareMethod.Text)) & "</Nv>" & vbNewLine
                StrX = StrX & "      </prfs>" & vbNewLine
                StrX = StrX & "    </CreateNote>" & vbNewLine
                StrX = StrX & "  </soap:Body>" & vbNewLine
                StrX = StrX & "</soap:Envelope>"

                ' Despite its name, ErrMsg holds the HTTP header name and value pairs handed to
                ' PostWS, one row per header. Len counts the characters of StrX, and Option Strict
                ' Off lets that integer be stored in the string array.
                ErrMsg(0, 0) = "Host" : ErrMsg(0, 1) = "www.partscatalogue.example"
                ErrMsg(1, 0) = "Content-Type" : ErrMsg(1, 1) = "text/xml; charset=utf-8"
                ErrMsg(2, 0) = "Content-Length" : ErrMsg(2, 1) = Len(StrX)
                ' The SOAPAction value names the same operation as the body element, CreateNote.
                ErrMsg(3, 0) = "SOAPAction" : ErrMsg(3, 1) = "https://www.partscatalogue.example/services/ACWeb/CreateNote"

                ' PostWS returns True on success; on False the message shows whatever text
                ' strError holds after the call.
                If PostWS(StrX, ErrMsg, "https://www.partscatalogue.example/ACWeb/acweb.asmx", "POST", strResult, strError, Nothing) Then
                    MsgBox("Catalogue note update complete.        ", MsgBoxStyle.Information, "Update")
                Else
                    MsgBox("Please contact SYBEMEX Technical Support and quote : Notes update. " & strError, MsgBoxStyle.OkOnly)
                End If
            End If
        Catch ex As Exception
            ' Any exception is handed to E7000 with this module and method name instead of
            ' reaching the caller.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Sends every flagged note row back in one UpdateNote request. Rows come from TNoteAr when
    ''' FiltAr is set and from NoteAr otherwise, and a row is included only when its column 15 is
    ''' not empty.
    ''' </summary>
    Private Sub UpdateNoteMaint()
        Try

            Dim i As Integer
            Dim StrX, nType, uCom As String
            Dim ErrMsg(3, 1) As String
            Dim strError As String = String.Empty
            Dim strResult As String = String.Empty

            ' Nothing is sent when NoteAr has no rows, or when its column upper bound is below 13,
            ' meaning fewer than fourteen columns.
            If NoteAr.UpperBound(1) < 0 Then
                Exit Sub
            End If

            If NoteAr.UpperBound(2) < 13 Then
                Exit Sub
            End If

            ' The button is turned back on at the end of the Try block, whether the send ran or
            ' RunLocal skipped it.
            cmdSend.Enabled = False

            uCom = String.Empty

            '////UPDATE CATALOGUE NOTES
            If Not RunLocal Then
                StrX = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbNewLine
                StrX = StrX & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbNewLine
                StrX = StrX & "  <soap:Body>" & vbNewLine
                StrX = StrX & "    <UpdateNote xmlns=" & Chr(34) & "https://www.partscatalogue.example/services/ACWeb/" & Chr(34) & ">" & vbNewLine
                StrX = StrX & "      <prfs>" & vbNewLine
                ' Each included row becomes one note element holding V from column 7, Nid from
                ' column 13 and a Com string, all inside a single notes list.
                StrX = StrX & "        <notes>" & vbNewLine
                If FiltAr = True Then
                    For i = 0 To TNoteAr.UpperBound(1)
                        If TNoteAr(i, 15) <> String.Empty Then
                            StrX = StrX & "          <note>" & vbNewLine
                            StrX = StrX & "            <V>" & XmlText(TNoteAr(i, 7)) & "</V>" & vbNewLine
                            StrX = StrX & "            <Nid>" & XmlText(TNoteAr(i, 13)) & "</Nid>" & vbNewLine

                            ' The note type is what Field returns for index 1 of column 12 with ^
                            ' as separator. When cmbNType reads General in any case, the type is
                            ' prefixed with GENERALNOTE~.
                            nType = Field(TNoteAr(i, 12), "^", 1)
                            If UCase(cmbNType.Text) = "GENERAL" Then nType = "GENERALNOTE~" & nType

                            ' Filtered rows send only type^text from column 11, with no column 14
                            ' or operator part.
                            StrX = StrX & "            <Com>" & XmlText(nType & "^" & TNoteAr(i, 11)) & "</Com>" & vbNewLine
                            StrX = StrX & "          </note>" & vbNewLine
                        End If
                    Next i
                Else
                    For i = 0 To NoteAr.UpperBound(1)
                        If NoteAr(i, 15) <> String.Empty Then
                            ' uCom takes Field index 2 of column 4 split on -. It falls back to
                            ' index 1 whenever Val of that piece is 0, as for an empty,
                            ' non-numeric or zero piece.
                            uCom = Field(NoteAr(i, 4), "-", 2)
                            If Val(uCom) = 0 Then
                                uCom = Field(NoteAr(i, 4), "-", 1)
                            End If

                            StrX = StrX & "          <note>" & vbNewLine
                            StrX = StrX & "            <V>" & XmlText(NoteAr(i, 7)) & "</V>" & vbNewLine
                            StrX = StrX & "            <Nid>" & XmlText(NoteAr(i, 13)) & "</Nid>" & vbNewLine

                            nType = Field(NoteAr(i, 12), "^", 1)
                            ' General notes join column 11 and column 14 with Chr(165), other
                            ' notes with ^, and both end with ~ and uCom. For type T, text X,
                            ' column 14 value Y and uCom 7, a non-general note sends T^X^Y~7.
                            If UCase(cmbNType.Text) = "GENERAL" Then
                                nType = "GENERALNOTE~" & nType
                                StrX = StrX & "            <Com>" & XmlText(nType & "^" & NoteAr(i, 11) & Chr(165) & NoteAr(i, 14) & "~" & uCom) & "</Com>" & vbNewLine
                            Else
                                StrX = StrX & "            <Com>" & XmlText(nType & "^" & NoteAr(i, 11) & "^" & NoteAr(i, 14) & "~" & uCom) & "</Com>" & vbNewLine
                            End If
                            StrX = StrX & "          </note>" & vbNewLine
                        End If
                    Next i
                End If

                StrX = StrX & "        </notes>" & vbNewLine
                StrX = StrX & "      </prfs>" & vbNewLine
                StrX = StrX & "    </UpdateNote>" & vbNewLine
                StrX = StrX & "  </soap:Body>" & vbNewLine
                StrX = StrX & "</soap:Envelope>"

                ErrMsg(0, 0) = "Host" : ErrMsg(0, 1) = "www.partscatalogue.example"
                ErrMsg(1, 0) = "Content-Type" : ErrMsg(1, 1) = "text/xml; charset=utf-8"
                ErrMsg(2, 0) = "Content-Length" : ErrMsg(2, 1) = Len(StrX)
                ErrMsg(3, 0) = "SOAPAction" : ErrMsg(3, 1) = "https://www.partscatalogue.example/services/ACWeb/UpdateNote"

                ' Posting and reporting work as in UpdateNote, here with the UpdateNote
                ' SOAPAction.
                If PostWS(StrX, ErrMsg, "https://www.partscatalogue.example/ACWeb/acweb.asmx", "POST", strResult, strError, Nothing) Then
                    MsgBox("Catalogue notes complete.        ", MsgBoxStyle.Information, "Update")
                Else
                    MsgBox("Please contact SYBEMEX Technical Support and quote : Notes update. " & strError, MsgBoxStyle.OkOnly)
                End If
            End If
            cmdSend.Enabled = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a data query (CreateQuery, ScrType 3) or a VRM query (UpVRMerr, ScrType 0), then saves
    ''' the customer contact fields to a per-PC file. ioFile is declared before Try so that Finally
    ''' can reach it.
    ''' </summary>
    Private Sub UpdateQuery()
        Dim ioFile As IO.StreamWriter = Nothing
        Dim i As Integer
        Dim StrX As String
        Dim ErrMsg(3, 1) As String
        Dim strError As String = String.Empty
        Dim strResult As String = String.Empty
        Dim uCom, uReply, uModel, uMake, uSModel As String
        Dim uYr, uEngs As String

        Try

            uYr = "0"
            uEngs = "0"

            ' This compares the form caption; every caption except Log VRM Detail requires a
            ' supplier.
            If Text <> "Log VRM Detail" Then
                If cmbSupplier.Text.Trim = String.Empty Then
                    MsgBox("Please select the Supplier you want to send this data query to    ", MsgBoxStyle.Information, "Data Query")
                    cmbSupplier.Focus()
                    Exit Sub
                End If
            End If

            ' The typed code lives only in uCom and is not stored in Oper, so the prompt appears
            ' on every call while PromptOPC is 1. An empty or cancelled entry stops the send.
            If PromptOPC = 1 Then
                uCom = InputBox("Please enter you Operator Code   ", "Operator Code")
                If uCom.Trim = String.Empty Then
                    MsgBox("You must enter a valid Operator Code to Continue", MsgBoxStyle.Information, "Operator Code")
                    Exit Sub
                End If
            End If

            ' The listed codes replace any typed operator code with the PC name. For other codes,
            ' Oper is used only when no prompt was shown.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                uCom = PCname
            ElseIf PromptOPC <> 1 Then
                uCom = Oper
            End If

            ' lblMake goes out as Man and lblModel as Model, through uModel and uMake as named.
            ' The sub-model is sent whatever the check boxes say.
            uModel = lblMake.Text
            uMake = lblModel.Text
            uSModel = lblSModel.Text

            uEngs = lblEngS.Text

            '///DONT SEND IF 0
            uYr = txtYr.Text
            ' Unlike UpdateNote, the year is sent whenever txtYr has text, with no check of chkYr;
            ' a blank year or engine size becomes 0.
            If txtYr.Text.Trim = String.Empty Then uYr = "0"
            If lblEngS.Text.Trim = String.Empty Then uEngs = "0"

            ' Query text is only required when cmbLSR shows Not On File; otherwise an empty query
            ' can be sent.
            If cmbLSR.Text = "Not On File" Then
                If txtDataLog.Text.Trim = String.Empty Then
                    MsgBox("Please enter valid Query text to continue.      ", MsgBoxStyle.Information, "Query text")
                    txtDataLog.Focus()
                    Exit Sub
                End If
            End If

            cmdSend.Enabled = False

            '////UPDATE CATALOGUE NOTES
            If Not RunLocal Then
                StrX = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbNewLine
                StrX = StrX & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbNewLine
                StrX = StrX & "  <soap:Body>" & vbNewLine

                ' Only ScrType 3 and 0 add an operation element and a SOAPAction value; any other
                ' value skips every operation-specific part.
                If ScrType = 3 Then StrX = StrX & "    <CreateQuery xmlns=" & Chr(34) & "https://www.partscatalogue.example/services/ACWeb/" & Chr(34) & ">" & vbNewLine
                If ScrType = 0 Then StrX = StrX & "    <UpVRMerr xmlns=" & Chr(34) & "https://www.partscatalogue.example/services/ACWeb/" & Chr(34) & ">" & vbNewLine

                ' Both operations carry UserName and the Enc.Encr result for Password directly
                ' under the operation element, outside prfs.
                StrX = StrX & "      <UserName>" & XmlText(UserName) & "</UserName>" & vbNewLine
                StrX = StrX & "      <Password>" & XmlText(Enc.Encr(Password, False)) & "</Password>" & vbNewLine

                If ScrType = 3 Then

                    StrX = StrX & "      <prfs>" & vbNewLine
                    StrX = StrX & "        <Man>" & XmlText(uModel) & "</Man>" & vbNewLine
                    StrX = StrX & "        <Model>" & XmlText(uMake) & "</Model>" & vbNewLine
                    StrX = StrX & "        <Smod>" & XmlText(uSModel) & "</Smod>" & vbNewLine
                    StrX = StrX & "        <Yr>" & XmlText(uYr) & "</Yr>" & vbNewLine
                    StrX = StrX & "        <Es>" & XmlText(uEngs) & "</Es>" & vbNewLine
                    StrX = StrX & "        <Com>" & XmlText(Replace(txtDataLog.Text, "&", "amp;",,, CompareMethod.Text) & "^" & uCom) & "</Com>" & vbNewLine
                    ' Lost Sale queries send V as 2; any other query type sends 0.
                    If UCase(cmbQuery.Text) = "LOST SALE" Then
                        StrX = StrX & "        <V>" & "2" & "</V>" & vbNewLine
                    Else
                        StrX = StrX & "        <V>" & "0" & "</V>" & vbNewLine
                    End If
                    StrX = StrX & "        <Sec>" & XmlText(lblSecCode.Text) & "</Sec>" & vbNewLine

                    StrX = StrX & "        <Part>" & XmlText(DatAr(0, 3)) & "</Part>" & vbNewLine
                    StrX = StrX & "        <Mc>" & XmlText(SYBEMEXCode) & "</Mc>" & vbNewLine

                    ' For a lost sale, Nv is PrdGp, then ^ and the supplier, except FPST2 and
                    ' FPST3, which send PrdGp^ with no supplier. Other queries join PrdGp and
                    ' supplier with ¬, so PrdGp A&B with supplier S&T sends A_B¬S_T.
                    If UCase(cmbQuery.Text) = "LOST SALE" Then
                        If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                            StrX = StrX & "        <Nv>" & XmlText(Replace(PrdGp, "&", "_",,, CompareMethod.Text) & "^") & "</Nv>" & vbNewLine
                        Else
                            StrX = StrX & "        <Nv>" & XmlText(Replace(PrdGp, "&", "_",,, CompareMethod.Text) & "^" & Replace(cmbSupplier.Text, "&", "_",,, CompareMethod.Text)) & "</Nv>" & vbNewLine
                        End If
                    Else
                        StrX = StrX & "        <Nv>" & XmlText(Replace(PrdGp, "&", "_",,, CompareMethod.Text) & "¬" & Replace(cmbSupplier.Text, "&", "_",,, CompareMethod.Text)) & "</Nv>" & vbNewLine
                    End If
                    ' Cd packs nine ^-separated fields: DatAr(0, 0), the VRM label, the three
                    ' contact boxes, the query type, ECPNum and the branch. The ninth field is
                    ' ClientName for APLL and APLL01 and the PC name for all other codes.
                    If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Then
                        StrX = StrX & "        <Cd>" & XmlText(DatAr(0, 0) & "^" & lblVrm.Text & "^" & txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & cmbQuery.Text & "^" & ECPNum & "^" & txtBranch.Text & "^" & ClientName) & "</Cd>" & vbNewLine
                    Else
                        StrX = StrX & "        <Cd>" & XmlText(DatAr(0, 0) & "^" & lblVrm.Text & "^" & txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & cmbQuery.Text & "^" & ECPNum & "^" & txtBranch.Text & "^" & PCname) & "</Cd>" & vbNewLine
                    End If
                    StrX = StrX & "      </prfs>" & vbNewLine
                    StrX = StrX & "    </CreateQuery>" & vbNewLine
                End If

                ' The VRM query elements sit directly under UpVRMerr, with no prfs wrapper.
                If ScrType = 0 Then
                    uReply = String.Empty
                    ' uReply lists the sixteen chkVRM states, each as the enum's integer from
                    ' GetHashCode (0 unchecked, 1 checked, 2 indeterminate) followed by +. With
                    ' only the first box checked, it is 1+ followed by fifteen 0+ entries.
                    For i = 0 To 15
                        uReply = uReply & chkVRM(i).CheckState.GetHashCode & "+"
                    Next i
                    StrX = StrX & "        <MAMc>" & XmlText(SYBEMEXCode) & "</MAMc>" & vbNewLine
                    ' Field index 1 of lblVrm split on -, trimmed, is what goes out as VRM.
                    StrX = StrX & "        <VRM>" & XmlText(Trim(Field(lblVrm.Text, "-", 1))) & "</VRM>" & vbNewLine
                    ' Uc is the Format result for Now() with pattern MMM dd yyyy, then a ^, then
                    ' the trimmed VRM comment.
                    StrX = StrX & "        <Uc>" & XmlText(Format(Now(), "MMM dd yyyy", False) & "^" & txtVrmcom.Text.Trim) & "</Uc>" & vbNewLine
                    StrX = StrX & "        <Cdets>" & XmlText(txtCConn.Text.Trim & "^" & txtCCno.Text.Trim & "^" & txtCemail.Text.Trim & "^" & uReply) & "</Cdets>" & vbNewLine
                    StrX = StrX & "    </UpVRMerr>" & vbNewLine
                End If

                StrX = StrX & "  </soap:Body>" & vbNewLine
                StrX = StrX & "</soap:Envelope>"

                ErrMsg(0, 0) = "Host" : ErrMsg(0, 1) = "www.partscatalogue.example"
                ErrMsg(1, 0) = "Content-Type" : ErrMsg(1, 1) = "text/xml; charset=utf-8"
                ErrMsg(2, 0) = "Content-Length" : ErrMsg(2, 1) = Len(StrX)
                ErrMsg(3, 0) = "SOAPAction"
                ' The SOAPAction follows the same ScrType choice as the body element written
                ' above.
                If ScrType = 3 Then ErrMsg(3, 1) = "https://www.partscatalogue.example/services/ACWeb/CreateQuery"
                If ScrType = 0 Then ErrMsg(3, 1) = "https://www.partscatalogue.example/services/ACWeb/UpVRMerr"

                ' Success and failure messages are picked by ScrType and, for data queries, by
                ' whether the query type is Lost Sale.
                If PostWS(StrX, ErrMsg, "https://www.partscatalogue.example/ACWeb/acweb.asmx", "POST", strResult, strError, Nothing) Then
                    If ScrType = 3 Then
                        If UCase(cmbQuery.Text) = "LOST SALE" Then
                            MsgBox("Lost Sale Updated.                ", MsgBoxStyle.Information, "Update")
                        Else
                            MsgBox("Your data query will be dealt with as soon as possible, Thank you for your query.        ", MsgBoxStyle.Information, "Update")
                        End If
                    End If
                    If ScrType = 0 Then
                        MsgBox("Your VRM query will be dealt with as soon as possible, Thank you for your query.        ", MsgBoxStyle.Information, "Update")
                    End If
                Else
                    If ScrType = 3 Then
                        MsgBox("Please contact SYBEMEX Technical Support and quote : Create Query. " & strError, MsgBoxStyle.OkOnly)
                    End If
                    If ScrType = 0 Then
                        MsgBox("Please contact SYBEMEX Technical Support and quote : Create VRM Query. " & strError, MsgBoxStyle.OkOnly)
                    End If
                End If
            End If

            ' The contact fields are saved as one ^-separated line in a file named cd plus the PC
            ' name under Path. This runs after any send attempt, whether it succeeded, failed or
            ' was skipped by RunLocal, but the validation exits above return before reaching it.
            ioFile = OpenWriter(Path & "cd" & PCname, False)
            ioFile.WriteLine(txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & txtBranch.Text)
            CloseWriter(ioFile, True)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Finally passes ioFile to CloseWriter on every exit, including exceptions and the
            ' early Exit Sub paths where ioFile is still Nothing. The normal path has already
            ' called CloseWriter with True.
            CloseWriter(ioFile, False)
        End Try
    End Sub

    ''' <summary>
    ''' String.Concat turns Nothing into an empty string and any other object into its text.
    ''' SecurityElement.Escape then replaces &lt;, &gt;, &amp;, quote and apostrophe with XML
    ''' entities, so A&lt;B becomes A&amp;lt;B.
    ''' </summary>
    Private Shared Function XmlText(ByVal value As Object) As String
        Return System.Security.SecurityElement.Escape(String.Concat(value))
    End Function

End Class 'End Class Partial
End Namespace
