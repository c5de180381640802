' Fills and drives a details form: callers set the write-only properties before showing it, and
' those setters load labels, the VRMGrid and grdPref grids and the VehDetailsSet, UseVrmGrid and
' ScrType flags. The Load handler then reads a per-PC file into the contact fields, adjusts labels
' by customer code, and blanks the vehicle labels unless xVehDetails ran first. KeyDown maps
' function keys to toolbar buttons according to which frame is visible. The delete handlers send
' their requests through GetRemoteXML and then refresh or report. With Option Compare Text, every
' = and Strings.Left comparison below ignores case, so "eps" matches "EPS".
Option Compare Text

Namespace Dalnoren
Partial Public Class FrmLogDetails
	Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Windows Form Designer generated code "

#End Region

#Region "*** SET Properties ***"

	Public WriteOnly Property xCatM() As Boolean
		Set(ByVal Value As Boolean)
			Try
				If Value Then
					caption = "Catalogue notes maintenance"
				End If
			Catch ex As Exception
				' Each handler reports its errors through E7000 with the module name plus the
				' current method name, and the exception is not rethrown.
				E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			End Try
		End Set
	End Property

	Public WriteOnly Property xRegN() As String
		Set(ByVal vNewValue As String)
			Try
				lblVrm.Text = vNewValue
			Catch ex As Exception
				E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			End Try
		End Set
	End Property

	Public WriteOnly Property xDataDetails() As String
		Set(ByVal vNewValue As String)
			Dim vCat	As String
			Try
				If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    ' The value is split on "*": field 1 holds the preference data, field 2 the
                    ' catalogue values, field 3 the product group and field 4 the ECP number,
                    ' which is used only for the EPS and ECPL codes.
                    ECPNum = Field(vNewValue, "*", 4)
					Label38.Visible = True
                    Label39.Visible = True
                    Label39.Text = Field(vNewValue, "*", 4)
				End If
                PrdGp = Field(vNewValue, "*", 3)
				vCat = Field(vNewValue, "*", 2)
				' vNewValue is reused from here on, so later reads see only the first "*" field.
				vNewValue = Field(vNewValue, "*", 1)


				TmpAr = xArrayCOM.newXArrayDB()
				DatAr = xArrayCOM.newXArrayDB()
				TmpAr.Clear()
				DatAr.Clear()
                ' Sizes TmpAr to 20 rows and 2 columns, but only rows 0 to 4 are filled below.
                TmpAr.ReDim(0, 19, 0, 1)
				' If the catalogue part is blank, the grid shows VrmDets instead of TmpAr.
				If Trim(vCat) <> String.Empty Then
					' Each of the five "^" catalogue values goes into its own row, with "1" in the
					' second column.
					TmpAr(0, 0) = Field(vCat, "^", 1)
					TmpAr(0, 1) = "1"

					TmpAr(1, 0) = Field(vCat, "^", 2)
					TmpAr(1, 1) = "1"

					TmpAr(2, 0) = Field(vCat, "^", 3)
					TmpAr(2, 1) = "1"

					TmpAr(3, 0) = Field(vCat, "^", 4)
					TmpAr(3, 1) = "1"

					TmpAr(4, 0) = Field(vCat, "^", 5)
					TmpAr(4, 1) = "1"

					UpdateTdbGrid(VRMGrid, TmpAr)
				Else 
					UpdateTdbGrid(VRMGrid, VrmDets)
				End If

				' DatAr is one row of five columns; a sixth "^" field goes to lblSecCode, so
				' "a^b^c^d^e^S" gives the row a to e and the label S.
				DatAr.ReDim(0, 0, 0, 4)
				If Trim(vNewValue) <> String.Empty Then
					DatAr(0, 0) = Field(vNewValue, "^", 1)
					DatAr(0, 1) = Field(vNewValue, "^", 2)
					DatAr(0, 2) = Field(vNewValue, "^", 3)
					DatAr(0, 3) = Field(vNewValue, "^", 4)
					DatAr(0, 4) = Field(vNewValue, "^", 5)
					lblSecCode.Text = Field(vNewValue, "^", 6)
				End If

				' grdPref is refreshed even when the preference part is blank, in which case DatAr
				' keeps its empty row.
				UpdateTdbGrid(grdPref, DatAr)

			Catch ex As Exception
				E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			End Try
		End Set
    End Property

    Public WriteOnly Property xShowNotes() As Boolean
        Set(ByVal Value As Boolean)
            Try
                If Value Then
                    caption = "Catalogue Notes"
                End If
            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property

    Public WriteOnly Property xUseVrm() As Boolean
        Set(ByVal vNewValue As Boolean)
            Try
                ' The flag is cleared first so that setting False undoes an earlier True; the
                ' grid's DrawMode is left as it is in that case.
                UseVrmGrid = False
                If vNewValue Then
                    VRMGrid.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                    UseVrmGrid = True
                End If
            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property

	Public WriteOnly Property xVehDetails() As String
		Set(ByVal vNewValue As String)
			Try
				VehDetailsSet = True
				' Reads five "^" fields in order: make, model, sub-model, engine and year.
				lblMake.Text = Field(vNewValue, "^", 1)
				lblModel.Text = Field(vNewValue, "^", 2)
				lblSModel.Text = Field(vNewValue, "^", 3)
				lblEngS.Text = Field(vNewValue, "^", 4)
				txtYr.Text = Field(vNewValue, "^", 5)
				' A blank sub-model disables chkSubModel, and nothing in this setter enables it
				' again.
				If lblSModel.Text.Trim = String.Empty Then chkSubModel.Enabled = False
			Catch ex As Exception
				E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			End Try
		End Set
	End Property

	Public WriteOnly Property xWhichScreen() As Integer
		Set(ByVal vNewValue As Integer)
			Try
				' ScrType is read by the Activated handler to decide whether the contact field
				' takes focus.
				ScrType = vNewValue
			Catch ex As Exception
				E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			End Try
		End Set
	End Property

