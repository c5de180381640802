' Loads the parameter maintenance form and routes its function keys and buttons to whichever panel
' is showing. ScrT, set through xScr, is read by the load handler. That handler picks the full
' parameter screen or a reduced one, copies stored settings into the checkboxes and combos, then
' shows or hides controls by ApartLink and by fixed code strings. The activeFrame string is the
' shared state: KeyDown, cmdQuit and cmdUpdate all branch on it, so a panel only closes or saves
' if its name is listed in their Select blocks. Option Compare Text makes every = and Select Case
' string test in this file case-insensitive.
Option Compare Text

Namespace Dalnoren
Partial Public Class frmParamMaintenance
    Inherits C1.Win.C1Ribbon.C1RibbonForm


#Region " Display and Close form code"

    Friend WriteOnly Property _MainForm() As MainForm
        Set(ByVal value As MainForm)
            MForm = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads, because Load reads ScrT to choose the full parameter
    ''' layout (True) or the reduced layout that hides the toolbar and shows txtVrmuname and
    ''' txtVrmPword (False).
    ''' </summary>
    WriteOnly Property xScr() As Boolean
        Set(ByVal value As Boolean)
            ScrT = value
        End Set
    End Property
    Private Sub frmSetup_Load(
    ByVal sender As Object,
    ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            If ScrT = True Then
                Me.Text = "Parameter Maintenance"
                ' The combos are cleared first so a reload never doubles the three choices.
                cmbNGK.Items.Clear()
                cmbCHP.Items.Clear()
                cmbDEN.Items.Clear()

                With cmbNGK
                    .Items.Add("Both")
                    .Items.Add("Part No")
                    .Items.Add("Stock No")
                End With

                With cmbCHP
                    .Items.Add("Both")
                    .Items.Add("Part No")
                    .Items.Add("Stock No")
                End With

                With cmbDEN
                    .Items.Add("Both")
                    .Items.Add("Part No")
                    .Items.Add("Stock No")
                End With

                chkPrnNote.Checked = PrnNote

                ' Each stored type is passed to SetCombo only when it is non-blank after Trim; an
                ' empty setting leaves that combo as the designer left it.
                If Trim(NGKType) <> String.Empty Then SetCombo(cmbNGK, NGKType, False, False)
                If Trim(CHPType) <> String.Empty Then SetCombo(cmbCHP, CHPType, False, False)
                If Trim(DENType) <> String.Empty Then SetCombo(cmbDEN, DENType, False, False)
                If Trim(CORtype) <> String.Empty Then SetCombo(cmbCorteco, CORtype, False, False)
                ' A stored 0 is replaced by 20, and the default is written back into LVRM itself,
                ' not only into the textbox.
                If LVRM = 0 Then LVRM = 20
                txtlVrm.Text = LVRM
                chkAmendPrice.Checked = CBool(AmendPrices)
                chkOneClick.Checked = CBool(OneClick)
                chkUpd.Checked = CBool(ADownload)
                chkShAll.Checked = CBool(ShowAlines)
                chkMSG.Checked = CBool(CtrMOff)
                chkMsgScroll.Checked = CBool(CtrMsgS)
                chkNotes.Checked = CBool(NotesLive)
                ' Setting Checked raises CheckedChanged; LoadSet is True only around this one
                ' assignment, so code reading it can tell this load-time change apart.
                LoadSet = True
                chkExplorer.Checked = CBool(UseIE)
                LoadSet = False
                chkOther.Checked = CBool(RemoveOther)
                chkImg.Checked = CBool(ImageProp)
                chkFPS.Checked = CBool(FPSstocked)
                chkSHWCST.Checked = ShwCost
                chkInclude.Checked = CBool(SetFocGrid)
                chkUseHPI.Checked = CBool(UpartUseHPIVRM)

                chkShowNote.Checked = CBool(ShowNoteINC)
                chkDatQOP.Checked = CBool(PromptOPC)
                chkVRMLast.Checked = CBool(ShowLastVRM)
                chkVRMPrint.Checked = PrnVRM
                chkFPSON.Checked = FPSOn
                chkAPReturn.Checked = GETPriceRET

                If CachePrice = True Then
                    chkCachePrice.Checked = True
                Else
                    chkCachePrice.Checked = False
                End If
                chkRemStock.Checked = CInt(HideStockButton)
                ' When ApartLink is False, chkShowNote is hidden whatever ShowNoteINC value was
                ' just loaded into it.
                If ApartLink = False Then
                    chkShowNote.Visible = False
                Else
                    chkCachePrice.Visible = True
                End If

                ' APLL 07/11/2007 show COMP collection
                If SYBEMEXCode = "EPS" Then
                    chkNotes.Visible = False
                End If
                ' The QJI and COMP collection options are shown and loaded only with ApartLink;
                ' otherwise both checkboxes keep their designer state.
                If ApartLink = True Then
                    chkQJI.Visible = True
                    chkQJI.Checked = CBool(PVQji)
                    chkCompCol.Checked = UseCompCol
                End If

                ' not for primary
                chkRes.Checked = False

                ' Force800, Force1024 and QPrompt are all read the same way through field with ^
                ' as separator. Piece 1 must equal Pcn and Val of piece 2 must be 1, or the box
                ' stays cleared. Val reads leading digits, so a piece 2 of "1" or "1x" counts,
                ' while "" gives 0.
                If field(Force800, "^", 1) = Pcn Then
                    If Val(field(Force800, "^", 2)) = 1 Then
                        chkRes.Checked = True
                    End If
                End If

                chkRes1024.Checked = False
                If field(Force1024, "^", 1) = Pcn Then
                    If Val(field(Force1024, "^", 2)) = 1 Then
                        chkRes1024.Checked = True
                    End If
                End If

                chkQuit.Checked = False
                If field(QPrompt, "^", 1) = Pcn Then
                    If Val(field(QPrompt, "^", 2)) = 1 Then
                        chkQuit.Checked = True
                    End If
                End If

                fraParams.Visible = True
                fraParams.BringToFront()
                SetupFrames()
            Else
                ' Reduced layout: the toolbar and chkExplorer are hidden and the two credential
                ' textboxes are shown instead.
                ToolStrip1.Visible = False
                chkExplorer.Visible = False
                txtVrmuname.Visible = True
                txtVrmPword.Visible = True
            End If

            ' WebSC is reset on every load, so cmdQuit on the web panel calls UpdateWeb only if
            ' something sets WebSC again during this showing.
            WebSC = False
            If RunLarge = True Then cmdSI.Visible = True
            ' These code tests run for both layouts. Strings.Left matches a whole prefix family,
            ' for example FPST followed by anything.
            If SYBEMEXCode = "NSN" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                picLogo.Visible = True
                chkFPS.Visible = False
            End If

            If Strings.Left(SYBEMEXCode, 4) = "FPST" Then
                PicFPS.Visible = True
                chkAmendPrice.Visible = False
            End If

            CentreMe(Me)

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                Prileriaise(Me)
                chkUseHPI.Visible = True
                chkRes.Visible = False
                chkRes1024.Visible = False
            End If
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or Strings.Left(SYBEMEXCode, 5) = "UPART" Or Strings.Left(SYBEMEXCode, 4) = "APLL" Or Strings.Left(SYBEMEXCode, 4) = "FPST" Then chkDatQOP.Visible = False

            If ApartLink = True Then
                chkFPSON.Visible = True
                chkAPReturn.Visible = True
            End If
            ' cmdLoadPrice is made visible when ApartLink is False or UsePriceFA is True; nothing
            ' here hides it.
            If ApartLink = False Or UsePriceFA = True Then cmdLoadPrice.Visible = True

        Catch ex As Exception
            ' Any exception is handed to E7000 with the module and method name and not rethrown,
            ' so the form still opens with whatever was set before the failure.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try


    End Sub
    ''' <summary>
    ''' Each handled key calls PerformClick, so a key runs exactly the same handler as its button.
    ''' </summary>
    Private Sub frmSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            ' SuppressKeyPress also marks the key handled, keeping it from reaching the focused
            ' control.
            e.SuppressKeyPress = True
            cmdQuit.PerformClick()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            e.SuppressKeyPress = True
            Exit Sub
        ElseIf e.KeyCode = Keys.F2 Then
            e.SuppressKeyPress = True
            If ScrT = True Then
                ' On the load-prices panel F2 cancels rather than saves; cmdUpdate has no
                ' FRALOADPRICES case.
                If activeFrame = "FRALOADPRICES" Then
                    cmdCancel.PerformClick()
                Else
                    cmdUpdate.PerformClick()
                End If
            Else
                cmdSetup.PerformClick()
            End If

            Exit Sub
        ElseIf e.KeyCode = Keys.F3 Then
            e.SuppressKeyPress = True
            If ScrT = True Then
                ' F3 opens the password panel from the parameter or blank frame. Once open, the
                ' caption reads Save Password/3, so a second F3 saves.
                If activeFrame = "FRAPARAMS" Or activeFrame = "FRABLANK" Then
                    cmdPword.PerformClick()
                Else
                    cmdAdd.PerformClick()
                End If
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F4 Then
            e.SuppressKeyPress = True
            If ScrT = True Then
                If activeFrame = "FRAPARAMS" Then
                    cmdCtrMsg.PerformClick()
                End If
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F5 Then
            e.SuppressKeyPress = True
            If ScrT = True Then
                cmdVeh.PerformClick()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F6 Then
            ' F6 leaves SuppressKeyPress unset, unlike the other handled keys.
            If ScrT = True Then
                cmdSuppWeb.PerformClick()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F7 Then
            e.SuppressKeyPress = True
            If ScrT = True Then
                cmdSI.PerformClick()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F9 Then
            ' Only Shift+F9 is swallowed; plain F9 falls through unhandled.
            If e.Shift = True Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            e.SuppressKeyPress = True
            ' F12 fills List3 with readable lines describing steps; nothing in the list is
            ' executed. GetPCname is called first when Pcn is Nothing or empty, before Pcn is used
            ' in the file-name lines.
            List3.Items.Clear()
            If Pcn Is Nothing OrElse Pcn = String.Empty Then GetPCname()
            List3.Items.Add("ff = freefile")
            List3.Items.Add("Open " & Path & Pcn & "v.html For Output As #ff")
            List3.Items.Add("Print to file <img src=" & ControlChars.Quote & PicUrl & ControlChars.Quote & ">")
            List3.Items.Add("Close #ff")
            List3.Items.Add("WebBrowser1.Navigate (" & Path & Pcn & "v.html)")

            List3.Items.Add("Clear Image")

            fraTrace.Visible = True
            fraTrace.BringToFront()

        End If
    End Sub

