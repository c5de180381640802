' Handles focus highlighting and selection-driven list filling on the configuration form, and
' switches between product and supplier modes. Choosing a product group fills the subgroup combo
' from PrsGAr; choosing a new product group fills lstNewSGrp from NewGrp, and choosing one of
' those fills lstAdvSub from AllPrg, each by repeated Find calls. Both mode handlers empty PrefAr
' and refresh grdPref, and cmbSortBy re-sorts PrefAr in place before redrawing it. The lstSupp
' handlers share the UseKeys flag so keyboard navigation does not commit a supplier until Enter is
' pressed. Option Compare Text makes every string comparison here case-insensitive, including the
' SYBEMEXCode checks and the Select Case on sort captions.
Option Compare Text

Imports XArrayDBObject
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Holds lblSortby's Top from the first time product mode is chosen, so each later choice
    ''' places the label at that base plus 2 instead of moving it a further 2 each time.
    ''' </summary>
    Private lblSortbyBaseTop As Integer? = Nothing

    ''' <summary>
    ''' Shared Enter handler for the four combos. Each combo gets the Tab_On background. For the two
    ''' listed codes, every combo except cmbSupp also gets white bold text. Errors are reported and
    ''' logged, not rethrown, which is the pattern in every handler here.
    ''' </summary>
    Private Sub cmb_Enter(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs) Handles cmbSupp.Enter, cmbSortBy.Enter, cmbSubGroup.Enter, cmbPrgGrp.Enter
        Try
            sender.BackColor = Tab_On
            If sender IsNot cmbSupp Then
                If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                    sender.ForeColor = Color.White
                    SetFontBold(sender, True)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("cmb_Enter ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmb_Enter: restores Tab_Off, and for the same codes and the same combos restores
    ''' black, non-bold text.
    ''' </summary>
    Private Sub cmb_Leave(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs) Handles cmbSupp.Leave, cmbSortBy.Leave, cmbSubGroup.Leave, cmbPrgGrp.Leave
        Try
            sender.BackColor = Tab_Off
            If sender IsNot cmbSupp Then
                If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                    sender.ForeColor = Color.Black
                    SetFontBold(sender, False)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("cmb_Leave ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbSubGroup with column 2 of every PrsGAr row whose column 0 matches the chosen
    ''' product group. The Me.Created guard ignores selection changes raised while the form is still
    ''' being built.
    ''' </summary>
    Private Sub cmbPrgGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrgGrp.SelectedIndexChanged
        If Not (Me.Created) Then Exit Sub
        Try
            cmbPrgGrp.BackColor = Tab_On
            ' A blank group resets the colour and returns before the subgroup list is cleared, so
            ' the previous subgroups stay listed.
            If cmbPrgGrp.Text.Trim = String.Empty Then
                cmbPrgGrp.BackColor = Tab_Off
                Exit Sub
            End If
            Dim idx As Integer
            Dim SubCD As String = String.Empty
            cmbSubGroup.Items.Clear()
            Dim Fin As Boolean = False
            ' Each search restarts one row past the last match. For example, if rows 3, 4 and 7
            ' match, the searches return 3, then 4 (from 4), then 7 (from 5), then -1 (from 8),
            ' which ends the loop.
            idx = PrsGAr.Find(0, 0, cmbPrgGrp.Text, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
            If idx >= 0 Then
                cmbSubGroup.Items.Add(PrsGAr(idx, 2))
                While Not Fin
                    idx += 1
                    ' Stops before searching from an index past the last row.
                    If idx > PrsGAr.UpperBound(1) Then Exit While
                    idx = PrsGAr.Find(idx, 0, cmbPrgGrp.Text, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                    If idx = -1 Then
                        Fin = True
                    Else
                        cmbSubGroup.Items.Add(PrsGAr(idx, 2))
                    End If
                End While
            End If
            ' Tag stores the subgroup text as it stands before any automatic selection below.
            cmbSubGroup.Tag = cmbSubGroup.Text
            ' When the group has exactly one subgroup it is selected at once.
            If cmbSubGroup.Items.Count = 1 Then
                cmbSubGroup.SelectedIndex = 0
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("cmbPrgGrp_SelectedIndexChanged ERROR - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Re-sorts PrefAr ascending as strings on the column named by the caption: Section is column
    ''' 0, Section Description is 1, Supplier is 2 and Pref is 3. Any other caption leaves the order
    ''' alone but still redraws the grid.
    ''' </summary>
    Private Sub cmbSortBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortBy.SelectedIndexChanged
        If Not (Me.Created) Then Exit Sub
        Try
            ' An upper bound of 0 or less means no rows or a single row, since the mode handlers
            ' ReDim the rows from 0 to -1, so there is nothing to sort or redraw.
            If PrefAr.UpperBound(1) <= 0 Then
                Exit Sub
            End If
            With cmbSortBy

                Select Case .Text
                    Case "Section"
                        PrefAr.QuickSort(PrefAr.LowerBound(1), PrefAr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    Case "Section Description"
                        PrefAr.QuickSort(PrefAr.LowerBound(1), PrefAr.UpperBound(1), 1, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    Case "Supplier"
                        PrefAr.QuickSort(PrefAr.LowerBound(1), PrefAr.UpperBound(1), 2, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    Case "Pref"
                        PrefAr.QuickSort(PrefAr.LowerBound(1), PrefAr.UpperBound(1), 3, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                End Select

                ' The grid is tagged "Updating" only while UpdateTdbGrid copies PrefAr into it.
                grdPref.Tag = "Updating"
                UpdateTdbGrid(grdPref, PrefAr)
                grdPref.Tag = String.Empty
                ' Reopens the cell editor on the current cell and focuses it, so typing can resume
                ' after the re-sort.
                grdPref.StartEditing()
                grdPref.Editor.Select()
            End With

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("cmbSortBy_SelectedIndexChanged ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared Enter handler for the group and subgroup lists. It gives the same highlight as the
    ''' combos, with white bold text for the two listed codes.
    ''' </summary>
    Private Sub lstFC_Enter(ByVal sender As System.Windows.Forms.ListBox, ByVal e As System.EventArgs) Handles lstCurSubGrp.Enter, lstProdGrp.Enter, lstNewSGrp.Enter, lstAdvSub.Enter, lstSubGrp.Enter
        Try
            sender.BackColor = Tab_On
            If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                sender.ForeColor = Color.White
                SetFontBold(sender, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstFC_Enter ERROR - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' lstSupp and lstNewPgrp only get a background change. sender is Object here, so the BackColor
    ''' access is late-bound.
    ''' </summary>
    Private Sub lst_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSupp.Enter, lstNewPgrp.Enter
        Try
            sender.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lst_Enter ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of lstFC_Enter for the same five lists.
    ''' </summary>
    Private Sub lstFC_Leave(ByVal sender As System.Windows.Forms.ListBox, ByVal e As System.EventArgs) Handles lstCurSubGrp.Leave, lstProdGrp.Leave, lstNewSGrp.Leave, lstAdvSub.Leave, lstSubGrp.Leave
        Try
            sender.BackColor = Tab_Off
            If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                sender.ForeColor = Color.Black
                SetFontBold(sender, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstFC_Leave ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of lst_Enter.
    ''' </summary>
    Private Sub lst_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSupp.Leave, lstNewPgrp.Leave
        Try
            sender.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lst_Leave ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Commits a supplier pick. While UseKeys is set by a key press, selection changes from
    ''' arrowing are ignored.
    ''' </summary>
    Private Sub lstSupp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSupp.SelectedIndexChanged
        If Not (Me.Created) Then Exit Sub
        Try
            If UseKeys Then Exit Sub
            ' If the list is not at the height from TwipIt(6885), the first change only expands
            ' it. At that height the pick is copied to cmbSupp and txtSupp, the details are shown
            ' and the list is hidden.
            If lstSupp.Height <> TwipIt(6885) Then
                lstSupp.Height = CInt(TwipIt(6885))
            Else
                cmbSupp.Text = lstSupp.Text
                txtSupp.Text = lstSupp.Text
                ShowSuppDets()
                lstSupp.Visible = False
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstSupp_SelectedIndexChanged ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any key down marks the list as keyboard-driven, so lstSupp_SelectedIndexChanged ignores the
    ''' selection changes that follow.
    ''' </summary>
    Private Sub lstSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstSupp.KeyDown
        Try
            UseKeys = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstSupp_KeyDown ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter ends keyboard mode. Keys.Enter and the carriage-return character share code 13.
    ''' Clearing UseKeys before calling the selection handler directly lets that call commit the
    ''' current item.
    ''' </summary>
    Private Sub lstSupp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstSupp.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                e.KeyChar = CChar(String.Empty)
                UseKeys = False
                lstSupp_SelectedIndexChanged(lstSupp, New EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstSupp_KeyPress ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every NewGrp row whose column 1 equals the trimmed first ^-field of the chosen item.
    ''' Each entry is field 3 of column 0, padded with 80 spaces, then ^, field 2, ^, field 4. That
    ''' puts field 2 second in ^ order, which is where lstNewSGrp_SelectedIndexChanged reads its
    ''' key.
    ''' </summary>
    Private Sub lstNewPgrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNewPgrp.SelectedIndexChanged
        If Not (Me.Created) Then Exit Sub
        Try
            Dim i As Integer
            Dim PGrp As String
            Dim Ky As String
            lstNewSGrp.Items.Clear()
            i = -1
            ' SelectedIndex is used as an index directly, so with no selection the lookup throws
            ' and the error is only logged.
            Ky = Trim(field(lstNewPgrp.Items.Item(lstNewPgrp.SelectedIndex), "^", 1))
            i = NewGrp.Find(0, 1, Ky, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
            ' Same pattern as the PrsGAr loop: search from one past each match until Find returns
            ' -1 or the index passes the last row.
            Do While i >= 0
                lstNewSGrp.Items.Add(field(NewGrp(i, 0), "^", 3) & Space(80) & "^" & field(NewGrp(i, 0), "^", 2) & "^" & field(NewGrp(i, 0), "^", 4))
                i += 1
                If i > NewGrp.UpperBound(1) Then
                    i = -1
                Else
                    i = NewGrp.Find(i, 1, Ky, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                End If
            Loop
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstNewPgrp_SelectedIndexChanged ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the second ^-field of the chosen subgroup entry as a key. It lists AllPrg rows whose
    ''' column 2 matches, each as column 0 padded with 80 spaces, then ^ and column 1.
    ''' </summary>
    Private Sub lstNewSGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNewSGrp.SelectedIndexChanged
        If Not (Me.Created) Then Exit Sub
        Try
            Dim i As Integer
            Dim ky As String = field(lstNewSGrp.Text, "^", 2)
            lstAdvSub.Items.Clear()
            i = -1
            i = AllPrg.Find(0, 2, ky, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
            If i >= 0 Then
                Do While i >= 0
                    ' InList skips an entry already added, so rows repeating the same column 0 and
                    ' 1 values appear once.
                    If Not InList(lstAdvSub, AllPrg(i, 0) & Space(80) & "^" & AllPrg(i, 1), False) Then
                        lstAdvSub.Items.Add(AllPrg(i, 0) & Space(80) & "^" & AllPrg(i, 1))
                    End If
                    i += 1
                    ' Searches again only while the next index is still inside the array, ending
                    ' the loop otherwise.
                    If i <= AllPrg.UpperBound(1) Then
                        i = AllPrg.Find(i, 2, ky, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    Else
                        i = -1
                    End If
                Loop
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstNewSGrp_SelectedIndexChanged ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' While LoadGRP is set, selection changes do not reload the subgroups through LoadSubGrp.
    ''' </summary>
    Private Sub lstProdGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProdGrp.SelectedIndexChanged
        If Not (Me.Created) Then Exit Sub
        Try
            If LoadGRP Then Exit Sub
            LoadSubGrp()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstProdGrp_SelectedIndexChanged ERROR - " & ex.Message)
        End Try
    End Sub

    Private Sub lstSubGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubGrp.SelectedIndexChanged
        If Not (Me.Created) Then Exit Sub
        Try
            ' GetPrgGrp runs only when a subgroup is selected and the list's Tag is empty. Any
            ' non-empty Tag suppresses it.
            If lstSubGrp.SelectedIndex < 0 Then Exit Sub
            If lstSubGrp.Tag <> String.Empty Then Exit Sub
            GetPrgGrp()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("lstSubGrp_SelectedIndexChanged ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Entering product mode shows the group, subgroup and sort controls, hides the supplier picker
    ''' and resets both counters to 0. PrefAr is emptied to no rows and columns 0 to 6, the grid is
    ''' redrawn from it, and the Display button is enabled.
    ''' </summary>
    Private Sub optProd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optProd.CheckedChanged
        If Not (Me.Created) Then Exit Sub
        Try
            If optProd.Checked Then
                lblProductGroup.Visible = True
                cmbPrgGrp.Visible = True
                lblSubGroup.Visible = True
                cmbSubGroup.Visible = True
                cmbSortBy.Visible = True
                lblSortby.Visible = False
                cmbSupp.Visible = False
                lblRecFnd.Text = "Records found : 0"
                lblSecUsed.Text = "Total sections used : 0"
                PrefAr.Clear()
                PrefAr.ReDim(0, -1, 0, 6)
                UpdateTdbGrid(grdPref, PrefAr)
                grdPref.Refresh()
                SetRow(grdPref, 0, False, False)
                CmdDisplay.Enabled = True
                lstSupp.Visible = False
                txtSupp.Visible = False
                lblSortby.Text = "Sort by"
                ' The base Top is captured only once, so switching modes repeatedly keeps the
                ' label 2 below its first position. Left is set to a fixed 568.
                If Not lblSortbyBaseTop.HasValue Then lblSortbyBaseTop = lblSortby.Top
                lblSortby.Top = lblSortbyBaseTop.Value + 2
                lblSortby.Left = 568
                lblSortby.Visible = True
                SetGrid(False)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("optProd_CheckedChanged ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Entering supplier mode empties PrefAr and the grid in the same way, then disables the
    ''' Display button. The export button is shown only when SYBEMEXCode is "EPS", and ShowSupp is
    ''' called last.
    ''' </summary>
    Private Sub optSupp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSupp.CheckedChanged
        If Not (Me.Created) Then Exit Sub
        Try
            If optSupp.Checked Then
                PrefAr.Clear()
                PrefAr.ReDim(0, -1, 0, 6)
                UpdateTdbGrid(grdPref, PrefAr)
                grdPref.Refresh()
                SetRow(grdPref, 0, False, False)
                CmdDisplay.Enabled = False
                If SYBEMEXCode = "EPS" Then
                    cmdExport.Visible = True
                End If
                ShowSupp()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("optSupp_CheckedChanged ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Text boxes get the same highlight as the lists, but the text colour changes without bolding.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupNew.Enter, txtNewSubGrp.Enter
        Try
            sender.BackColor = Tab_On
            If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                sender.ForeColor = Color.White
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("txt_Enter ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of txt_Enter.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroupNew.Leave, txtNewSubGrp.Leave
        Try
            sender.BackColor = Tab_Off
            If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                sender.ForeColor = Color.Black
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("txt_Leave ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens lstSupp over txtSupp as a drop-down at the TwipIt(6885) height. Because the height
    ''' already matches, the next pick by mouse commits at once instead of just expanding the list.
    ''' </summary>
    Private Sub txtSupp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp.Click
        Try
            lstSupp.Visible = True
            lstSupp.Height = CInt(TwipIt(6885))
            lstSupp.Left = txtSupp.Left
            lstSupp.Top = txtSupp.Top
            lstSupp.BringToFront()
            lstSupp.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("txtSupp_Click ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one grid style per background and foreground pair, named "CustomStyle" plus both
    ''' colour names. For example, Red on White is created as "CustomStyleRedWhite" on the first
    ''' call and reused on later calls. If anything fails, the grid's Normal style is returned
    ''' instead.
    ''' </summary>
    Private Function GetCustomStyle(ByVal backColor As Color, ByVal foreColor As Color) As CellStyle
        Try
            If Not grdPref.Styles.Contains("CustomStyle" & backColor.Name & foreColor.Name) Then
                ' The new color combination, create a new style.
                Dim newStyle As C1.Win.C1FlexGrid.CellStyle
                newStyle = grdPref.Styles.Add("CustomStyle" & backColor.Name & foreColor.Name)
                newStyle.BackColor = backColor
                newStyle.ForeColor = foreColor
            End If

            ' Return the new style.
            Return grdPref.Styles("CustomStyle" & backColor.Name & foreColor.Name)
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            GetCustomStyle = grdPref.Styles.Normal
            WriteAClog("GetCustomStyle ERROR - " & ex.Message)
        End Try
    End Function

End Class
End Namespace
