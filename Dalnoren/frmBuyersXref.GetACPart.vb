' Runs the buyers-guide and cross-reference screen: grid double-clicks, function-key shortcuts,
' switching between the two views, greying rows, fetching prices for the selected cross-reference
' into a second grid, saving the window layout to an ini file and exporting to CSV. UpdateDialog
' and the two radio-button handlers choose the view and call DisplayXrefGrid or DisplayBuyersGrid.
' The shared checkedChanged flag stops UpdateDialog from loading a grid again after a
' CheckedChanged handler has already loaded it. The rightClick and midClick flags are consumed
' here by the double-click handler. Option Compare Text makes every = and Select Case string
' comparison below case-insensitive.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.IO

Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' A pending right or middle click flag swallows exactly one double click and is cleared, so
    ''' the next double click is processed normally.
    ''' </summary>
    Private Sub flxGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flxGrid.DoubleClick
        Dim vrm As Object
        Dim vrmMod As Object
        Dim vrmEngSize As String = ""
        Dim vrmYear As String = ""
        Dim vrmMake As String = ""
        Dim szFitment As String = ""
        If flxGrid.DataSource Is Nothing Then Exit Sub

        If rightClick = True Then
            rightClick = False
            Exit Sub
        End If
        If midClick = True Then
            midClick = False
            Exit Sub
        End If

        ' MouseRow 0 is the header row and -1 is outside any row, so only data rows go on; the
        ' form is then disabled, and the Finally re-enables it even if a lookup throws.
        If flxGrid.MouseRow <= 0 Then Exit Sub
        Me.Enabled = False
        Try
        Dim r As C1.Win.C1FlexGrid.Row = flxGrid.Rows(flxGrid.Row)
        ' The branch depends on the grid control's Name, not on which radio button is checked.
        If Me.flxGrid.Name = "Buyers" Then
            vrmMake = r("Make")
            vrm = r("ModelDesc")
            vrmMod = r("SModel")
            If RunEurope Then
                'europe uses commas for decimal
                vrmEngSize = r("EngS").ToString.Replace(".", ",")
            Else
                vrmEngSize = r("EngS")
            End If
            ' Parsing and converting back to String normalises the engine size, e.g. "2.00"
            ' becomes "2" and then "2.0", while in Europe "1.6" becomes "1,6" for the parse and
            ' "1.6" again below.
            vrmEngSize = Double.Parse(vrmEngSize)
            ' Only a one-character result gets ".0" appended, so "10" stays "10" and "1.6" is
            ' unchanged.
            If vrmEngSize.Length = 1 Then vrmEngSize = vrmEngSize & ".0"
            ' Whatever the culture produced, a dot decimal is what is passed on to
            ' VRMPopulateCarListSelections.
            vrmEngSize = vrmEngSize.Replace(",", ".")
            vrmYear = r("Year")
            szFitment = r("Fitment")
            ' if Z then this may give an issue, you would give it the engine size and it would
            ' not bring back the model you are looking for
            CurFuel = "" : SYBEMEXKeyV8 = ""
            ' CurFuel and SYBEMEXKeyV8 are emptied first so the selection is built only from the
            ' make, model, engine size and year of this row.
            frmMain.VRMPopulateCarListSelections(vrmMake, vrm, vrmMod, vrmEngSize, vrmYear)

            If frmMain.pnlCatParts.Visible Then
                ' you are searching from catalogue so just do a xref
                KeepRunning = True
                ' KeepRunning is True only while this lookup runs.
                frmMain.BuyXRefLookup(r("SProdCode"), r("ProdCode"), True, szFitment)
                KeepRunning = False
            Else
                ' we need to clear the VRM and go back to the catalogue
                frmMain.btnClear.PerformClick()
                ' PerformClick runs each button's handler synchronously, so the clear completes
                ' before the lookup and Next runs only after it.
                frmMain.BuyXRefLookup(r("SProdCode"), r("ProdCode"), True, szFitment)
                frmMain.btnNext.PerformClick()
            End If

        Else 'actually on the cross ref tab and acting like the cross ref tab
            ' The chosen row's Cross Reference becomes the part searched in the buyers view.
            txtBuyXref.Text = r("Cross Reference")
            Dim catPart As String = txtBuyXref.Text
            ' If rbBuyers was unchecked, this raises rbBuyers_CheckedChanged, which also loads the
            ' buyers grid and sets checkedChanged before the explicit call below.
            rbBuyers.Checked = True
            Call DisplayBuyersGrid(catPart)
        End If
        Finally
        Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Enter with text loads the cross-reference grid and then empties the textbox; Enter with an
    ''' empty box only shows a warning.
    ''' </summary>
    Private Sub txtXref_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'If the ENTER key is pressed - process.
        If e.KeyCode = Keys.Enter Then
            If Not txtBuyXref.Text = "" Then
                Call DisplayXrefGrid(Nothing)
                txtBuyXref.Text = ""
            Else
                MsgBox("Please enter a part number in the textbox", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SuppressKeyPress stops each handled key from reaching the focused control.
    ''' </summary>
    Private Sub frmBuyersXref_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                e.SuppressKeyPress = True
                e.Handled = True
                cmdDisplay.PerformClick()

            Case Keys.F3
                e.SuppressKeyPress = True
                e.Handled = True
                ' While the password panel is showing, F3 and F4 act as its Cancel and OK instead
                ' of export and print.
                If pnlPword.Visible = True Then
                    btnPWCancel.PerformClick()
                Else
                    cmdExport.PerformClick()
                End If

            Case Keys.F4
                e.SuppressKeyPress = True
                e.Handled = True
                If pnlPword.Visible = True Then
                    btnPWOK.PerformClick()
                Else
                    cmdPrint.PerformClick()
                End If

            Case Keys.F11
                e.SuppressKeyPress = True
                e.Handled = True
                cmdInclude.PerformClick()

            Case Keys.Escape
                e.SuppressKeyPress = True
                e.Handled = True
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Restores a minimised window, then sets up the view named by WhichScreen; any other value
    ''' leaves the screen as it is.
    ''' </summary>
    Public Sub UpdateDialog()
        Dim PartNumber As String
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        PartNumber = txtBuyXref.Text
        ' Which model to display
        Select Case Me.WhichScreen
            Case "XRef"
                txtBuyXref.Focus() ' stops it selecting whole part number
                ' Me.PartNumber is the form member, not the local PartNumber read just above.
                txtBuyXref.Text = Me.PartNumber
                lblPrefSupp.Visible = True
                ' Checking the radio may raise its CheckedChanged handler, which loads the grid
                ' and sets checkedChanged, so the load below is skipped and the flag is reset for
                ' next time.
                rbXRef.Checked = True
                flxPartInfo.Visible = False
                If checkedChanged = False Then
                    Call DisplayXrefGrid(txtBuyXref.Text)
                End If
                checkedChanged = False
            Case "Buyers"
                txtBuyXref.Focus() ' stops it selecting whole part number
                txtBuyXref.Text = Me.PartNumber
                lblPrefSupp.Visible = False
                rbBuyers.Checked = True
                flxPartInfo.Visible = True
                If checkedChanged = False Then
                    Call DisplayBuyersGrid(txtBuyXref.Text)
                End If
                checkedChanged = False
        End Select
    End Sub

    ''' <summary>
    ''' Row 0 is the header and is skipped.
    ''' </summary>
    Private Sub HighlightMostPref()
        Dim r As Row
        ' highlights the preferred supplier
        For Each r In flxGrid.Rows
            If r.Index > 0 Then
                If rbXRef.Checked = True Then
                    If r.Item(1) IsNot Nothing Then
                        ' In the cross-reference view, rows whose PrefOrder contains "X" are
                        ' greyed and all others get the normal style; String.Contains is
                        ' case-sensitive, unlike the = comparisons.
                        If r("PrefOrder").ToString.Contains("X") Then
                            r.Style = ACColours.GreyLine
                        Else
                            r.Style = ACColours.NormalLine
                        End If
                    Else
                        r.Style = ACColours.NormalLine
                    End If
                Else
                    ' In the buyers view, every data row gets the normal style.
                    r.Style = ACColours.NormalLine
                End If
            End If
        Next
    End Sub

    Private Sub flxGrid_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles flxGrid.AfterSort
        ' Styles are applied again after each sort, so the greying follows the reordered rows.
        Call HighlightMostPref()
    End Sub

    Private Sub rbBuyers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBuyers.CheckedChanged
        ' CheckedChanged fires for both the button losing and the button gaining the check, so the
        ' view loads only for the newly checked button and a non-empty part number.
        If Not txtBuyXref.Text = "" And rbBuyers.Checked = True Then
            Dim catPart As String = txtBuyXref.Text
            EnableIncBtn()
            flxAutoPartDets.Visible = False
            flxPartInfo.Visible = True
            ' Tells UpdateDialog that the grid is already loaded.
            checkedChanged = True
            Call DisplayBuyersGrid(catPart)
            LoadGridColumnWidth(flxGrid)
        End If
    End Sub

    Private Sub rbXRef_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbXRef.CheckedChanged
        If Not txtBuyXref.Text = "" And rbXRef.Checked = True Then
            Dim catPart As String = txtBuyXref.Text
            EnableIncBtn()
            flxAutoPartDets.Visible = True
            flxPartInfo.Visible = False
            checkedChanged = True
            Call DisplayXrefGrid(catPart)
            LoadGridColumnWidth(flxGrid)
        End If
    End Sub

    'shows the AP price, if any, of the part selected on the xref grid
    Private Sub GetACPart()
        ' Does nothing unless ApartLink is on, the catalogue panel is visible and a part number is
        ' entered.
        Dim j As Integer
        If ApartLink = False Then Exit Sub
        If frmMain.pnlCatParts.Visible = False Then Exit Sub
        If txtBuyXref.Text = "" Then Exit Sub

        Dim Rec As String, PerSupp As String, Sorted As String

        Call PopAPCust() ' if not empty then ok
        If flxGrid.Row < 0 Then
            Exit Sub
        End If
        Dim r As Row = flxGrid.Rows(flxGrid.Row)
        Dim CatPart As String = r("Cross Reference") 'we can only search on one part at a time
        ' Prices are fetched only when the selected Cross Reference differs from APCatPart, so
        ' selecting the same part again keeps the grid as it is.
        If Not CatPart = APCatPart Then ' get the prices if the selected part has changed
            Dim cp As Boolean
            If Not flxAutoPartDets.DataSource Is Nothing Then
                ' Remembers whether Cost Price was visible before rebinding, so that state can be
                ' restored when ShwCost allows the column.
                cp = flxAutoPartDets.Cols("Cost Price").Visible
            Else
                cp = False
            End If
            flxAutoPartDets.DataSource = Nothing
            flxAutoPartDets.Clear()
            APCatPart = CatPart ' the catpart that is displaying prices for

            ' Rec starts empty; if it is still empty after APGetPrices, dtAP is cleared and the
            ' grid is left unbound.
            Rec = String.Empty
            PerSupp = r("Prefix")
            Sorted = "A"

            flxAutoPartDets.DataSource = Nothing 'don't know why it needs clearing again but without it fails
            WriteAClog("CatPart = " & CatPart & " PerSupp = " & PerSupp & " Cust1 = " & Cust1 & " Cust2 = " & Cust2)
            ACLink.APGetPrices(CatPart, PerSupp, Cust1, Cust2, Rec)
            dtAP.Clear()
            WriteAClog(Rec)
            If Not Rec = "" Then
                Dim drAP As DataRow
                ' Rec holds records separated by "^" and fields separated by "~", e.g.
                ' "P1~Desc~1.00~2.00~~..." gives one row per record; each record needs at least
                ' five fields or the indexing below throws.
                Dim sRET() As String = Rec.Split("^")
                Dim sInd As Integer
                Dim xRef As Integer
                Dim sData() As String
                Dim e As Object
                ' 0 = Part Number, 1 = Description, 2 = Cust1 Price ( If Cust1 = Blank than use Standard Part Price, 3 = Cust2 Price (if cust1="" then Blank)
                ' 4 = Part Status: "" = No Stock but can be ordered, Not Listed = Not Ordered, Blank = Available
                ' 5 = Sub Status: "" = Out of stock but not available for ordering, otherwise if 4 is <blank> then ok to put in Sorts list.
                For sInd = 0 To CInt(sRET.Length - 1)
                    sData = sRET(sInd).Split("~")
                    drAP = dtAP.NewRow
                    drAP.Item("Part Number") = sData(0)
                    drAP.Item("Description") = sData(1)
                    'Part status. (If Not alternative, replae .,,, with correct stock info)
                    If r("SubProdCode") = "PLUG-FI" Then
                        xRef = SuppInfo.Find(0, 0, r("Sec"))
                        If xRef >= 0 Then
                            For e = 1 To SuppInfo.UpperBound(2)
                                If SuppInfo(xRef, e) IsNot Nothing Then
                                    If SuppInfo(xRef, e).ToUpper.Contains("PLUG") Then
                                        ' Apostrophes are doubled so a part number containing '
                                        ' does not break the DataTable.Select filter.
                                        Dim xrw As DataRow = CType(frmMain.flxCatParts.DataSource, DataTable).Select("[Part Number] = '" & CatPart.Replace("'", "''") & "'").FirstOrDefault
                                        If xrw IsNot Nothing Then drAP.Item("Qty") = xrw("xinfo" & e) Else drAP.Item("Qty") = ""
                                        Exit For
                                    Else
                                        drAP.Item("Qty") = ""
                                    End If
                                End If
                            Next
                        End If
                    Else
                        drAP.Item("Qty") = ""
                    End If
                    drAP.Item("Free") = sData(4)
                    drAP.Item("Cust1") = sData(2)
                    drAP.Item("Cust2") = sData(3)
                    ' Fields 6 and 7 are read only when a record has at least eight fields, and
                    ' Min and Max only when fields 12 and 13 exist.
                    If sData.Length > 7 Then

                        drAP.Item("Order Qty") = sData(7)
                        drAP.Item("Product Information") = sData(6)
                    End If
                    If MinMax Then
                        If sData.Count >= 13 Then
                            drAP.Item("Min") = sData(12)
                        End If
                        If sData.Count >= 14 Then
                            drAP.Item("Max") = sData(13)
                        End If
                    End If
                    Dim FBComp As Double = 0, fTempCol As String = ""

                    ' With UseCompCol on, field 8 is split with field on "(T)" and then on "(TO)",
                    ' from the second piece onward. The text between "!" and "@" in each piece is
                    ' taken, and values where Val is above zero are added up into Comp.
                    If UseCompCol Then
                        If sData.Count > 8 Then
                            For j = 2 To field_max(sData(8), "(T)") + 1
                                fTempCol = field(sData(8), "(T)", j)
                                fTempCol = field(fTempCol, "!", 2)
                                fTempCol = field(fTempCol, "@", 1)
                                If Val(fTempCol) > 0 Then FBComp = FBComp + Double.Parse(fTempCol)
                            Next
                            For j = 2 To field_max(sData(8), "(TO)") + 1
                                fTempCol = field(sData(8), "(TO)", j)
                                fTempCol = field(fTempCol, "!", 2)
                                fTempCol = field(fTempCol, "@", 1)
                                If Val(fTempCol) > 0 Then FBComp = FBComp + Double.Parse(fTempCol)
                            Next
                        End If
                    End If
                    drAP.Item("Comp") = FBComp

                    ' Only the first record gets Sort "A"; the rest get "B". Sorting on Sort ASC,
                    ' Free DESC keeps the first returned part on top and orders the others by
                    ' Free.
                    If Sorted = "A" Then
                        drAP.Item("Sort") = "A"
                        Sorted = ""
                    Else
                        drAP.Item("Sort") = "B"
                    End If
                    dtAP.Rows.Add(drAP)
                Next
                Dim dv As New DataView(dtAP)
                dv.Sort = "Sort ASC, Free DESC"
                flxAutoPartDets.AllowResizing = AllowResizingEnum.Columns
                flxAutoPartDets.AllowFiltering = True
                flxAutoPartDets.AutoResize = True
                ' dv.ToTable binds a sorted copy, so the grid rows follow the sort order rather
                ' than dtAP's order.
                flxAutoPartDets.DataSource = dv.ToTable
                flxAutoPartDets.Cols("Cust1").Caption = ACLink.Cust1
                flxAutoPartDets.Cols("Cust2").Caption = ACLink.Cust2
                flxAutoPartDets.Cols("SaleStatus").Visible = False
            End If
            flxAutoPartDets.ScrollBars = ScrollBars.Both
            flxAutoPartDets.Cols(0).Visible = False
            ' Columns are hidden only when rows were loaded, since with an empty Rec the grid has
            ' no bound columns.
            If dtAP.Rows.Count >= 1 Then
                flxAutoPartDets.Cols("Sort").Visible = False
                If Not MinMax Then
                    flxAutoPartDets.Cols("Min").Visible = False
                    flxAutoPartDets.Cols("Max").Visible = False
                End If
                If Not UseCompCol Then flxAutoPartDets.Cols("Comp").Visible = False
                If Not ShwCost Then
                    flxAutoPartDets.Cols("Cost Price").Visible = False
                Else
                    flxAutoPartDets.Cols("Cost Price").Visible = cp
                End If
            End If
            flxAutoPartDets.VisualStyle = VisualStyle.Custom
            flxAutoPartDets.Styles.EmptyArea.BackColor = Color.WhiteSmoke
        End If

    End Sub

    Private Sub frmBuyersXref_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Settings are kept per Pcn in DataFiles under the startup folder. A maximised window stores
    ''' only the flag, so the last normal size is kept, and a minimised window writes nothing.
    ''' </summary>
    Private Sub SaveUserSettings()
        'if the dir doesn't exist then create it
        If Directory.Exists(Application.StartupPath & "\DataFiles\") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\DataFiles\")
        End If
        Dim sFile As String = Application.StartupPath & "\DataFiles\" & Pcn & ".ini"


        'GFD-611 - Added code to save the form's state(maximized/ restored) in the ini file
        'record max, top and left, width and height.'save settings for each
        If Me.WindowState = FormWindowState.Maximized Then
            'write ini file
            WritePrivateProfileString("XrefScreenDetails", "Maximized", True, sFile)
        ElseIf Me.WindowState = FormWindowState.Normal Then
            'if normal save the size and position
            WritePrivateProfileString("XrefScreenDetails", "Maximized", False, sFile)
            WritePrivateProfileString("XrefScreenDetails", "Width", Me.Width, sFile)
            WritePrivateProfileString("XrefScreenDetails", "Height", Me.Height, sFile)
            WritePrivateProfileString("XrefScreenDetails", "Top", Me.Top, sFile)
            WritePrivateProfileString("XrefScreenDetails", "Left", Me.Left, sFile)
        End If
    End Sub

    ''' <summary>
    ''' Only when Width is non-empty is the stored layout applied; otherwise the current layout is
    ''' written out, which also creates the file on first use.
    ''' </summary>
    Private Sub LoadUserSettings()
        Dim Setting As New Text.StringBuilder(500)
        Dim sFile As String = Application.StartupPath & "\DataFiles\" & Pcn & ".ini"

        If Directory.Exists(Application.StartupPath & "\DataFiles\") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\DataFiles\")
        End If

        If File.Exists(sFile) Then
            GetPrivateProfileString("XrefScreenDetails", "Width", "", Setting, Setting.Capacity, sFile) 'key to ini
            ' Setting.Length is used as a Boolean here, so any non-zero length counts as True.
            If Setting.Length Then
                Me.Width = Integer.Parse(Setting.ToString)
                GetPrivateProfileString("XrefScreenDetails", "Height", "", Setting, Setting.Capacity, sFile)
                Me.Height = Integer.Parse(Setting.ToString)
                GetPrivateProfileString("XrefScreenDetails", "Top", "", Setting, Setting.Capacity, sFile)
                Me.Top = Integer.Parse(Setting.ToString)
                ' Negative positions are clamped to 0 so the window is not placed above or left of
                ' the screen edge.
                If Me.Top < 0 Then Me.Top = 0
                GetPrivateProfileString("XrefScreenDetails", "Left", "", Setting, Setting.Capacity, sFile)
                Me.Left = Integer.Parse(Setting.ToString)
                If Me.Left < 0 Then Me.Left = 0
                'Set the window state
                GetPrivateProfileString("XrefScreenDetails", "Maximized", "", Setting, Setting.Capacity, sFile)
                ' CBool turns the stored "True" or "False" into the window state; when it is False
                ' the saved size and position stay in effect.
                If Not CBool(Setting.ToString) Then Exit Sub
                Me.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        End If

        'If no values in the ini, make one and set the max value
        WritePrivateProfileString("XrefScreenDetails", "Maximized", Me.WindowState = FormWindowState.Maximized, sFile)
        WritePrivateProfileString("XrefScreenDetails", "Width", Me.Width, sFile)
        WritePrivateProfileString("XrefScreenDetails", "Height", Me.Height, sFile)
        WritePrivateProfileString("XrefScreenDetails", "Top", Me.Top, sFile)
        WritePrivateProfileString("XrefScreenDetails", "Left", Me.Left, sFile)
    End Sub

    ''' <summary>
    ''' Nothing is exported until savedPartNo is set; the view picks the file name, and a
    ''' SYBEMEXCode starting with DORRADEX uses a different folder.
    ''' </summary>
    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        Dim path As String

        Try
            If savedPartNo = "" Then Exit Sub
            If rbXRef.Checked = True Then
                path = Application.StartupPath & "\crossreference.csv"
                If Microsoft.VisualBasic.Left(SYBEMEXCode, 8) = "DORRADEX" Then path = "H:\aconline\crossreference.csv"
            Else
                path = Application.StartupPath & "\buyersguide.csv"
                If Microsoft.VisualBasic.Left(SYBEMEXCode, 8) = "DORRADEX" Then path = "H:\aconline\buyersguide.csv"
            End If
            ' The StreamWriter path constructor overwrites any existing file.
            Dim objWriter As New System.IO.StreamWriter(path)
            For Each row As Row In flxGrid.Rows
                If row.Index > 0 Then
                    If rbXRef.Checked = True Then
                        ' Each data row becomes one quoted CSV line led by savedPartNo: grid
                        ' columns 1 to 4 for the cross-reference view, and columns 1 to 5 and 7
                        ' for buyers.
                        objWriter.WriteLine("""" & savedPartNo & """,""" & row(1) & """,""" & row(2) & """,""" & row(3) & """,""" & row(4) & """")
                    Else
                        objWriter.WriteLine("""" & savedPartNo & """,""" & row(1) & """,""" & row(2) & """,""" & row(3) & """,""" & row(4) & """,""" & row(5) & """,""" & row(7) & """")
                    End If
                End If
            Next
            objWriter.Close()
            If rbXRef.Checked = True Then
                MsgBox("File has been exported to -> " & path)
            Else
                MsgBox("File has been exported to -> " & path)
            End If
        Catch ex As Exception
            ' Any error, such as an unwritable path, is shown in a message box instead of being
            ' thrown.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
End Namespace