#End Region
#Region "cmdQuit"
    ''' <summary>
    ''' Escape and cmdQuit hide only the panel named in activeFrame; the form itself closes only
    ''' from FRAPARAMS. Unlisted names such as FRABLANK get no action.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.Click

        Try

            Select Case activeFrame
                Case "FRAPARAMS"
                    Me.Close()
                Case "FRACTRMSG"
                    fraCtrMsg.Visible = False
                Case "FRASUPPFIELD"
                    fraSuppField.Visible = False
                Case "FRAECP"
                    fraECP.Visible = False
                Case "FRAFPS"
                    fraFPS.Visible = False
                Case "FRAWEB"
                    ' Changes flagged by WebSC are saved before the panel hides, so quitting does
                    ' not drop them.
                    If WebSC = True Then UpdateWeb()
                    fraWeb.Visible = False
                Case "FRAVEH"
                    fraVeh.Visible = False
                Case "FRALOADPRICES"
                    fraLoadPrices.Visible = False
                Case "FRATRACE"
                    fraTrace.Visible = False

            End Select

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
#End Region
#Region "cmdUpdate"
    ''' <summary>
    ''' Saves the panel named in activeFrame. FRALOADPRICES, FRATRACE and FRABLANK have no case, so
    ''' an update there does nothing.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        Try


            Select Case activeFrame

                Case "FRAPARAMS"
                    UpdateParams()
                Case "FRACTRMSG"
                    UpdateCounter()
                Case "FRASUPPFIELD"
                    UpdateSupplierInformation()
                Case "FRAECP"
                    UpdateVALLERO()
                Case "FRAFPS"
                    UpdateFPSParameter()
                Case "FRAWEB"
                    UpdateWeb()
                Case "FRAVEH"
                    UpdateVehicle()

            End Select

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

