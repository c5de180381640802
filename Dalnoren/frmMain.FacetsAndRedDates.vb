' Drives the parts grid flxCatParts and the panels around it. Supplier and Pos checklists are
' built from the grid's bound table, with a count on each item, and checking an item edits that
' column's filter and reapplies all filters. Unbound cell values are kept in _hash under "row|col"
' keys. The registration date in ACDATASET is compared with each row's Years range to colour the
' Years cell or hide the row, and SetCellStyles assigns the style fields that this code applies.
' The rest handles the copy menu, cell editing in flxAutoPartDets, and Shift+arrow keys that move
' its selection from flxCatParts.
Option Compare Text
Imports C1.Win.C1FlexGrid
Imports System.Globalization

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ' _hash is a HashTable containing bound values for # and A columns
#Region "   FACETS   "
    ''' <summary>
    ''' Rebuilds both checklists from the distinct column values of the grid's table. Each item
    ''' reads "value (count)", and the list's ColumnWidth is set to the widest measured item plus
    ''' 20, so every column fits the longest entry.
    ''' </summary>
    Private Sub PopulateFacetLists()
        Globals.WriteAClog("populatefacetlists start")
        Me.chkLstPos.Items.Clear()
        Me.chkLstSupp.Items.Clear()

        ' This is an implicit conversion, so the grid must be bound directly to a DataTable or
        ' this line throws.
        Dim dtMain As DataTable = flxCatParts.DataSource
        Dim recCount, longest, fwidth As Integer
        longest = 0
        fwidth = 0
        Dim dt As DataTable
        Dim bf As BrandFilterV2 = New BrandFilterV2
        Dim gdi As Drawing.Graphics
        ' chklst Supplier
        Dim dv As DataView = New DataView(dtMain)
        ' ToTable(True, ...) keeps one row per distinct Supplier, so each supplier is listed once.
        dt = dv.ToTable(True, "Supplier")

        gdi = chkLstSupp.CreateGraphics

        For Each dr As DataRow In dt.Rows
            ' Single quotes are doubled for the Select expression, so Bob's becomes 'Bob''s', and
            ' three matching rows give the item "Bob's (3)".
            recCount = dtMain.Select("Supplier = '" & dr("Supplier").ToString.Replace("'", "''") & "'").Length
            chkLstSupp.Items.Add(dr("Supplier") & " (" & recCount & ")")
            Dim siz As SizeF = gdi.MeasureString(dr("Supplier") & " (" & recCount & ")", chkLstSupp.Font)
            fwidth = siz.Width + 20
            If fwidth > longest Then longest = fwidth
        Next
        chkLstSupp.ColumnWidth = longest
        ' Each Graphics taken from CreateGraphics is disposed once its list has been measured.
        gdi.Dispose()

        '_______________________________________
        ' Chklst POS
        dt = dv.ToTable(True, "Pos")
        ' The width is reset so the Pos list is sized only by its own entries.
        longest = 0
        gdi = chkLstPos.CreateGraphics
        For Each dr As DataRow In dt.Rows
            ' DBNull and empty Pos values get no item; under Option Compare Text the <> "" test is
            ' case-insensitive but still matches only the empty string.
            If Not IsDBNull(dr("Pos")) Then
                If dr("Pos") <> "" Then
                    recCount = dtMain.Select("Pos = '" & dr("Pos").ToString.Replace("'", "''") & "'").Length
                    chkLstPos.Items.Add(dr("Pos") & " (" & recCount & ")")
                End If
                Dim siz As SizeF = gdi.MeasureString(dr("Pos") & " (" & recCount & ")", chkLstPos.Font)
                fwidth = siz.Width + 20
                If fwidth > longest Then longest = fwidth
            End If
        Next
        chkLstPos.ColumnWidth = longest
        gdi.Dispose()
        btnViewMore.Enabled = True
        btnClearFacet.Enabled = True
        Globals.WriteAClog("populatefacetlists finish")

    End Sub
    ''' <summary>
    ''' ItemCheck fires before the new state is stored, so CheckedItems.Count still includes an item
    ''' that is being unchecked. A count above 1 means other items stay checked and only this value
    ''' is removed; otherwise it was the last one and the filter is cleared.
    ''' </summary>
    Private Sub chkLstSupp_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLstSupp.ItemCheck
        Me.Cursor = Cursors.WaitCursor
        ' Both lists are disabled until ApplyFilters returns, so no further check can start while
        ' the grid is refiltering.
        Me.chkLstSupp.Enabled = False
        Me.chkLstPos.Enabled = False

        Dim bf As New BrandFilterV2
        ' The column's own filter object is edited in place, and the change takes effect at
        ' ApplyFilters.
        bf = flxCatParts.Cols("Supplier").Filter
        Dim itm As String = chkLstSupp.Items(e.Index)
        ' The text from the last "(" onward is removed, so "Acme (UK) (4)" gives "Acme (UK)".
        ' Every item needs the "(" that PopulateFacetLists adds.
        itm = itm.Remove(itm.LastIndexOf("(")).Trim

        If e.NewValue = CheckState.Checked Then
            bf.Filtered.Add(itm)
        Else
            If chkLstSupp.CheckedItems.Count > 1 Then
                bf.Filtered.Remove(itm)
            Else
                bf.Filtered.Clear()
            End If
        End If
        flxCatParts.ApplyFilters()
        Me.Cursor = Cursors.Arrow
        Me.chkLstSupp.Enabled = True
        Me.chkLstPos.Enabled = True
    End Sub
    ''' <summary>
    ''' Does the same for the Pos column's CustomFilter and follows the same before-change count
    ''' rule as the Supplier handler.
    ''' </summary>
    Private Sub chkLstPos_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLstPos.ItemCheck
        Me.Cursor = Cursors.WaitCursor
        Me.chkLstSupp.Enabled = False
        Me.chkLstPos.Enabled = False
        Dim cf As New CustomFilter
        Dim bf As New List(Of String)
        cf = flxCatParts.Cols("Pos").Filter
        Dim itm As String = chkLstPos.Items(e.Index)
        ' Everything from the last "(" is dropped and the rest is trimmed, so "Front (8)" gives
        ' "Front".
        itm = itm.Remove(itm.LastIndexOf("(")).Trim
        bf.Add(itm)
        If e.NewValue = CheckState.Checked Then
            cf.Filtered.Add(itm)
        Else
            If chkLstPos.CheckedItems.Count > 1 Then
                cf.Filtered.Remove(itm)
            Else
                cf.Filtered.Clear()
            End If
        End If
        flxCatParts.ApplyFilters()
        Me.Cursor = Cursors.Arrow
        Me.chkLstSupp.Enabled = True
        Me.chkLstPos.Enabled = True
    End Sub
    ''' <summary>
    ''' Works as a toggle: an open FACET form is disposed, and otherwise it is shown topmost with
    ''' the currently filtered parts.
    ''' </summary>
    Private Sub btnViewMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btnViewMore.LinkClicked
        'view detailed facets in large meny grid
        If Application.OpenForms.OfType(Of FACET).Any Then
            FACET.Dispose()
        Else
            ' The screen point (pnlFacet.Width - 1, 0) puts the form's top-left corner on the
            ' panel's right edge.
            FACET.LocationValue = pnlFacet.PointToScreen(New Point(pnlFacet.Width - 1, 0))
            FACET.FilteredDt = GetFilteredCatParts()
            FACET.TopMost = True
            FACET.Show()
        End If
    End Sub
    ''' <summary>
    ''' Both facet popups are placed in screen coordinates, so they are disposed whenever the main
    ''' form moves.
    ''' </summary>
    Private Sub frmMain_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Move
        If Application.OpenForms.OfType(Of FACET).Any Then
            FACET.Dispose()
        End If
        If frmFACET.Visible Then
            frmFACET.Dispose()
        End If
    End Sub
    Private Sub flxCatParts_SetUnboundValue(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.UnboundValueEventArgs) Handles flxCatParts.SetUnboundValue
        ' Handle any unbound values by storing values in the Hashtable _hash
        ' so that the coord's of the cell are used as the key
        Dim dvr As DataRowView = CType(flxCatParts.Rows(e.Row).DataSource, DataRowView)
        ' Values are stored under the cell's grid coordinates, so row 5, column 2 uses the key
        ' "5|2".
        _hash.Item(e.Row.ToString & "|" & e.Col.ToString) = e.Value
    End Sub
    Private Sub flxCatParts_GetUnboundValue(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.UnboundValueEventArgs) Handles flxCatParts.GetUnboundValue
        ' Handle any unbound values by retrieving value from _hash
        Dim dvr As DataRowView = CType(flxCatParts.Rows(e.Row).DataSource, DataRowView)
        ' For a key that was never set, the Hashtable indexer returns Nothing.
        e.Value = _hash.Item(e.Row.ToString & "|" & e.Col.ToString)
    End Sub
    ''' <summary>
    ''' Removes every _hash key that contains hashPos anywhere. String.Contains is ordinal and is
    ''' not affected by Option Compare Text.
    ''' </summary>
    Public Sub ClearHasHTable(ByVal hashPos As String)

        Dim ArrOfKeys As New List(Of String)

        ' Keys are collected first and removed in a second loop, because a Hashtable cannot be
        ' changed while its Keys are being enumerated.
        For Each Key As String In _hash.Keys
            If Key.Contains(hashPos) Then
                ArrOfKeys.Add(Key)
            End If
        Next
        For Each Key As String In ArrOfKeys
            _hash.Remove(Key)
        Next

    End Sub
    Private Sub btnClearFacet_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btnClearFacet.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        Me.chkLstSupp.Enabled = False
        Me.chkLstPos.Enabled = False

        For Each col As C1.Win.C1FlexGrid.Column In flxCatParts.Cols
            ' Only columns whose Name contains the lowercase text "filter" and whose filter is
            ' active are reset.
            If col.Name.Contains("filter") And col.Filter.IsActive Then
                col.Filter.Reset()
            End If
        Next

        'empty the Supp filter
        flxCatParts.Cols("Supplier").Filter.Reset()
        For i = 0 To chkLstSupp.Items.Count - 1
            ' Each item that actually changes state raises ItemCheck, so the handlers above run
            ' and call ApplyFilters again; items that are already unchecked raise nothing.
            chkLstSupp.SetItemCheckState(i, CheckState.Unchecked)
        Next

        'empty the custom filter
        flxCatParts.Cols("Pos").Filter.Reset()

        'empty the pos filter
        For i = 0 To chkLstPos.Items.Count - 1
            chkLstPos.SetItemCheckState(i, CheckState.Unchecked)
        Next
        flxCatParts.ApplyFilters()

        Me.Cursor = Cursors.Arrow
        Me.chkLstSupp.Enabled = True
        Me.chkLstPos.Enabled = True
    End Sub

    Private Sub btnPartsCmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartsCmp.Click
        ' Row 0 is the header, so the compare dialog opens only when at least one data row exists.
        If flxCatParts.Rows.Count > 1 Then
            frmPartsCompare.DtPartsList = GetFilteredCatParts()
            ' The checked-part list is passed only when CompareLookup is nonzero.
            If CompareLookup <> 0 Then
                frmPartsCompare.CheckedList = New List(Of String)
                frmPartsCompare.CheckedList = CheckedList
            End If
            frmPartsCompare.ShowDialog()
        End If
    End Sub
