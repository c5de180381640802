' Event handlers for MainForm: a staged repair-time lookup that fetches caret-delimited records
' from the remote XGETT request into GlassArr for GrdGlass, a Show All / Show Matched toggle that
' rebuilds ResGrd from TmpGrd or PrtGrd and binds it to tdbParts, brake solid/vented toggles,
' popup placement, history lookup, Alt shortcuts and activity tracking. lblGlass.Text serves as
' the stage marker for cmdRepNext, so its exact wording must match the tests there. Option Compare
' Text makes every string comparison and InStr here case-insensitive, including the label tests
' and the "Z" check.
Option Compare Text

Imports System.Xml
Imports Microsoft.Win32
Imports System.Web.Services.Protocols
Imports System.Drawing.Printing
Imports System.Web
Imports System.IO.Path
Imports Autocat.Enc 'This has all the encryption/decryption functions
Imports Autocat.RapidAccess
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1InputPanel
Imports C1.Win.C1Command
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Chart

Namespace Dalnoren
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Runs one of three paths, chosen by the current lblGlass text; any other text does nothing.
	''' </summary>
	Private Sub cmdRepNext_Click(sender As Object, e As EventArgs) Handles cmdRepNext.Click
		Try
			Dim j, i As Integer
			Dim MgCode As String

			' Component results are showing: MgCode is the second caret field of the selected
			' lstGCompS item, and GlassArr is reset to a single 9-column row before it is
			' refilled.
			If lblGlass.Text = "Please select valid components" Then   'The 2to3 tool search completed
				cmdRepNext.Visible = False
				cmdCatPart.Visible = True
				If lstGCompS.SelectedIndex = -1 Then 'not selected a valid component from the grid, don't do anything
					MsgBox("Please select a valid component group", MsgBoxStyle.Information, "Component")
					Exit Sub
				Else 'search completed, result grid loaded, user has selected a row with chosen search component
					GlassArr.Clear()
					GlassArr.ReDim(0, 0, 0, 8)
					i = -1
					MgCode = field(lstGCompS.Items(lstGCompS.SelectedIndex), "^", 2)
				End If
			ElseIf lblGlass.Text = "Please select a component group" Then  'initiate the 2to3 tool search
				' REP type takes the component group from lstGComp and hides both lists before the
				' request; other types take MgCode from column 1 of the selected GrdGlass row,
				' reveal columns 1-4 and leave without calling the server.
				If lblType.Text = "REP" Then 'when REP type, select component group for search
					If lstGComp.SelectedIndex < 0 Then
						MsgBox("Please select a valid component group   ", MsgBoxStyle.Information, "Component group")
						Exit Sub
					Else
						MgCode = field(lstGComp.Items(lstGComp.SelectedIndex), "^", 2)
						lstGComp.Visible = False
						lstGCompS.Visible = False
						GlassArr.Clear()
						i = -1
					End If
				Else
					lblGlass.Text = "Please select repair times"
					MgCode = GlassArr(GetRow(GrdGlass), 1)
					GlassArr.Clear()
					GrdGlass.Cols(1).Visible = True
					GrdGlass.Cols(2).Visible = True
					GrdGlass.Cols(3).Visible = True
					GrdGlass.Cols(4).Visible = True
					i = -1
					GrdGlass.Refresh()
					GrdGlass.Visible = True
					Exit Sub
				End If
			Else
				Exit Sub
			End If
			' The request carries the model group from lblMdlGrp and the chosen MgCode; the
			' password passes through Encr before it goes into the URL.
			XmlUrl = FormatUrl(MainUrl & "XGETT?UserName=" & UserName & "&Password=" & Encr(Password, False) & "&MGC=" & lblMdlGrp.Text & "&CC=" & MgCode)

			Dim objDom As New Xml.XmlDocument
			Dim NodeCollection As XmlNodeList
			Dim Parseerr As String = String.Empty

			' Each AC element becomes one row: caret field 1 goes to column 8, fields 2 and 3 are
			' joined with " - " into column 0, field 4 is formatted with the "0.00" pattern into
			' column 2, and fields 5 and 6 go to columns 4 and 5; columns 1 and 3 stay unset.
			If GetRemoteXML(XmlUrl, objDom, Parseerr, 0) Then
				If objDom.GetElementsByTagName("AC").Count > 0 Then
					NodeCollection = objDom.GetElementsByTagName("AC")
					If NodeCollection.Count > 0 Then
						GlassArr.ReDim(0, NodeCollection.Count - 1, 0, 8)
						For j = 0 To NodeCollection.Count - 1
							GlassArr(j, 0) = field(NodeCollection.Item(j).InnerText, "^", 2) & " - " & field(NodeCollection.Item(j).InnerText, "^", 3)  'vrm name from XGET
							GlassArr(j, 2) = Format(field(NodeCollection.Item(j).InnerText, "^", 4), "0.00", False) 'stock numbers
							GlassArr(j, 4) = field(NodeCollection.Item(j).InnerText, "^", 5) 'stock cost in hidden column
							GlassArr(j, 5) = field(NodeCollection.Item(j).InnerText, "^", 6)  'stockrange rate - invoice if 3to2
							GlassArr(j, 6) = MgCode
							GlassArr(j, 7) = lblMdlGrp.Text 'model group
							GlassArr(j, 8) = field(NodeCollection.Item(j).InnerText, "^", 1)
						Next
					End If
				End If
			Else
				' On a failed fetch only VRMErr records the parse error, and GlassArr keeps
				' whatever the branch above left in it.
				VRMErr = "Parse error = " & Parseerr
			End If
			NodeCollection = Nothing
			objDom = Nothing
			' j starts at 0 and only rises, so this runs on every path that gets here; it adds two
			' rows and labels the last one, e.g. three AC nodes fill rows 0-2, the upper bound
			' becomes 4, row 3 stays blank and row 4 reads "Total".
			If j >= 0 Then
				GlassArr.ReDim(0, GlassArr.UpperBound(1) + 2, 0, 8)
				GlassArr(GlassArr.UpperBound(1), 0) = "Total"
			End If
			cmbGLab.Top = TwipIt(4500)
			cmbGLab.Left = TwipIt(4820)
			cmbGLab.Items.Clear()
			' Labr(0) holds the "Not Found" marker when no rates exist; otherwise entries from
			' index 1 up are listed as their first three caret fields.
			If Labr(0) = "Not Found" Then
				MsgBox("Please create valid labour rates to use       ", MsgBoxStyle.Information, "Labour Rate")
			Else
				For i = 1 To UBound(Labr)
					cmbGLab.Items.Add(field(Labr(i), "^", 1) & " - " & field(Labr(i), "^", 2) & " - " & field(Labr(i), "^", 3))
				Next

			End If
			cmbGLab.Visible = True
			UpdateTdbGrid(GrdGlass, GlassArr)
			SetRow(GrdGlass, 0, False, False)
			' The button is relabelled for the next step; JOB type hides it and moves cmdCatPart
			' into its place.
			cmdRepNext.Text = "Inc/3"
			If lblType.Text = "JOB" Then
				cmdRepNext.Visible = False
				cmdCatPart.Left = cmdRepNext.Left
				cmdCatPart.Visible = True
			End If

		Catch ex As Exception
			' Errors go to E7000 with the module and method name instead of propagating.
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	''' <summary>
	''' RedoVRM and FoneVRM are flipped only for the duration of the direct cmdVrm_Click call and
	''' then restored; if that call throws, the restore lines are skipped and the flags keep these
	''' values.
	''' </summary>
	Private Sub cmdRVRM_Click(sender As Object, e As EventArgs) Handles cmdRVRM.Click
		Try
			RedoVRM = True
			FoneVRM = False
			cmdVrm_Click(cmdVrm, New System.EventArgs)
			FoneVRM = True
			RedoVRM = False
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub cmdSclose_Click(sender As Object, e As EventArgs) Handles cmdSclose.Click
		Try
			frmGrpS.Visible = False
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
		Try
			' Without any cmbFilter0 entries the search dialog is not offered.
			If cmbFilter0.Items.Count < 1 Then
				Exit Sub
			End If
			Dim newFrm As New frmSearch
			' The dialog is modal, so the grid is reset to its first data row and
			' tdbParts_PostEvent(1) runs only after it closes.
			newFrm.ShowDialog()
			tdbParts.TopRow = 0
			If tdbParts.Rows.Count >= 1 Then
				SetRow(tdbParts, 1, False, False)
			End If
			tdbParts_PostEvent(1)
			If Not tdbParts.Enabled Then
				tdbParts.Enabled = True
			End If
			tdbParts.Focus()
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	''' <summary>
	''' Toggles tdbParts between two filtered views of TmpGrd (when FiltArray is set) or PrtGrd,
	''' copying header row 0 and each kept row into ResGrd, which is rebuilt with columns 1-61 each
	''' time.
	''' </summary>
	Private Sub cmdShowAll_Click(sender As Object, e As EventArgs) Handles cmdShowAll.Click
		Try
			Dim i, j, GidResPart, InGrid As Integer
			If tdbParts.Enabled Then
				tdbParts.Focus()
			End If
			ResGrd.Clear()
			ResGrd.ReDim(0, 0, 1, 61)
			lblTotRec.Text = "Total parts found = "
			' Flag column index: 33 normally, 38 under RunLarge; the sort and "Z" tests use
			' offsets from it.
			GidResPart = 33
			If RunLarge Then
				GidResPart = 38
			End If
			' "Show All" keeps rows whose flag column is "2" and collects their column-47 values
			' into MatchFields.
			If cmdShowAll.Text = "Show All" Then

				InGrid = 0
				If FiltArray Then
					For j = 1 To TmpGrd.UpperBound(2)
						ResGrd(0, j) = TmpGrd(0, j)
					Next
					For i = 1 To TmpGrd.UpperBound(1)
						If TmpGrd(i, GidResPart) = "2" Then
							ResGrd.AppendRows(1)
							InGrid = InGrid + 1
							For j = 1 To ResGrd.UpperBound(2)
								ResGrd(InGrid, j) = TmpGrd(i, j)
								If j = 47 Then
									If Trim(ResGrd(InGrid, j)) <> String.Empty Then
										' Values are appended with no separator and tested by
										' substring, so a value already contained in MatchFields
										' is skipped, e.g. with "AB12" present, "B1" is not added.
										If InStr(MatchFields, ResGrd(InGrid, j)) = 0 Then
											MatchFields = MatchFields & ResGrd(InGrid, j)
										End If
									End If
								End If
							Next
						End If
					Next
				Else
					For j = 1 To PrtGrd.UpperBound(2)
						ResGrd(0, j) = PrtGrd(0, j)
					Next
					For i = 1 To PrtGrd.UpperBound(1)
						If PrtGrd(i, GidResPart) = "2" Then
							ResGrd.AppendRows(1)
							InGrid = InGrid + 1
							For j = 1 To ResGrd.UpperBound(2)
								ResGrd(InGrid, j) = PrtGrd(i, j)
								If j = 47 Then
									If Trim(ResGrd(InGrid, j)) <> String.Empty Then
										If InStr(MatchFields, ResGrd(InGrid, j)) = 0 Then
											MatchFields = MatchFields & ResGrd(InGrid, j)
										End If
									End If

								End If
							Next
						End If
					Next
				End If
				cmdShowAll.Text = "Show Matched"
			Else
				' The other view keeps rows whose first caret field of the column six past the
				' flag has no "Z" or "z".
				If FiltArray Then
					For j = 1 To TmpGrd.UpperBound(2)
						ResGrd(0, j) = TmpGrd(0, j)
					Next
					For i = 1 To TmpGrd.UpperBound(1)
						If InStr(field(TmpGrd(i, GidResPart + 6), "^", 1), "Z") = 0 Then
							ResGrd.AppendRows(1)
							InGrid = InGrid + 1
							For j = 1 To ResGrd.UpperBound(2)
								ResGrd(InGrid, j) = TmpGrd(i, j)
							Next
						End If
					Next
				Else
					For j = 1 To PrtGrd.UpperBound(2)
						ResGrd(0, j) = PrtGrd(0, j)
					Next
					For i = 1 To PrtGrd.UpperBound(1)
						If InStr(field(PrtGrd(i, GidResPart + 6), "^", 1), "Z") = 0 Then
							ResGrd.AppendRows(1)
							InGrid = InGrid + 1
							For j = 1 To PrtGrd.UpperBound(2)
								ResGrd(InGrid, j) = PrtGrd(i, j)
							Next
						End If
					Next
				End If
				cmdShowAll.Text = "Show All"
			End If
			lblTotRec.Text = "Total parts found = " & ResGrd.UpperBound(1)
			' Sorting is skipped when SYBEMEXCode begins with APLL, which leaves rows in source
			' order.
			If Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
				If RunLarge Then
					ResGrd.QuickSort(ResGrd.LowerBound(1), ResGrd.UpperBound(1), _
												GidResPart + 6, SortOrder.XORDER_ASCEND, _
												DataType.XTYPE_STRING)
				Else
					ResGrd.QuickSort(ResGrd.LowerBound(1), ResGrd.UpperBound(1), _
												GidResPart + 1, SortOrder.XORDER_ASCEND, _
												DataType.XTYPE_STRING)
				End If
			End If
			If ResGrd.UpperBound(1) >= 1 Then

				' A single row marked "OWN" in column 41, or no rows at all, falls back to TmpGrd
				' and hides the toggle; UseRes and UseResGrd record which array is bound to
				' tdbParts.
				If ResGrd.UpperBound(1) = 1 And ResGrd(1, 41) = "OWN" Then
					UseRes = False
					UseResGrd = False
					UpdateTdbGrid(tdbParts, TmpGrd)
					cmdShowAll.Visible = False
				Else
					UseRes = True
					UseResGrd = True
					UpdateTdbGrid(tdbParts, ResGrd)
				End If
			Else
				UseRes = False
				UseResGrd = False
				UpdateTdbGrid(tdbParts, TmpGrd)
				cmdShowAll.Visible = False
			End If
			tdbParts.TopRow = 0
			If tdbParts.Rows.Count >= 1 Then
				SetRow(tdbParts, 1, True, True)
			End If
			If tdbParts.Enabled Then
				Click_tdbParts()
				' Pending messages are processed before focusing, except under EPS.
				If SYBEMEXCode <> "EPS" Then Application.DoEvents()
				tdbParts.Focus()
			End If
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub cmdSolid_Click(sender As Object, e As EventArgs) Handles cmdSolid.Click
		Try
			' Solid and vented act as mutually exclusive toggles: clicking the lit one clears it,
			' so both can be off, and the supplier list is then rebuilt through cmbBrSup_DropDown.
			If BrSolid Then
				BrSolid = False
				cmdSolid.BackColor = SystemColors.Control
			Else
				cmdSolid.BackColor = Color.FromArgb(0, 255, 255)
				cmdVented.BackColor = SystemColors.Control
				BrSolid = True
			End If
			BrVented = False
			cmdVented.Font = New Font("Segoe UI", cmdVented.Font.Size, FontStyle.Regular)
			cmbBrSup_DropDown(cmbBrSup, New System.EventArgs)
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub cmdSprod_Click(sender As Object, e As EventArgs) Handles cmdSprod.Click
		Try
			' Both layouts use the same size; RunLarge aligns the panel with lstMulti instead of a
			' fixed left edge.
			If RunLarge Then
				frmGrpS.Top = 22
				frmGrpS.Left = lstMulti.Left
				frmGrpS.Width = 487
				frmGrpS.Height = 358
			Else
				frmGrpS.Top = 22
				frmGrpS.Left = 320
				frmGrpS.Width = 487
				frmGrpS.Height = 358
			End If
			frmGrpS.Visible = True
			frmGrpS.BringToFront()
			txtSearch.Text = String.Empty
			lstPg.Items.Clear()
			lstSg.Items.Clear()
			' EPS searches use only the primary group list.
			If SYBEMEXCode = "EPS" Then
				lstSg.Visible = False
			End If
			txtSearch.Focus()
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try

	End Sub

	Private Sub cmdTestNet_Click(sender As Object, e As EventArgs) Handles cmdTestNet.Click
		Try
			TestNet(True)
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub cmdVented_Click(sender As Object, e As EventArgs) Handles cmdVented.Click
		Try
			If BrVented Then
				BrVented = False
				cmdVented.BackColor = SystemColors.Control
			Else
				cmdVented.BackColor = Color.FromArgb(0, 255, 255)
				cmdSolid.BackColor = SystemColors.Control
				BrVented = True
			End If
			BrSolid = False
			cmdSolid.Font = New Font("Segoe UI", cmdSolid.Font.Size, FontStyle.Regular)
			cmbBrSup_DropDown(cmbBrSup, New System.EventArgs)
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub cmdVIND_Click(sender As Object, e As EventArgs) Handles cmdVIND.Click
		Try
			frmVinD.Top = 216
			' Places the VIN panel 3 pixels right of VRMGrid.
			frmVinD.Left = VRMGrid.Left + VRMGrid.Width + 3

			frmVinD.Visible = True
			frmVinD.BringToFront()
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub cmdLookup_Click(sender As Object, e As EventArgs) Handles cmdLookup.Click
		Try
			' A current row inside the fixed header rows means nothing is selected, so the popup
			' just closes.
			If tdbVRMhist.Row < tdbVRMhist.Rows.Fixed Then
				frmVIN.Visible = False
				Exit Sub
			End If
			' The form is disabled while both combos are set from columns 0 and 1 of the history
			' row.
			Me.Enabled = False
			If Trim(tdbVRMhist(tdbVRMhist.Row, 0)) <> String.Empty Then
				SetCombo(lstPrgGrp, CStr(tdbVRMhist(tdbVRMhist.Row, 0)), False, False)
				SetCombo(lstSubGrp, CStr(tdbVRMhist(tdbVRMhist.Row, 1)), False, False)
			End If
			Me.Enabled = True
			frmVIN.Visible = False
			' RecHist is set only while the display handler runs for the chosen history entry.
			If Trim(tdbVRMhist(tdbVRMhist.Row, 0)) <> String.Empty Then
				RecHist = True
				CmdDisplay_Click(cmdDisplay, New System.EventArgs)
				RecHist = False
			End If
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub MainForm_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
		Try
			' Alt+M, Alt+P, Alt+U and Alt+V move focus to the make, group, subgroup and last-VRM
			' controls.
			If e.KeyCode = Keys.M And e.Alt Then
				cmbMake.Focus()
			End If
			If e.KeyCode = Keys.P And e.Alt Then
				lstPrgGrp.Focus()
			End If
			If e.KeyCode = Keys.U And e.Alt Then
				lstSubGrp.Focus()
			End If
			If e.KeyCode = Keys.V And e.Alt Then
				cmbVrmLast.Focus()
			End If
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	Private Sub MainForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
		Try
			' Records the time of the latest mouse activity over the form.
			LastUsed = Now
		Catch ex As Exception
			E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub
End Class
End Namespace
