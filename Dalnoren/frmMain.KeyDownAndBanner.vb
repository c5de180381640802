' Routes keystrokes on the main form and its part-details grid to grid editing or to the same
' button clicks a mouse would make. It also fills two banner labels from caret-separated message
' strings, and holds the click handlers that those keys reach. Most function keys pick one of two
' buttons depending on whether pnlCatParts is visible, so each key has a catalogue-panel meaning
' and a main-screen meaning. ForceToBackup, reached from SystemInfo, points MainUrl at BackupURL
' and then reloads the form's lists in a fixed order. Form-wide flags such as LastUsed, DoingVrm
' and FocusTimerSet are set here for other handlers to read.
Option Compare Text

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "EDIT BOX FUNCTIONS"
    Private Sub flxAutoPartDets_KeyDown(sender As Object, e As KeyEventArgs) Handles flxAutoPartDets.KeyDown
        ' Without a bound source there is nothing to edit, so every key falls through to normal
        ' handling.
        If flxAutoPartDets.DataSource IsNot Nothing Then
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter opens the editor, lets APInclude(False) act on the current row, and
                    ' commits at once. The Enter keystroke is swallowed so it does not also move
                    ' the grid selection.
                    flxAutoPartDets.StartEditing()
                    APInclude(False)
                    e.Handled = True
                    e.SuppressKeyPress = True
                    flxAutoPartDets.FinishEditing()
                Case Else
                    ' Any other key is swallowed rather than typed. The grid jumps to an editable
                    ' column and opens the editor there.
                    e.Handled = True
                    e.SuppressKeyPress = True
                    ' The column choice depends on lastColUsed and ProdInformation. For example,
                    ' lastColUsed = 7 with ProdInformation = 0 lands on column 6, and lastColUsed
                    ' = 2 with ProdInformation = 1 lands on column 4.
                    If lastColUsed = 6 Or lastColUsed = 7 Then
                        If ProdInformation = 1 Then
                            flxAutoPartDets.Col = 7
                        Else
                            flxAutoPartDets.Col = 6
                        End If
                    Else
                        If ProdInformation = 1 Then
                            flxAutoPartDets.Col = 4
                        Else
                            flxAutoPartDets.Col = 3
                        End If
                    End If
                    flxAutoPartDets.StartEditing()
            End Select
        End If
    End Sub

    Private Sub flxAutoPartDets_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxAutoPartDets.AfterEdit
        If flxAutoPartDets.DataSource IsNot Nothing Then
            ' APInclude(True) runs only if Enter is reported as held down when the edit ends. This
            ' separates an edit confirmed with Enter from one closed by clicking away or tabbing.
            If KeyboardState.IsKeyPressed(Keys.Enter) Then
                APInclude(True)
            End If
        End If
    End Sub
#End Region

