' Lets the user pick product groups in a drop-down built from three controls: a list of main
' groups (lstPrgGrp), a checkable tree of subgroups, tiers and products for the chosen group
' (tvSubGrp), and a tree mirroring what is ticked (tvProdSel). On activation the list is bound and
' its selection is set, which rebuilds tvSubGrp from MasterProdList and re-ticks it from the rows
' in ProductSelection. Ticking a node rewrites ProductSelection from the whole tree, mirrors it
' into tvProdSel and, for a tick, writes the choice into OwnerControl and closes the drop-down. On
' deactivation tvProdSel is copied into ProdNodeCollection for the next activation. Option Compare
' Text makes the = and <> string tests here case-insensitive, but not Contains or Split.
Option Compare Text

Namespace Dalnoren.DropDown
Public Class PartListTree

#Region "Public Form Events"

    ''' <summary>
    ''' Runs on every activation, so the selection tree is cleared before it is refilled; otherwise
    ''' the stored nodes would be added a second time.
    ''' </summary>
    Private Sub PartListTree_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            tvProdSel.Nodes.Clear()

            ' ----------------------------------------------------------------
            LoadProductTree()

            PopulateProdSelectedTree()
            ' ----------------------------------------------------------------
        Catch ex As Exception
            WriteAClog("PartListTree_Activated - " & ex.Message)
        End Try
    End Sub

    ' ----------------------------------------------------------------
    Private Sub LoadProductTree()
        Try
            Dim PrgGrpView As New DataView(MasterProdList.Tables(0))
            ' ToTable with distinct set to True keeps one row per ProdMainGrp value, so source
            ' rows with groups A, A, B give the two list items A and B.
            Dim PrgGrpTable As DataTable = PrgGrpView.ToTable(True, "ProdMainGrp")

            lstPrgGrp.Sorted = True
            lstPrgGrp.DisplayMember = "ProdMainGrp"

            lstPrgGrp.DataSource = PrgGrpTable


            ' FindString matches the start of an item's text without regard to case and returns -1
            ' with no match, which clears the selection. Setting SelectedIndex to a new value
            ' raises SelectedIndexChanged, which builds the subgroup tree.
            Dim nIndex As Integer = lstPrgGrp.FindString(Trim(field(SeletecedProduct, "·", 1)))
            lstPrgGrp.SelectedIndex = nIndex

        Catch ex As Exception
            WriteAClog("LoadProductTree - " & ex.Message)
        End Try
    End Sub

    ' ----------------------------------------------------------------
#End Region

