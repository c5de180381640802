' Handles the form's setup, activation and keyboard shortcuts. The calling form pushes in values
' through write-only properties before the form is shown. Load then resets the grids and arrays,
' sets the caption and gives the grid focus, and Activated adjusts the option buttons for two
' codes. KeyDown maps keys to button clicks in one of three modes: group panel, SOther mode or
' normal. Option Compare Text makes every string "=" here case-insensitive, so a code of "eps"
' matches "EPS".
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart

Namespace Dalnoren
Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "            Internals"
    ''' <summary>
    ''' Write-only, so the calling form can hand over the main form reference, which is stored in
    ''' MForm, but cannot read it back through this property.
    ''' </summary>
    Friend WriteOnly Property _MainForm() As frmMain
        Set(value As frmMain)
            MForm = value
        End Set
    End Property

#End Region

#Region "Set Internals from calling form"
    WriteOnly Property xSgrp() As String
        Set(value As String)
            OtherSg = value
        End Set
    End Property

    WriteOnly Property xSOther() As Boolean
        Set(value As Boolean)
            ' Only a True value changes the screen; a later False just stores the flag and does
            ' not re-enable the buttons or restore the grid's selection mode.
            Try
                SOther = value
                If SOther Then
                    CmdDisplay.Enabled = False
                    cmdUpdate.Enabled = False
                    cmdUserGroups.Visible = False
                    ' In SOther mode the grid's selection mode becomes ListBox and Display, Update
                    ' and the user groups button are switched off, which is why KeyDown gives that
                    ' mode its own shortcut set.
                    grdPref.SelectionMode = SelectionModeEnum.ListBox
                End If
            Catch ex As Exception
                ' Inside a property setter GetCurrentMethod().Name gives the accessor name, so the
                ' reported location ends in "set_xSOther".
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            End Try
        End Set
    End Property

    WriteOnly Property xScr() As Boolean
        Set(value As Boolean)
            ScrT = value
        End Set
    End Property
