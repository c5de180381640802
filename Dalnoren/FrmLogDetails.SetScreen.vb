' Lays out and drives one form that serves seven modes, chosen by ScrType: VRM log, data log,
' catalogue note maintenance, catalogue query, user catalogue, lost sale and catalogue feedback.
' SetScreen has to run first for the mode, because it sets the title, shows the mode's panel and
' fills the lists; the handlers below then work on whatever panel it left showing. Note
' maintenance fetches notes from the web service into NoteAr and filters them into TNoteAr, and
' ShownNotes always points at the one on screen, so an edit lands there and marks column 15. The
' user catalogue fills make, model, sub-model and engine lists one after another from Mf and Md,
' sends a new application as an AUCD SOAP request, and filters its NwDat lines into NwDatTMP.
' Option Compare Text makes every plain = and <> between strings in this file ignore case, so
' "EPS" matches "eps" and "General" matches "GENERAL".
Option Compare Text

Namespace Dalnoren
Partial Public Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Each branch sets its own title, panels and lists from ScrType. Any exception is handed to
    ''' E7000 with the module and method name, the same pattern most handlers in this file use.
    ''' </summary>
    Private Sub SetScreen()

        Try
            ' All five grids get rows 17 pixels high before the mode is chosen, so every layout
            ' starts with the same row height.
            grdPref.Rows.DefaultSize = 17
            VRMGrid.Rows.DefaultSize = 17
            tdbList.Rows.DefaultSize = 17
            TdbNotes.Rows.DefaultSize = 17
            tdbListNotes.Rows.DefaultSize = 17

            ' Only the values 0 to 6 have a layout. Any other ScrType leaves the form with just
            ' the row heights set.
            Select Case ScrType
                Case 0  'VRM Log

                    '--------------------------------------------------
                    'KEY FORM PROPERTIES TO SET WHEN MAKING ENHANCEMENTS
                    '--------------------------------------------------
                    If caption = String.Empty Then
                        ' An empty caption gives the mode's default title and any other caption
                        ' replaces it. The same rule holds in every branch except 6, which leaves
                        ' the title untouched.
                        Me.Text = "Log VRM Detail"
                    Else
                        Me.Text = caption
                    End If


                    '--------------------------------------------------------------------
                    Label5.Text = SYBEMEXCode
                    ' txtDataLog only becomes enabled in cmbQuery_SelectedIndexChanged. With
                    ' cmbQuery disabled here, the query text stays locked for the whole VRM log.
                    grdPref.Visible = False
                    txtDataLog.Enabled = False
                    cmbQuery.Enabled = False

                    ' frmDataLog has no border and sits at (60, 225) in TwipIt units. The same
                    ' placement is repeated for the query and lost sale modes.
                    frmDataLog.BorderStyle = BorderStyle.None
                    frmDataLog.Visible = True
                    frmDataLog.Top = TwipIt(225)
                    frmDataLog.Left = TwipIt(60)
                    FrmData.Visible = True
                    ' FrmData is made visible first, and frmDataLog is then brought in front of it
                    ' so it draws on top.
                    frmDataLog.BringToFront()
                    cmdSend.Visible = False
                    CmdDisplay.Visible = False
                    ' These four account codes also get the branch box and its two labels. Any
                    ' other account leaves those controls as they already were.
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                        Label36.Visible = True
                        txtBranch.Visible = True
                        Label35.Visible = True
                    End If

                Case 1  'data log
                    'KEY FORM PROPERTIES TO SET WHEN MAKING ENHANCEMENTS
                    '--------------------------------------------------
                    If caption = String.Empty Then
                        Me.Text = "Log Data Details"

                    Else
                        Me.Text = caption
                    End If
                    '--------------------------------------------------------------------
                    frmVrm.Visible = False
                    ' The data log hides the VRM frame and moves FrmData to the form's top-left
                    ' corner. FrmData is the only data panel in this mode.
                    FrmData.Visible = True
                    FrmData.Top = 0
                    FrmData.Left = 0
                    FrmData.BringToFront()
                    CmdDisplay.Visible = False
                    ' chkGeneral is shown only in this mode. Ticking it runs
                    ' chkGeneral_CheckedChanged, which turns off the model, sub-model, engine and
                    ' year ticks.
                    chkGeneral.Visible = True

                Case 2  'Catalogue Note Maintenance
                    '--------------------------------------------------
                    'KEY FORM PROPERTIES TO SET WHEN MAKING ENHANCEMENTS
                    '--------------------------------------------------
                    If caption = String.Empty Then
                        Me.Text = "Catalogue Note Maintenance"
                    Else
                        Me.Text = caption
                    End If

                    ' NoteAr will hold every fetched note and TNoteAr the filtered copy.
                    ' NoteFilter_SelectedIndexChanged exits while NoteAr is Nothing and clears
                    ' TNoteAr when it runs, so both have to be created here before any filtering.
                    NoteAr = xArrayCOM.newXArrayDB()
                    TNoteAr = xArrayCOM.newXArrayDB()
                    ' With FiltAr False, ShownNotes starts out pointing at NoteAr. With FiltRun
                    ' False, the filter boxes react to changes.
                    FiltAr = False
                    FiltRun = False
                    ' Note maintenance hides the tool strip, the quit, help and display buttons,
                    ' and both FrmData and frmCatM.
                    ToolStrip1.Visible = False
                    cmdQuit.Visible = False
                    cmdHelp.Visible = False
                    CmdDisplay.Visible = False
                    FrmData.Visible = False
                    frmCatM.Visible = False
                    ' The form is set to 12225 by 8700 in TwipIt units. For EPS and ECPL it is
                    ' widened to 13000, frmCatM and TdbNotes are widened to match, and the grid's
                    ' last column stretches to fill the extra space.
                    Me.Height = TwipIt(8700)
                    Me.Width = TwipIt(12225)
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                        Me.Width = TwipIt(13000)
                        frmCatM.Width = TwipIt(12900)
                        TdbNotes.Width = TwipIt(12890)
                        TdbNotes.ExtendLastCol = True
                    End If
                    ToolStrip1.Top = TwipIt(7250)
                    ' In OwnerDraw mode TdbNotes raises OwnerDrawCell for each cell, so a style
                    ' can be chosen per cell.
                    TdbNotes.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw

                    '--------------------------------------------------------------------
                    cmdSend.Visible = False
                    ' The status filter offers "(All)" and then 0, 1 and 2, the same range
                    ' TdbNotes_ValidateEdit accepts for column 7. GetNotes reads index 0 ("(All)")
                    ' as AllStat and sends V=0.
                    cmbStat.Items.Add("(All)")
                    cmbStat.Items.Add("0")
                    cmbStat.Items.Add("1")
                    cmbStat.Items.Add("2")
                    cmbStat.SelectedIndex = 0

                    ' The sub-group filter is "(All)" followed by the first "^" field of each
                    ' PrgAr entry, in PrgAr's order. For example, an entry "A^B" adds "A".
                    cmbSubgrp.Items.Clear()
                    cmbSubgrp.Items.Add("(All)")
                    For indx As Integer = 0 To UBound(PrgAr)
                        cmbSubgrp.Items.Add(field(PrgAr(indx), "^", 1))
                    Next
                    cmbSubgrp.SelectedIndex = 0
                    ' Setting cmbNType runs cmbNType_SelectedIndexChanged whenever the index
                    ' actually changes. That handler enables or disables cmbSubgrp and cmdDelNote
                    ' according to the note type.
                    cmbNType.SelectedIndex = 0

                Case 3  'Catalogue Query
                    '--------------------------------------------------
                    'KEY FORM PROPERTIES TO SET WHEN MAKING ENHANCEMENTS
                    '--------------------------------------------------
                    If caption = String.Empty Then
                        Me.Text = "Catalogue Data Query"
                    Else
                        Me.Text = caption
                    End If
                    ' The query mode locks the query text and all four vehicle ticks. Choosing a
                    ' query type in cmbQuery is what unlocks the text.
                    txtDataLog.Enabled = False
                    chkModel.Enabled = False
                    chkSubModel.Enabled = False
                    chkEngS.Enabled = False
                    chkYr.Enabled = False
                    cmdSend.Visible = False
                    CmdDisplay.Visible = False

                    frmDataLog.BorderStyle = BorderStyle.None
                    frmDataLog.Visible = True
                    frmDataLog.Top = TwipIt(225)
                    frmDataLog.Left = TwipIt(60)
                    frmDataLog.BringToFront()
                    FrmData.Visible = True
                    FrmData.Text = String.Empty
                    ' EPS and ECPL show the branch box with Label35, Label36, Label38 and Label39.
                    ' Label39 copies its text to the clipboard when pressed (Label_MouseDown).
                    ' UPART and UPARTE get only the branch box and its two labels.
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                        Label36.Visible = True
                        Label35.Visible = True
                        txtBranch.Visible = True
                        Label38.Visible = True
                        Label39.Visible = True
                    End If
                    If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                        Label36.Visible = True
                        Label35.Visible = True
                        txtBranch.Visible = True
                    End If
                    ' Only accounts whose code starts with APLL get the extra "Price" query type,
                    ' and they also have the feedback frame hidden.
                    If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                        cmbQuery.Items.Add("Price")
                        frmFback.Visible = False
                        ScrType = 3
                    End If


                ' The user catalogue shows frmUCAT at (30, 30). The form is then filled with
                ' makes, an empty product group list and the fixed set of positions.
                Case 4 ' User Catalog Log Details
                    If caption = String.Empty Then
                        Me.Text = "User Catalogue Details"

                    Else
                        Me.Text = caption
                    End If
                    '--------------------------------------------------------------------
                    txtDataLog.Enabled = False
                    chkModel.Enabled = False
                    chkSubModel.Enabled = False
                    chkEngS.Enabled = False
                    chkYr.Enabled = False
                    cmdSend.Visible = False
                    CmdDisplay.Visible = False

                    frmUCAT.Top = TwipIt(30)
                    frmUCAT.Left = TwipIt(30)
                    frmUCAT.Visible = True
                    lstMake.Items.Clear()
                    ' UpperBound(1) is the index of the last row, so each row of VehMdAr adds its
                    ' column 0 to lstMake. lstMake_SelectedIndexChanged later looks that text up
                    ' in Mf, ignoring case.
                    For Jndx As Integer = 0 To VehMdAr.UpperBound(1)
                        lstMake.Items.Add(VehMdAr(Jndx, 0))
                    Next Jndx
                    lstPrgGrp.Items.Clear()
                    cmbPos.Items.Clear()
                    ' The position chosen here is sent unchanged as proddesc in cmdUserCU_Click.
                    cmbPos.Items.Add("FR")
                    cmbPos.Items.Add("RR")
                    cmbPos.Items.Add("FR Inner")
                    cmbPos.Items.Add("FR Outer")
                    cmbPos.Items.Add("LH RR")
                    cmbPos.Items.Add("RH RR")
                    cmbPos.Items.Add("LH FR")
                    cmbPos.Items.Add("RH FR")
                    cmbPos.Items.Add("Inner")
                    cmbPos.Items.Add("Lower")
                    cmbPos.Items.Add("Outer")
                    cmbPos.Items.Add("Upper")
                    ' lstPrgGrp has just been cleared when it is passed to ProdGroup.
                    ' lstPrgGrp_SelectedIndexChanged looks the chosen text up in column 0 of
                    ' PrsGAr.
                    ProdGroup(lstPrgGrp)
                    Me.Width = TwipIt(12225)
                    ' ListBox selection mode lets the user select several tdbList rows at once.
                    tdbList.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox

                Case 5 ' LostSale
                    '--------------------------------------------------
                    'KEY FORM PROPERTIES TO SET WHEN MAKING ENHANCEMENTS
                    '--------------------------------------------------
                    If caption = String.Empty Then
                        Me.Text = "Lost Sale"
                    Else
                        Me.Text = caption
                    End If
                    '--------------------------------------------------------------------
                    txtDataLog.Enabled = False
                    chkModel.Enabled = False
                    chkSubModel.Enabled = False
                    chkEngS.Enabled = False
                    chkYr.Enabled = False
                    cmdSend.Visible = False
                    CmdDisplay.Visible = False

                    frmDataLog.BorderStyle = BorderStyle.None
                    frmDataLog.Visible = True
                    frmDataLog.Top = TwipIt(225)
                    frmDataLog.Left = TwipIt(60)
                    FrmData.Visible = True
                    FrmData.Text = String.Empty
                    ' From here the lost sale is sent as a data query (CreateQuery), as cmdFbackNext does.
                    ScrType = 3

                Case 6  'Catalogue Feedback
                    ' Catalogue feedback only shows frmFback at the top-left corner and brings it
                    ' forward. The title and all other controls stay as they were.
                    frmFback.Top = 0
                    frmFback.Left = 0
                    frmFback.Visible = True
                    frmFback.BringToFront()
            End Select

        Catch ex As Exception
            ' The name passed to E7000 is ModuleName joined to this method's own name.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' The test reads TdbNotes.Editor.Text and returns False (a valid range) only when the text
    ''' splits on "-" into two four-character parts that Val also reads as four-digit numbers.
    ''' "1998-2004" passes. "98-04" fails on length. "0998-2004" fails because Val gives 998.
    ''' "19x8-2004" fails because Val stops at the letter and gives 19.
    ''' </summary>
    Private Function InValidYearRange(ByVal value As String) As Boolean
        ' The result starts as True, so an exception leaves the range reported as invalid.
        Dim InderRange As Boolean = True
        Try

            If Len(field(TdbNotes.Editor.Text, "-", 1)) = 4 And Len(field(TdbNotes.Editor.Text, "-", 2)) = 4 Then
                If CStr(Val(field(TdbNotes.Editor.Text, "-", 1))).Length = 4 Then
                    If CStr(Val(field(TdbNotes.Editor.Text, "-", 2))).Length = 4 Then
                        InderRange = False
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)

        End Try

        Return InderRange
    End Function

    Private Sub tdbNotes_PostEvent(ByVal MsgId As Integer)
        Try
            ' Only message 1 does anything: it copies column 12 (the note text) of the current row
            ' into txtUComm, reading from TNoteAr while a filter is on. Setting txtUComm fires
            ' txtUComm_TextChanged, which finds the stored text again and does not mark the note.
            If MsgId = 1 Then
                If FiltAr Then
                    txtUComm.Text = TNoteAr(GetRow(TdbNotes), 12)
                Else
                    txtUComm.Text = NoteAr(GetRow(TdbNotes), 12)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)

        End Try

    End Sub

    'Change to record column movement of spot and VRM positions
    Private Function NewIndex(ByVal Index As Byte) As Byte
        ' Once tdbList's column 15 has been moved to position 5 in mode 4, indexes 5 to 14 move
        ' one place right and 15 becomes 5. For example, 15 gives 5, 5 gives 6, 14 gives 15, while
        ' 3 and 16 are unchanged.
        NewIndex = Index

        Try

            ' In any other mode, or before the column has moved, the index comes back as it went
            ' in.
            If ScrType = 4 And tdbListColMoved Then
                If Index = 15 Then
                    NewIndex = 5
                ElseIf Index >= 5 And Index < 15 Then
                    NewIndex = Index + 1
                Else
                    NewIndex = Index
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)

        End Try

    End Function


