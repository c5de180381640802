' Handles edits and layout for two grids on the main form. Quantity edits in the part-info grid
' are checked and written back into ApartGrd. When UsePriceFA is set, the price columns of the
' edited row are copied into PriceFilePrices and PriceFileArr, matched on the column-0 part value.
' In the parts grid, the filter combos cmbFilter0 to cmbFilter15 are kept lined up with the
' columns after a resize, and a double-click sets a column's filter from the clicked cell. Option
' Compare Text makes string comparisons such as "EPS" and "Section" case-insensitive.
Option Compare Text

Imports System.Reflection
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region
#Region "Form Controls Methods/Events"

#Region "Parts Info Grid Events/Methods"
    Private Sub tdbAPartInfo_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles tdbAPartInfo.ValidateEdit
        Try
            Dim Newvalue As String = tdbAPartInfo.Editor.Text
            ' If the editor text equals the stored cell value, the handler returns without
            ' touching ApartGrd or the price arrays.
            Dim OldValue As String = ApartGrd(GetRow(tdbAPartInfo), e.Col)
            If Newvalue = OldValue Then Return
            If Not IsNumeric(Newvalue) Then
                MsgBox("Invalid Entry        ", MsgBoxStyle.Information, "Qty")
                ' A non-numeric entry cancels the edit and puts the stored value back into the
                ' editor.
                e.Cancel = True
                tdbAPartInfo.Editor.Text = ApartGrd(GetRow(tdbAPartInfo), e.Col)
                tdbAPartInfo.FinishEditing()
            Else
                ' For these codes the value always goes to the column given by GetAPartGridCol(1),
                ' whatever column was edited, and the GetAPartGridCol(15) flag is not set. For
                ' other codes the edited column is written and that flag is set to "Y".
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) = Newvalue
                Else
                    ApartGrd(GetRow(tdbAPartInfo), e.Col) = Newvalue
                    ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(15)) = "Y"
                End If
            End If
            If UsePriceFA Then
                ' e.Cancel is only true after a rejected entry, so a rejected value never reaches
                ' the price arrays.
                If e.Cancel Then Return
                ' Find looks for the row's part value in column 0 and returns -1 when it is
                ' missing.
                Dim index As Integer = PriceFilePrices.Find(0, 0, ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                If index = -1 Then
                    ' A missing part is appended as a new last row with three columns. For
                    ' example, an upper bound of 4 gives the new row index 5.
                    index = PriceFilePrices.UpperBound(1) + 1
                    PriceFilePrices.ReDim(0, index, 0, 2)
                    PriceFilePrices(index, 0) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0))
                    PriceFilePrices(index, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2))
                    PriceFilePrices(index, 2) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3))
                Else
                    PriceFilePrices(index, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2))
                    PriceFilePrices(index, 2) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3))
                End If
                index = -1
                ' PriceFileArr is only updated for parts it already holds. Its columns are in
                ' reverse order: column 3 takes GetAPartGridCol(2) and column 2 takes
                ' GetAPartGridCol(3).
                index = PriceFileArr.Find(0, 0, ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                If index >= 0 Then
                    PriceFileArr(index, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2))
                    PriceFileArr(index, 2) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3))
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
#End Region