#End Region

    '*****************************************************************************
    'Name: Form Load
    '
    '
    'Date   : 20/05/09
    'Version: 6.5.0
    '
    'Change history
    'Reason:
    '   Title
    'Description of change
    '
    'Reason:
    'Date   :
    'Version:
    '*****************************************************************************
    Private Sub frmConfig_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Fman = New SYBEMEXFocusManager
            Fman.AddForm(Me, "", "", "")
            UseKeys = False
            lstSubGrp.Tag = String.Empty
            ' The version checks and GetInfoFromMainForm run before the caption is built from
            ' SYBEMEXCode.
            CheckVersion()
            CheckVersionV8()
            GetInfoFromMainForm()
            Me.Text = "Supplier Preferences - " & SYBEMEXCode
            GotSupp = False
            ClearRows(grdPref)
            PrefAr = xArrayCOM.newXArrayDB
            PrefAr.Clear()
            ' An upper row bound of -1 below the lower bound 0 leaves PrefAr with no rows and
            ' seven columns, 0 to 6; SuppAr below gets ten columns the same way.
            PrefAr.ReDim(0, -1, 0, 6)
            SuppAr = xArrayCOM.newXArrayDB
            SuppAr.Clear()
            SuppAr.ReDim(0, -1, 0, 9)
            Tg = xArrayCOM.newXArrayDB
            Tg.Clear()
            Tg.ReDim(0, 0, 0, 9)
            PrefStr = String.Empty
            SetupScreen()
            Unipartise(Me)
            Call ACSetHighlightedLine(grdPref)
            ' The form is shown before grdPref.Focus is called because a control that is not yet
            ' visible cannot take focus.
            Me.Show()
            Call grdPref.Focus()
        Catch ex As Exception
            ' If any step fails, the remaining steps are skipped, so the form may be left unshown
            ' or half set up; the error is both reported and logged.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("frmConfig_Load ERROR - " & ex.Message)
        End Try
    End Sub
    '*****************************************************************************
    'Name: frmConfig_Activated
    '
    '
    'Date   : 20/05/09
    'Version: 6.5.0
    '
    'Change history
    'Reason:
    '   Title
    'Description of change
    '
    'Reason:
    'Date   :
    'Version:
    '*****************************************************************************
    Private Sub frmConfig_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' Activated fires every time the form regains activation, so this runs repeatedly; it
            ' only acts while the caption still equals the one Load set.
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL") AndAlso Me.Text = "Supplier Preferences - " & SYBEMEXCode Then
                optSupp.Checked = True
                ' For these two codes, optSupp is forced on and placed at x = 294, and optProd is
                ' hidden, so only the supplier option is offered.
                optSupp.Left = 294
                optProd.Visible = False

            End If

            If SOther Then
                grdPref.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("frmConfig_Activated ERROR - " & ex.Message)
        End Try
    End Sub

    '*****************************************************************************
    'Name: frmConfig_KeyDown
    '
    '
    'Date   : 20/05/09
    'Version: 6.5.0
    '
    'Change history
    'Reason:
    '   Title
    'Description of change
    '
    'Reason:
    'Date   :
    'Version:
    '*****************************************************************************
    Private Sub frmConfig_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            'Group Panel is visible then short cuts are F2(update) ESC (exit) F3 (default)
            'F5 (move up) F6 (move down) F7 (remove) F8 (add) F9 (advanced add)
            If frmGroup.Visible = True Then
                ' The group panel check comes first, so its shortcuts take priority over both
                ' SOther mode and the normal shortcuts whenever the panel is visible.
                Select Case e.KeyCode
                    Case Keys.Escape
                        e.SuppressKeyPress = True
                        cmdQuitG.PerformClick()
                    Case Keys.F2
                        e.SuppressKeyPress = True
                        If cmdUpdateG.Enabled = True Then
                            cmdUpdateG.PerformClick()
                        End If
                    Case Keys.F3
                        e.SuppressKeyPress = True
                        If cmdDef.Enabled = True Then
                            cmdDef.PerformClick()
                        End If
                    Case Keys.F4
                    ' F4 has an empty case, so while the panel is visible it is neither suppressed
                    ' nor acted on and passes through to the focused control.
                    Case Keys.F5
                        e.SuppressKeyPress = True
                        If cmdPriorityUp.Enabled = True Then
                            cmdPriorityUp.PerformClick()
                        End If
                    Case Keys.F6
                        e.SuppressKeyPress = True
                        If cmdPriorityDown.Enabled = True Then
                            cmdPriorityDown.PerformClick()
                        End If
                    Case Keys.F7
                        e.SuppressKeyPress = True
                        If cmdRemove.Enabled = True Then
                            cmdRemove.PerformClick()
                        End If
                    Case Keys.F8
                        e.SuppressKeyPress = True
                        If cmdAdd.Enabled = True Then
                            cmdAdd.PerformClick()
                        End If
                    Case Keys.F9
                        e.SuppressKeyPress = True
                        If cmdADAdd.Enabled = True Then
                            cmdADAdd.PerformClick()
                        End If
                End Select
            Else
                If SOther = True Then
                    Select Case e.KeyCode
                        Case Keys.Escape
                            e.SuppressKeyPress = True
                            cmdQuit.PerformClick()
                        Case Keys.F2
                            e.SuppressKeyPress = True
                            ' This checks Visible rather than Enabled, so F2 clicks cmdUse
                            ' whenever it is shown.
                            If cmdUse.Visible = True Then
                                cmdUse.PerformClick()
                            End If
                    End Select
                Else
                    'Main form short cuts are DISPLAY (F2), UPDATE (F3), EXPORT (F4), SETTINGS (F12), EXIT (Esc)
                    Select Case e.KeyCode
                        Case Keys.F2
                            e.SuppressKeyPress = True
                            If CmdDisplay.Enabled = True Then
                                Call CmdDisplay.PerformClick()
                            End If
                        Case Keys.F3
                            e.SuppressKeyPress = True
                            If cmdUpdate.Enabled = True Then
                                Call cmdUpdate.PerformClick()
                            End If
                        Case Keys.F4
                            e.SuppressKeyPress = True
                            ' Export needs both conditions; "And" evaluates both sides, which is
                            ' harmless here since neither has side effects.
                            If cmdExport.Visible = True And cmdExport.Enabled = True Then
                                Call cmdExport.PerformClick()
                            End If
                        Case Keys.F12
                            e.SuppressKeyPress = True
                            ' F12 calls ShowDets directly with no button-state check, so it works
                            ' whenever the normal shortcut set is active.
                            ShowDets()
                        Case Keys.Escape
                            e.SuppressKeyPress = True
                            Call cmdQuit.PerformClick()
                    End Select
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("frmConfig_KeyDown ERROR - " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