#End Region

#Region " RED DATES & FILTERING COL "
    ' this function sets the red date cells
    Private Sub CheckRedDates()
        ' Marks a row's Years cell red when the registration month falls before the start of its
        ' Years range. For example, a vehicle registered in 03/2010 gives fromMonth "03/10" and
        ' the string "01/03/10"; a Years start of "06/12" gives "01/06/12". Both strings are
        ' parsed with the current culture.
        Dim fromMonth As String
        Dim toMonth As String
        Dim fromDate As Date
        Dim toDate As Date
        Dim vehicDate As Date
        Dim vd As String
        Dim vehicle As Row


        ' Disable redlines function if nothing is selected in VRM box
        If cmbVrm.Text <> "" And ACDATASET.Tables("VRMc").Rows.Count > 0 Then
            ' DateRegistered is read from the first VRMc row, and Date.Parse throws if it is not a
            ' valid date.
            vd = ACDATASET.Tables("VRMc").Rows(0).Item("DateRegistered")
            vehicDate = Date.Parse(vd)
            fromMonth = vehicDate.ToString("MM/yy")
            toMonth = ""
            For Each vehicle In flxCatParts.Rows
                If vehicle.Index > 0 Then
                    ' Every data row is set back to normalCell first, so marks from an earlier
                    ' call are cleared. normalCell is assigned in SetCellStyles.
                    flxCatParts.SetCellStyle(vehicle.Index, flxCatParts.Cols("Years").Index, normalCell)
                    ' Rows whose v7 is "A" are never marked, and under Option Compare Text "a"
                    ' also matches.
                    If vehicle.Item("v7") <> "A" Then
                        toMonth = Globals.field(vehicle.Item("Years"), "-", 1)

                        ' A value shorter than five characters, such as "2012", becomes "01/2012",
                        ' and after the prefix on the next line it becomes "01/01/2012".
                        If toMonth.Length < 5 Then
                            toMonth = "01/" & toMonth
                        End If
                        ' And does not short-circuit, so both parses always run, and both must
                        ' succeed before the dates are compared.
                        If Date.TryParse("01/" & fromMonth, fromDate) And Date.TryParse("01/" & toMonth, toDate) Then
                            If fromDate < toDate Then
                                flxCatParts.SetCellStyle(vehicle.Index, flxCatParts.Cols("Years").Index, ACColours.RedLine)
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Each style is created only if its name is absent. Calling this again neither duplicates a
    ''' style nor reassigns its field.
    ''' </summary>
    Private Sub SetCellStyles()

        ' Create Styles for P/F, own, red cells etc....

        If flxCatParts.Styles.Item("V8Line") Is Nothing Then
            V8Line = flxCatParts.Styles.Add("V8Line")
            V8Line.BackColor = Color.LightSkyBlue
            V8Line.ForeColor = Color.Black
        End If

        If flxCatParts.Styles.Item("RedDate") Is Nothing Then
            redDateCell = flxCatParts.Styles.Add("RedDate")
            redDateCell.BackColor = Color.Red
            redDateCell.ForeColor = Color.White
        End If
        'green v8 line
        If flxCatParts.Styles.Item("GreenLine") Is Nothing Then
            greenLine = flxCatParts.Styles.Add("GreenLine")
            greenLine.BackColor = Color.FromArgb(0, 255, 0)
        End If
        'blue line
        If flxCatParts.Styles.Item("BlueLine") Is Nothing Then
            blueLine = flxCatParts.Styles.Add("BlueLine")
            blueLine.BackColor = Color.Aqua
        End If
        If flxCatParts.Styles.Item("Own") Is Nothing Then
            ownStyle = flxCatParts.Styles.Add("Own")
            ownStyle.BackColor = Color.FromArgb(128, 255, 128)
            ownStyle.ForeColor = Color.Black
        End If
        If flxCatParts.Styles.Item("Normal") Is Nothing Then
            normalStyle = flxCatParts.Styles.Add("Normal")
            normalStyle.BackColor = Color.White
            normalStyle.ForeColor = Color.Black
        End If


        ' V7/8 grid styles
        If grdVRMnew.Styles.Item("Matched") Is Nothing Then
            matchedCell = grdVRMnew.Styles.Add("Matched")
            matchedCell.BackColor = Color.Aqua
        End If
        If grdVRMnew.Styles.Item("UnMatched") Is Nothing Then
            unMatchedCell = grdVRMnew.Styles.Add("UnMatched")
            unMatchedCell.BackColor = Color.FromArgb(255, 192, 128)
        End If

        If grdVRMnew.Styles.Item("Normal") Is Nothing Then
            normalCell = grdVRMnew.Styles.Add("Normal")
            normalCell.BackColor = Color.White
            normalCell.ForeColor = Color.Black
        End If

    End Sub
    Private Sub RemoveRedDates_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles RemoveRedDates.Click
        HideRedDates()
        ' The flag records that rows have been hidden by registration date.
        RedDatesHidden = True
    End Sub
    ''' <summary>
    ''' Hides every row whose range excludes the registration month: the month comes before the
    ''' first "-" part of Years, or after the second. Rows hidden here are never made visible again
    ''' by this method.
    ''' </summary>
    Private Sub HideRedDates()
        Dim fromMonth As String
        Dim toMonthV7 As String
        Dim toMonthV8 As String
        Dim fromDate As Date
        Dim toDate As Date
        Dim vehicDate As Date
        If cmbVrm.Text <> "" And ACDATASET.Tables("VRM").Rows.Count > 0 Then

            For Each vehicle As Row In flxCatParts.Rows
                ' Row 17, column 0 of the VRM table is reread on every pass of the loop.
                fromMonth = ACDATASET.Tables("VRM").Rows(17)(0)
                toMonthV7 = ""
                toMonthV8 = ""
                If Trim(fromMonth) <> "" Then
                    ' Characters 4–5 and the last two characters are joined, so "15/03/2010"
                    ' becomes "03/10". A blank value is left as it is and will fail the parse
                    ' below.
                    fromMonth = Mid(fromMonth, 4, 2) & "/" & Strings.Right(fromMonth, 2)
                End If
                If vehicle.Item("v7") <> "A" Then
                    toMonthV7 = Globals.field(vehicle.Item("Years"), "-", 1)
                    toMonthV8 = Globals.field(vehicle.Item("Years"), "-", 2)
                    If toMonthV7.Length < 5 Then
                        toMonthV7 = "01/" & toMonthV7
                    End If
                    If toMonthV8.Length < 5 Then
                        toMonthV8 = "01/" & toMonthV8
                    End If
                    ' If the registration month does not parse, the row stays visible. Both range
                    ' ends are parsed with InvariantCulture.
                    If Date.TryParse("01/" & fromMonth, CultureInfo.InvariantCulture, DateTimeStyles.None, fromDate) Then
                        If Date.TryParse("01/" & toMonthV7, CultureInfo.InvariantCulture, DateTimeStyles.None, toDate) Then
                            If fromDate < toDate Then
                                vehicle.Visible = False
                            End If
                        End If
                        If Date.TryParse("01/" & toMonthV8, CultureInfo.InvariantCulture, DateTimeStyles.None, toDate) Then
                            If fromDate > toDate Then
                                vehicle.Visible = False
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' After hiding, the first visible data row is selected, and the detail panels are
        ' refreshed for it in this order: PopulateSinfo, DisplayPartImage, GetACPart,
        ' SelectAPGridPart. Exit For stops after that one row.
        If flxCatParts.Rows.Count > 1 Then
            For Each vehicle As Row In flxCatParts.Rows
                If vehicle.Index > 0 Then
                    If vehicle.IsVisible Then
                        flxCatParts.Row = vehicle.Index
                        PopulateSinfo()
                        DisplayPartImage()

                        GetACPart()

                        SelectAPGridPart()

                        Exit For

                    End If
                End If
            Next
        End If
    End Sub
#End Region

#Region "   COPY TO CLIPBOARD   "

    Private Sub C1ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1ContextMenu2.Popup
        CopyText.Enabled = False
        ' The row and part number are captured when the menu opens, so Copy uses the cell under
        ' the mouse at that moment, not the one under it at click time.
        partRow = flxCatParts.MouseRow
        Dim col As Integer = flxCatParts.MouseCol

        ' Copy is enabled only over grid column 7 in a data row.
        If col = 7 AndAlso flxCatParts.MouseRow > 0 Then
            partNo = flxCatParts.Rows(flxCatParts.MouseRow).Item(flxCatParts.MouseCol)
            CopyText.Enabled = True
        End If
    End Sub

    Private Sub CopyText_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles CopyText.Click
        CopyToClipboard(partNo)
    End Sub
#End Region

#Region "   AUTOPART DETAILS GRID EVENTS    "
    ''' <summary>
    ''' Clears the vehicle lookup, the selections, the product tree and the search, and restores
    ''' "Product Search" in italics.
    ''' </summary>
    Private Sub btnCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        ClearVRM()
        Me.ddCarList.Text = ""
        Me.lstSelMod.Text = ""
        Me.lstSelSmod.Text = ""
        Me.lstSelEng.Text = ""
        Me.lstSelYear.Text = ""
        Me.FlashyButton1.FlashStop()
        Me.pnlIcon1.Visible = False
        Me.pnlIcon2.Visible = False
        Me.lstMulti.Items.Clear()
        If IsTreeView Then
            ClearProductTree()
        End If
        Me.txtVehProdSearch.Text = "Product Search"
        ' A new italic Font keeps the same family and size as the current one.
        Me.txtVehProdSearch.Font = New Font(Me.txtVehProdSearch.Font.FontFamily, Me.txtVehProdSearch.Font.Size, FontStyle.Italic)
        Me.lstSearch.Items.Clear()

    End Sub
    Private Sub flxAutoPartDets_BeforeDeleteRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxAutoPartDets.BeforeDeleteRow


    End Sub
    Private Sub flxAutoPartDets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flxAutoPartDets.MouseDown
        ' A press with any mouse button on a data row starts an edit. A right-click on the header
        ' row toggles the "Cost Price" column only when UseQuickCo is off and ShwCost is on.
        If flxAutoPartDets.MouseRow > 0 Then
            APStartEdit()
        ElseIf flxAutoPartDets.MouseRow = 0 And e.Button = Windows.Forms.MouseButtons.Right Then
            If Not UseQuickCo Then
                If ShwCost Then
                    With flxAutoPartDets
                        If .Cols("Cost Price").Visible Then
                            .Cols("Cost Price").Visible = False
                        Else
                            .Cols("Cost Price").Visible = True

                        End If
                    End With
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only two columns can be edited, and ProdInformation decides which: columns 4 and 7 when it
    ''' is 1, otherwise 3 and 6. The second of the pair also needs AmendPrices = 1. lastColUsed
    ''' records the column being edited, and a click on any other column does nothing.
    ''' </summary>
    Private Sub APStartEdit()
        With flxAutoPartDets
            If Not .DataSource Is Nothing Then
                Dim editCol As Integer = flxAutoPartDets.MouseCol
                .EndUpdate()
                If ProdInformation = 1 Then
                    Select Case editCol
                        Case 4
                            .Col = 4
                            .StartEditing()
                            .Editor.Select()
                            lastColUsed = 4
                        Case 7
                            If AmendPrices = 1 Then
                                .Col = 7
                                .StartEditing()
                                .Editor.Select()
                                lastColUsed = 7
                            End If

                    End Select
                Else
                    Select Case editCol
                        Case 3
                            .Col = 3
                            .StartEditing()
                            .Editor.Select()
                            lastColUsed = 3
                        Case 6
                            If AmendPrices = 1 Then
                                .Col = 6
                                .StartEditing()
                                .Editor.Select()
                                lastColUsed = 6
                            End If
                    End Select


                End If
            End If
        End With
    End Sub