#End Region

#Region "*** LOAD ***"

	Private Sub FrmLogDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim vrl As System.IO.StreamReader
		Dim ctry As String
		Try
			CreateControlarrays()

			lblCustId.Text = SYBEMEXCode
			lblOpcode.Text = Oper
			UseFilterData = False

			If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
				Label24.Text = Replace(Label24.Text, "SYBEMEX", "Prileria")
			End If

			If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then   '8.01.001
                lblOpcode.Text = PCname
				Label24.Text = " We may need to contact you regarding your query."
				lblMain.Text = "         User Details"
            End If

            ' The per-PC file is named from Path, "cd" and PCname, and only its first line is
            ' read, as "^" fields.
            If System.IO.File.Exists(Path & "cd" & PCname) Then
                vrl = OpenReader(Path & "cd" & PCname)
                ctry = vrl.ReadLine
                txtCConn.Text = Field(ctry, "^", 1)
                txtCCno.Text = Field(ctry, "^", 2)
                txtCemail.Text = Field(ctry, "^", 3)
                ' Field 3 fills both the email box and txtCustc.
                txtCustc.Text = Field(ctry, "^", 3)
                ' Only these four codes take the branch from field 4 of the file.
                If SYBEMEXCode = "EPS" _
                        Or SYBEMEXCode = "ECPL" _
                         Or SYBEMEXCode = "UPART" _
                          Or SYBEMEXCode = "UPARTE" Then   '9.0
                    txtBranch.Text = Field(ctry, "^", 4)
                End If
                CloseReader(vrl, True)
            ElseIf SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Then
                txtCConn.Text = PCname
            End If

            ' Any code starting with UPART then overwrites txtBranch with Branch, so a branch read
            ' from the file for UPART or UPARTE does not last.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then txtBranch.Text = Branch    '7.23

			SetScreen()
			CentreMe(Me)
			Prileriaise(Me)
			' VehDetailsSet is true only if xVehDetails ran before Load; otherwise the designer
			' text in these labels is cleared.
			If VehDetailsSet = False Then
				lblMake.Text = String.Empty
				lblModel.Text = String.Empty
				lblSModel.Text = String.Empty
				lblEngS.Text = String.Empty
			End If

			If Trim(SharedNotes) <> String.Empty Then cmdSharedLines.Visible = True

		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		Finally
			' Called again in Finally so that a reader opened before an exception is still passed
			' to CloseReader.
			CloseReader(vrl, False)
		End Try
	End Sub

	Private Sub FrmLogDetails_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		Try
			' Focus goes to the contact box only for screen types 0, 3 and 5, and only while
			' frmDataLog is showing.
			If (ScrType = 3 _
			  Or ScrType = 0 _
			    Or ScrType = 5) _
				 AndAlso frmDataLog.Visible Then txtCConn.Focus()
		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub FrmLogDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Try
			Select Case e.KeyCode
				Case Keys.Escape
					Dispose()
				Case Keys.F1
					If cmdHelp.Visible And cmdHelp.Enabled Then cmdHelp.PerformClick()
				Case Keys.F2
					' With frmUCAT open, F2 runs cmdUserCU when the list is hidden and cmdGetList
					' when it is shown; otherwise it sends, unless frmDataLog is showing.
					If frmUCAT.Visible Then
						If cmdUserCU.Enabled And Not frmList.Visible Then
							cmdUserCU.PerformClick()
						ElseIf frmList.Visible Then
							cmdGetList.PerformClick()
						End If
					ElseIf cmdSend.Enabled And Not frmDataLog.Visible Then
						cmdSend.PerformClick()
					End If
				Case Keys.F3
					If frmPword.Visible Then
						cmdCancel.PerformClick()
					ElseIf frmCatM.Visible Then
						CmdDisplay.PerformClick()
					ElseIf frmUCAT.Visible Then
						If frmList.Visible Then
							If cmdDelUC.Visible Then cmdDelUC.PerformClick()
						Else
							cmdClear.PerformClick()
						End If
					End If
				Case Keys.F4
					If frmPword.Visible Then
						cmdOk.PerformClick()
					ElseIf cmdDelNote.Enabled And Me.Text = "Catalogue notes maintenance" Then
						cmdDelNote.PerformClick()
					ElseIf frmUCAT.Visible And Not frmList.Visible Then
						cmdList.PerformClick()
					End If
					' The key press is suppressed for every F4, even when no button fires.
					e.SuppressKeyPress = True
				Case Keys.F5
					If frmDataLog.Visible Then
						cmdNext.PerformClick()
					ElseIf frmFback.Visible Then
						cmdFbackNext.PerformClick()
					End If
				Case Keys.F6
					If frmUCAT.Visible Then cmdSharedLines.PerformClick()
				Case Keys.F7
					If frmList.Visible And cmdUShared.Visible Then cmdUShared.PerformClick()
				Case Keys.F8
					If frmCatM.Visible Then
						If cmdSharedNotes.Enabled And cmdSharedNotes.Visible Then cmdSharedNotes.PerformClick()
					End If
			End Select
		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub
	Private Sub FrmLogDetails_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Try
			Dispose()
		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

