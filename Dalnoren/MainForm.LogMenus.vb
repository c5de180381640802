Option Compare Text


Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ' class name

	' user logging specific functions open log details form and pass details
	Private Sub mnuLogCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogCat.Click


		Try
            ' used for logging user parts selections
            Dim AreStr As String = String.Empty
            Dim LogLn As String ' the whole line for logging

            Dim AreStr2 As String = String.Empty
			Dim iResponse As Integer
			Dim LogForm As FrmLogDetails

			' If a log details form is already open, it is brought forward with the details it
			' already holds and nothing new is built.
			LogForm = CType(FindFormByName("FrmLogDetails"), FrmLogDetails)
			If Not LogForm Is Nothing Then
				LogForm.Show()
                Exit Sub
            End If

			' as a form may be active waiting for the log to be called from the main form and the partsgrid will then 
			' have a different cursor row and set of data
            iResponse = PrsGAr.Find(0, 3, lblInfo.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            ' When lblInfo.Text is not found in column 3, Find returns a negative value and the
            ' answer section stays empty.
            If iResponse >= 0 Then AreStr2 = PrsGAr(iResponse, 0)

            LogForm = New FrmLogDetails()
			LogForm.xWhichScreen = 1

			' With a registration, only xRegN is set and the vehicle section is empty, giving
			' "part**answer".
			If Trim(VrmDets(0, 0)) = String.Empty Then
                ' use details from search form as no actual vrm 
                AreStr = cmbMake.Text & "^" & cmbMod.Text
                ' The sub-model is added only when present, so the field count varies, e.g.
                ' Make^Model^Engine^Year versus five fields with a sub-model.
                If cmbSubMod.Text.Trim <> String.Empty Then AreStr = AreStr & "^" & cmbSubMod.Text.Trim
                AreStr = AreStr & "^" & cmbEng.Text.Trim
				AreStr = AreStr & "^" & cmbYear.Text.Trim
			Else
                LogForm.xRegN = cmbVrmLast.Text.Trim ' VrmDets(0) vrm entered or last 3 search in form
			End If
			LogForm.xShowNotes = True


			' The column logged after column 7 is 32, or 37 when RunLarge is set.
			Dim fn As Integer = 32
			If RunLarge Then fn = 37
			If VRMGrid.Visible Then
				LogForm.xUseVrm = True
			Else
				LogForm.xUseVrm = False
			End If


			' When filtered, TmpGrd rows match the grid cursor instead of PrtGrd rows.
			If FiltArray = True Then

                ' Asterisks are stripped from the part text because "*" separates the sections of
                ' LogLn: part fields*vehicle*answer.
                LogLn = Replace(TmpGrd(GetRow(tdbParts), 1), "*", String.Empty) & "^" & TmpGrd(GetRow(tdbParts), 2) & "^" & TmpGrd(GetRow(tdbParts), 3) & "^" & TmpGrd(GetRow(tdbParts), 4) & "^" & TmpGrd(GetRow(tdbParts), 7) & "^" & TmpGrd(GetRow(tdbParts), fn)
                LogLn = LogLn & "*" & AreStr & "*" & AreStr2 ' vehicle details and price question &  answer start 
                LogForm.xDataDetails = LogLn ' part and vehicle details 
			Else
				' The "DATA UPDATED TODAY" banner row is never logged; xDataDetails is then left
				' unset.
				If PrtGrd(GetRow(tdbParts), 1) <> "                                  DATA UPDATED TODAY" Then
                    LogLn = PrtGrd(GetRow(tdbParts), 1) & "^" & PrtGrd(GetRow(tdbParts), 2) & "^" & PrtGrd(GetRow(tdbParts), 3) & "^" & PrtGrd(GetRow(tdbParts), 4) & "^" & PrtGrd(GetRow(tdbParts), 7) & "^" & PrtGrd(GetRow(tdbParts), fn)
                    LogLn = LogLn & "*" & AreStr & "*" & AreStr2 ' vehicle details and price question &  answer start 
                    LogForm.xDataDetails = LogLn ' part and vehicle details 
				End If

            End If
            '  already set the log details - so cursor row and orig grid val match
            LogForm.xVehDetails = cmbMake.Text & "^" & cmbMod.Text & "^" & cmbSubMod.Text & "^" & cmbEng.Text & "^" & cmbYear.Text

			' Modal, so the grid is re-enabled and refocused only after the log form closes.
			LogForm.ShowDialog()

			If tdbParts.Enabled = False Then tdbParts.Enabled = True
			tdbParts.Focus()

		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		End Try

	End Sub

	''' <summary>
	''' Lets other code run the data logging as if the menu item had been clicked.
	''' </summary>
	Sub Click_mnuLogData()
		Try
			mnuLogData_Click(mnuLogData, New System.EventArgs())

		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		End Try

	End Sub
	Private Sub mnuLogData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLogData.Click
		Try 
            ' used for logging user parts selections 
            Dim AreStr As String = String.Empty
            Dim LogLn As String = String.Empty ' the whole line for logging

            Dim AreStr2 As String = String.Empty
			Dim iResponse As Integer
			Dim LogForm As New FrmLogDetails()


			iResponse = PrsGAr.Find(0, 3, lblInfo.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If iResponse >= 0 Then AreStr2 = PrsGAr(iResponse, 0)

			LogForm.xWhichScreen = 3


			If Trim(VrmDets(0, 0)) = String.Empty Then
                ' use details from search form as no actual vrm 
                AreStr = cmbMake.Text & "^" & cmbMod.Text
                If cmbSubMod.Text.Trim <> String.Empty Then AreStr = AreStr & "^" & cmbSubMod.Text.Trim
                AreStr = AreStr & "^" & cmbEng.Text.Trim
				AreStr = AreStr & "^" & cmbYear.Text.Trim
			Else
                LogForm.xRegN = cmbVrmLast.Text.Trim ' VrmDets(0) vrm entered or last 3 search in form
			End If

			If VRMGrid.Visible Then
				LogForm.xUseVrm = True
			Else
				LogForm.xUseVrm = False
			End If

			Dim fn As Integer = 32
			If RunLarge Then fn = 37


			If FiltArray = True Then
				' If the cursor row is beyond TmpGrd, the part section is empty and the line
				' starts with "*".
				If GetRow(tdbParts) <= TmpGrd.UpperBound(1) Then
                    LogLn = TmpGrd(GetRow(tdbParts), 1) & "^" & TmpGrd(GetRow(tdbParts), 2) & "^" & TmpGrd(GetRow(tdbParts), 3) & "^" & TmpGrd(GetRow(tdbParts), 4) & "^" & TmpGrd(GetRow(tdbParts), 7) & "^" & TmpGrd(GetRow(tdbParts), fn) & "^" & TmpGrd(GetRow(tdbParts), 8)
                End If
                LogLn = LogLn & "*" & AreStr & "*" & AreStr2 & "*"
				' Column 56 is appended after the trailing "*" only when TmpGrd has more than one
				' row and holds the cursor row.
				If TmpGrd.UpperBound(1) > 0 AndAlso GetRow(tdbParts) <= TmpGrd.UpperBound(1) Then LogLn = LogLn & TmpGrd(GetRow(tdbParts), 56)

				LogForm.xDataDetails = LogLn
			Else
                LogLn = PrtGrd(GetRow(tdbParts), 1) & "^" & PrtGrd(GetRow(tdbParts), 2) & "^" & PrtGrd(GetRow(tdbParts), 3) & "^" & PrtGrd(GetRow(tdbParts), 4) & "^" & PrtGrd(GetRow(tdbParts), 7) & "^" & PrtGrd(GetRow(tdbParts), fn)
                LogLn = LogLn & "*" & AreStr & "*" & AreStr2 & "*" & PrtGrd(GetRow(tdbParts), 56) ' vehicle details and price question &  answer start 
                LogForm.xDataDetails = LogLn ' part and vehicle details 
			End If

            LogForm.xVehDetails = cmbMake.Text & "^" & cmbMod.Text & "^" & cmbSubMod.Text & "^" & cmbEng.Text & "^" & cmbYear.Text
            ' Modeless, so this log form can stay open while the main form is used.
            LogForm.Show()
			If tdbParts.Enabled = False Then tdbParts.Enabled = True
			tdbParts.Focus()

		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		End Try

	End Sub

	Private Sub mnuLogVrm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogVrm.Click

		Try ' do the logging
			Dim VehStr As String
			Dim LogForm As New FrmLogDetails()


			' Twelve "^"-separated fields, the engine size suffixed as in "1598 cc", ending with
			' the registration from cmbVrmLast.
			VehStr = UCase(VrmC.Make) & "^" _
			  & VrmC.Model & "^" _
			  & UCase(Capitalise(VrmC.Fuel)) & "^" _
			  & VrmC.OrEngSize & " cc" & "^" _
			  & Capitalise(VrmC.Transmission) & "^" _
			  & VrmC.EngineNo & "^" _
			  & VrmC.VIN & "^" _
			  & VrmC.YOM & "^" _
			  & Capitalise(VrmC.DoorPlan) & "^" _
			  & VrmC.FirstReg & "^" _
			  & Capitalise(VrmC.Colour) & "^" _
			  & cmbVrmLast.Text

			LogForm.xWhichScreen = 1
			LogForm.xDataDetails = VehStr

			LogForm.ShowDialog()

		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		End Try

	End Sub

	' parts specific functions

	Private Sub mnuLost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLost.Click
		Try

			Dim FSec As New FrmSecUpdate()
			' The update screen gets a reference to this form.
			FSec._MainForm = CType(Me, MainForm)
			FSec.xWhichScreen = 4
			FSec.ShowDialog()

			If tdbParts.Enabled = False Then tdbParts.Enabled = True
			tdbParts.Focus()

		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		End Try

	End Sub

	' setup specific functions
	Private Sub mnuMultiSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMultiSelect.Click
		Try
			Dim FrmMultiSel As New frmMultiSelect

			FrmMultiSel.ShowDialog()


		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		End Try

	End Sub
	Private Sub mnuParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParam.Click
		Try
			Dim FSet As New frmParamMaintenance

			' display password control and wait for result
			DisplayPasswordFrame()

			' Pumping messages keeps the password panel responsive while this handler waits; Pwok
			' is only read once the panel is hidden.
			While frmPword.Visible
				Application.DoEvents()
			End While

			' check pwok
			If Pwok Then
				FSet._MainForm = CType(Me, MainForm)
				FSet.xScr = True
				' Opened modeless only after a successful password check.
				FSet.Show()
			End If

		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		End Try

	End Sub

End Class
End Namespace
