Option Compare Text

Namespace Dalnoren
Partial Public Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub SetScreen()

        Try
            ' Row height is set for every grid before branching, so all screen types share it.
            grdPref.Rows.DefaultSize = 17
            VRMGrid.Rows.DefaultSize = 17
            tdbList.Rows.DefaultSize = 17
            TdbNotes.Rows.DefaultSize = 17
            tdbListNotes.Rows.DefaultSize = 17

            ' Any value outside 0 to 6 matches no case and leaves only the row heights set.
            Select Case ScrType
                Case 0  'VRM Log

                    '--------------------------------------------------
                    'KEY FORM PROPERTIES TO SET WHEN MAKING ENHANCEMENTS
                    '--------------------------------------------------
                    If caption = String.Empty Then
                        Me.Text = "Log VRM Detail"
                    Else
                        Me.Text = caption
                    End If


                    '--------------------------------------------------------------------
                    Label5.Text = SYBEMEXCode
                    grdPref.Visible = False
                    txtDataLog.Enabled = False
                    cmbQuery.Enabled = False

                    frmDataLog.BorderStyle = BorderStyle.None
                    frmDataLog.Visible = True
                    frmDataLog.Top = TwipIt(225)
                    frmDataLog.Left = TwipIt(60)
                    FrmData.Visible = True
                    frmDataLog.BringToFront()
                    cmdSend.Visible = False
                    CmdDisplay.Visible = False
                    ' Option Compare Text makes these customer-code comparisons case-insensitive,
                    ' so "eps" also matches.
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
                    FrmData.Visible = True
                    FrmData.Top = 0
                    FrmData.Left = 0
                    FrmData.BringToFront()
                    CmdDisplay.Visible = False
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

                    ' Fresh arrays and cleared flags mean the note comment is read from NoteAr
                    ' until a filter sets FiltAr.
                    NoteAr = xArrayCOM.newXArrayDB()
                    TNoteAr = xArrayCOM.newXArrayDB()
                    FiltAr = False
                    FiltRun = False
                    ToolStrip1.Visible = False
                    cmdQuit.Visible = False
                    cmdHelp.Visible = False
                    CmdDisplay.Visible = False
                    FrmData.Visible = False
                    frmCatM.Visible = False
                    Me.Height = TwipIt(8700)
                    Me.Width = TwipIt(12225)
                    ' These customer codes get a wider form and notes grid, with the last column
                    ' stretched to fill the extra width.
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                        Me.Width = TwipIt(13000)
                        frmCatM.Width = TwipIt(12900)
                        TdbNotes.Width = TwipIt(12890)
                        TdbNotes.ExtendLastCol = True
                    End If
                    ToolStrip1.Top = TwipIt(7250)
                    TdbNotes.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw

                    '--------------------------------------------------------------------
                    cmdSend.Visible = False
                    ' "(All)" must be item 0, because SelectedIndex 0 below selects it as the
                    ' default status.
                    cmbStat.Items.Add("(All)")
                    cmbStat.Items.Add("0")
                    cmbStat.Items.Add("1")
                    cmbStat.Items.Add("2")
                    cmbStat.SelectedIndex = 0

                    ' The list is cleared first so only "(All)" and the current PrgAr entries
                    ' appear.
                    cmbSubgrp.Items.Clear()
                    cmbSubgrp.Items.Add("(All)")
                    For indx As Integer = 0 To UBound(PrgAr)
                        ' Adds only the first "^"-separated field of each PrgAr entry.
                        cmbSubgrp.Items.Add(field(PrgAr(indx), "^", 1))
                    Next
                    cmbSubgrp.SelectedIndex = 0
                    ' cmbNType must already hold at least one item. Otherwise setting index 0
                    ' throws, and the error is passed to E7000.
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
                    ' EPS and ECPL also show Label38 and Label39, which the UPART codes below do
                    ' not.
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
                    ' Strings.Left returns the whole string when it is shorter than four
                    ' characters, so only codes starting with "APLL" add the Price query and hide
                    ' feedback.
                    If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                        cmbQuery.Items.Add("Price")
                        frmFback.Visible = False
                        ScrType = 3
                    End If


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
                    ' Adds column 0 of each VehMdAr row, from 0 through the upper bound of
                    ' dimension 1.
                    For Jndx As Integer = 0 To VehMdAr.UpperBound(1)
                        lstMake.Items.Add(VehMdAr(Jndx, 0))
                    Next Jndx
                    lstPrgGrp.Items.Clear()
                    cmbPos.Items.Clear()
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
                    ' ProdGroup fills lstPrgGrp after it was cleared above.
                    ProdGroup(lstPrgGrp)
                    Me.Width = TwipIt(12225)
                    ' ListBox mode lets the user select whole rows in tdbList.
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

                Case 6  'Catalogue Feedback
                    frmFback.Top = 0
                    frmFback.Left = 0
                    frmFback.Visible = True
                    frmFback.BringToFront()
            End Select

        Catch ex As Exception
            ' An exception stops setup at the failing step, so the controls after it keep their
            ' designer state.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)

        End Try

    End Sub

    Private Function InValidYearRange(ByVal value As String) As Boolean
        ' Starts as invalid and also stays True if an exception is caught, so only a fully checked
        ' range returns False.
        Dim InderRange As Boolean = True
        Try

            ' The editor text must split on "-" into two parts of exactly four characters each.
            ' For example, "1998-2004" passes.
            If Len(field(TdbNotes.Editor.Text, "-", 1)) = 4 And Len(field(TdbNotes.Editor.Text, "-", 2)) = 4 Then
                ' Each part must also read as a four-digit number. Leading zeros or text make it
                ' fail: "0998" gives 998, which has only three digits.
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
            ' Only message 1 copies the comment into txtUComm; other ids are ignored.
            If MsgId = 1 Then
                ' While a filter is applied, grid rows index the filtered array TNoteAr. Reading
                ' NoteAr instead would show the comment from the wrong note.
                If FiltAr Then
                    ' Column 12 holds the user comment for the current grid row.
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
        ' Set before the Try so an exception still returns the unmapped index.
        NewIndex = Index

        Try

            ' Only user catalogue details (type 4) with moved columns remaps. Index 15 becomes 5,
            ' and 5 to 14 each shift up one, so 7 gives 8 and 14 gives 15. Indexes below 5 or
            ' above 15 pass through unchanged.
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

End Class
End Namespace
