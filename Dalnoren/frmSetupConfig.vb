Option Compare Text

Imports System.IO


Namespace Dalnoren
''' <summary>
''' Collects a user name, password, VRM user name, VRM password and VRM path, encodes them, and
''' saves them as a setup file. The cmdSetup_Click handler does all of the work. It validates the
''' four credential boxes and builds five plain lines in List1. It then encodes each line into
''' List2, writes List2 line by line to the conf.dat file, and closes the form. The load handler
''' only registers the form with a new focus manager, and each handler reports errors to E7000
''' tagged with ModuleName plus the method name.
''' </summary>
Public Class frmSetupConfig

    ''' <summary>
    ''' Prefix for error reports, so a failure in cmdSetup_Click is reported as
    ''' "frmSetup/cmdSetup_Click".
    ''' </summary>
    Dim ModuleName As String = "frmSetup/"
    Dim activeFrame As String
    Dim SelectedFile As String
    Dim NGKParam As String
    Dim CHPParam As String
    Dim ScrT As Boolean
    Dim WebSC As Boolean
    Dim LoadSet As Boolean

    Private MForm As MainForm

    Public WriteOnly Property xScr() As Boolean
        Set(ByVal value As Boolean)
            ScrT = value
        End Set
    End Property

    Friend WriteOnly Property _MainForm() As MainForm
        Set(ByVal value As MainForm)
            MForm = value
        End Set
    End Property

    Private Sub frmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Fman = New SYBEMEXFocusManager
            Fman.AddForm(Me, "", "", "")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim x, y, ch1, ch2, chL1 As Integer
        Dim s As String
        Dim cst As StreamWriter = Nothing
        Try
            'do some checks on entries
            If Trim(txtUname.Text) = String.Empty Then
                MsgBox("Please enter a valid User Name.       ", vbInformation, "User Name")
                txtUname.Focus()
                Exit Sub
            ElseIf Trim(txtPword.Text) = String.Empty Then
                MsgBox("Please enter a valid Password.       ", vbInformation, "Password")
                txtPword.Focus()
                Exit Sub
            ElseIf Trim(txtVrmuname.Text) = String.Empty Then
                MsgBox("Please enter a valid VRM User Name.       ", vbInformation, "VRM User name")
                txtVrmuname.Focus()
                Exit Sub
            ElseIf Trim(txtVrmPword.Text) = String.Empty Then
                MsgBox("Please enter a valid VRM Password.       ", vbInformation, "VRM Password")
                txtVrmPword.Focus()
                Exit Sub
            End If
            'This routine will generate an setup file
            List1.Items.Clear()
            ' The five lines go out in this fixed order; only the first two and the path carry a
            ' key prefix, so the VRM credentials are identified by position alone.
            List1.Items.Add("UserName=" & txtUname.Text)
            List1.Items.Add("Password=" & txtPword.Text)
            List1.Items.Add(txtVrmuname.Text)
            List1.Items.Add(txtVrmPword.Text)
            ' Forces a trailing backslash on the path and writes it back to the text box, so a
            ' blank path is saved as "\".
            If Strings.Right(txtVrmPath.Text, 1) <> "\" Then
                txtVrmPath.Text = txtVrmPath.Text & "\"
            End If
            List1.Items.Add("VrmPath=" & txtVrmPath.Text)


            List2.Items.Clear()
            Me.Cursor = Cursors.WaitCursor

            s = String.Empty
            For x = 0 To List1.Items.Count - 1
                y = Len(List1.Items.Item(x))
                s = String.Empty
                'generate encoded conn. details which should be difficult to crack
                For Y1 As Integer = 1 To y
                    ' Each character becomes three: its code plus 2, then that value plus 18 and
                    ' plus 12 when below 90, or minus 16 and minus 20 from 90 up. For example "A"
                    ' (65) gives 67, 85, 79, i.e. "CUO".
                    ch1 = Asc(Mid(List1.Items(x), Y1, 1))
                    ch1 = ch1 + 2
                    If Val(ch1) < 90 Then
                        ch2 = 18 + ch1
                        chL1 = ch2 - 6
                    Else
                        ch2 = ch1 - 16
                        chL1 = ch2 - 4
                    End If
                    s = s & Chr(ch1) & Chr(ch2) & Chr(chL1)
                Next
                List2.Items.Add(s)
            Next

            ' The target file name joins Path, the trimmed Branch and "conf.dat" directly, with no
            ' separator added here.
            cst = OpenWriter(Path & Trim(Branch) & "conf.dat", False)

            For x = 0 To List2.Items.Count - 1
                cst.WriteLine(List2.Items.Item(x))
            Next

            CloseWriter(cst, True)


            If SYBEMEXCode = "EPS" Then
                MsgBox("Now complete, please re-start EPS.    ", vbInformation, "Complete")
            Else
                MsgBox("Now complete, please re-start Autocat " & AutocatVer & ".    ", vbInformation, "Complete")
            End If
            ' Disposing happens only after a successful write, so a failed validation leaves the
            ' form open for correction.
            Me.Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            Me.Cursor = Cursors.Default
            ' Restores the cursor set before encoding and closes the writer when an exception
            ' skipped the close above.
            CloseWriter(cst, True)
        End Try
    End Sub

    Private Function FormatString(ByVal strQuery As String) As String
        Try
            ' "-" is replaced before "&"; neither replacement text contains the other's target, so
            ' the order does not change the result, and an error yields an empty string.
            strQuery = Replace(strQuery, "-", "%2d")
            strQuery = Replace(strQuery, "&", "amp;")
            FormatString = strQuery
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            FormatString = String.Empty
        End Try
    End Function

    Private Sub frmSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form once it has closed.
        Me.Dispose()
    End Sub

End Class
End Namespace