#Region "*** Control arrays ***"

    ''' <summary>
    ''' The sixteen VRM field boxes as one array, in the order UpdateQuery sends their states.
    ''' </summary>
    Private Sub CreateControlarrays()
        Try
            ' chkVRM(n) is chkVRMn, so an index into the array names the matching box. Nothing
            ' that uses chkVRM can run before this array is built.
            chkVRM = New CheckBox() {chkVRM0, chkVRM1, chkVRM2, chkVRM3, chkVRM4, chkVRM5, chkVRM6, chkVRM7, _
                                     chkVRM8, chkVRM9, chkVRM10, chkVRM11, chkVRM12, chkVRM13, chkVRM14, chkVRM15}
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "*** Focus, labels and grid tips ***"

    ''' <summary>
    ''' The box that has the focus, or whose list is open, shows in Tab_On and goes back to Tab_Off
    ''' when it loses it; for UPART and UPARTE its text turns white meanwhile.
    ''' </summary>
    Private Sub Ctl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      cmbBranch.Enter, cmbBranch.DropDown, cmbLMake.Enter, cmbLMake.DropDown, cmbLMod.Enter, cmbLMod.DropDown, _
      cmbLSR.Enter, cmbLSR.DropDown, cmbLSub.Enter, cmbLSub.DropDown, cmbMake.Enter, cmbMake.DropDown, _
      cmbNType.Enter, cmbNType.DropDown, cmbPos.Enter, cmbPos.DropDown, cmbPrgp.Enter, cmbPrgp.DropDown, _
      cmbPrt.Enter, cmbPrt.DropDown, cmbQuery.Enter, cmbQuery.DropDown, cmbSec.Enter, cmbSec.DropDown, _
      cmbStat.Enter, cmbStat.DropDown, cmbStatus.Enter, cmbStatus.DropDown, cmbSubgrp.Enter, cmbSubgrp.DropDown, _
      cmbSupplier.Enter, cmbSupplier.DropDown, cmbWeek.Enter, cmbWeek.DropDown, cmblPart.Enter, cmblPart.DropDown, _
      lstEng.Enter, lstMake.Enter, lstMod.Enter, lstPrgGrp.Enter, lstSMod.Enter, lstSubGrp.Enter, _
      txtBranch.Enter, txtCCno.Enter, txtCConn.Enter, txtCemail.Enter, txtCustc.Enter, txtDataLog.Enter, _
      txtDescription.Enter, txtEDYR.Enter, txtEndYr.Enter, txtInfo1.Enter, txtInfo2.Enter, txtInfo3.Enter, _
      txtModDet.Enter, txtPrt.Enter, txtPword.Enter, txtSupp.Enter, txtUComm.Enter, txtVrmcom.Enter, _
      txtYear.Enter, txtYr.Enter
        Try
            ' sender is typed Object, so BackColor and ForeColor are set by late binding. That
            ' works for each control in the Handles list. Handling DropDown as well as Enter
            ' highlights a list as soon as it opens.
            sender.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then sender.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ctl_Leave handles the same controls as Ctl_Enter, one for one. Any box that was highlighted
    ''' therefore goes back to Tab_Off, and for UPART and UPARTE back to black text.
    ''' </summary>
    Private Sub Ctl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      cmbBranch.Leave, cmbLMake.Leave, cmbLMod.Leave, cmbLSR.Leave, cmbLSub.Leave, cmbMake.Leave, cmbNType.Leave, _
      cmbPos.Leave, cmbPrgp.Leave, cmbPrt.Leave, cmbQuery.Leave, cmbSec.Leave, cmbStat.Leave, cmbStatus.Leave, _
      cmbSubgrp.Leave, cmbSupplier.Leave, cmbWeek.Leave, cmblPart.Leave, _
      lstEng.Leave, lstMake.Leave, lstMod.Leave, lstPrgGrp.Leave, lstSMod.Leave, lstSubGrp.Leave, _
      txtBranch.Leave, txtCCno.Leave, txtCConn.Leave, txtCemail.Leave, txtCustc.Leave, txtDataLog.Leave, _
      txtDescription.Leave, txtEDYR.Leave, txtEndYr.Leave, txtInfo1.Leave, txtInfo2.Leave, txtInfo3.Leave, _
      txtModDet.Leave, txtPrt.Leave, txtPword.Leave, txtSupp.Leave, txtUComm.Leave, txtVrmcom.Leave, _
      txtYear.Leave, txtYr.Leave
        Try
            sender.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then sender.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A press on the account, operator, section or ECP label copies its text, to quote it.
    ''' </summary>
    Private Sub Label_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
      Label39.MouseDown, lblCustId.MouseDown, lblOpcode.MouseDown, lblSecCode.MouseDown
        Try
            ' Blank labels are skipped. Clipboard.SetText raises an error for empty text, and
            ' without this check a press on an empty label would go to E7000.
            If Trim(sender.Text) <> String.Empty Then Clipboard.SetText(sender.Text)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The tip of each grid shows the text of the cell under the mouse.
    ''' </summary>
    Private Sub Grid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
      grdPref.MouseMove, VRMGrid.MouseMove, tdbList.MouseMove, tdbListNotes.MouseMove, TdbNotes.MouseMove
        Try
            ' SetToolTip receives the grid that raised the event and the single shared
            ' ToolTipGrid. This one handler covers all five grids.
            SetToolTip(sender, ToolTipGrid)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "*** Query and log screens ***"

    ''' <summary>
    ''' The query type opens the query text and the list of suppliers to send it to (fetched once:
    ''' GetCustDatQ V=50, the first "^" field of each line); a lost sale also asks for its reason.
    ''' </summary>
    Private Sub cmbQuery_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbQuery.SelectedIndexChanged
        Dim Doc As New System.Xml.XmlDocument
        Dim ErrMsg As String = String.Empty
        Try
            ' Until Created is set, a change of query type does nothing: no text is enabled and no
            ' supplier list is fetched.
            If Not Created Then Exit Sub
            txtDataLog.Enabled = True
            ' The supplier list is built only while it is empty, so later changes of query type
            ' reuse it. Codes starting with UPART (UPART and UPARTE) get one fixed name, EPS and
            ' ECPL get another, and every other account asks GetCustDatQ V=50.
            If cmbSupplier.Items.Count = 0 Then
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    cmbSupplier.Items.Add("Prileria")
                ElseIf SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    cmbSupplier.Items.Add("Northway Motor Parts")
                Else
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=50"
                    GetRemoteXML(XmlUrl, Doc, ErrMsg, 0)
                    ' A parse error is stored in VRMErr, but the loop still runs over whatever Doc
                    ' holds. An empty Doc adds no suppliers and leaves the box empty.
                    If ErrMsg <> String.Empty Then VRMErr = "Parse error = " & ErrMsg
                    For Each Line As System.Xml.XmlNode In Doc.GetElementsByTagName("AC")
                        cmbSupplier.Items.Add(Field(Line.InnerText, "^", 1))
                    Next
                End If
                ' The one supplier of these accounts is chosen for them.
                If cmbSupplier.Items.Count = 1 Then cmbSupplier.SelectedIndex = 0
            End If
            ' Choosing any query type shows the supplier box and its label.
            cmbSupplier.Visible = True
            Label111.Visible = True
            ' The reason box and its label appear only for the query type "LOST SALE". Its three
            ' reasons are added once, the first time it shows.
            cmbLSR.Visible = UCase(cmbQuery.Text) = "LOST SALE"
            Label113.Visible = cmbLSR.Visible
            If cmbLSR.Visible And cmbLSR.Items.Count = 0 Then cmbLSR.Items.AddRange(New Object() {"Not On File", "Price", "Availability"})
            txtDataLog.Focus()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub txtDataLog_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataLog.TextChanged
        Try
            ' The subtraction is done before the concatenation. For example, a MaxLength of 500
            ' with 120 characters typed shows "Characters Left = 380".
            lblcharLeft.Text = "Characters Left = " & txtDataLog.MaxLength - txtDataLog.Text.Length
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The end year goes only with the year: unticking the year clears and locks it.
    ''' </summary>
    Private Sub chkYr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkYr.CheckedChanged
        Try
            ' The end-year box is usable only while the year is ticked. Unticking clears its text
            ' as well, so no end year remains to be sent without a start year.
            txtEDYR.Enabled = chkYr.Checked
            If Not chkYr.Checked Then txtEDYR.Text = String.Empty
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A general note is for the part number on any vehicle (UpdateNote sends GENERALNOTE for the
    ''' make), so the model, sub-model, engine and year ticks go off with it and back on without it.
    ''' </summary>
    Private Sub chkGeneral_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGeneral.CheckedChanged
        Try
            ' Each tick is set to the opposite of chkGeneral. Setting chkYr also runs
            ' chkYr_CheckedChanged, so ticking chkGeneral clears and locks txtEDYR too.
            chkModel.Checked = Not chkGeneral.Checked
            chkSubModel.Checked = Not chkGeneral.Checked
            chkEngS.Checked = Not chkGeneral.Checked
            chkYr.Checked = Not chkGeneral.Checked
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Column 1 flags a line as the main form's VRM grid does; "1" lines (the catalogue's values
    ''' from xDataDetails) are drawn in the grid's "Flagged" style.
    ''' </summary>
    Private Sub VRMGrid_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles VRMGrid.OwnerDrawCell
        Try
            ' Fixed header rows are skipped. An empty column 1 reads as an empty string through
            ' CStr, so such a line keeps its normal style.
            If e.Row >= VRMGrid.Rows.Fixed AndAlso CStr(VRMGrid(e.Row, 1)) = "1" Then e.Style = VRMGrid.Styles("Flagged")
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "*** Catalogue notes maintenance ***"

    ''' <summary>
    ''' Fetches the account's notes of the type, status and product group chosen (GetNote) into
    ''' NoteAr, in TdbNotes' columns (15 marks a note changed here), and lists their makes, product
    ''' groups, parts, sections and statuses in the filter boxes.
    ''' </summary>
    Private Sub GetNotes()
        Dim Doc As New System.Xml.XmlDocument
        Dim Notes As New List(Of System.Xml.XmlNode)
        Dim ErrMsg As String = String.Empty
        Dim Rec, Com As String
        Dim St As Integer
        ' Any note type other than "General", in any letter case, counts as a normal note.
        Dim Normal As Boolean = UCase(cmbNType.Text) <> "GENERAL"
        Dim AllStat As Boolean = cmbStat.Text = "(All)"
        Try
            Cursor = Cursors.WaitCursor
            ' St: 1 every note, 2 one status, 3 one status and product group, 4 one product group;
            ' 5 every general note, 6 general notes of one status.
            If Not Normal Then
                ' For example, a general note with status "1" gives St=6, V=1 and an empty Pg. A
                ' normal note with both boxes on "(All)" gives St=1 and V=0. A normal note with
                ' status 2 and sub-group "X&Y" gives St=3, V=2 and Pg=X_Y.
                St = If(AllStat, 5, 6)
            ElseIf cmbSubgrp.Text = "(All)" Then
                St = If(AllStat, 1, 2)
            Else
                St = If(AllStat, 4, 3)
            End If
            ' "&" in the product group becomes "_" so it cannot split the query string. Column 6
            ' of each normal note turns "_" back into "&" when it is loaded.
            XmlUrl = MainUrl & "GetNote?Mc=" & SYBEMEXCode & "&V=" & If(AllStat, "0", cmbStat.Text) & "&St=" & St & "&Pg=" & If(Normal, Replace(cmbSubgrp.Text, "&", "_"), String.Empty)
            GetRemoteXML(FormatUrl(XmlUrl), Doc, ErrMsg, 0)
            If ErrMsg <> String.Empty Then VRMErr = "Parse error = " & ErrMsg
            ' The account's own notes come in table AC, the ones shared with it in AC1.
            Notes.AddRange(Doc.GetElementsByTagName("AC").Cast(Of System.Xml.XmlNode))
            Notes.AddRange(Doc.GetElementsByTagName("AC1").Cast(Of System.Xml.XmlNode))
            NoteAr.Clear()
            ' Rows run from 0 to the note count minus 1, and columns from 0 to 15. Column 15
            ' starts empty and only becomes "1" when a note is edited. With no notes the row range
            ' is 0 to -1, which leaves NoteAr empty.
            NoteAr.ReDim(0, Notes.Count - 1, 0, 15)
            For I As Integer = 0 To Notes.Count - 1
                Rec = Notes(I).ChildNodes(0).InnerText
                If Normal Then
                    ' Vehicle^..^section^..^product group^date, then years, engine, status, the note
                    ' (note^operator^print flag), owner, Nid and part.
                    Com = Notes(I).ChildNodes(4).InnerText
                    NoteAr(I, 0) = Field(Rec, "^", 1)
                    NoteAr(I, 1) = Field(Rec, "^", 2)
                    NoteAr(I, 2) = Field(Rec, "^", 3)
                    ' Engine sizes get one decimal place, so "2" becomes "2.0" and "1.6" stays
                    ' "1.6".
                    NoteAr(I, 3) = Format(Val(Notes(I).ChildNodes(2).InnerText), "0.0")
                    NoteAr(I, 4) = Notes(I).ChildNodes(1).InnerText
                    ' A zero or empty end year is dropped. "1998-0" and "1998-" both become
                    ' "1998", while "1998-2004" is kept as it is.
                    If Val(Field(NoteAr(I, 4), "-", 2)) = 0 Then NoteAr(I, 4) = Field(NoteAr(I, 4), "-", 1)
                    NoteAr(I, 5) = Field(Rec, "^", 4)
                    NoteAr(I, 6) = Replace(Field(Rec, "^", 6), "_", "&")
                    NoteAr(I, 7) = Notes(I).ChildNodes(3).InnerText
                    NoteAr(I, 8) = Field(Rec, "^", 7)
                    NoteAr(I, 9) = Notes(I).ChildNodes(5).InnerText
                    NoteAr(I, 10) = Notes(I).ChildNodes(7).InnerText
                    NoteAr(I, 11) = Field(Com, "^", 2)
                    NoteAr(I, 12) = Field(Com, "^", 1)
                    NoteAr(I, 13) = Notes(I).ChildNodes(6).InnerText
                    NoteAr(I, 14) = Field(Com, "^", 3)
                Else
                    ' One line: date^status^section^part^note^operator(Chr(165))print flag^Nid.
                    NoteAr(I, 5) = Field(Rec, "^", 3)
                    NoteAr(I, 7) = Field(Rec, "^", 2)
                    NoteAr(I, 8) = Field(Rec, "^", 1)
                    NoteAr(I, 10) = Field(Rec, "^", 4)
                    NoteAr(I, 12) = Field(Rec, "^", 5)
                    ' The sixth field holds the operator and the print flag, separated by Chr(165)
                    ' instead of "^".
                    NoteAr(I, 11) = Field(Field(Rec, "^", 6), Chr(165), 1)
                    NoteAr(I, 14) = Field(Field(Rec, "^", 6), Chr(165), 2)
                    NoteAr(I, 13) = Field(Rec, "^", 7)
                End If
            Next
            ' Each FillNoteFilter call sets its box to index 0, which raises
            ' NoteFilter_SelectedIndexChanged. FiltRun makes that handler exit, so the grid is not
            ' filtered five times over half-filled boxes. The Finally block also clears FiltRun if
            ' an exception occurs.
            FiltRun = True
            FillNoteFilter(cmbMake, 0)
            FillNoteFilter(cmbPrgp, 6)
            FillNoteFilter(cmbPrt, 10)
            FillNoteFilter(cmbSec, 5)
            FillNoteFilter(cmbStatus, 7)
            FiltRun = False
            ' The count covers the notes from both AC and AC1.
            lblRecFnd.Text = "Notes found : " & Notes.Count
            UpdateTdbGrid(TdbNotes, NoteAr)
            TdbNotes.Refresh()
            ' The first row is selected and its comment shown only when the grid has at least one
            ' row below the header.
            If TdbNotes.Rows.Count > TdbNotes.Rows.Fixed Then
                SetRow(TdbNotes, 0)
                tdbNotes_PostEvent(1)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            FiltRun = False
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' "(All)" and then each value of NoteAr's column once.
    ''' </summary>
    Private Sub FillNoteFilter(ByVal cmb As ComboBox, ByVal Col As Integer)
        ' Values appear in the order they are first met in NoteAr, and a value that InList reports
        ' as already present is skipped. For example, makes A, B and A give "(All)", "A" and "B".
        cmb.Items.Clear()
        cmb.Items.Add("(All)")
        For I As Integer = 0 To NoteAr.UpperBound(1)
            If Not InList(cmb, CStr(NoteAr(I, Col))) Then cmb.Items.Add(CStr(NoteAr(I, Col)))
        Next
        ' Selecting "(All)" raises NoteFilter_SelectedIndexChanged, which GetNotes holds off
        ' through FiltRun.
        cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows the notes that match every filter box not at "(All)": they are copied to TNoteAr and
    ''' FiltAr is set, so edits and the update go to that copy; with no filter, NoteAr again.
    ''' </summary>
    Private Sub NoteFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      cmbMake.SelectedIndexChanged, cmbPrgp.SelectedIndexChanged, cmbPrt.SelectedIndexChanged, cmbSec.SelectedIndexChanged, cmbStatus.SelectedIndexChanged
        ' The two arrays pair up by position: cmbMake with column 0, cmbPrgp with 6, cmbPrt with
        ' 10, cmbSec with 5 and cmbStatus with 7. These are the same columns GetNotes uses to fill
        ' the boxes.
        Dim Filters() As ComboBox = {cmbMake, cmbPrgp, cmbPrt, cmbSec, cmbStatus}
        Dim Cols() As Integer = {0, 6, 10, 5, 7}
        Dim Fits As Boolean
        Try
            If FiltRun Or NoteAr Is Nothing Then Exit Sub
            ' Ending an open edit first lets TdbNotes_ValidateEdit write it into the array
            ' currently shown, before the grid switches to other data.
            TdbNotes.FinishEditing()
            ' A box counts as a filter when its text is neither "(All)" nor empty. cmbPrt may hold
            ' typed text that is not in its list.
            FiltAr = Filters.Any(Function(f) f.Text <> "(All)" And f.Text <> String.Empty)
            TNoteAr.Clear()
            ' TNoteAr is emptied to zero rows and sixteen columns and then rebuilt from NoteAr
            ' each time a filter changes.
            TNoteAr.ReDim(0, -1, 0, 15)
            For I As Integer = 0 To NoteAr.UpperBound(1)
                Fits = True
                For F As Integer = 0 To Filters.Length - 1
                    ' A note is kept only if it equals every active box exactly, ignoring case.
                    ' For example, make "A" and status "1" keep only the rows with A in column 0
                    ' and 1 in column 7.
                    If Filters(F).Text <> "(All)" And Filters(F).Text <> String.Empty And CStr(NoteAr(I, Cols(F))) <> Filters(F).Text Then Fits = False
                Next
                If Fits Then
                    TNoteAr.AppendRows(1)
                    For C As Integer = 0 To 15
                        TNoteAr(TNoteAr.UpperBound(1), C) = NoteAr(I, C)
                    Next
                End If
            Next
            UpdateTdbGrid(TdbNotes, If(FiltAr, TNoteAr, NoteAr))
            TdbNotes.Refresh()
            ' UpperBound(1) + 1 is the row count, so an empty result shows "Notes found : 0".
            lblRecFnd.Text = "Notes found : " & If(FiltAr, TNoteAr, NoteAr).UpperBound(1) + 1
            If TdbNotes.Rows.Count > TdbNotes.Rows.Fixed Then
                SetRow(TdbNotes, 0)
                tdbNotes_PostEvent(1)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A part number typed into the part filter applies on Enter.
    ''' </summary>
    Private Sub cmbPrt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPrt.KeyPress
        Try
            ' Only Enter triggers the filter. Typing in the box does not change its selected
            ' index, so this is the only way a typed part number is applied.
            If e.KeyChar <> Chr(13) Then Exit Sub
            ' Marking the key handled keeps the combo box from processing Enter itself.
            e.Handled = True
            NoteFilter_SelectedIndexChanged(cmbPrt, EventArgs.Empty)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' General notes belong to no product group and are not deleted as obsolete.
    ''' </summary>
    Private Sub cmbNType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNType.SelectedIndexChanged
        Try
            ' The comparison ignores case. A general note has no sub-group and cannot be deleted
            ' here.
            cmbSubgrp.Enabled = cmbNType.Text <> "General"
            cmdDelNote.Enabled = cmbSubgrp.Enabled
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub txtPword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPword.KeyPress
        Try
            ' Enter in the password box acts as a click on cmdOk.
            If e.KeyChar <> Chr(13) Then Exit Sub
            e.Handled = True
            cmdOk.PerformClick()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The notes the grid shows: the filtered copy while a filter is on.
    ''' </summary>
    Private ReadOnly Property ShownNotes() As XArrayDBObject.XArrayDB
        Get
            ' Every edit and every comment change goes through this property, so with a filter on
            ' it writes to TNoteAr's rows.
            Return If(FiltAr, TNoteAr, NoteAr)
        End Get
    End Property

    ''' <summary>
    ''' Moving onto a note's status opens it for editing.
    ''' </summary>
    Private Sub TdbNotes_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbNotes.RowColChange
        Try
            ' The header row and an empty note list are ignored.
            If TdbNotes.Row < TdbNotes.Rows.Fixed Or ShownNotes.UpperBound(1) < 0 Then Exit Sub
            ' Column 7, the status, is the column that opens straight into editing when the cursor
            ' reaches it.
            If TdbNotes.Col = 7 Then
                TdbNotes.StartEditing()
                TdbNotes.Editor.Select()
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a note, or moving to it with the arrows, shows its comment in txtUComm.
    ''' </summary>
    Private Sub TdbNotes_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TdbNotes.MouseClick
        Try
            ' MouseRow is below Rows.Fixed for a click on the header or outside any row, and such
            ' clicks do not change the comment.
            If TdbNotes.MouseRow >= TdbNotes.Rows.Fixed Then tdbNotes_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub TdbNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbNotes.KeyDown
        Try
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then tdbNotes_PostEvent(1)
            ' Suppressing Enter stops the grid from moving to the next row on that key.
            If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub TdbNotes_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles TdbNotes.KeyDownEdit
        Try
            ' The arrow keys still refresh the comment while a cell editor is open.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then tdbNotes_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a column that cannot be edited keeps the cursor in its column.
    ''' </summary>
    Private Sub TdbNotes_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles TdbNotes.AfterRowColChange
        Try
            ' The check runs only when the new row is the one under the mouse, that is after a
            ' click; moves made with the keyboard pass through. For example, clicking column 2 of
            ' another row while in column 7 moves to that row but stays in column 7, provided
            ' column 2 does not allow editing.
            If e.NewRange.TopRow <> TdbNotes.MouseRow Then Exit Sub
            If Not TdbNotes.Cols(TdbNotes.Col).AllowEditing Then TdbNotes.Col = e.OldRange.LeftCol
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Entering the notes opens the current (or clicked) note's status for editing.
    ''' </summary>
    Private Sub TdbNotes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbNotes.Enter
        Try
            ' An empty grid has nothing to edit.
            If TdbNotes.Rows.Count <= TdbNotes.Rows.Fixed Then Exit Sub
            ' When focus arrives by a click on a data row, that row becomes current. When focus
            ' arrives by keyboard or from the header, the current row is kept, or row 0 is used if
            ' none is set.
            If TdbNotes.MouseRow >= TdbNotes.Rows.Fixed Then TdbNotes.Row = TdbNotes.MouseRow
            If TdbNotes.Row < TdbNotes.Rows.Fixed Then SetRow(TdbNotes, 0)
            TdbNotes.Col = 7
            TdbNotes.StartEditing()
            TdbNotes.Editor.Select()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The status and print flag take one digit.
    ''' </summary>
    Private Sub TdbNotes_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles TdbNotes.SetupEditor
        Try
            ' Both columns get a one-character editor, matching the single digit each one holds.
            If e.Col = 7 Or e.Col = 14 Then CType(TdbNotes.Editor, TextBox).MaxLength = 1
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps an edit of a note's years (yyyy-yyyy), status (0 to 2) or print flag (1 prints it on
    ''' the invoice) and marks the note for the update; anything else puts the old value back.
    ''' </summary>
    Private Sub TdbNotes_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles TdbNotes.ValidateEdit
        Dim Txt As String = TdbNotes.Editor.Text
        ' Old is the cell's value before the edit. If nothing changed, or the row is a header,
        ' there is nothing to check.
        Dim Old As String = CStr(TdbNotes.GetData(e.Row, e.Col))
        Try
            If e.Row < TdbNotes.Rows.Fixed Or Txt = Old Then Exit Sub
            Select Case e.Col
                Case 4
                    If InValidYearRange(Txt) Then
                        MsgBox("Please enter a valid date range as yyyy-yyyy", MsgBoxStyle.Information, "Valid Date Range")
                        Txt = Old
                    End If
                Case 7
                    ' A status whose Val falls outside 0 to 2 gets its old value back. For
                    ' example, "3" is restored.
                    If Val(Txt) < 0 Or Val(Txt) > 2 Then Txt = Old
                Case 14
                    ' A print flag may only be empty or "1".
                    If Txt <> String.Empty And Txt <> "1" Then
                        MsgBox("Please enter 1 to print this note on Invoice", MsgBoxStyle.Information, "Valid print flag")
                        Txt = Old
                    End If
                ' Edits to any other column are left entirely to the grid and do not mark the
                ' note.
                Case Else
                    Exit Sub
            End Select
            ' Writing Txt back into the editor makes a rejected entry show the old value again.
            TdbNotes.Editor.Text = Txt
            If Txt = Old Then Exit Sub
            ' The grid column e.Col is used as the array column, and the row comes from GetRow.
            ShownNotes(GetRow(TdbNotes), e.Col) = Txt
            ' "1" in column 15 marks the note as changed for the update.
            ShownNotes(GetRow(TdbNotes), 15) = "1"
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A changed comment is kept with its note and marks it for the update.
    ''' </summary>
    Private Sub txtUComm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUComm.TextChanged
        Try
            ' With no array or no current row there is no note to attach the comment to.
            If ShownNotes Is Nothing OrElse GetRow(TdbNotes) < 0 Then Exit Sub
            ' The comment is compared trimmed, so reloading it from tdbNotes_PostEvent or adding
            ' trailing spaces does not mark the note.
            If CStr(ShownNotes(GetRow(TdbNotes), 12)) = txtUComm.Text.Trim Then Exit Sub
            ShownNotes(GetRow(TdbNotes), 12) = txtUComm.Text.Trim
            ShownNotes(GetRow(TdbNotes), 15) = "1"
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the account's notes with their shared flags (GetCustDatQ V=123).
    ''' </summary>
    Private Sub cmdSNDisplay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSNDisplay.Click
        Dim Doc As New System.Xml.XmlDocument
        Dim ErrMsg As String = String.Empty
        Dim List As System.Xml.XmlNodeList
        Try
            Cursor = Cursors.WaitCursor
            ' V=123 returns this account's notes, each with its shared flag.
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=123"
            GetRemoteXML(XmlUrl, Doc, ErrMsg, 0)
            If ErrMsg <> String.Empty Then VRMErr = "Parse error = " & ErrMsg
            ' Each line: vehicle^..^section^..^product group^date, years, engine, shared flag, note^operator,
            ' owner, Nid, status; column 14 keeps the flag as fetched.
            List = Doc.GetElementsByTagName("AC")
            NwDatNotes.Clear()
            ' NwDatNotes uses the same columns as a normal NoteAr row, except that column 6 keeps
            ' "_" unchanged, column 7 holds the shared flag and column 14 a copy of that flag.
            NwDatNotes.ReDim(0, List.Count - 1, 0, 14)
            For X As Integer = 0 To List.Count - 1
                For F As Integer = 0 To 2
                    NwDatNotes(X, F) = Field(List(X).ChildNodes(0).InnerText, "^", F + 1)
                Next
                NwDatNotes(X, 3) = Format(Val(List(X).ChildNodes(2).InnerText), "0.0")
                NwDatNotes(X, 4) = List(X).ChildNodes(1).InnerText
                NwDatNotes(X, 5) = Field(List(X).ChildNodes(0).InnerText, "^", 4)
                NwDatNotes(X, 6) = Field(List(X).ChildNodes(0).InnerText, "^", 6)
                NwDatNotes(X, 7) = List(X).ChildNodes(3).InnerText
                NwDatNotes(X, 8) = Field(List(X).ChildNodes(0).InnerText, "^", 7)
                NwDatNotes(X, 9) = List(X).ChildNodes(5).InnerText
                NwDatNotes(X, 10) = List(X).ChildNodes(7).InnerText
                NwDatNotes(X, 11) = Field(List(X).ChildNodes(4).InnerText, "^", 2)
                NwDatNotes(X, 12) = Field(List(X).ChildNodes(4).InnerText, "^", 1)
                NwDatNotes(X, 13) = List(X).ChildNodes(6).InnerText
                ' Column 14 holds the flag as it was fetched, and cmdSNUpdate_Click compares the
                ' grid against it to find changes.
                NwDatNotes(X, 14) = NwDatNotes(X, 7)
            Next
            UpdateTdbGrid(tdbListNotes, NwDatNotes)
            tdbListNotes.Visible = True
            ' The list opens on its first line and the update button is shown.
            SetRow(tdbListNotes, 0)
            tdbListNotes.Refresh()
            cmdSNUpdate.Visible = True
            tdbListNotes.Focus()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sends each changed shared flag (GetCustDatQ V=124, MAMc = flag^account^Nid) and reloads the
    ''' lines shared with this account for the invoices (SharedNotesINV).
    ''' </summary>
    Private Sub cmdSNUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSNUpdate.Click
        Dim Doc As New System.Xml.XmlDocument
        Dim ErrMsg As String = String.Empty
        Dim List As System.Xml.XmlNodeList
        Dim S As String
        Try
            Cursor = Cursors.WaitCursor
            ' Ending the open edit first makes the last flag typed appear in the grid cell that
            ' the loop reads.
            tdbListNotes.FinishEditing()
            For X As Integer = 0 To NwDatNotes.UpperBound(1)
                ' Grid row X plus the fixed rows is array row X, so the grid and NwDatNotes must
                ' stay in the same order.
                S = CStr(tdbListNotes.GetData(X + tdbListNotes.Rows.Fixed, 7))
                ' Only flags that differ from column 14 are sent. Updating columns 7 and 14
                ' together means a second press does not send them again.
                If CStr(NwDatNotes(X, 14)) <> S Then
                    NwDatNotes(X, 7) = S
                    NwDatNotes(X, 14) = S
                    ' MAMc is flag^account^Nid. For example, flag 1 on Nid 57 sends "1^", the
                    ' account code, "^57".
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & S & "^" & SYBEMEXCode & "^" & NwDatNotes(X, 13) & "&V=124"
                    ' No document is kept and no error text is collected for these sends.
                    GetRemoteXML(XmlUrl, Nothing, "", 0)
                End If
            Next
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=123"
            ' SharedNotesINV is reloaded only when the V=123 request succeeds. Each row holds the
            ' whole text of one AC line in its single column.
            If GetRemoteXML(XmlUrl, Doc, ErrMsg, 0) Then
                List = Doc.GetElementsByTagName("AC")
                SharedNotesINV.ReDim(0, List.Count - 1, 0, 0)
                For Y As Integer = 0 To List.Count - 1
                    SharedNotesINV(Y, 0) = List(Y).InnerText
                Next
            End If
            ' The message appears even when none of the flags had changed.
            MsgBox("Lines have been updated        ", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdSNQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSNQuit.Click
        Try
            ' Quitting only hides the shared-note frame. NwDatNotes and the grid keep what they
            ' last held.
            fraSharedNote.Visible = False
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A shared flag takes one digit.
    ''' </summary>
    Private Sub tdbListNotes_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles tdbListNotes.SetupEditor
        Try
            ' The shared flag column gets a one-character editor.
            If e.Col = 7 Then CType(tdbListNotes.Editor, TextBox).MaxLength = 1
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A shared flag is 0 (not shared) or 1 (shared).
    ''' </summary>
    Private Sub tdbListNotes_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles tdbListNotes.ValidateEdit
        Try
            ' This check does not look at e.Col, so any edited column in this grid must be "0" or
            ' "1". Cancelling keeps the editor open, and its text is reset to the cell's current
            ' value.
            If tdbListNotes.Editor.Text = "0" Or tdbListNotes.Editor.Text = "1" Then Exit Sub
            MsgBox("Invalid value, please re-enter   ", MsgBoxStyle.Information, "Invalid")
            e.Cancel = True
            tdbListNotes.Editor.Text = CStr(tdbListNotes.GetData(e.Row, e.Col))
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "*** User catalogue ***"

    ''' <summary>
    ''' A make lists its models (from the vehicle list Mf); the engine sizes wait for the model.
    ''' </summary>
    Private Sub lstMake_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMake.SelectedIndexChanged
        Try
            ' Choosing a make empties all three lists below it, so no model, sub-model or engine
            ' size from an earlier make remains.
            If Not Created Then Exit Sub
            lstMod.Items.Clear()
            lstSMod.Items.Clear()
            lstEng.Items.Clear()
            For X As Integer = 0 To Mf.Count - 1
                ' Attribute 0 of each Mf node is matched against the make, ignoring case. Only the
                ' first match is used.
                If UCase(Mf(X).Attributes(0).Value) = UCase(lstMake.Text) Then
                    ' lstMod keeps Md's order: the model's index in lstMod is its node in Md.
                    Md = Mf(X).ChildNodes
                    For Y As Integer = 0 To Md.Count - 1
                        lstMod.Items.Add(Trim(Md(Y).Attributes(0).Value))
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A model lists its sub-models ("sizes~sub-model" entries of its last attribute) and, after
    ''' "(All)", its engine sizes (the "," list of attribute 1).
    ''' </summary>
    Private Sub lstMod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMod.SelectedIndexChanged
        Dim Att As Xml.XmlAttributeCollection
        Dim Y As String
        Try
            ' Nothing is listed before Created is set or while no model is selected.
            If Not Created Or lstMod.SelectedIndex < 0 Then Exit Sub
            Att = Md(lstMod.SelectedIndex).Attributes
            lstSMod.Items.Clear()
            lstEng.Items.Clear()
            lstEng.Items.Add("(All)")
            ' Each "^" part of the last attribute is "sizes~sub-model". For example,
            ' "1.6,2.0~GTI^1.4~SE" lists the sub-models GTI and SE, each only once.
            For X As Integer = 1 To field_max(Att(Att.Count - 1).Value, "^") + 1
                Y = Field(Att(Att.Count - 1).Value, "^", X)
                If Field(Y, "~", 2) <> String.Empty AndAlso Not InList(lstSMod, Trim(Field(Y, "~", 2))) Then lstSMod.Items.Add(Trim(Field(Y, "~", 2)))
            Next
            ' The engine sizes come from attribute 1: each "," item's first "^" part is given one
            ' decimal place, and zero values and duplicates are dropped. For example, "1.6,2"
            ' lists "1.6" and "2.0" after "(All)".
            For X As Integer = 1 To field_max(Att(1).Value, ",") + 1
                Y = Format(Val(Field(Field(Att(1).Value, ",", X), "^", 1)), "0.0")
                If Val(Y) <> 0 AndAlso Not InList(lstEng, Y) Then lstEng.Items.Add(Y)
            Next
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A sub-model narrows the engine sizes to those of its "sizes~sub-model" entry.
    ''' </summary>
    Private Sub lstSMod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSMod.SelectedIndexChanged
        Dim Att As Xml.XmlAttributeCollection
        Dim Y As String
        Try
            ' A sub-model needs its model to be selected, because both are read from the same Md
            ' node.
            If Not Created Or lstSMod.SelectedIndex < 0 Or lstMod.SelectedIndex < 0 Then Exit Sub
            Att = Md(lstMod.SelectedIndex).Attributes
            lstEng.Items.Clear()
            lstEng.Items.Add("(All)")
            For X As Integer = 1 To field_max(Att(Att.Count - 1).Value, "^") + 1
                Y = Field(Att(Att.Count - 1).Value, "^", X)
                ' The first entry whose trimmed sub-model equals the chosen one supplies its ","
                ' sizes, each with one decimal place and without duplicates. For example,
                ' "1.6,2~GTI" gives "1.6" and "2.0".
                If Trim(Field(Y, "~", 2)) = lstSMod.Text Then
                    For Z As Integer = 1 To field_max(Field(Y, "~", 1), ",") + 1
                        If Not InList(lstEng, Format(Val(Field(Field(Y, "~", 1), ",", Z)), "0.0")) Then lstEng.Items.Add(Format(Val(Field(Field(Y, "~", 1), ",", Z)), "0.0"))
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A product group lists its sub-groups (column 2 of the PrsGAr rows whose column 0 is the group).
    ''' </summary>
    Private Sub lstPrgGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPrgGrp.SelectedIndexChanged
        Dim I As Integer
        Try
            If Not Created Then Exit Sub
            lstSubGrp.Items.Clear()
            ' Find searches column 0 from row 0 for the group's text and returns the matching row,
            ' or a negative number when there is none.
            I = PrsGAr.Find(0, 0, lstPrgGrp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            ' The search restarts one row past each match. For example, matches at rows 3, 4 and 9
            ' list their column 2 values in that order.
            While I >= 0
                lstSubGrp.Items.Add(PrsGAr(I, 2))
                ' Once a match is on the last row the loop stops, so Find is never started beyond
                ' the end of PrsGAr.
                If I >= PrsGAr.UpperBound(1) Then Exit While
                I = PrsGAr.Find(I + 1, 0, lstPrgGrp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            End While
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ticking "(All)" ticks every engine size; unticking it clears them.
    ''' </summary>
    Private Sub lstEng_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstEng.ItemCheck
        Try
            ' Only a check on item 0 acts, and only while that item is "(All)". Ticks on the other
            ' items raise ItemCheck again but exit here.
            If e.Index <> 0 OrElse CStr(lstEng.Items(0)) <> "(All)" Then Exit Sub
            For I As Integer = 1 To lstEng.Items.Count - 1
                ' e.NewValue is the state "(All)" is about to take. Its Checked property still
                ' holds the old state at this point.
                lstEng.SetItemChecked(I, e.NewValue = CheckState.Checked)
            Next
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the application entered (AUCD): the vehicle, its years (an open end as 3000), the
    ''' ticked engine sizes, the sub-group's product codes, the part and its supplier and position.
    ''' Each required entry left empty gets its message first.
    ''' </summary>
    Private Sub cmdUserCU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUserCU.Click
        ' Head holds the four HTTP headers as name and value pairs.
        Dim Head(3, 1) As String
        Dim StrX, Engines As String
        Dim Result As String = String.Empty
        Dim ErrStr As String = String.Empty
        Dim PG As String = String.Empty
        Dim SG As String = String.Empty
        Dim I As Integer
        ' The two arrays pair up by position. Entries are checked in this order, and only the
        ' first empty one gets a message and the focus.
        Dim Needs() As Control = {txtModDet, txtPrt, txtSupp, lstMake, lstMod, lstSubGrp}
        Dim NeedNames() As String = {"Model Detail Description", "Part Number", "Supplier Name", "Make", "Model", "Sub Group"}
        Try
            ' The start year must be four characters and numeric. "2000" passes, while "00" and
            ' "20a0" are refused.
            If txtYear.Text.Trim.Length <> 4 Or Not IsNumeric(txtYear.Text) Then
                MsgBox("Start year must be entered in full - example = 2000    ", MsgBoxStyle.Information, "Start Year")
                txtYear.Focus()
                Exit Sub
            End If
            For N As Integer = 0 To Needs.Length - 1
                If Needs(N).Text.Trim = String.Empty Then
                    MsgBox("Please enter a valid " & NeedNames(N) & "    ", MsgBoxStyle.Information, "User Catalogue")
                    Needs(N).Focus()
                    Exit Sub
                End If
            Next
            If lstEng.CheckedItems.Count = 0 Then
                MsgBox("Please Select a valid Engine size    ", MsgBoxStyle.Information, "Engine Size")
                lstEng.Focus()
                Exit Sub
            End If

            ' The first PrsGAr row whose column 2 is the sub-group gives the product code (column
            ' 1) and the sub-group code (column 3). If none is found, both are sent empty.
            I = PrsGAr.Find(0, 2, lstSubGrp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If I >= 0 Then
                PG = PrsGAr(I, 1)
                SG = PrsGAr(I, 3)
            End If
            ' "(All)" is left out of the list. For example, ticking "(All)", "1.6" and "2.0" sends
            ' "1.6,2.0".
            Engines = String.Join(",", lstEng.CheckedItems.Cast(Of Object).Select(Function(x) CStr(x)).Where(Function(x) x <> "(All)"))

            StrX = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbNewLine
            StrX = StrX & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbNewLine
            StrX = StrX & "  <soap:Body>" & vbNewLine
            StrX = StrX & "    <AUCD xmlns=" & Chr(34) & "https://www.partscatalogue.example/services/ACWeb/" & Chr(34) & ">" & vbNewLine
            StrX = StrX & "        <AdminUser>" & XmlText(UserName) & "</AdminUser>" & vbNewLine
            StrX = StrX & "        <AdminPW>" & XmlText(Enc.Encr(Password, False)) & "</AdminPW>" & vbNewLine
            StrX = StrX & "        <Mamcode>" & XmlText(SYBEMEXCode) & "</Mamcode>" & vbNewLine
            StrX = StrX & "        <Manuf>" & XmlText(lstMake.Text) & "</Manuf>" & vbNewLine
            StrX = StrX & "        <Model>" & XmlText(lstMod.Text) & "</Model>" & vbNewLine
            StrX = StrX & "        <SModel>" & XmlText(lstSMod.Text) & "</SModel>" & vbNewLine
            StrX = StrX & "        <ModDesc>" & XmlText(Capitalise(Replace(txtModDet.Text, "&", "amp;"))) & "</ModDesc>" & vbNewLine
            ' Years are sent as the last two digits of each year. For example, 1998 to 2004 gives
            ' "98-04", and an empty end year gives "98-".
            StrX = StrX & "        <Years>" & XmlText(Strings.Right(txtYear.Text, 2) & "-" & Strings.Right(txtEndYr.Text, 2)) & "</Years>" & vbNewLine
            StrX = StrX & "        <styr>" & XmlText(txtYear.Text) & "</styr>" & vbNewLine
            ' An empty end year is sent as 3000, which leaves the application open-ended.
            StrX = StrX & "        <edyr>" & XmlText(If(txtEndYr.Text.Trim = String.Empty, "3000", txtEndYr.Text)) & "</edyr>" & vbNewLine
            ' The eng element is always 0. The ticked sizes travel in xinfo3 instead.
            StrX = StrX & "        <eng>0</eng>" & vbNewLine
            StrX = StrX & "        <prod>" & XmlText(PG) & "</prod>" & vbNewLine
            StrX = StrX & "        <subpg>" & XmlText(SG) & "</subpg>" & vbNewLine
            StrX = StrX & "        <partn>" & XmlText(txtPrt.Text.ToUpper) & "</partn>" & vbNewLine
            StrX = StrX & "        <xinfo1>" & XmlText(Capitalise(txtInfo1.Text)) & "</xinfo1>" & vbNewLine
            ' xinfo2 joins the second info line and the description with "~".
            StrX = StrX & "        <xinfo2>" & XmlText(Capitalise(txtInfo2.Text) & "~" & txtDescription.Text) & "</xinfo2>" & vbNewLine
            StrX = StrX & "        <xinfo3>" & XmlText(Engines) & "</xinfo3>" & vbNewLine
            StrX = StrX & "        <bsupp>" & XmlText(txtSupp.Text) & "</bsupp>" & vbNewLine
            StrX = StrX & "        <proddesc>" & XmlText(cmbPos.Text) & "</proddesc>" & vbNewLine
            StrX = StrX & "    </AUCD>" & vbNewLine
            StrX = StrX & "  </soap:Body>" & vbNewLine
            StrX = StrX & "</soap:Envelope>"

            Head(0, 0) = "Host" : Head(0, 1) = "www.partscatalogue.example"
            Head(1, 0) = "Content-Type" : Head(1, 1) = "text/xml; charset=utf-8"
            ' The length given is the string's character count.
            Head(2, 0) = "Content-Length" : Head(2, 1) = Len(StrX)
            Head(3, 0) = "SOAPAction" : Head(3, 1) = "https://www.partscatalogue.example/services/ACWeb/AUCD"
            ' PostWS returns whether the post succeeded and fills ErrStr otherwise. The error text
            ' is shown for the user to quote.
            If PostWS(StrX, Head, "https://www.partscatalogue.example/ACWeb/acweb.asmx", "POST", Result, ErrStr, Nothing) Then
                MsgBox("User Application update complete.        ", MsgBoxStyle.Information, "Update")
            Else
                MsgBox("Please contact SYBEMEX Technical Support and quote : User Application Update. " & ErrStr, MsgBoxStyle.OkOnly)
            End If
            ' The entries are not cleared after sending, so the next application can reuse any of
            ' them.
            lstMake.Focus()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' One list filter at a time: the lines whose sub-group, make, model or part is the one chosen
    ''' go to NwDatTMP and the grid shows them ("(All)" shows NwDat); the other filters clear.
    ''' </summary>
    Private Sub ListFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      cmbLSub.SelectedIndexChanged, cmbLMake.SelectedIndexChanged, cmbLMod.SelectedIndexChanged, cmblPart.SelectedIndexChanged
        ' Each filter pairs with a column of NwDat: sub-group 0, make 1, model 2 and part 9.
        ' NewIndex shifts these once column 15 has moved, so for example part 9 becomes 10.
        Dim Filters() As ComboBox = {cmbLSub, cmbLMake, cmbLMod, cmblPart}
        Dim Cols() As Byte = {0, 1, 2, 9}
        Dim Col As Byte = NewIndex(Cols(Array.IndexOf(Filters, sender)))
        Try
            ' Clearing the other filters raises their own events. GettingData, together with their
            ' index now being -1, makes those events exit here.
            If Not Created Or GettingData Or sender.SelectedIndex < 0 Then Exit Sub
            GettingData = True
            For Each Other As ComboBox In Filters
                If Other IsNot sender Then Other.SelectedIndex = -1
            Next
            NwDatTMP.Clear()
            ' NwDatTMP is emptied to zero rows and 21 columns, then filled with the lines that
            ' match.
            NwDatTMP.ReDim(0, -1, 0, 20)
            For I As Integer = 0 To NwDat.UpperBound(1)
                ' "(All)" copies nothing and shows NwDat itself. Otherwise the match is exact,
                ' ignoring case.
                If sender.Text <> "(All)" And CStr(NwDat(I, Col)) = sender.Text Then
                    NwDatTMP.AppendRows(1)
                    For C As Integer = 0 To NwDat.UpperBound(2)
                        NwDatTMP(NwDatTMP.UpperBound(1), C) = NwDat(I, C)
                    Next
                End If
            Next
            UpdateTdbGrid(tdbList, If(sender.Text = "(All)", NwDat, NwDatTMP))
            tdbList.Refresh()
            SetRow(tdbList, 0)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' The Finally block clears GettingData even after an error, so the filters keep
            ' working.
            GettingData = False
        End Try
    End Sub

    ''' <summary>
    ''' The list opens on its first line.
    ''' </summary>
    Private Sub tdbList_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbList.Enter
        Try
            ' If no data row is current when focus arrives, row 0 is selected.
            If tdbList.Row < tdbList.Rows.Fixed Then SetRow(tdbList, 0)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A line's shared flag is 0 or 1; a valid change is kept in NwDat for cmdUShared.
    ''' </summary>
    Private Sub tdbList_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles tdbList.ValidateEdit
        Try
            ' The shared flag sits at NewIndex(15), which is column 5 once the columns have moved.
            If e.Col <> NewIndex(15) Or e.Row < tdbList.Rows.Fixed Then Exit Sub
            If tdbList.Editor.Text <> "0" And tdbList.Editor.Text <> "1" Then
                MsgBox("Invalid value, please re-enter   ", MsgBoxStyle.Information, "Invalid")
                e.Cancel = True
                Exit Sub
            End If
            ' A valid flag goes straight into NwDat, and cmdUShared_Click compares it there
            ' against its copy.
            NwDat(GetRow(tdbList), NewIndex(15)) = tdbList.Editor.Text
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends each changed shared flag (GetCustDatQ V=122, MAMc = account^Nid^flag) and lists the
    ''' lines again.
    ''' </summary>
    Private Sub cmdUShared_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUShared.Click
        Try
            tdbList.FinishEditing()
            For I As Integer = 0 To NwDat.UpperBound(1)
                ' A line is sent only when its flag (NewIndex(15)) differs from the copy at
                ' NewIndex(16).
                If CStr(NwDat(I, NewIndex(15))) <> CStr(NwDat(I, NewIndex(16))) Then
                    ' MAMc is account^Nid^flag, with the Nid from NewIndex(14). The field order
                    ' differs from the flag^account^Nid order that V=124 uses.
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "^" & NwDat(I, NewIndex(14)) & "^" & NwDat(I, NewIndex(15)) & "&V=122"
                    GetRemoteXML(XmlUrl, Nothing, "", 0)
                End If
            Next
            MsgBox("Lines have been updated        ", MsgBoxStyle.Information, "Updated")
            ' Clicking cmdGetList reloads the list from the service once every change has been
            ' sent.
            cmdGetList.PerformClick()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

End Class
End Namespace
