' Opens frmBuyersGuide on screen 2 after adjusting this form's controls, and supplies two checks,
' one for body lines and one for keys. Every method passes exceptions to E7000 with its
' module-qualified name. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Text.StringBuilder
Imports System.Math
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Strings
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub cmdXref_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXref.Click
        Try
            lblTotRec.Top = CInt(TwipIt(-100))
            cmdNotes.Visible = False
            cmdCancel.Enabled = False
            ' When RunLarge and ApartLink are both set, tdbParts keeps its current height.
            If Not RunLarge Then
                tdbParts.Height = 193
            Else
                If Not ApartLink Then
                    tdbParts.Height = 263
                End If
            End If
            ' An instance found by name is reused, and a new one is created only when none is
            ' found.
            Dim aFrm As frmBuyersGuide = FindFormByName("frmBuyersGuide")
            If aFrm Is Nothing Then
                aFrm = New frmBuyersGuide
            End If
            ' These are set before Show, so the form already has its owner and screen number when
            ' it appears.
            aFrm._MainForm = Me
            aFrm._WhichScreen = 2
            aFrm.Owner = Me
            aFrm.Show()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Function aBodyLineOK(ByVal Details As String, ByVal details2 As String) As Boolean
        ' Starts True, so an exception also yields True. Only an UPART code with non-empty Details
        ' that lacks BLANK and has details2 "Z" returns False.
        aBodyLineOK = True
        Try

            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                If Details <> String.Empty Then
                    ' For example, Details "rear blank" contains BLANK, so the line passes
                    ' whatever details2 holds.
                    If InStr(UCase(Details), "BLANK", CompareMethod.Text) = 0 Then
                        If details2 = "Z" Then
                            aBodyLineOK = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

    Private Function aMAMKEYOK(ByVal Details As String) As Boolean
        ' Starts False, so an exception or no match yields False.
        aMAMKEYOK = False
        Try

            If VrmC.MAMKEY = Details Then
                aMAMKEYOK = True
            End If
            ' A 16-character key also matches when its last 15 characters equal MAMKEY. Option
            ' Compare Text makes both tests case-insensitive.
            If Len(Details) = 16 Then
                If Strings.Right(Details, 15) = VrmC.MAMKEY Then
                    aMAMKEYOK = True
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

End Class

End Namespace
