' Button handlers for the log details form decide which panel is shown and fetch list data from a
' remote service. cmdFbackNext_Click and cmdNext_Click hide the starting panel, show frmQuery and
' set ScrType. cmdSend_Click later reads ScrType to choose between UpdateQuery, UpdateNoteMaint
' and UpdateNote. cmdList_Click and cmdSharedLines_Click open the list frame with an empty grid
' and set ShowList, and cmdGetList_Click uses that flag to choose which request to send and how to
' fill NwDat and tdbList. Option Compare Text makes every = and <> string comparison in this file
' case-insensitive, including the SYBEMEXCode checks and the password test.
Option Compare Text

Imports c1.Win.C1FlexGrid
Imports System.Math

Namespace Dalnoren
Partial Public Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Shows the query panel and sets it up by option button: optData gives the catalogue query
    ''' layout with ScrType 3, and optVRM gives the VRM layout with ScrType 0. With neither option
    ''' checked, ScrType keeps whatever value it had before.
    ''' </summary>
    Private Sub cmdFbackNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFbackNext.Click
        Try

            frmFback.Visible = False
            FrmData.Visible = True
            frmQuery.Left = TwipIt(2385)
            frmQuery.Top = TwipIt(1770)
            frmQuery.Visible = True
            frmDataLog.Visible = False
            Label2.Text = "Query"
            cmdSend.Visible = True

            ' The data-log box and the filter checkboxes are disabled, so only the query fields
            ' can be used in this mode.
            If optData.Checked = True Then
                Me.Text = "Catalogue Data Query"
                Me.txtDataLog.Enabled = False
                chkModel.Enabled = False
                chkSubModel.Enabled = False
                chkEngS.Enabled = False
                chkYr.Enabled = False
                CmdDisplay.Visible = False
                ' The branch fields appear only for EPS or ECPL, and the match ignores case, so
                ' "eps" also qualifies.
                If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL") Then
                    Label36.Visible = True
                    Label35.Visible = True
                    txtBranch.Visible = True
                    Label38.Visible = True
                    Label39.Visible = True
                End If
                ' Strings.Left takes at most four characters, so a shorter code never matches; the
                ' comparison still ignores case.
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    cmbQuery.Items.Add("Price")
                    frmFback.Visible = False
                End If


                ' ScrType 3 marks a catalogue query; cmdSend_Click sends it to UpdateQuery.
                ScrType = 3
            End If
            If optVRM.Checked = True Then
                Me.Text = "Log VRM Detail"
                Me.Label5.Text = SYBEMEXCode
                Me.grdPref.Visible = False
                Me.txtDataLog.Enabled = False
                cmbQuery.Enabled = False
                FrmData.Visible = True
                frmDataLog.BringToFront()
                CmdDisplay.Visible = False

                If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL") Then
                    Label36.Visible = True
                    txtBranch.Visible = True
                    Label35.Visible = True
                End If

                ' frmVrm is placed over the query area and frmQuery is hidden, so only the VRM
                ' entry fields show; cmdNext_Click repeats this placement when ScrType is 0.
                frmVrm.Visible = True
                frmVrm.Left = TwipIt(2430)
                frmVrm.BorderStyle = BorderStyle.None
                frmVrm.BringToFront()
                frmVrm.Top = TwipIt(150)
                frmQuery.Visible = False
                ScrType = 0
                txtVrmcom.Focus()
            End If

        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fetches the application list and fills NwDat and tdbList. ShowList picks between two
    ''' requests that differ in the V parameter and in how the NewIndex(15) and NewIndex(16) columns
    ''' are used. The Finally block re-enables the button and restores the cursor even when the
    ''' request or parsing throws.
    ''' </summary>
    Private Sub cmdGetList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetList.Click
        Dim XMLaC As System.Xml.XmlNodeList
        Dim I As Integer
        Dim CIndx As Integer
        Dim Pdat As String = String.Empty

        Try
            Me.Cursor = Cursors.WaitCursor
            UseFilterData = False
            ' ShowList is True after cmdList_Click and False after cmdSharedLines_Click. In list
            ' mode the four filter combos are rebuilt from "(All)" and the NewIndex(15) column is
            ' hidden.
            If ShowList = True Then
                tdbList.Cols(NewIndex(15)).Visible = False
                ' The button is disabled while fetching and enabled again after filling and in the
                ' Finally block.
                cmdGetList.Enabled = False
                GettingData = False
                cmbLSub.Items.Clear()
                cmbLMake.Items.Clear()
                cmbLMod.Items.Clear()
                cmblPart.Items.Clear()
                cmbLSub.Items.Add("(All)")
                cmbLMake.Items.Add("(All)")
                cmbLMod.Items.Add("(All)")
                cmblPart.Items.Add("(All)")
                Label34.Text = "Applications Found : 0"
                NwDat.Clear()
                ' An upper row bound of -1 gives zero rows and 21 columns, so the count label
                ' reads 0 when the reply has no rows.
                NwDat.ReDim(0, -1, 0, 20)

                ' The request carries the user name, the Enc.Encr result for the password,
                ' SYBEMEXCode and V=35; the shared-lines branch sends V=119 instead.
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & _
                UserName & "&Password=" & _
                Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=" & "35"

                VObjXml = New System.Xml.XmlDocument

                ' If Pdat is not empty after GetRemoteXML, its text is stored in VRMErr, but
                ' VObjXml is still read below.
                GetRemoteXML(XmlUrl, VObjXml, Pdat)
                If Pdat <> String.Empty Then
                    VRMErr = "Parse error = " + Pdat
                End If

                ' ChildNodes(1) is the second top-level node, so a reply with fewer top-level
                ' nodes throws and ends in the Catch. The integer Count is converted to Boolean:
                ' zero skips the fill, and any other count counts as True.
                If VObjXml.ChildNodes(1).ChildNodes.Count Then
                    XMLaC = VObjXml.GetElementsByTagName("AC")
                    ' Each AC element gets one row; for example, 3 elements give ReDim(0, 2, 0,
                    ' 20) and later "Applications Found : 3".
                    NwDat.ReDim(0, XMLaC.Count - 1, 0, 20)
                    For I = 0 To XMLaC.Count - 1
                        ' The text of each AC element is read with field and "^" at positions 3 to
                        ' 15 and 1, mapped through NewIndex. Position 13 goes to NewIndex(5), and
                        ' position 2 is not read.
                        NwDat(I, NewIndex(1)) = field(XMLaC.Item(I).InnerText, "^", 3)
                        NwDat(I, NewIndex(2)) = field(XMLaC.Item(I).InnerText, "^", 4)
                        NwDat(I, NewIndex(3)) = field(XMLaC.Item(I).InnerText, "^", 5)
                        ' Only this branch replaces "Amp;" with "&" in position 6; the
                        ' shared-lines branch copies that position as it comes.
                        NwDat(I, NewIndex(4)) = Replace(field(XMLaC.Item(I).InnerText, "^", 6), "Amp;", "&")
                        NwDat(I, NewIndex(6)) = field(XMLaC.Item(I).InnerText, "^", 7)
                        ' Val then "0.0" gives one decimal place: "12.34" becomes 12.34 and then
                        ' "12.3", and text that is not a number gives 0 and then "0.0".
                        NwDat(I, NewIndex(7)) = Format(Val(field(XMLaC.Item(I).InnerText, "^", 8)), "0.0")
                        NwDat(I, NewIndex(8)) = field(XMLaC.Item(I).InnerText, "^", 9)
                        NwDat(I, NewIndex(9)) = field(XMLaC.Item(I).InnerText, "^", 10)
                        NwDat(I, NewIndex(10)) = field(XMLaC.Item(I).InnerText, "^", 11)
                        NwDat(I, NewIndex(11)) = field(XMLaC.Item(I).InnerText, "^", 12)
                        NwDat(I, NewIndex(5)) = field(XMLaC.Item(I).InnerText, "^", 13)
                        NwDat(I, NewIndex(13)) = field(XMLaC.Item(I).InnerText, "^", 14)
                        NwDat(I, NewIndex(14)) = field(XMLaC.Item(I).InnerText, "^", 1)
                        NwDat(I, NewIndex(12)) = field(XMLaC.Item(I).InnerText, "^", 15)

                        CIndx = -1
                        ' Find searches column 3 of PrsGAr from row 0 for a value equal to
                        ' position 9. On a hit, column 2 of that row fills NewIndex(0), which
                        ' feeds cmbLSub. A negative result leaves NewIndex(0) as ReDim left it.
                        CIndx = PrsGAr.Find(0, 3, NwDat(I, NewIndex(8)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        If CIndx >= 0 Then
                            NwDat(I, NewIndex(0)) = PrsGAr(CIndx, 2)
                        End If

                        ' A value is added only when InList returns False, so a value repeated
                        ' across rows adds a single entry after "(All)".
                        If InList(cmbLSub, NwDat(I, NewIndex(0))) = False Then
                            cmbLSub.Items.Add(NwDat(I, NewIndex(0)))
                        End If

                        If InList(cmbLMake, NwDat(I, NewIndex(1))) = False Then
                            cmbLMake.Items.Add(NwDat(I, NewIndex(1)))
                        End If

                        If InList(cmbLMod, NwDat(I, NewIndex(2))) = False Then
                            cmbLMod.Items.Add(NwDat(I, NewIndex(2)))
                        End If

                        If InList(cmblPart, NwDat(I, NewIndex(9))) = False Then
                            cmblPart.Items.Add(NwDat(I, NewIndex(9)))
                        End If

                    Next

                End If

                VObjXml = Nothing
                ' UpdateTdbGrid binds NwDat, and SetRow plus Selected highlight the first data
                ' row. Setting TopRow to Rows.Fixed scrolls back to the first row under the fixed
                ' header rows.
                UpdateTdbGrid(tdbList, NwDat)
                SetRow(tdbList, 0)
                tdbList.Rows(tdbList.Row).Selected = True
                tdbList.Refresh()
                tdbList.TopRow = tdbList.Rows.Fixed
                cmdGetList.Enabled = True
                cmbLSub.Visible = True
                cmbLMake.Visible = True
                cmbLMod.Visible = True
                cmblPart.Visible = True
                ' UpperBound(1) is the last row index, so adding 1 gives the row count; for an
                ' empty array that is -1 + 1 = 0.
                Label34.Text = "Applications Found : " + CStr(NwDat.UpperBound(1) + 1)
            Else
                ' Grid column 15 is moved to position 5 only once, because tdbListColMoved stops
                ' later clicks from moving it again. Move uses the literal 15, while visibility
                ' and width use NewIndex(15).
                If tdbListColMoved = False Then
                    tdbList.Cols(15).Move(5)
                    tdbListColMoved = True
                End If
                ' In shared-lines mode this column holds position 16 of each row, so it is shown
                ' here, unlike in list mode.
                tdbList.Cols(NewIndex(15)).Visible = True
                tdbList.Cols(NewIndex(15)).Width = TwipIt(250)
                Label34.Text = "Applications Found : 0"
                NwDat.Clear()
                NwDat.ReDim(0, -1, 0, 20)

                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & _
                UserName & "&Password=" & _
                Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=" & "119"

                VObjXml = New System.Xml.XmlDocument
                GetRemoteXML(XmlUrl, VObjXml, Pdat)
                If Pdat <> String.Empty Then
                    VRMErr = "Parse error = " + Pdat
                End If

                If VObjXml.ChildNodes(1).ChildNodes.Count Then
                    XMLaC = VObjXml.GetElementsByTagName("AC")
                    NwDat.ReDim(0, XMLaC.Count - 1, 0, 20)

                    For I = 0 To XMLaC.Count - 1

                        NwDat(I, NewIndex(1)) = field(XMLaC.Item(I).InnerText, "^", 3)
                        NwDat(I, NewIndex(2)) = field(XMLaC.Item(I).InnerText, "^", 4)
                        NwDat(I, NewIndex(3)) = field(XMLaC.Item(I).InnerText, "^", 5)
                        NwDat(I, NewIndex(4)) = field(XMLaC.Item(I).InnerText, "^", 6)
                        NwDat(I, NewIndex(6)) = field(XMLaC.Item(I).InnerText, "^", 7)
                        NwDat(I, NewIndex(7)) = Format(Val(field(XMLaC.Item(I).InnerText, "^", 8)), "0.0")
                        NwDat(I, NewIndex(8)) = field(XMLaC.Item(I).InnerText, "^", 9)
                        NwDat(I, NewIndex(9)) = field(XMLaC.Item(I).InnerText, "^", 10)
                        NwDat(I, NewIndex(10)) = field(XMLaC.Item(I).InnerText, "^", 11)
                        NwDat(I, NewIndex(11)) = field(XMLaC.Item(I).InnerText, "^", 12)
                        NwDat(I, NewIndex(5)) = field(XMLaC.Item(I).InnerText, "^", 13)
                        NwDat(I, NewIndex(13)) = field(XMLaC.Item(I).InnerText, "^", 14)
                        NwDat(I, NewIndex(14)) = field(XMLaC.Item(I).InnerText, "^", 1)
                        NwDat(I, NewIndex(12)) = field(XMLaC.Item(I).InnerText, "^", 15)

                        CIndx = -1
                        CIndx = PrsGAr.Find(0, 3, NwDat(I, NewIndex(8)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        If CIndx >= 0 Then
                            NwDat(I, NewIndex(0)) = PrsGAr(CIndx, 2)
                        End If

                        ' Position 16 is written to both NewIndex(15) and NewIndex(16).
                        NwDat(I, NewIndex(15)) = field(XMLaC.Item(I).InnerText, "^", 16)
                        NwDat(I, NewIndex(16)) = field(XMLaC.Item(I).InnerText, "^", 16)


                    Next

                End If

                VObjXml = Nothing
                UpdateTdbGrid(tdbList, NwDat)
                SetRow(tdbList, 0)
                tdbList.Rows(tdbList.Row).Selected = True
                tdbList.Refresh()
                tdbList.TopRow = tdbList.Rows.Fixed
                Label34.Text = "Applications Found : " + CStr(NwDat.UpperBound(1) + 1)
            End If
            tdbList.Focus()
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            cmdGetList.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmList at the top left with an empty grid and sets ShowList to True, so the next
    ''' cmdGetList_Click sends V=35 and fills the filter combos. It shows cmdDelUC and hides
    ''' cmdUShared, the opposite of cmdSharedLines_Click.
    ''' </summary>
    Private Sub cmdList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdList.Click
        Try
            NwDat.Clear()
            ' This leaves zero rows and one column; cmdGetList_Click reshapes the array to 21
            ' columns before filling it.
            NwDat.ReDim(0, -1, 0, 0)
            UpdateTdbGrid(tdbList, NwDat)
            tdbList.Refresh()
            tdbList.TopRow = tdbList.Rows.Fixed

            frmList.Visible = True
            frmList.Top = 0
            frmList.Left = 0

            frmList.BringToFront()
            cmdDelUC.Visible = True
            ShowList = True
            cmdUShared.Visible = False
            lblStat.Visible = False

        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the list and resets the count label. NwDat is not cleared here; cmdList_Click or
    ''' cmdSharedLines_Click clear it when the frame is next opened.
    ''' </summary>
    Private Sub cmdListQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListQ.Click
        Try
            Me.Label34.Text = "Applications Found : 0"
            Me.frmList.Visible = False
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when lblMain reads "Customer Details", or "User Details" after trimming. Checks
    ''' run in order, and each failure shows a message, focuses the box and exits before any panel
    ''' changes.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Try
            If lblMain.Text = "Customer Details" Or lblMain.Text.Trim = "User Details" Then
                If txtCConn.Text.Trim = String.Empty Then
                    MsgBox("Please enter a valid contact name.    ", MsgBoxStyle.Information, "Contact name")
                    txtCConn.Focus()
                    Exit Sub
                End If


                If txtCCno.Text.Trim = String.Empty Then
                    MsgBox("Please enter a valid contact number.    ", MsgBoxStyle.Information, "Contact number")
                    txtCCno.Focus()
                    Exit Sub
                End If

                ' Confirmation is needed only when an e-mail is entered. txtCustc must match it
                ' after trimming, and the comparison ignores case, so differing letter case still
                ' passes.
                If txtCemail.Text.Trim <> String.Empty Then
                    If txtCustc.Text.Trim <> txtCemail.Text.Trim Then
                        MsgBox("Please confirm your e-mail address.    ", MsgBoxStyle.Information, "e-mail address")
                        txtCustc.Focus()
                        Exit Sub
                    End If
                End If

                ' The branch is required only for these four codes; AndAlso means the text check
                ' runs only when one of them matches.
                If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" _
                    Or SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" _
                    ) AndAlso txtBranch.Text.Trim = String.Empty Then
                    MsgBox("Please enter your Branch.    ", MsgBoxStyle.Information, "Branch")
                    txtBranch.Focus()
                    Exit Sub
                End If
                frmQuery.Left = TwipIt(2385)
                frmQuery.Top = TwipIt(1770)
                frmQuery.Visible = True
                frmDataLog.Visible = False
                Label2.Text = "Query"
                cmdSend.Visible = True
                ' ScrType 0, set by the VRM path of cmdFbackNext_Click, brings frmVrm back over
                ' the query panel at the same position.
                If ScrType = 0 Then
                    frmVrm.Visible = True
                    frmVrm.Left = TwipIt(2430)
                    frmVrm.BorderStyle = BorderStyle.None
                    frmVrm.BringToFront()
                    frmVrm.Top = TwipIt(150)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the upper-cased entry with ClientPW, and under Option Compare Text case would not
    ''' matter in any event. On a match it shows the toolbar and note maintenance controls, and
    ''' clears NoteAr to zero rows and 13 columns before binding TdbNotes. On a mismatch it empties
    ''' the box and refocuses it.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try

            If txtPword.Text.ToUpper = ClientPW Then

                ToolStrip1.Visible = True
                cmdSend.Visible = True
                frmCatM.Visible = True
                frmCatM.Top = 0
                frmCatM.Left = 2
                frmCatM.BringToFront()
                cmdQuit.Visible = True
                cmdHelp.Visible = True
                lblRecFnd.Visible = True
                lblStatusFlags.Visible = True
                lblPrintNote.Visible = True
                lblStatusFlags0.Visible = True
                lblStatusFlags1.Visible = True
                lblStatusFlags2.Visible = True
                CmdDisplay.Visible = True
                cmdDelNote.Visible = True
                NoteAr.Clear()
                NoteAr.ReDim(0, -1, 0, 12)
                UpdateTdbGrid(TdbNotes, NoteAr)
                TdbNotes.Refresh()
                frmPword.Visible = False
                cmdSharedNotes.Visible = True
                ' For UPART and UPARTE the branch combo is shown and emptied; this handler adds no
                ' items to it.
                If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                    Label41.Visible = True
                    cmbBranch.Visible = True
                    cmbBranch.Items.Clear()

                End If

                cmbNType.Focus()
            Else
                MsgBox("Invalid Password ", MsgBoxStyle.Information, "Password")
                txtPword.Text = String.Empty
                txtPword.Focus()
            End If

        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form; cmdUcatQ_Click does the same.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Try
            Me.Close()
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' ScrType 3 and 0 both go to UpdateQuery and return. Any other value routes by panel:
    ''' UpdateNoteMaint when frmCatM is visible, otherwise UpdateNote.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Try
            If ScrType = 3 Or ScrType = 0 Then ' Query : either form query or form catalogue
                UpdateQuery()
                Exit Sub
            End If

            If frmCatM.Visible Then
                ' FinishEditing commits any cell still being edited, so UpdateNoteMaint reads the
                ' final values.
                TdbNotes.FinishEditing()
                UpdateNoteMaint()
                cmbStat.Focus()
            Else
                UpdateNote()
            End If

        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works like cmdList_Click but hides the filter combos and sets ShowList to False, so the next
    ''' cmdGetList_Click sends V=119 and shows the NewIndex(15) column.
    ''' </summary>
    Private Sub cmdSharedLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSharedLines.Click
        Try
            Me.cmbLMake.Visible = False
            Me.cmbLMod.Visible = False
            Me.cmbLSub.Visible = False
            Me.cmblPart.Visible = False
            NwDat.Clear()
            NwDat.ReDim(0, -1, 0, 0)
            UpdateTdbGrid(tdbList, NwDat)
            tdbList.Refresh()
            tdbList.TopRow = tdbList.Rows.Fixed

            frmList.Visible = True
            frmList.Top = 0
            frmList.Left = 0

            frmList.BringToFront()
            cmdDelUC.Visible = False
            ShowList = False
            cmdUShared.Visible = True
            lblStat.Visible = True


        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the shared-note frame on top at the top left without hiding other panels.
    ''' </summary>
    Private Sub cmdSharedNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSharedNotes.Click
        Try
            fraSharedNote.Visible = True
            fraSharedNote.Top = 1
            fraSharedNote.Left = 1
            fraSharedNote.BringToFront()

        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub cmdUcatQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUcatQ.Click
        Try

            Me.Close()
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

End Class
End Namespace