#Region "Parts Grid Events/Methods"
#Region "Parts Grid Events/Methods"
    ''' <summary>
    ''' Fits the combo over the resized column, then moves each later visible combo onto the next
    ''' visible column. Column indices are held in Byte, so they range from 0 to 255.
    ''' </summary>
    Private Sub tdbParts_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles tdbParts.AfterResizeColumn
        Try
            Dim index As Byte = CType(e.Col, Byte)
            Dim tmpCombo As ComboBox = FindFilter(index)
            ' The combo number is read from the 10th character of its name onward, so
            ' "cmbFilter12" gives 12.
            Dim tmpIndex As Byte = Val(Mid(tmpCombo.Name, 10))
            tmpCombo.Width = tdbParts.Cols(index).Width + 1
            tmpCombo.BringToFront()
            ' A hidden combo is skipped and does not move on to another column, so visible combos
            ' pair in order with visible columns.
            For i As Integer = tmpIndex + 1 To 15
                tmpCombo = GetCombo(i)
                If tmpCombo IsNot Nothing AndAlso tmpCombo.Visible Then
                    index = GetNextVisibleCol(index)
                    tmpCombo.Width = tdbParts.Cols(index).Width + 1
                    tmpCombo.Left = GetColLeft(index)
                    tmpCombo.BringToFront()
                End If
            Next
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the first visible combo whose Left is strictly within 5 pixels of the column's left
    ''' edge. If none matches, cmbFilter0 is returned.
    ''' </summary>
    Private Function FindFilter(ByVal colIndex As Byte) As ComboBox
        Dim tmp As ComboBox = cmbFilter0
        Dim tmpLeft As Object = GetColLeft(colIndex)
        Try
            For i As Integer = 0 To 15
                Dim tmpCombo As ComboBox = GetCombo(i)
                If tmpCombo IsNot Nothing AndAlso tmpCombo.Visible AndAlso (tmpCombo.Left > tmpLeft - 5 And tmpCombo.Left < tmpLeft + 5) Then
                    tmp = tmpCombo
                    Exit For
                End If
            Next
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
        Return tmp
    End Function

    Private Function GetColLeft(ByVal index As Integer) As Integer
        Dim iColLeft As Integer = tdbParts.Left
        Try
            ' The column position is relative to the grid, so the grid's Left is added. For
            ' example, a grid at 12 and a column at 100 give 113. On an error only the grid's Left
            ' is returned.
            iColLeft += tdbParts.Cols(index).Left + 1
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
        Return iColLeft
    End Function

    Private Function GetCombo(ByVal Index As Integer) As ComboBox
        Dim cmb As ComboBox = Nothing
        Try
            ' Find searches nested containers. If no control has that name, indexing the empty
            ' result throws; the error is reported and Nothing is returned.
            Dim obj As Object = Me.Controls.Find("cmbFilter" & Index, True)(0)
            If TypeOf obj Is ComboBox Then cmb = obj
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
        Return cmb
    End Function

    Private Function GetNextVisibleCol(ByVal index As Byte) As Byte
        ' When no later column is visible, the same index comes back.
        Dim tmp As Byte = index
        For xcol As Byte = index + 1 To tdbParts.Cols.Count - 1
            If tdbParts.Cols(xcol).Visible Then
                tmp = xcol
                Exit For
            End If
        Next
        Return tmp
    End Function

    Private Sub tdbParts_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbParts.MouseDoubleClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If tdbParts.Row < 1 Then Return
                RunDistinct = False
                If tdbParts.Cols(0).Caption = "Section" Then Return
                Dim tmpCol As Integer
                ' Grid columns from 4 upward sit two places after their filter index, so grid
                ' column 10 uses filter 8. Grid columns 47 and 48 are then remapped to filters 14
                ' and 15.
                If tdbParts.Col >= 4 Then
                    tmpCol = tdbParts.Col - 2
                Else
                    tmpCol = tdbParts.Col
                End If
                If tmpCol = 45 Then tmpCol = 14
                If tmpCol = 46 Then tmpCol = 15
                ' Filterrun is set while the "(All)" selection is cleared.
                Filterrun = True
                If cmbFilter(tmpCol).Text = "(All)" Then
                    cmbFilter(tmpCol).SelectedIndex = -1
                End If
                Filterrun = False
                If FiltArray Then
                    If UseRes Then
                        ' The data arrays are one column ahead of the grid, hence Col + 1. A blank
                        ' cell selects "(Blank)". A filter that already has text is reset to
                        ' "(All)", so a second double-click undoes the first. Otherwise the filter
                        ' is set to the cell's value.
                        If Trim(ResGrd(GetRow(tdbParts), tdbParts.Col + 1)) = String.Empty Then
                            SetCombo(cmbFilter(tmpCol), "(Blank)", False, False)
                        ElseIf Trim(cmbFilter(tmpCol).Text) <> String.Empty Then
                            SetCombo(cmbFilter(tmpCol), "(All)", False, False)
                            cmbFilter(tmpCol).SelectedIndex = -1
                        Else
                            SetCombo(cmbFilter(tmpCol), ResGrd(GetRow(tdbParts), tdbParts.Col + 1), False, False)
                        End If
                    Else
                        If Trim(TmpGrd(GetRow(tdbParts), tdbParts.Col + 1)) = String.Empty Then
                            SetCombo(cmbFilter(tmpCol), "(Blank)", False, False)
                        ElseIf Trim(cmbFilter(tmpCol).Text) <> String.Empty Then
                            SetCombo(cmbFilter(tmpCol), "(All)", False, False)
                            cmbFilter(tmpCol).SelectedIndex = -1
                        Else
                            SetCombo(cmbFilter(tmpCol), TmpGrd(GetRow(tdbParts), tdbParts.Col + 1), False, False)
                        End If
                    End If
                Else
                    ' When no filter array is in use, there is no reset to "(All)". The filter is
                    ' always set to "(Blank)" or to the cell's value.
                    If Trim(PrtGrd(GetRow(tdbParts), tdbParts.Col + 1)) = String.Empty Then
                        SetCombo(cmbFilter(tmpCol), "(Blank)", False, False)
                    Else
                        SetCombo(cmbFilter(tmpCol), PrtGrd(GetRow(tdbParts), tdbParts.Col + 1), False, False)
                    End If
                End If
                ' The current column moves to 0 only when more than one data row remains after
                ' filtering.
                If tdbParts.Rows.Count > tdbParts.Rows.Fixed + 1 Then
                    tdbParts.Col = 0
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region
#End Region

#End Region
End Class
End Namespace