#End Region

#Region "*** Visible Changed ***"

	Private Sub Cmd_VisibleChanged(ByVal sender As System.Windows.Forms.ToolStripButton, ByVal e As System.EventArgs) Handles cmdQuit.VisibleChanged, _
	  cmdHelp.VisibleChanged, _
	   cmdSend.VisibleChanged, _
	    cmdSharedNotes.VisibleChanged, _
		 cmdDelUC.VisibleChanged, _
		 cmdClear.VisibleChanged, _
		  cmdSharedLines.VisibleChanged, _
		   cmdListQ.VisibleChanged, _
			cmdUcatQ.VisibleChanged, _
			 cmdGetList.VisibleChanged, _
			  cmdDelNote.VisibleChanged, _
			   cmdUShared.VisibleChanged, _
				CmdDisplay.VisibleChanged, _
				 cmdSNQuit.VisibleChanged, _
				  cmdSNDisplay.VisibleChanged, _
				   cmdSNUpdate.VisibleChanged, _
				    cmdList.VisibleChanged, _
					 cmdUserCU.VisibleChanged
		Try
			' Skips changes made while the form is still being built.
			If Not Created Then Exit Sub
			Dim par As ToolStrip = sender.GetCurrentParent
			Dim i As Integer = par.Items.IndexOf(sender)
			' The item just after the sender on the same ToolStrip takes the sender's visibility,
			' so each listed button must have a following item; otherwise the index is out of
			' range and E7000 reports it.
			par.Items(i + 1).Visible = par.Items(i).Visible
		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

