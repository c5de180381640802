' Raises this application's main window, and one of its open child forms, when this form is
' activated while a named external process shows a point-of-sale or sales-order-entry window. It
' reads that process's child window captions through Win32 text calls and decides from them. A
' shared BackgroundRunning flag blocks overlapping runs.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows
Imports System.Xml.Schema
Imports System.Text
Imports System.Runtime.InteropServices

Namespace Dalnoren
Public Class BackwordsComp
    Private Sub BackwordsComp_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' The flag is set before any window is touched and is cleared on both the normal path
            ' and the error path.
            If BackgroundRunning = True Then
                Exit Sub
            End If
            Dim PointOfSale As Boolean = False
            BackgroundRunning = True
            WriteAClog("BackwordsComp_Activated - Start")
            Dim apartProcess() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName("APart20")
            ' Only the first process with this name is inspected. If none is running, PointOfSale
            ' stays False and nothing is raised.
            If apartProcess.Count > 0 Then
                Dim hWndList As IntPtr() = GetChildWindows(apartProcess(0).MainWindowHandle)
                For Each child In hWndList
                    ' GetWindowTextLength does not count the terminating null, so one is added for
                    ' the buffer. A result of 1 means the caption is empty.
                    Dim intLength As Integer = GetWindowTextLength(child) + 1
                    If intLength > 1 Then
                        Dim [stringBuilder] = New System.Text.StringBuilder(intLength)
                        GetWindowText(child, [stringBuilder], intLength)
                        ' Captions containing RETURN TO POINT OF SALE would also pass the POINT OF
                        ' SALE test, so they are excluded first.
                        If [stringBuilder].ToString.ToUpper.Contains("RETURN TO POINT OF SALE") = False Then
                            If [stringBuilder].ToString.ToUpper.Contains("POINT OF SALE") Then
                                WriteAClog("Point of Sale - Process Id = " & child.ToString)
                                PointOfSale = True
                                Exit For
                            ElseIf [stringBuilder].ToString.ToUpper.Contains("SALES ORDER ENTRY") Then
                                WriteAClog("Sale order entry - Process Id = " & child.ToString)
                                PointOfSale = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
            If PointOfSale = True Then
                frmMain.WindowState = windState
                frmMain.BringToFront()
                ' Only one child form is raised, checked in this order: history, exhaust, buyers
                ' cross-reference, basket, consumables.
                If frmHistory.Visible Then
                    frmHistory.BringToFront()
                ElseIf Application.OpenForms.OfType(Of frmExhaust).Any Then
                    Application.OpenForms("frmExhaust").BringToFront()
                ElseIf frmBuyersXref.Visible Then
                    frmBuyersXref.BringToFront()
                ElseIf Application.OpenForms.OfType(Of Dalnoren.Consumables.frmBasket).Any Then
                    Application.OpenForms("frmBasket").BringToFront()
                ElseIf Application.OpenForms.OfType(Of Dalnoren.Consumables.frmConsumables).Any Then
                    Application.OpenForms("frmConsumables").BringToFront()
                End If
            End If
            BackgroundRunning = False
            WriteAClog("BackwordsComp_Activated - End")
        Catch ex As Exception
            ' Without this reset, an exception would leave every later activation skipped.
            BackgroundRunning = False
            Dim innerMessage As String = ""
            If ex.InnerException IsNot Nothing Then
                innerMessage = ex.InnerException.Message
            End If
            WriteAClog("BackwordsComp_Activated ERROR - " & ex.Message & ", Inner Exprction - " & innerMessage & ", Stack Trace - " & ex.StackTrace)
        End Try
    End Sub
End Class
End Namespace
