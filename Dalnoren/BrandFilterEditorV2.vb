' Drives a checklist editor for a grid column filter. Initialize fills the list from the filter's
' values and ticks those already in its Filtered set, and ApplyChanges writes the ticked entries
' back into that set. When the shared singleFilter setting is 1, or the "(All)" row is chosen, a
' selection at once rewrites the ticks, applies them, refilters whichever main-form grid is
' showing and closes the open filter form. The other button sets a shared flag and closes that
' form. Each step is logged, and exceptions are logged rather than rethrown.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Public Class BrandFilterEditorV2
    Implements IC1ColumnFilterEditor
    Private _filter As BrandFilterV2

    Private MForm As frmMain

    Public Sub ApplyChanges() Implements IC1ColumnFilterEditor.ApplyChanges
        Try
            Call WriteAClog("BrandFilterEditorV2 ApplyChanges - Start")
            ' Filtered is rebuilt from scratch, so an entry unticked in the list drops out. Every
            ' ticked entry is copied as its text, "(All)" included when it is ticked.
            _filter.Filtered.Clear()
            Call WriteAClog("BrandFilterEditorV2 ApplyChanges - 1")
            For Each item As String In chkFilters.CheckedItems
                _filter.Filtered.Add(item)
            Next
            Call WriteAClog("BrandFilterEditorV2 ApplyChanges - End")
        Catch ex As Exception
            Call WriteAClog("BrandFilterEditorV2 ApplyChanges ERROR - " & ex.Message)
        End Try
    End Sub

    Public Sub Initialize(ByVal grid As C1.Win.C1FlexGrid.C1FlexGridBase, ByVal columnIndex As Integer, ByVal filter As C1.Win.C1FlexGrid.IC1ColumnFilter) Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.Initialize
        Try
            Call WriteAClog("BrandFilterEditorV2 Initialize - Start")
            ' A filter of any other type makes this cast throw; the error is logged and the
            ' checklist stays empty.
            _filter = CType(filter, BrandFilterV2)
            _filter.GetEditor()

            Call WriteAClog("BrandFilterEditorV2 Initialize - 1")

            ' RemoveOther is a shared setting; when it is 1 the other button is hidden, so its
            ' click handler cannot be reached.
            If RemoveOther = 1 Then
                btnOther.Visible = False
            End If

            Call WriteAClog("BrandFilterEditorV2 Initialize - 2")

            ' "(All)" always sits at index 0. It is never ticked here, because it is added before
            ' the loop over the filter values.
            chkFilters.Items.Add("(All)")
            For Each item As String In _filter.FilterValues
                chkFilters.Items.Add(item)
                If _filter.Filtered.Contains(item) Then
                    ' Items.Count - 1 is the index of the item just added. For example, the third
                    ' filter value lands at index 3, after "(All)".
                    chkFilters.SetItemChecked(chkFilters.Items.Count - 1, True)
                End If
            Next

            Call WriteAClog("BrandFilterEditorV2 Initialize - End")
        Catch ex As Exception
            Call WriteAClog("BrandFilterEditorV2 Initialize ERROR - " & ex.Message)
        End Try
    End Sub

    Public ReadOnly Property KeepFormOpen() As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.KeepFormOpen
        Get
            Return False
        End Get
    End Property

    Private Sub btnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOther.Click
        Dim editorForm As Form
        Try
            Call WriteAClog("BrandFilterEditorV2 btnOther_Click - Start")
            ' The button is disabled while the handler runs. Finally re-enables it whether or not
            ' closing the form throws.
            btnOther.Enabled = False
            OtherSuppliersClicked = True
            Call WriteAClog("BrandFilterEditorV2 btnOther_Click - End")

            ' The new Form is a fallback: if no C1 filter editor form is open, Close is called on
            ' this unshown form instead.
            editorForm = New Form
            For Each item As Form In Application.OpenForms
                ' Both the name and the full type name must match, so other open forms are left
                ' alone. With several matches, the last one found is closed.
                If item.Name = "FilterEditorForm" And item.GetType.ToString = "C1.Win.C1FlexGrid.FilterEditorForm" Then
                    editorForm = item
                End If
            Next
            editorForm.Close()
        Catch ex As Exception
            Call WriteAClog("BrandFilterEditorV2 btnOther_Click ERROR - " & ex.Message)
        Finally
            btnOther.Enabled = True
        End Try
    End Sub

    Private Sub chkFilters_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilters.SelectedValueChanged
        Dim i As Object
        Dim allClicked As Boolean

        Dim editorForm As Form
        Try
            Call WriteAClog("BrandFilterEditorV2 btnOther_Click chkFilters_SelectedValueChanged - Start")
            ' With no selection the handler leaves early. With an empty list allClicked stays
            ' False, and only singleFilter decides what happens.
            If chkFilters.Items.Count > 0 Then
                If (chkFilters.SelectedIndex > -1) Then
                    allClicked = If(chkFilters.Items(chkFilters.SelectedIndex) = "(All)", True, False)
                Else
                    Exit Sub
                End If
            End If

            Call WriteAClog("BrandFilterEditorV2 btnOther_Click chkFilters_SelectedValueChanged - 1")

            ' Example: with singleFilter = 1 and the row at index 3 chosen, every row is unticked
            ' and then row 3 is ticked, so Filtered ends up holding just that value. Choosing
            ' "(All)" ticks every row, including "(All)" itself.
            If singleFilter = 1 Or allClicked Then
                editorForm = New Form
                For i = 0 To chkFilters.Items.Count - 1
                    chkFilters.SetItemCheckState(i, CheckState.Unchecked)
                Next
                Call WriteAClog("BrandFilterEditorV2 btnOther_Click chkFilters_SelectedValueChanged - 2")
                If allClicked Then
                    For i = 0 To chkFilters.Items.Count - 1
                        chkFilters.SetItemCheckState(i, CheckState.Checked)
                    Next
                Else
                    chkFilters.SetItemCheckState(chkFilters.SelectedIndex, CheckState.Checked)
                End If

                Call WriteAClog("BrandFilterEditorV2 btnOther_Click chkFilters_SelectedValueChanged - 3")

                ' The changes are applied here rather than waiting for the host form. The grid on
                ' the visible panel is then refiltered: flxCatParts when pnlCatParts shows,
                ' otherwise flxLookHistory.
                ApplyChanges()

                If frmMain.pnlCatParts.Visible = True Then
                    frmMain.flxCatParts.ApplyFilters()
                Else
                    frmMain.flxLookHistory.ApplyFilters()
                End If

                Call WriteAClog("BrandFilterEditorV2 btnOther_Click chkFilters_SelectedValueChanged - 4")

                For Each item As Form In Application.OpenForms
                    If item.Name = "FilterEditorForm" And item.GetType.ToString = "C1.Win.C1FlexGrid.FilterEditorForm" Then
                        editorForm = item
                    End If
                Next

                editorForm.Close()

                Call WriteAClog("BrandFilterEditorV2 btnOther_Click chkFilters_SelectedValueChanged - End")

            End If
        Catch ex As Exception
            Call WriteAClog("BrandFilterEditorV2 btnOther_Click chkFilters_SelectedValueChanged ERROR - " & ex.Message)
        End Try
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim i As Object
        Try
            Call WriteAClog("BrandFilterEditorV2 btnClear_Click - Start")
            ' Only the ticks are cleared; _filter.Filtered keeps its values until ApplyChanges
            ' runs.
            For i = 0 To chkFilters.Items.Count - 1
                chkFilters.SetItemCheckState(i, CheckState.Unchecked)
            Next

            Call WriteAClog("BrandFilterEditorV2 btnClear_Click - End")
        Catch ex As Exception
            Call WriteAClog("BrandFilterEditorV2 btnClear_Click ERROR - " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
