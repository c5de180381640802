' Lets staff edit display and lookup settings, switches which settings frame is showing, and sends
' the settings to a remote service. The VisibleChanged event of every frame goes to ToggleFrame.
' It shows the toolbar buttons that suit the frame that became visible, or brings fraParams back
' when another frame is hidden. UpdateParams, UpdateFPSParameter and UpdateVehicle store values in
' form-level fields or local files, then report them through a query URL built into XmlUrl from
' MainUrl and SYBEMEXCode and sent with GetRemoteXML. UpdateCounter and UpdateVehicle also post a
' hand-built SOAP envelope through PostWS. Each update overwrites the shared XmlUrl.
Option Compare Text
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Sizer
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Xml
Imports System.IO
Imports System.Text
Imports C1.Win.C1InputPanel
Imports System.Data.SqlClient
Imports C1.Win.C1SuperTooltip
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Web.Mail
Imports C1.C1Excel
Imports System.Data.OleDb
Imports C1.Win.C1TrueDBGrid
Imports System.Collections.Generic
Imports System.Data.DataView
Imports System.Linq
Imports System.ComponentModel
Namespace Dalnoren
Partial Public Class frmParamMaintenance
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Windows Form Designer generated code "

#End Region
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Marks the combo with Tab_On when its list opens. For UPART codes the text also turns white
    ''' and bold. Nothing in this handler restores the colours.
    ''' </summary>
    Private Sub cmbCorteco_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCorteco.DropDown
        Try
            cmbCorteco.BackColor() = Tab_On
            ' Option Compare Text makes these SYBEMEXCode comparisons case-insensitive, so "upart"
            ' also matches. The same applies to the checks in UpdateParams and UpdateVehicle.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbCorteco.ForeColor() = Color.White
                SetFontBold(cmbCorteco, True)
            End If
        Catch ex As Exception
            ' Errors go to E7000 with ModuleName joined to this method's name, read by reflection,
            ' and False as the last argument. The other Try blocks in this file repeat this
            ' pattern.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Same Tab_On highlight as cmbCorteco, with no change of font that depends on SYBEMEXCode.
    ''' </summary>
    Private Sub cmbCHP_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCHP.DropDown
        Try
            cmbCHP.BackColor() = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all ten frames. Sender is the frame whose visibility just changed in
    ''' either direction, so ToggleFrame has to check Visible itself.
    ''' </summary>
    Private Sub frame_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraTrace.VisibleChanged, fraVeh.VisibleChanged, fraWeb.VisibleChanged, fraParams.VisibleChanged, fraCtrMsg.VisibleChanged, fraSuppField.VisibleChanged, fraECP.VisibleChanged, fraFPS.VisibleChanged, fraLoadPrices.VisibleChanged, fraBlank.VisibleChanged
        Try
            ToggleFrame(sender)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Sends Escape, F1 to F7, Shift+F9 and F12 to frmSetup_KeyDown, so the form's key handling
    ''' still runs while the browser has focus. The new KeyEventArgs is built from KeyData, so
    ''' modifier keys travel with the key code.
    ''' </summary>
    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown
        Try
            If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.F1 Or e.KeyCode = Keys.F2 Or e.KeyCode = Keys.F3 Or e.KeyCode = Keys.F4 Or e.KeyCode = Keys.F5 Or e.KeyCode = Keys.F6 Or e.KeyCode = Keys.F7 Or (e.Shift And e.KeyCode = Keys.F9) Or e.KeyCode = Keys.F12 Then
                Call frmSetup_KeyDown(Me, New System.Windows.Forms.KeyEventArgs(e.KeyData))
            End If
            ' Set for every key, forwarded or not, so each key is treated as a regular input key
            ' and not left to focus navigation.
            e.IsInputKey = True

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    Private Sub ToggleFrame(ByRef fraObject As Control)
        Dim I As Int32
        ' VisibleChanged can fire while the form is still being built. The Created check makes
        ' sure nothing is toggled until the form exists.
        If Not Created Then Exit Sub

        ' A frame was hidden. Hiding fraParams itself needs nothing more. Hiding any other frame
        ' returns the user to fraParams.
        If Not fraObject.Visible Then
            If fraObject.Name.ToUpper = "FRAPARAMS" Then
                Exit Sub
            End If
            If RunLarge Then
                cmdSI.Visible = True
            End If
            ' chkExplorer is brought to the front when fraWeb is shown and sent back here when
            ' fraWeb is hidden, so the two calls pair up.
            If fraObject.Name.ToUpper = "FRAWEB" Then
                chkExplorer.SendToBack()
            End If
            ' Once the form is shown, showing fraParams raises its own VisibleChanged. That
            ' re-enters this routine through the visible branch and resets the toolbar. For
            ' example, hiding fraWeb sends chkExplorer back and shows fraParams; the second pass
            ' then hides items from index 1 on and shows the fraParams buttons.
            fraParams.Visible = True
            Exit Sub
        End If

        ' Item 0 is left alone. Every later item is hidden, so each case below only has to switch
        ' on the buttons it wants.
        For I = 1 To ToolStrip1.Items.Count - 1
            ToolStrip1.Items(I).Visible = False
        Next
        activeFrame = fraObject.Name.ToUpper
        Select Case activeFrame
            Case "FRAPARAMS"
                cmdQuit.Visible = True
                cmdHelp.Visible = True
                cmdUpdate.Visible = True
                cmdPword.Visible = True
                cmdCtrMsg.Visible = True
                cmdVeh.Visible = True
                cmdSuppWeb.Visible = True
                If RunLarge Then
                    cmdSI.Visible = True
                End If
                ' Exits before the last line because fraParams is the frame that just became
                ' visible and must stay shown.
                Exit Sub
            Case "FRACTRMSG"
                cmdQuit.Visible = True
                cmdUpdate.Visible = True
            Case "FRASUPPFIELD"
                cmdQuit.Visible = True
                cmdUpdate.Visible = True
            Case "FRAECP"
                cmdQuit.Visible = True
                cmdUpdate.Visible = True
            Case "FRAFPS"
                cmdQuit.Visible = True
                cmdUpdate.Visible = True
            Case "FRAWEB"
                cmdQuit.Visible = True
                cmdTestNet.Visible = True
                chkExplorer.BringToFront()
            Case "FRAVEH"
                cmdQuit.Visible = True
                cmdUpdate.Visible = True
            Case "FRALOADPRICES"
                cmdQuit.Visible = True
                cmdCancel.Visible = True
            Case "FRABLANK"
                cmdPword.Visible = True
            Case "FRATRACE"
                cmdQuit.Visible = True

        End Select
        ' Any other frame replaces fraParams. Hiding fraParams raises its VisibleChanged and
        ' re-enters at the hidden branch, which exits at once for fraParams.
        fraParams.Visible = False
    End Sub

    ''' <summary>
    ''' Checks the list-size box, then saves local settings with WriteParams, copies checkbox states
    ''' into form-level fields, and sends the settings to the service in one URL. A failed check
    ''' exits before the wait cursor is set, although Finally still resets the cursor.
    ''' </summary>
    Private Sub UpdateParams()
        Try
            If chkFPSON.Checked Then
                MsgBox("Please note in order to use this functionality you must be running Autopart version R13 or later    ", vbInformation, "FPS Option")
            End If
            ' The box must be numeric and, read by Val, between 10 and 100 inclusive. "5" fails
            ' the minimum check, "150" fails the maximum and "50" passes. Each failure puts focus
            ' back in the box and saves nothing.
            If Not IsNumeric(txtlVrm.Text) Then
                MsgBox("Please enter a valid number of VRM " & Chr(34) & "Lookups" & Chr(34) & " to show in list      ", vbInformation, "VRM list")
                txtlVrm.Focus()
                Exit Sub
            End If
            If Val(txtlVrm.Text) > 100 Then
                MsgBox("The maximum number is 100, please re-enter.      ", vbInformation, "VRM list")
                txtlVrm.Focus()
                Exit Sub
            End If
            If Val(txtlVrm.Text) < 10 Then
                MsgBox("The minimum number is 10, please re-enter.      ", vbInformation, "VRM list")
                txtlVrm.Focus()
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor

            PrnNote = chkPrnNote.Checked
            WriteParams("PNOTE=" & Val(chkPrnNote.Checked))
            ' A blank combo leaves both the field and the stored entry unchanged, so clearing a
            ' combo does not erase a saved choice. CHP, DEN and COR behave the same way.
            If Trim(cmbNGK.Text) <> String.Empty Then
                NGKType = cmbNGK.Text
                WriteParams("NGK=" & Trim(NGKType))
            End If
            If Trim(cmbCHP.Text) <> String.Empty Then
                CHPType = cmbCHP.Text
                WriteParams("CHP=" & Trim(CHPType))
            End If
            If Trim(cmbDEN.Text) <> String.Empty Then
                DENType = cmbDEN.Text
                WriteParams("DEN=" & Trim(DENType))
            End If
            If Trim(cmbCorteco.Text) <> String.Empty Then
                CORtype = cmbCorteco.Text
                WriteParams("COR=" & Trim(CORtype))
            End If
            LVRM = CInt(txtlVrm.Text)
            WriteParams("LVRM=" & Trim(txtlVrm.Text))
            ' QJI is saved and applied only when ApartLink is set. Otherwise the earlier value
            ' stays.
            If ApartLink Then
                PVQji = chkQJI.Checked
                WriteParams("QJI=" & chkQJI.Checked)
            End If
            ' GetPCname is called before Pcn is read. Both RES entries put Pcn before a caret,
            ' which ties each value to that name.
            GetPCname()
            WriteParams("RES=" & Pcn & "^" & chkRes.Checked)
            WriteParams("RES1024=" & Pcn & "^" & chkRes1024.Checked)
            ' These fields are set only in memory here. Their values reach the service through the
            ' URL below, not through WriteParams.
            AmendPrices = chkAmendPrice.Checked
            OneClick = chkOneClick.Checked
            ADownload = chkUpd.Checked
            ShowAlines = chkShAll.Checked
            NotesLive = chkNotes.Checked
            UseIE = chkExplorer.Checked
            RemoveOther = chkOther.Checked
            ImageProp = chkImg.Checked
            FPSstocked = chkFPS.Checked
            ShwCost = chkSHWCST.Checked
            SetFocGrid = chkInclude.Checked
            UpartUseHPIVRM = chkUseHPI.Checked
            ShowNoteINC = chkShowNote.Checked
            PromptOPC = chkDatQOP.Checked
            ShowLastVRM = chkVRMLast.Checked
            PrnVRM = chkVRMPrint.Checked
            FPSOn = chkFPSON.Checked
            GETPriceRET = chkAPReturn.Checked
            CachePrice = chkCachePrice.Checked
            HideStockButton = chkRemStock.Checked
            ' Chooses one of three field layouts by SYBEMEXCode. EPS and ECPL send ECPSysID,
            ' ECPpwd and ECPurl. FPST2 sends FPSuname, FPSpwd and FPSurl. Any other code sends
            ' empty values in those three positions.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "FPST2" Then
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    ' Tm is a list of values joined by "^" with no names, so only position
                    ' identifies each field. Booleans are sent as "True" or "False". Adding,
                    ' removing or reordering an entry shifts every later field. The three branches
                    ' have different lengths and orders, so change each one only together with
                    ' what the service expects for that SYBEMEXCode.
                    XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & chkUpd.Checked & "^" & chkShAll.Checked & "^" & chkMSG.Checked & "^" & chkMsgScroll.Checked _
                     & "^" & chkCompCol.Checked & "^" & QueryValue(ECPSysID) & "^" & QueryValue(ECPpwd) & "^" & QueryValue(ECPurl) & "^" & chkNotes.Checked _
                     & "^" & chkExplorer.Checked & "^" & chkOther.Checked & "^" & chkImg.Checked & "^" & chkFPS.Checked _
                    & "^" & chkInclude.Checked _
                    & "^" & UpartUseHPIVRM & "^" & chkShowNote.Checked & "^" & chkVRMLast.Checked _
                                                           & "^" & chkVRMPrint.Checked & "&Mchn=MAMONLY"
                Else
                    XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & chkUpd.Checked & "^" & chkShAll.Checked & "^" & chkMSG.Checked & "^" & chkMsgScroll.Checked _
                     & "^" & chkCompCol.Checked & "^" & QueryValue(FPSuname) & "^" & QueryValue(FPSpwd) & "^" & QueryValue(FPSurl) & "^" & chkNotes.Checked _
                     & "^" & chkExplorer.Checked & "^" & chkOther.Checked & "^" & chkImg.Checked & "^" & chkFPS.Checked _
                    & "^" & chkInclude.Checked _
                    & "^" & UpartUseHPIVRM & "^" & chkShowNote.Checked & "^" & chkVRMLast.Checked _
                                                           & "^" & chkVRMPrint.Checked & "^" & chkFPSON.Checked _
                                                       & "^" & chkAPReturn.Checked & "^" & chkCachePrice.Checked & "^" & chkRemStock.Checked _
                                                       & "^" & chkAmendPrice.Checked & "^" & chkOneClick.Checked & "&Mchn=MAMONLY"
                End If
            Else
                ' Positions six to eight are empty here. This layout also carries chkSHWCST,
                ' chkDatQOP and UseFitTimes, which the other two layouts do not send.
                XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & chkUpd.Checked & "^" & chkShAll.Checked & "^" & chkMSG.Checked & "^" & chkMsgScroll.Checked _
                 & "^" & chkCompCol.Checked & "^" & String.Empty & "^" & String.Empty & "^" & String.Empty & "^" & chkNotes.Checked _
                 & "^" & chkExplorer.Checked & "^" & chkOther.Checked & "^" & chkImg.Checked & "^" & chkFPS.Checked & "^" & chkSHWCST.Checked _
                & "^" & chkInclude.Checked _
                & "^" & UpartUseHPIVRM & "^" & chkShowNote.Checked _
                & "^" & chkDatQOP.Checked & "^" & UseFitTimes & "^" & chkVRMLast.Checked _
                                                          & "^" & chkVRMPrint.Checked & "^" & chkFPSON.Checked _
                                                          & "^" & chkAPReturn.Checked & "^" & chkCachePrice.Checked & "^" & chkRemStock.Checked _
                                                       & "^" & chkAmendPrice.Checked & "^" & chkOneClick.Checked & "&Mchn=MAMONLY"
            End If

            Dim RemoteReturn As String = String.Empty
            ' The result of GetRemoteXML decides which message is shown, and on failure
            ' RemoteReturn is shown to the user. The values written with WriteParams above are
            ' kept either way.
            If GetRemoteXML(XmlUrl, Nothing, RemoteReturn, 0) Then
                MsgBox("Update Complete             ", vbInformation, "Complete")
            Else
                MsgBox("Update Failed: " & RemoteReturn & "             ", vbCritical, "Failed")
            End If


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Joins the counter messages and posts them in a SOAP UPmsg request with UserName, the
    ''' Password passed through Enc.Encr and SYBEMEXCode. CtrMsg is then read back for display.
    ''' </summary>
    Private Sub UpdateCounter()
        Dim CorrWtextSoap As String = String.Empty
        Dim MsgWording As String = String.Empty
        Dim I As Int32
        ' Header table. Each row is one header, with column 0 the name and column 1 the value. The
        ' four rows are Host, Content-Type, Content-Length and SOAPAction.
        Dim aHead(3, 1) As String
        Dim wData As String
        ' A caret follows each item, so items "A" and "B" give "A^B^". An empty list sends an
        ' empty Msgs element.
        For I = 0 To lstMsg.Items.Count - 1
            MsgWording = MsgWording & lstMsg.Items(I) & "^"
        Next
        CorrWtextSoap = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "  <soap:Body>" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "    <UPmsg xmlns=" & Chr(34) & "https://www.partscatalog.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "      <UserName>" & UserName & "</UserName>" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "      <Password>" & Enc.Encr(Password, False) & "</Password>" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "      <Mamc>" & SYBEMEXCode & "</Mamc>" & vbCrLf
        ' SecurityElement.Escape turns ampersands, angle brackets and quote characters into
        ' entities, so message text cannot break the XML structure.
        CorrWtextSoap = CorrWtextSoap & "      <Msgs>" & System.Security.SecurityElement.Escape(MsgWording) & "</Msgs>" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "      <Mammsg>" & String.Empty & "</Mammsg>" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "    </UPmsg>" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "  </soap:Body>" & vbCrLf
        CorrWtextSoap = CorrWtextSoap & "</soap:Envelope>" & vbCrLf
        aHead(0, 0) = "Host"
        aHead(0, 1) = "www.partscatalog.example"
        aHead(1, 0) = "Content-Type"
        aHead(1, 1) = "text/xml; charset=utf-8"
        aHead(2, 0) = "Content-Length"
        ' Content-Length is the character count of the envelope as built above, so this header has
        ' to be set after the last append.
        aHead(2, 1) = CStr(Len(CorrWtextSoap))
        aHead(3, 0) = "SOAPAction"
        aHead(3, 1) = "https://www.partscatalog.example/services/ACWeb/UPmsg"
        wData = String.Empty
        PostWS(CorrWtextSoap, aHead, "https://www.partscatalog.example/ACWeb/acweb.asmx", "POST", wData, Nothing, Nothing)
        ' CtrMsg is read back through GetCtrMsg after the post, and then each caret becomes a
        ' spaced dash for display. For example, "A^B" is shown as "A     -     B".
        GetCtrMsg()
        CtrMsg = Replace(CtrMsg, "^", "     -     ")
        ' When nothing comes back, a fixed banner is shown in place of the messages.
        If Trim(CtrMsg) = String.Empty Then
            CtrMsg = "           *********    Instant Messages For Counter Staff      *********"
        End If
        MsgBox("All messages have been updated      ", vbInformation, "Update")

    End Sub

    ''' <summary>
    ''' Saves the vehicles the user left unchecked in three steps: first the file vni.dl, then a
    ''' version stamp sent by query URL, then the list itself by SOAP.
    ''' </summary>
    Private Sub UpdateVehicle()
        Dim sw As StreamWriter

        Try

            Dim CorrWtextSoap As String = String.Empty
            Dim DateTimeNow As String = String.Empty
            Dim Veh As String = String.Empty
            Dim aHead(3, 1) As String
            ' The default button is No, so pressing Enter cancels.
            If MsgBox("Are you sure you want to update your vehicle list?    ", vbYesNo + vbQuestion + vbDefaultButton2, "Vehicle list") = vbNo Then Exit Sub
            cmdUpdate.Enabled = False
            Dim I As Integer
            ' Only unchecked items are collected. With A, B and C listed and only B checked, Veh
            ' is "A,C,". With every item checked, Veh is empty.
            For I = 0 To lstV.Items.Count - 1
                If lstV.GetItemChecked(I) = False Then
                    Veh = Veh & lstV.Items(I) & ","
                End If
            Next
            ' The stamp is day, month and four-digit year digits, a space, then 24-hour hours and
            ' minutes. The same string goes into the file, VehVer and the query URL, so all three
            ' match.
            DateTimeNow = Globals.Format(Now, "ddMMyyyy HHmm", False)
            ' vni.dl in Path holds two lines: the stamp, then the list passed through Enc.Encr. It
            ' is written before any remote call, so the local file changes even if the service
            ' calls fail.
            sw = OpenWriter(Path & "vni.dl", False)
            sw.WriteLine(DateTimeNow)
            sw.WriteLine(Enc.Encr(Veh, True))
            CloseWriter(sw, True)
            VehVer = DateTimeNow
            ' The stamp is sent with Mchn MAMVEHU in the query URL. The list itself goes in the
            ' SOAP body with Mchn MAMVEHV.
            XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & DateTimeNow & "&Mchn=MAMVEHU"
            XmlUrl = GetRemoteXML(XmlUrl, Nothing, "", 0)
            CorrWtextSoap = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "  <soap:Body>" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "    <UpTm xmlns=" & Chr(34) & "https://www.partscatalog.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "      <MAMc>" & SYBEMEXCode & "</MAMc>" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "      <Tm>" & System.Security.SecurityElement.Escape(Veh) & "</Tm>" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "      <Mchn>" & "MAMVEHV" & "</Mchn>" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "    </UpTm>" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "  </soap:Body>" & vbCrLf
            CorrWtextSoap = CorrWtextSoap & "</soap:Envelope>" & vbCrLf
            aHead(0, 0) = "Host"
            aHead(0, 1) = "www.partscatalog.example"
            aHead(1, 0) = "Content-Type"
            aHead(1, 1) = "text/xml; charset=utf-8"
            aHead(2, 0) = "Content-Length"
            aHead(2, 1) = CStr(Len(CorrWtextSoap))
            aHead(3, 0) = "SOAPAction"
            aHead(3, 1) = "https://www.partscatalog.example/services/ACWeb/UpTm"
            Dim wData As String = String.Empty
            PostWS(CorrWtextSoap, aHead, "https://www.partscatalog.example/ACWeb/acweb.asmx", "POST", wData, Nothing, Nothing)
            ' The wording of the restart message depends on whether SYBEMEXCode is EPS.
            If SYBEMEXCode = "EPS" Then
                MsgBox("You must re-start EPS to use the new vehicle list.      ", vbInformation, "Vehicle list updated")
            Else
                MsgBox("You must re-start Dalnoren plus to use the new vehicle list.      ", vbInformation, "Vehicle list updated")
            End If


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Runs on every exit, including the Exit Sub after a No answer, so the update button
            ' is always enabled again.
            cmdUpdate.Enabled = True
            CloseWriter(sw, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the FPS user name, password and address typed into the text boxes, using a shorter
    ''' field layout. The update and quit buttons and the cursor are locked during the call and
    ''' restored in Finally.
    ''' </summary>
    Private Sub UpdateFPSParameter()
        Try
            Cursor = Cursors.WaitCursor
            cmdUpdate.Enabled = False
            cmdQuit.Enabled = False
            ' This layout matches the first sixteen positions of the EPS and ECPL layout and ends
            ' at chkShowNote. Positions six to eight hold the text-box values, not the stored FPS
            ' fields.
            XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & chkUpd.Checked & "^" & chkShAll.Checked & "^" _
                   & chkMSG.Checked & "^" & chkMsgScroll.Checked & "^" & chkCompCol.Checked & "^" _
                & QueryValue(txtFPSUname.Text) & "^" & QueryValue(txtFPSPword.Text) & "^" & QueryValue(txtFPSurl.Text) & "^" & chkNotes.Checked _
                & "^" & chkExplorer.Checked & "^" & chkOther.Checked & "^" & chkImg.Checked & "^" & chkFPS.Checked _
                    & "^" & chkInclude.Checked _
                    & "^" & UpartUseHPIVRM & "^" & chkShowNote.Checked & "&Mchn=MAMONLY"
            Dim RemoteReturn As String = String.Empty
            ' The FPS fields are updated only when the service accepts the change.
            If GetRemoteXML(XmlUrl, Nothing, RemoteReturn, 0) Then
                FPSuname = txtFPSUname.Text
                FPSpwd = txtFPSPword.Text
                FPSurl = txtFPSurl.Text
                MsgBox("FPS Parameter Update Complete             ", vbInformation, "FPS Parameter Setup")
            Else
                MsgBox("Update Failed: " & RemoteReturn & "             ", vbCritical, "FPS Parameter Setup")
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
            cmdUpdate.Enabled = True
            cmdQuit.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a free-text value for the caret-joined Tm field. Null or empty gives an empty
    ''' string, and anything else is percent-encoded. For example, "a^b&amp;c" becomes "a%5Eb%26c",
    ''' so it cannot add a field or end the query parameter early.
    ''' </summary>
    Private Shared Function QueryValue(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return String.Empty
        Return Uri.EscapeDataString(value)
    End Function

End Class
End Namespace
