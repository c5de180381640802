' Lets the user choose a text size, previews it in an example box, and saves it to a remote
' service and to a plain local file. On load the service supplies the stored size, which selects
' the matching combo item and is kept in OriginalSize. Quit compares the selection against
' OriginalSize to decide whether to offer saving. SaveLocalSize resets that baseline, and
' SavedSettings triggers a restart notice on quit. Escape and F2 act as Quit and Update.
Option Compare Text
Namespace Dalnoren
Public Class frmUserSettings
    Dim OriginalSize As String
    Dim SavedSettings As Boolean = False
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        ' OriginalSize stays empty when the load found no stored size, so any selection counts as
        ' a change.
        If OriginalSize <> cmbTextSize.Text Then
            If MsgBox("Do you want to save your changes?", MsgBoxStyle.YesNo, "Save or Discard changes") = MsgBoxResult.Yes Then
                SaveLocalSize()
                SavedSettings = True
            End If
        End If
        ' Update may already have set SavedSettings, so the restart notice can appear even when
        ' this quit saved nothing.
        If SavedSettings Then
            MsgBox("Please restart Autocat to apply changes", MsgBoxStyle.Information, "Restart Autocat")
        End If
        Me.Close()
    End Sub

    Private Sub cmbTextSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTextSize.SelectedIndexChanged
        'check the value chosen and set the text displayed to the user
        Select Case cmbTextSize.Text
            Case "8" : LargerFontDisplay = 8
            Case "9" : LargerFontDisplay = 9
            Case "10" : LargerFontDisplay = 10
            Case "11" : LargerFontDisplay = 11
        End Select
        txtExample.Font = New Font("Microsoft Sans Serif", LargerFontDisplay)
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        If MsgBox("Are you sure you want to apply these changes?", MsgBoxStyle.YesNo, "Apply Changes") = MsgBoxResult.No Then
            Exit Sub
        End If
        SavedSettings = True
        ' This is the same request as the load, with the chosen size added after the last caret.
        ' Both the server copy and the local file are written here.
        ACwebPrimaryAllServices.CWREP(UserName, Encr(Password, False), "", "", "", "", (SYBEMEXCode & "^" & Pcn & "^" & "FONTSIZE^" & cmbTextSize.Text), 203, 0)
        SaveLocalSize()
    End Sub

    Private Sub SaveLocalSize()
        'save changes back to the not encrypted file
        Dim FontWriter As Object = OpenWriter(Application.StartupPath & "\" & Pcn & "largerfont.dl", False)
        With FontWriter
            .WriteLine(cmbTextSize.Text)
            CloseWriter(FontWriter, True)
        End With
        ' Making the saved value the new baseline stops a later quit from asking again.
        OriginalSize = cmbTextSize.Text
    End Sub

    Private Sub frmUserSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim dsSecurity As DataSet
        dsSecurity = ACwebPrimaryAllServices.CWREP(UserName, Encr(Password, False), "", "", "", "", (SYBEMEXCode & "^" & Pcn & "^" & "FONTSIZE^"), 203, 0)
        If dsSecurity.Tables.Count >= 1 Then
            ' Only the first cell of the first row is read.
            If dsSecurity.Tables(0).Rows(0).Item(0) <> "" Then
                ' Non-numeric text gives Val 0, which is below 7 and so falls back to 10.
                OriginalSize = Val(dsSecurity.Tables(0).Rows(0).Item(0))
                If Val(OriginalSize) < 7 Then OriginalSize = 10
            End If
        End If
        If OriginalSize <> "" Then
            For X = 0 To cmbTextSize.Items.Count - 1
                ' If no item matches, for example a stored 12, nothing is selected but the preview
                ' still uses that size.
                If cmbTextSize.Items(X) = OriginalSize Then
                    cmbTextSize.SelectedIndex = X
                    Exit For
                End If
            Next
            'let the user see the font size
            txtExample.Font = New Font("Microsoft Sans Serif", OriginalSize)
        End If
    End Sub

    Private Sub frmUserSettings_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The handlers ignore sender, so an empty string is passed.
            cmdQuit_Click("", EventArgs.Empty)
        End If
        If e.KeyCode = Keys.F2 Then cmdUpdate_Click("", EventArgs.Empty)
    End Sub

End Class
End Namespace
