' Loads the consumables form. Optional command-line link values (customer codes, branch, operator,
' a window title) are parsed first. The supplier list is then fetched and shown ten per page on
' the home grid. Option Compare Text makes every = and <> on strings here case-insensitive,
' including the tier matches in the LINQ queries. Category navigation is built from ConButtons and
' _DtConsumables: group buttons in pnlButtonFilters open a pop-up panel named "CatPanel^" plus the
' button name, and later clicks match that name to close or replace it. Most methods catch and log
' their own exceptions, so a failure ends only that method.
Option Compare Text

Namespace Dalnoren.Consumables
Partial Public Class frmConsumables
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup runs in a fixed order: link arguments, customer box, slot handlers, saved layout
    ''' values, then suppliers and the home page. The supplier table must be filled before
    ''' HomePageSetup pages it and before the row count check below.
    ''' </summary>
    Private Sub frmConsumables_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            'added to allow the ts app to run version 2 by passing cust1 cust2 and banch as args
            If Command.Contains("/CUST1") Then
                ApartLink = True
                For Each Arg As String In My.Application.CommandLineArgs
                    If Arg.ToUpper.StartsWith("/CUST1=") Then
                        ' Mid is 1-based, so position 8 starts just after the 7-character
                        ' "/CUST1="; "/CUST1=AB12 " gives "AB12".
                        Cust1 = Mid(Arg, 8).Trim
                    ElseIf Arg.ToUpper.StartsWith("/CUST2=") Then
                        Cust2 = Mid(Arg, 8).Trim
                    ElseIf Arg.ToUpper.StartsWith("/BRANCH=") Then
                        ' "/BRANCH=" is 8 characters, so the value starts at position 9.
                        Branch = Mid(Arg, 9).Trim
                    ElseIf Arg.ToUpper.StartsWith("/OPER=") Then
                        ' The operator is stored upper-cased; "/OPER=" is 6 characters, so the
                        ' value starts at position 7.
                        Oper = UCase(Mid(Arg, 7).Trim)
                    End If
                Next

                ' When ACLink is set, Cust1 comes from it and replaces the /CUST1 value parsed
                ' above; otherwise the parsed value is kept, or set to empty if none was given.
                ' RunLink runs only after this step.
                If ACLink IsNot Nothing Then
                    Cust1 = ACLink.Cust1
                ElseIf Cust1 Is Nothing Then
                    Cust1 = ""
                End If

                ORCust1 = Cust1
                ORCust2 = Cust2

                ' InStr is 1-based and returns 0 when /POS= is absent; with Command "/CUST1=A
                ' /POS=Till 3", FH is 10 and Mid(Command, FH + 5) starts at "Till 3".
                Dim FH = InStr(UCase(Command), "/POS=", vbTextCompare)
                If FH > 0 Then
                    POSHandle = Trim(Field(Mid(Command, FH + 5), "/", 1))
                    ' FindWindow is given no class name, so it looks up a top-level window by its
                    ' exact title and returns a zero handle when none matches.
                    HwndPOS = FindWindow(Nothing, POSHandle)
                End If
                ' RunLink fills ACConnect and ACLink. It runs after the Cust1 step above, so the
                ' ACLink read there is whatever it held before this call.
                RunLink()
            End If

            ' In VB a Nothing string compares equal to String.Empty, so when Cust1 was never set
            ' the customer box is left unchanged.
            If Cust1 <> String.Empty Then
                txtCustomer.Text = Cust1
            End If
            tlpHome.Visible = True
            typMain.Visible = False
            ' Product slots 1 to 10 start hidden; the panel, its picture and its label all send
            ' MouseDown to Tier_MouseDown, so a click anywhere in a slot acts the same.
            For iLoop As Integer = 1 To 10
                Dim cHomePanel As Panel = FindControl(Me, "Panel" & iLoop)
                Dim cHomePic As PictureBox = FindControl(Me, "PictureBox" & iLoop)
                Dim cHomePlabel As Label = FindControl(Me, "lblProdDesc" & iLoop)
                cHomePanel.Visible = False
                AddHandler cHomePanel.MouseDown, AddressOf Tier_MouseDown
                AddHandler cHomePic.MouseDown, AddressOf Tier_MouseDown
                AddHandler cHomePlabel.MouseDown, AddressOf Tier_MouseDown
            Next

            ' The ten supplier slots on the home page are wired the same way to Home_MouseDown;
            ' DisplayHomePage later shows or hides them.
            For iLoop As Integer = 1 To 10
                Dim cHomePanel As Panel = FindControl(Me, "HomePanel" & iLoop)
                Dim cHomePic As PictureBox = FindControl(Me, "HomePictureBox" & iLoop)
                Dim cHomePlabel As Label = FindControl(Me, "lblSupplierDesc" & iLoop)
                AddHandler cHomePanel.MouseDown, AddressOf Home_MouseDown
                AddHandler cHomePic.MouseDown, AddressOf Home_MouseDown
                AddHandler cHomePlabel.MouseDown, AddressOf Home_MouseDown
            Next

            ' These starting values are kept so the layout can be put back; CreateMainButtonView
            ' resets row 1 of typMain to _OriginalPanelHeight before adding button rows.
            _OriginalPanelHeight = CInt(Me.typMain.RowStyles(1).Height)
            _OrigPicBoxPoint = New Point(Me.PictureBox1.Location.X, Me.PictureBox1.Location.Y)
            _OrigLblProdDescPoint = New Point(Me.lblProdDesc1.Location.X, Me.lblProdDesc1.Location.Y)
            typProdGrid.Visible = False
            GetConsumableSuppliers()
            HomePageSetup()
            SetupConsuambleTables()
            CheckForTestAccount()
            ' With no suppliers, the website is shown modally and this form is then closed.
            If _DtConsumableSuppliers.Rows.Count = 0 Then
                Dim Form As New frmWebBrowser
                frmWebBrowser.Url = lnkWebsite.Text
                frmWebBrowser.ShowDialog()
                Me.Close()
                Exit Sub
            End If
            ' User settings load only when the form stays open, since the no-supplier case returns
            ' above.
            LoadUserSettings()
        Catch ex As Exception
            WriteAClog("frmConsumables_Load - " & ex.Message)
        End Try
    End Sub

    Private Sub GetConsumableSuppliers()
        Try
            ' The suppliers are the first table returned for SYBEMEXCode. On failure,
            ' _DtConsumableSuppliers is left as it was.
            Dim Ds As DataSet = ACWebSuppV8AllServices.GetConsumablesSupplier(SYBEMEXCode)
            _DtConsumableSuppliers = Ds.Tables(0)
        Catch ex As Exception
            WriteAClog("GetConsumableSuppliers - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets filters, breadcrumbs and tooltips, hides the product slots and returns to page 1 of
    ''' the supplier list.
    ''' </summary>
    Private Sub HomePageSetup()
        Try
            RemoveFitlers()
            Me.pnlButtonFilters.Controls.Clear()
            BreadCrumbTrail(TierLevel.None)
            For iLoop As Integer = 1 To 10
                Dim pnl As Panel = FindControl(Me, "Panel" & iLoop)
                pnl.Visible = False
            Next
            _tt.RemoveAll()
            Me.btnHomeNext.Enabled = False
            Me.btnHomePrev.Enabled = False
            ' Ten suppliers fit on a page. 23 rows give Ceiling(2.3) = 3 pages and enable Next; 10
            ' rows give 1 page and leave both buttons off. Prev stays off on page 1.
            Dim dblTotalPages = Math.Ceiling(_DtConsumableSuppliers.Rows.Count / 10)
            If dblTotalPages > 1 Then
                Me.btnHomeNext.Enabled = True
            End If
            _PageIndex = 1
            _PageNo = 1
            _PageCount = dblTotalPages
            Me.lblHomePageNo.Text = "Page 1 of " & _PageCount
            ' The argument is a 1-based row number, here the first supplier.
            DisplayHomePage(1)
        Catch ex As Exception
            WriteAClog("HomePage - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the ten home slots from supplier rows, starting at the 1-based row Index. Layout is
    ''' suspended while the slots change, so the table lays out once at the end.
    ''' </summary>
    Private Sub DisplayHomePage(ByVal Index As Integer)
        Try
            Dim ProdRow As Object
            Dim iLoop As Integer = 0
            Dim iGrid As Integer = 0
            Dim iProdindex As Integer = 1
            tlpHome.SuspendLayout()
            ' All slots are shown first; the ones beyond the last supplier are hidden again below.
            For iloop = 1 To 10
                Dim cHomePanel As Panel = FindControl(Me, "HomePanel" & iloop)
                cHomePanel.Visible = True
            Next

            ' iProdindex is the slot being filled and iGrid - 1 is the zero-based row; with 13
            ' suppliers and Index 11, rows 11 to 13 go into slots 1 to 3.
            For iGrid = Index To _DtConsumableSuppliers.Rows.Count
                ProdRow = _DtConsumableSuppliers.Rows(iGrid - 1)
                Dim cHomePanel As Panel = FindControl(Me, "HomePanel" & iProdindex)
                Dim cHomePic As PictureBox = FindControl(Me, "HomePictureBox" & iProdindex)
                Dim cHomePlabel As Label = FindControl(Me, "lblSupplierDesc" & iProdindex)
                cHomePic.SizeMode = PictureBoxSizeMode.Zoom
                cHomePic.Image = UrlImageToImage("https://www.partscatalogue.example/web/images/Consumables/" & ProdRow("Img"), cHomePic.Width, cHomePic.Height)
                ' A single & in a Label marks a mnemonic and disappears from the text; doubling it
                ' shows it literally.
                cHomePlabel.Text = ProdRow("Supplier").ToString.Replace("&", "&&")
                ResolvePanelItems(False, iProdindex)
                iProdindex += 1
                ' Once slot 10 is filled, iProdindex is set to 0 to mark the page as full, which
                ' skips the hiding step.
                If iProdindex > 10 Then
                    iProdindex = 0
                    Exit For
                End If
            Next
            ' Otherwise slots iProdindex to 10 are empty; in the 13-supplier example iProdindex
            ' ends at 4, and slots 4 to 10 are hidden.
            If iProdindex > 0 Then
                For idisLoop As Integer = iProdindex To 10
                    Dim cHomePanel As Panel = FindControl(Me, "HomePanel" & idisLoop)
                    cHomePanel.Visible = False
                Next
            End If
            Me.typProdGrid.Visible = True
            tlpHome.ResumeLayout()
        Catch ex As Exception
            WriteAClog("DisplayHomePage - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' If the constructor or ACatLink throws, ACLink keeps its earlier value and the error is
    ''' logged.
    ''' </summary>
    Private Sub RunLink()
        Try
            ACConnect = New bellaRix.clsConnect
            ACLink = ACConnect.ACatLink
        Catch ex As Exception
            WriteAClog("RunLink - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one 100 by 30 button for each distinct non-empty GroupTier in _DtConsumables, sorted
    ''' ascending, in a single row. Each button starts 102 pixels right of the last, leaving a
    ''' 2-pixel gap.
    ''' </summary>
    Private Sub SetupDistinctGroups()
        Try
            Dim dv As DataView = New DataView(_DtConsumables)
            dv.Sort = "GroupTier ASC"

            Dim _dtGroupTier As DataTable = dv.ToTable(True, "GroupTier")
            Dim _GroupTierBtnLoc As Point = New Point(2, 2)
            For Each Row As DataRow In _dtGroupTier.Rows
                If Row.Item("GroupTier").ToString <> String.Empty Then
                    Dim btn As New Button
                    btn.Name = "btn" & Row.Item("GroupTier").ToString
                    btn.Text = Row.Item("GroupTier").ToString
                    btn.BackColor = Color.SteelBlue
                    btn.FlatStyle = FlatStyle.Flat
                    btn.Font = New Font("Tahoma", 9, FontStyle.Bold)
                    btn.ForeColor = Color.White
                    btn.Width = 100
                    btn.Height = 30
                    btn.Location = _GroupTierBtnLoc
                    btn.FlatAppearance.MouseOverBackColor = Color.SteelBlue
                    ' The handler is attached to MouseClick, so the category pop-up opens on
                    ' click.
                    AddHandler btn.MouseClick, AddressOf btn_GroupTierHover
                    Me.pnlButtonFilters.Controls.Add(btn)
                    _GroupTierBtnLoc.X = btn.Left + 102
                End If
            Next
        Catch ex As Exception
            WriteAClog("GetDistinctGroups - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the category pop-up for the clicked group button. Open pop-ups are direct children
    ''' of the form, named "CatPanel^" plus the button name by SetupCategoryPanel.
    ''' </summary>
    Private Sub btn_GroupTierHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim clickedBtn As Button = CType(sender, Button)
        Dim iLoop As Integer = 0
        For Each Ctrls As Control In Me.Controls
            If Ctrls.GetType Is GetType(Panel) AndAlso Ctrls.Name.Split("^")(0) = "CatPanel" Then
                ' A pop-up that belongs to another button is replaced by one for the clicked
                ' button.
                If Ctrls.Name <> "CatPanel^" & clickedBtn.Name Then
                    ' Disposing removes the panel from Me.Controls, so the loop exits at once
                    ' instead of carrying on over the changed collection.
                    Ctrls.Dispose()
                    ChangeButtonsApeearnce(clickedBtn)
                    SetupCategoryPanel(clickedBtn)
                    iLoop += 1
                    Exit For
                ElseIf Ctrls.Name = "CatPanel^" & clickedBtn.Name Then
                    Ctrls.Dispose()
                    ChangeButtonsApeearnce(Nothing)
                    Me.Cursor = Cursors.Default
                    iLoop += 1
                    Exit For
                Else
                    ChangeButtonsApeearnce(clickedBtn)
                    SetupCategoryPanel(clickedBtn)
                    iLoop += 1
                    Exit For
                End If
            End If
        Next
        ' iLoop still 0 means no pop-up was open, so one is opened for the clicked button.
        If iLoop = 0 Then
            ChangeButtonsApeearnce(clickedBtn)
            SetupCategoryPanel(clickedBtn)
        End If

    End Sub

    ''' <summary>
    ''' Marks the chosen group button by leaving it SteelBlue and turning every other button in
    ''' pnlButtonFilters LightGray; with Nothing, all stay SteelBlue. Buttons are matched by Name,
    ''' so two buttons with the same name would both stay blue.
    ''' </summary>
    Private Sub ChangeButtonsApeearnce(ByVal Btn As Button)
        Try
            For Each ctls As Control In Me.pnlButtonFilters.Controls
                If TypeOf ctls Is Button Then
                    Dim tbtn As Button = CType(ctls, Button)
                    tbtn.BackColor = Color.SteelBlue
                End If
            Next
            If Btn IsNot Nothing Then
                For Each crtls As Control In Me.pnlButtonFilters.Controls
                    If TypeOf crtls Is Button Then
                        Dim tbtn As Button = CType(crtls, Button)
                        If tbtn.Name <> Btn.Name Then
                            tbtn.BackColor = Color.LightGray
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            WriteAClog("ChangeOtherButtonsApeearnce - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the pop-up just under the clicked button, nearly as wide and tall as the form. Its
    ''' name, "CatPanel^" plus btn.Name, is what btn_GroupTierHover matches to close or replace it.
    ''' </summary>
    Private Sub SetupCategoryPanel(ByVal btn As Button)
        Try
            ' btn.Top is measured inside pnlButtonFilters, so adding that panel's Top puts the
            ' pop-up's top edge at the button's bottom edge.
            Dim smallPanelLoc As New Point(Me.pnlButtonFilters.Left + 3, Me.pnlButtonFilters.Top + btn.Top + btn.Height)
            Dim Panel As New Panel
            Panel.Location = smallPanelLoc
            Panel.BackColor = Color.White
            Panel.BorderStyle = BorderStyle.FixedSingle
            Panel.Width = Me.Width - 20
            Panel.Height = Me.Height - 140
            Panel.AutoScroll = True
            Panel.Name = "CatPanel^" & btn.Name
            Me.Controls.Add(Panel)
            ' The pop-up is added over existing controls, and BringToFront keeps it above them.
            Panel.BringToFront()
            ' Mid from position 4 drops the "btn" prefix, so "btnPaper" gives the category
            ' "Paper".
            SetupCateroryList(Panel, Mid(btn.Name, 4))
            Panel.Focus()
        Catch ex As Exception
            WriteAClog("SetupCategoryPanel - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the pop-up once the pointer is outside its client area; while the pointer is still
    ''' inside, nothing happens.
    ''' </summary>
    Private Sub pnl_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pnl As Panel = FindControl(Me, "CatPanel")
        Dim clientRect As Rectangle = pnl.ClientRectangle
        If clientRect.Contains(pnl.PointToClient(MousePosition)) Then
        ElseIf pnl IsNot Nothing Then
            ChangeButtonsApeearnce(Nothing)
            pnl.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Lays out each distinct Tier1 in the category as a bold label with a one-column grid of its
    ''' distinct Tier2 values below it, five entries per row.
    ''' </summary>
    Private Sub SetupCateroryList(ByVal pnl As Panel, ByVal category As String)
        Try


            Dim distiCat1 = From mainTier In ConButtons
                           Where mainTier.MainTier = category
                           Select mainTier.Tier1 Distinct

            Dim lstTier1 As List(Of String) = distiCat1.ToList

            Dim lblLoc As New Point(5, 5)

            Dim nextPanelLoc As Integer = 0
            ' Each of the five columns gets a fifth of the panel width; the Double result of / is
            ' rounded into the Integer, so a 1003-pixel panel gives 201.
            Dim panelWidth As Integer = pnl.Width / 5
            Dim totalIncluded As Integer = 0
            ' A hidden button named "btn" plus the category is kept inside the pop-up, so the
            ' pop-up's controls carry the category name.
            Dim btnMainTerNod As New Button
            btnMainTerNod.Name = "btn" & category
            btnMainTerNod.Visible = False
            pnl.Controls.Add(btnMainTerNod)
            For Each Tier1 In lstTier1
                ' After five entries, the next starts a new row 50 pixels below the bottom of the
                ' tallest grid so far. With panelWidth 200, X runs 5, 205, 405, 605, 805, then
                ' back to 5.
                If totalIncluded > 4 Then
                    lblLoc.Y = nextPanelLoc + 50
                    lblLoc.X = 5
                    totalIncluded = 0
                End If
                Dim lbl As New Label
                lbl.Name = "lbl_" & Tier1
                lbl.Text = Tier1.Replace("&", "&&")
                lbl.Location = lblLoc
                lbl.Font = New Font("Tahoma", 8, FontStyle.Bold)
                lbl.AutoSize = True

                pnl.Controls.Add(lbl)

                ' Tier2 values are picked by Tier1 alone, not by category as well.
                Dim distiCat2 = From Tier1a In ConButtons
                         Where Tier1a.Tier1 = Tier1
                         Select Tier1a.Tier2 Distinct

                Dim lstTier2 As List(Of String) = distiCat2.ToList

                Dim dgv As New DataGridView
                dgv.Name = "dgv_" & Tier1
                dgv.AllowUserToAddRows = False
                dgv.Columns.Add(Tier1, Tier1)
                For Each Tier2 In lstTier2
                    dgv.Rows.Add(Tier2)
                Next

                dgv.Location = New Point(lbl.Left, lbl.Top + lbl.Height + 5)
                dgv.ReadOnly = True
                dgv.Width = lbl.Width
                dgv.ColumnHeadersVisible = False
                dgv.RowHeadersVisible = False
                ' The grid starts 10 pixels high, and AutoSize with AllCells row sizing grows it
                ' to fit every row, so it needs no scroll bars.
                dgv.Height = 10
                dgv.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                dgv.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
                dgv.Columns(0).Width = 110
                dgv.AutoSize = True
                dgv.BackgroundColor = Color.White
                dgv.BorderStyle = BorderStyle.None
                dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
                ' Selection colours match the normal ones, so a clicked cell is not shown
                ' highlighted.
                dgv.DefaultCellStyle.SelectionBackColor = dgv.DefaultCellStyle.BackColor
                dgv.DefaultCellStyle.SelectionForeColor = dgv.DefaultCellStyle.ForeColor
                dgv.ScrollBars = ScrollBars.None
                dgv.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
                AddHandler dgv.MouseHover, AddressOf dgv_MouseHover
                AddHandler dgv.MouseLeave, AddressOf dgv_MouseLeave
                AddHandler dgv.CellClick, AddressOf dgv_MouseDown
                pnl.Controls.Add(dgv)

                ' nextPanelLoc keeps the lowest grid bottom in the current row, which sets where
                ' the next row starts.
                If nextPanelLoc < dgv.Height + dgv.Top Then nextPanelLoc = dgv.Height + dgv.Top

                lblLoc.X = lblLoc.X + panelWidth

                totalIncluded += 1
            Next
        Catch ex As Exception
            WriteAClog("SetupCateroryList - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a check-box tree from the distinct combinations of the columns in _TierList. Each row
    ''' becomes a backslash path such as "A\B\C", with empty tiers skipped, and is passed to
    ''' CreatedNodes with _TvMainFilter's nodes.
    ''' </summary>
    Private Sub CreateMainTreeView()
        Try
            _MainTreeNodeCount = 0
            _TvMainFilter = New SYBEMEXTreeView
            AddHandler _TvMainFilter.AfterCheck, AddressOf tvMainFilter_AfterCheck
            _TvMainFilter.BorderStyle = BorderStyle.None
            _TvMainFilter.Dock = DockStyle.Fill
            _TvMainFilter.CheckBoxes = True
            Dim dvTree As DataView = New DataView(_DtConsumables)
            ' ToTable with True keeps only distinct rows over the listed tier columns.
            Dim odt As DataTable = dvTree.ToTable(True, _TierList.ToArray)
            For Each r As DataRow In odt.Rows
                Dim sb As New System.Text.StringBuilder
                For c As Integer = 0 To odt.Columns.Count - 1
                    If r(c) <> String.Empty Then
                        sb.Append(r(c))
                        sb.Append("\")
                    End If
                Next
                ' This drops the trailing "\". A row with every tier empty leaves sb empty and
                ' adds no node.
                If sb.Length > 0 Then
                    sb.Remove(sb.Length - 1, 1)
                    CreatedNodes(_TvMainFilter.Nodes, sb.ToString)
                End If
            Next
        Catch ex As Exception
            WriteAClog("CreateMianTreeView - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds pnlButtonFilters with one 118 by 35 button for each distinct non-empty GroupTier in
    ''' ConButtons, placed edge to edge and wrapping onto new 40-pixel rows. _Resizing is true while
    ''' the rebuild runs.
    ''' </summary>
    Private Sub CreateMainButtonView()
        Try
            _Resizing = True
            Dim iLoop As Integer = 0
            _MainTreeNodeCount = 0
            ' Row 1 of typMain returns to its starting height first, so repeated calls don't keep
            ' adding height.
            Me.typMain.RowStyles(1).Height = _OriginalPanelHeight
            Me.pnlButtonFilters.Controls.Clear()
            Dim distinctGrpTier = From grpTier In ConButtons
                            Select grpTier.GroupTier Distinct

            Dim lstTier As List(Of String) = distinctGrpTier.ToList
            Dim _GroupTierBtnLoc As Point = New Point(2, 2)
            Dim f As Font = New Font("Tahoma", 7, FontStyle.Bold)
            Dim g As Graphics = Me.CreateGraphics
            For Each t As String In lstTier
                If t <> String.Empty Then
                    iLoop += 1
                    ' When the count passes _ButtonSpaceAvailable, the row grows by 40 and this
                    ' button starts a new line. iLoop restarts at 1 for this button, so with 3
                    ' spaces every line holds 3 buttons.
                    If iLoop > _ButtonSpaceAvailable Then
                        Me.typMain.RowStyles(1).Height += 40
                        _GroupTierBtnLoc.X = 2
                        _GroupTierBtnLoc.Y += 40
                        iLoop = 1
                    End If

                    'Add MainCategory Button***************
                    Dim h = g.MeasureString(t, f)
                    Dim btn As New Button
                    btn.Name = "btn" & t
                    btn.Text = t.Replace("&", "&&")
                    btn.BackColor = Color.SteelBlue
                    btn.FlatStyle = FlatStyle.Flat
                    btn.Font = f
                    btn.ForeColor = Color.White
                    btn.Width = 118
                    btn.Height = 35
                    btn.Location = _GroupTierBtnLoc
                    With btn
                        .FlatAppearance.MouseOverBackColor = Color.SteelBlue
                        AddHandler btn.MouseClick, AddressOf btn_GroupTierHover
                        ' Buttons touch with no gap: the next X is this button's Left plus its
                        ' Width, 118 pixels further on.
                        _GroupTierBtnLoc.X = .Left + .Width
                        Me.pnlButtonFilters.Controls.Add(btn)
                    End With
                End If
            Next
            g.Dispose()
            _Resizing = False
        Catch ex As Exception
            WriteAClog("CreateMianTreeView - " & ex.Message)
        End Try

    End Sub
End Class
End Namespace
