Option Compare Text
Imports System.Windows.Forms
Imports System.Reflection

Namespace Dalnoren
Public Class frmNotes

    Private Const ModuleName$ = "frmNotes.vb/"

    Private MForm As MainForm

    Friend WriteOnly Property _MainForm() As MainForm
        Set(ByVal value As MainForm)
            Try
                MForm = value
            Catch ex As Exception
                E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
            End Try
        End Set
    End Property
    Enum ScreenMode
        ShowNote
        NotesButton
    End Enum
    Dim ScrType As ScreenMode
    Public WriteOnly Property xWhichScreen() As ScreenMode
        Set(ByVal value As ScreenMode)
            Try
                ScrType = value
            Catch ex As Exception
                E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
            End Try
        End Set
    End Property
    Private Sub frmNotes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim suppress As Boolean
        Try
            ProcessKeys(e.KeyCode, suppress)
            e.SuppressKeyPress = suppress
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub frmNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If ScrType = ScreenMode.NotesButton Then
                GrdSNote.Rows.DefaultSize = 17
            End If
            SetScreenSizeAndLocation()
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub
    Private Sub frmNotes_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            MForm.cmdCancel.Enabled = True
            If Not MForm.tdbParts.Enabled Then MForm.tdbParts.Enabled = True
            MForm.tdbParts.Focus()
            Dispose()
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmdNtClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNtClose.Click
        Try
            Close()
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdNtUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNtUpdate.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmbNtMfg_Enter(sender As Object, e As EventArgs) Handles cmbNtMfg.DropDown, cmbNtMfg.Enter
        Try
            cmbNtMfg.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbNtMfg_LostFocus(sender As Object, e As EventArgs) Handles cmbNtMfg.Leave
        Try
            cmbNtMfg.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdSNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdSNote.Click
        Try
            GrdSNote_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub GrdSNote_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles GrdSNote.OwnerDrawCell
        Try
            If e.Row = 0 Then Return
            If UCase$(field(Tg(GrdSNote.Rows(e.Row).DataIndex, 6), "^", 1)) = "X" Then
                e.Style = GrdSNote.Styles.Item("FetchCustomStyle")
            End If
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub GrdSNote_SetupEditor(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles GrdSNote.SetupEditor
        Try
            CType(GrdSNote.Editor, TextBox).ReadOnly = True
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdSNote_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GrdSNote.MouseDown
        Try
            If GrdSNote.MouseRow < GrdSNote.Rows.Fixed Then Exit Sub
            If e.Button = Windows.Forms.MouseButtons.Left Then
                GrdSNote.Col = 5
                GrdSNote.StartEditing()
                GrdSNote.Editor.Select()
            End If
            If e.Button = Windows.Forms.MouseButtons.Right Then
                GrdSNote.Row = GrdSNote.MouseRow
                If MsgBox("Are you sure you want to mark this line for removal?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Removal") = MsgBoxResult.Yes Then
                    If RunBackupURL Then
                        MsgBox("This feature isn't available when running on the Backup server     ", MsgBoxStyle.Information, "Not Available")
                    Else
                        Dim q As String = Tg(GetRow(GrdSNote), 7)
                        If Trim(q) <> String.Empty Then
                            ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode & "^" & q & "^0", "122")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub GrdSNote_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GrdSNote.MouseMove
        Try
            SetToolTip(GrdSNote, ToolTipGrid)
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub GrdSNote_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrdSNote.KeyDown
        Dim suppress As Boolean
        Try
            ProcessKeys(e.KeyCode, suppress)
            e.SuppressKeyPress = suppress
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub GrdSNote_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles GrdSNote.KeyDownEdit
        Try
            ProcessKeys(e.KeyCode)
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub ProcessKeys(ByVal fKey As System.Windows.Forms.Keys, Optional ByRef SuppressKey As Boolean = False)
        Try
            Select Case fKey
                Case Keys.Escape
                    SuppressKey = True
                    cmdNtClose.PerformClick()
                Case Else
                    SuppressKey = True
                    If cmdNtUpdate.Enabled Then cmdNtUpdate.PerformClick()
            End Select
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub GrdSNote_PostEvent(ByVal MsgId As Integer)
        Try
            If MsgId = 1 Then
                GrdSNote.Rows.DefaultSize = 32
                GrdSNote.Rows(0).Height = 17
                GrdSNote.Cols(5).Style.WordWrap = True
            End If
            lblSharedNotes.Visible = False
            If GrdSNote.Row >= GrdSNote.Rows.Fixed Then
                Dim v = Tg(GetRow(GrdSNote), 6)
                If field(v, "^", 1) = "X" Then
                    lblSharedNotes.Text = "Shared Notes with : " & field(Tg(GetRow(GrdSNote), 6), "^", 2)
                    lblSharedNotes.Visible = True
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#Region "SUBS"
    Private Sub SetScreenSizeAndLocation()
        Try
            Select Case ScrType
                Case ScreenMode.ShowNote 'LARGE
                    If RunLarge Then
                        If XX = "1024" Then
                            Me.Top = MForm.Top + 506
                        Else
                            If MForm.Height = TwipIt(11105) Then
                                Me.Top = MForm.Top + 506
                            Else

                                Me.Top = MForm.Top + (MForm.Height - TwipIt(11930)) * 15

                            End If
                        End If
                        Me.Width = 705
                        Me.Left = MForm.Left + 121
                    Else 'small
                        Me.Left = MForm.Left + 119
                        Me.Top = MForm.Top + 340
                        Me.Width = 691
                    End If
                Case ScreenMode.NotesButton 'Notes Screen
                    Me.Left = MForm.Left + 119
                    Me.Width = 681
                    Me.Top = MForm.Top + 325
                    txtPart.Focus()
            End Select
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region
    Public Sub DisplayNotes(ByVal Coln As Integer, ByVal RowIndex As Integer, ByRef grd As XArrayDBObject.XArrayDB)
        Try
            MForm.ShowNote(grd(RowIndex, Coln), grd(RowIndex, 4), MForm.cmbMake.Text, MForm.cmbMod.Text, MForm.cmbSubMod.Text, MForm.cmbEng.Text, MForm.cmbYear.Text, False)
            UpdateTdbGrid(GrdSNote, Tg)
            If GrdSNote.Rows.Count >= GrdSNote.Rows.Fixed Then SetRow(GrdSNote, 0, False, False)
            GrdSNote.Rows.DefaultSize = 1
            GrdSNote_Click(GrdSNote, New System.EventArgs())
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
End Class
End Namespace
