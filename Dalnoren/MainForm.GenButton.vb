' Handles a click on the general button by deciding which items of the general pop-up menu are
' visible and enabled, then opening that menu at the mouse pointer. The choice depends on the
' server connection, the SYBEMEXCode value, grid visibility, the selected parts row and
' VrmSupplier. Under Option Compare Text, every string comparison here ignores case.
Option Compare Text

Namespace Dalnoren
Partial Public Class MainForm


    Inherits System.Windows.Forms.Form

#Region "Constants"

#End Region

#Region "Controls"
#End Region

#Region "Methods"


    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        Try

            ' On the backup server the menu is never shown.
            If RunBackupURL = True Then
                MsgBox("Unable to change settings when connected to the Backup server - Please try again when connected to Primary Server     ", MsgBoxStyle.Information, "Settings Menu")
                Exit Sub
            End If

            mnuSuppPref.Visible = True
            mnuLogCat.Visible = True
            ' Logging a catalogue entry starts disabled and is enabled below only when the
            ' selected parts row has non-blank text in column 1.
            mnuLogCat.Enabled = False
            mnuLogVrm.Visible = False
            mnuLogData.Enabled = True

            mnuLogData.Visible = True
            mnuEmail.Visible = False
            mnuPrint.Visible = False
            mnuFax.Visible = False
            mnuCatM.Visible = True

            mnuWhatsnew.Visible = True
            mnuSysInf.Visible = False

            mnuy.Visible = True

            mnusinfo.Visible = True

            mnuResp.Visible = True
            If SYBEMEXCode = "EPS" Then
                mnuECPResponse.Visible = True
            End If

            ' Only the first five characters are tested, so a code such as "UPART01" also hides
            ' What's New.
            If Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "UPART" Then
                mnuWhatsnew.Visible = False
            End If

            ' This runs after the setup above, so for these codes it overrides the earlier
            ' mnuLogData.Visible = True.
            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Then
                mnuECPResponse.Visible = True
                mnuLogData.Visible = False
            End If

            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Then
                mnuVRMq.Visible = False
            End If

            If VRMGrid.Visible Then
                mnuLogVrm.Enabled = True
            End If


            If tdbParts.Rows.Count > tdbParts.Rows.Fixed Then

                ' FiltArray picks which array backs the selected grid row: TmpGrd when filtered,
                ' PrtGrd otherwise.
                If FiltArray = True Then

                    ' The bounds check stops a selected row beyond the array's first dimension
                    ' from being indexed.
                    If TmpGrd.UpperBound(1) >= GetRow(tdbParts) Then
                        If Trim(TmpGrd(GetRow(tdbParts), 1)) <> vbNullString Then
                            mnuLogCat.Enabled = True

                        End If
                    End If

                Else

                    If PrtGrd.UpperBound(1) >= GetRow(tdbParts) Then
                        If Trim(PrtGrd(GetRow(tdbParts), 1)) <> vbNullString And Trim(PrtGrd(GetRow(tdbParts), 1)) <> "DATA UPDATED TODAY" Then
                            mnuLogCat.Enabled = True

                        End If
                    End If
                End If
            End If

            ' HPI only disables the VRM query and response items, and their visibility is left as
            ' set above.
            If VrmSupplier = "HPI" Then

                mnuVRMq.Enabled = False
                mnuVRMresp.Enabled = False

            End If

            mnuGeneral.Show(New System.Drawing.Point(MousePosition.X, MousePosition.Y), ToolStripDropDownDirection.AboveRight)

        Catch ex As System.Exception
            ' Errors are reported, not rethrown, and a failure before the Show call means no menu
            ' appears.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

End Class
End Namespace
