' Option Compare Text makes the string comparisons below case-insensitive, so "(ALL)" matches the
' "(All)" item.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
''' <summary>
''' A column filter editor that shows a CustomFilter's FilterValues in a checked list with a leading
''' "(All)" entry. It ticks the values already in Filtered, and ApplyChanges copies the ticked items
''' back into Filtered. Picking "(All)", or any item when singleFilter is 1, applies the filter at
''' once to whichever main-form grid is visible and closes the grid's filter popup.
''' </summary>
Public Class CustomFilterEditor
    Implements IC1ColumnFilterEditor

    Private _filter As CustomFilter
    Private MForm As frmMain

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Filtered is cleared first, so only the items ticked right now remain. A ticked "(All)" is
    ''' copied in as well.
    ''' </summary>
    Public Sub ApplyChanges() Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.ApplyChanges
        ' Clear existing filters
        _filter.Filtered.Clear()

        ' Add checked filters
        For Each value As String In chkFilters.CheckedItems
            _filter.Filtered.Add(value)
        Next
    End Sub

    Public Sub Initialize(ByVal grid As C1.Win.C1FlexGrid.C1FlexGridBase, ByVal columnIndex As Integer, ByVal filter As C1.Win.C1FlexGrid.IC1ColumnFilter) Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.Initialize

        _filter = CType(filter, CustomFilter)

        ' Update editor to new data get
        _filter.GetEditor()
        Dim j As Integer = 0

        ' When there are no values, the list stays completely empty and not even "(All)" is shown.
        If _filter.FilterValues.Count > 0 Then
            chkFilters.Items.Add("(All)")
            For Each value As String In _filter.FilterValues
                chkFilters.Items.Add(value)
            Next value
            For j = 0 To chkFilters.Items.Count - 1
                If chkFilters.Items.Item(j) <> "(ALL)" Then
                    If _filter.Filtered.Contains(chkFilters.Items.Item(j)) Then
                        chkFilters.SetItemChecked(j, True)
                    End If
                End If
            Next
        End If
    End Sub

    Public ReadOnly Property KeepFormOpen() As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.KeepFormOpen
        Get
            Return False
        End Get
    End Property

    Private Sub chkFilters_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilters.SelectedValueChanged

        If chkFilters.SelectedIndex > -1 Then

            Dim AllSelected As Boolean = (chkFilters.Items.Item(chkFilters.SelectedIndex) = "(All)")

            ' Either single-selection mode or an "(All)" pick resets every item first. It then
            ' ticks all items, or just the chosen one.
            If singleFilter = 1 Or AllSelected Then

                Dim FilterEditorForm As Form = New Form
                Dim c As Object
                For c = 0 To chkFilters.Items.Count - 1
                    chkFilters.SetItemCheckState(c, CheckState.Unchecked)
                Next

                If AllSelected Then
                    For c = 0 To chkFilters.Items.Count - 1
                        chkFilters.SetItemCheckState(c, CheckState.Checked)
                    Next
                Else
                    chkFilters.SetItemCheckState(chkFilters.SelectedIndex, CheckState.Checked)
                End If

                Me.ApplyChanges()

                ' The filter is reapplied to flxCatParts when its panel is visible, and to
                ' flxLookHistory otherwise.
                If frmMain.pnlCatParts.Visible Then
                    frmMain.flxCatParts.ApplyFilters()
                Else
                    frmMain.flxLookHistory.ApplyFilters()
                End If
                ' The popup is matched by both its name and its type. If no form matches, the
                ' unshown new Form created above is the one closed.
                For Each frm As Form In Application.OpenForms
                    If frm.Name = "FilterEditorForm" And frm.GetType.ToString = "C1.Win.C1FlexGrid.FilterEditorForm" Then
                        FilterEditorForm = frm
                    End If
                Next
                FilterEditorForm.Close()

            End If

        End If

    End Sub

    ''' <summary>
    ''' This only unticks the items. Filtered stays unchanged until ApplyChanges runs.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim c As Object

        For c = 0 To chkFilters.Items.Count - 1
            chkFilters.SetItemCheckState(c, CheckState.Unchecked)
        Next


    End Sub

End Class
End Namespace
