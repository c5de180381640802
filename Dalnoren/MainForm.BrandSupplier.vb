Option Compare Text
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid


Namespace Dalnoren
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Rewrites the sort-key column of every row so that rows matching the chosen supplier and disc
	''' type start with "X^" and sort ahead of the "Z^" rows, then rebinds the grid and selects its
	''' first row.
	''' </summary>
	Private Sub cmbBrSup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBrSup.SelectedIndexChanged
		
		Dim i As Integer
		Dim intColCo As Integer
		
		' Selection changes raised while the form is still being built are ignored.
		If Not Me.Created Then Exit Sub
		
		' All other columns are offsets from the key column: the one before it feeds key fields 2
		' and 3, minus 25 is the disc type and minus 23 the supplier. For example, 36 gives type
		' 11 and supplier 13, and 41 gives 16 and 18.
		intColCo = 36
		If RunLarge Then intColCo = 41
		
		'UPGRADE_WARNING: Couldn't resolve default property of object frmSearch. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Dim frmS As frmSearch
		' FiltArray selects the filtered TmpGrd; otherwise the full PrtGrd is keyed.
		If FiltArray Then 'This is a second or later search........
			
			For i = 0 To TmpGrd.UpperBound(1)
				' Rows with an empty column 1 get a default key, but the tests below can still
				' overwrite it with "X^".
				If TmpGrd(i, 1) = vbNullString Then
					TmpGrd(i, intColCo) = "^A"
				Else
					' Copying fields 2 and 3 keeps rows in that order inside each X or Z group.
					TmpGrd(i, intColCo) = "Z^" & field(TmpGrd(i, intColCo - 1), "^", 2) & "^" & field(TmpGrd(i, intColCo - 1), "^", 3)
				End If
				
				' Option Compare Text makes these comparisons case-insensitive, so UCase on the
				' grid side does not need upper-case combo items.
				If cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) = "(All)" Or cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) = vbNullString Then
					'Show all items....
					If BrSolid And UCase(TmpGrd(i, intColCo - 25)) = "SOLID" Then TmpGrd(i, intColCo) = "X^" & field(TmpGrd(i, intColCo - 1), "^", 2) & "^" & field(TmpGrd(i, intColCo - 1), "^", 3)
					If BrVented And UCase(TmpGrd(i, intColCo - 25)) = "VENTED" Then TmpGrd(i, intColCo) = "X^" & field(TmpGrd(i, intColCo - 1), "^", 2) & "^" & field(TmpGrd(i, intColCo - 1), "^", 3)
				Else 'Show supplier specific stuff only
					'User has chosen solid...
					If BrSolid And UCase(TmpGrd(i, intColCo - 25)) = "SOLID" And UCase(TmpGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then TmpGrd(i, intColCo) = "X^" & field(TmpGrd(i, intColCo - 1), "^", 2) & "^" & field(TmpGrd(i, intColCo - 1), "^", 3)
					'other part...Try to get vents
					If BrSolid And UCase(TmpGrd(i, intColCo - 25)) <> "VENTED" And UCase(TmpGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then TmpGrd(i, intColCo) = "X^" & field(TmpGrd(i, intColCo - 1), "^", 2) & "^" & field(TmpGrd(i, intColCo - 1), "^", 3)
					'User has chosen vented...
					If BrVented And UCase(TmpGrd(i, intColCo - 25)) = "VENTED" And UCase(TmpGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then TmpGrd(i, intColCo) = "X^" & field(TmpGrd(i, intColCo - 1), "^", 2) & "^" & field(TmpGrd(i, intColCo - 1), "^", 3)
					'other part...Try to get solid
					If BrVented And UCase(TmpGrd(i, intColCo - 25)) <> "SOLID" And UCase(TmpGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then TmpGrd(i, intColCo) = "X^" & field(TmpGrd(i, intColCo - 1), "^", 2) & "^" & field(TmpGrd(i, intColCo - 1), "^", 3)
					
					' With no disc type chosen, the supplier alone marks the row.
					If Not BrSolid And Not BrVented Then
						If UCase(TmpGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then TmpGrd(i, intColCo) = "X^" & field(TmpGrd(i, intColCo - 1), "^", 2) & "^" & field(TmpGrd(i, intColCo - 1), "^", 3)
					End If
					
				End If
			Next 
			
			'UPGRADE_WARNING: Couldn't resolve default property of object TmpGrd.QuickSort. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), intColCo, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
			UseResGrd = False
			UpdateTdbGrid(tdbParts, TmpGrd)
			'UPGRADE_WARNING: Couldn't resolve default property of object tdbParts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			tdbParts.Refresh()
		Else
			
			' Same marking as the TmpGrd branch, except the default key for empty rows is "A".
			For i = 0 To PrtGrd.UpperBound(1)
				If PrtGrd(i, 1) = vbNullString Then
					PrtGrd(i, intColCo) = "A"
				Else
					PrtGrd(i, intColCo) = "Z^" & field(PrtGrd(i, intColCo - 1), "^", 2) & "^" & field(PrtGrd(i, intColCo - 1), "^", 3)
				End If
				
				If cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) = "(All)" Or cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) = vbNullString Then
					'Show all items....
					If BrSolid And UCase(PrtGrd(i, intColCo - 25)) = "SOLID" Then PrtGrd(i, intColCo) = "X^" & field(PrtGrd(i, intColCo - 1), "^", 2) & "^" & field(PrtGrd(i, intColCo - 1), "^", 3)
					If BrVented And UCase(PrtGrd(i, intColCo - 25)) = "VENTED" Then PrtGrd(i, intColCo) = "X^" & field(PrtGrd(i, intColCo - 1), "^", 2) & "^" & field(PrtGrd(i, intColCo - 1), "^", 3)
				Else 'Show supplier specific stuff only
					
					'User has chosen solid...
					If BrSolid And UCase(PrtGrd(i, intColCo - 25)) = "SOLID" And UCase(PrtGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then PrtGrd(i, intColCo) = "X^" & field(PrtGrd(i, intColCo - 1), "^", 2) & "^" & field(PrtGrd(i, intColCo - 1), "^", 3)
					'other part...Try to get vents
					If BrSolid And UCase(PrtGrd(i, intColCo - 25)) <> "VENTED" And UCase(PrtGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then PrtGrd(i, intColCo) = "X^" & field(PrtGrd(i, intColCo - 1), "^", 2) & "^" & field(PrtGrd(i, intColCo - 1), "^", 3)
					'User has chosen vented...
					If BrVented And UCase(PrtGrd(i, intColCo - 25)) = "VENTED" And UCase(PrtGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then PrtGrd(i, intColCo) = "X^" & field(PrtGrd(i, intColCo - 1), "^", 2) & "^" & field(PrtGrd(i, intColCo - 1), "^", 3)
					'other part...Try to get solid
					If BrVented And UCase(PrtGrd(i, intColCo - 25)) <> "SOLID" And UCase(PrtGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then PrtGrd(i, intColCo) = "X^" & field(PrtGrd(i, intColCo - 1), "^", 2) & "^" & field(PrtGrd(i, intColCo - 1), "^", 3)
					
					If Not BrSolid And Not BrVented Then
						If UCase(PrtGrd(i, intColCo - 23)) = cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) Then PrtGrd(i, intColCo) = "X^" & field(PrtGrd(i, intColCo - 1), "^", 2) & "^" & field(PrtGrd(i, intColCo - 1), "^", 3)
					End If
					
				End If
			Next 
			
			'UPGRADE_WARNING: Couldn't resolve default property of object PrtGrd.QuickSort. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			PrtGrd.QuickSort(PrtGrd.LowerBound(1), PrtGrd.UpperBound(1), intColCo, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
			UseResGrd = False
			UpdateTdbGrid(tdbParts, PrtGrd)
		End If
		'-----------------------------
		If Not BrSolid And Not BrVented And cmbBrSup.Items.Item(cmbBrSup.SelectedIndex) = "(All)" Then
			If FiltArray Then
				'UPGRADE_WARNING: Couldn't resolve default property of object TmpGrd.QuickSort. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), intColCo - 1, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
				UseResGrd = False
				UpdateTdbGrid(tdbParts, TmpGrd)
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object PrtGrd.QuickSort. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				PrtGrd.QuickSort(PrtGrd.LowerBound(1), PrtGrd.UpperBound(1), intColCo - 1, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
				UseResGrd = False
				UpdateTdbGrid(tdbParts, PrtGrd)
			End If
		End If
		' An empty grid leaves nothing to select.
		If tdbParts.Rows.Count < 1 Then
		Else
			' Row 1 is selected and its post-event logic is run as though the user had clicked it.
			SetRow(tdbParts, 1, True, True)
			tdbParts_PostEvent(1)
		End If
		If tdbParts.Enabled = False Then tdbParts.Enabled = True
		'UPGRADE_WARNING: Couldn't resolve default property of object FindFormByName(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		frmS = FindFormByName("frmSearch")
		' Focus moves to the parts grid only when a search form exists and is hidden.
		If frmS IsNot Nothing Then
			If frmS.Visible = False Then
				tdbParts.Focus()
			End If
		End If
	End Sub
End Class
End Namespace