#End Region

#Region "Keystrokes"
    Private Sub flxCatParts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flxCatParts.KeyDown
        Try
            ' The start time is recorded only on the first key press, because recordOnce then
            ' stays True.
            If Not recordOnce Then
                startTime = Timer()
                Console.WriteLine("flxCatParts_KeyDown - Start " & startTime)
                recordOnce = True
            End If
            keyDown = True 'this maintains the highlight when mouse goes off
            Dim selectedRow As Integer = flxAutoPartDets.Row
            Dim selectedRow2 As Integer = flxCatParts.Row
            Dim selectedRow3 As Integer = flxCatParts.Row
            Console.WriteLine("flxCatParts_KeyDown - " & keyDown & " " & flxCatParts.Rows.Item(selectedRow2).Item("Part Number"))
            ' WE CHANGE FOCUS TO AP GRID if shift arrows are pressed :)
            If (e.KeyCode And Keys.KeyCode) = Keys.Up AndAlso e.Modifiers = Keys.Shift Then

                ' The selection wraps around. With Rows.Count 5, so data rows 1–4, Shift+Up on row
                ' 1 moves to row 4.
                If selectedRow - 1 < 1 Then
                    flxAutoPartDets.Row = flxAutoPartDets.Rows.Count - 1
                Else
                    flxAutoPartDets.Row = selectedRow - 1
                End If

                ' Setting Handled stops flxCatParts from moving its own row for this key.
                e.Handled = True

            ElseIf (e.KeyCode And Keys.KeyCode) = Keys.Down AndAlso e.Modifiers = Keys.Shift Then
                ' Shift+Down on the last data row wraps to row 1.
                If selectedRow + 1 > flxAutoPartDets.Rows.Count - 1 Then
                    flxAutoPartDets.Row = 1
                Else
                    flxAutoPartDets.Row = selectedRow + 1
                End If

                e.Handled = True

            End If
            ' Enter is fully consumed, calls APInclude(True), and returns focus to flxCatParts.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                e.SuppressKeyPress = True
                APInclude(True)
                flxCatParts.Focus()
            End If
        Catch
            ' Any exception in the handler is logged and goes no further.
            WriteAClog("flxCatParts_KeyDown ERROR - " & Err.Description)
        End Try
    End Sub

#End Region

End Class
End Namespace