#End Region

#Region "*** cmd Clicks ***"

	Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		Try
			Close()
		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
		Try
			lstMod.Items.Clear()
			lstSMod.Items.Clear()
			' Setting index 0 needs lstPrgGrp to hold at least one item, or it throws.
			lstPrgGrp.SelectedIndex = 0
			lstEng.Items.Clear()
			txtYear.Text = String.Empty

            txtEndYr.Text = String.Empty

			txtModDet.Text = String.Empty
			txtPrt.Text = String.Empty
			txtSupp.Text = String.Empty

			txtInfo1.Text = String.Empty
			txtInfo2.Text = String.Empty
			txtInfo3.Text = String.Empty


			lstMake.Focus()

		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

    Private Sub cmdDelNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelNote.Click
        Try
            ' DefaultButton2 makes No the default answer for the delete confirmation.
            If MsgBox("Are you sure you want to delete all notes that are marked as Obsolete?   (status flag = 2)   ", _
                      MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                      "Delete notes") = MsgBoxResult.No Then Exit Sub
            Cursor = Cursors.WaitCursor
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                      "&Password=" & Enc.Encr(Password, False) & _
                       "&MAMc=" & SYBEMEXCode & _
                        "&V=7"
            ' The reply is discarded, and the success message appears whenever no exception is
            ' raised.
            GetRemoteXML(XmlUrl, Nothing, "", 0)
            Cursor = Cursors.Default
            MsgBox("All Obsolete Catalogue notes have been deleted.            ", _
                   MsgBoxStyle.Information, "Delete notes")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

	Private Sub cmdDelUC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelUC.Click
		Dim Cntr As Integer

		Try
			If tdbList.Row < 0 Then Exit Sub

			UseFilterData = False
            ' Any of the four list filters holding a value other than blank or "(All)" switches
            ' the row source to NwDatTMP; for example, with only cmbLMake set to "(All)" and the
            ' rest blank, NwDat is used.
            If cmbLSub.Text <> String.Empty And cmbLSub.Text <> "(All)" Then UseFilterData = True
            If cmbLMake.Text <> String.Empty And cmbLMake.Text <> "(All)" Then UseFilterData = True
            If cmbLMod.Text <> String.Empty And cmbLMod.Text <> "(All)" Then UseFilterData = True
            If cmblPart.Text <> String.Empty And cmblPart.Text <> "(All)" Then UseFilterData = True

            If MsgBox("Are you sure you want to delete the selected items?       ", _
                 MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete Lines") = vbNo Then
                Exit Sub
            End If

			Cursor = System.Windows.Forms.Cursors.WaitCursor
			frmList.Enabled = False

			' One UpTm request is sent per selected row, using the column at NewIndex(14) of the
			' row found by DataIndex.
			For Cntr = 0 To tdbList.Rows.Selected.Count - 1
				If UseFilterData Then
					XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & NwDatTMP(tdbList.Rows.Selected(Cntr).DataIndex, NewIndex(14)) & "&Mchn=" & "USERC"
				Else
					XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & NwDat(tdbList.Rows.Selected(Cntr).DataIndex, NewIndex(14)) & "&Mchn=" & "USERC"
				End If
				GetRemoteXML(XmlUrl, Nothing, "", 0)
			Next

			frmList.Enabled = True
			' Reloads the list so the deleted lines disappear; Finally re-enables frmList even if
			' a request fails partway.
			cmdGetList.PerformClick()

		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		Finally
			frmList.Enabled = True
			Cursor = System.Windows.Forms.Cursors.Default
		End Try

	End Sub

	Private Sub CmdDisplay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDisplay.Click
		Try
			' FiltAr is cleared before GetNotes runs.
			FiltAr = False
			GetNotes()
			' The filter combos are revealed only on the first display; after that, only the notes
			' are reloaded.
			If cmbMake.Visible Then Exit Sub
			cmbMake.Visible = True
			cmbPrgp.Visible = True
			cmbPrt.Visible = True
			cmbSec.Visible = True
            cmbStatus.Visible = True

		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

#End Region

End Class
End Namespace
