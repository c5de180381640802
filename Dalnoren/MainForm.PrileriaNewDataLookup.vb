' Fetches parts data as XML from a remote parts service and loads each "AC" element's
' caret-delimited text into the PrtGrd array, adding distinct values to the filter combo boxes as
' it goes. A failed or skipped fetch is retried once on the same URL; after that, when BackupUrl
' is set, the URL is switched to the backup host and one more attempt is made before giving up.
' After ExitOK the tdbParts grid columns and filter combos are laid out, PrtGrd is copied into
' TmpGrd, and one of them is sorted on column 58 and shown. The wait helper keeps the UI
' responsive during a timed pause.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Xml
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	Private Sub PrileriaNewDataLookup()
		Dim PrevCount As Integer
		Dim xmlDoc As XmlDocument
		Dim PartNodes As XmlNodeList
		Dim OrigUrl As String
		Dim i As Integer
		Dim j As Integer
		Dim SavSys As String
		Dim VRMResult As String
		Dim JustChanged As Boolean

		Try
			OrigUrl = XmlUrl
			SavSys = String.Empty
			Do While True
				' Filter lists are only reset for a single-item lookup, so with several items in
				' lstMulti the values gathered earlier are kept.
				If lstMulti.Items.Count < 2 Then
					'Clear combo filters
					For i = 0 To cmbFilter.Count - 1
						cmbFilter(i).Items.Clear()
						cmbFilter(i).Items.Add("(All)")
					Next i
				End If
				' Column 4 of the PrsGAr row matching the subgroup text becomes SavSys, which
				' limits which returned rows are kept below.
				i = PrsGAr.Find(0, 2, lstSubGrp.Text)
				If i >= 0 Then
					SavSys = CStr(PrsGAr(i, 4))
				End If

				XmlUrl = FormatUrl(XmlUrl) 'Format url to type CarType
																				'e.g. Metro 2000 3dr Van >>> METRO^^2000^3 DR VAN^3 DR VAN
																				' and make sure spaces are allowed.
				xmlDoc = New XmlDocument()

				' While CATH.TXT exists, the first two passes skip the fetch and fall through to
				' the retry logic, so only the backup URL is actually requested.
				If System.IO.File.Exists(Path & "CATH.TXT") And JustChanged = False Then 'CATH.txt exists so is in response component
				Else
					VRMResult = String.Empty
					If Globals.GetRemoteXML(XmlUrl, xmlDoc, VRMResult, 0) Then
						' With no AC elements the whole retry loop is left and the layout code
						' runs on the existing PrtGrd contents.
						If xmlDoc.GetElementsByTagName("AC").Count <= 0 Then
							GoTo ExitOK
						End If
						PartNodes = xmlDoc.GetElementsByTagName("AC")
						' When ShowBrHy is True the grid is not cleared, so new rows are appended
						' after the Prw rows already there.
						If ShowBrHy = False Then
							Prw = 0
							PrtGrd.Clear()
							PrtGrd.ReDim(0, PartNodes.Count, 1, 61)
							PrtGrd(0, 31) = "1"
						End If

						For i = 0 To PartNodes.Count - 1
							' A row is kept when SavSys is blank or contains field 16. InStr
							' returns 1 for a zero-length search string, so a row with an empty
							' field 16 also passes whenever SavSys is not blank.
							If Trim(SavSys) = String.Empty OrElse InStr(SavSys, field(PartNodes.Item(i).InnerText, "^", 16), vbTextCompare) <> 0 Then
							Prw = Prw + 1
							' The upper row bound is reset to Prw for each kept row, so it ends
							' equal to the number of rows stored rather than the number of AC
							' nodes.
							PrtGrd.ReDim(0, Prw, 1, 61)
							' Column 1 takes field 1 of the response unless cmbVrmLast has text;
							' in that case it takes the currently selected VRMGrid cell.
							If Trim(cmbVrmLast.Text) = String.Empty Then
								PrtGrd(Prw, 1) = Capitalise(field(PartNodes.Item(i).InnerText, "^", 1)) 'Store VRM for first response
							Else
								PrtGrd(Prw, 1) = Capitalise(VRMGrid(VRMGrid.Row, VRMGrid.Col))
							End If

							PrtGrd(Prw, 4) = field(PartNodes.Item(i).InnerText, "^", 2) 'Store Prileria code for first response
							PrtGrd(Prw, 7) = field(PartNodes.Item(i).InnerText, "^", 5) 'Store Description for first response
							PrtGrd(Prw, 3) = field(PartNodes.Item(i).InnerText, "^", 3) 'Make is here now to aid filtering/selection
							PrtGrd(Prw, 8) = field(PartNodes.Item(i).InnerText, "^", 4) 'SYSTEM ID goes here
							PrtGrd(Prw, 9) = field(PartNodes.Item(i).InnerText, "^", 9) 'CarInfo, foir instance "SMG Saloon"
							PrtGrd(Prw, 10) = field(PartNodes.Item(i).InnerText, "^", 10) 'Partsrmk1
							PrtGrd(Prw, 11) = field(PartNodes.Item(i).InnerText, "^", 6) 'Supp name
							PrtGrd(Prw, 12) = field(PartNodes.Item(i).InnerText, "^", 7) 'Packq
							PrtGrd(Prw, 13) = field(PartNodes.Item(i).InnerText, "^", 8) 'Reff
							PrtGrd(Prw, 14) = field(PartNodes.Item(i).InnerText, "^", 11) 'FullDescr
							' Column 5 ends as 2 whenever field 18 is anything but "0", including
							' empty, overriding the 1 set for a non-empty field 13.
							If field(PartNodes.Item(i).InnerText, "^", 13) <> String.Empty Then
								PrtGrd(Prw, 5) = 1
								PrtGrd(Prw, 39) = field(PartNodes.Item(i).InnerText, "^", 13)
							End If
							If field(PartNodes.Item(i).InnerText, "^", 18) <> "0" Then
								PrtGrd(Prw, 5) = 2
								PrtGrd(Prw, 41) = "http://bulletins.example/docs/parts/" & PrtGrd(Prw, 4) & ".pdf"
							End If

							PrtGrd(Prw, 40) = Trim(lblInfo.Text) 'Store msg type here, Parts, rems/ ...
							' Each filter combo gets only values that are not blank and not
							' already listed, so every combo holds a distinct set.
							If Not InList(cmbFilter0, PrtGrd(Prw, 1), False) And Not Trim(PrtGrd(Prw, 1)) = String.Empty Then cmbFilter0.Items.Add(PrtGrd(Prw, 1))
							If Not InList(cmbFilter1, PrtGrd(Prw, 3), False) And Not Trim(PrtGrd(Prw, 3)) = String.Empty Then cmbFilter1.Items.Add(PrtGrd(Prw, 3))
							If Not InList(cmbFilter2, PrtGrd(Prw, 4), False) And Not Trim(PrtGrd(Prw, 4)) = String.Empty Then cmbFilter2.Items.Add(PrtGrd(Prw, 4)) 'Parts code
							If Not InList(cmbFilter3, PrtGrd(Prw, 7), False) And Not Trim(PrtGrd(Prw, 7)) = String.Empty Then cmbFilter3.Items.Add(PrtGrd(Prw, 7)) 'Descriptions
							If Not InList(cmbFilter4, PrtGrd(Prw, 8), False) And Not Trim(PrtGrd(Prw, 8)) = String.Empty Then cmbFilter4.Items.Add(PrtGrd(Prw, 8)) 'SYSTEM ID
							If Not InList(cmbFilter5, PrtGrd(Prw, 9), False) And Not Trim(PrtGrd(Prw, 9)) = String.Empty Then cmbFilter5.Items.Add(PrtGrd(Prw, 9)) 'CarInfo
							If Not InList(cmbFilter6, PrtGrd(Prw, 10), False) And Not Trim(PrtGrd(Prw, 10)) = String.Empty Then cmbFilter6.Items.Add(PrtGrd(Prw, 10)) 'Partsrmk1
							If Not InList(cmbFilter7, PrtGrd(Prw, 11), False) And Not Trim(PrtGrd(Prw, 11)) = String.Empty Then cmbFilter7.Items.Add(PrtGrd(Prw, 11)) 'Supp name
							If Not InList(cmbFilter8, PrtGrd(Prw, 12), False) And Not Trim(PrtGrd(Prw, 12)) = String.Empty Then cmbFilter8.Items.Add(PrtGrd(Prw, 12)) 'Packq
							If Not InList(cmbFilter9, PrtGrd(Prw, 13), False) And Not Trim(PrtGrd(Prw, 13)) = String.Empty Then cmbFilter9.Items.Add(PrtGrd(Prw, 13)) 'Reff
							If Not InList(cmbFilter10, PrtGrd(Prw, 14), False) And Not Trim(PrtGrd(Prw, 14)) = String.Empty Then cmbFilter10.Items.Add(PrtGrd(Prw, 14)) 'FullDescr
							' Sort key: "Z" normally, "A" when the description is PRILERIA. Under
							' the ascending string sort, every "A..." key comes before every
							' "Z..." key. Within each group, rows order by field 1, pack qty, ref,
							' then code.
							PrtGrd(Prw, 58) = "Z" & field(PartNodes.Item(i).InnerText, "^", 1) & PrtGrd(Prw, 12) & PrtGrd(Prw, 13) & PrtGrd(Prw, 4) 'This forces PRILERIA items to sort to top
							If UCase(PrtGrd(Prw, 7)) = "PRILERIA" Then PrtGrd(Prw, 58) = "A" & field(PartNodes.Item(i).InnerText, "^", 1) & PrtGrd(Prw, 12) & PrtGrd(Prw, 13) & PrtGrd(Prw, 4)
							End If
						Next i

						' A successful fetch leaves XmlUrl in its formatted form; only failed
						' passes restore OrigUrl.
						Exit Do
					End If
				End If
				TimLbl.Enabled = True
				' Restoring the unformatted URL stops FormatUrl being applied twice on the next
				' pass.
				XmlUrl = OrigUrl

				PrevCount += 1
				' The first failure makes PrevCount 1 and retries the same URL. The second makes
				' it 2 and switches to the backup host. A third failure, or a second one with no
				' BackupUrl, leaves the loop.
				If PrevCount >= 2 Then 'Allow 1 retry
					VRMErr = "Parse error = " & VRMResult
					If JustChanged = False And Not Trim(BackupUrl) = String.Empty Then 'if reads OK this will be False 
						JustChanged = True
						XmlUrl = OrigUrl
						XmlUrl = Replace(XmlUrl, "http://primary.example/partsweb/parts.asmx/", "https://backup.example/partsweb/parts.asmx/")
						UseTrace = True : WriteAClog("Connected to BACKUP server ") : UseTrace = False
					Else
						Exit Do
					End If
				End If
			Loop

