' Keeps the rest of the form in step with the current row of flxCatParts: KeyPressMove sets
' btnPrint, refreshes the info and image, syncs the flxAutoPartDets selection and matches VRM
' fields, logging each step. The KeyPress handler lets typing in flxCatParts edit the Qty of
' flxAutoPartDets' current row.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Net.Security
Imports System.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Permissions
Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon
Imports System.ComponentModel.Design
Imports System.Reflection.Emit
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Input
Imports C1.Win.C1InputPanel

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Imports/Vars"
    Private Sub KeyPressMove()
        ' Any exception from these steps is logged and swallowed, so later steps are skipped.
        Try
            WriteAClog("KeyPressMove - Start")
            ' Printing is enabled only when the current catalogue row has a non-empty ImgPath.
            If flxCatParts.Rows(flxCatParts.Row).Item("ImgPath") <> "" Then
                btnPrint.Enabled = True
            Else
                btnPrint.Enabled = False
            End If
            WriteAClog("KeyPressMove - PopulateSinfo = Start")
            PopulateSinfo()
            WriteAClog("KeyPressMove - PopulateSinfo = End")
            WriteAClog("KeyPressMove - DisplayPartImage = Start")
            DisplayPartImage()
            WriteAClog("KeyPressMove - DisplayPartImage = End")
            WriteAClog("KeyPressMove - GetACPart = Start")
            WriteAClog("KeyPressMove - GetACPart = End")
            WriteAClog("KeyPressMove - SelectAPGridPart = Start")
            SelectAPGridPart()
            WriteAClog("KeyPressMove - SelectAPGridPart = End")
            If Trim(field(cmbVrm.Text, "-", 1)) <> "" Then 'If we have a vrm then match the fields
                MatchVRMFields()
            End If
            WriteAClog("KeyPressMove - End")
        Catch ex As Exception
            WriteAClog("KeyPressMove ERROR - " & ex.Message)
        End Try
    End Sub
#End Region

#Region "KeyEvents"
    Private Sub flxCatParts_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles flxCatParts.KeyPress
        Dim row As Integer = flxAutoPartDets.Row
        ' Digit keys are appended as text, so Qty "1" followed by "2" becomes "12".
        If IsNumeric(e.KeyChar) Then
            flxAutoPartDets.Rows(row).Item("Qty") &= e.KeyChar
        ElseIf e.KeyChar = vbBack Then
            ' The length check leaves an empty Qty unchanged instead of calling Remove with -1.
            If Convert.ToString(flxAutoPartDets.Rows(row).Item("Qty")).Length > 0 Then
                flxAutoPartDets.Rows(row).Item("Qty") = flxAutoPartDets.Rows(row).Item("Qty").ToString.Remove(flxAutoPartDets.Rows(row).Item("Qty").ToString.Length - 1)
            End If
        End If
        Console.WriteLine("Key Press")
    End Sub
#End Region

End Class
End Namespace
