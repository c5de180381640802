' Provides a checklist editor for a grid column filter. It loads the filter's values with "(All)"
' first and writes the ticked entries back into the filter's Filtered set. After each write-back,
' the main form's history filters are set up again. In single-filter mode, or when "(All)" is
' chosen, a selection rewrites the ticks, applies them, refilters the visible grid and closes the
' open filter form. Unlike a logged editor, nothing here catches exceptions.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Public Class CustomFilterEditorVRM
    Implements IC1ColumnFilterEditor
    Private _filter As CustomFilterVrm

    Private MForm As frmMain

    Public Sub ApplyChanges() Implements IC1ColumnFilterEditor.ApplyChanges
        _filter.Filtered.Clear()
        For Each item As String In chkFilters.CheckedItems
            _filter.Filtered.Add(item)
        Next
        ' This runs after every ApplyChanges, including the one triggered from the selection
        ' handler below.
        Call frmMain.SetupHistroyFilters()
    End Sub

    Public Sub Initialize(ByVal grid As C1.Win.C1FlexGrid.C1FlexGridBase, ByVal columnIndex As Integer, ByVal filter As C1.Win.C1FlexGrid.IC1ColumnFilter) Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.Initialize
        _filter = CType(filter, CustomFilterVrm)
        _filter.GetEditor()
        ' Add the filter values to the checklist, check already selected ones.
        Dim i As Integer = 0
        chkFilters.Items.Add("(All)")
        For Each item As String In _filter.FilterValues
            chkFilters.Items.Add(item)
        Next

        For i = 0 To chkFilters.Items.Count - 1
            ' Under Option Compare Text, "(ALL)" equals "(All)", so the header row is skipped and
            ' is never ticked on load.
            If chkFilters.Items(i) <> "(ALL)" AndAlso _filter.Filtered.Contains(chkFilters.Items(i)) Then
                chkFilters.SetItemChecked(i, True)
            End If
        Next
    End Sub

    Public ReadOnly Property KeepFormOpen() As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.KeepFormOpen
        Get
            Return False
        End Get
    End Property

    Private Sub chkFilters_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilters.SelectedValueChanged
        Dim i As Object
        Dim allClicked As Boolean

        If (chkFilters.SelectedIndex > -1) Then
            allClicked = If(chkFilters.Items(chkFilters.SelectedIndex) = "(All)", True, False)
        End If

        If singleFilter = 1 Or allClicked Then
            Dim editorForm As Form = Nothing
            For i = 0 To chkFilters.Items.Count - 1
                If allClicked Then
                    chkFilters.SetItemCheckState(i, CheckState.Checked)
                Else
                    ' The chosen row keeps its current tick, and only the other rows are unticked.
                    ' With no selection the index is -1, so every row is unticked.
                    If i <> chkFilters.SelectedIndex Then
                        chkFilters.SetItemCheckState(i, CheckState.Unchecked)
                    End If
                End If
            Next

            ApplyChanges()

            ' The grid is chosen by which panel is visible: flxCatParts when pnlCatParts shows,
            ' otherwise flxLookHistory.
            If frmMain.pnlCatParts.Visible = True Then
                frmMain.flxCatParts.ApplyFilters()
            Else
                frmMain.flxLookHistory.ApplyFilters()
            End If

            For Each item As Form In Application.OpenForms
                If item.Name = "FilterEditorForm" And item.GetType.ToString = "C1.Win.C1FlexGrid.FilterEditorForm" Then
                    editorForm = item
                End If
            Next

            ' The Nothing check means no form is closed when no C1 filter editor form is open.
            If editorForm IsNot Nothing Then editorForm.Close()
        End If
    End Sub
End Class
End Namespace
