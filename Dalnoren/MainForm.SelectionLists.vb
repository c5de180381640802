' Handles the events of the vehicle picker lists (model, sub-model, year, plus the leave handler
' of the make list), the group and subgroup lists, the supplier list on the parts screen, and
' several popup menu items. A vehicle pick is copied into its matching combo with SetCombo, read
' back into a Cur* field, and then the next level is loaded through GetSubModel or GetEng. Focus
' handlers swap Tab_On and Tab_Off back colors, and when SYBEMEXCode is "UPART" or "UPARTE" they
' also switch white/bold and dark/normal text. Option Compare Text makes those code checks
' case-insensitive. Shared form flags steer the flow: Created gates the selection handlers, LstYRk
' holds off year commits while a key is down, MouseDN lets a supplier pick commit only after a
' press on the expanded list, and AskVehChange is cleared whenever frmSel is hidden.
Option Compare Text

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Module Level Vars"

#End Region

#Region "Vehicle List Box Events"

    ''' <summary>
    ''' Restores the unfocused look and clears LstS. The color and bold reset only applies for the
    ''' UPART codes.
    ''' </summary>
    Private Sub lstSelMake_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelMake.Leave
        Try

            lstSelMake.BackColor = Tab_Off

            LstS = ""

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelMake.ForeColor = Color.Black
                SetFontBold(lstSelMake, False)
            End If

        Catch ex As Exception
            ' Every handler in this class reports through E7000, passing ModuleName joined to the
            ' running method's name from reflection, so a failure is logged instead of escaping
            ' the event.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub
    ''' <summary>
    ''' Marks the model list as focused. Under the UPART codes it also shows white bold text, which
    ''' lstSelMod_Leave reverses.
    ''' </summary>
    Private Sub lstSelMod_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelMod.Enter
        Try

            lstSelMod.BackColor = Tab_On

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelMod.ForeColor = Color.White
                SetFontBold(lstSelMod, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Created is false until the form's handle exists, so selection changes raised while the lists
    ''' are filled during construction are ignored. CurModel is read back from cmbMod rather than
    ''' from the list, so it holds whatever text the combo ends up showing after SetCombo.
    ''' </summary>
    Private Sub lstSelMod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelMod.SelectedIndexChanged

        If Not Created Then Exit Sub

        Try
            SetCombo(cmbMod, lstSelMod.Text, False, False)
            CurModel = cmbMod.Text

            GetSubModel()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click only closes the picker. The model was already applied by the
    ''' SelectedIndexChanged that the first click raised.
    ''' </summary>
    Private Sub lstSelMod_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSelMod.MouseDoubleClick
        Try
            frmSel.Visible = False
            AskVehChange = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstSelMod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstSelMod.KeyPress
        Try
            ' When sub-models exist, Enter is ignored here so the user goes on to the sub-model
            ' list. Only a model with no sub-models can close the picker from this list.
            If lstSelSmod.Items.Count > 0 Then Exit Sub
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Keys.Enter and the carriage-return character are both 13. Zeroing KeyChar
                ' consumes the key so the list does no further processing of it.
                e.KeyChar = ChrW(0)
                frmSel.Visible = False
                AskVehChange = False
                cmbEng.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub


    Private Sub lstSelMod_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelMod.Leave
        Try

            lstSelMod.BackColor = Tab_Off

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelMod.ForeColor = Color.Black
                SetFontBold(lstSelMod, False)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub


    Private Sub lstSelSmod_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelSmod.Enter
        Try

            lstSelSmod.BackColor = Tab_On

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelSmod.ForeColor = Color.White
                SetFontBold(lstSelSmod, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Year and engine lists are cleared before the new sub-model is applied, so the old entries
    ''' never sit beside a new sub-model.
    ''' </summary>
    Private Sub lstSelSmod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelSmod.SelectedIndexChanged
        If Not Created Then Exit Sub

        Try
            lstSelYear.Items.Clear() 'This line and the line below moved here from below
            lstSelEng.Items.Clear() 'GetSubModel will add an empty row to the Eng listbox.  This caused speed problems

            ' The text is taken from Items(SelectedIndex). If the selection is cleared,
            ' SelectedIndex is -1, the indexer throws, and the exception ends in the Catch below.
            SetCombo(cmbSubMod, CStr(lstSelSmod.Items(lstSelSmod.SelectedIndex)), False, False)
            CurSMod = cmbSubMod.Text
            GetEng()


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelSmod_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSelSmod.MouseDoubleClick

        ' This will catch the double click event
        Try
            frmSel.Visible = False
            AskVehChange = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Unlike the model list, Enter here always closes the picker. It calls GetEng again even
    ''' though the selection change already loaded engines, then moves focus to the engine combo.
    ''' </summary>
    Private Sub lstSelSmod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstSelSmod.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                e.KeyChar = ChrW(0)
                frmSel.Visible = False
                AskVehChange = False
                GetEng()
                cmbEng.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelSmod_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelSmod.Leave
        Try
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelSmod.ForeColor = Color.Black
                SetFontBold(lstSelSmod, False)
            End If
            lstSelSmod.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelYear_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelYear.Enter

        Try
            lstSelYear.BackColor = Tab_On

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelYear.ForeColor = Color.White
                SetFontBold(lstSelYear, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' KeyDown and KeyUp bracket each key stroke with LstYRk. Arrow-key browsing therefore changes
    ''' the highlighted year without committing it. For example, Down sets LstYRk, the resulting
    ''' SelectedIndexChanged exits early, and KeyUp clears the flag.
    ''' </summary>
    Private Sub lstSelYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstSelYear.KeyDown
        Try
            LstYRk = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstSelYear.KeyPress
        Try
            ' Enter is the keyboard commit for the year. It clears LstYRk first, because the flag
            ' was set by this key's own KeyDown.
            If Asc(e.KeyChar) = Keys.Enter Then
                LstYRk = False
                e.KeyChar = ChrW(0)
                SetCombo(cmbYear, lstSelYear.Text, False, False)
                CurYear = cmbYear.Text
                frmSel.Visible = False
                AskVehChange = False
                'frmSel is made invisible above because when the DropYear_KeyPress event triggered frmSel to reappear.
                If Not (txtECPSC0.Enabled And txtECPSC0.Visible) Then
                    lstPrgGrp.Focus()
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelYear_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstSelYear.KeyUp
        Try
            LstYRk = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub


    Private Sub lstSelYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelYear.SelectedIndexChanged

        If Not Created Then Exit Sub

        Try
            ' True only while a key is held, so only mouse selections and programmatic changes
            ' commit the year through this path.
            If LstYRk = True Then
                Exit Sub
            End If
            SetCombo(cmbYear, lstSelYear.Text, False, False)
            CurYear = cmbYear.Text
            ' The back color is reset here because the picker closes and focus may move before the
            ' list's Leave handler runs.
            lstSelYear.BackColor = Tab_Off
            frmSel.Visible = False
            AskVehChange = False
            'frmSel is made invisible above because when the DropYear_KeyPress event triggered frmSel to reappear.
            If Not (txtECPSC0.Enabled And txtECPSC0.Visible) Then
                lstPrgGrp.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelYear.Leave
        Try

            lstSelYear.BackColor = Tab_Off

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelYear.ForeColor = Color.Black
                SetFontBold(lstSelYear, False)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub


#End Region

    ''' <summary>
    ''' Any change of selection in lstSg immediately runs the OK button handler, exactly as if OK
    ''' had been pressed.
    ''' </summary>
    Private Sub lstSg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstSg.SelectedIndexChanged
        If Not Created Then Exit Sub
        Try

            cmdOK_Click(cmdOk, New System.EventArgs)
            'Loads parts grid if supgroup is found

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' In OneClick mode a single selection adds the subgroup. Otherwise a double-click is needed. A
    ''' disabled cmdDisplay blocks only this single-click path, not double-click or Enter.
    ''' </summary>
    Private Sub lstSubGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubGrp.SelectedIndexChanged
        If Not Created Then Exit Sub
        Try
            If cmdDisplay.Enabled = False Then Exit Sub
            If OneClick Then
                cmdAddtoMulti_Click(cmdAddtoMulti, New System.EventArgs)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub lstSubGrp_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSubGrp.MouseDoubleClick
        Try
            ' Checks the opposite of the selection handler, so one gesture never adds the same
            ' subgroup twice.
            If Not OneClick Then
                cmdAddtoMulti_Click(cmdAddtoMulti, New System.EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub lstSubGrp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubGrp.Enter
        Try
            lstSubGrp.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSubGrp.ForeColor = Color.White
                SetFontBold(lstSubGrp, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSubGrp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstSubGrp.KeyPress
        Try
            ' Enter adds the subgroup in either OneClick mode. KeyChar is not cleared here, unlike
            ' the vehicle lists.
            If Asc(e.KeyChar) = Keys.Enter Then
                cmdAddtoMulti_Click(cmdAddtoMulti, New System.EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSubGrp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubGrp.Leave
        Try
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                ' This list goes back to a dark blue foreground (RGB 0, 51, 102) rather than the
                ' black used by the vehicle lists.
                lstSubGrp.ForeColor = Color.FromArgb(0, 51, 102)
                SetFontBold(lstSubGrp, False)
            End If

            lstSubGrp.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' lstSupplier acts as a drop-down. A height of 17 is its collapsed state, and Enter expands
    ''' it. A selection commits only when MouseDN was armed by a press on the expanded list, so
    ''' keyboard or programmatic changes leave the filter untouched.
    ''' </summary>
    Private Sub lstSupplier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSupplier.SelectedIndexChanged
        If Not Created Then Exit Sub

        Try
            If MouseDN Then

                MouseDN = False
                lstSupplier.Height = 17
                ' Committing collapses the list, places Frame9 above it, pushes the supplier into
                ' cmbFilter4, then moves the user to the parts grid.
                lstSupplier.Text = CStr(lstSupplier.Items(lstSupplier.SelectedIndex))
                Frame9.BringToFront()
                SetCombo(cmbFilter4, lstSupplier.Text, False, False)
                ' Row 1 is selected only when the grid has at least one row beyond its fixed rows.
                If tdbParts.Rows.Count >= tdbParts.Rows.Fixed + 1 Then SetRow(tdbParts, 1, False, False)
                If tdbParts.Enabled = False Then tdbParts.Enabled = True
                tdbParts.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSupplier_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSupplier.Enter
        Try
            MouseDN = False
            lstSupplier.BringToFront()
            ' The height fits every item plus 10 pixels, capped at 300. For example, 12 items of
            ' height 16 give 202, while 25 items would give 410 and are cut to 300.
            lstSupplier.Height = lstSupplier.Items.Count * lstSupplier.ItemHeight + 10
            If lstSupplier.Height > 300 Then lstSupplier.Height = 300
            lstSupplier.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub lstSupplier_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSupplier.Leave
        Try
            ' Leaving restacks Frame9 above the list and collapses it, whether or not a supplier
            ' was committed.
            Frame9.BringToFront()
            lstSupplier.BackColor = Tab_Off
            lstSupplier.Height = 17
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub lstSupplier_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSupplier.MouseDown
        Try
            ' A press on the collapsed list does not arm MouseDN, so it cannot commit a supplier.
            If lstSupplier.Height = 17 Then
                Exit Sub
            End If
            MouseDN = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


#Region "Popup Menu Events"

    ''' <summary>
    ''' Runs the distinct-value filter on the parts grid for the current supplier or for all
    ''' suppliers, without showing the distinct screen itself.
    ''' </summary>
    Private Sub SearchForSupplier(ByVal currentSupp As Boolean)

        'This code will call the show distinct screen and filter all of the parts by the supplier text that is currently hilighted.
        Try
            ' The grid needs at least two rows beyond the fixed rows. With one fixed row and a
            ' count of 2, the method returns without filtering.
            If tdbParts.Rows.Count <= tdbParts.Rows.Fixed + 1 Then
                Exit Sub
            End If

            ' An open frmShowDistinct is reused if one is found by name. Otherwise a new instance
            ' is created and linked back to this form through _MainForm.
            Dim xShowDistinct As frmShowDistinct = CType(Globals.FindFormByName("frmShowDistinct"), frmShowDistinct)
            If xShowDistinct Is Nothing Then
                xShowDistinct = New frmShowDistinct
                xShowDistinct._MainForm = Me
            End If
            ' SetChkAll is false in both branches. Only SetChkAllS differs: false for the current
            ' supplier and true for all suppliers.
            If currentSupp Then
                xShowDistinct.SetChkAllS = False
                xShowDistinct.SetChkAll = False
            Else
                xShowDistinct.SetChkAllS = True
                xShowDistinct.SetChkAll = False
            End If

            ' The Go handler is invoked directly, so the filter runs whether or not that form is
            ' shown.
            xShowDistinct.cmdGo_Click(xShowDistinct.cmdGo, New System.EventArgs)

            ' After filtering, the grid is scrolled to the top and row 1 is selected and processed
            ' through Click_tdbParts, so the detail areas match the first remaining part.
            tdbParts.TopRow = 0
            SetRow(tdbParts, 1, False, False)
            Call Click_tdbParts()
            tdbParts.Focus()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub mnuAllSupp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAllSupp.Click
        Try
            SearchForSupplier(False)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub mnuCatM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCatM.Click
        Try
            ' The dialog is shown modally, so this handler waits until it closes.
            Dim frmLog As New FrmLogDetails
            With frmLog
                .xWhichScreen = 2 'This is the catalog maintenance sceen 
                .xCatM = True
                .ShowDialog()
            End With
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub mnuCurrSupp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCurrSupp.Click
        Try
            SearchForSupplier(True)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    Private Sub mnudisc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudisc.Click
        Try
            Dim frmWN As New frmWhatsNew
            With frmWN
                .xWhichScreen = 13 ' This is the disclaimer screen
                .ShowDialog()
            End With
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    Private Sub mnuDistinct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDistinct.Click
        Try
            ' The distinct and drill-down menu items share DisplayShowDistinctScreen and differ
            ' only in the ScreenMode passed.
            Call DisplayShowDistinctScreen(frmShowDistinct.ScreenMode.ShowDistinct)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub mnuDrillDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDrillDown.Click
        Try
            Call DisplayShowDistinctScreen(frmShowDistinct.ScreenMode.PartNumberDifference)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub mnuECPResponse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuECPResponse.Click
        'This function will call the security screen.  If the user has adequate security settings and the log file is 
        ' activated, then they can append the log file with positve or negative responses.
        Try
            ' The security dialog is modal. The parts grid is re-enabled and refocused only after
            ' it closes.
            Dim frmSec As New FrmSecUpdate With {._MainForm = Me, .xWhichScreen = 1}
            frmSec.ShowDialog()
            If tdbParts.Enabled = False Then tdbParts.Enabled = True
            tdbParts.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub mnuExpandGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExpandGrid.Click
        'This function will toggle the row height and column text wordwrap that will allow for the user to display the 
        'description of the part more easily.
        Try
            ' Any default row height of 35 or more counts as expanded. For example, 20 becomes 40,
            ' and 40 returns to 20. A height of 30 set elsewhere would expand to 40.
            If tdbParts.Rows.DefaultSize >= 35 Then
                tdbParts.Rows.DefaultSize = 20
                For i As Integer = 0 To tdbParts.Cols.Count - 1
                    With tdbParts.Cols(i)
                        .StyleDisplay.WordWrap = False
                    End With
                Next
            Else
                tdbParts.Rows.DefaultSize = 40
                ' Rows 0 and 1 keep a display height of 20 while the other rows grow to 40. The
                ' count check makes sure Rows(1) exists before it is set.
                tdbParts.Rows(0).HeightDisplay = 20
                If tdbParts.Rows.Count >= 2 Then tdbParts.Rows(1).HeightDisplay = 20
                For i As Integer = 0 To tdbParts.Cols.Count - 1
                    With tdbParts.Cols(i)
                        .StyleDisplay.WordWrap = True
                    End With
                Next
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region

End Class
End Namespace
