' Shows consumable items in ten fixed panels whose child controls are found by name through
' FindControl (Panel1 to Panel10, PictureBox1 and so on). DisplayTier2 fills the panels with
' second-tier categories and hides their order controls. A click on a panel goes through
' Tier_MouseDown to PerformTierLookup, which reads the tier path back from the panel's labels.
' DisplayProductsVer2 then builds _Results, and DisplayResult shows ten of them with the order
' controls visible. _MainTier, _Tier1 and _Tier2 are shared across these steps, and Option Compare
' Text makes every string = and Like here, query clauses included, case-insensitive.
Option Compare Text

Imports Dalnoren.ConsumableGlobals
Imports Dalnoren.Consumables
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading

Namespace Dalnoren.Consumables
Partial Public Class frmConsumables
	Inherits System.Windows.Forms.Form


#Region "Display"

	''' <summary>
	''' IndexStart is 1-based into _Tier2Results. Example: IndexStart 1 with 4 results fills panels
	''' 1-4, leaves panelIndex at 5, and hides panels 5-10. With no results all ten are hidden.
	''' </summary>
	Private Sub DisplayTier2(ByVal IndexStart As Integer)
		Try
			Dim prodDesc As String = String.Empty

			Dim endIndex As Integer = 0
			Dim startIndex As Integer = 0

			Dim panelIndex As Integer = 1

			typProdGrid.SuspendLayout()
			For pan As Integer = 1 To 10
				CType(FindControl(Me, "Panel" & pan), Panel).Visible = True
			Next

			For i = IndexStart To _Tier2Results.Count
				prodDesc = _Tier2Results(i - 1)

				Dim selPan = CType(FindControl(Me, "Panel" & panelIndex), Panel)
				Dim PicBox = CType(FindControl(Me, "PictureBox" & panelIndex), PictureBox)
				Dim lblProdDesc = CType(FindControl(Me, "lblProdDesc" & panelIndex), Label)

				Dim lblSupp = CType(FindControl(Me, "lblSupplier" & panelIndex), Label)
				Dim lblBrand = CType(FindControl(Me, "lblBrand" & panelIndex), Label)
				Dim lblPartNo = CType(FindControl(Me, "lblPartNo" & panelIndex), Label)

				' The first item on this tier path supplies the image that stands for the whole
				' category.
				Dim pic = (From conItem In ConItems
									 Where conItem.MainTier = _MainTier AndAlso
				 conItem.Tier1 = _Tier1 AndAlso conItem.Tier2 = prodDesc
								 Select conItem.ImageUrl).FirstOrDefault

				PicBox.SizeMode = PictureBoxSizeMode.Zoom
				PicBox.Image = UrlImageToImage("https://www.partscatalog.example/web/images/Consumables/" & pic, PicBox.Width, PicBox.Height)

				' Each Y is set from 0 rather than added to the old value, so repeated calls do
				' not build up the 60 pixel offset. The picture ends at Y 60 and the label at
				' PicBox.Height + 60.
				PicBox.Location = New Point(PicBox.Location.X, 0)										'Move PictureBox to the top of the panel
				lblProdDesc.Location = New Point(lblProdDesc.Location.X, PicBox.Height)					'Move lblProdDesc below the PictureBox	
																										'Move PiconBox and lblProdDesc to the center of the panel
				PicBox.Location = New Point(PicBox.Location.X, PicBox.Location.Y + 60)
				lblProdDesc.Location = New Point(lblProdDesc.Location.X, lblProdDesc.Location.Y + 60)

				lblProdDesc.Text = prodDesc.Replace("&", "&&")											'Prevent underline of text when & character included
				' The supplier and brand labels hold the main tier and tier 1 so that
				' PerformTierLookup can read the path back from them.
				lblSupp.Text = _MainTier
				lblBrand.Text = _Tier1
				lblPartNo.Text = String.Empty
				' Category tiles show only picture and description, so the quantity, price and
				' button controls are hidden.
				ResolvePanelItems(False, panelIndex)

				panelIndex += 1
				' After the tenth panel, panelIndex becomes 0 so the hiding loop below is skipped
				' because every panel is in use.
				If panelIndex > 10 Then
					panelIndex = 0
					Exit For
				End If
			Next

			If panelIndex > 0 Then
				For pan As Integer = panelIndex To 10
					CType(FindControl(Me, "Panel" & pan), Panel).Visible = False
				Next
			End If

			typProdGrid.Visible = True
			typProdGrid.ResumeLayout()
		Catch ex As Exception
			WriteAClog("DisplayTier2 - " & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Sets all thirteen per-panel controls, both the lblSupp/lblBrd/lblPart set and the
	''' lblSupplier/lblBrand set, to the same visibility. If one is missing, the exception is logged
	''' and the controls after it keep their old state.
	''' </summary>
	Private Sub ResolvePanelItems(ByVal Visibility As Boolean, ByVal PanelNo As Integer)
		Try
			Dim btnSelect = CType(FindControl(Me, "btnSelect" & PanelNo), Button)
			Dim btnMinus = CType(FindControl(Me, "btnMinus" & PanelNo), Button)
			Dim btnPlus = CType(FindControl(Me, "btnPlus" & PanelNo), Button)
			Dim txtQty = CType(FindControl(Me, "txtQty" & PanelNo), TextBox)
			Dim txtAvailable = CType(FindControl(Me, "txtAvailable" & PanelNo), TextBox)
			Dim lblSupp = CType(FindControl(Me, "lblSupp" & PanelNo), Label)
			Dim lblBrand = CType(FindControl(Me, "lblBrd" & PanelNo), Label)
			Dim lblPrice = CType(FindControl(Me, "lblPrice" & PanelNo), Label)
			Dim lblAvailable = CType(FindControl(Me, "lblAvailable" & PanelNo), Label)
			Dim lblPartNo = CType(FindControl(Me, "lblPart" & PanelNo), Label)
			Dim lblSupplier = CType(FindControl(Me, "lblSupplier" & PanelNo), Label)
			Dim lblBrand1 = CType(FindControl(Me, "lblBrand" & PanelNo), Label)
			Dim btnAdd = CType(FindControl(Me, "btnAdd" & PanelNo), Button)

			lblSupplier.Visible = Visibility
			lblBrand1.Visible = Visibility
			lblPartNo.Visible = Visibility
			lblAvailable.Visible = Visibility
			lblPrice.Visible = Visibility
			lblBrand.Visible = Visibility
			lblSupp.Visible = Visibility
			txtAvailable.Visible = Visibility
			txtQty.Visible = Visibility
			btnPlus.Visible = Visibility
			btnMinus.Visible = Visibility
			btnSelect.Visible = Visibility
			btnAdd.Visible = Visibility
		Catch ex As Exception
			WriteAClog("ResolvePanelItems - " & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Button matches the clicked tier path, Filter matches the Cons_Id values in _FilterValues,
	''' and Search matches descriptions containing _FilterValues(0).
	''' </summary>
	Private Sub DisplayProductsVer2(ByVal SelectionType As ProductLookupType)
		Try
			typProdGrid.SuspendLayout()

			' Once this flag is set, Tier_MouseDown ignores further tier clicks.
			_ProductDisplayed = True
			btnNext.Enabled = False
			btnPrev.Enabled = False
			_Results = New List(Of ConsumableItems)
			Dim pageCount As Integer = 0
			Select Case SelectionType
				Case ProductLookupType.Button
					_Results = (From conItem In ConItems
								Where conItem.MainTier = _MainTier AndAlso
						conItem.Tier1 = _Tier1 AndAlso conItem.Tier2 = _Tier2
								Select conItem).ToList


				Case ProductLookupType.Filter
					_Results = (From conItem In ConItems
								Where _FilterValues.Contains(conItem.Cons_Id)
								Select conItem).ToList
				Case ProductLookupType.Search
					' Server results are fetched only for a term not yet in SearchedItems.
					' Repeated searches reuse ConItemsSearch.
					If Not SearchedItems.Contains(_FilterValues(0)) Then
						GetConsumableItemsSearch(_CurrentSupplier, _FilterValues(0))
					End If
					' Option Compare Text makes this Like case-insensitive. Characters such as
					' * ? # [ in the search text are bracketed so they match literally.
					Dim searchPattern As String = "*" & CStr(_FilterValues(0)).Replace("[", "[[]").Replace("*", "[*]").Replace("?", "[?]").Replace("#", "[#]") & "*"
					_Results = (From conItem In ConItemsSearch
								Where conItem.ProductDesc Like searchPattern
								Select conItem).ToList
			End Select

			' Ten items per page, so 23 results give 2.3, which rounds up to 3 pages. Zero results
			' give 0, so the label reads "Page 1 of 0" and Next stays disabled.
			pageCount = Math.Ceiling(_Results.Count / 10)
			_PageIndex = 1
			_PageNo = 1
			_PageCount = pageCount
			lblPageNo.Text = "Page 1 of " & _PageCount
			If pageCount > 1 Then
				btnNext.Enabled = True
			End If
			DisplayResult(1)
			BreadCrumbTrail(TierLevel.SecondTier)
			_currentScreen = "Product"
			' The thread is joined at once, so the UI thread waits for GetAPParts, and
			' GetAPPriceComplete always runs after it has finished.
			_GetAPPricesThread = New Thread(AddressOf GetAPParts)
			_GetAPPricesThread.Start()

			_GetAPPricesThread.Join()
			GetAPPriceComplete()

			typProdGrid.Visible = True
			typProdGrid.ResumeLayout()
		Catch ex As Exception
			WriteAClog("DisplayProductsVer2 - " & ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Same panel-filling and hiding scheme as DisplayTier2, but over _Results with order controls
	''' shown.
	''' </summary>
	Private Sub DisplayResult(ByVal IndexStart As Integer)
		Try
			Dim startIndex As Integer = 0
			Dim endIndex As Integer = 0
			Dim panelIndex As Integer = 1
			' Old tooltips are cleared so descriptions from a previous page do not stay on reused
			' labels.
			_tt.RemoveAll()

			For pan As Integer = 1 To 10
				CType(FindControl(Me, "Panel" & pan), Panel).Visible = True
			Next

			For i = IndexStart To _Results.Count
				Dim cItem = _Results(i - 1)

				Dim selPan = CType(FindControl(Me, "Panel" & panelIndex), Panel)
				Dim PicBox = CType(FindControl(Me, "PictureBox" & panelIndex), PictureBox)
				Dim lblProdDesc = CType(FindControl(Me, "lblProdDesc" & panelIndex), Label)

				Dim lblSupp = CType(FindControl(Me, "lblSupplier" & panelIndex), Label)
				Dim lblBrand = CType(FindControl(Me, "lblBrand" & panelIndex), Label)
				Dim lblPartNo = CType(FindControl(Me, "lblPartNo" & panelIndex), Label)
				Dim lblPrice = CType(FindControl(Me, "lblPrice" & panelIndex), Label)
				Dim txtAvailable = CType(FindControl(Me, "txtAvailable" & panelIndex), TextBox)
				Dim txtQty = CType(FindControl(Me, "txtQty" & panelIndex), TextBox)
				' Quantity, availability and price are reset on every panel so values from a
				' previous page or search do not carry over.
				txtAvailable.Text = 0
				txtQty.Text = 1

				lblPrice.Text = "£0.00"
				PicBox.Location = New Point(PicBox.Location.X, 0)										'Move PictureBox to the top of the panel
				lblProdDesc.Location = New Point(lblProdDesc.Location.X, PicBox.Height)					'Move lblProdDesc below the PictureBox	
				PicBox.SizeMode = PictureBoxSizeMode.Zoom

				PicBox.Image = UrlImageToImage("https://www.partscatalog.example/web/images/Consumables/" & cItem.ImageUrl, PicBox.Width, PicBox.Height)
				lblProdDesc.Text = cItem.ProductDesc
				_tt.SetToolTip(lblProdDesc, cItem.ProductDesc)

				lblSupp.Text = cItem.Supplier
				lblBrand.Text = cItem.Brand
				lblPartNo.Text = cItem.PartNumber
				ResolvePanelItems(True, panelIndex)

				panelIndex += 1
				If panelIndex > 10 Then
					panelIndex = 0
					Exit For
				End If
			Next

			If panelIndex > 0 Then
				For pan As Integer = panelIndex To 10
					CType(FindControl(Me, "Panel" & pan), Panel).Visible = False
				Next
			End If
		Catch ex As Exception
			WriteAClog("DisplayResult - " & ex.Message)
		End Try
	End Sub

#End Region

#Region "Tree View"

	Private Sub Tier_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		' Category tiles become product panels after DisplayProductsVer2, so a click then must not
		' start another tier lookup.
		If _ProductDisplayed Then Exit Sub
		PerformTierLookup(sender)
	End Sub

	Private Sub Home_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		Cursor = Cursors.WaitCursor
		tlpHome.Visible = False
		typMain.Visible = True
		' Number of 118-pixel buttons that fit, rounded down. A 600-pixel panel gives 5.08, so 5.
		_ButtonSpaceAvailable = Math.Floor(pnlButtonFilters.Width / 118)

		GetConsumables(sender)

		CreateMainButtonView()
		_CurrentLevel = TierLevel.FirstTier
		Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' The panel number is the digits in the clicked control's name, so "PictureBox3" gives 3 and
	''' "lblProdDesc10" gives 10. A name with no digits makes Integer.Parse throw, which is logged,
	''' and the tiers stay empty.
	''' </summary>
	Private Sub PerformTierLookup(ByVal Ctrl As Control)
		Try
			_MainTier = String.Empty : _Tier1 = String.Empty : _Tier2 = String.Empty
			Dim parts As String = Ctrl.Name
			Dim iPart As Integer = 0
			Dim sNum As String = String.Empty
			For Each c In parts.ToCharArray
				If IsNumeric(c) Then
					sNum += c
				End If
			Next
			iPart = Integer.Parse(sNum)
			If iPart > 0 Then
				Dim lblProdDesc = CType(FindControl(Me, "lblProdDesc" & iPart), Label)
				Dim lblSupp = CType(FindControl(Me, "lblSupplier" & iPart), Label)
				Dim lblBrand = CType(FindControl(Me, "lblBrand" & iPart), Label)
				' "&&" is turned back into "&" so _Tier2 matches the stored Tier2 text that
				' DisplayTier2 escaped for display.
				_MainTier = lblSupp.Text : _Tier1 = lblBrand.Text : _Tier2 = lblProdDesc.Text.Replace("&&", "&")
				' Products are loaded before the filter tree because both read the tier fields set
				' just above.
				DisplayProductsVer2(ProductLookupType.Button)
				CeateSubFilterTreeView()
				If Not _ConsTest Then
					ACWebSuppV8AllServices.SetConsumablesHistory(SYBEMEXCode, Pcn, _CurrentSupplier,
						_MainTier, _Tier1, _Tier2)
				End If
			End If
		Catch ex As Exception
			WriteAClog("PerformTierLookup - " & ex.Message)
		End Try
	End Sub

	Private Sub CeateSubFilterTreeView()
		Try

			' Outside test mode, filters are fetched only when none are cached for this supplier
			' and tier path.
			If Not _ConsTest Then
				Dim cFiltersCount = (From conFilterCount In ConsumableGlobals.Filters
									 Where conFilterCount.Supplier = _CurrentSupplier AndAlso
		conFilterCount.MainTier = _MainTier AndAlso conFilterCount.Tier1 = _Tier1 AndAlso conFilterCount.Tier2 = _Tier2
									 Select conFilterCount
									  ).Count

				If cFiltersCount = 0 Then
					GetConsumableFilters(_CurrentSupplier, _MainTier, _Tier1, _Tier2)
				End If
			Else
				' In test mode the staging filters go into _DtFilters, while the list below still
				' reads ConsumableGlobals.Filters.
				_DtFilters = ACWebSuppV8AllServices.GetConsumablesFiltersSTAGING(_MainTier, _Tier1, _Tier2,
					_CurrentSupplier).Tables(0)
			End If

			Dim lstFilters = (From conFilterSelect In ConsumableGlobals.Filters
					 Where conFilterSelect.Supplier = _CurrentSupplier AndAlso
		conFilterSelect.MainTier = _MainTier AndAlso conFilterSelect.Tier1 = _Tier1 AndAlso
		conFilterSelect.Tier2 = _Tier2
					 Select conFilterSelect
			).ToList

			' Each distinct filter header gets its own panel holding a bold label above a checkbox
			' tree.
			For Each filterHeader In (From filt In lstFilters
									  Select hdr = filt.FilterHeader).Distinct.ToList
				Dim lbl As New Label
				Dim tv As New SYBEMEXTreeView
				Dim pn As New Panel
				lbl.Text = filterHeader
				lbl.Name = "lbl" & filterHeader
				lbl.AutoEllipsis = True
				lbl.Width = pnlFilter.Width - 50
				lbl.Dock = DockStyle.Top
				lbl.Font = New Font("Tahoma", 9, FontStyle.Bold)
				tv.Name = filterHeader
				tv.Dock = DockStyle.Fill
				tv.BorderStyle = BorderStyle.None
				tv.CheckBoxes = True
				pn.Dock = DockStyle.Top
				AddHandler tv.AfterCheck, AddressOf tv_AfterCheck

				pn.Controls.Add(tv)
				pn.Controls.Add(lbl)

				' The anonymous type uses Key fields, so Distinct drops rows where both ConsId and
				' FilterValue repeat. Each node uses ConsId as its key and FilterValue as its
				' text.
				For Each filtValues As Object In (From filtVal In lstFilters
										Where filtVal.FilterHeader = filterHeader
										Select New With {Key .ConsId = filtVal.ConsId, Key .FilterValue = filtVal.FilterValue}).Distinct.ToList
					If Not IsDBNull(filtValues.ConsId) Then tv.Nodes.Add(filtValues.ConsId, filtValues.FilterValue)
				Next
				' The panel is sized to fit every node. With a 23-pixel label, 16-pixel rows and 3
				' nodes, the height is 23 + 48 + 25 = 96.
				pn.Height = lbl.Height + (tv.ItemHeight * tv.Nodes.Count) + 25
				pn.SendToBack()
				pnlFilter.Controls.Add(pn)
			Next
			' A control sent to the back is docked first, so the header panel stays at the top
			' above the filter panels.
			pnlFilterHeader.SendToBack()
		Catch ex As Exception
			WriteAClog("CeateSubFilterTreeView - " & ex.Message)
		End Try
	End Sub

#End Region

#Region "Filter Cleanup"

	''' <summary>
	''' Every check or uncheck of any node reruns the whole filter lookup.
	''' </summary>
	Private Sub tv_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
		PerformFilterLookup()
	End Sub

#End Region

End Class
End Namespace
