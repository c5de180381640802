' Handles the report form's selection combos: changing the make, section or product group rebuilds
' the grid from the full report data, and entering, opening or leaving a combo recolours it. Each
' filter handler copies the matching rows of RepD into the shared scratch array TmpA, sets
' UseFilters, and pushes TmpA into grdPref. RepD stays the unfiltered source, and TmpA is cleared
' and rebuilt on every change. Filters do not stack, because each rebuild starts from RepD rather
' than from what the grid currently shows. Option Compare Text makes every string comparison here
' case-insensitive, including the "(All)" checks.
Option Compare Text

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    ''' <summary>
    ''' Filters on column 1 of RepD, keeping every row whose trimmed value equals the trimmed combo
    ''' text.
    ''' </summary>
    Private Sub cmbMake_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbMake.SelectedIndexChanged
        Try
            ' Created is still False while the form is being built, so item loading or an initial
            ' selection made during setup does not trigger a rebuild.
            If Me.Created = False Then Exit Sub

            Dim TmpRow As Integer = -1
            TmpA.Clear()
            ' Resets TmpA to an empty row range of -1 to -1 so a selection with no matches leaves
            ' it empty. TmpRow tracks the index of the last filled row.
            TmpA.ReDim(-1, -1, 0, 0)

            For j As Int32 = 0 To RepD.UpperBound(1)
                ' "(All)" copies every row. For example, if RepD has rows 0 to 4 and only rows 1
                ' and 3 match, TmpRow goes -1, 0, 1 and TmpA ends with rows 0 to 1.
                If Trim(RepD(j, 1)) = Trim(cmbMake.Text) Or Trim(cmbMake.Text) = "(All)" Then
                    TmpRow = TmpRow + 1
                    ' Extends TmpA to row TmpRow with the same column range as RepD. The inner
                    ' loop fills only the new row, so earlier rows must survive each resize.
                    TmpA.ReDim(0, TmpRow, 0, RepD.UpperBound(2))
                    For Col As Int32 = 0 To RepD.UpperBound(2)
                        TmpA(TmpRow, Col) = RepD(j, Col)
                    Next Col
                End If
            Next j

            ' UseFilters is True for any specific value and False only for "(All)".
            UseFilters = True
            If Trim(cmbMake.Text) = "(All)" Then UseFilters = False

            ' Runs even when nothing matched, so an unmatched make leaves the grid empty; the
            ' selection is then moved to row 0.
            UpdateTdbGrid(grdPref, TmpA)
            SetRow(grdPref, 0, False, False)

        Catch ex As Exception
            ' Errors go to E7000 with the module name joined to the running method's name, and the
            ' handler returns. Every handler in this file follows the same pattern.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the normal background. For the UPART and UPARTE codes, it also undoes the highlight
    ''' by setting black, non-bold text.
    ''' </summary>
    Private Sub cmbMake_Leave(sender As Object, e As System.EventArgs) Handles cmbMake.Leave
        Try
            cmbMake.BackColor = Tab_Off
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then
                cmbMake.ForeColor = Color.Black
                SetFontBold(cmbMake, False)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMonth_Enter(sender As Object, e As System.EventArgs) Handles cmbMonth.Enter
        Try
            cmbMonth.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMonth_DropDown(sender As Object, e As System.EventArgs) Handles cmbMonth.DropDown
        Try
            cmbMonth.BackColor = Tab_On
            ' For the UPART and UPARTE codes, the text turns white while the list is open,
            ' matching the Tab_On background. Leave turns it back to black.
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then cmbMonth.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMonth_Leave(sender As Object, e As System.EventArgs) Handles cmbMonth.Leave
        Try
            cmbMonth.BackColor = Tab_Off
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then cmbMonth.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPGrp_Enter(sender As Object, e As System.EventArgs) Handles cmbPGrp.Enter
        Try
            cmbPGrp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPGrp_DropDown(sender As Object, e As System.EventArgs) Handles cmbPGrp.DropDown
        Try
            cmbPGrp.BackColor = Tab_On
            ' These codes also get bold text while the list is open, which cmbPGrp_Leave removes.
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then
                cmbPGrp.ForeColor = Color.White
                SetFontBold(cmbPGrp, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The column used for matching depends on the form title: column 7 for the lost sale report
    ''' and column 12 otherwise.
    ''' </summary>
    Private Sub cmbPGrp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbPGrp.SelectedIndexChanged
        Try
            If Me.Created = False Then Exit Sub

            ' Blank text exits before TmpA is cleared, so the grid and UseFilters keep their
            ' previous state.
            If Trim(cmbPGrp.Text) = vbNullString Then Exit Sub

            Dim TmpRow As Integer = -1
            TmpA.Clear()
            TmpA.ReDim(-1, -1, 0, 0)

            For j As Int32 = 0 To RepD.UpperBound(1)

                ' UCase is not needed for the match, since Option Compare Text already ignores
                ' case; only the exact title text selects column 7.
                If UCase(Me.Text) = "LOST SALE REPORT" Then
                    If Trim(RepD(j, 7)) = Trim(cmbPGrp.Text) Or Trim(cmbPGrp.Text) = "(All)" Then
                        TmpRow = TmpRow + 1
                        TmpA.ReDim(0, TmpRow, 0, RepD.UpperBound(2))
                        For Col As Int32 = 0 To RepD.UpperBound(2)
                            TmpA(TmpRow, Col) = RepD(j, Col)
                        Next Col
                    End If
                Else
                    ' The matching and copying work the same as the make filter, only on column
                    ' 12.
                    If Trim(RepD(j, 12)) = Trim(cmbPGrp.Text) Or Trim(cmbPGrp.Text) = "(All)" Then
                        TmpRow = TmpRow + 1
                        TmpA.ReDim(0, TmpRow, 0, RepD.UpperBound(2))
                        For Col As Int32 = 0 To RepD.UpperBound(2)
                            TmpA(TmpRow, Col) = RepD(j, Col)
                        Next Col
                    End If
                End If
            Next j

            UseFilters = True
            ' As with the other filters, "(All)" is the only choice that turns filtering off.
            If Trim(cmbPGrp.Text) = "(All)" Then UseFilters = False

            ' Unlike the make and section filters, the grid is refreshed only when at least one
            ' row matched. Otherwise grdPref keeps its earlier rows even though TmpA is now empty.
            If TmpA.UpperBound(1) >= 0 Then
                UpdateTdbGrid(grdPref, TmpA)
                SetRow(grdPref, 0, False, False)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Reverses cmbPGrp_DropDown, restoring the background and, for UPART and UPARTE, black
    ''' non-bold text.
    ''' </summary>
    Private Sub cmbPGrp_Leave(sender As Object, e As System.EventArgs) Handles cmbPGrp.Leave
        Try
            cmbPGrp.BackColor = Tab_Off
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then
                cmbPGrp.ForeColor = Color.Black
                SetFontBold(cmbPGrp, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbRep_Enter(sender As Object, e As System.EventArgs) Handles cmbRep.Enter
        Try
            cmbRep.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbRep_DropDown(sender As Object, e As System.EventArgs) Handles cmbRep.DropDown
        Try
            cmbRep.BackColor = Tab_On
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then cmbRep.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbRep_Leave(sender As Object, e As System.EventArgs) Handles cmbRep.Leave
        Try
            cmbRep.BackColor = Tab_Off
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then cmbRep.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSec_Enter(sender As Object, e As System.EventArgs) Handles cmbSec.Enter
        Try
            cmbSec.BackColor = Tab_On

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSec_DropDown(sender As Object, e As System.EventArgs) Handles cmbSec.DropDown
        Try
            cmbSec.BackColor = Tab_On
            ' Section gets the same white bold treatment as product group for these codes.
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then
                cmbSec.ForeColor = Color.White
                SetFontBold(cmbSec, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Filters on column 8 of RepD, using the same trimmed, case-insensitive match and "(All)"
    ''' handling as the make filter.
    ''' </summary>
    Private Sub cmbSec_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbSec.SelectedIndexChanged
        Try
            If Me.Created = False Then Exit Sub

            Dim TmpRow As Integer = -1
            TmpA.Clear()
            TmpA.ReDim(-1, -1, 0, 0)

            For j As Int32 = 0 To RepD.UpperBound(1)
                If Trim(RepD(j, 8)) = Trim(cmbSec.Text) Or Trim(cmbSec.Text) = "(All)" Then
                    TmpRow = TmpRow + 1
                    TmpA.ReDim(0, TmpRow, 0, RepD.UpperBound(2))
                    For Col As Int32 = 0 To RepD.UpperBound(2)
                        TmpA(TmpRow, Col) = RepD(j, Col)
                    Next Col
                End If
            Next j

            UseFilters = True
            If Trim(cmbSec.Text) = "(All)" Then UseFilters = False

            ' Like the make filter, the grid is updated even when no rows matched.
            UpdateTdbGrid(grdPref, TmpA)
            SetRow(grdPref, 0, False, False)


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSec_Leave(sender As Object, e As System.EventArgs) Handles cmbSec.Leave
        Try
            cmbSec.BackColor = Tab_Off
            ' Removes the bold and white text set in cmbSec_DropDown, but only for the same two
            ' codes that set it.
            If SybemexCode = "UPART" Or SybemexCode = "UPARTE" Then
                cmbSec.ForeColor = Color.Black
                SetFontBold(cmbSec, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The sort-by and sub-group combos only switch the background between Tab_On and Tab_Off. They
    ''' have no code-specific text colouring and no filtering here.
    ''' </summary>
    Private Sub cmbSortby_Enter(sender As Object, e As System.EventArgs) Handles cmbSortby.Enter
        Try
            cmbSortby.BackColor = Tab_On

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSortby_DropDown(sender As Object, e As System.EventArgs) Handles cmbSortby.DropDown
        Try
            cmbSortby.BackColor = Tab_On

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSortby_Leave(sender As Object, e As System.EventArgs) Handles cmbSortby.Leave
        Try
            cmbSortby.BackColor = Tab_Off

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Enter and DropDown both set Tab_On, so opening the list without first focusing the combo
    ''' still shows the highlight.
    ''' </summary>
    Private Sub cmbSubGroup_Enter(sender As Object, e As System.EventArgs) Handles cmbSubGroup.Enter
        Try
            cmbSubGroup.BackColor = Tab_On

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSubGroup_DropDown(sender As Object, e As System.EventArgs) Handles cmbSubGroup.DropDown
        Try
            cmbSubGroup.BackColor = Tab_On

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Leave restores Tab_Off whether or not the list was opened.
    ''' </summary>
    Private Sub cmbSubGroup_Leave(sender As Object, e As System.EventArgs) Handles cmbSubGroup.Leave
        Try
            cmbSubGroup.BackColor = Tab_Off

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub TScmd_VisibleChanged(sender As System.Object, e As System.EventArgs)

    End Sub

End Class
End Namespace