#Region "FORM BEHAVIOR"

    Private Sub SetUpBanner()
        ' Both labels and CtrMsgS are reset first, so each call rebuilds the banners from CtrMsg
        ' and RSSFeeds.
        lblRSS.Text = ""
        Label1.Text = ""
        CtrMsgS = 0
        ' A non-zero CtrMOff skips the message banner entirely. The RSS banner below is still
        ' built.
        If CtrMOff = 0 Then
            If CtrMsg IsNot Nothing Then
                ' Messages are separated by "^". For example, "A^^B" splits to {"A", "", "B"}, and
                ' the empty middle piece is dropped by the test below.
                Dim xArr As String() = CtrMsg.Split("^")
                For Each xStr As String In xArr
                    If xStr <> "" Then
                        If CtrMsgS = 1 Then
                            Label1.Text += xStr & "                      "
                        Else
                            msgLst.Add(xStr)
                        End If
                    End If
                Next
            End If
            ' Only the first queued message is shown, centred. Timer2 is still enabled even when
            ' nothing was queued.
            If CtrMsgS = 0 Then
                If msgLst.Count > 0 Then
                    Label1.Text = msgLst.Item(0)
                    Label1.TextAlign = ContentAlignment.MiddleCenter
                End If
                Timer2.Interval = 20000
            Else
                Dim chr As Integer
                If Label1.Text = "" Then
                Else
                    Do Until chr >= Label1.Width
                        Label1.Text = Label1.Text.Insert(Label1.Text.IndexOf("                      "), "                      ")
                        chr += 100
                    Loop
                End If
                Timer2.Interval = 200
            End If
            Timer2.Enabled = True
        End If

        ' The RSS banner follows the same split-and-queue pattern into msgLstRSS and Timer5,
        ' independent of CtrMOff.
        If RSSFeeds IsNot Nothing Then
            Dim xArr As String() = RSSFeeds.Split("^")
            For Each xStr As String In xArr
                If xStr <> "" Then
                    If CtrMsgS = 1 Then
                        lblRSS.Text += xStr & "                      "
                    Else
                        msgLstRSS.Add(xStr)
                    End If
                End If
            Next

            If CtrMsgS = 0 Then
                If msgLstRSS.Count > 0 Then
                    lblRSS.Text = msgLstRSS.Item(0)
                    lblRSS.TextAlign = ContentAlignment.MiddleCenter
                End If
                Timer5.Interval = 20000
            Else
                If lblRSS.Text = "" Then
                Else
                    Dim mObjGraphics As Graphics = lblRSS.CreateGraphics()
                    Dim tw As Integer
                    tw = mObjGraphics.MeasureString(lblRSS.Text, lblRSS.Font).Width + 10
                    Do Until tw >= lblRSS.Width
                        lblRSS.Text = lblRSS.Text.Insert(lblRSS.Text.IndexOf("                      "), "                      ")
                        tw += 100
                    Loop
                    Timer5.Interval = 0.2 * 1000
                    mObjGraphics.Dispose()
                End If
            End If
            Timer5.Enabled = True
        End If

    End Sub

    Private Sub frmMain_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Every key press on the form counts as activity for LastUsed, including keys that are not
        ' handled below.
        LastUsed = Now()
        ' Pending SendKeys output is processed before the key is acted on.
        System.Windows.Forms.SendKeys.Flush()
        Select Case e.KeyCode
            ' Escape closes the main form outright.
            Case Keys.Escape
                e.Handled = True
                e.SuppressKeyPress = True
                Me.Close()
            ' F2 through F6 each map to a main-screen button, or to a catalogue-panel button while
            ' pnlCatParts is visible. Either way the key is swallowed.
            Case Keys.F2
                If Not pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnNext.PerformClick()
                Else
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Button2.PerformClick()
                End If
            Case Keys.F3
                If Not pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnMainXref.PerformClick()
                Else
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnXRef.PerformClick()
                End If
            Case Keys.F4
                ' DoingVrm is True only while the cancel or reset click runs, so code reached from
                ' that click can tell it came from F4.
                DoingVrm = True
                If Not pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnCancel.PerformClick()
                Else
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnReset.PerformClick()
                End If
                DoingVrm = False
            Case Keys.F5
                If pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnBuyGuide.PerformClick()
                Else
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnMainBuyers.PerformClick()
                End If
            Case Keys.F6
                If pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnPartsCmp.PerformClick()
                Else
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnClear.PerformClick()
                End If
            ' F7 to F10 act only on the catalogue panel. With the panel hidden they are left
            ' unhandled and pass on to the focused control.
            Case Keys.F7
                If pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnExhaust.PerformClick()
                End If
            Case Keys.F8
                If pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnIncluded.PerformClick()
                End If
            Case Keys.F9
                If pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnStock.PerformClick()
                End If
            Case Keys.F10
                If pnlCatParts.Visible Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    btnRefreah.PerformClick()
                End If
            Case Keys.F11
                If pnlCatParts.Visible Then
                    ' F11 does nothing when btnInclude is disabled. Otherwise the pending grid
                    ' edit is committed first so the include click sees the typed value. The
                    ' current row's Qty is then marked "SOLD".
                    If btnInclude.Enabled Then
                        e.Handled = True
                        e.SuppressKeyPress = True
                        flxAutoPartDets.FinishEditing()
                        btnInclude.PerformClick()
                        If flxAutoPartDets.DataSource IsNot Nothing Then
                            flxAutoPartDets.Rows(flxAutoPartDets.Row).Item("Qty") = "SOLD"
                        End If
                    End If
                End If
            Case Keys.F12
                e.Handled = True
                e.SuppressKeyPress = True
                SystemInfo()
        End Select
    End Sub

    Private Sub EnableDisableMainBtns(ByVal enable As Boolean)
        ' Both branches list the same eighteen buttons. A button added to one branch must be added
        ' to the other, or it will stay in the wrong state.
        If enable Then
            btnNext.Enabled = True
            Button2.Enabled = True
            btnClear.Enabled = True
            btnXRef.Enabled = True
            btnCancel.Enabled = True
            btnReset.Enabled = True
            btnBuyGuide.Enabled = True
            btnBuyers.Enabled = True
            btnPartsCmp.Enabled = True
            btnExhaust.Enabled = True
            btnIncluded.Enabled = True
            btnInclude.Enabled = True
            btnStock.Enabled = True
            btnRefreah.Enabled = True
            btnMainBuyers.Enabled = True
            btnMainXref.Enabled = True
            btnMainPos.Enabled = True
            btnListSwitch.Enabled = True
        Else
            btnNext.Enabled = False
            Button2.Enabled = False
            btnClear.Enabled = False
            btnXRef.Enabled = False
            btnCancel.Enabled = False
            btnReset.Enabled = False
            btnBuyGuide.Enabled = False
            btnBuyers.Enabled = False
            btnPartsCmp.Enabled = False
            btnExhaust.Enabled = False
            btnIncluded.Enabled = False
            btnInclude.Enabled = False
            btnStock.Enabled = False
            btnRefreah.Enabled = False
            btnMainBuyers.Enabled = False
            btnMainXref.Enabled = False
            btnMainPos.Enabled = False
            btnListSwitch.Enabled = False
        End If
    End Sub

    Private Sub SystemInfo()
        ' The dialog is shown modally, so the backup check below runs only after the user closes
        ' it.
        frmWhatsNew.xWhichScreen = 1
        frmWhatsNew.ShowDialog()
        If Globals.RunBackupURL Then ForceToBackup()
    End Sub


    Private Sub ForceToBackup()
        Try
            ' SwitchToBackup runs before MainUrl is replaced, and the load calls further down then
            ' work against the backup address.
            SwitchToBackup()

            MainUrl = BackupURL
            ' Rnd returns a value in [0, 1), so 26 * Rnd floors to 0..25 and the interval falls
            ' between 5 and 30 minutes. For example, Rnd = 0.5 gives 13 + 5 = 18.
            CheckPriInterval = Math.Floor((26 * Rnd())) + 5
            Me.Text = "Autocat " & AutocatVer & " (" & Globals.SYBEMEXCode & ") **** USING BACKUP SERVER **** CHECK INTERVAL = " & CheckPriInterval & " Minutes"

            btnTiles.Enabled = False
            btnVRM.Enabled = False
            picMail.Enabled = False

            Timer4.Start()

            LoadAllPrg()
            LoadMasterProductList()
            LoadProductTree()
            LoadPreference(False)
            GetCustomerShortcutsList()
            GetDefaultShortcutsList()
            Dim ds As DataSet
            ' UseCustom is only ever set to True here. A True value from earlier is kept when the
            ' first cell is False or the result is empty.
            ds = ACwebPrimaryAllServices.GetCustDatQ(UserName, Encr(Password, False), SYBEMEXCode, 294)
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    If ds.Tables(0).Rows(0).Item(0) = True Then UseCustom = True
                End If
            End If
            ' The shortcut row is first restored to 50. It is collapsed to 0 again, with
            ' tlpShortcuts disposed, only when custom shortcuts are in use.
            C1Sizer3.Grid.Rows(0).Size = 50
            If Not UseCustom Then
                SetupPreview()
            Else
                tlpShortcuts.Dispose()
                C1Sizer3.Grid.Rows(0).Size = 0
            End If

            btnCons.Enabled = False
        Catch ex As Exception
            ' An exception abandons the remaining steps, but those already done, such as the URL
            ' swap and disabled buttons, stay in effect.
            WriteAClog("ForceToBackup - " + ex.Message)
        End Try
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Clears the multi-selection and sub-product lists, then resets the product tree so no
        ' earlier choices carry over.
        lstMulti.Items.Clear()
        lstSubProd.Clear()
        ClearProductTree()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Console.WriteLine("btncancel - start")
        ' The registration box is disabled while the search state is wiped, and is re-enabled and
        ' focused at the end for the next entry.
        cmbVrm.Enabled = False
        ClearVRM()
        al.Clear()
        CurFuel = ""
        ddCarList.Text = ""
        lstSelMod.Text = ""
        lstSelSmod.Text = ""
        lstSelEng.Text = ""
        lstSelYear.Text = ""
        FlashyButton1.FlashStop()
        pnlIcon1.Visible = False
        pnlIcon2.Visible = False
        lstMulti.Items.Clear()
        ' Restores the placeholder text in italics, marking the box as empty rather than holding a
        ' real search.
        txtVehProdSearch.Text = "Product Search"
        txtVehProdSearch.Font = New System.Drawing.Font(txtVehProdSearch.Font.FontFamily, txtVehProdSearch.Font.Size, Drawing.FontStyle.Italic)
        lstSearch.Items.Clear()
        lstSubProd.Clear()
        lblMrkSeries.Text = ""
        cmbVrm.Enabled = True
        cmbVrm.Focus()
        flxPartInfo.Clear()
        flxPartInfo.DataSource = Nothing
        flxCatNotes.Clear()
        flxCatNotes.DataSource = Nothing
        Console.WriteLine("btncancel - end")

        ' The selection lists have their displayed text blanked above and their items cleared
        ' here, leaving both text and contents empty.
        lstSelMod.Items.Clear()
        lstSelSmod.Items.Clear()
        lstSelEng.Items.Clear()
        lstSelYear.Items.Clear()

        ClearProductTree()
    End Sub

    Private Sub ClearProductTree()
        'Ensures any old product selection from VRM etc in tree doesnt get added to new tree
        If IsTreeView Then
            lstNewProds.BeginUpdate()
            ProductSelection = New DataTable
            ' Emptying the shared table and then cloning it leaves ProductSelection as an empty
            ' table with the same columns as ACDATASET's "ProductTreeSelection".
            ACDATASET.Tables("ProductTreeSelection").Rows.Clear()
            ProductSelection = ACDATASET.Tables("ProductTreeSelection").Clone
            tvProdSel.Nodes.Clear()

            ' Each top-level subgroup node is unticked, and CheckAllChildNodes passes the untick
            ' down through its children.
            For Each n As TreeNode In tvSubGrp.Nodes
                n.Checked = False
                CheckAllChildNodes(n, False)
            Next
            lstNewProds.EndUpdate()
        End If
    End Sub
    Private Sub btnRefreah_Click(sender As Object, e As EventArgs) Handles btnRefreah.Click

        WriteAClog("btnrefresh start")

        ' Every column's filter is reset and its sort cleared. The filters are applied once, after
        ' the loop, rather than per column.
        For Each c As C1.Win.C1FlexGrid.Column In flxCatParts.Cols
            c.Filter.Reset()
            flxCatParts.Sort(C1.Win.C1FlexGrid.SortFlags.None, c.Index)
        Next
        flxCatParts.ApplyFilters()

        ShowPrefOnes()
        RedDatesHidden = False
        ' The facet-clear handler is called directly, with Nothing for both sender and e.
        btnClearFacet_LinkClicked(Nothing, Nothing)

        WriteAClog("btnrefresh finish")

    End Sub

    Private Sub btnXRef_Click(sender As Object, e As EventArgs) Handles btnXRef.Click
        Dim partNum As String = String.Empty
        ' Row 0 is the header, so a part number is taken only when a data row is current.
        If flxCatParts.Row >= 1 Then
            partNum = flxCatParts.Rows(flxCatParts.Row).Item("Part Number")
        End If

        ' Only one cross-reference window is kept. An open one is looked up by name and reused
        ' rather than a second being created.
        If Not (Application.OpenForms().OfType(Of frmBuyersXref).Any) Then
            Dim f As New frmBuyersXref
            f.WhichScreen = "XRef"
            ' An empty part number leaves a reused window's previous PartNumber in place.
            If partNum <> "" Then
                f.PartNumber = partNum
            End If
            ' UpdateDialog runs after WhichScreen and PartNumber are set and before cmdDisplay is
            ' clicked, so the display uses the new values.
            f.UpdateDialog()
            f.Show()
            f.cmdDisplay.PerformClick()
        Else
            Dim BX As frmBuyersXref = Application.OpenForms("frmBuyersXref")
            BX.WhichScreen = "XRef"
            If partNum <> "" Then
                BX.PartNumber = partNum
            End If
            BX.UpdateDialog()
            BX.cmdDisplay.PerformClick()
            ' A reused window that was hidden is made visible again here. The buyers' guide path
            ' below does not do this.
            BX.Visible = True
        End If

    End Sub

    Private Sub btnBuyGuide_Click(sender As Object, e As EventArgs) Handles btnBuyGuide.Click
        Try
            Dim partNum As String = String.Empty
            If flxCatParts.Row >= 1 Then
                partNum = flxCatParts.Rows(flxCatParts.Row).Item("Part Number")
            End If

            If Not (Application.OpenForms().OfType(Of frmBuyersXref).Any) Then
                Dim f As New frmBuyersXref
                If partNum <> "" Then
                    f.PartNumber = partNum
                End If
                ' Same flow as the cross-reference button, but it selects the "Buyers" screen, and
                ' any failure is logged instead of propagating.
                f.WhichScreen = "Buyers"
                f.UpdateDialog()
                f.Show()
                f.cmdDisplay.PerformClick()
            Else
                Dim BX As frmBuyersXref = Application.OpenForms("frmBuyersXref")
                If partNum <> "" Then
                    BX.PartNumber = partNum
                End If
                BX.WhichScreen = "Buyers"
                BX.UpdateDialog()
                BX.cmdDisplay.PerformClick()
            End If
        Catch ex As Exception
            WriteAClog("btnBuyGuide_Click - " + ex.Message)
        End Try
    End Sub

    Private Sub MoveFACET()
        ' When ApartLink is False, btnClearFacet is placed 5 pixels right of btnViewMore on the
        ' same row. For example, with btnViewMore at X = 100 and Width = 80, it goes to X = 185.
        If ApartLink = False Then
            ShowPnlFacet = True
            btnFacet.Enabled = False
            btnClearFacet.Location = New Point(btnViewMore.Location.X + btnViewMore.Width + 5, btnViewMore.Location.Y)
        Else
            pnlFacet.Visible = False
        End If
    End Sub

    Private Sub btnExhaust_Click(sender As Object, e As EventArgs) Handles btnExhaust.Click
        ShowExhaust()
    End Sub

    Private Sub ShowExhaust()
        ' More than one row means at least one data row exists below the header.
        If flxCatParts.Rows.Count > 1 Then
            Dim r As Integer = flxCatParts.Row
            Dim sec As String = flxCatParts.Rows(r).Item("Sec")

            ' Option Compare Text makes these = and <> tests case-insensitive. Sections outside
            ' this list go on only for the listed codes or when FoneVALLEROAllowed is set, and EJM
            ' is then treated as BOS.
            If (sec <> "BOS" And sec <> "TIO" And sec <> "WAL" And sec <> "MTS" And sec <> "GXE" And sec <> "UXX" And sec <> "OGF" And sec <> "EFZ" And sec <> "OOK") Then
                If (Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Or Globals.FoneVALLEROAllowed) Then
                    If sec = "EJM" Then
                        sec = "BOS"
                    End If
                Else
                    Return
                End If
            End If


            If flxCatParts.Rows.Count > 1 Then
                ' Codes starting "APLL" show the exhaust view for any row. Other codes need the
                ' product-group text to contain "Exhaust" and the row to have a non-empty ImgPath.
                ' String.Contains is case-sensitive regardless of Option Compare Text.
                If Strings.Left(Globals.SYBEMEXCode, 4) = "APLL" Then
                    DisplayExhaust(r)
                Else
                    If ddlProdGrp.Text.Contains("Exhaust") = True And flxCatParts.Rows(r).Item("ImgPath") <> "" Then
                        DisplayExhaust(r)
                    End If
                End If
            End If
        End If

    End Sub
    Private Sub flxLookHistory_Click(sender As Object, e As EventArgs) Handles flxLookHistory.Click
        flxLookHistory.Focus()
    End Sub

    Private Sub CheckEurope()
        Dim funname As Object
        Try
            ' RunEurope depends on whether the formatted text contains a comma. For example, "1,0"
            ' gives True and "1.0" gives False.
            RunEurope = InStr(Format("1", "0.0", False), ",") > 0
        Catch ex As Exception
            E7000(funname & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    Private Sub flxCatParts_DoubleClick(sender As Object, e As System.EventArgs) Handles flxCatParts.DoubleClick
        Dim x As Integer = flxCatParts.MouseRow
        Dim y As Integer = flxCatParts.MouseCol
        ' Column names are lowered so the tests below match regardless of how the columns were
        ' named.
        Dim colName As String = If(y > 0, flxCatParts.Cols(y).Name.ToLower, "")
        Dim sValue As String
        ' Double-clicks on the header row or first column, and on the icon, emark and tick
        ' columns, are ignored.
        If x >= 1 And y > 0 Then
            If colName <> "icon" AndAlso colName <> "emark" AndAlso colName <> "tick" Then
                sValue = flxCatParts.Rows(x)(y)
                If colName = "supplier" Then
                    Dim ff As New BrandFilterV2
                    ' Each filterable column is expected to carry a BrandFilterV2 (supplier) or a
                    ' CustomFilter (all others). The filter is reduced to just the clicked value,
                    ' so only matching rows remain after ApplyFilters.
                    ff = flxCatParts.Cols(y).Filter
                    ff.Filtered.Clear()
                    ff.Filtered.Add(sValue)
                Else
                    Dim ff As New CustomFilter
                    ff = flxCatParts.Cols(y).Filter
                    ff.Filtered.Clear()
                    ff.Filtered.Add(sValue)
                End If
                flxCatParts.ApplyFilters()
            End If
        End If
    End Sub

    Private Sub btnPOS_Click(sender As Object, e As EventArgs) Handles btnPOS.Click
        Try
            Dim OpenedWin As Long
            Dim pprocess As IntPtr
            Dim XX As Boolean = False
            WriteAClog("btnPOS_Click Timer focus - " & FocusTimerSet)
            ' The previous FocusTimerSet is logged before being set to "POS". It becomes "Start"
            ' only when the window is found by title.
            FocusTimerSet = "POS"
            VRMAPSet()
            cmbVrm.Focus()
            If POSHandle <> "" Then
                ' The point-of-sale window is first looked up by its exact title, held in
                ' POSHandle.
                OpenedWin = FindWindow(vbNullString, POSHandle)
                If OpenedWin > 0 Then
                    WriteAClog("btnPOS_Click forceforeground " & OpenedWin)
                    ForceForegroundWindow(OpenedWin)
                    FocusTimerSet = "Start"
                Else
                    Dim processes() As System.Diagnostics.Process
                    ' If no window has that title, the first running process with this name is
                    ' searched for a child window instead.
                    processes = System.Diagnostics.Process.GetProcessesByName("APart20")
                    If processes.Count > 0 Then
                        Dim childrens As IntPtr() = GetChildWindows(processes(0).MainWindowHandle)
                        Dim child As IntPtr
                        For Each child In childrens

                            ' One extra character is allowed for the terminating null. A length of
                            ' 1 means an untitled window, which is skipped.
                            Dim length As Integer = GetWindowTextLength(child) + 1
                            If length > 1 Then
                                Dim windowName As New System.Text.StringBuilder(length)
                                GetWindowText(child, windowName, length)
                                ' Titles are compared upper-cased. A window whose title contains
                                ' "POINT OF SALE" is taken, unless it contains "RETURN TO POINT OF
                                ' SALE". The first match wins.
                                If Not (windowName.ToString().ToUpper.Contains("RETURN TO POINT OF SALE")) Then
                                    If windowName.ToString().ToUpper.Contains("POINT OF SALE") Then
                                        WriteAClog("Point of Sale - Process Id = " + child.ToString())
                                        pprocess = child
                                        XX = True
                                        Exit For
                                    End If
                                End If
                            End If
                        Next child
                    End If
                    If XX Then
                        ForceForegroundWindow(pprocess.ToInt32)
                    End If
                End If
            Else
                ' With no stored title, activation falls back to matching a window title through
                ' AppActivate.
                AppActivate("Autopart")
            End If
        Catch ex As Exception
            ' Logs the message, any inner exception message and the stack trace, then returns
            ' without rethrowing.
            WriteAClog("btnPOS_Click ERROR - " & ex.Message & ", Inner Exprction - " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "") & ", Stack Trace - " & ex.StackTrace)

        End Try
    End Sub

#End Region

End Class
End Namespace