#Region "Product Selected Treeview"

    ''' <summary>
    ''' Clones are added because a TreeNode can sit in only one tree at a time, and the originals
    ''' stay in the collection saved on deactivation.
    ''' </summary>
    Private Sub PopulateProdSelectedTree()
        Try
            For Each TempNode As TreeNode In ProdNodeCollection
                tvProdSel.Nodes.Add(TempNode.Clone())
            Next
        Catch ex As Exception
            WriteAClog("PopulateProdSelectedTree - " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Subgroup Treeview"
    Private Sub lstPrgGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPrgGrp.SelectedIndexChanged
        Try
            ' The tree is rebuilt first, then the ticks are restored from ProductSelection,
            ' because CheckProductTree can only tick nodes that already exist.
            PopulateSubGrpTree(lstPrgGrp.Items(lstPrgGrp.SelectedIndex))
            CheckProductTree()
        Catch ex As Exception
            WriteAClog("lstPrgGrp_SelectedIndexChanged - " & ex.Message)
        End Try
    End Sub

    ' ----------------------------------------------------------------
    Private Sub PopulateSubGrpTree(ByVal MainProd As DataRowView)
        Try
            Dim PrdGrp As String = String.Empty
            Dim MTRoot As TreeNode
            Dim TierRoot As TreeNode
            Dim rowChecked As DataRow
            Dim SubGrp As TreeNode

            Dim FromDB As TreeNode
            Dim ToBeReplaced As Boolean = False

            Dim NodeKey As System.Text.StringBuilder

            ' Builds the tree for one main group: a top-level node for each subgroup code, then
            ' either a tier node holding products or products placed directly under the subgroup.
            ' Keys are "code~Kind", for example "A12~SubGrpCode", and the kind after "~" tells
            ' later code which level a node is.
            tvSubGrp.Nodes.Clear()



            ' An empty main group leaves the tree cleared.
            If MainProd.Item("ProdMainGrp").ToString <> String.Empty Then

                tvSubGrp.BeginUpdate()

                ' Single quotes are doubled so the value stays inside the filter literal, for
                ' example Men's becomes 'Men''s'.
                Dim ExistMainProd() As DataRow = MasterProdList.Tables(0).Select("ProdMainGrp = '" & Replace(MainProd.Item("ProdMainGrp").ToString, "'", "''") & "'")
                If ExistMainProd.Length > 0 Then
                    For Each prod In ExistMainProd
                        ToBeReplaced = False
                        NodeKey = New System.Text.StringBuilder
                        NodeKey.Append(prod.Item("SubGrpCode"))
                        NodeKey.Append("~SubGrpCode")
                        ' Find with searchAllChildren False looks only at top-level nodes, so a
                        ' subgroup is created once however many product rows share its code.
                        If tvSubGrp.Nodes.Find(NodeKey.ToString, False).Length = 0 Then
                            tvSubGrp.Nodes.Add(NodeKey.ToString, prod.Item("SubGrp"))
                        End If
                        SubGrp = tvSubGrp.Nodes(NodeKey.ToString)

                        If prod.Item("TierLevel").ToString <> String.Empty Then
                            NodeKey = New System.Text.StringBuilder
                            NodeKey.Append(prod.Item("TierLevel"))
                            NodeKey.Append("~TierLevel")
                            ' A tier node is made once per subgroup and reused by later rows of
                            ' the same tier.
                            If SubGrp.Nodes.Find(NodeKey.ToString, True).Count = 0 Then
                                TierRoot = SubGrp.Nodes.Add(NodeKey.ToString, prod.Item("TierLevel"))
                            Else
                                TierRoot = SubGrp.Nodes(NodeKey.ToString)
                            End If

                            NodeKey = New System.Text.StringBuilder
                            NodeKey.Append(prod.Item("ProdCode"))
                            NodeKey.Append("~ProdCode")
                            ' A product already anywhere under the subgroup is skipped, so each
                            ' product code shows once, unless its uppercased code is in
                            ' TierLevelProducts; those codes may appear under several tiers.
                            If SubGrp.Nodes.Find(NodeKey.ToString, True).Count = 0 OrElse TierLevelProducts.Contains(prod.Item("ProdCode").ToString.ToUpper) Then
                                TierRoot.Nodes.Add(NodeKey.ToString, prod.Item("Product"))
                            End If

                            ' Sort orders every level of the whole tree by node text, not just
                            ' this tier.
                            TierRoot.TreeView.Sort()
                            SubGrp.Expand()
                        Else
                            'check if parent is already added
                            NodeKey = New System.Text.StringBuilder
                            NodeKey.Append(prod.Item("ProdCode"))
                            NodeKey.Append("~ProdCode")
                            If SubGrp.Nodes.Find(NodeKey.ToString, True).Count = 0 OrElse TierLevelProducts.Contains(prod.Item("ProdCode").ToString.ToUpper) Then
                                MTRoot = SubGrp.Nodes.Add(NodeKey.ToString, prod.Item("Product"))
                                If ToBeReplaced Then
                                    MTRoot.NodeFont = New Font(tvSubGrp.Font, FontStyle.Bold)
                                End If
                            End If
                        End If

                    Next
                    ' SubGrp holds the node from the last row here; Sort acts on the whole tree
                    ' either way.
                    SubGrp.TreeView.Sort()
                End If
                tvSubGrp.EndUpdate()
            End If

        Catch ex As Exception
            WriteAClog("PopulateSubGrpTree - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds subgroups from ProdGrps rows whose PrdGrp equals the list text rather than from
    ''' MasterProdList, and also adds the codes listed in each subgroup's OtherProds entry of
    ''' ProdCodesDt. When such a code is added, later products placed straight under that subgroup
    ''' are drawn bold.
    ''' </summary>
    Private Sub GetSubGrps()
        Dim Idx As Integer
        Dim MTRoot As TreeNode
        Dim TierRoot As TreeNode
        Dim rowChecked As DataRow
        Dim SubGrp As TreeNode

        Try
            Dim PrdGrp As String = String.Empty

            Dim FromDB As TreeNode
            Dim ToBeReplaced As Boolean = False

            Dim NodeKey As System.Text.StringBuilder
            Dim SubProdDT As DataTable

            tvSubGrp.Nodes.Clear()
            Dim SkipSelection As Object = False

            Dim strFilterExpression As New System.Text.StringBuilder
            strFilterExpression.Append("PrdGrp = '")
            strFilterExpression.Append(Replace(lstPrgGrp.Text, "'", "''"))
            strFilterExpression.Append("'")

            Dim dView As New DataView(ProdGrps.Tables("ProdGrps"))
            dView.RowFilter = strFilterExpression.ToString


            ' This ToTable overload only names the new table "PrdSGrp"; every column of the
            ' filtered rows is kept.
            SubProdDT = dView.ToTable("PrdSGrp")
            tvSubGrp.BeginUpdate()
            For Each row As DataRow In SubProdDT.Rows
                ToBeReplaced = False

                NodeKey = New System.Text.StringBuilder
                NodeKey.Append(row.Item("SProdCode"))
                NodeKey.Append("~SubGrpCode")
                tvSubGrp.Nodes.Add(NodeKey.ToString, row.Item("PrdSGrp"))
                SubGrp = tvSubGrp.Nodes(NodeKey.ToString)

                ' FirstOrDefault gives Nothing when no ProdCodesDt row matches, which skips the
                ' OtherProds step.
                rowChecked = ProdCodesDt.Select("Product ='" & row.Item("PrdGrp") & "' and SubProdCode='" & row.Item("SProdCode") & "'").FirstOrDefault()


                If Not rowChecked Is Nothing Then
                    ' OtherProds holds codes separated by "^"; empty pieces, such as the one after
                    ' a trailing "^", are skipped in the loop.
                    Dim ToBeReplacedArr() As String = rowChecked("OtherProds").ToString.Split("^")

                    If ToBeReplacedArr.Count > 0 Then
                        Dim sb As New System.Text.StringBuilder
                        For Each x In ToBeReplacedArr
                            If x = String.Empty Then Continue For

                            ' The code is used as the search key without the "~ProdCode" suffix
                            ' the nodes carry.
                            If SubGrp.Nodes.Find(x, True).Count = 0 Then
                                ToBeReplaced = True
                                Dim TempRow() As DataRow = MasterProdList.Tables(0).Select("SubGrpCode='" & row.Item("SProdCode") & "' and ProdCode='" & x & "'")
                                If TempRow.Count > 0 Then
                                    NodeKey = New System.Text.StringBuilder
                                    NodeKey.Append(x)
                                    NodeKey.Append("~ProdCode")
                                    FromDB = SubGrp.Nodes.Add(NodeKey.ToString, TempRow(0).Item("Product"))
                                Else
                                    ' When MasterProdList has no row for the code, the AllPrg
                                    ' search runs again from the row after each hit and collects
                                    ' column 0 of every match; the loop stops once Find gives a
                                    ' negative index.
                                    Idx = AllPrg.Find(0, 1, x, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                                    While (Idx >= 0)
                                        sb.Append(AllPrg(Idx, 0))
                                        sb.Append(", ")
                                        Idx = AllPrg.Find(Idx + 1, 1, x, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                                    End While

                                    If sb.ToString <> String.Empty Then
                                        ' Drops the trailing ", " left after the last collected
                                        ' name, so "X, Y, " becomes "X, Y".
                                        sb.Remove(sb.Length - 2, 2)
                                        NodeKey = New System.Text.StringBuilder
                                        NodeKey.Append(x)
                                        NodeKey.Append("~ProdCode")
                                        FromDB = SubGrp.Nodes.Add(NodeKey.ToString, sb.ToString)
                                    End If

                                End If
                            End If
                        Next
                    End If
                End If

                ' Products are placed by the same tier and duplicate rules as PopulateSubGrpTree,
                ' except that only the code SSSS may appear more than once.
                Dim Prods() As DataRow = MasterProdList.Tables(0).Select("SubGrpCode='" & row.Item("SProdCode") & "'")

                For Each prod In Prods
                    If prod.Item("TierLevel").ToString <> String.Empty Then

                        NodeKey = New System.Text.StringBuilder
                        NodeKey.Append(prod.Item("TierLevel"))
                        NodeKey.Append("~TierLevel")
                        If SubGrp.Nodes.Find(NodeKey.ToString, True).Count = 0 Then
                            TierRoot = SubGrp.Nodes.Add(NodeKey.ToString, prod.Item("TierLevel"))
                        Else
                            TierRoot = SubGrp.Nodes(NodeKey.ToString)
                        End If

                        NodeKey = New System.Text.StringBuilder
                        NodeKey.Append(prod.Item("ProdCode"))
                        NodeKey.Append("~ProdCode")
                        If SubGrp.Nodes.Find(NodeKey.ToString, True).Count = 0 OrElse prod.Item("ProdCode").ToString.ToUpper = "SSSS" Then
                            TierRoot.Nodes.Add(NodeKey.ToString, prod.Item("Product"))
                        End If

                        TierRoot.TreeView.Sort()
                    Else
                        'check if parent is already added

                        NodeKey = New System.Text.StringBuilder
                        NodeKey.Append(prod.Item("ProdCode"))
                        NodeKey.Append("~ProdCode")
                        If SubGrp.Nodes.Find(NodeKey.ToString, True).Count = 0 OrElse prod.Item("ProdCode").ToString.ToUpper = "SSSS" Then
                            MTRoot = SubGrp.Nodes.Add(NodeKey.ToString, prod.Item("Product"))

                            ' ToBeReplaced is set while the OtherProds codes are added for this
                            ' subgroup row and reset at the start of the next one.
                            If ToBeReplaced Then
                                MTRoot.NodeFont = New Font(tvSubGrp.Font, FontStyle.Bold)
                            End If
                        End If

                    End If
                Next
                SubGrp.TreeView.Sort()
            Next
            ' Ticks are restored while updates are still suspended, so the tree is drawn once.
            CheckProductTree()
            tvSubGrp.EndUpdate()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-applies ProductSelection to the freshly built tree. A row with an empty ProdCode stands
    ''' for a whole subgroup and ticks it with all its children; otherwise each "^"-separated code
    ''' ticks the nodes carrying that code beneath the subgroup.
    ''' </summary>
    Private Sub CheckProductTree()
        Try
            Dim dr As DataRow
            Dim SubGrpNodeKey As System.Text.StringBuilder
            Dim SubNodes() As TreeNode
            Dim OtherProdRow As TreeNode
            Dim tmpPrd() As String
            Dim tmpIds() As String = New String() {""}
            Dim prd As String = String.Empty

            For Each dr In ProductSelection.Rows


                SubGrpNodeKey = New System.Text.StringBuilder
                SubGrpNodeKey.Append(dr("SubGrpCode"))
                SubGrpNodeKey.Append("~SubGrpCode")


                Dim mySub As TreeNode = tvSubGrp.Nodes.Find(SubGrpNodeKey.ToString, False).FirstOrDefault
                If Not mySub Is Nothing Then
                    If dr("ProdCode") <> "" Then
                        ' A trailing "^" yields an empty last piece, whose key "~ProdCode" matches
                        ' no node.
                        tmpPrd = dr("ProdCode").ToString.Split("^")
                        tmpIds = New String() {""}
                        ' ProdDesc holds lowercased node texts; when it is empty the list keeps a
                        ' single empty string, so no node text can match.
                        If dr("ProdDesc") <> "" Then
                            tmpIds = dr("ProdDesc").ToString.Split("^")
                        End If

                        For Each prd In tmpPrd
                            SubGrpNodeKey = New System.Text.StringBuilder
                            SubGrpNodeKey.Append(prd)
                            SubGrpNodeKey.Append("~ProdCode")
                            SubNodes = mySub.Nodes.Find(SubGrpNodeKey.ToString, True)

                            If SubNodes.Length > 0 Then
                                For Each OtherProdRow In SubNodes
                                    ' AndAlso binds tighter than OrElse, so any code other than
                                    ' SSSS and FLXM ticks every node with that code, while SSSS
                                    ' and FLXM tick only nodes whose lowercased text is listed in
                                    ' ProdDesc. Array Contains is case-sensitive, which is why
                                    ' texts are compared in lower case.
                                    If prd.ToUpper <> "SSSS" AndAlso prd.ToUpper <> "FLXM" OrElse tmpIds.Contains(OtherProdRow.Text.ToLower) Then
                                        OtherProdRow.Checked = True
                                        ChildNodeChecked(OtherProdRow, True)
                                    End If
                                Next
                            End If

                        Next
                    Else
                        ' These ticks are set from code, so AfterCheck sees TreeViewAction.Unknown
                        ' and does not rewrite ProductSelection.
                        mySub.Checked = True
                        CheckAllChildNodes(mySub, True)
                    End If

                End If

            Next
        Catch ex As Exception
            WriteAClog("CheckProductTree - " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Gives every descendant the same tick state, depth first. The parent is recomputed first,
    ''' from the node's tick state set just before, and only one level up.
    ''' </summary>
    Private Sub CheckAllChildNodes(ByVal TreeNode As TreeNode, ByVal nodeChecked As Boolean)
        Try
            If TreeNode.Parent IsNot Nothing Then 'check parent
                Call CheckParentTreeNode(TreeNode.Parent)
            End If

            Dim node As TreeNode
            ' The recursive call passes node.Checked, which was just set to nodeChecked, so the
            ' state flows unchanged to the leaves.
            For Each node In TreeNode.Nodes
                node.Checked = nodeChecked
                If node.Nodes.Count > 0 Then
                    CheckAllChildNodes(node, node.Checked)
                End If
            Next node

        Catch ex As Exception
            WriteAClog(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For example, a tier with three products and one of them ticked ends up ticked; with none
    ''' ticked it is unticked.
    ''' </summary>
    Private Sub CheckParentTreeNode(ByVal ParentNode As TreeNode)
        'uncheck the parent node if no children node is checked
        Dim anyChildIsChecked As Boolean = False
        For Each childNode As TreeNode In ParentNode.Nodes
            If childNode.Checked Then
                anyChildIsChecked = True
                Exit For
            End If
        Next

        ParentNode.Checked = anyChildIsChecked

    End Sub
    ''' <summary>
    ''' Recomputes each ancestor from its children, walking up one level per call. For a product
    ''' under a tier under a subgroup, the tier is recomputed from its products, then the subgroup
    ''' from its tiers, and the walk stops because the subgroup has no parent.
    ''' </summary>
    Private Sub ChildNodeChecked(ByVal TreeNode As TreeNode, ByVal nodeChecked As Boolean)
        Try
            Dim ParentNode As TreeNode
            ParentNode = TreeNode.Parent
            If ParentNode IsNot Nothing Then
                Call CheckParentTreeNode(ParentNode)
            End If

            Dim name As String = TreeNode.Name


            'check parent if childnode is checked unchecked
            If ParentNode IsNot Nothing AndAlso ParentNode.Parent IsNot Nothing Then
                ' The parent is passed in, so the next call recomputes the grandparent.
                ChildNodeChecked(ParentNode, ParentNode.Checked)
            End If

        Catch ex As Exception
            WriteAClog(ex.Message)
        End Try
    End Sub ' ----------------------------------------------------------------
#End Region

#Region "Tree to List Conversion"

    ''' <summary>
    ''' Walks the subgroup tree and keeps ProductSelection in step with it: one row per subgroup
    ''' code, holding the ticked product codes in ProdCode as "P1^P2^". Subgroup nodes pass
    ''' "code^text" down to their descendants in SubGrp so product nodes know which row to update.
    ''' </summary>
    Private Sub AddRemoveProductTreeItems(ByVal nodes As TreeNodeCollection, Optional SubGrp As String = "")
        Dim ids() As String = New String() {""}
        Try
            For Each n As TreeNode In nodes
                ' Node names are "code~Kind"; ids(0) is the code and ids(1) the level.
                ids = n.Name.Split("~")

                Select Case ids(1)
                    Case Is = "SubGrpCode"

                        Dim SubGroupCode As String = ids(0)
                        Dim SubGroup As String = n.Text

                        Dim ExistingProdRow As DataRow = ProductSelection.Select("SubGrpCode='" & SubGroupCode & "'").FirstOrDefault()

                        ' A ticked subgroup adds only the rows its product nodes produce; a ticked
                        ' subgroup with no children adds nothing here.
                        If n.Checked Then
                            AddRemoveProductTreeItems(n.Nodes, (SubGroupCode & "^" & SubGroup))
                        Else


                            ' A row with an empty ProdCode stands for the whole subgroup and goes
                            ' as soon as the subgroup is unticked; children are still visited so
                            ' their codes are removed.
                            If Not ExistingProdRow Is Nothing AndAlso ExistingProdRow("ProdCode") = "" Then
                                ExistingProdRow.Delete()
                            End If
                            If n.Nodes.Count > 0 Then
                                AddRemoveProductTreeItems(n.Nodes, (SubGroupCode & "^" & SubGroup))
                            End If
                        End If

                    Case Is = "TierLevel"
                        AddRemoveProductTreeItems(n.Nodes, SubGrp)

                    Case Is = "ProdCode"
                        ' Splits the code and text back out of the "code^text" value the subgroup
                        ' case passes down.
                        Dim SubGroupCode As String = field(SubGrp, "^", 1)
                        Dim SubGroup As String = field(SubGrp, "^", 2)


                        Dim ExistingProdRow As DataRow = ProductSelection.Select("SubGrpCode='" & SubGroupCode & "'").FirstOrDefault()

                        If n.Checked Then
                            Dim newRow As DataRow

                            If ExistingProdRow Is Nothing Then

                                newRow = ProductSelection.NewRow()
                                newRow("PodMainGrp") = lstPrgGrp.Text
                                newRow("SubGrp") = SubGroup
                                newRow("SubGrpCode") = SubGroupCode
                                ' Each code is stored with a trailing "^", so ticking P1 and then
                                ' P2 gives "P1^P2^".
                                newRow("ProdCode") = ids(0) & "^"
                                newRow("ProdDesc") = ""
                                If ids(0) = "SSSS" OrElse ids(0) = "FLXM" Then
                                    ' ProdDesc is kept only for SSSS and FLXM. It holds lowercased
                                    ' node texts, each ending in "^", to tell apart SSSS or FLXM
                                    ' nodes under different tiers.
                                    newRow("ProdDesc") = n.Text.ToLower & "^"
                                End If

                                ProductSelection.Rows.Add(newRow)
                            Else
                                ' Skips codes already listed, so walking an unchanged ticked node
                                ' again adds nothing.
                                If Not ExistingProdRow("ProdCode").ToString.Contains(ids(0) & "^") Then
                                    ExistingProdRow("ProdCode") &= ids(0) & "^"
                                End If

                                If (ids(0) = "SSSS" OrElse ids(0) = "FLXM") AndAlso Not ExistingProdRow("ProdDesc").ToString.Split("^").Contains(n.Text.ToLower) Then
                                    ExistingProdRow("ProdDesc") &= n.Text.ToLower & "^"
                                End If
                            End If

                        Else

                            ' Unticked nodes with no row for their subgroup need no change.
                            If Not ExistingProdRow Is Nothing Then
                                If ExistingProdRow("ProdDesc") <> "" AndAlso ExistingProdRow("ProdDesc").ToString.Split("^").Contains(n.Text.ToLower) Then
                                    ExistingProdRow("ProdDesc") = ExistingProdRow("ProdDesc").ToString.Replace(n.Text.ToLower & "^", "")
                                End If

                                ' An SSSS or FLXM code stays while any description remains, so it
                                ' is dropped only when the last such node in the subgroup is
                                ' unticked. Other codes are dropped at once.
                                If ((ids(0) <> "SSSS" AndAlso ids(0) <> "FLXM") OrElse ExistingProdRow("ProdDesc") = "") AndAlso ExistingProdRow("ProdCode").ToString.Contains(ids(0) & "^") Then
                                    ExistingProdRow("ProdCode") = ExistingProdRow("ProdCode").ToString.Replace(ids(0) & "^", "")

                                    ' A row left with no codes is deleted; Select skips deleted
                                    ' rows, so the next tick starts a new row.
                                    If ExistingProdRow("ProdCode").ToString = "" Then
                                        ExistingProdRow.Delete()
                                    End If
                                End If
                            End If
                        End If

                End Select


            Next
        Catch ex As Exception
            WriteAClog(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for ticks made by the user; the tree's state is settled before ProductSelection
    ''' and tvProdSel are derived from it.
    ''' </summary>
    Private Sub tvSubGrp_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvSubGrp.AfterCheck
        Try
            ' Ticks set from code report TreeViewAction.Unknown; skipping them keeps the
            ' propagation below from re-entering this handler.
            If e.Action <> TreeViewAction.Unknown Then
                lstPrgGrp.BeginUpdate()
                'check all child nodes
                If e.Node.Nodes.Count > 0 Then
                    CheckAllChildNodes(e.Node, e.Node.Checked)
                Else
                    ChildNodeChecked(e.Node, e.Node.Checked)

                End If
                ' Both passes walk the whole tree, not only the changed branch, so every row and
                ' mirror node follows the current ticks.
                AddRemoveProductTreeItems(tvSubGrp.Nodes)
                AddToSelectionTree(tvSubGrp.Nodes)
                ' Only a tick ends the choice; unticking leaves the drop-down open.
                If e.Node.Checked Then
                    ReturnNode = e.Node
                    ReturnValue()
                End If
                ' Redrawing lets DrawItem bold the main groups that now have selections.
                lstPrgGrp.Refresh()
                lstPrgGrp.EndUpdate()
            End If
        Catch ex As Exception
            WriteAClog(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the ticked nodes into tvProdSel by their full path of texts. Unticked leaves are
    ''' removed together with any ancestors they leave empty.
    ''' </summary>
    Private Sub AddToSelectionTree(ByVal nodes As TreeNodeCollection, Optional ByVal PrevNode As TreeNode = Nothing)
        Try

            For Each na As TreeNode In nodes
                ' Only the level part of the name is used; nodes in tvProdSel are keyed by their
                ' text.
                Dim Id As String = na.Name.Split("~")(1)

                Select Case Id
                    Case Is = "SubGrpCode"
                        If na.Checked Then
                            ' Find searches by key, which AddPreviousNodes sets to the text, so an
                            ' existing subgroup is reused rather than added twice.
                            If tvProdSel.Nodes.Find(na.Text, True).Length = 0 Then
                                AddPreviousNodes(na.FullPath, tvProdSel.Nodes)
                                If na.Nodes.Count > 0 Then
                                    AddToSelectionTree(na.Nodes, na)
                                End If
                            ElseIf na.Nodes.Count > 0 Then
                                AddToSelectionTree(na.Nodes, na)
                            End If
                        Else
                            If na.Nodes.Count > 0 Then
                                AddToSelectionTree(na.Nodes, na)
                            Else
                                ' Matching by text, the first node anywhere in tvProdSel with this
                                ' text is removed.
                                If tvProdSel.Nodes.Find(na.Text, True).Length > 0 Then
                                    tvProdSel.Nodes.Find(na.Text, True)(0).Remove()
                                End If
                            End If
                        End If
                    Case Is = "TierLevel"

                        If na.Checked Then
                            If tvProdSel.Nodes.Find(na.Text, True).Length = 0 Then
                                AddPreviousNodes(na.FullPath, tvProdSel.Nodes)
                            End If
                            If na.Nodes.Count > 0 Then
                                AddToSelectionTree(na.Nodes, na)
                            End If
                        Else
                            ' An unticked tier is still walked so each of its unticked products is
                            ' removed from the mirror.
                            AddToSelectionTree(na.Nodes, na)
                        End If


                    Case Is = "ProdCode"
                        If na.Checked Then
                            ' AddPreviousNodes reuses any node already on this path.
                            AddPreviousNodes(na.FullPath, tvProdSel.Nodes)
                        Else
                            ' Removes the product and then any ancestors it leaves empty.
                            RemoveNodes(na.FullPath, tvProdSel.Nodes)
                        End If
                End Select

            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            WriteAClog(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure every segment of a path exists in the given tree and returns the node for the
    ''' last one. Path.GetFileName and GetDirectoryName split on the "\" that FullPath puts between
    ''' node texts, so "Pads\Tier 1\Front" first ensures "Pads\Tier 1" and then adds or finds
    ''' "Front" beneath it.
    ''' </summary>
    Private Function AddPreviousNodes(ByVal Path As String, ByVal Nodes As TreeNodeCollection) As TreeNode
        Dim name As String = ""
        Dim newNode As TreeNode = Nothing
        Try
            name = System.IO.Path.GetFileName(Path)
            If Path <> name Then
                ' The recursion reaches the first segment before any node is added, so parents
                ' always exist before their children.
                Nodes = AddPreviousNodes(System.IO.Path.GetDirectoryName(Path), Nodes).Nodes
            End If

            ' Only the direct children are searched, so the same text under another parent gets
            ' its own node.
            Dim Nds() As TreeNode = Nodes.Find(name, False)
            If Nds.Length = 0 Then
                newNode = Nodes.Add(name, name)
            Else
                newNode = Nds(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            WriteAClog(ex.Message)
        End Try
        Return newNode
    End Function

    ''' <summary>
    ''' Deletes the last segment's node and then each ancestor that is left empty, stopping at the
    ''' first node that still has children. For "Pads\Tier 1\Front", Front goes first, then Tier 1
    ''' if it is now empty, then Pads.
    ''' </summary>
    Private Sub RemoveNodes(ByVal Path As String, ByVal Nodes As TreeNodeCollection)
        Dim name As String = ""
        Try

            name = System.IO.Path.GetFileName(Path)

            ' The search covers the whole tree by text, and the last match in depth-first order is
            ' the one taken.
            Dim Nds() As TreeNode = Nodes.Find(name, True)
            If Nds.Length > 0 Then
                ' A node that still has children is kept, and so are all its ancestors.
                If Nds(Nds.Length - 1).Nodes.Count = 0 Then
                    Nodes.Remove(Nds(Nds.Length - 1))

                    ' An empty directory part means the top-level segment has just been handled.
                    If System.IO.Path.GetDirectoryName(Path) <> String.Empty Then
                        RemoveNodes(System.IO.Path.GetDirectoryName(Path), Nodes)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            WriteAClog(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Set by AfterCheck to the node just ticked, right before ReturnValue reads it.
    ''' </summary>
    Private ReturnNode As TreeNode

    Private Sub ReturnValue()
        ' This takes the ProductSelection row for the subgroup of the node just ticked. The
        ' value reads "PodMainGrp · SubGrp", for example "Brakes · Pads".
        Dim rootNode As TreeNode = ReturnNode
        ' Climbs to the top-level node, whose name holds the subgroup code before "~".
        While rootNode.Parent IsNot Nothing
            rootNode = rootNode.Parent
        End While
        ' No matching row leaves the owner's value unchanged, but the drop-down still closes.
        Dim selRow As DataRow = ProductSelection.Select("SubGrpCode='" & rootNode.Name.Split("~")(0) & "'").FirstOrDefault()
        If Not selRow Is Nothing Then
            CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value = selRow("PodMainGrp") + " · " + _
            selRow("SubGrp")
        End If

        OwnerControl.CloseDropDown()
    End Sub

    Private Sub PartListTree_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    End Sub

    ''' <summary>
    ''' Copies go into a throwaway TreeView because a node can belong to only one tree, and
    ''' tvProdSel keeps its own nodes.
    ''' </summary>
    Private Sub PartListTree_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Copies of the selection tree's nodes are kept in ProdNodeCollection, which
        ' PopulateProdSelectedTree reads on the next activation.
        Dim holder As New TreeView
        For Each TempNode As TreeNode In tvProdSel.Nodes
            holder.Nodes.Add(CType(TempNode.Clone(), TreeNode))
        Next
        ProdNodeCollection = holder.Nodes
    End Sub

#End Region

#Region "Highlighting Selection for ListBox Items"
    ''' <summary>
    ''' Draws each main group itself so groups that have at least one ProductSelection row appear in
    ''' bold.
    ''' </summary>
    Private Sub lstPrgGrp_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstPrgGrp.DrawItem
        e.DrawBackground()
        Dim dr As DataRow = Nothing
        Dim MainGroup As String = String.Empty

        MainGroup = lstPrgGrp.Items(e.Index)("ProdMainGrp").ToString

        If Not ProductSelection Is Nothing Then
            ' Quotes in the group name are doubled so it stays inside the filter literal.
            dr = ProductSelection.Select("PodMainGrp = '" & Replace(MainGroup, "'", "''") & "'").FirstOrDefault()
        End If

        Dim myFont As System.Drawing.Font = e.Font

        If Not dr Is Nothing Then
            myFont = New Font(e.Font, FontStyle.Bold)
        End If

        Dim myBrush As System.Drawing.Brush = System.Drawing.Brushes.Black

        ' Selected items get white text against the highlight background drawn by DrawBackground.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            myBrush = System.Drawing.Brushes.White
        End If

        e.Graphics.DrawString(MainGroup, myFont, myBrush, e.Bounds, System.Drawing.StringFormat.GenericDefault)
        ' Only a font created here is disposed; e.Font belongs to the caller.
        If Not myFont Is e.Font Then
            myFont.Dispose()
        End If

        e.DrawFocusRectangle()
    End Sub
#End Region


End Class
End Namespace
