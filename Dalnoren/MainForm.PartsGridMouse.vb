Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data
Imports VB = Microsoft.VisualBasic
Imports XArrayDBObject.XArrayDB
Imports Autocat.Globals

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------
    Private Sub tdbParts_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tdbParts.MouseDown
        Try
            Dim Resp As Integer
            Dim chkX As String
            Dim curRow As Integer
            Dim RowCnt As Integer
            If tdbParts.Rows.Count < 3 Then Exit Sub
            If tdbParts.Cols(0).Caption = "Section" Then Exit Sub
            curRow = GetRow(tdbParts)
            If e.Button = System.Windows.Forms.MouseButtons.Right And tdbParts.Col = 0 Then
                If Trim$(SharedNotes) <> String.Empty Then
                    Resp = 0
                    chkX = ""
                    If UseRes Then
                        If ResGrd(curRow, 41) = "OWN" Then
                            chkX = ResGrd(curRow, 50)
                            Resp = MsgBox("Are you sure you want to mark this line for removal?     ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Removal")
                        End If
                    ElseIf FiltArray Then
                        If TmpGrd(curRow, 41) = "OWN" Then
                            chkX = TmpGrd(curRow, 50)
                            Resp = MsgBox("Are you sure you want to mark this line for removal?     ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Removal")
                        End If
                    Else
                        If PrtGrd(curRow, 41) = "OWN" Then
                            chkX = PrtGrd(curRow, 50)
                            Resp = MsgBox("Are you sure you want to mark this line for removal?     ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Removal")
                        End If
                    End If

                    If Resp = 6 Then
                        If RunBackupURL Then
                            MsgBox("This feature isn't available when running on the Backup server     ", MsgBoxStyle.Information, "Not Available")
                        Else
                            ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode & "^" & chkX & "^0", "118")
                        End If

                    End If
                End If
                RowCnt = curRow
                Dim MenuGrd As XArrayDBObject.XArrayDB = If(UseRes, ResGrd, If(FiltArray, TmpGrd, PrtGrd))
                If RowCnt > MenuGrd.UpperBound(1) Then Exit Sub
                If MenuGrd(RowCnt, 41) <> "OWN" Then
                    mnuRemRed.Visible = True
                    If VB.Left(SYBEMEXCode, 5) = "UPART" Then
                        mnuRemRed.Text = "Remove Red Dates"
                    End If
                    mnuRem.Show(Me.Left + tdbParts.Left - 85, MousePosition.Y)
                End If
            End If
            If e.Button = System.Windows.Forms.MouseButtons.Right And tdbParts.Col = 3 Then
                Dim linY As Integer
                Dim FRow As Integer

                ClearClipboard()

                linY = tdbParts.Top + tdbParts.Rows(0).HeightDisplay
                FRow = tdbParts.TopRow
                For zz As Integer = FRow To tdbParts.MouseRow - 1
                    linY = linY + tdbParts.Rows(zz).HeightDisplay
                Next
                If UseRes Then
                    If ResGrd.UpperBound(1) < curRow Then Exit Sub
                    txtECPSC1.Top = linY
                    txtECPSC1.Left = tdbParts.Left + 449
                    txtECPSC1.Visible = True
                    txtECPSC1.BringToFront()
                    ClipboardSetText(ResGrd(curRow, 4))
                ElseIf FiltArray Then
                    If TmpGrd.UpperBound(1) < curRow Then Exit Sub
                    txtECPSC1.Top = linY
                    txtECPSC1.Left = tdbParts.Left + 449
                    txtECPSC1.Visible = True
                    txtECPSC1.BringToFront()
                    ClipboardSetText(TmpGrd(curRow, 4))
                Else
                    If PrtGrd.UpperBound(1) < curRow Then Exit Sub
                    txtECPSC1.Top = linY
                    txtECPSC1.Left = tdbParts.Left + 449
                    txtECPSC1.Visible = True
                    txtECPSC1.BringToFront()
                    ClipboardSetText(PrtGrd(curRow, 4))
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub ClipboardSetText(str As String)
        Try
            If str Is Nothing Then
                System.Windows.Forms.Clipboard.Clear()
            Else
                System.Windows.Forms.Clipboard.SetText(str)
            End If
        Catch ex As Exception
            ClearClipboard()
        End Try
    End Sub
    Private Sub ClearClipboard()
        Try
            Clipboard.Clear()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SetSelectionMode(ByRef Grd As XArrayDBObject.XArrayDB, curRow As Integer, coln As Integer, Optional updateHighlightStyle As Boolean = False)
        Try
            If curRow < 0 Then Exit Sub
            If Grd.UpperBound(1) < curRow Then Exit Sub
            If field(Grd(curRow, coln), "^", 1) = "X" Or InStr(field(Grd(curRow, coln + 4), "^", 1), "X") Then
                tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
            ElseIf field(Grd(curRow, coln + 4), "^", 1) = "Y" Or field(Grd(curRow, coln + 4), "^", 1) = "A" Then
                tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
            ElseIf Grd(curRow, 41) = "OWN" Or Grd(curRow, 41) = "FPS" Then 'Don't update if not available from MMC 
                tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
            Else
                tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
                If updateHighlightStyle = True Then
                    If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                        tdbParts.Styles.Highlight.ForeColor = Color.White
                        tdbParts.Styles.Highlight.BackColor = Color.FromArgb(0, 51, 102) 'Dark Blue
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbParts_BeforeRowColChange(sender As System.Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles tdbParts.BeforeRowColChange
        Try
            If tdbParts.Rows.Count > tdbParts.Rows.Fixed Then
                If e.NewRange.r1 = 1 AndAlso cmbFilter0.Visible Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If e.OldRange.r1 <> e.NewRange.r1 Then
                ReloadApartGrid = True
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbParts_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tdbParts.MouseClick
        Try
            tdbParts_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbParts_RowColChange(sender As Object, e As System.EventArgs) Handles tdbParts.RowColChange
        Try
            Dim Coln As Integer
            Dim curRow As Integer

            curRow = GetRow(tdbParts)

            Coln = 34
            If RunLarge Then
                Coln = 40
            End If
            tdbParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            If UseRes Then
                SetSelectionMode(ResGrd, curRow, Coln)
            End If
            If FiltArray Then
                SetSelectionMode(TmpGrd, curRow, Coln, True)
            Else
                SetSelectionMode(PrtGrd, curRow, Coln)
            End If

            If GETPriceRET <> 0 Then
                If GETPriceRET = 1 Then
                    PressENT = True
                End If
                If IsNothing(ApartGrd) Then ApartGrd = xArrayCOM.newXArrayDB
                ApartGrd.Clear()
                ApartGrd.ReDim(0, 0, 0, 15)
                UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                tdbAPartInfo.Refresh()
                tdbAPartInfo(tdbAPartInfo.Row, 0) = "Please Press Enter"
                tdbAPartInfo(tdbAPartInfo.Row, 1) = " or Return to see parts"
            End If
            If MouseButtons = Windows.Forms.MouseButtons.None AndAlso ReloadApartGrid Then
                tdbParts_PostEvent(1)
                ReloadApartGrid = False
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbVRM_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tdbVRM.MouseClick
        Try
            tdbVRM_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbVRM_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tdbVRM.MouseDoubleClick
        Try
            tdbVRM_PostEvent(2)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbVRM_PostEvent(MsgId As Integer)
        Try
            If tdbVRM.Row < tdbVRM.Rows.Fixed Then Exit Sub
            If TmpX.UpperBound(1) < GetRow(tdbVRM) Then Exit Sub
            If MsgId = 2 Then
                cmbVrmLast.Text = TmpX(GetRow(tdbVRM), 0)
                cmdVrm_Click(cmdVrm, New EventArgs())
                frmVIN.Visible = False
            End If
            If MsgId = 1 Then
                cmbVrmLast.Text = TmpX(GetRow(tdbVRM), 0)
                cmdVrm_Click(cmdVrm, New EventArgs())

                Dim hct, k As Integer
                VRMHistAR.Clear()
                VRMHistAR.ReDim(0, -1, 0, 2)
                hct = -1
                For Q As Integer = 0 To UBound(AllHist)
                    If field(AllHist(Q), "¦", 1) = Trim$(field(cmbVrmLast.Text, "-", 1)) Then
                        For k = 2 To field_max(AllHist(Q), "¦") + 1
                            If Trim$(field(AllHist(Q), "¦", k)) <> String.Empty Then
                                hct = hct + 1
                                VRMHistAR.ReDim(0, hct, 0, 2)
                                VRMHistAR(hct, 0) = field(field(AllHist(Q), "¦", k), "~", 1)
                                VRMHistAR(hct, 1) = field(field(AllHist(Q), "¦", k), "~", 2)
                            End If
                        Next
                        Exit For
                    End If
                Next
                SetRow(tdbVRMhist, 0, False, False)
                UpdateTdbGrid(tdbVRMhist, VRMHistAR)
                tdbVRMhist.Refresh()
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbVRMhist_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tdbVRMhist.MouseDoubleClick
        Try
            If tdbVRMhist.Row < tdbVRMhist.Rows.Fixed Then Exit Sub
            tdbVRMhist_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbVRMhist_PostEvent(MsgId As Integer)
        Try
            If MsgId = 1 Then
                RecHist = True
                Me.Enabled = False 'Don't allow entry until next screen is displayed 
                SetCombo(lstPrgGrp, tdbVRMhist.GetData(tdbVRMhist.Row, 0), False, False)
                SetCombo(lstSubGrp, tdbVRMhist.GetData(tdbVRMhist.Row, 1), False, False)
                cmdVrm_Click(cmdVrm, New System.EventArgs())
                Me.Enabled = True
                frmVIN.Visible = False
                CmdDisplay_Click(cmdDisplay, New EventArgs())
                RecHist = False
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub TimGen_Timer(sender As System.Object, e As System.EventArgs) Handles TimGen.Tick
        Try
            Dim bkcl As System.Drawing.Color
            Dim z As Integer
            If TestTrace Then
                z = tdbParts.Row + 1
                If z < 9 Then
                    TestTraceLINE = "             - " & VB.Timer & " - SetRow start " & z
                    WriteAClog(TestTraceLINE)
                    tdbParts.Row = z
                    TestTraceLINE = TestTraceLINE & "  " & VB.Timer & " - SetRow end " & z
                    WriteAClog(TestTraceLINE)
                    WriteAClog("ENDTRACE")
                    Click_tdbParts()
                Else
                    z = 1
                    TestTraceLINE = "             - " & VB.Timer & " - SetRow start " & z
                    WriteAClog(TestTraceLINE)
                    tdbParts.Row = z
                    TestTraceLINE = TestTraceLINE & "  " & VB.Timer & " - SetRow end " & z
                    WriteAClog(TestTraceLINE)
                    WriteAClog("ENDTRACE")
                    Click_tdbParts()
                End If
                Exit Sub
            End If
            If FlashHist Then
                If FlashCnt < 3 Then
                    If cmdEPSDQ3.BackColor = Color.Red Then
                        cmdEPSDQ3.BackColor = System.Drawing.SystemColors.Control
                    Else
                        cmdEPSDQ3.BackColor = Color.Red
                    End If
                    FlashCnt = FlashCnt + 1
                Else
                    FlashCnt = 0
                    FlashHist = False
                    cmdEPSDQ3.BackColor = System.Drawing.SystemColors.Control
                End If
            End If
            CbtCnt = CbtCnt + 1
            If CbtCnt = 1 Or CbtCnt = 3 Then
                bkcl = Color.Cyan
            End If
            If CbtCnt = 2 Or CbtCnt = 4 Then
                bkcl = System.Drawing.SystemColors.Control
            End If
            If Cbt = 1 Then
                cmdShowAll.BackColor = bkcl
            End If
            If CbtCnt >= 4 Then
                TimGen.Enabled = False
                CbtCnt = 0
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
End Class

End Namespace
