' Handles mouse and combo-box events on the exhaust form's part grids and its row of filter
' combos. A right-click on GrdPrtInfo builds a list of distinct non-blank values from one of three
' backing arrays and shows it in the Frame3 panel, while a click on GrdExh is passed to
' GrdExh_PostEvent. The filter combo handlers all work out which combo raised the event from the
' digits in the control's name and use that number to index the cmbFilter array. On entry the
' combo is highlighted, on drop-down it widens to fit its longest item, on close it snaps back to
' the width of a matching tdbParts column, and arrow keys clear its selection. Option Compare Text
' makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Reflection
Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Chart
Imports C1.Win.C1TrueDBGrid
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.DataVisualization.Charting
Imports C1.Win.C1TileControl

Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Array variables

    Private Sub GrdPrtInfo_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GrdPrtInfo.MouseDown

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' Nothing to list when the grid holds only its fixed header rows.
                If GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed Then Exit Sub

                RunDistinct = True
                chkAllS.Checked = False
                chkAll.Checked = True

                Dim strValue As String
                strValue = Trim(GrdPrtInfo.Item(GetRow(GrdPrtInfo), GrdPrtInfo.Col))

                lstDistinct.Items.Clear()
                tdbDistinct.Visible = False
                lstDistinct.Visible = True

                Dim intCol As Integer
                ' Each scan covers a block of 21 columns, intCol to intCol + 20. With RunLarge
                ' false that block is columns 11 to 31, and with RunLarge true it is columns 16 to
                ' 36.
                If RunLarge Then
                    intCol = 16
                Else
                    intCol = 11
                End If

                Dim intRows As Integer
                Dim intCols As Integer

                ' The source array is resGrd when UseRes is set, tmpGrd when FiltArray is set, and
                ' prtGrd otherwise. Cells that are blank or only whitespace are skipped, and
                ' InList keeps duplicates out of the list.
                If UseRes Then
                    For intRows = 0 To resGrd.UpperBound(1)
                        For intCols = intCol To intCol + 20
                            If Trim(resGrd(intRows, intCols)) = String.Empty Then
                            Else
                                If Not InList(lstDistinct, resGrd(intRows, intCols)) Then

                                    lstDistinct.Items.Add(resGrd(intRows, intCols))
                                End If

                            End If
                        Next intCols
                    Next intRows
                ElseIf FiltArray Then
                    'MAPCHG
                    For intRows = 0 To tmpGrd.UpperBound(1)
                        For intCols = intCol To intCol + 20
                            If Trim(tmpGrd(intRows, intCols)) = String.Empty Then
                            Else
                                ' In this branch each entry is the value followed by 250 spaces,
                                ' Chr(255) and the column number. The same value found in two
                                ' columns therefore becomes two entries, and the column number can
                                ' be read back from the text after Chr(255).
                                If Not InList(lstDistinct, (tmpGrd(intRows, intCols) & Space(250) & Chr(255) & intCols), False) Then

                                    lstDistinct.Items.Add(tmpGrd(intRows, intCols) & Space(250) & Chr(255) & intCols)
                                End If

                            End If
                        Next intCols
                    Next intRows
                Else

                    For intRows = 0 To prtGrd.UpperBound(1)
                        For intCols = intCol To intCol + 20
                            If Trim(prtGrd(intRows, intCols)) = String.Empty Then
                            Else
                                If Not InList(lstDistinct, prtGrd(intRows, intCols)) Then

                                    lstDistinct.Items.Add(prtGrd(intRows, intCols))
                                End If

                            End If
                        Next intCols
                    Next intRows

                End If

                ' TwipIt converts the fixed twip figures into form units. When the form's height
                ' equals TwipIt(11105), the frame is placed near the top at 380 instead of at
                ' 5690.
                Frame3.Top = TwipIt(5690)

                If Me.Height = TwipIt(11105) Then Frame3.Top = TwipIt(380)
                Frame3.Left = TwipIt(8130)
                Frame3.Height = TwipIt(4900)
                Frame3.Width = TwipIt(5350)

                lstDistinct.Height = TwipIt(4200)
                lstDistinct.Width = TwipIt(5280)

                ' The three select-all boxes start unchecked each time the list opens.
                chkSelAll0.Checked = False
                chkSelAll1.Checked = False
                chkSelAll2.Checked = False

                ' BringToFront keeps the frame above the grid, and focus moves to the list so it
                ' can be used from the keyboard straight away.
                Frame3.Visible = True
                Frame3.BringToFront()
                lstDistinct.Focus()

            End If       'If e.Button = Windows.Forms.MouseButtons.Right Then

        Catch ex As Exception
            ' Errors are reported through E7000 with the module name and this method's name.
            E7000(ModuleName & reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    Private Sub GrdExh_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrdExh.MouseClick

        Try

            GrdExh_PostEvent(1)

        Catch ex As Exception
            E7000(ModuleName & reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub


#Region " cmbFilter "

    Private Sub cmbFilter_Enter(sender As Object, e As System.EventArgs) Handles _
        cmbFilter0.Enter, cmbFilter1.Enter, cmbFilter2.Enter, cmbFilter3.Enter, cmbFilter4.Enter, cmbFilter5.Enter, _
        cmbFilter6.Enter, cmbFilter7.Enter, cmbFilter8.Enter, cmbFilter9.Enter, cmbFilter10.Enter, cmbFilter11.Enter, cmbFilter12.Enter, _
        cmbFilter13.Enter, cmbFilter14.Enter, cmbFilter15.Enter, cmbFilter16.Enter, cmbFilter17.Enter

        Try

            ' "cmbFilter" is nine characters long, so Mid from position 10 leaves only the index.
            ' For example, cmbFilter12 gives "12", which becomes 12.
            Dim intCombo As Integer = Int(Val(Mid(sender.Name, 10)))
            ' The Tab_On colour marks the combo being worked on, and none of the handlers in this
            ' file change it back.
            cmbFilter(intCombo).BackColor = Tab_On

        Catch ex As Exception
            E7000(ModuleName & reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    Private Sub cmbFilter_DropDown(sender As Object, e As System.EventArgs) Handles _
        cmbFilter0.DropDown, cmbFilter1.DropDown, cmbFilter2.DropDown, cmbFilter3.DropDown, cmbFilter4.DropDown, cmbFilter5.DropDown, _
        cmbFilter6.DropDown, cmbFilter7.DropDown, cmbFilter8.DropDown, cmbFilter9.DropDown, cmbFilter10.DropDown, cmbFilter11.DropDown, cmbFilter12.DropDown, _
        cmbFilter13.DropDown, cmbFilter14.DropDown, cmbFilter15.DropDown, cmbFilter16.DropDown

        Try

            Dim intCombo As Integer = Int(Val(Mid(sender.Name, 10)))
            Dim intWidth As Integer = cmbFilter(intCombo).Width

            cmbFilter(intCombo).BackColor = Tab_On

            ' For the UPART and UPARTE codes the text is drawn in white.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbFilter(intCombo).ForeColor = Color.White

            ' An empty combo keeps its width and skips the measuring below.
            If cmbFilter(intCombo).Items.Count = 0 Then Exit Sub

            ' Label2 is used to measure the items: they are joined one per line, AutoSize sets the
            ' label to the widest line, and the combo grows to that width plus 22 if it is
            ' narrower. This handler only ever widens the combo.
            Label2.Text = String.Empty

            For intLoop As Integer = 0 To cmbFilter(intCombo).Items.Count - 1
                Label2.Text = Label2.Text & Trim(cmbFilter(intCombo).Items.Item(intLoop)) & vbNewLine
            Next intLoop

            Label2.AutoSize = True
            Label2.Left = 10
            If cmbFilter(intCombo).Width < Label2.Width + 22 Then cmbFilter(intCombo).Width = ((Label2.Width + 22))
            cmbFilter(intCombo).BringToFront()

        Catch ex As Exception
            E7000(ModuleName & reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub cmbFilter_DropDownClosed(sender As Object, e As System.EventArgs) Handles _
        cmbFilter0.DropDownClosed, cmbFilter1.DropDownClosed, cmbFilter2.DropDownClosed, cmbFilter3.DropDownClosed, _
        cmbFilter4.DropDownClosed, cmbFilter5.DropDownClosed, cmbFilter6.DropDownClosed, cmbFilter7.DropDownClosed, cmbFilter8.DropDownClosed, _
        cmbFilter9.DropDownClosed, cmbFilter10.DropDownClosed, cmbFilter11.DropDownClosed, cmbFilter12.DropDownClosed, cmbFilter13.DropDownClosed, _
        cmbFilter14.DropDownClosed, cmbFilter15.DropDownClosed, cmbFilter16.DropDownClosed

        Try

            Dim intCombo As Integer = Int(Val(Mid(sender.Name, 10)))

            ' This undoes the widening done on drop-down. Combos 0 to 3 take the width of the
            ' tdbParts column with the same index, and combos 4 to 13 skip two columns; for
            ' example, combo 5 takes column 7's width plus 1. Combo 14 uses column 14, and combos
            ' above 14 get a fixed TwipIt(63).
            If intCombo < 4 Then
                cmbFilter(intCombo).Width = tdbParts.Cols.Item(intCombo).Width + 1
            ElseIf intCombo >= 4 And intCombo < 14 Then
                cmbFilter(intCombo).Width = tdbParts.Cols.Item(intCombo + 2).Width + 1
            ElseIf intCombo = 14 Then
                cmbFilter(intCombo).Width = tdbParts.Cols.Item(intCombo).Width + 1
            ElseIf intCombo > 14 Then
                cmbFilter(intCombo).Width = TwipIt(63)

            End If

        Catch ex As Exception
            E7000(ModuleName & reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    Private Sub cmbFilter_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _
        cmbFilter0.KeyDown, cmbFilter1.KeyDown, cmbFilter2.KeyDown, cmbFilter3.KeyDown, cmbFilter4.KeyDown, cmbFilter5.KeyDown, _
        cmbFilter6.KeyDown, cmbFilter7.KeyDown, cmbFilter8.KeyDown, cmbFilter9.KeyDown, cmbFilter10.KeyDown, cmbFilter11.KeyDown, cmbFilter12.KeyDown, _
        cmbFilter13.KeyDown, cmbFilter14.KeyDown, cmbFilter15.KeyDown, cmbFilter16.KeyDown, cmbFilter17.KeyDown

        Try

            Dim intCombo As Integer = Int(Val(Mid(sender.Name, 10)))
            ' Pressing Up or Down sets the selection to none.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
                cmbFilter(intCombo).SelectedIndex = -1
            End If
        Catch ex As Exception
            E7000(ModuleName & reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

#End Region ' cmbFilter 


End Class
End Namespace
