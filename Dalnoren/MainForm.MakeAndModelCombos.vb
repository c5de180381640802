' Option Compare Text makes every string "=" and "<>" in this file case-insensitive, including the
' matches on SYBEMEXCode, grid column 57 and the make and model texts. The file holds the main
' form's handlers for the sixteen filter combos, the make and model combos and the program-group
' and vehicle-model combos, plus a helper that marks and re-sorts parts grid rows. Combos get
' Tab_On on Enter or DropDown and Tab_Off on Leave. Each make or model level keeps its last
' committed text in a Cur* field. A change at one level clears every level below it, and Leave
' refetches the next level only when the text differs from that field. Every handler sends
' exceptions to E7000 with the module and method name.
Option Compare Text

Imports System.Math
Imports System.Drawing.Bitmap
Imports C1.Win.TrueDBGrid
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.FileIO
Imports SNet = System.Net

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks rows whose column 57 equals VrmC.IndVal by putting "X" in front of their sort column,
    ''' then re-sorts and reloads tdbParts. Only one source array is used: ResGrd when UseRes is
    ''' set, else TmpGrd when FiltArray is set, else PrtGrd. The marks stay in the array, so each
    ''' call adds another "X" to rows that match again.
    ''' </summary>
    Private Sub cmdIndval()
        Try
            ' Nothing runs unless all three flags hold and IndVal is non-empty, so an empty IndVal
            ' can never match empty column-57 cells.
            If UseIndVal And AdlLine And VrmC.IndVal <> String.Empty Then
                Dim I As Integer, Ix As Integer
                If UseRes Then
                    For I = 0 To ResGrd.UpperBound(1)
                        If ResGrd(I, 57) = VrmC.IndVal Then
                            ' The sort column is 39, or 44 when RunLarge is set. The QuickSort
                            ' below must use the same column, or the prefix would have no effect
                            ' on row order.
                            Ix = 39
                            If RunLarge Then Ix = 44
                            ' A marked key "ABC" becomes "XABC", so the ascending string sort
                            ' places that row as if its key began with X.
                            ResGrd(I, Ix) = "X" & ResGrd(I, Ix)
                        End If
                    Next I
                    ' Sorts every row from the lower to the upper bound of dimension 1 as strings,
                    ' so numeric-looking keys compare character by character.
                    If RunLarge Then
                        ResGrd.QuickSort(ResGrd.LowerBound(1), ResGrd.UpperBound(1), 44, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    Else
                        ResGrd.QuickSort(ResGrd.LowerBound(1), ResGrd.UpperBound(1), 39, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    End If
                    ' Pushes the re-ordered array into the visible parts grid.
                    UpdateTdbGrid(tdbParts, ResGrd)
                ElseIf FiltArray Then
                    For I = 0 To TmpGrd.UpperBound(1)
                        If TmpGrd(I, 57) = VrmC.IndVal Then
                            Ix = 39
                            If RunLarge Then Ix = 44
                            TmpGrd(I, Ix) = "X" & TmpGrd(I, Ix)
                        End If
                    Next I
                    If RunLarge Then
                        TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), 44, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    Else
                        TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), 39, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    End If
                    UpdateTdbGrid(tdbParts, TmpGrd)
                Else
                    For I = 0 To PrtGrd.UpperBound(1)
                        If PrtGrd(I, 57) = VrmC.IndVal Then
                            Ix = 39
                            If RunLarge Then Ix = 44
                            PrtGrd(I, Ix) = "X" & PrtGrd(I, Ix)
                        End If
                    Next I
                    If RunLarge Then
                        PrtGrd.QuickSort(PrtGrd.LowerBound(1), PrtGrd.UpperBound(1), 44, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    Else
                        PrtGrd.QuickSort(PrtGrd.LowerBound(1), PrtGrd.UpperBound(1), 39, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    End If
                    UpdateTdbGrid(tdbParts, PrtGrd)
                End If
                ' The RunLarge layout also fixes the vehicle grid height after the reload.
                If RunLarge Then VRMGrid.Height = 407
                ' Selects and shows row 0 only when the grid has rows, because SetRow on an empty
                ' grid has no row to target.
                If tdbParts.Rows.Count >= 1 Then
                    SetRow(tdbParts, 0, True, True)
                    tdbParts.Col = 0
                End If
                ' Focusing a disabled grid would be ignored, so focus is only moved when the grid
                ' is enabled.
                If tdbParts.Enabled Then tdbParts.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbFilter_Enter(sender As System.Object, e As System.EventArgs) Handles cmbFilter0.Enter, cmbFilter1.Enter, cmbFilter2.Enter, _
     cmbFilter3.Enter, cmbFilter4.Enter, cmbFilter5.Enter, cmbFilter6.Enter, _
     cmbFilter7.Enter, cmbFilter8.Enter, cmbFilter9.Enter, cmbFilter10.Enter, _
     cmbFilter11.Enter, cmbFilter12.Enter, cmbFilter13.Enter, cmbFilter14.Enter, cmbFilter15.Enter
        Try
            ' sender is typed Object, so BackColor is set through late binding on whichever filter
            ' combo raised Enter.
            sender.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Widens the list before it opens so the longest item fits. Width only ever grows here, and
    ''' DropDownClosed or Leave sets it back to the grid column width.
    ''' </summary>
    Private Sub cmbFilter_DropDown(sender As System.Object, e As System.EventArgs) Handles cmbFilter0.DropDown, cmbFilter1.DropDown, cmbFilter2.DropDown, _
     cmbFilter3.DropDown, cmbFilter4.DropDown, cmbFilter5.DropDown, cmbFilter6.DropDown, _
     cmbFilter7.DropDown, cmbFilter8.DropDown, cmbFilter9.DropDown, cmbFilter10.DropDown, _
     cmbFilter11.DropDown, cmbFilter12.DropDown, cmbFilter13.DropDown, cmbFilter14.DropDown, cmbFilter15.DropDown
        Dim Wid As Integer

        Try
            Dim Cbo As ComboBox
            Cbo = CType(sender, ComboBox)
            Wid = Cbo.Width
            ' Both codes turn the text white while the list is open; DropDownClosed and Leave set
            ' it back to black.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then Cbo.ForeColor = Color.White
            ' Left(…,5) also matches UPARTE and any longer code starting with UPART. With
            ' RunPrileriaOwnData set, those codes exit before any widening, though the white text
            ' from the line above is already applied.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData Then Exit Sub
            If Cbo.Items.Count = 0 Then Exit Sub
            ' Label2 serves as a measuring tool: it is filled with every item on its own line and
            ' auto-sized, so its width becomes that of the widest item.
            Label2.Text = String.Empty
            For J As Integer = 0 To Cbo.Items.Count - 1
                Label2.Text = Label2.Text & Trim(Cbo.Items(J)) & vbCrLf
            Next
            Label2.AutoSize = True
            Label2.Left = 150
            If Cbo Is cmbFilter5 Then
                ' The combo is widened to the measured width plus 22. For example, a 140-wide
                ' label makes a combo narrower than 162 become 162.
                If Cbo.Width < Label2.Width + 22 Then
                    Cbo.Width = Label2.Width + 22
                    ' Filter 5 is also moved to x=707 when widened. DropDownClosed puts it back
                    ' against filter 4.
                    Cbo.Left = 707
                End If
            Else
                If Cbo.Width < Label2.Width + 22 Then Cbo.Width = Label2.Width + 22
            End If
            ' Brings the combo to the front so the widened box draws over its neighbouring filter
            ' combos.
            Cbo.BringToFront()
        Catch EX As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, EX, "", False)
        End Try
    End Sub

    Private Sub cmbFilter_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbFilter0.KeyDown, cmbFilter1.KeyDown, _
     cmbFilter2.KeyDown, cmbFilter3.KeyDown, cmbFilter4.KeyDown, cmbFilter5.KeyDown, cmbFilter6.KeyDown, _
     cmbFilter7.KeyDown, cmbFilter8.KeyDown, cmbFilter9.KeyDown, cmbFilter10.KeyDown, _
     cmbFilter11.KeyDown, cmbFilter12.KeyDown, cmbFilter13.KeyDown, cmbFilter14.KeyDown, cmbFilter15.KeyDown
        Try
            ' Up and Down clear the current selection, so arrow keys do not silently step through
            ' filter values.
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then sender.SelectedIndex = -1
        Catch EX As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, EX, "", False)
        End Try
    End Sub

    Private Sub cmbFilter_DropDownClosed(sender As System.Object, e As System.EventArgs) Handles cmbFilter0.DropDownClosed, cmbFilter1.DropDownClosed, _
      cmbFilter2.DropDownClosed, cmbFilter3.DropDownClosed, cmbFilter4.DropDownClosed, _
      cmbFilter5.DropDownClosed, cmbFilter6.DropDownClosed, cmbFilter7.DropDownClosed, _
      cmbFilter8.DropDownClosed, cmbFilter9.DropDownClosed, cmbFilter10.DropDownClosed, _
      cmbFilter11.DropDownClosed, cmbFilter12.DropDownClosed, cmbFilter13.DropDownClosed, _
      cmbFilter14.DropDownClosed, cmbFilter15.DropDownClosed

        Try
            ' "cmbFilter" is nine characters, so Mid from position 10 yields the numeric suffix.
            ' For example, cmbFilter12 gives "12", so Ix is 12.
            Dim Ix As Integer = Int(Val(Mid(sender.Name, 10)))
            ' Maps each filter to the grid column it sits over: filters 0–3 use the same index,
            ' 4–13 use Ix+2 (4→6, 13→15), and 14–15 use Ix+33 (14→47, 15→48). The +1 overlaps
            ' neighbouring borders.
            If Ix < 4 Then
                cmbFilter(Ix).Width = tdbParts.Cols(Ix).Width + 1
            Else
                cmbFilter(Ix).Width = tdbParts.Cols(Ix + 2).Width + 1
                ' For 14 and 15 the line above has already read column Ix+2 (16 or 17), so the
                ' grid must have those columns as well.
                If Ix >= 14 Then
                    cmbFilter(Ix).Width = tdbParts.Cols(Ix + 33).Width + 1
                End If
            End If
            ' Re-docks filter 5 against filter 4's right edge with a one-pixel overlap, undoing
            ' the move to x=707 made in DropDown.
            If Ix = 5 Then cmbFilter(Ix).Left = cmbFilter(Ix - 1).Left + cmbFilter(Ix - 1).Width - 1
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbFilter(Ix).ForeColor = System.Drawing.Color.Black
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbFilter_Leave(sender As System.Object, e As System.EventArgs) Handles cmbFilter0.Leave, cmbFilter1.Leave, cmbFilter2.Leave, _
     cmbFilter3.Leave, cmbFilter4.Leave, cmbFilter5.Leave, cmbFilter6.Leave, cmbFilter7.Leave, _
     cmbFilter8.Leave, cmbFilter9.Leave, cmbFilter10.Leave, cmbFilter11.Leave, _
     cmbFilter12.Leave, cmbFilter13.Leave, cmbFilter14.Leave, cmbFilter15.Leave

        Try
            ' Recovers the filter index from the control name, as in DropDownClosed.
            Dim Ix As Integer = Int(Val(Mid(sender.Name, 10)))
            ' For UPART-prefixed codes with RunPrileriaOwnData, leaving changes nothing, matching
            ' the early exit in DropDown.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData Then Exit Sub
            ' If focus leaves while the list is still open, the close handler is called directly
            ' so the width and position are restored anyway.
            If cmbFilter(Ix).DroppedDown Then cmbFilter_DropDownClosed(cmbFilter(Ix), New EventArgs)
            cmbFilter(Ix).BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbFilter(Ix).ForeColor = System.Drawing.Color.Black
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbGLab_DropDown(sender As System.Object, e As System.EventArgs) Handles cmbGLab.DropDown
        Try
            cmbGLab.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbGLab_Enter(sender As System.Object, e As System.EventArgs) Handles cmbGLab.Enter
        Try
            cmbGLab.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbGLab_Leave(sender As System.Object, e As System.EventArgs) Handles cmbGLab.Leave
        Try
            cmbGLab.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMake_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMake.SelectedIndexChanged
        Dim Found As Boolean
        Try
            If Not Created Then Exit Sub
            ' A make change is ignored while a vehicle entry is shown but no make has been
            ' committed yet.
            If cmbVrmLast.Text <> String.Empty And CurMake = String.Empty Then Exit Sub
            ' Only a make that differs from the committed one clears anything; selecting the same
            ' make again leaves everything in place.
            If cmbMake.Text <> CurMake Then 'We changed the Make
                Found = False
                ' Keeps the current vehicle entry only if some VrmAr item has field 1 equal to the
                ' text before the first "-" in cmbVrmLast and field 2 equal to the new make. Both
                ' fields are split on "^".
                If Trim(cmbVrmLast.Text) <> String.Empty Then
                    For I As Integer = 0 To UBound(VrmAr)
                        If Field(VrmAr(I), "^", 1) = Trim(Field(cmbVrmLast.Text, "-", 1)) AndAlso _
                         Field(VrmAr(I), "^", 2) = cmbMake.Text Then
                            Found = True
                            Exit For
                        End If
                    Next
                End If
                If Not Found Then
                    ' No item matched, so the vehicle entry and the multi-list are cleared because
                    ' they belong to the old make.
                    cmbVrmLast.SelectedIndex = -1 'No Make
                    lstMulti.Items.Clear()
                End If
                ' Clears CurMake and every lower level, together with their lists. An empty
                ' CurMake makes the next Leave see a change and call GetModel.
                CurMake = String.Empty
                cmbMod.Items.Clear()
                CurModel = String.Empty
                cmbSubMod.Items.Clear()
                CurSMod = String.Empty
                cmbEng.Items.Clear()
                lstSelEng.Items.Clear()
                CurEng = String.Empty
                cmbYear.Items.Clear()
                CurYear = String.Empty
                CurFuel = String.Empty
                ' Hides the vehicle grid and its related commands, since their contents no longer
                ' match the make.
                VRMGrid.Visible = False
                cmdMoreVRM.Visible = False
                mnuVRMq.Enabled = False
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The combo's own list is replaced by the frmSel panel. cmbMake is hidden and the make, model,
    ''' sub-model, engine and year lists are shown and sized to the form.
    ''' </summary>
    Private Sub cmbMake_DropDown(sender As System.Object, e As System.EventArgs) Handles cmbMake.DropDown
        Dim Ctl As Control
        Try
            cmbMake.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                ' SetFontBold takes a Control, so the combo is passed as one and the result is
                ' assigned back to cmbMake.
                Ctl = CType(cmbMake, Control)
                SetFontBold(Ctl, True)
                cmbMake = CType(Ctl, ComboBox)
            End If
            ' Clearing every Cur* level forces Leave and the later levels to refetch, whatever is
            ' picked in the panel.
            CurMake = String.Empty
            CurModel = String.Empty
            CurSMod = String.Empty
            CurEng = String.Empty
            CurYear = String.Empty
            cmbMake.Visible = False
            frmSel.Left = 1
            frmSel.Top = 34
            ' The panel height follows the form height, and each list fills the panel minus a
            ' TwipIt margin. The year list gets a larger margin than the other lists.
            frmSel.Height = Height - 125
            frmSel.Visible = True
            frmSel.BringToFront()
            lstSelYear.Visible = True
            lstSelEng.Visible = True
            lstSelSmod.Visible = True
            lstSelMod.Visible = True
            lstSelMake.Visible = True
            lstSelEng.Items.Clear()
            lstSelMake.Height = CInt(frmSel.Height - TwipIt(230))
            lstSelMod.Height = CInt(frmSel.Height - TwipIt(230))
            lstSelSmod.Height = CInt(frmSel.Height - TwipIt(230))
            lstSelEng.Height = CInt(frmSel.Height - TwipIt(230))
            lstSelYear.Height = CInt(frmSel.Height - TwipIt(480))
            txtYr.Visible = True

            lstSelMake.Focus()
            ' Clears the make selection and the model list so no earlier pick stays highlighted.
            lstSelMake.SelectedIndex = -1
            lstSelMod.Items.Clear()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMake_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMake.Enter
        Dim Ctl As Control
        Try
            If Not Created Then Exit Sub
            cmbMake.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                Ctl = CType(cmbMake, Control)
                SetFontBold(Ctl, True)
                cmbMake = CType(Ctl, ComboBox)
            End If
            ' The panel opens on Enter only when no vehicle entry is shown and no form named
            ' frmBuyersGuide is open. Unlike DropDown, it leaves cmbMake visible and keeps the
            ' Cur* values.
            If Trim(cmbVrmLast.Text) = String.Empty AndAlso FindFormByName("frmBuyersGuide") Is Nothing Then
                frmSel.Left = 1
                frmSel.Top = 34
                frmSel.BringToFront()
                frmSel.Visible = True
                frmSel.Height = Height - 125
                lstSelMake.Height = CInt(frmSel.Height - TwipIt(230))
                lstSelMod.Height = CInt(frmSel.Height - TwipIt(230))
                lstSelSmod.Height = CInt(frmSel.Height - TwipIt(230))
                lstSelEng.Height = CInt(frmSel.Height - TwipIt(230))
                lstSelYear.Height = CInt(frmSel.Height - TwipIt(480))
                lstSelMake.Focus()
                lstSelMake.SelectedIndex = -1
                lstSelMod.Items.Clear()

            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMake_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMake.Leave
        Dim Ctl As Control
        Try
            cmbMake.BackColor = Tab_Off
            ' The check must come before CurMake is updated, or a change would never be seen. For
            ' example, with CurMake empty after DropDown, any text triggers GetModel.
            If cmbMake.Text <> CurMake Then GetModel()
            CurMake = cmbMake.Text
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                Ctl = CType(cmbMake, Control)
                SetFontBold(Ctl, False)
                cmbMake = CType(Ctl, ComboBox)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMod_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMod.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            ' A model change clears the sub-model, engine, year and fuel levels and their
            ' selection lists. The make and the model list are kept.
            If cmbMod.Text <> CurModel Then
                cmbSubMod.Items.Clear()
                CurSMod = String.Empty
                cmbEng.Items.Clear()
                lstSelEng.Items.Clear()
                CurEng = String.Empty
                cmbYear.Items.Clear()
                lstSelYear.Items.Clear()
                CurYear = String.Empty
                CurFuel = String.Empty
                lstSelSmod.Text = ""
                lstSelEng.Text = ""
                lstSelYear.Text = ""
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMod_DropDown(sender As System.Object, e As System.EventArgs) Handles cmbMod.DropDown
        Try
            cmbMod.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbMod.ForeColor = System.Drawing.Color.White
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMod_Enter(sender As System.Object, e As System.EventArgs) Handles cmbMod.Enter
        Try
            cmbMod.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbMod_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMod.Leave
        Try
            cmbMod.BackColor = Tab_Off
            ' As with the make, GetSubModel runs only for a changed text, and CurModel is recorded
            ' afterwards.
            If cmbMod.Text <> CurModel Then GetSubModel()
            CurModel = cmbMod.Text

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbMod.ForeColor = System.Drawing.Color.Black
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPrgGrp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPrgGrp.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            ' A new program group empties the sub-group combo so no entries from the previous
            ' group remain.
            cmbSubGrp.Items.Clear()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPrgGrp_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrgGrp.DropDown
        Try
            cmbPrgGrp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPrgGrp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrgGrp.Enter
        Try
            cmbPrgGrp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVRMMod_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbVRMMod.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            Dim I As Integer, J As Integer
            I = 0 : J = 0
            ' Rebuilds cmbVRMMod2 and TmpX from the VrmAr items whose field 2 matches the chosen
            ' make, or from every item when "(All)" is chosen.
            cmbVRMMod2.Items.Clear()
            cmbVRMMod2.Items.Add("(All)")
            ' Row 0 of TmpX stays an empty placeholder and matches fill rows 1..J, each with
            ' columns 0–2 taken from fields 1–3 of the item.
            TmpX.Clear() : TmpX.ReDim(0, 0, 0, 2) : TmpX(0, 0) = String.Empty
            For I = 0 To UBound(VrmAr)
                If UCase(Field(VrmAr(I), "^", 2)) = UCase(cmbVRMMod.Text) Or cmbVRMMod.Text = "(All)" Then
                    J += 1
                    ' TmpX is re-dimensioned to J rows for each match. For example, three matches
                    ' leave J=3 and rows 0..3.
                    TmpX.ReDim(0, J, 0, 2)
                    TmpX(J, 0) = Field(VrmAr(I), "^", 1)
                    TmpX(J, 1) = Field(VrmAr(I), "^", 2)
                    TmpX(J, 2) = Field(VrmAr(I), "^", 3)
                    ' Adds each distinct field-3 value to the second combo only once, after its
                    ' "(All)" entry.
                    If Not InList(cmbVRMMod2, TmpX(J, 2), False) Then cmbVRMMod2.Items.Add(TmpX(J, 2))
                End If
            Next
            UpdateTdbGrid(tdbVRM, TmpX)
            ' An upper bound of 1 or more means at least one match, so row 1, the first real
            ' match, is selected rather than the empty row 0.
            If TmpX.UpperBound(1) >= 1 Then SetRow(tdbVRM, 1, True, True)
            tdbVRM.Visible = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
