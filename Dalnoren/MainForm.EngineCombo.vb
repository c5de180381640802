' Handles focus, drop-down and selection events for the cmbBrSup and engine combo boxes,
' highlighting whichever box is active with Tab_On and restoring Tab_Off when focus leaves. The
' engine box's Leave handler stores its text in CurEng. The selection handler compares against
' CurEng to decide whether the year list and the CurYear and CurFuel values must be reset. Every
' handler passes exceptions to E7000 with the module and method name. Option Compare Text makes
' the string comparisons below case-insensitive.
Option Compare Text

Imports C1.Win.C1Input
Imports Autocat.Globals

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub cmbBrSup_DropDown(sender As Object, e As EventArgs) Handles cmbBrSup.DropDown
        Try
            cmbBrSup.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbBrSup_Enter(sender As Object, e As EventArgs) Handles cmbBrSup.Enter
        Try
            cmbBrSup.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbBrSup_Leave(sender As Object, e As EventArgs) Handles cmbBrSup.Leave
        Try
            cmbBrSup.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbEng_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbEng.SelectedIndexChanged
        Try
            ' Ignores selection changes raised before the form's window exists, such as while the
            ' list is being filled.
            If Me.Created = False Then Exit Sub
            ' CurEng holds the text saved at the last Leave, so picking a different engine
            ' discards the dependent year and fuel choices; for example, moving from "1.4" to
            ' "1.6" empties cmbYear.
            If Not cmbEng.Text = CurEng Then
                cmbYear.Items.Clear()
                CurYear = String.Empty
                CurFuel = String.Empty
            End If
            ' The Clio hint appears only when the trimmed cmbVrmLast is blank, the make is
            ' Renault, the model is Clio and the engine is "1.2" or "1.1".
            If Trim(cmbVrmLast.Text) = String.Empty _
            AndAlso (UCase(cmbMake.Text) = "RENAULT" _
            And UCase(cmbMod.Text) = "CLIO") _
            AndAlso (cmbEng.Text = "1.2" _
            Or cmbEng.Text = "1.1") Then
                MsgBox("For Clio models badged or known as a '1.2' (with 1171cc Engine) UP TO & INC 1996, please select Engine Size '1.2'" & vbCrLf & "For Clio models badged or known as a '1.2' (with 1149cc Engine) 1996 & ONWARDS, please select Engine Size '1.1'", MsgBoxStyle.OkOnly, "Renault Clio Check")
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbEng_DropDown(sender As Object, e As EventArgs) Handles cmbEng.DropDown
        Try
            cmbEng.BackColor = Tab_On
            ' For these two SYBEMEXCode values the text turns white while the list is open, and
            ' Leave sets it back to black.
            If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                cmbEng.ForeColor = Color.White
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbEng_Enter(sender As Object, e As EventArgs) Handles cmbEng.Enter
        Try
            cmbEng.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbEng_Leave(sender As Object, e As EventArgs) Handles cmbEng.Leave
        Try
            cmbEng.BackColor = Tab_Off
            ' Saving here means the next selection is compared with the value the user last left
            ' the box holding, not with the previous selection.
            CurEng = cmbEng.Text
            If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                cmbEng.ForeColor = Color.Black
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
