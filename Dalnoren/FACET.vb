' Builds a faceted filter tree for the parts grid on the main form and turns tree check changes
' into column filters on that grid. On load, each FilteredDt row is matched by Sec to a SuppInfo
' row, and each of its non-empty xinfo columns yields a header. Each header is counted in dt,
' together with the column and Sec positions where it occurs. Each header becomes a top-level node
' whose children are the distinct values found in the grid's data at those positions; these are
' counted in counterDt and copied into a hidden per-header filter column. Checking nodes sets that
' column's filter and reapplies the grid filters. Option Compare Text makes the = and <> string
' tests here case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports XArrayDBObject

Namespace Dalnoren
Public Class FACET

    ''' <summary>
    ''' Resolved once, when the instance is created, from the open forms by name; every grid access
    ''' below goes through it, so the main form must already be open.
    ''' </summary>
    Private MForm As frmMain = Application.OpenForms("frmMain")
    ''' <summary>
    ''' One row per distinct header, holding the number of FilteredDt rows that yielded it and
    ''' XInfoPos, a list of 'column~Sec^' entries.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' One row per header and child value pair, holding how many grid data rows carry that value.
    ''' </summary>
    Private counterDt As DataTable
    Public _location As System.Drawing.Point
    Private _filteredDt As DataTable

    ''' <summary>
    ''' Read in Load to place the form, so it must be set before the form is shown.
    ''' </summary>
    Public Property LocationValue() As System.Drawing.Point
        Get
            Return _location
        End Get
        Set(ByVal value As System.Drawing.Point)
            _location = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Load, since SetupCheckList walks its rows and reads Sec and xinfo1 to
    ''' xinfo20 from each.
    ''' </summary>
    Public Property FilteredDt As DataTable
        Get
            Return _filteredDt
        End Get
        Set(ByVal value As DataTable)
            _filteredDt = value
        End Set
    End Property

    Private Sub Notification_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = New Point(LocationValue.X, LocationValue.Y)

        ' The tables must exist before the tree is filled, and child counts can only be appended
        ' once counterDt holds every pair's totals.
        SetupDataTables()
        SetupCheckList()
        SetChildCount()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub SetupCheckList()
        Dim ColNo As Object
        Try
            Dim xPos As Integer
            Dim xInfo As String
            Dim row As DataRow
            Dim secPos As Integer
            Dim nNode As TreeNode

            'Extract and add counts of each XInfo field to data table
            For Each rw As DataRow In FilteredDt.Rows
                'Get position of Sec in Global Excel data sheet
                xPos = SuppInfo.Find(0, 0, rw("Sec"), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)

                ' A Sec not yet found in SuppInfo is passed to AddDataHeader and searched again;
                ' if the second search also fails, the row contributes nothing.
                If xPos < 0 Then
                    AddDataHeader(rw("Sec"))
                    xPos = SuppInfo.Find(0, 0, rw("Sec"), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                End If

                If xPos >= 0 Then
                    'Loop through xinfo columns in rw and extract XInfo
                    'value for each column present
                    'Look up XInfo in Global Excel data sheet based on xPos and Column No.
                    'Get Column No. by looping from 1 to 20 and getting rw("xinfo" & ColNo)
                    'Check if XInfo Val already exist in datatable, if yes increment count
                    'Else add new row to datatable
                    For ColNo = 1 To 20
                        ' Only the row's non-empty xinfo columns count, and the header text comes
                        ' from the same column number of the SuppInfo row at xPos.
                        If rw("xinfo" & ColNo) <> "" Then
                            xInfo = SuppInfo.Item(xPos, ColNo)
                            If xInfo <> "" Then
                                ' Apostrophes are doubled so the header can sit inside the Select
                                ' string literal.
                                row = dt.Select("Header = '" & Replace(xInfo, "'", "''") & "'").FirstOrDefault
                                If Not row Is Nothing Then
                                    secPos = dt.Rows.IndexOf(row)
                                    dt.Rows(secPos)("Count") += 1
                                    'XinfoPos column documents XInfoPos for header in each row
                                    If Not dt.Rows(secPos)("XInfoPos").ToString().Contains(ColNo & "~" & rw("Sec") & "^") Then
                                        dt.Rows(secPos)("XInfoPos") += ColNo & "~" & rw("Sec") & "^"
                                    End If
                                Else
                                    row = dt.NewRow
                                    row("Header") = xInfo
                                    row("Count") = 1
                                    row("XInfoPos") = ColNo & "~" & rw("Sec") & "^"
                                    dt.Rows.Add(row)
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            ' Each node is named with the bare header and labelled with its count, e.g. 'Colour
            ' (3)'; Find, the filter column name and AfterCheck all rely on the name.
            For Each rw As DataRow In dt.Rows
                nNode = tvXinfo.Nodes.Add(rw("Header") & " (" & rw("Count") & ")")
                nNode.Name = rw("Header")
                SetChildNodes(nNode, rw("Header"))
                ' Checks made while restoring a filter raise AfterCheck with an Unknown action,
                ' which the handler ignores, so no filter is reapplied here.
                CheckActiveFilters(rw("Header"))
            Next
            tvXinfo.Sort()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one child per distinct value found in the grid's data table at each position of the
    ''' header, counts repeats in counterDt and writes each value into the hidden filter column of
    ''' the matching grid row.
    ''' </summary>
    Private Sub SetChildNodes(ByRef node As TreeNode, ByVal header As String)
        Try
            Dim flxDT As DataTable = MForm.flxCatParts.DataSource
            Dim dtArray() As DataRow
            Dim secPos As Integer
            Dim chNodes As New List(Of String)
            Dim colSource As String = "filter" & header
            ' Splitting '3~A12^3~B7^' on '^' gives '3~A12', '3~B7' and a trailing empty entry,
            ' which the test on c skips.
            Dim colsDT As String() = dt.Select("Header = '" & Replace(header, "'", "''") & "'").FirstOrDefault.Item("XInfoPos").ToString.Split("^")
            Dim counterRow As DataRow
            Dim counterPos As Integer
            ' The hidden column is created only when absent and reused otherwise; its Filter is
            ' what CheckActiveFilters reads and AfterCheck sets.
            If MForm.flxCatParts.Cols(colSource) Is Nothing Then
                Dim col As C1.Win.C1FlexGrid.Column = MForm.flxCatParts.Cols.Add()
                col.Caption = colSource
                col.Name = colSource
                col.DataType = System.Type.GetType("System.String")
                col.Visible = False
            End If
            For Each c As String In colsDT
                If c <> "" Then
                    ' The first '~' part serves as the xinfo column number and the second as the
                    ' Sec, so only data rows of that Sec with that column filled are taken.
                    dtArray = flxDT.Select("Xinfo" & Globals.Field(c, "~", 1) & "<>'' and sec='" & Replace(Globals.Field(c, "~", 2), "'", "''") & "'")
                    If dtArray.Count > 0 Then
                        For Each rw As DataRow In dtArray
                            secPos = GridRowOf(rw)
                            ' The first occurrence of a value creates its node and a counter row
                            ' with Count 1; later ones find that row by header and value and
                            ' increment it.
                            If Not node.Nodes.ContainsKey(rw("Xinfo" & Field(c, "~", 1))) Then
                                counterRow = counterDt.NewRow
                                node.Nodes.Add(rw("Xinfo" & Field(c, "~", 1))).Name = rw("Xinfo" & Field(c, "~", 1))
                                chNodes.Add(rw("Xinfo" & Field(c, "~", 1)) & "^" & 1)
                                counterRow("Header") = header
                                counterRow("SubHeader") = rw("Xinfo" & Field(c, "~", 1))
                                counterRow("Count") = 1
                                counterDt.Rows.Add(counterRow)
                            Else
                                counterRow = counterDt.Select("SubHeader = '" & Replace(rw("Xinfo" & Field(c, "~", 1)), "'", "''") & "' AND Header = '" & Replace(header, "'", "''") & "'").FirstOrDefault
                                counterPos = counterDt.Rows.IndexOf(counterRow)
                                counterDt.Rows(counterPos)("Count") += 1
                            End If
                            ' The grid row bound to rw is looked up, so the grid's own sort order
                            ' does not matter. A cell is written only while
                            ' empty, so a row matching several positions keeps its first value.
                            If secPos >= 0 AndAlso MForm.flxCatParts.Rows(secPos).Item(colSource) Is Nothing Then
                                MForm.flxCatParts.SetData(secPos, colSource, rw("Xinfo" & Field(c, "~", 1)))
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the non-fixed grid rows in order, comparing each bound DataRowView's row by reference;
    ''' -1 means no grid row is bound to rw, and the caller then skips the cell write.
    ''' </summary>
    Private Function GridRowOf(ByVal rw As DataRow) As Integer
        For i As Integer = MForm.flxCatParts.Rows.Fixed To MForm.flxCatParts.Rows.Count - 1
            Dim drv As DataRowView = TryCast(MForm.flxCatParts.Rows(i).DataSource, DataRowView)
            If drv IsNot Nothing AndAlso drv.Row Is rw Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Mirrors an already active filter on the header's hidden column back into the tree: the
    ''' parent is checked when every child value is shown, otherwise it is expanded, and each shown
    ''' value with a matching child is checked.
    ''' </summary>
    Private Sub CheckActiveFilters(ByVal header As String)
        Try
            Dim flt As C1.Win.C1FlexGrid.ColumnFilter = MForm.flxCatParts.Cols("filter" & header).Filter
            Dim chNode As TreeNode() = tvXinfo.Nodes.Find(header, False)

            If flt.IsActive = True Then
                ' Example: children Red and Blue with a filter showing only Red compare 2 against
                ' 1, so the parent is expanded and just Red is checked.
                If chNode(0).Nodes.Count = flt.ValueFilter.ShowValues.Length Then
                    chNode(0).Checked = True
                Else
                    chNode(0).Expand()
                End If

                For Each i As String In flt.ValueFilter.ShowValues
                    If chNode(0).Nodes.ContainsKey(i) Then
                        chNode(0).Nodes(i).Checked = True
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' For each distinct header in counterDt, appends every child's count to its text, e.g. 'Red'
    ''' becomes 'Red (2)'; the lookup uses the node Name, which stays the bare value.
    ''' </summary>
    Private Sub SetChildCount()
        Try
            Dim chNode As TreeNode()
            Dim CounterChildRow As DataRow
            Dim counterView As New DataView(counterDt)
            For Each childRw As DataRow In counterView.ToTable(True, "Header").Rows
                chNode = tvXinfo.Nodes.Find(childRw("Header"), False)
                For Each ch As TreeNode In chNode(0).Nodes
                    CounterChildRow = counterDt.Select("Header = '" & Replace(childRw("Header"), "'", "''") & "' AND SubHeader = '" & Replace(ch.Name, "'", "''") & "'").FirstOrDefault
                    ch.Text &= " (" & CounterChildRow("Count") & ")"
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Both tables are created anew on each load, so counts never carry over from an earlier
    ''' instance.
    ''' </summary>
    Private Sub SetupDataTables()
        'Add new data table to hold all the unique sups present in the search result with corresponding count
        dt = New DataTable("FACET")
        dt.Columns.Add(New DataColumn("Header", System.Type.GetType("System.String")))
        dt.Columns.Add(New DataColumn("Count", System.Type.GetType("System.Int32")))
        dt.Columns.Add(New DataColumn("XInfoPos", System.Type.GetType("System.String")))

        'Add new data table to hold XInfo values per Cat Part record
        counterDt = New DataTable("Counter")
        counterDt.Columns.Add(New DataColumn("Header", System.Type.GetType("System.String")))
        counterDt.Columns.Add(New DataColumn("SubHeader", System.Type.GetType("System.String")))
        counterDt.Columns.Add(New DataColumn("Count", System.Type.GetType("System.Int32")))
    End Sub

    Private Sub tvXinfo_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvXinfo.AfterCheck
        Try
            Me.Cursor = Cursors.WaitCursor
            tvXinfo.Enabled = False

            tvXinfo.Enabled = False
            Dim chList As New List(Of String)
            Dim filterName As String
            Dim flt As C1.Win.C1FlexGrid.ColumnFilter
            Dim shVals As New List(Of Object)

            ' Only user actions pass this test; checks set in code, including the cascades below,
            ' raise the event with Unknown and are skipped, which keeps them from re-entering the
            ' filter logic.
            If e.Action <> System.Windows.Forms.TreeViewAction.Unknown Then
                filterName = "filter" & e.Node.Name

                ' Checking a header shows every child value; unchecking it leaves shVals empty, so
                ' the filter is reset and that column no longer restricts the grid.
                If e.Node.Parent Is Nothing Then
                    'Code below to check all child nodes if parent node is checked
                    If e.Node.Checked = True Then
                        For Each n As TreeNode In e.Node.Nodes
                            shVals.Add(n.Name)
                            n.Checked = True
                        Next
                    Else
                        For Each n As TreeNode In e.Node.Nodes
                            n.Checked = False
                        Next
                    End If
                End If

                ' A child change rebuilds ShowValues from the checked siblings. Example: with
                ' Colour checked, unchecking Blue unchecks Colour without cascading and leaves
                ' ShowValues as just Red.
                If Not e.Node.Parent Is Nothing Then
                    filterName = "filter" & e.Node.Parent.Name

                    'If child node is unchecked, uncheck parent node
                    If e.Node.Parent.Checked = True Then
                        e.Node.Parent.Checked = False
                    End If

                    'Get checked child nodes from parent node and filter based on that
                    For Each n As TreeNode In e.Node.Parent.Nodes
                        If n.Checked = True Then
                            shVals.Add(n.Name)
                        End If
                    Next
                End If

                flt = CType(MForm.flxCatParts.Cols(filterName).Filter, C1.Win.C1FlexGrid.ColumnFilter)
                If shVals.Count > 0 Then
                    flt.ValueFilter.ShowValues = shVals.ToArray
                Else
                    flt.Reset()
                End If

                ' Reapplied after each change so the grid reflects the new ShowValues or the reset
                ' filter.
                MForm.flxCatParts.ApplyFilters()
            End If

            Me.Cursor = Cursors.Arrow
            tvXinfo.Enabled = True
            tvXinfo.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Losing focus disposes the form, so the tree cannot be used again once another window is
    ''' activated.
    ''' </summary>
    Private Sub FACET_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Dispose()
    End Sub
End Class
End Namespace
