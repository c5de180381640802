' On a Yes to the confirmation prompt, the button handler sets both backup flags and then closes
' the form.
Namespace Dalnoren
Partial Public Class frmWhatsNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub CmdBackup_Click(sender As System.Object, e As System.EventArgs) Handles cmdBackup.Click
        ' Answering No leaves both flags unchanged and keeps the form open.
        If MsgBox("This will switch Autocat and VRM to the backup server, do you wish to continue?", vbYesNo + vbInformation, "System Information") = vbYes Then
            RunBackupURL = True
            RunBackupVRMURL = True
            Me.Close()
        End If
    End Sub

End Class
End Namespace