#End Region
#Region "cmdLoadPrice_Click"
    Private Sub cmdLoadPrice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoadPrice.Click

        Dim sf As IO.StreamWriter = Nothing
        Dim sr As IO.StreamReader = Nothing
        Dim LPath As String
        Dim xmlDOC As Xml.XmlDocument
        Dim ListNode As Xml.XmlNodeList
        Dim ChildNode As Xml.XmlNode
        Dim result As String
        Dim errMsg As String
        Dim i As Integer

        'loads supplier from supp pref table
        Try
            Cursor = Cursors.WaitCursor
            ' sapf.dl is created with one empty line when missing, so the file exists before the
            ' panel opens.
            If IO.File.Exists(Path & "sapf.dl") = False Then
                sf = OpenWriter(Path & "sapf.dl", False)
                sf.WriteLine(String.Empty)
                CloseWriter(sf, True)
            End If
            fraLoadPrices.Visible = True
            fraLoadPrices.BringToFront()
            cmbLPSupp.Items.Clear()



            ' ECPL requests the EPS supplier list in place of its own code.
            If SYBEMEXCode = "ECPL" Then
                XmlUrl = MainUrl & "GetSPrefAll?SYBEMEXCode=" & "EPS"
            Else
                XmlUrl = MainUrl & "GetSPrefAll?SYBEMEXCode=" & SYBEMEXCode

            End If
            xmlDOC = New Xml.XmlDocument

            errMsg = String.Empty
            If GetRemoteXML(XmlUrl, xmlDOC, errMsg, 0) = True Then
                ' ChildNodes(1) is the document's second top-level node, which follows an XML
                ' declaration when the reply has one. Each child's first attribute is taken as the
                ' supplier name.
                ListNode = xmlDOC.ChildNodes(1).ChildNodes
                If ListNode.Count > 0 Then
                    For i = 0 To ListNode.Count - 1
                        ChildNode = ListNode.Item(i)
                        result = ChildNode.Attributes(0).InnerText
                        ' Items.Contains compares with Equals, so exact duplicates are skipped,
                        ' but names that differ only in case are both added despite Option Compare
                        ' Text.
                        If Not cmbLPSupp.Items.Contains(result) Then cmbLPSupp.Items.Add(result)
                    Next
                End If
            Else
                ' On failure the combo stays empty and the message goes to VRMErr; it is not shown
                ' to the user.
                VRMErr = "Parse error = " & errMsg
            End If
            xmlDOC = Nothing
            Label35.Text = "Date last loaded             = "
            ' The first line of pfll.dl is shown as the last load date. If the file is absent, the
            ' label keeps its text with nothing after the equals sign.
            LPath = Path & "pfll.dl"
            If IO.File.Exists(LPath) = True Then
                sr = OpenReader(LPath)
                result = sr.ReadLine

                CloseReader(sr, True)
                Label35.Text = "Date last loaded             = " & result

            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' Restores the cursor and calls both close helpers, covering an exception thrown
            ' between an open and its close.
            Cursor = Cursors.Default
            CloseWriter(sf, True)
            CloseReader(sr, True)
        End Try

    End Sub
