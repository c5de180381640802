' Option Compare Text makes every string = and <> in this file ignore case, including the part
' number, tier and control name matches. The filter tree is built from backslash paths, and its
' checked leaves pick rows from _DtConsumables by tier column. Up to ten fixed slots (Panel1 to
' Panel10 with matching child controls) are filled from those rows. Prices for the visible slots
' are then fetched, and each slot's stock and price fields are filled from the parsed results. The
' methods share state through form fields such as _MainProductSelection, _APPrices, the page
' counters and the tier and supplier fields, and they reach every slot control by name through
' FindControl.
Option Compare Text

Namespace Dalnoren.Consumables

Partial Public Class frmConsumables
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region " - Treenodes - "
    ''' <summary>
    ''' Builds the node chain for a backslash path and returns the last node. For "A\B\C" it
    ''' recurses on "A\B" and then on "A", finds or adds A at the top level, then B under A, then C
    ''' under B. Each node's key and text are both the segment name, so an existing node is reused
    ''' rather than duplicated. On an exception the error is logged and whatever PathNode holds
    ''' (possibly Nothing) is returned.
    ''' </summary>
    Private Function CreatedNodes(ByVal Nodes As System.Windows.Forms.TreeNodeCollection, ByVal NodePath As String) As TreeNode
        Dim PathNode As TreeNode = Nothing
        Try
            Dim NodeName As String
            NodeName = IO.Path.GetFileName(NodePath)
            ' A path with no directory part equals its own file name and ends the recursion;
            ' otherwise the parent chain is built first and the search continues in the parent's
            ' children.
            If NodePath <> NodeName Then Nodes = CreatedNodes(Nodes, IO.Path.GetDirectoryName(NodePath)).Nodes
            PathNode = Nodes.Find(NodeName, False).FirstOrDefault()
            If PathNode Is Nothing Then
                PathNode = Nodes.Add(NodeName, NodeName)
                ' Counts only nodes actually added, not ones found again.
                _MainTreeNodeCount += 1
            End If
        Catch ex As Exception
            WriteAClog("CreatedNodes - " & ex.Message)
        End Try
        Return PathNode
    End Function
    ''' <summary>
    ''' Rebuilds _TierList from the table's columns in column order, keeping names that contain
    ''' "TIER" in any case but not "GROUPTIER". For example, columns Tier1, Tier2 and GroupTier1
    ''' give Tier1 and Tier2.
    ''' </summary>
    Private Sub GetTierLevels()
        Try
            _TierList = New List(Of String)
            For Each col As DataColumn In _DtConsumables.Columns
                If col.ColumnName.ToUpper.Contains("TIER") And Not col.ColumnName.ToUpper.Contains("GROUPTIER") Then
                    _TierList.Add(col.ColumnName)
                End If
            Next
        Catch ex As Exception
            WriteAClog("SetupTierLevels - " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Display Products"
    ''' <summary>
    ''' Fills slots 1 to 10 in order from every selected path. For "A\B\C", n is 2, so rows are
    ''' selected where column Tier2 equals "C". A single-segment path queries Tier0. Any exception
    ''' goes straight to the catch, which skips the panel hiding and ResumeLayout steps.
    ''' </summary>
    Private Sub DisplayProducts()
        Try
            Dim counter As Integer
            Dim ctrlNo As Integer
            typProdGrid.SuspendLayout()
            counter = 1
            ctrlNo = 0

            ' Every slot is reset to visible first; any slot left unfilled is hidden again at the
            ' end.
            For ctrlNo = 1 To 10
                CType(FindControl(Me, "Panel" & ctrlNo), Panel).Visible = True
            Next

            For Each Product As String In _MainProductSelection
                Dim parts() As String = Product.Split("\")
                Dim n As Integer = parts.Length - 1
                ' Single quotes are doubled so the value stays a valid quoted literal in the
                ' DataTable filter expression.
                Dim rows As DataRow() = _DtConsumables.Select("Tier" & n & "='" & parts(n).Replace("'", "''") & "'")

                For Each rItem As DataRow In rows
                    Dim pnl As Panel = CType(FindControl(Me, "Panel" & counter), Panel)
                    Dim picBox As PictureBox = CType(FindControl(Me, "PictureBox" & counter), PictureBox)
                    Dim lblDesc As Label = CType(FindControl(Me, "lblProdDesc" & counter), Label)
                    Dim lblSupplier As Label = CType(FindControl(Me, "lblSupplier" & counter), Label)
                    Dim lblBrand As Label = CType(FindControl(Me, "lblBrand" & counter), Label)
                    Dim lblPartNo As Label = CType(FindControl(Me, "lblPartNo" & counter), Label)

                    With picBox
                        .SizeMode = PictureBoxSizeMode.Zoom
                        ' Each slot's image is fetched from the row's ImageUrl and sized to the
                        ' box before the labels are set.
                        .Image = UrlImageToImage("https://images.partscatalogue.example/images/Consumables/" & rItem("ImageUrl"), .Width, .Height)

                    End With
                    lblDesc.Text = rItem("ProductDesc")
                    lblSupplier.Text = rItem("Supplier")
                    lblBrand.Text = rItem("Brand")
                    lblPartNo.Text = rItem("PartNumber")

                    ' counter always points at the next free slot, so it reaches 11 once all ten
                    ' are used.
                    counter += 1
                    If counter > 10 Then
                        Exit For
                    End If
                Next
                If counter > 10 Then
                    ' Zero marks "all ten slots filled" so the hiding loop below is skipped. With
                    ' three rows, counter ends at 4 and Panel4 to Panel10 are hidden. With none,
                    ' it stays at 1 and all ten are hidden.
                    counter = 0
                    Exit For
                End If
            Next
            If counter > 0 Then
                For ctrlNo = counter To 10
                    CType(FindControl(Me, "Panel" & ctrlNo), Panel).Visible = False
                Next
            End If
            typProdGrid.Visible = True
            typProdGrid.ResumeLayout()
        Catch ex As Exception
            WriteAClog("DisplayProducts - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first search by exact (case-insensitive) name. Each child's descendants are searched
    ''' before the child's own name is checked. If a container and one of its descendants share the
    ''' name, the container is returned. Returns Nothing when no match exists; callers cast and use
    ''' the result directly.
    ''' </summary>
    Private Function FindControl(CtrlParent As Control, CtrlName As String) As Control
        Dim Ctrl As Control = Nothing

        Try
            For Each Con As Control In CtrlParent.Controls
                If Con.Controls.Count > 0 Then
                    Ctrl = FindControl(Con, CtrlName)
                End If
                If Con.Name = CtrlName Then
                    Ctrl = Con
                    Exit For
                ElseIf Not Ctrl Is Nothing Then
                    Exit For
                End If
            Next
        Catch ex As Exception
            WriteAClog("FindControl - " & ex.Message)
        End Try
        Return Ctrl
    End Function

#End Region

#Region "AP help"
    ''' <summary>
    ''' Takes every digit in the control's name as the slot number, so "btnSupplier12" gives 12 and
    ''' reads lblSupplierDesc12. A name without digits makes Integer.Parse fail on an empty string,
    ''' and the error is logged. The tier fields are cleared first, so later lookups start from no
    ''' tier selection.
    ''' </summary>
    Private Sub GetConsumables(Ctrl As System.Windows.Forms.Control)
        Try
            _MainTier = String.Empty
            _Tier1 = String.Empty
            _Tier2 = String.Empty
            Dim name As String = Ctrl.Name
            Dim num As Integer = 0
            Dim s As String = String.Empty
            For Each c As Char In name.ToCharArray()
                If IsNumeric(c) Then s += c
            Next
            num = Integer.Parse(s)
            If num > 0 Then
                Dim lblSupp As Label = CType(FindControl(Me, "lblSupplierDesc" & num), Label)
                If Not _ConsTest Then
                    ' Labels show "&&" for a literal ampersand, so it is collapsed back to "&"
                    ' before being used as the supplier name.
                    _CurrentSupplier = lblSupp.Text.Replace("&&", "&")
                Else
                    ' In test mode the supplier becomes the matching row's TableName. Index (0)
                    ' throws when no row matches the displayed name.
                    _CurrentSupplier = _DtConsumableSuppliers.Select("supplier = '" & lblSupp.Text.Replace("&&", "&").Replace("'", "''") & "'")(0)("TableName")
                End If
                ' The logo row is looked up by _CurrentSupplier; the logo is shown only when a row
                ' exists and its Logo is non-empty.
                Dim suppRow As DataRow = _DtConsumableSuppliers.Select("Supplier = '" & _CurrentSupplier.Replace("'", "''") & "'").FirstOrDefault
                If Not suppRow Is Nothing AndAlso suppRow("Logo") <> String.Empty Then
                    Me.picLogo.Image = UrlImageToImage("https://images.partscatalogue.example/images/Consumables/" & suppRow("Logo"), Me.picLogo.Width, Me.picLogo.Height)
                    Me.picLogo.Visible = True
                Else
                    Me.picLogo.Visible = False
                End If
                Dim ds As New DataSet
                If Not _ConsTest Then
                    Call GetConsumableButtons(_CurrentSupplier)
                Else
                    ACWebSuppV8AllServices.GetConsumablesSTAGING(_CurrentSupplier)
                End If
            End If
        Catch ex As Exception
            WriteAClog("GetConsumables - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after DoWork's GetAPParts has finished, so _APPrices is complete before the slots are
    ''' filled.
    ''' </summary>
    Private Sub bwAPConsumables1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwAPConsumables1.RunWorkerCompleted
        GetAPPriceComplete()
    End Sub

    ''' <summary>
    ''' Sets paging buttons from _PageNo and _PageCount, then fills prices. Page 1 of 1 disables
    ''' both buttons. Page 2 of 3 enables both.
    ''' </summary>
    Private Sub GetAPPriceComplete()
        If _PageNo = _PageCount Then
            btnNext.Enabled = False
        Else
            btnNext.Enabled = True
        End If

        If _PageNo = 1 Then
            btnPrev.Enabled = False
        Else
            btnPrev.Enabled = True
        End If

        PopulateAPDetails()
    End Sub

    ''' <summary>
    ''' For each visible slot, finds the _APPrices entry for the slot's part number. Within its
    ''' list, it looks for the first "~"-separated entry whose field 0, with "*" removed, equals
    ''' _prefix followed by the part number. Field 4 becomes the available quantity and field 2 the
    ''' formatted price. An entry with fewer than five fields throws, and the remaining slots are
    ''' left unprocessed.
    ''' </summary>
    Private Sub PopulateAPDetails()
        Try
            Dim x As Integer = 0
            For x = 1 To 10
                If CType(FindControl(Me, "Panel" & x), Panel).Visible Then
                    Dim txtAvailable As TextBox = CType(FindControl(Me, "txtAvailable" & x), TextBox)
                    Dim lblPrice As Label = CType(FindControl(Me, "lblPrice" & x), Label)
                    Dim lblPartNo As Label = CType(FindControl(Me, "lblPartNo" & x), Label)
                    Dim txtQty As TextBox = CType(FindControl(Me, "txtQty" & x), TextBox)
                    ' Quantity, stock and price are reset for every visible slot, even when no
                    ' price entry matches.
                    txtQty.Text = 1
                    txtAvailable.Text = 0
                    lblPrice.Text = FormatCurrency(0)

                    For Each Pric As APParts In _APPrices
                        If Pric.ConsumablePart = lblPartNo.Text Then
                            For Each prod As String In Pric.APPartsList
                                Dim parts() As String = prod.Split("~")
                                If parts(0).Replace("*", "") = _prefix & lblPartNo.Text Then
                                    txtAvailable.Text = parts(4)
                                    lblPrice.Text = FormatCurrency(parts(2))
                                    Exit For
                                End If
                            Next
                            ' Only the first _APPrices entry for a part number is considered,
                            ' whether or not one of its list entries matched.
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            WriteAClog("PopulateAPDetails - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs GetAPParts on the worker thread.
    ''' </summary>
    Private Sub bwAPConsumables1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwAPConsumables1.DoWork
        GetAPParts()
    End Sub

    ''' <summary>
    ''' Rebuilds _APPrices with one entry per visible slot, in slot order. Each entry holds the
    ''' slot's part number and the partslist value after the APGetPrices call, split on "^". The
    ''' part label is searched only inside its own panel.
    ''' </summary>
    Private Sub GetAPParts()
        Try
            Dim partslist As String = String.Empty
            _APPrices = New List(Of APParts)
            For x As Object = 1 To 10
                Dim pnlDet As Panel = CType(FindControl(Me, "Panel" & x), Panel)
                If pnlDet.Visible Then
                    Dim lblPartNo As Label = CType(FindControl(pnlDet, "lblPartNo" & x), Label)
                    Dim AP As New APParts
                    WriteAClog("GetAPParts - Part No = " & lblPartNo.Text & " | _Prefix = " & _prefix)
                    ACLink.APGetPrices(lblPartNo.Text, _prefix, Cust1, Cust2, partslist)
                    WriteAClog("GetAPParts - Partslist = " & partslist)

                    AP.ConsumablePart = lblPartNo.Text
                    AP.APPartsList = partslist.Split("^").ToList
                    _APPrices.Add(AP)
                End If
            Next
        Catch ex As Exception
            WriteAClog("GetAPPart - " & ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Programmatic check changes arrive with Action Unknown and are ignored, so the cascading
    ''' Checked assignments in the node helpers do not re-enter this handler.
    ''' </summary>
    Private Sub tvMainFilter_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Try
            If Not e.Action = TreeViewAction.Unknown Then
                TreeNodeSelect(e.Node)
                _MainProductSelection = AddToMainSelectionList(_TvMainFilter.Nodes)
                DisplayProducts()
                Dim PriceCheck As Boolean = False
                ' Slots fill from 1 upward, so checking only Panel1 tells whether any product is
                ' shown.
                For r As Object = 1 To 1
                    If CType(FindControl(Me, "Panel" & r), Panel).Visible Then
                        PriceCheck = True
                    End If
                Next

                'Begin AP call
                If PriceCheck Then
                    _GetAPPricesThread = New Threading.Thread(AddressOf GetAPParts)
                    _GetAPPricesThread.Start()
                    ' Join blocks until the price fetch ends, so GetAPPriceComplete runs
                    ' afterwards on this thread with _APPrices filled.
                    _GetAPPricesThread.Join()
                    GetAPPriceComplete()
                End If
            End If
        Catch ex As Exception
            WriteAClog("tvMainFilter_AfterCheck - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A node with children cascades its state to all descendants; a leaf updates its ancestors
    ''' instead.
    ''' </summary>
    Private Sub TreeNodeSelect(ByVal node As TreeNode)
        Try
            If node.Nodes.Count > 0 Then
                CheckAllChildNodes(node, node.Checked)
            Else
                ChildNodeChecked(node, node.Checked)
            End If
        Catch ex As Exception
            WriteAClog("SubGrpTreeNodeSelect " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the FullPath of each checked leaf, recursing into nodes with children while
    ''' ignoring their own checked state. For example, A with checked child B and unchecked child C
    ''' gives ["A\B"]. Returns Nothing if an exception is logged.
    ''' </summary>
    Private Function AddToMainSelectionList(Nodes As TreeNodeCollection) As List(Of String)
        Try
            Dim selection As New List(Of String)
            For Each Node As System.Windows.Forms.TreeNode In Nodes
                If Node.Nodes.Count > 0 Then
                    selection.AddRange(AddToMainSelectionList(Node.Nodes))
                ElseIf Node.Checked Then
                    selection.Add(Node.FullPath)
                End If
            Next
            Return selection
        Catch ex As Exception
            WriteAClog("AddToMainSelectionList - " & ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Recomputes only the immediate parent from its children, then sets every descendant to
    ''' nodeChecked at every depth.
    ''' </summary>
    Private Sub CheckAllChildNodes(ByVal TreeNode As TreeNode, ByVal nodeChecked As Boolean)
        Try
            Dim node As System.Windows.Forms.TreeNode
            If Not TreeNode.Parent Is Nothing Then
                CheckParentTreeNode(TreeNode.Parent)
            End If

            For Each node In TreeNode.Nodes
                node.Checked = nodeChecked
                If node.Nodes.Count > 0 Then
                    ' If the current node has child nodes, call the CheckAllChildsNodes method recursively.
                    Me.CheckAllChildNodes(node, node.Checked)
                End If
            Next
        Catch ex As Exception
            WriteAClog(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks up the tree, recomputing each ancestor from its children. For a leaf under A then B, B
    ''' is recomputed first, then the call repeats for B and recomputes A, which has no parent, so
    ''' the walk stops.
    ''' </summary>
    Private Sub ChildNodeChecked(ByVal TreeNode As TreeNode, ByVal nodeChecked As Boolean)
        Try
            Dim parent As TreeNode = TreeNode.Parent
            If Not parent Is Nothing Then
                CheckParentTreeNode(parent)
            End If
            Dim c = TreeNode.Name
            If Not parent Is Nothing AndAlso Not parent.Parent Is Nothing Then
                ChildNodeChecked(parent, parent.Checked)
            End If
        Catch ex As Exception
            WriteAClog(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A parent is checked exactly when at least one direct child is checked; a parent with no
    ''' children ends up unchecked.
    ''' </summary>
    Private Sub CheckParentTreeNode(ByVal ParentNode As TreeNode)
        Dim Checked As Boolean = False
        For Each ChildNode As System.Windows.Forms.TreeNode In ParentNode.Nodes
            If ChildNode.Checked Then
                Checked = True
                Exit For
            End If
        Next
        ParentNode.Checked = Checked
    End Sub

#Region "Select product"
    Private Sub btnSelectClick(sender As System.Object, e As System.EventArgs) Handles btnSelect10.Click, btnSelect9.Click, btnSelect8.Click, btnSelect7.Click, btnSelect6.Click, btnSelect5.Click, btnSelect4.Click, btnSelect3.Click, btnSelect2.Click, btnSelect1.Click
        ' All ten buttons share this handler; the digits in the button's name identify the slot.
        DisplayAdtionalInfo(CType(sender, Button).Name)
    End Sub

    ''' <summary>
    ''' Reads the slot's image, part number and quantity, looks up the part's notes and price list,
    ''' and shows them modally. The form is disposed after it closes. Notes are Nothing when no item
    ''' matches, and APParts stays Nothing when no price entry exists.
    ''' </summary>
    Private Sub DisplayAdtionalInfo(ByVal ButtonNoClicked As String)
        Try
            Dim ctrlNo As String = String.Empty
            Dim partNo As String
            Dim details As New frmAdditionalInfo
            Dim pnlImage As Image = Nothing
            Dim pnlNotes As String = String.Empty
            partNo = String.Empty
            Dim APParts As List(Of String) = Nothing
            For Each c As Char In ButtonNoClicked.ToCharArray()
                If IsNumeric(c) Then ctrlNo += c
            Next

            Dim pnl As Panel = CType(FindControl(Me, "Panel" & ctrlNo), Panel)
            Dim pic As PictureBox = CType(FindControl(pnl, "PictureBox" & ctrlNo), PictureBox)
            Dim lbl As Label = CType(FindControl(pnl, "lblPartNo" & ctrlNo), Label)
            Dim qty As TextBox = CType(FindControl(pnl, "txtQty" & ctrlNo), TextBox)
            pnlImage = pic.Image
            partNo = lbl.Text
            ' The part number is matched within the current tier selection.
            pnlNotes = (From conItem In ConItems Where conItem.MainTier = _MainTier AndAlso conItem.Tier1 = _Tier1 AndAlso conItem.Tier2 = _Tier2 AndAlso conItem.PartNumber = partNo Select conItem.Notes).FirstOrDefault
            For Each Pric As APParts In _APPrices
                If Pric.ConsumablePart = partNo Then
                    APParts = Pric.APPartsList
                    Exit For
                End If
            Next
            details.PartNumber = partNo
            details.PartImage = pnlImage
            details.Notes = "<font face=""Tahoma"">" & pnlNotes & "</font>"
            details.APParts = APParts
            details.Qty = qty.Text
            details.ShowDialog()
            details.Dispose()
        Catch ex As Exception
            WriteAClog("DisplayAdtionalInfo - " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Exit program"
    Private Sub cmdQuit_Click(sender As System.Object, e As System.EventArgs) Handles cmdQuit.Click
        ' Settings are saved before the form is disposed.
        SaveUserSettings()
        MyBase.Dispose()
    End Sub
#End Region

#Region "Mouse Events"
    Private Sub dgv_MouseHover(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub dgv_MouseLeave(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' The grid name's text after the first "_" becomes the main tier, and the clicked cell value
    ''' becomes Tier1. This handler has no exception handling, so a grid name without "_" throws to
    ''' the event's caller.
    ''' </summary>
    Private Sub dgv_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim xDGV As DataGridView = DirectCast(sender, DataGridView)
        Dim xSelected As String = CStr(xDGV.Item(e.ColumnIndex, e.RowIndex).Value)
        Dim xTier As String = xDGV.Name.Split("_")(1)

        _MainTier = xTier
        _Tier1 = xSelected
        ' Items are fetched only when ConItems has none yet for this supplier, main tier and
        ' Tier1.
        If (From conItem In ConItems Where conItem.Supplier = _CurrentSupplier AndAlso conItem.MainTier = _MainTier AndAlso conItem.Tier1 = _Tier1).Count = 0 Then
            Call GetConsumableItems(_CurrentSupplier, _MainTier, _Tier1)
        End If
        Display2ndTierGroup(xTier, xSelected)
        _currentScreen = "Tier2"
        Dim pnlMain As Panel = Nothing
        For Each c As Control In Me.Controls
            ' Takes the first form-level panel whose name starts with "CatPanel" before any "^".
            ' Its first button's name, with "&&" collapsed, selects the matching button in
            ' pnlButtonFilters, and then the panel is disposed.
            If c.GetType Is GetType(Panel) AndAlso c.Name.Split("^")(0) = "CatPanel" Then
                pnlMain = CType(c, Panel)
                Exit For
            End If
        Next
        If Not pnlMain Is Nothing Then
            For Each c As Control In pnlMain.Controls
                If TypeOf c Is Button Then
                    _GroupBtn = CType(FindControl(pnlButtonFilters, c.Name.Replace("&&", "&")), Button)
                    Exit For
                End If
            Next
        End If
        If Not pnlMain Is Nothing Then pnlMain.Dispose()
        ' Prices are fetched on a thread that is joined at once, so the paging and price fill that
        ' follow see a complete _APPrices.
        _GetAPPricesThread = New Threading.Thread(AddressOf GetAPParts)
        _GetAPPricesThread.Start()
        _GetAPPricesThread.Join()
        GetAPPriceComplete()
        ChangeButtonsApeearnce(Nothing)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets filters, breadcrumb, tooltips and paging, then lists the distinct Tier2 values for
    ''' the chosen tiers across all of ConItems. Pages hold ten values each: 23 values give 3 pages
    ''' with Next enabled, 10 values give 1 page, and none gives 0, shown as "Page 1 of 0".
    ''' </summary>
    Private Sub Display2ndTierGroup(ByVal MainTier As String, ByVal Tier1 As String)
        Try
            RemoveFitlers()
            BreadCrumbTrail(TierLevel.None)
            _tt.RemoveAll()
            btnNext.Enabled = False
            btnPrev.Enabled = False
            _ProductDisplayed = False
            _Tier2Results = New List(Of String)
            _Tier2Results = (From conItem In ConItems Where conItem.MainTier = MainTier AndAlso conItem.Tier1 = Tier1 Select conItem.Tier2).Distinct.ToList
            Dim pgcount As Object = Math.Ceiling(_Tier2Results.Count / 10)
            If pgcount > 1 Then
                btnNext.Enabled = True
            End If
            _PageIndex = 1
            _PageNo = 1
            _PageCount = pgcount
            lblPageNo.Text = "Page 1 of " & _PageCount
            Call DisplayTier2(1)
            BreadCrumbTrail(TierLevel.FirstTier)
        Catch ex As Exception
            WriteAClog("DisplayTierGroup - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the collection backwards because disposing a child removes it and shifts later
    ''' indices. Every panel except the header (matched case-insensitively) is disposed, and other
    ''' control types are kept.
    ''' </summary>
    Private Sub RemoveFitlers()
        Try
            Dim c As Integer = 0

            For c = pnlFilter.Controls.Count - 1 To 0 Step -1
                Dim ctrl As Control = pnlFilter.Controls(c)
                If TypeOf ctrl Is Panel AndAlso ctrl.Name.ToLower <> "pnlfilterheader" Then
                    ctrl.Dispose()
                End If
            Next
            lblFiltNo.Text = "(0)"
        Catch ex As Exception
            WriteAClog("RemoveFitlers - " & ex.Message)
        End Try
    End Sub
#End Region

End Class

End Namespace
