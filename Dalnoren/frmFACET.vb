' Lets the user filter the main form's parts grid by supplier and by position, using two checked
' lists that show each value with its row count. On load the form moves to a location set
' beforehand and builds both lists from the grid's DataTable. Checking or unchecking an item
' rebuilds that column's filter from the checked items and reapplies the grid's filters. One link
' opens or closes a FACET form showing the filtered parts, and another resets the filters and
' unchecks every item. Option Compare Text makes the form's string comparisons case-insensitive.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Public Class frmFACET
    Public _location As Point
    ''' <summary>
    ''' Set this before the form is shown, because Load copies it into Location.
    ''' </summary>
    Public Property LocationValue() As Point
        Get
            Return _location
        End Get
        Set(ByVal value As Point)
            _location = value
        End Set
    End Property
    Private Sub frmFACET_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(LocationValue.X, LocationValue.Y)
        PopulateFacetLists()
    End Sub

    Private Sub btnViewMore_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles btnViewMore.LinkClicked
        ' Works as a toggle: if a FACET form is already open it is disposed; otherwise the default
        ' FACET instance is set up and shown.
        If Application.OpenForms.OfType(Of FACET).Any Then
            FACET.Dispose()
        Else
            With FACET
                ' Puts the new form's top-left corner at the panel's right edge, in screen
                ' coordinates.
                .LocationValue = pnlFacet.PointToScreen(New Point(pnlFacet.Width - 1, 0))
                .FilteredDt = frmMain.GetFilteredCatParts
                .TopMost = True
                .Show()
            End With
        End If
    End Sub

    Private Sub btnClearFacet_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles btnClearFacet.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        chkLstSupp.Enabled = False
        chkLstPos.Enabled = False
        For Each col As Column In frmMain.flxCatParts.Cols
            ' Only grid columns whose name contains "filter", in any case, and whose filter is
            ' active are reset here.
            If col.Name.Contains("filter") = True And col.Filter.IsActive = True Then
                col.Filter.Reset()
            End If
        Next

        frmMain.flxCatParts.Cols("Supplier").Filter.Reset()
        For i As Integer = 0 To chkLstSupp.Items.Count - 1
            ' In a CheckedListBox, SetItemCheckState raises ItemCheck for an item whose state
            ' changes, so the handlers below can run during this loop.
            chkLstSupp.SetItemCheckState(i, CheckState.Unchecked)
        Next

        frmMain.flxCatParts.Cols("Pos").Filter.Reset()
        For i As Integer = 0 To chkLstPos.Items.Count - 1
            chkLstPos.SetItemCheckState(i, CheckState.Unchecked)
        Next
        ' The filters are applied once, after every reset is done.
        frmMain.flxCatParts.ApplyFilters()
        Me.Cursor = Cursors.Arrow
        chkLstSupp.Enabled = True
        chkLstPos.Enabled = True
    End Sub

    Private Sub PopulateFacetLists()
        chkLstPos.Items.Clear()
        chkLstSupp.Items.Clear()

        Dim dt As DataTable = frmMain.flxCatParts.DataSource
        Dim count As Integer
        Dim MaxLen As Integer = 0
        Dim len As Integer = 0
        Dim dv As New DataView(dt)
        ' Passing True makes ToTable keep only distinct Supplier values, one row per supplier.
        Dim tempdt As DataTable = dv.ToTable(True, "Supplier")

        'supplier list
        Dim myGraphics As Graphics = chkLstSupp.CreateGraphics()
        Dim s As SizeF
        For Each dr As DataRow In tempdt.Rows
            ' Single quotes are doubled for the Select expression, so O'Neil is matched as
            ' 'O''Neil'; a null supplier becomes an empty string.
            count = dt.Select("Supplier = '" & Replace(dr("Supplier") & "", "'", "''") & "'").Length
            chkLstSupp.Items.Add(dr("Supplier") & " (" & count & ")")

            'measure the string
            s = myGraphics.MeasureString(dr("Supplier") & " (" & count & ")", chkLstSupp.Font)
            ' The widest label plus 10 pixels of padding becomes the list's ColumnWidth.
            len = s.Width + 10

            If len > MaxLen Then MaxLen = len
        Next
        chkLstSupp.ColumnWidth = MaxLen

        'position
        tempdt = dv.ToTable(True, "Pos")
        MaxLen = 0
        myGraphics.Dispose()
        myGraphics = chkLstPos.CreateGraphics()
        For Each dr As DataRow In tempdt.Rows
            ' Null or empty positions are not listed.
            If dr("Pos") & "" <> "" Then
                count = dt.Select("Pos = '" & Replace(dr("Pos") & "", "'", "''") & "'").Length
                chkLstPos.Items.Add(dr("Pos") & " (" & count & ")")
            End If
            s = myGraphics.MeasureString(dr("Pos") & " (" & count & ")", chkLstPos.Font)
            ' Position labels get 20 pixels of padding instead of 10.
            len = s.Width + 20

            If len > MaxLen Then MaxLen = len
        Next
        chkLstPos.ColumnWidth = MaxLen
        myGraphics.Dispose()
    End Sub


    Private Sub chkLstSupp_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLstSupp.ItemCheck
        Me.Cursor = Cursors.WaitCursor
        Dim count As Integer
        chkLstSupp.Enabled = False
        chkLstPos.Enabled = False
        Dim F As New BrandFilterV2()
        ' The column's current filter replaces the BrandFilterV2 created above.
        F = frmMain.flxCatParts.Cols("Supplier").Filter
        Dim temp As String
        ' ItemCheck fires before the state changes, so GetItemChecked still gives the old states.
        ' That is why e.Index is added on its own when checking and skipped when unchecking.
        ' Example: A is checked and the user checks B, so Filtered becomes B, A.
        If e.NewValue = CheckState.Checked Then      'clear list and add supplier that has been checked
            F.Filtered.Clear()
            temp = chkLstSupp.Items(e.Index)
            ' Cuts the label at its last "(", so "Acme (12)" becomes "Acme".
            temp = temp.Remove(temp.LastIndexOf("(")).Trim()
            F.Filtered.Add(temp)

            For count = 0 To chkLstSupp.Items.Count - 1
                If chkLstSupp.GetItemChecked(count) Then
                    temp = chkLstSupp.Items(count)
                    temp = temp.Remove(temp.LastIndexOf("(")).Trim()
                    F.Filtered.Add(temp)
                End If
            Next
            frmMain.flxCatParts.Cols("Supplier").Filter = F
        Else
            If chkLstSupp.CheckedItems.Count > 1 Then 'don't want to be able to uncheck only item
                F.Filtered.Clear()
                For count = 0 To chkLstSupp.Items.Count - 1
                    If chkLstSupp.GetItemChecked(count) = True And e.Index <> count Then
                        temp = chkLstSupp.Items(count)
                        temp = temp.Remove(temp.LastIndexOf("(")).Trim()
                        F.Filtered.Add(temp)
                    End If
                Next
                frmMain.flxCatParts.Cols("Supplier").Filter = F
            Else
                ' Unchecking the only checked supplier clears the list and hands the filter setup
                ' back to frmMain.SetUpFilters(Nothing).
                F.Filtered.Clear()
                frmMain.SetUpFilters(Nothing)
            End If
        End If
        frmMain.flxCatParts.ApplyFilters()
        Me.Cursor = Cursors.Arrow
        chkLstSupp.Enabled = True
        chkLstPos.Enabled = True
    End Sub

    Private Sub chkLstPos_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkLstPos.ItemCheck
        Me.Cursor = Cursors.WaitCursor
        chkLstSupp.Enabled = False
        chkLstPos.Enabled = False
        ' The Pos filter is reset first, then gets a new list built from the checked items.
        Dim F As CustomFilter = frmMain.flxCatParts.Cols("Pos").Filter
        Dim temp As String
        Dim count As Integer = 0
        Dim filteredList As New List(Of String)
        If F.IsActive Then
            F.Reset()
        End If
        If e.NewValue = CheckState.Checked Then
            temp = chkLstPos.Items(e.Index)
            ' As with suppliers, a position is cut at its last "(".
            temp = temp.Remove(temp.LastIndexOf("(")).Trim()
            filteredList.Add(temp)

            For count = 0 To chkLstPos.Items.Count - 1
                If chkLstPos.GetItemChecked(count) Then
                    temp = chkLstPos.Items(count)
                    temp = temp.Remove(temp.LastIndexOf("(")).Trim()
                    filteredList.Add(temp)
                End If
            Next
            F.Filtered = filteredList
        Else
            ' If the only checked position is unchecked, the filter stays reset and positions are
            ' not filtered.
            If chkLstPos.CheckedItems.Count > 1 Then    'don't want to be able to uncheck only item
                For count = 0 To chkLstPos.Items.Count - 1
                    If chkLstPos.GetItemChecked(count) = True And e.Index <> count Then
                        temp = chkLstPos.Items(count)
                        temp = temp.Remove(temp.LastIndexOf("(")).Trim()
                        filteredList.Add(temp)
                    End If
                Next
                F.Filtered = filteredList
            End If
        End If
        ' The grid is refiltered and the lists are enabled again after either branch.
        frmMain.flxCatParts.ApplyFilters()
        Me.Cursor = Cursors.Arrow
        chkLstSupp.Enabled = True
        chkLstPos.Enabled = True
    End Sub
End Class
End Namespace