#End Region


#Region "cmdPword_Click"
    ''' <summary>
    ''' The button caption holds the state. The first click shows fraBlank with two password boxes
    ''' and switches the caption to Save; the second click validates and sends.
    ''' </summary>
    Private Sub cmdPword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPword.Click

        Try
            If cmdPword.Text = "Set Password/3" Then
                cmdPword.Text = "Save Password/3"
                fraBlank.Visible = True
                fraBlank.BringToFront()
                txtExPW.Text = String.Empty
                txtNPW.Text = String.Empty
                txtExPW.Focus()
                ' Positions are given in twips and passed through TwipIt. Each label sits 50 twips
                ' below its textbox (6300 vs 6250, 6700 vs 6650).
                txtExPW.Top = TwipIt(6250)
                txtNPW.Top = TwipIt(6650)
                Label11.Top = TwipIt(6300)
                Label12.Top = TwipIt(6700)
                Label11.Left = TwipIt(1000)
                Label12.Left = TwipIt(1000)

            Else
                ' Both boxes must be non-blank after Trim. After a blank entry the caption stays
                ' on Save, so the user can retry without reopening.
                If Trim(txtExPW.Text) = String.Empty Or Trim(txtNPW.Text) = String.Empty Then
                    MsgBox("You must enter your existing and new Passwords      ", MsgBoxStyle.Information, "Set Password")
                Else
                    ' The existing password is trimmed and upper-cased before being compared with
                    ' ClientPW; under Option Compare Text the = test ignores case anyway.
                    If Trim(UCase(txtExPW.Text)) = ClientPW Then
                        ' Answering No restores the caption and hides the panel without contacting
                        ' the server.
                        If MsgBox("Are you sure you want to update the password?      ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Set Password") = MsgBoxResult.No Then
                            cmdPword.Text = "Set Password/3"
                            fraBlank.Visible = False
                            If ApartLink = True Then chkInclude.Visible = True
                            Exit Sub
                        End If
                        ' Uri.EscapeDataString escapes the new password so characters such as & or
                        ' space cannot split the query; for example a&b is sent as a%26b.
                        XmlUrl = MainUrl & "UPPW?UserName=SERVICE_USER_PLACEHOLDER&Password=SERVICE_PASSWORD_PLACEHOLDER&SybemexCode=" & SYBEMEXCode & "&NPW=" & Uri.EscapeDataString(txtNPW.Text)
                        Dim xmlDOC As Xml.XmlDocument
                        Dim result As String
                        xmlDOC = New Xml.XmlDocument

                        result = String.Empty
                        If GetRemoteXML(XmlUrl, xmlDOC, result, 0) = True Then
                            ' Success requires the literal <Updated>true</Updated> in the reply; a
                            ' well-formed reply without it is still treated as failure.
                            If InStr(xmlDOC.OuterXml, "<Updated>true</Updated>") = 0 Then
                                MsgBox("Set Password Error, please contact SYBEMEX Technical Support        ", MsgBoxStyle.Information, "Failed")
                            Else
                                MsgBox("The new password has now been set.       ", MsgBoxStyle.Information, "Set Password")
                                ' ClientPW changes only after the server confirms, so a failed
                                ' update leaves the old password valid for the next attempt.
                                ClientPW = txtNPW.Text
                            End If

                        Else
                            MsgBox("Set Password Error, please contact SYBEMEX Technical Support        ", MsgBoxStyle.Information, "Failed")
                            VRMErr = "Parse error = " & result
                        End If
                        xmlDOC = Nothing

                    Else
                        MsgBox("The password you have entered is invalid.         ", MsgBoxStyle.Information, "Set Password")
                    End If
                    ' Reached after success, server failure or a wrong existing password. Every
                    ' outcome except No ends here, returning the button to its Set state.
                    cmdPword.Text = "Set Password/3"
                    fraBlank.Visible = False

                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
#End Region

#Region "cmdCtrMsg_Click"
    ''' <summary>
    ''' Rebuilds lstMsg from the ^-separated CtrMsgOr value. The loop runs from 0 to field_max
    ''' inclusive and skips pieces that are blank after Trim, so an empty setting leaves the list
    ''' empty.
    ''' </summary>
    Private Sub cmdCtrMsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCtrMsg.Click

        Try
            Dim i As Integer
            lstMsg.Items.Clear()
            txtMsg.Text = String.Empty

            For i = 0 To field_max(CtrMsgOr, "^")
                If Trim(field(CtrMsgOr, "^", Val(i))) <> String.Empty Then
                    lstMsg.Items.Add(field(CtrMsgOr, "^", Val(i)))
                End If
            Next

            fraCtrMsg.Visible = True
            fraCtrMsg.BringToFront()
            ' Focus goes to txtMsg so a new message can be typed straight away.
            txtMsg.Focus()

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try


    End Sub
#End Region

End Class
End Namespace
