' Event handlers for the list boxes and combos on the main form that pick a report company, a
' program group and a sub group. Choosing an item in lstGComp fills lstGCompS with the matching
' rows of GlCmpArr. Selecting in lstGCompS, pressing Enter there, or double-clicking lstGComp on a
' "REP" form runs cmdRepNext_Click. lstMulti and lstPg look up program and sub group values in
' PrsGAr and apply them to lstPrgGrp and lstSubGrp through SetCombo, and lstMulti then runs
' CmdDisplay_Click. Several handlers return until the form's Created flag is set, and every
' handler sends exceptions to E7000 with ModuleName and the method name. Option Compare Text makes
' every "=" and "<>" string test below case-insensitive.
Option Compare Text
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1List
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Module Variables"
#End Region


#Region "lstGComp"
    ''' <summary>
    ''' The key is the second "^" field of the chosen company item. Each GlCmpArr row whose column 1
    ''' equals it adds one line: column 3, then 100 spaces, then "^" and column 2. The padding
    ''' pushes the code far to the right of the visible text, and field(...,"^",2) can still read it
    ''' back.
    ''' </summary>
    Private Sub lstGComp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstGComp.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            lstGCompS.Items.Clear()
            Dim curSel As Integer = -1
            ' Starts the search at row 0, looking for an equal string in column 1. A result of -1
            ' means no further match and ends the loop.
            curSel = GlCmpArr.Find(0, 1, field(lstGComp.Items(lstGComp.SelectedIndex), "^", 2), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
            While curSel <> -1
                lstGCompS.Items.Add(GlCmpArr(curSel, 3) & Space(100) & "^" & GlCmpArr(curSel, 2))
                ' Searches again from the row after the last match only while such a row exists.
                ' For example, with UpperBound(1) = 4 and a match on row 4, 5 > 4, so the loop
                ' ends without another Find.
                If curSel + 1 <= GlCmpArr.UpperBound(1) Then
                    curSel = GlCmpArr.Find(curSel + 1, 1, field(lstGComp.Items(lstGComp.SelectedIndex), "^", 2), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                Else
                    curSel = -1
                End If
            End While
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstGComp_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstGComp.MouseDoubleClick
        Try
            ' Acts only when lblType reads "REP"; with Option Compare Text, "rep" matches too.
            If lblType.Text = "REP" Then Call cmdRepNext_Click(cmdRepNext, New System.EventArgs)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstGComp_Enter(sender As Object, e As EventArgs) Handles lstGComp.Enter
        Try
            lstGComp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstGComp_Leave(sender As Object, e As EventArgs) Handles lstGComp.Leave
        Try
            lstGComp.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

#Region "lstGCompS"
    Private Sub lstGCompS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstGCompS.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub

            ' Each selection change in the sub-company list moves the report on at once, the same
            ' as pressing Enter or double-clicking.
            Call cmdRepNext_Click(cmdRepNext, New System.EventArgs)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstGCompS_Enter(sender As Object, e As EventArgs) Handles lstGCompS.Enter
        Try

            lstGCompS.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstGCompS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles lstGCompS.KeyPress
        Try
            ' Keys.Enter is 13, the same code Asc returns for a carriage-return key press.
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Replaces the typed character so the list does not also handle the Enter key
                ' itself.
                e.KeyChar = CChar(String.Empty)
                Call cmdRepNext_Click(cmdRepNext, New System.EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstGCompS_Leave(sender As Object, e As EventArgs) Handles lstGCompS.Leave
        Try
            lstGCompS.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

#Region "lstGitems"
    Private Sub lstGitems_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstGitems.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            ' Selecting an item in lstGitems removes it. The >= 0 test skips the call when nothing
            ' is selected.
            If lstGitems.SelectedIndex >= 0 Then lstGitems.Items.RemoveAt(lstGitems.SelectedIndex)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstGitems_Enter(sender As Object, e As EventArgs) Handles lstGitems.Enter
        Try
            lstGitems.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstGitems_Leave(sender As Object, e As EventArgs) Handles lstGitems.Leave
        Try
            lstGitems.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

#Region "lstGlassDer"
    Private Sub lstGlassDer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstGlassDer.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            ' Any non-blank choice hides the frmGlass panel; a blank item leaves it as it is.
            If lstGlassDer.Items(lstGlassDer.SelectedIndex) <> String.Empty Then
                frmGlass.Visible = False
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

#Region "lstMulti"
    Private Sub lstMulti_Enter(sender As Object, e As EventArgs) Handles lstMulti.Enter
        Try
            lstMulti.BackColor = Tab_On
            ' For the UPART and UPARTE codes, focus also turns the text white and bold;
            ' lstMulti_Leave undoes both.
            If Globals.SYBEMEXCode = "UPART" Or Globals.SYBEMEXCode = "UPARTE" Then
                lstMulti.ForeColor = Color.White
                SetFontBold(lstMulti, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstMulti_Leave(sender As Object, e As EventArgs) Handles lstMulti.Leave
        Try
            lstMulti.BackColor = Tab_Off
            If Globals.SYBEMEXCode = "UPART" Or Globals.SYBEMEXCode = "UPARTE" Then
                lstMulti.ForeColor = Color.Navy
                SetFontBold(lstMulti, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstMulti_MouseDown(sender As Object, e As MouseEventArgs) Handles lstMulti.MouseDown
        Try
            Dim Point As Integer
            If e.Button = MouseButtons.Right Then
                ' IndexFromPoint gives a negative index when the click is not over an item, so a
                ' right-click on empty space removes nothing.
                Point = lstMulti.IndexFromPoint(e.X, e.Y)
                If Not Point < 0 Then
                    lstMulti.Items.RemoveAt(Point)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    Private Sub lstMulti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstMulti.SelectedIndexChanged
        '25-10-00 Set the program group according to what is selected 
        '14-12-00 Added Filter code 
        Try
            Dim SSub As String = String.Empty
            Dim PrgGrpC As Long
            If Not Created Then Exit Sub
            ' Leaves when the list is empty or nothing is selected, before any label or list is
            ' cleared.
            If lstMulti.Items.Count = 0 Or lstMulti.SelectedIndex = -1 Then Exit Sub
            lblECPCust.Text = String.Empty
            ' For the ECPL, EPS and ECPLPL codes, lstSubGrp keeps its items, because the lookup
            ' below chooses the sub group from PrsGAr rather than from the item.
            If Not (SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL") Then
                lstSubGrp.Items.Clear()
            End If
            If lstMulti.Items.Count = 0 Then Exit Sub
            If lstMulti.SelectedIndex = -1 Then Exit Sub
            ' A blank item stops the handler after the label, and for other codes the sub group
            ' list, has already been cleared.
            If Trim(lstMulti.Items(lstMulti.SelectedIndex)) = String.Empty Then Exit Sub
            ' Filterrun stays True while every filter combo is cleared, then goes back to False.
            Filterrun = True
            For PrgGrpC = 0 To cmbFilter.Count - 1
                cmbFilter(PrgGrpC).SelectedIndex = -1
            Next
            Filterrun = False
            ShowMBut = False
            SSub = String.Empty
            Dim Sgrp As String
            Sgrp = String.Empty
            Dim SelID As Integer
            ' Finds the first PrsGAr row whose column 4 contains the second "^" field of the
            ' selected text. Column 0 gives the program group and column 2 the sub group. If no
            ' row matches, both stay empty and SetCombo gets empty values.
            If Globals.SYBEMEXCode = "ECPL" Or Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Then
                For SelID = 0 To PrsGAr.UpperBound(1)
                    If InStr(PrsGAr(SelID, 4), field(lstMulti.Text, "^", 2)) Then
                        SSub = PrsGAr(SelID, 2)
                        Sgrp = PrsGAr(SelID, 0)
                        Exit For
                    End If
                Next
                SetCombo(lstPrgGrp, Sgrp, False, False)

                ' Runs after the program group is set and before the sub group is chosen, so the
                ' sub group is matched against whatever lstSubGrp holds once that handler returns.
                lstPrgGrp_Leave(lstPrgGrp, New System.EventArgs)
                SetCombo(lstSubGrp, SSub, False, False)
            Else
                ' For other codes the item holds both values: second "^" field is the program
                ' group, first field (trimmed) the sub group. For example, "Brakes^BRK" sets
                ' program group "BRK" and sub group "Brakes".
                SetCombo(lstPrgGrp, field(lstMulti.Items(lstMulti.SelectedIndex), "^", 2), False, False)
                lstPrgGrp_Leave(lstPrgGrp, New System.EventArgs)
                SetCombo(lstSubGrp, Trim(field(lstMulti.Items(lstMulti.SelectedIndex), "^", 1)), False, False)
            End If

            ' MultiListClick is True and the list is disabled only for the duration of
            ' CmdDisplay_Click; both are restored after the display call returns.
            MultiListClick = True
            lstMulti.Enabled = False
            Call CmdDisplay_Click(cmdDisplay, New System.EventArgs)
            MultiListClick = False
            lstMulti.Enabled = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

    Private Sub lstPg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPg.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            Dim Prg As String
            Dim Sgp As String
            Dim PrgGrpC As Integer
            Prg = String.Empty
            Sgp = String.Empty
            Dim Sgrp As String
            Sgrp = String.Empty
            lstSg.Items.Clear()
            lstSubGrp.SelectedIndex = -1
            If lstPg.Items(lstPg.SelectedIndex) <> String.Empty Then
                ' The third "^" field is a program code. The second field, used below, is a sub
                ' group text.
                Prg = field(lstPg.Items(lstPg.SelectedIndex), "^", 3)
                'Need to setup a sub group as we have selected a program group
                If Trim(Prg) = String.Empty Then
                    ' With no program code, takes the first PrsGAr row whose column 3 contains the
                    ' item's second field, using column 0 as program and column 2 as sub group.
                    ' Sgrp stays empty on this path, so the block at the next If always runs
                    ' afterwards.
                    Sgp = field(lstPg.Items(lstPg.SelectedIndex), "^", 2)
                    For PrgGrpC = 0 To PrsGAr.UpperBound(1)
                        If InStr(UCase(PrsGAr(PrgGrpC, 3)), UCase(Sgp)) Then
                            Prg = PrsGAr(PrgGrpC, 0)
                            Sgp = PrsGAr(PrgGrpC, 2)
                            Exit For
                        End If
                    Next
                Else
                    'Put in sub group code
                    For PrgGrpC = 0 To PrsGAr.UpperBound(1)
                        ' With a program code, takes the first row whose column 4 contains it,
                        ' keeping column 0 in Sgrp and column 2 as the sub group.
                        If InStr(UCase(PrsGAr(PrgGrpC, 4)), UCase(Prg)) Then
                            Sgrp = PrsGAr(PrgGrpC, 0)
                            Sgp = PrsGAr(PrgGrpC, 2)
                            Exit For
                        End If
                    Next
                End If

                ' When Sgrp is still empty, the search is redone on the item's second field
                ' against column 3. A row with a non-empty column 4 is accepted only if it equals
                ' the item's third field. For example, with fields "FRONT" and "P1", a row "FRONT
                ' AXLE"/"P2" is skipped and a later row "FRONT" with an empty column 4 is taken.
                ' If no row matches, Prg stays empty and Sgp keeps the item's second field.
                If Trim(Sgrp) = String.Empty Then
                    Prg = String.Empty
                    Sgp = field(lstPg.Items(lstPg.SelectedIndex), "^", 2)
                    For PrgGrpC = 0 To PrsGAr.UpperBound(1)
                        'Check program against sub group
                        If InStr(UCase(PrsGAr(PrgGrpC, 3)), UCase(Sgp)) Then
                            Prg = PrsGAr(PrgGrpC, 0)
                            '17-01-01 Check sub group for a Program code 
                            If Trim(PrsGAr(PrgGrpC, 4)) <> String.Empty Then
                                If Not field(lstPg.Items(lstPg.SelectedIndex), "^", 3) = PrsGAr(PrgGrpC, 4) Then
                                    Continue For
                                End If
                                Sgp = PrsGAr(PrgGrpC, 2)
                                Exit For
                            Else
                                Sgp = PrsGAr(PrgGrpC, 2)
                                Exit For
                            End If
                        End If
                    Next
                Else
                    ' The column-4 match supplies the program group directly.
                    Prg = Sgrp
                End If
            End If
            ' Only non-empty values are applied, and the sub group only when lstSubGrp has items
            ' to choose from.
            If lstPg.Items.Count > 0 And Trim(Prg) <> String.Empty Then
                SetCombo(lstPrgGrp, Prg, False, False)
            End If
            If Trim(Sgp) <> String.Empty Then
                If lstSubGrp.Items.Count > 0 Then
                    SetCombo(lstSubGrp, Sgp, False, False)
                End If
            End If
            'Remove sub mod designator
            Dim LSub As String
            ' When the sub group did not take, scanning resumes one row past where the last loop
            ' stopped, matching column 3 against Sgp as it now stands. If that loop ran to its end
            ' without Exit For, PrgGrpC is already UpperBound(1) + 1 and this loop does nothing.
            If lstSubGrp.SelectedIndex = -1 Then
                For PrgGrpC = PrgGrpC + 1 To PrsGAr.UpperBound(1)
                    'Check program against sub group
                    If InStr(UCase(PrsGAr(PrgGrpC, 3)), UCase(Sgp)) Then
                        Prg = PrsGAr(PrgGrpC, 0)
                        '17-01-01 Check sub group for a Program code 
                        If Trim(PrsGAr(PrgGrpC, 4)) <> String.Empty Then
                            If Not field(lstPg.Items(lstPg.SelectedIndex), "^", 3) = PrsGAr(PrgGrpC, 4) Then
                                Continue For
                            End If
                            Sgp = PrsGAr(PrgGrpC, 2)
                            Exit For
                        Else
                            Sgp = PrsGAr(PrgGrpC, 2)
                            Exit For
                        End If
                    End If
                Next

                ' Takes the text after the first "-" in the upper-cased sub group: "ABC-X" gives
                ' "X", and a value with no "-" gives nothing, skipping the step.
                LSub = field(UCase(Sgp), "-", 2)
                If Trim(LSub) <> String.Empty Then
                    If lstSubGrp.SelectedIndex = -1 Then
                        For PrgGrpC = 0 To PrsGAr.UpperBound(1)
                            'Check program against sub group
                            If LSub = PrsGAr(PrgGrpC, 1) Then
                                Prg = PrsGAr(PrgGrpC, 0)
                                If UCase(Sgp) = PrsGAr(PrgGrpC, 3) Then
                                    Sgp = PrsGAr(PrgGrpC, 2)
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
                ' Applies the retried values under the same rules as the first attempt.
                If lstPg.Items.Count > 0 And Trim(Prg) <> String.Empty Then
                    SetCombo(lstPrgGrp, Prg, False, False)
                End If
                If Trim(Sgp) <> String.Empty Then
                    If lstSubGrp.Items.Count > 0 Then
                        SetCombo(lstSubGrp, Sgp, False, False)
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    Private Sub lstPg_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstPg.MouseDoubleClick
        Try
            ' Double-clicking a group accepts it the same way as the OK button.
            cmdOK_Click(cmdOk, New System.EventArgs)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstPrgGrp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles lstPrgGrp.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                lstSubGrp.Focus()
                ' Enter moves focus to the sub group list. If a sub group was already selected,
                ' the selection goes back to the first item; with no selection, none is made.
                If lstSubGrp.SelectedIndex >= 0 Then lstSubGrp.SelectedIndex = 0
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#Region "cmbSubGrp"
    Private Sub cmbSubgrp_DropDown(sender As Object, e As EventArgs) Handles cmbSubGrp.DropDown
        Try
            ' Highlights the sub group combo while its list is open, the same colour used on
            ' Enter.
            cmbSubGrp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSubgrp_Enter(sender As Object, e As EventArgs) Handles cmbSubGrp.Enter
        Try
            cmbSubGrp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

#Region "cmbSubMod"
    Private Sub cmbSubMod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSubMod.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            'If we are changing from one sub module to another then clear off the other fields to ensure that they are clear
            If cmbSubMod.Text <> Globals.CurSMod Then
                cmbEng.Items.Clear()
                lstSelEng.Items.Clear()
                cmbYear.Items.Clear()
                Globals.CurEng = String.Empty
                Globals.CurYear = String.Empty
                Globals.CurFuel = String.Empty
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSubMod_DropDown(sender As Object, e As EventArgs) Handles cmbSubMod.DropDown
        Try
            cmbSubMod.BackColor = Tab_On
            ' For the UPART and UPARTE codes the open combo also shows white text, but unlike
            ' lstMulti its font weight is left alone.
            If Globals.SYBEMEXCode = "UPART" Or Globals.SYBEMEXCode = "UPARTE" Then
                cmbSubMod.ForeColor = Color.White
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

End Class
End Namespace
