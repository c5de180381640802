Option Compare Text
Namespace Dalnoren
Public Class frmWebBrowser
    ''' <summary>
    ''' Primary screen working-area size, filled in by Load; the Object pair is converted to the
    ''' Integer pair with CInt.
    ''' </summary>
    Dim pswaHeight, pswaWidth As Object
    Dim pswaHeightInt, pswaWidthInt As Integer
    Dim wbWidth, wbHeight As Integer

    ''' <summary>
    ''' Set Url and SuppressBtn before the form shows, as they are read only in Load.
    ''' </summary>
    Public Property Url As String
    Public Property SuppressBtn As Boolean
    ''' <summary>
    ''' Mirror the standard OLE command-target constants of the same names, with their numeric
    ''' values.
    ''' </summary>
    Private Enum Exec
        OLECMDID_OPTICAL_ZOOM = 63
    End Enum
    Private Enum execOpt
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum
    Private Sub frmWebBrowser_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' A Nothing Url also equals "" here; the form still opens, with a blank browser.
        If Url = "" Then
            MsgBox("Error loading website please try again.", MsgBoxStyle.Exclamation)
        Else
            ' WorkingArea leaves out the taskbar and docked toolbars, so these are the usable
            ' pixels of the primary monitor only.
            pswaHeight = Screen.PrimaryScreen.WorkingArea.Height
            pswaWidth = Screen.PrimaryScreen.WorkingArea.Width
            pswaHeightInt = CInt(pswaHeight)
            pswaWidthInt = CInt(pswaWidth)

            ' Hidden on every successful load; nothing in this form shows it again.
            cmdPrint.Visible = False

            If Url.StartsWith("http://") = False And Url.StartsWith("https://") = False Then
                Url = "http://" + Url
            End If

            ' Only the navigation buttons go; Quit and Escape still close the form.
            If SuppressBtn = True Then
                cmdBack.Visible = False
                cmdFwd.Visible = False
                cmdHome.Visible = False
            End If

            ' New Uri throws on an address that is still malformed after prefixing.
            WebBrowser1.Navigate(New System.Uri(ServerUrl(Url)))
        End If
    End Sub
    Private Sub cmdQuit_Click(sender As System.Object, e As System.EventArgs) Handles cmdQuit.Click
        Me.Dispose()
    End Sub
    Private Sub cmdBack_Click(sender As System.Object, e As System.EventArgs) Handles cmdBack.Click
        WebBrowser1.GoBack()
    End Sub
    Private Sub cmdFwd_Click(sender As System.Object, e As System.EventArgs) Handles cmdFwd.Click
        WebBrowser1.GoForward()
    End Sub
    Private Sub cmdHome_Click(sender As System.Object, e As System.EventArgs) Handles cmdHome.Click
        ' Url already carries any prefix added in Load, so Home returns to the same address as the
        ' first page.
        WebBrowser1.Navigate(New System.Uri(ServerUrl(Url)))
    End Sub
    Private Sub frmWebBrowser_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
    Private Sub cmdPrint_Click(sender As Object, e As System.EventArgs) Handles cmdPrint.Click
        WebBrowser1.Print()
    End Sub
    Private Sub frmWebBrowser_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' A form gets KeyDown only when KeyPreview is on or no child control holds focus, so
        ' Escape may not reach here while the browser has focus.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Dispose()
        End Select
    End Sub
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        ' Pop-ups and links opening new windows are dropped, not loaded here.
        e.Cancel = True
    End Sub
End Class
End Namespace
