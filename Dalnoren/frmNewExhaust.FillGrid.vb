' Holds three routines of the form, and Option Compare Text makes every = and InStr comparison
' here ignore case. FillGrid copies rows from tmpGrd when FiltArray is set, otherwise from prtGrd,
' into FullPrt. It also collects distinct values for the filter combo boxes, sorts FullPrt and
' loads it into tdbParts. GetExSec fills Sec, dt and CurImg from a remote XML reply and trims the
' image name. SetupGrids lays out the part grids, the info grids and GrdExh.
Option Compare Text

#Region " Imports "

Imports System.Convert
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Xml

Imports XArrayDBObject

#End Region

Namespace Dalnoren
Partial Public Class frmNewExhaust
	Inherits C1.Win.C1Ribbon.C1RibbonForm

	'Name of This Module For Error Handling

	'Filter Combo Box Array;

	'Full Part Class

	'Varible For the Current Selected Exhaust System

	'Generic String Value Holder (yes...I know.)

	'Temporary Grid

	'Part Information Grid

	'--------------------------------------------------------
	'Moves Global Data To FullPrt Class And Fills Part Grid
	'--------------------------------------------------------
	Private Sub FillGrid()

		Try

			Dim a As Integer
			Dim b As Integer
			Dim c As Integer
			Dim d As Integer

			Dim sHasExItems As Boolean = False

			' A first pass only decides whether any EXHT-EX row (piece 6 of column 40, split on
			' "^") has an "X" in the first "^" piece of column 44. It stops at the first match.
			If FiltArray = True Then
				For a = 0 To tmpGrd.UpperBound(1)
					If field(tmpGrd.Value(a, 40), "^", 6) = "EXHT-EX" Then
						If InStr(UCase(field(tmpGrd.Value(a, 44), "^", 1)), "X") <> 0 Then
							sHasExItems = True
							Exit For
						End If
					End If
				Next a
			Else
				For a = 0 To prtGrd.UpperBound(1)
					If field(prtGrd.Value(a, 40), "^", 6) = "EXHT-EX" Then
						If InStr(UCase(field(prtGrd.Value(a, 44), "^", 1)), "X") <> 0 Then
							sHasExItems = True
							Exit For
						End If
					End If
				Next a
			End If

			If sHasExItems = True Then
				cmdShowAll.Visible = True
			Else
				cmdShowAll.Visible = False
			End If


			' FullPrt restarts with only row 0 and columns 0 to 18. Row 0 is never filled, so data
			' rows start at d = 1.
			FullPrt.ReDim(0, 0, 0, 18)

			'Initializes Filter Combo Boxes
			For c = 0 To cmbFilter.Count - 3
				cmbFilter(c).Items.Clear()
				cmbFilter(c).Items.Add("(All)")
			Next

			' b picks the source columns for FullPrt 15 and 16. With RunLarge these are columns 37
			' and 39, otherwise 32 and 34.
			If RunLarge = True Then
				b = 12
			Else
				b = 7
			End If

			d = 0

			If FiltArray = True Then
				For a = 0 To tmpGrd.UpperBound(1)
					If field(tmpGrd.Value(a, 40), "^", 6) = "EXHT-EX" Then
						' When flagged rows exist, an unflagged row with a part number is skipped.
						' A row whose column 1 is empty is still kept.
						If sHasExItems AndAlso (InStr(UCase(field(tmpGrd.Value(a, 44), "^", 1)), "X") = 0 And tmpGrd.Value(a, 1) <> String.Empty) Then
							Continue For
						End If

						d = d + 1

						' The row range is grown to 0..d just before row d is written.
						FullPrt.ReDim(0, d, 0, 18)

						FullPrt(d, 0) = tmpGrd.Value(a, 1)
						FullPrt(d, 1) = tmpGrd.Value(a, 2)
						FullPrt(d, 2) = tmpGrd.Value(a, 3)
						FullPrt(d, 3) = tmpGrd.Value(a, 4)
						FullPrt(d, 4) = String.Empty
						FullPrt(d, 5) = String.Empty
						FullPrt(d, 6) = CStr(tmpGrd.Value(a, 7))
						FullPrt(d, 7) = CStr(tmpGrd.Value(a, 8))
						FullPrt(d, 8) = CStr(tmpGrd.Value(a, 9))
						FullPrt(d, 9) = CStr(tmpGrd.Value(a, 10))
						FullPrt(d, 10) = CStr(tmpGrd.Value(a, 11))
						FullPrt(d, 11) = CStr(tmpGrd.Value(a, 12))
						FullPrt(d, 12) = CStr(tmpGrd.Value(a, 13))
						FullPrt(d, 13) = CStr(tmpGrd.Value(a, 14))
						FullPrt(d, 14) = CStr(tmpGrd.Value(a, 15))
						FullPrt(d, 15) = tmpGrd.Value(a, b + 25)
						FullPrt(d, 16) = tmpGrd.Value(a, b + 27)
						FullPrt(d, 17) = CStr(tmpGrd.Value(a, 44)) 'Install Flags

						' Boxes 5 to 13 take FullPrt column c + 2, so box 5 reads column 7. The
						' other boxes take column c, and only for rows whose column 38 is "2".
						' InList and the Trim test keep duplicates and blanks out.
						For c = 0 To (cmbFilter.Count - 3)
							If c >= 5 And c < 14 Then
								If InList(cmbFilter(c), FullPrt(d, c + 2), False) = False And Trim(FullPrt(d, c + 2)) <> String.Empty Then
									cmbFilter(c).Items.Add(FullPrt(d, c + 2))
								End If
							Else
								If tmpGrd.Value(a, 38) = "2" Then
									If InList(cmbFilter(c), FullPrt(d, c), False) = False And Trim(FullPrt(d, c)) <> String.Empty Then
										cmbFilter(c).Items.Add(FullPrt(d, c))
									End If
								End If
							End If
						Next

						' cmbFilter4 is filled from raw column 7 of each kept row.
						If InList(cmbFilter4, tmpGrd.Value(a, 7), False) = False And Trim(tmpGrd.Value(a, 7)) <> String.Empty Then
							cmbFilter4.Items.Add(tmpGrd.Value(a, 7))
						End If
					End If
				Next a
			Else
				For a = 0 To prtGrd.UpperBound(1)
					' AndAlso binds tighter than OrElse, so a row with a blank part number is
					' always kept, even if it is not EXHT-EX. Other rows must be EXHT-EX and pass
					' the same flagged test as the filtered branch.
					If Trim(prtGrd.Value(a, 1)) = String.Empty OrElse field(prtGrd.Value(a, 40), "^", 6) = "EXHT-EX" AndAlso (Not sHasExItems OrElse Not (InStr(UCase(field(prtGrd.Value(a, 44), "^", 1)), "X") = 0 And Trim(prtGrd.Value(a, 1)) <> String.Empty)) Then

						d = d + 1

						FullPrt.ReDim(0, d, 0, 18)

						FullPrt(d, 0) = prtGrd.Value(a, 1)
						FullPrt(d, 1) = prtGrd.Value(a, 2)
						FullPrt(d, 2) = prtGrd.Value(a, 3)
						FullPrt(d, 3) = prtGrd.Value(a, 4)
						FullPrt(d, 4) = String.Empty
						FullPrt(d, 5) = String.Empty
						FullPrt(d, 6) = CStr(prtGrd.Value(a, 7))
						FullPrt(d, 7) = CStr(prtGrd.Value(a, 8))
						FullPrt(d, 8) = CStr(prtGrd.Value(a, 9))
						FullPrt(d, 9) = CStr(prtGrd.Value(a, 10))
						FullPrt(d, 10) = CStr(prtGrd.Value(a, 11))
						FullPrt(d, 11) = CStr(prtGrd.Value(a, 12))
						FullPrt(d, 12) = CStr(prtGrd.Value(a, 13))
						FullPrt(d, 13) = CStr(prtGrd.Value(a, 14))
						FullPrt(d, 14) = CStr(prtGrd.Value(a, 15))
						FullPrt(d, 15) = prtGrd.Value(a, b + 25)
						FullPrt(d, 16) = prtGrd.Value(a, b + 27)
						FullPrt(d, 17) = CStr(prtGrd.Value(a, 44)) 'Install Flags
						' Column 18 is built only in this branch. A sort value of "ABC" on an
						' EXHT-EX row gives "ABC^EXHT-EX".
						FullPrt(d, 18) = FullPrt(d, 15) & "^" & field(prtGrd.Value(a, 40), "^", 6)

						For c = 0 To (cmbFilter.Count - 3)
							' This range starts at box 4, not 5, and has no column 38 test, unlike
							' the filtered branch.
							If c >= 4 And c < 14 Then
								If InList(cmbFilter(c), FullPrt(d, c + 2), False) = False And Trim(FullPrt(d, c + 2)) <> String.Empty Then
									cmbFilter(c).Items.Add(FullPrt(d, c + 2))
								End If
							Else
								If InList(cmbFilter(c), FullPrt(d, c), False) = False And Trim(FullPrt(d, c)) <> String.Empty Then
									cmbFilter(c).Items.Add(FullPrt(d, c))
								End If
							End If
						Next

						If InList(cmbFilter4, prtGrd.Value(a, 7), False) = False And Trim(prtGrd.Value(a, 7)) <> String.Empty Then
							cmbFilter4.Items.Add(prtGrd.Value(a, 7))
						End If
					End If
				Next
			End If

			' All rows from LowerBound, including the empty row 0, are sorted as ascending strings
			' on column 15. Row 1 is then selected as the first data row.
			FullPrt.QuickSort(FullPrt.LowerBound(1), FullPrt.UpperBound(1), 15, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
			If FullPrt.UpperBound(1) >= 0 Then
				UpdateTdbGrid(tdbParts, FullPrt)
				SetRow(tdbParts, 1, True, True)
			End If


			txtExsys1.Text = String.Empty

			If sHasExItems = True Then
				' The click handler runs only after the grid and the filter lists are filled.
				cmdShowAll.PerformClick()
			End If
		Catch ex As Exception
			' Any error is reported through E7000 together with the module and method name.
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	'------------------------------------------
	'Gets Current Exhaust Section Information
	'------------------------------------------
	Private Sub GetExSec()

		Try

			' Pull the service infomation from the web
			XmlUrl = MainUrl & "GetExhaust?Prt=" & txtExhaust.Text
			Dim XMLDoc As New XmlDocument

			Dim Nds As Xml.XmlNodeList
			Dim i As Integer
			Dim ErrMsg As String = String.Empty

			If GetRemoteXML(XmlUrl, XMLDoc, ErrMsg, 0) = True Then
				' Sec and dt are cleared only when the fetch succeeds. On failure they keep their
				' earlier values and VRMErr holds the error text.
				dt = String.Empty
				Sec = String.Empty
				If XMLDoc.GetElementsByTagName("AC").Count > 0 Then
					Nds = XMLDoc.GetElementsByTagName("AC")
					' Each AC node overwrites the values, so the last node wins. Pieces 1, 2 and 3
					' of its "~"-split text go to Sec, dt and CurImg.
					For i = 0 To (Nds.Count - 1)
						Sec = field(Nds.Item(i).InnerText, "~", 1)
						dt = field(Nds.Item(i).InnerText, "~", 2)
						CurImg = field(Nds.Item(i).InnerText, "~", 3)
					Next i
				End If
			Else
				VRMErr = "Parse error = " & ErrMsg
			End If

			XMLDoc = Nothing

			If UCase(Sec) = "BOS" Or UCase(Sec) = "TIO" Or UCase(Sec) = "GXE" Then
				' For "TIO/abc", ".gif" is added to give "TIO/abc.gif". There is no backslash, and
				' the name contains "TIO", so it becomes "abc.gif".
				If InStr(UCase(CurImg), ".GIF") = 0 Then CurImg = CurImg & ".gif"
				If InStr(CurImg, "\") > 0 Then CurImg = field(CurImg, "\", 2)
				If InStr(CurImg, Sec) > 0 Then CurImg = field(CurImg, "/", 2)
			End If

			If UCase(Sec) = "WAL" Then
				' Keeps only piece field_max + 1 of the "/"-split path.
				If InStr(CurImg, "/") > 0 Then CurImg = field(CurImg, "/", field_max(CurImg, "/") + 1)
			End If

		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

	'--------------------------------------------------
	'Sets Up All The Grid Specifics For The Main Grid
	'--------------------------------------------------
	Private Sub SetupGrids()

		Try

			'Setup Parts Grid
			SetupTdbPartsGrid(tdbParts)
			SetupTdbPartsGrid(tdbParts2)
			SetupPrtInfoGrid(GrdPrtInfo)
			SetupPrtInfoGrid(GrdPrtInfoC)
			SetupPrtInfoGrid(GrdPrtInfoO)

			With GrdExh
				.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
				.Cols.Count = 10

				.Cols(0).Caption = "Part Number"
				.Cols(1).Caption = "Product Line"
				.Cols(2).Caption = "Supplier"
				.Cols(3).Caption = "Price"
				.Cols(4).Caption = "Free"
				.Cols(5).Caption = "Comp Free"
				.Cols(6).Caption = "Qty"
				.Cols(7).Caption = "Inc"
				.Cols(8).Caption = "VALLERO Part Number"
				.Cols(9).Caption = "Sel"

				' Widths are given in twips and converted by TwipIt.
				.Cols(0).Width = TwipIt(3240)
				.Cols(1).Width = TwipIt(3660.095)
				.Cols(2).Width = TwipIt(4245.166)
				.Cols(3).Width = TwipIt(645.1654)
				.Cols(4).Width = TwipIt(720.0001)
				.Cols(5).Width = TwipIt(1035.213)
				.Cols(6).Width = TwipIt(764.7874)
				.Cols(7).Width = TwipIt(540.2835)
				.Cols(8).Width = TwipIt(1544.882)
				.Cols(9).Width = TwipIt(345.2599)

				' The Boolean data type makes the Sel column hold true/false values.
				.Cols(9).DataType = GetType(System.Boolean)

				' Hidden columns still hold data and keep their index, so code can read them by
				' position.
				.Cols(3).Visible = False
				.Cols(4).Visible = False
				.Cols(5).Visible = False
				.Cols(7).Visible = False
				.Cols(8).Visible = False

				.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
				.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row

				For i1 As Integer = 0 To .Cols.Count - 1
					With .Cols(i1)
						.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
						.TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
					End With
				Next

				.Styles.Normal.Border.Color = Color.Gray
				.Styles.Highlight.Border.Color = Color.Gray

				.ScrollBars = ScrollBars.Vertical
				.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
			End With

			GrdExh.Styles.EmptyArea.BackColor = SystemColors.Control
			' This comes after SetupTdbPartsGrid, so its 15-column count replaces whatever count
			' that helper set on tdbParts2.
			tdbParts2.Cols.Count = 15

		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
		End Try
	End Sub

End Class
End Namespace