' Reached after a successful parse, an empty response, or exhausted retries; all three paths
' rebuild the grid layout.
ExitOK:
			tdbParts.Cols(0).Caption = "CarWeb"
			tdbParts.Cols(2).Caption = "Description"
			tdbParts.Cols(7).Caption = "System"
			tdbParts.Cols(8).Caption = "Car Remark 1"
			tdbParts.Cols(9).Caption = "Car Remark 2"
			tdbParts.Cols(10).Caption = "Remark 1"
			tdbParts.Cols(11).Caption = "Remark 2"
			tdbParts.Cols(12).Caption = "Remark 3"
			tdbParts.Cols(13).Caption = "Qty"
			tdbParts.Cols(14).Caption = "Pos"

			tdbParts.Cols(0).Width = 123
			tdbParts.Cols(2).Width = 90
			tdbParts.Cols(6).Width = 43
			tdbParts.Cols(8).Width = 80
			tdbParts.Cols(9).Width = 80
			tdbParts.Cols(10).Width = 80
			tdbParts.Cols(11).Width = 80
			tdbParts.Cols(12).Width = 80
			tdbParts.Cols(13).Width = 30
			tdbParts.Cols(14).Width = 37

			tdbParts.Cols(0).Visible = True
			tdbParts.Cols(1).Visible = False
			tdbParts.Cols(2).Visible = True
			tdbParts.Cols(5).Visible = False
			tdbParts.Cols(7).Visible = True
			tdbParts.Cols(8).Visible = True
			tdbParts.Cols(9).Visible = True
			tdbParts.Cols(10).Visible = True
			tdbParts.Cols(11).Visible = True
			tdbParts.Cols(12).Visible = True
			tdbParts.Cols(13).Visible = True
			tdbParts.Cols(14).Visible = True
			tdbParts.BringToFront()
			' Twelve filter combos, indexes 0 to 11, are placed just below the header row of
			' tdbParts.
			For i = 0 To 11 'Move filter down to underneath grid
				cmbFilter(i).Visible = True
				cmbFilter(i).BringToFront()
				cmbFilter(i).Top = tdbParts.Top + tdbParts.Rows(0).HeightDisplay + 1
			Next i

			' Each combo is one pixel wider than its column, and each left edge overlaps the
			' previous combo by one pixel so the borders line up. cmbFilter3 starts at a fixed
			' position instead.
			cmbFilter0.Width = tdbParts.Cols(0).Width + 1 'VRM
			cmbFilter0.Left = tdbParts.Left + 1

			cmbFilter1.Width = tdbParts.Cols(2).Width + 1 'Description
			cmbFilter1.Left = cmbFilter0.Left + cmbFilter0.Width - 1

			cmbFilter2.Width = tdbParts.Cols(3).Width + 1 'Make
			cmbFilter2.Left = cmbFilter1.Left + cmbFilter1.Width - 1

			cmbFilter3.Width = tdbParts.Cols(6).Width + 1 'Part Code
			cmbFilter3.Left = 443

			cmbFilter4.Width = tdbParts.Cols(7).Width + 1 'SYSTEM ID
			cmbFilter4.Left = cmbFilter3.Left + cmbFilter3.Width - 1

			cmbFilter5.Width = tdbParts.Cols(8).Width + 1 'CarInfo
			cmbFilter5.Left = cmbFilter4.Left + cmbFilter4.Width - 1

			cmbFilter6.Width = tdbParts.Cols(9).Width + 1 'Partsrmk1
			cmbFilter6.Left = cmbFilter5.Left + cmbFilter5.Width - 1

			cmbFilter7.Width = tdbParts.Cols(10).Width + 1 'Supp name
			cmbFilter7.Left = cmbFilter6.Left + cmbFilter6.Width - 1

			cmbFilter8.Width = tdbParts.Cols(11).Width + 1 'Packq
			cmbFilter8.Left = cmbFilter7.Left + cmbFilter7.Width - 1

			cmbFilter9.Width = tdbParts.Cols(12).Width + 1 'Reff
			cmbFilter9.Left = cmbFilter8.Left + cmbFilter8.Width - 1

			cmbFilter10.Width = tdbParts.Cols(13).Width + 1 'Qty
			cmbFilter10.Left = cmbFilter9.Left + cmbFilter9.Width - 1

			cmbFilter(11).Width = tdbParts.Cols(14).Width + 1 'FullDescr
			cmbFilter(11).Left = cmbFilter(10).Left + cmbFilter(10).Width - 1

			cmdRefresh.Top = tdbParts.Top + 3
			cmdRefresh.Visible = True
			cmdRefresh.BringToFront()
			cmdRefresh.Left = cmbFilter2.Left + cmbFilter2.Width - 1

			cmbFilter2.BringToFront()
			cmbFilter3.BringToFront()

			' TmpGrd receives a cell-by-cell copy of PrtGrd, rows from 0 and columns from 1.
			TmpGrd.ReDim(0, PrtGrd.UpperBound(1), 1, PrtGrd.UpperBound(2))
			For i = 0 To PrtGrd.UpperBound(1)
				For j = 1 To PrtGrd.UpperBound(2)
					TmpGrd(i, j) = PrtGrd(i, j)
				Next j
			Next i
			' A single-item lookup sorts and shows PrtGrd itself. A multi-item lookup sorts and
			' shows TmpGrd instead, and FiltArray records which array is on screen.
			If lstMulti.Items.Count < 2 Then 'Refuse to allow  filter if partial VRM string 
				PrtGrd.QuickSort(PrtGrd.LowerBound(1), PrtGrd.UpperBound(1), 58, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING) ' Sort PrtGrd on sort key
				FiltArray = False
				Call UpdateTdbGrid(tdbParts, PrtGrd)
			Else
				TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), 58, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING) ' Sort TmpGrd on sort key
				FiltArray = True
				Call UpdateTdbGrid(tdbParts, TmpGrd)
			End If
			UseResGrd = False

		Catch ex As Exception
			' Any exception is reported with the module and method name. The Finally block still
			' restores the default cursor.
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		Finally
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
	End Sub

	''' <summary>
	''' Pauses while pumping Windows messages. For example, wait(500) at tick 1000 sets the end to
	''' 1500 and loops until the tick count reaches 1501.
	''' </summary>
	Public Sub wait(ByVal dblMilliseconds As Double)
		Dim dblEndTime As Double
		Dim dblStartTime As Double
		Dim dblCurrentTime As Double

		Try
			System.Windows.Forms.Application.DoEvents()
			dblCurrentTime = Environment.TickCount
			dblStartTime = Environment.TickCount
			' Adding the Double argument makes the sum a Double, so the addition cannot overflow
			' Int32.
			dblEndTime = Environment.TickCount + dblMilliseconds
			Do
				System.Windows.Forms.Application.DoEvents()
				dblCurrentTime = Environment.TickCount
			Loop Until dblCurrentTime > dblEndTime Or dblCurrentTime < dblStartTime
		Catch ex As Exception
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
		End Try
	End Sub

End Class
End Namespace
