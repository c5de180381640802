Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Main window"
    Private Sub frmMain_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Coming back from the POS window that a minimise handed the focus to.
        If IsMinimized Then
            IsMinimized = False
            cmbVrm.Focus()
        End If
    End Sub

    Private Sub btnQuit_Click(sender As Object, e As EventArgs) Handles btnQuit.Click
        ' FormClosing asks and saves; FormClosed checks the version and releases the sign-in.
        Me.Close()
    End Sub

    Private Sub btnTiles_Click(sender As Object, e As EventArgs) Handles btnTiles.Click
        frmTiles.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ShowConsumables()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' The counter messages in Label1, as Timer5 does for the RSS line.
        If CtrMsgS = 1 Then
            TmpMsg = Label1.Text
            TmpMsg = Mid(TmpMsg, 2, Len(TmpMsg)) & Strings.Left(TmpMsg, 1)
            Label1.Text = TmpMsg
        ElseIf msgLst.Count > 0 Then
            msgCnt += 1
            If msgCnt = msgLst.Count Then msgCnt = 0
            Label1.Text = msgLst(msgCnt)
        End If
    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint
        ControlPaint.DrawBorder(e.Graphics, Panel3.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ' The bar's browser shows once a page has loaded in it (the blank page New opens stays hidden).
    Private Sub WebBrowser2_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        If e.Url IsNot Nothing AndAlso e.Url.ToString <> "about:blank" Then WebBrowser2.Visible = True
    End Sub

    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        ' On the backup server the primary is tried again every CheckPriInterval minutes.
        If Not RunBackupURL Then
            Timer4.Stop()
            Exit Sub
        End If
        If LastPriCheck = "" Then LastPriCheck = Format(Now, "HH:mm:ss", False)
        ' LastPriCheck holds the time of day alone, so the minutes since are counted across midnight.
        Dim since As Double = (Now.TimeOfDay - CDate(LastPriCheck).TimeOfDay).TotalMinutes
        If since < 0 Then since += 24 * 60
        If since < CheckPriInterval Then Exit Sub
        LastPriCheck = Format(Now, "HH:mm:ss", False)
        Dim ErrStr As String = String.Empty
        If GetRemoteXML(OrigMainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=113", Nothing, ErrStr, 10) Then
            Timer4.Stop()
            MainUrl = OrigMainUrl
            ACwebPrimaryAllServices.Url = My.Settings.Autocat_ACwebPrimaryAll_ACWeb1
            PicUrl = Replace(MainUrl, "acweb.asmx/", "images/")
            RunBackupURL = False
            RunBackupVRMURL = False
            btnTiles.Enabled = True
            btnVRM.Enabled = True
            picMail.Enabled = True
            btnCons.Enabled = True
            Me.Text = "Autocat " & AutocatVer & " (" & SYBEMEXCode & ")"
            WriteAClog("Primary server restored")
        End If
    End Sub
#End Region

#Region "Vehicle"
    Private Sub cmbVrm_Enter(sender As Object, e As EventArgs) Handles cmbVrm.Enter
        ' HP accounts show the REG/VIN prompt in the empty box; it goes when the box is entered.
        If cmbVrm.Text = "REG/VIN" Then
            cmbVrm.Text = ""
        Else
            cmbVrm.SelectAll()
        End If
    End Sub

    Private Sub cmbVrm_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbVrm.KeyDown
        ' Enter looks the registration up as leaving the box does.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            cmbVRM_Leave(cmbVrm, EventArgs.Empty)
            If Not vrmError Then grdVRMnew.Focus()
        End If
    End Sub

    Private Sub VRMType()
        ' HP accounts look up by registration or VIN; the box says so until it is used.
        If VRMAcc = VRMAccountType.HP AndAlso Trim(cmbVrm.Text) = "" Then cmbVrm.Text = "REG/VIN"
    End Sub

    Private Sub grdVRMnew_OwnerDrawCell(sender As Object, e As OwnerDrawCellEventArgs) Handles grdVRMnew.OwnerDrawCell
        ' The title rows of the vehicle details show in the highlight style.
        If e.Row = 0 Then Exit Sub
        Select Case e.Text
            Case "Transmission", "Engine No", "VIN", "Year of Manufacture", "Door Plan", "Date First Registered", "Colour", "Number of Gears", "BHP/KW", "Co2 Emission"
                e.Style = HighLightVRM
        End Select
    End Sub

    Private Sub cmdCopyVin_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles cmdCopyVin.Click
        SetToolTipCopied(grdVRMnew, copiedToolTip)
        CopyToClipboard(Globals.VRMVinNo)
    End Sub

    Private Sub btnMOT_Click(sender As Object, e As EventArgs) Handles btnMOT.Click
        btnMOT.FlashStop()
        frmMOTHistory.ShowDialog()
    End Sub

    Private Sub picMail_MouseClick(sender As Object, e As MouseEventArgs) Handles picMail.MouseClick
        ' Left button: answers to data queries; right button: to VRM queries. HPI accounts send
        ' data queries only.
        If e.Button = MouseButtons.Right AndAlso VrmSupplier <> "HPI" Then
            frmVRMQueryRpt.DisplayQuery = True
            frmVRMQueryRpt.ShowDialog()
        Else
            frmDataQueryRpt.DisplayQuery = True
            frmDataQueryRpt.ShowDialog()
        End If
    End Sub
#End Region

#Region "Products"
    Private Sub btnListSwitch_Click(sender As Object, e As EventArgs) Handles btnListSwitch.Click
        ' The caption names the view a click switches to.
        IsTreeView = (btnListSwitch.Text = "Tree View")
        lstPrgGrp.Visible = Not IsTreeView
        lstSubGrp.Visible = Not IsTreeView
        lstMulti.Visible = Not IsTreeView
        lstNewProds.Visible = IsTreeView
        tvSubGrp.Visible = IsTreeView
        If IsTreeView Then
            btnListSwitch.Text = "Standard"
            ddlProdGrp.DropDownFormClassName = "Dalnoren.DropDown.PartListTree"
            If ProductSelection Is Nothing Then ProductSelection = ACDATASET.Tables("ProductTreeSelection").Clone
        Else
            btnListSwitch.Text = "Tree View"
            ddlProdGrp.DropDownFormClassName = "Dalnoren.DropDown.PartsList"
            ClearProductTree()
        End If
        PopeulateSearch()
    End Sub

    Private Sub lstNewProds_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstNewProds.SelectedIndexChanged
        If lstNewProds.SelectedIndex < 0 Then Exit Sub
        PopulateSubGrpTree(CType(lstNewProds.SelectedItem, DataRowView))
        CheckProductTree()
    End Sub

    Private Sub lstNewProds_DrawItem(sender As Object, e As DrawItemEventArgs) Handles lstNewProds.DrawItem
        ' Main groups with a product in the selection are drawn bold.
        If e.Index < 0 Then Exit Sub
        e.DrawBackground()
        Dim MainGroup As String = CType(lstNewProds.Items(e.Index), DataRowView)("ProdMainGrp").ToString
        Dim myFont As Font = e.Font
        If ProductSelection IsNot Nothing AndAlso ProductSelection.Select("PodMainGrp = '" & Replace(MainGroup, "'", "''") & "'").Length > 0 Then
            myFont = New Font(e.Font, FontStyle.Bold)
        End If
        Dim myBrush As Brush = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, Brushes.White, Brushes.Black)
        e.Graphics.DrawString(MainGroup, myFont, myBrush, e.Bounds, StringFormat.GenericDefault)
        e.DrawFocusRectangle()
    End Sub

    Private Sub ddlProdGrp_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ddlProdGrp.PreviewKeyDown
        ' Enter or the down arrow opens the product list, as hovering does.
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Down Then
            ddlProdGrp.OpenDropDown()
        End If
    End Sub

    Private Sub txtVehProdSearch_Click(sender As Object, e As EventArgs) Handles txtVehProdSearch.Click
        If txtVehProdSearch.Text = "Product Search" Then
            txtVehProdSearch.Text = ""
            txtVehProdSearch.Font = New Font(txtVehProdSearch.Font.FontFamily, txtVehProdSearch.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub txtVehProdSearch_Leave(sender As Object, e As EventArgs) Handles txtVehProdSearch.Leave
        If Trim(txtVehProdSearch.Text) = "" Then
            txtVehProdSearch.Text = "Product Search"
            txtVehProdSearch.Font = New Font(txtVehProdSearch.Font.FontFamily, txtVehProdSearch.Font.Size, FontStyle.Italic)
        End If
    End Sub

    Private Sub lstSearch_DoubleClick(sender As Object, e As EventArgs) Handles lstSearch.DoubleClick
        SearchItemSelect()
    End Sub

    Private Sub SearchItemSelect()
        ' Entries read "group · sub group", or "name<tabs>SProdCode^product code" for a product.
        If lstSearch.SelectedIndex < 0 Then Exit Sub
        Dim Item As String = CStr(lstSearch.SelectedItem)
        If InStr(Item, vbTab) > 0 Then
            Dim Codes As String = Trim(Replace(Item.Substring(Item.LastIndexOf(vbTab) + 1), vbTab, ""))
            BuyXRefLookup(field(Codes, "^", 1), field(Codes, "^", 2), False, "")
        ElseIf IsTreeView Then
            HistoryTreeSearch(Trim(field(Item, "·", 1)) & "^" & Trim(field(Item, "·", 2)) & "~~")
        Else
            lstPrgGrp.Text = Trim(field(Item, "·", 1))
            lstSubGrp.Text = Trim(field(Item, "·", 2))
            AddtoMultiList()
        End If
    End Sub

    ''' <summary>
    ''' Picks the sub product (and product) that the product search or the buyers guide chose. On
    ''' the parts screen its parts show at once; otherwise it joins the multi-product list for
    ''' Display.
    ''' </summary>
    Public Sub BuyXRefLookup(ByVal SProdCode As String, ByVal ProdCode As String, ByVal FromXref As Boolean, ByVal Fitment As String)
        Dim r As DataRow = ProdGrps.Tables("ProdGrps").Select("SProdCode = '" & Replace(SProdCode, "'", "''") & "'").FirstOrDefault
        If r Is Nothing Then Exit Sub
        If pnlCatParts.Visible Then
            If Trim(ProdCode) <> "" Then
                PerformShortCutLookup(ProdCode, r("PrdSGrp"), True)
            Else
                PerformShortCutLookup(SProdCode, r("PrdGrp") & " · " & r("PrdSGrp"), False)
            End If
        Else
            lstPrgGrp.Text = r("PrdGrp")
            lstSubGrp.Text = r("PrdSGrp")
            AddtoMultiList()
        End If
    End Sub
#End Region

#Region "Parts"
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        ' Display/F2: the parts of the chosen vehicle for the product in the multi-product list
        ' (in tree view, the first product ticked in the tree).
        If IsTreeView AndAlso ProductSelection IsNot Nothing AndAlso ProductSelection.Rows.Count > 0 Then
            ' The ticks become the tree selection that DisplayDetsNew2015 and btnFwd/btnBk read,
            ' as PerformTreeListLookup makes it, each ticked sub group one page.
            If ACDATASET.Tables("ProductTreeSelection") IsNot ProductSelection Then
                ACDATASET.Tables.Remove("ProductTreeSelection")
                ACDATASET.Tables.Add(ProductSelection)
            End If
            For Each Sel As DataRow In ProductSelection.Rows
                If Not lstSubProd.Contains(Sel("SubGrp") & "^" & Sel("PodMainGrp")) Then
                    lstSubProd.Add(Sel("SubGrp") & "^" & Sel("PodMainGrp"))
                    lstMulti.Items.Add(Sel("SubGrp"))
                End If
            Next
            ProductTreeIndex = 0
            lstPos = lstSubProd.IndexOf(ProductSelection.Rows(0)("SubGrp") & "^" & ProductSelection.Rows(0)("PodMainGrp"))
        End If
        If lstMulti.Items.Count = 0 Then
            MsgBox("Please select a product group.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If lstPos < 0 OrElse lstPos >= lstMulti.Items.Count Then lstPos = 0
        Dim Item As Rectangle = lstMulti.GetItemRectangle(lstPos)
        lstMulti_MouseDown(lstMulti, New MouseEventArgs(MouseButtons.Left, 1, Item.X + 1, Item.Y + 1, 0))
    End Sub

    Private Sub BtnBack() Handles Button2.Click
        ' Back/F2 on the parts screen returns to the vehicle and product selection.
        pnlCatNote.Visible = False
        pnlCatParts.Visible = False
        pnlCatParts.SendToBack()
        cmbVrm.Focus()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Enabled only for a part with a picture. The part prints as its picture screen prints it,
        ' details and picture (a browser's own Print only throws under Mono).
        With flxCatParts.Rows(flxCatParts.Row)
            LoadLargeImg(False, "", False)
            frmImage.Label1.Text = .Item("Part Number")
            frmImage.Label2.Text = .Item("Model Details") & "^" & .Item("Years") & "^" & .Item("Description") & "^" & .Item("Part Number") & "^" & .Item("Supplier") & "^" & .Item("Pos")
        End With
        frmImage.cmdPrint_Click(btnPrint, e)
    End Sub

    Private Sub webPartPic_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles webPartPic.DocumentCompleted
        ResizePartImg()
    End Sub

    ''' <summary>
    ''' The size at which a w x h picture fits the browserWidth x browserHeight area of the
    ''' browser with its proportions kept; a size that cannot be scaled (0 x 0) comes back as it is.
    ''' </summary>
    Private Function CalculateDisplaySize(ByVal browserWidth As Integer, ByVal browserHeight As Integer, ByVal w As Integer, ByVal h As Integer) As Integer()
        Try
            Dim scale As Double = Math.Min(browserWidth / w, browserHeight / h)
            Return New Integer() {CInt(Math.Floor(w * scale)), CInt(Math.Floor(h * scale))}
        Catch ex As Exception
            Return New Integer() {w, h}
        End Try
    End Function

    Private Sub flxCatParts_OwnerDrawCell(sender As Object, e As OwnerDrawCellEventArgs) Handles flxCatParts.OwnerDrawCell
        ' The selected line is framed, as in the supplier-part grid.
        If e.Row = flxCatParts.Row Then
            flxCatParts.Styles.Highlight.Border.Width = 1
            flxCatParts.Styles.Highlight.Border.Color = Color.Black
            flxCatParts.Styles.Highlight.Border.Style = BorderStyleEnum.Double
            flxCatParts.Styles.Highlight.Border.Direction = BorderDirEnum.Vertical
        End If
    End Sub

    Private Sub flxCatParts_Paint(sender As Object, e As PaintEventArgs) Handles flxCatParts.Paint
        ' The compare tick boxes follow their rows.
        For Each h As HostedControl In al2
            h.UpdatePosition()
        Next
    End Sub

    ''' <summary>
    ''' Puts a compare tick box on each part line; ticked part numbers go to CheckedList for
    ''' frmPartsCompare.
    ''' </summary>
    Private Sub AddTickBox(ByVal Grid As C1FlexGrid)
        For Each chk As CheckBox In Grid.Controls.OfType(Of CheckBox)().ToList
            chk.Dispose()
        Next
        al2.Clear()
        For r As Integer = Grid.Rows.Fixed To Grid.Rows.Count - 1
            Dim chk As New CheckBox With {.Tag = Grid.Rows(r)("Part Number"), .Checked = CheckedList.Contains(Grid.Rows(r)("Part Number"))}
            AddHandler chk.CheckedChanged, AddressOf TickBox_CheckedChanged
            al2.Add(New HostedControl(Grid, chk, r, Grid.Cols("Tick").Index))
        Next
    End Sub

    Private Sub TickBox_CheckedChanged(sender As Object, e As EventArgs)
        Dim chk As CheckBox = CType(sender, CheckBox)
        If chk.Checked Then
            If Not CheckedList.Contains(chk.Tag) Then CheckedList.Add(chk.Tag)
        Else
            CheckedList.Remove(chk.Tag)
        End If
        chkCount = CheckedList.Count
    End Sub
#End Region

#Region "POS link"
    Private Sub btnStock_Click(sender As Object, e As EventArgs) Handles btnStock.Click
        ' Stock/F9: the POS shows its stock availability for the supplier part chosen.
        If flxAutoPartDets.Rows.Count <= flxAutoPartDets.Rows.Fixed Then Exit Sub
        Dim Part As String = flxAutoPartDets(flxAutoPartDets.Row, GetAPartGridCol(1)) & ""
        If Part = String.Empty Then Exit Sub
        Try
            ACLink.APShowB214(Part)
        Catch ex As Exception
            If RestartACLink() = False Then Exit Sub
            ACLink.APShowB214(Part)
        End Try
    End Sub

    Private Sub cmdFPS_Click(sender As Object, e As EventArgs) Handles cmdFPS.Click
        ' From Part System: hands the chosen supplier part back to the POS for its next search.
        If flxAutoPartDets.Rows.Count <= flxAutoPartDets.Rows.Fixed Then Exit Sub
        Dim Part As String = flxAutoPartDets(flxAutoPartDets.Row, GetAPartGridCol(1)) & ""
        If Part = String.Empty Then Exit Sub
        ACLink.APPassPart(Part & "~1~" & flxAutoPartDets(flxAutoPartDets.Row, GetAPartGridCol(2)) & "~~~~~~~~~~1")
    End Sub
#End Region

#Region "Web sites"
    Private Sub DisplayXRefAltsBtn()
        ' The ALT cross-reference button is for the accounts the server lists.
        GetVELDATIXStockCodes()
        btnXrefAlts.Visible = VELDATIXStockCodes.Contains(SYBEMEXCode)
    End Sub

    Private Sub GetFPSStockCodes()
        Try
            FPSStockCodes = ACwebPrimaryAllServices.LoadParam(UserName, Enc.Encr(Password, False), "FPSStockCodes").Split(","c).ToList
        Catch ex As Exception
            WriteAClog("GetFPSStockCodes - " & ex.Message)
        End Try
    End Sub
#End Region

End Class
End Namespace
