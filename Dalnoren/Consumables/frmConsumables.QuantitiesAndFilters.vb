' Handles the consumables form's filter checklists, result paging, per-row quantity buttons,
' basket updates, search box, breadcrumb links and saved window size. Rows on the form are found
' through numbered control names: the digits in a clicked control's name pick PanelN, and the
' txtQtyN, lblPartNoN, lblPriceN and similar controls inside it. Checked filter nodes and search
' text are collected into the shared _FilterValues list and passed to DisplayProductsVer2 along
' with a lookup type. ClearFilters raises _ClearingFilters while it unchecks nodes, so that
' PerformFilterLookup returns at once during the clear. CheckQty writes rows into the "Basket"
' table, and GetTotalQty sums that table for the basket button caption.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.ComponentModel

Namespace Dalnoren.Consumables
Partial Public Class frmConsumables
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks each Panel inside pnlFilter and each TreeView in it, reading only top-level nodes, so
    ''' child nodes are never counted. A node's Name can hold several values joined by "^". Each
    ''' piece becomes its own filter value, but FiltCount counts nodes: a checked node named "A^B"
    ''' adds two values and one to the count.
    ''' </summary>
    Private Sub PerformFilterLookup()
        Dim FiltCount As Integer = 0
        _FilterValues = New List(Of String)

        Try
            ' _FilterValues has already been reset to an empty list before this early exit.
            If _ClearingFilters = True Then Exit Sub

            For Each pnlctrl As Control In pnlFilter.Controls
                If TypeOf pnlctrl Is Panel Then
                    Dim foundTreeView As Boolean = False
                    Dim atleastOneTreeNode As Boolean = False
                    For Each ctrl As Control In pnlctrl.Controls
                        If TypeOf ctrl Is TreeView Then
                            Dim tree As TreeView = DirectCast(ctrl, TreeView)
                            For Each node As TreeNode In tree.Nodes

                                If node.Checked = True Then
                                    Dim vals As String() = node.Name.Split("^")
                                    For Each s As String In vals
                                        _FilterValues.Add(s)
                                    Next
                                    FiltCount = FiltCount + 1
                                    lblFiltNo.Text = "(" & FiltCount & ")"
                                End If
                            Next
                        End If
                    Next
                End If
            Next

            ' Set again after the loop because the in-loop update only runs for a checked node, so
            ' with nothing checked this is what shows "(0)".
            lblFiltNo.Text = "(" & FiltCount & ")"

            ' Any collected value selects the Filter lookup; an empty list falls back to the
            ' Button lookup, so products are redisplayed either way.
            If _FilterValues.Count > 0 Then
                DisplayProductsVer2(ProductLookupType.Filter)
            Else
                DisplayProductsVer2(ProductLookupType.Button)
            End If
        Catch ex As Exception
            WriteAClog("PerformFilterLookup - " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds one filter section from a column of _DtConsumables, with one checkable node per
    ''' distinct value. If the column does not exist, it returns without adding anything. The tree
    ''' is added before the label: WinForms docks the later-added control first, so the label takes
    ''' the top strip and the tree fills the rest.
    ''' </summary>
    Private Sub CeateMainFilterTreeView(ByVal FilterName As String)

        Dim dt As DataTable
        Dim lbl As Label
        Dim tree As SYBEMEXTreeView
        Dim Pnl As Panel
        Try
            If _DtConsumables.Columns.Contains(FilterName) = False Then Exit Sub
            Dim dataView As New DataView(_DtConsumables)
            ' ToTable(True, ...) keeps distinct values only, so each value appears once in the
            ' list however many products share it.
            dt = dataView.ToTable(True, FilterName)
            lbl = New Label
            tree = New SYBEMEXTreeView()
            Pnl = New Panel
            lbl.Text = FilterName
            lbl.AutoSize = True
            lbl.Dock = DockStyle.Top
            tree.Dock = DockStyle.Fill
            tree.BorderStyle = BorderStyle.None
            tree.CheckBoxes = True
            Pnl.Dock = DockStyle.Top
            Pnl.Controls.Add(tree)
            Pnl.Controls.Add(lbl)

            For Each dr As DataRow In dt.Rows
                ' The value is both key and text; the key becomes node.Name, which
                ' PerformFilterLookup splits on "^", so a value containing "^" yields several
                ' filter values.
                tree.Nodes.Add(dr(FilterName).ToString, dr(FilterName).ToString)
            Next

            ' Sized to show the label plus one row per node, e.g. a 13 px label and four nodes of
            ' 16 px give 13 + 64 = 77 px.
            Pnl.Height = lbl.Height + (tree.ItemHeight * tree.Nodes.Count)
            Pnl.SendToBack()

            pnlFilter.Controls.Add(Pnl)

        Catch ex As Exception
            WriteAClog("CeateFilterTreeView - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each click moves the start index forward by 10 and the page number by 1, so page and index
    ''' advance together in steps of ten rows.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Dim screen As String
        btnPrev.Enabled = True
        _PageIndex += 10
        _PageNo += 1
        btnPrev.Enabled = True
        lblPageNo.Text = "Page " & _PageNo & " of " & _PageCount
        screen = _currentScreen.ToUpper
        Select Case screen
            Case "PRODUCT"
                DisplayResult(_PageIndex)
                btnNext.Enabled = False
                btnPrev.Enabled = False
                _GetAPPricesThread = New System.Threading.Thread(AddressOf GetAPParts)
                _GetAPPricesThread.Start()
                ' Join makes this handler wait until GetAPParts has returned, so
                ' GetAPPriceComplete runs only after that work is done, and on this thread.
                _GetAPPricesThread.Join()
                GetAPPriceComplete()
            Case "TIER2"
                DisplayTier2(_PageIndex)
        End Select
        ' An equality test is enough because each click moves exactly one page; e.g. with
        ' _PageCount 3, reaching page 3 disables Next.
        If _PageNo = _PageCount Then btnNext.Enabled = False
    End Sub

    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        Dim screen As String
        btnNext.Enabled = True
        ' Mirrors btnNext_Click in reverse: index back by 10, page back by 1.
        _PageIndex -= 10
        _PageNo -= 1
        btnNext.Enabled = True
        lblPageNo.Text = "Page " & _PageNo & " of " & _PageCount
        screen = _currentScreen.ToUpper
        Select Case screen
            Case "PRODUCT"
                DisplayResult(_PageIndex)
                btnNext.Enabled = False
                btnPrev.Enabled = False
                _GetAPPricesThread = New System.Threading.Thread(AddressOf GetAPParts)
                _GetAPPricesThread.Start()
                _GetAPPricesThread.Join()
                GetAPPriceComplete()
            Case "TIER2"
                DisplayTier2(_PageIndex)
        End Select
        ' Page 1 is the lower bound, so Prev is disabled there.
        If _PageNo = 1 Then btnPrev.Enabled = False
    End Sub

    Private Sub btnPlus_Click(sender As Object, e As EventArgs) Handles btnPlus1.Click, btnPlus2.Click, btnPlus3.Click, btnPlus4.Click, btnPlus5.Click, btnPlus6.Click, btnPlus7.Click, btnPlus8.Click, btnPlus9.Click, btnPlus10.Click
        Dim btnControl As Button = DirectCast(sender, Button)
        IncreaseQty(btnControl)
    End Sub
    ''' <summary>
    ''' All digits in the button name are joined to form the row index, e.g. "btnPlus10" gives "10",
    ''' so Panel10 and txtQty10 are used.
    ''' </summary>
    Private Sub IncreaseQty(ByVal Btn As Button)
        Try
            Dim BtnIndex As String = String.Empty
            For Each c As Char In Btn.Name
                If IsNumeric(c) Then BtnIndex = BtnIndex & c
            Next
            Dim pnl As Panel = FindControl(Me, "Panel" & BtnIndex)
            Dim txtQty As TextBox = FindControl(pnl, "txtQty" & BtnIndex)
            With txtQty
                ' With late binding, "3" + 1 becomes the number 4 and is written back as text;
                ' non-numeric or empty text throws and is logged by the Catch.
                .Text = txtQty.Text + 1
            End With

        Catch ex As Exception
            WriteAClog("IncreaseQty - " & ex.Message)
        End Try

    End Sub

    Private Sub btnMinus_Click(sender As Object, e As EventArgs) Handles btnMinus1.Click, btnMinus2.Click, btnMinus3.Click, btnMinus4.Click, btnMinus5.Click, btnMinus6.Click, btnMinus7.Click, btnMinus8.Click, btnMinus9.Click, btnMinus10.Click
        Dim btnControl As Button = DirectCast(sender, Button)
        DecreaseQty(btnControl)
    End Sub
    ''' <summary>
    ''' Same row lookup as IncreaseQty, by the digits in the button name.
    ''' </summary>
    Private Sub DecreaseQty(ByVal Btn As Button)
        Dim BtnIndex As String
        Dim pnl As Panel
        Dim Txtbox As TextBox
        Try
            BtnIndex = String.Empty
            For Each c As Char In Btn.Name
                If IsNumeric(c) Then BtnIndex = BtnIndex & c
            Next
            pnl = FindControl(Me, "Panel" & BtnIndex)
            Txtbox = FindControl(pnl, "txtQty" & BtnIndex)
            With Txtbox
                .Text = .Text - 1
            End With

            ' Clamps at zero: "0" minus 1 gives -1, which is compared numerically and replaced
            ' with 0.
            If Txtbox.Text < 0 Then Txtbox.Text = 0

        Catch ex As Exception
            WriteAClog("IncreaseQty - " & ex.Message)
        End Try

    End Sub

    Private Sub txtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQty1.KeyPress, txtQty2.KeyPress, txtQty3.KeyPress, txtQty4.KeyPress, txtQty5.KeyPress, txtQty6.KeyPress, txtQty7.KeyPress, txtQty8.KeyPress, txtQty9.KeyPress, txtQty10.KeyPress
        ' Only Enter (13), Backspace (8) and characters IsNumeric accepts get through; anything
        ' else is swallowed before reaching the box.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
        Dim TxtBox As TextBox = DirectCast(sender, TextBox)
        CheckQty(TxtBox, e.KeyChar)
    End Sub
    ''' <summary>
    ''' Acts only on Enter, whether typed or sent by btnAdd_Click. It rejects empty or non-positive
    ''' quantities, then reads part number, price, picture and description from the same numbered
    ''' panel. It adds a new Basket row or merges into the existing row for that part. The basket
    ''' caption is refreshed even when the quantity was rejected.
    ''' </summary>
    Private Sub CheckQty(ByVal Txtbox As TextBox, ByVal keyChr As String)
        Dim BtnIndex As String
        Dim pnl As Panel
        Dim lblPartNo As Label
        Dim pic As PictureBox
        Dim txtQty As TextBox
        Dim lblProdDesc As Label
        Dim PartQty As Integer
        Dim PartPrice As Double
        Dim PartImg As Image

        Try
            If Asc(keyChr) = Keys.Enter Then

                'CHECK QTY
                If Txtbox.Text = String.Empty OrElse CDbl(Txtbox.Text) <= 0 Then
                    MsgBox("Quantity must be greater than 0.", vbOKOnly + MsgBoxStyle.Information, "Consumables")
                Else

                    'GET THE PART NUM FROM THE PANEL NUM
                    BtnIndex = String.Empty
                    For Each c As Char In Txtbox.Name
                        If IsNumeric(c) Then BtnIndex = BtnIndex & c
                    Next
                    pnl = FindControl(Me, "Panel" & BtnIndex)
                    lblPartNo = FindControl(pnl, "lblPartNo" & BtnIndex)
                    pic = FindControl(pnl, "pictureBox" & BtnIndex)
                    txtQty = FindControl(pnl, "txtQty" & BtnIndex)
                    Dim lblPrice As Label
                    lblPrice = FindControl(pnl, "lblPrice" & BtnIndex)
                    lblProdDesc = FindControl(pnl, "lblProdDesc" & BtnIndex)

                    PartQty = Integer.Parse(txtQty.Text)
                    ' The first character of the price label is dropped before parsing, so a label
                    ' such as "$3.50" becomes 3.50.
                    PartPrice = Double.Parse(lblPrice.Text.Substring(1))
                    If pic.Image IsNot Nothing Then
                        ' The stored picture is a 75 by 75 thumbnail, not the full image; PartImg
                        ' stays unset when the row has no picture.
                        PartImg = pic.Image.GetThumbnailImage(75, 75, Nothing, IntPtr.Zero)
                    End If
                    ' Single quotes are doubled so a part number containing ' still forms a valid
                    ' Select filter expression.
                    Dim Row = ConsumableTables.Tables("Basket").Select("[Part Number]='" & lblPartNo.Text.Replace("'", "''") & "'").FirstOrDefault

                    If Row Is Nothing Then
                        Row = ConsumableTables.Tables("Basket").NewRow()
                        Row.Item("Part Number") = lblPartNo.Text
                        Row.Item("Qty") = PartQty
                        Row.Item("Price") = PartPrice
                        Row.Item("Total") = Math.Round(PartQty * PartPrice, 2)
                        Row.Item("Picture") = PartImg
                        Row.Item("ProdDesc") = lblProdDesc.Text
                        Row.Item("Prefix") = _prefix
                        ConsumableTables.Tables("Basket").Rows.Add(Row)
                    Else
                        ' Quantities merge into the existing row, and Total is recomputed from the
                        ' merged Qty at the current price: 2 already in the basket plus 3 at 3.50
                        ' gives Qty 5, Total 17.5.
                        Row.Item("Qty") += PartQty
                        Row.Item("Total") = Math.Round(CDbl(Row.Item("Qty")) * PartPrice, 2)
                    End If

                End If

                ' Totals of 100 or more show "99+", e.g. 120 shows "(99+)" while 42 shows "(42)".
                If Val(GetTotalQty) >= 100 Then
                    btnBasket.Text = "VIEW BASKET (99+)"
                Else
                    btnBasket.Text = "VIEW BASKET" & " (" & CStr(GetTotalQty) & ")"
                End If

            End If

        Catch ex As Exception
            WriteAClog("CheckQty - " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Sums Qty over rows with Qty above zero. On an empty basket, Compute returns DBNull, which
    ''' cannot convert to Integer, so the Catch returns 0.
    ''' </summary>
    Private Function GetTotalQty() As Integer
        Try
            Return ConsumableTables.Tables("Basket").Compute("Sum(Qty)", "Qty > 0")
        Catch
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' The caption is recomputed after the modal dialog closes because the basket may have been
    ''' changed inside it.
    ''' </summary>
    Private Sub btnBasket_Click(sender As Object, e As EventArgs) Handles btnBasket.Click
        Dim BasketForm As New frmBasket
        BasketForm.ShowDialog()

        If Val(GetTotalQty) >= 100 Then
            btnBasket.Text = "VIEW BASKET (99+)"
        Else
            btnBasket.Text = "VIEW BASKET" & " (" & CStr(GetTotalQty) & ")"
        End If

    End Sub

    Private Sub SearchBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' A search needs at least three characters.
                If Me.SearchBox.Text.Length > 2 Then
                    PerformSearch()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Replaces all filter values with the search text alone, then hides the breadcrumb and removes
    ''' the filter sections after the search results are displayed.
    ''' </summary>
    Private Sub PerformSearch()
        Try
            _FilterValues = New List(Of String)
            RemoveNavPanel()
            _FilterValues.Add(Me.SearchBox.Text)
            DisplayProductsVer2(ProductLookupType.Search)
            BreadCrumbTrail(TierLevel.None)
            RemoveFitlers()
        Catch ex As Exception
            WriteAClog("PerformSearch - " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Behaves like pressing Enter in that row's quantity box by passing Chr(13), which CheckQty
    ''' treats as Enter.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd1.Click, btnAdd2.Click, btnAdd3.Click, btnAdd4.Click, btnAdd5.Click, btnAdd6.Click, btnAdd7.Click, btnAdd8.Click, btnAdd9.Click, btnAdd10.Click
        Dim btnControl As Button = DirectCast(sender, Button)
        Dim TxtBox As TextBox
        Dim pnl As Panel
        Dim BtnIndex As String = String.Empty
        For Each c As Char In btnControl.Name
            If IsNumeric(c) Then BtnIndex = BtnIndex & c
        Next
        pnl = FindControl(Me, "Panel" & BtnIndex)
        TxtBox = FindControl(pnl, "txtQty" & BtnIndex)
        CheckQty(TxtBox, Chr(13))
    End Sub


    Private Sub SearchBox_Leave(sender As Object, e As EventArgs) Handles SearchBox.Leave
        ' Restores the italic placeholder when the box is left empty; SearchBox_Click removes it
        ' again.
        If Me.SearchBox.Text = "" Then
            Me.SearchBox.Text = "Search by Product Description"
            Me.SearchBox.Font = New Font(Me.SearchBox.Font.FontFamily, Me.SearchBox.Font.Size, FontStyle.Italic)
        End If
    End Sub

    Private Sub SearchBox_Click(sender As Object, e As EventArgs) Handles SearchBox.Click
        ' Option Compare Text makes this match regardless of letter case.
        If Me.SearchBox.Text = "Search by Product Description" Then
            Me.SearchBox.Text = ""
            Me.SearchBox.Font = New Font(Me.SearchBox.Font.FontFamily, Me.SearchBox.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub llClearAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llClearAll.LinkClicked
        ClearFilters()
    End Sub

    ''' <summary>
    ''' Counts the nodes it unchecks. Only when at least one was checked does it redisplay the
    ''' unfiltered products and reset the label to "(0)".
    ''' </summary>
    Private Sub ClearFilters()
        Dim Clearcount As Integer
        Try
            Clearcount = 0
            ' Raised before unchecking so PerformFilterLookup exits during the clear, and lowered
            ' again after the loop.
            _ClearingFilters = True
            For Each pnlctrl As Control In pnlFilter.Controls
                If TypeOf pnlctrl Is Panel Then
                    Dim foundTreeView As Boolean = False
                    Dim atleastOneTreeNode As Boolean = False
                    For Each ctrl As Control In pnlctrl.Controls
                        If TypeOf ctrl Is TreeView Then
                            Dim tree As TreeView = DirectCast(ctrl, TreeView)
                            For Each node As TreeNode In tree.Nodes
                                If node.Checked = True Then
                                    node.Checked = False
                                    Clearcount = Clearcount + 1
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            _ClearingFilters = False

            If Clearcount > 0 Then
                DisplayProductsVer2(ProductLookupType.Button)
                lblFiltNo.Text = "(0)"
            End If
        Catch ex As Exception
            WriteAClog("ClearFilters - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each breadcrumb piece is placed at the right edge of the piece before it. SecondTier
    ''' therefore depends on ll1stTier having been positioned by an earlier FirstTier call, and None
    ''' hides every piece.
    ''' </summary>
    Private Sub BreadCrumbTrail(ByVal Level As TierLevel)
        Try
            Select Case Level
                Case TierLevel.FirstTier

                    lblChevronHome.Visible = True
                    ' "&" is doubled so the label shows a literal ampersand instead of treating it
                    ' as a mnemonic marker.
                    llMainTier.Text = _MainTier.Replace("&", "&&")
                    llMainTier.Visible = True
                    lblChevron1.Location = New Point(llMainTier.Left + llMainTier.Width, lblChevron1.Top)
                    lblChevron1.Visible = True
                    ll1stTier.Text = _Tier1.Replace("&", "&&")
                    ll1stTier.Visible = True
                    ll1stTier.Location = New Point(lblChevron1.Left + lblChevron1.Width, ll1stTier.Top)
                Case TierLevel.SecondTier
                    lblChevronHome.Visible = True
                    lblChevron2.Location = New Point(ll1stTier.Left + ll1stTier.Width, lblChevron2.Top)
                    lblChevron2.Visible = True
                    lbl2ndTier.Text = _Tier2.Replace("&", "&&")
                    lbl2ndTier.Visible = True
                    lbl2ndTier.Location = New Point(lblChevron2.Left + lblChevron2.Width, lbl2ndTier.Top)

                    'RESIZE THE NAV LABLE TO MAKE SURE IT DOSE NOT OVERLAP THE LOGO
                    Dim sz As Size = TextRenderer.MeasureText(lbl2ndTier.Text, lbl2ndTier.Font)
                    ' Sized to its text first, then narrowed by the overlap with the logo: a 300
                    ' px label overlapping the logo by 40 px becomes 260 px.
                    lbl2ndTier.Width = sz.Width
                    If lbl2ndTier.Bounds.IntersectsWith(picLogo.Bounds) Then
                        Dim rect As Rectangle = Rectangle.Intersect(lbl2ndTier.Bounds, picLogo.Bounds)
                        lbl2ndTier.Width = lbl2ndTier.Width - rect.Width
                    End If
                Case TierLevel.None
                    lblChevronHome.Visible = False
                    llMainTier.Visible = False
                    lblChevron1.Visible = False
                    ll1stTier.Visible = False
                    lblChevron2.Visible = False
                    lbl2ndTier.Visible = False
            End Select

        Catch ex As Exception
            WriteAClog("BreadCrumbTrail - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns to the second-tier group view for the current main tier and first tier, and disposes
    ''' the category panel if one is found.
    ''' </summary>
    Private Sub ll1stTier_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ll1stTier.LinkClicked
        RemoveNavPanel()
        Display2ndTierGroup(_MainTier, _Tier1)
        ChangeButtonsApeearnce(Nothing)
        Dim Pnl As Panel = FindControl(Me, "CatPanel")
        If Pnl IsNot Nothing Then
            Pnl.Dispose()
        End If
    End Sub
    Private Sub llMainTier_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llMainTier.LinkClicked
        RemoveNavPanel()
        ChangeButtonsApeearnce(_GroupBtn)
        SetupCategoryPanel(_GroupBtn)
    End Sub

    Private Sub llHome_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llHome.LinkClicked
        picLogo.Visible = False
        _CurrentLevel = TierLevel.Home
        RemoveNavPanel()
        HomePageSetup()
        tlpHome.Visible = True
        typMain.Visible = False
    End Sub


    ''' <summary>
    ''' Checks only the form's direct children of exact type Panel whose name, before any "^", is
    ''' "CatPanel". It disposes at most the first match. The loop exits before Dispose, so the
    ''' Controls collection is not changed while it is being enumerated.
    ''' </summary>
    Private Sub RemoveNavPanel()
        Dim CatPanel As Panel

        CatPanel = Nothing
        For Each ctrl As Control In Me.Controls
            If ctrl.GetType Is GetType(Panel) Then
                If ctrl.Name.Split("^")(0) = "CatPanel" Then
                    CatPanel = ctrl
                    Exit For
                End If
            End If
        Next

        If CatPanel IsNot Nothing Then
            CatPanel.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Settings are saved before the form is disposed, while its size and state can still be read.
    ''' </summary>
    Private Sub btnHomeQuit_Click(sender As Object, e As EventArgs) Handles btnHomeQuit.Click
        SaveUserSettings()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Any row in the first returned table sets _ConsTest; nothing here ever sets it back to False.
    ''' </summary>
    Private Sub CheckForTestAccount()
        Dim response As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, 258)
        If response.Tables.Count > 0 AndAlso response.Tables.Item(0).Rows.Count > 0 Then
            _ConsTest = True
        End If
    End Sub

    Private Sub CmdQuit2_Click(sender As Object, e As EventArgs) Handles cmdQuit2.Click
        SaveUserSettings()
        Me.Dispose()
    End Sub

    Private Sub LnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        Dim FrmBrowse As New frmWebBrowser
        frmWebBrowser.Url = Me.lnkWebsite.Text
        frmWebBrowser.ShowDialog()
    End Sub


    ''' <summary>
    ''' Rebuilds the main buttons only when the number of whole 118-pixel slots changes: width 600
    ''' gives Floor(5.08) = 5, and widening to 650 still gives 5, so nothing is rebuilt.
    ''' </summary>
    Private Sub frmConsumables_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If _Resizing = True Then Exit Sub

        Me.SuspendLayout()

        If _ButtonSpaceAvailable <> Math.Floor(pnlButtonFilters.Width / 118) Then
            _ButtonSpaceAvailable = Math.Floor(pnlButtonFilters.Width / 118)
            CreateMainButtonView()
        End If

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' ResizeEnd is not raised on maximize or restore, so this handler covers those changes.
    ''' _LastWindowState makes a restore from maximized trigger the recount, while minimizing does
    ''' not.
    ''' </summary>
    Private Sub frmConsumables_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If _Resizing = True Then Exit Sub
        Me.SuspendLayout()

        If Me.WindowState = FormWindowState.Maximized Then

            If _ButtonSpaceAvailable <> Math.Floor(pnlButtonFilters.Width / 118) Then
                _ButtonSpaceAvailable = Math.Floor(pnlButtonFilters.Width / 118)
                CreateMainButtonView()
            End If
            _LastWindowState = FormWindowState.Maximized
        ElseIf _LastWindowState = FormWindowState.Maximized AndAlso Me.WindowState <> FormWindowState.Minimized Then
            _LastWindowState = FormWindowState.Normal
            If _ButtonSpaceAvailable <> Math.Floor(pnlButtonFilters.Width / 118) Then
                _ButtonSpaceAvailable = Math.Floor(pnlButtonFilters.Width / 118)
                CreateMainButtonView()
            End If
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Writes to a per-Pcn ini file under DataFiles, creating the folder if needed. Maximized
    ''' stores only the flag and leaves earlier size values in place. A normal window stores size
    ''' and position only when FormOnScreen accepts it, and a minimized window writes nothing.
    ''' </summary>
    Private Sub SaveUserSettings()
        If Not IO.Directory.Exists(Application.StartupPath & "\DataFiles\") Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\DataFiles\")
        End If
        Dim file As String = Application.StartupPath & "\DataFiles\" & Pcn & ".ini"
        If Me.WindowState = FormWindowState.Maximized Then
            WritePrivateProfileString("ConsScreen", "Maximized", True, file)
        Else
            If Me.WindowState = FormWindowState.Normal AndAlso FormOnScreen(Me) Then
                WritePrivateProfileString("ConsScreen", "Maximized", False, file)
                WritePrivateProfileString("ConsScreen", "Width", Me.Width, file)
                WritePrivateProfileString("ConsScreen", "Height", Me.Height, file)
                WritePrivateProfileString("ConsScreen", "Top", Me.Top, file)
                WritePrivateProfileString("ConsScreen", "Left", Me.Left, file)
            End If
        End If

    End Sub

End Class
End Namespace
