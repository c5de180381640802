' Implements the keyboard, toolbar, timer and browser handlers of a form that is reused for
' several screens; Me.Text, ScrType and SYBEMEXCode decide which behaviour applies. Keys pressed
' inside the embedded browsers are forwarded to frmWhatsNew_KeyDown, which dispatches them to the
' same click handlers the toolbar buttons use. Paging through notes shares the PDFCnt counter
' between cmdNext_Click and cmdPrev_Click. Log and timing views all reuse lstNew, refilling it
' from a text file under Path and bringing it to the front. Timer1 and Timer2 are started, stopped
' and reconfigured from here, but their work runs elsewhere.
Option Compare Text
Imports System.IO
Imports C1.Win.C1List
Imports C1.Win.C1TrueDBGrid
Namespace Dalnoren
Partial Public Class frmWhatsNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Several screens share this handler, so Me.Text is checked first. On "Select one supplier"
    ''' every key is ignored, and F12 does something only on "System Information". F3 does two jobs:
    ''' it pages back when Prev is visible and enabled, and it prints when Prev is hidden.
    ''' </summary>
    Private Sub frmWhatsNew_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles MyBase.KeyDown
        Try
            If Me.Text = "Select one supplier" Then Exit Sub

            If Me.Text = "System Information" Then
                If e.KeyCode = Keys.F12 Then
                    SeeTime()
                    Exit Sub
                End If
            End If

            If e.KeyCode = Keys.F9 Then
                ' The log that is shown depends on SYBEMEXCode: EPS shows ecplog.txt and FPS
                ' shows fpslog.txt. Any other code makes F9 do nothing.
                If SYBEMEXCode = "EPS" Then
                    Me.cmdClearECPLog.Enabled = True
                    Me.cmdClearECPLog.Visible = True
                    SeeECPlog()
                End If
                If SYBEMEXCode = "FPS" Then
                    Me.cmdClearECPLog.Enabled = True
                    Me.cmdClearECPLog.Visible = True
                    SeeFPSlog()
                End If
            End If

            If e.KeyCode = Keys.F10 Then Me.cmdClearLV.Visible = True
            If e.KeyCode = Keys.F11 Then DownlMMI(True)

            If e.KeyCode = Keys.F3 And Me.cmdPrev.Enabled And Me.cmdPrev.Visible = True Then cmdPrev_Click(cmdPrev, New System.EventArgs)
            If e.KeyCode = Keys.F4 And Me.cmdNext.Enabled And Me.cmdNext.Visible = True Then cmdNext_Click(cmdNext, New System.EventArgs)
            If e.KeyCode = Keys.F3 And Not Me.cmdPrev.Visible Then Me.cmdPrint.PerformClick()
            If e.KeyCode = Keys.F2 Then Me.CmdEmail.PerformClick()
            If e.KeyCode = Keys.Escape Then
                ' Suppressing the key press stops Escape from reaching the focused control after
                ' the quit handler has closed the form.
                e.SuppressKeyPress = True
                cmdQuit_Click(cmdQuit, New System.EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub frmWhatsNew_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Resize
        Try
            ' For UPART codes any resize puts the window back to Normal, so it cannot stay
            ' maximised or minimised.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then Me.WindowState = FormWindowState.Normal
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub frmWhatsNew_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles MyBase.FormClosed
        Try
            ' HTML is the WithEvents variable behind HTML_oncontextmenu. Setting it to Nothing
            ' unhooks that handler from the last loaded document before the form is disposed.
            HTML = Nothing
            MyBase.Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' The browser controls take key presses before the form sees them, so the listed keys are
    ''' rebuilt as a KeyEventArgs from KeyData and passed to the form's KeyDown handler. F2 is not
    ''' in the list, so e-mail cannot be opened from inside the browser. Alt+P prints directly, but
    ''' only while Print is usable.
    ''' </summary>
    Private Sub WebBrowser_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) _
    Handles WebBrowser1.PreviewKeyDown, WnewBr.PreviewKeyDown
        Try
            If e.KeyCode = Keys.Escape Or
               e.KeyCode = Keys.F3 Or
               e.KeyCode = Keys.F4 Or
               e.KeyCode = Keys.F9 Or
               e.KeyCode = Keys.F10 Or
               e.KeyCode = Keys.F11 Or
               e.KeyCode = Keys.F12 Then
                frmWhatsNew_KeyDown(Me, New System.Windows.Forms.KeyEventArgs(e.KeyData))
            ElseIf e.Alt And e.KeyCode = Keys.P Then
                If Me.cmdPrint.Enabled And Me.cmdPrint.Visible Then cmdPrint_Click(cmdPrint, New System.EventArgs)
            End If
            ' Every key is marked as an input key so the browser control still receives it after
            ' any forwarding.
            e.IsInputKey = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Each handled button is followed in ToolStrip1 by another item, which is hidden or shown with
    ''' it. If a button were the last item, Items(i + 1) would throw and the catch would report it.
    ''' </summary>
    Private Sub Cmd_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdUserg.VisibleChanged, cmdPrint.VisibleChanged, CmdEmail.VisibleChanged, cmdPrev.VisibleChanged,
            cmdQuit.VisibleChanged, cmdNext.VisibleChanged, cmdSend.VisibleChanged, cmdAPPrint.VisibleChanged
        Try
            Dim i As Integer
            i = ToolStrip1.Items.IndexOf(CType(sender, ToolStripItem))
            ToolStrip1.Items(i + 1).Visible = ToolStrip1.Items(i).Visible
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the backup flag and opens or creates a "testbackup" file under Path, closing it at
    ''' once. After the message is dismissed, the End in Finally stops the whole process, even if
    ''' the file could not be written.
    ''' </summary>
    Private Sub cmdRunBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdRunBackup.Click
        Dim fs As FileStream = Nothing
        Try
            RunBackupButton = True
            fs = File.OpenWrite(Path & "testbackup")
            fs.Close()
            MsgBox("Please click OK and wait for the screen behind to close, then restart Autocat " & AutocatVer & " and you will go to the Backup Server        ",
                   vbInformation,
                   String.Empty)
        Catch ex As Exception
            If fs IsNot Nothing Then fs.Close()
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            End
        End Try
    End Sub
    Private Sub cmdAPPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAPPrint.Click
        Try
            WnewBr.ShowPrintDialog()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing resets VrmAr to a single empty slot and deletes lv.dl under VRMPath. The button is
    ''' hidden again afterwards and only reappears through F10.
    ''' </summary>
    Private Sub cmdClearLV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearLV.Click
        Try
            If MsgBox("Are you sure you want to clear the VRM data?      ",
                      vbQuestion + vbYesNo,
                      "Clear VRM") = vbNo Then Exit Sub
            VrmAr = Nothing
            ReDim VrmAr(0)
            If File.Exists(VRMPath & "lv.dl") Then File.Delete(VRMPath & "lv.dl")
            Me.cmdClearLV.Visible = False
            MsgBox(
                 "Now Complete              ",
                vbInformation,
                "Complete")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub CmdEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEmail.Click
        Try
            frmEmail.ShowDialog()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' PDFCnt is passed to field to choose the ";"-delimited entry of NoteUrl. Its ".pdf" becomes
    ''' "/index.html", and the text of NoteUrl up to its first "/PDF/" is put in front. The counter
    ''' is kept in range only by the buttons' enabled states: Next turns off once PDFCnt reaches
    ''' field_max + 1, and Prev turns off at 1.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdNext.Click
        Try
            PDFCnt += 1
            Me.cmdPrev.Enabled = True
            Dim s As String = field(NoteUrl, "/PDF/", 1) & "/PDF/" & Replace(field(NoteUrl, ";", PDFCnt), ".pdf", "/index.html")
            WnewBr.Navigate(s)
            If PDFCnt >= field_max(NoteUrl, ";") + 1 Then Me.cmdNext.Enabled = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmdPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdPrev.Click
        Try
            PDFCnt -= 1
            Me.cmdNext.Enabled = True
            Dim s As String
            ' Entry 1 is navigated as it stands, without the prefix. Later entries get the NoteUrl
            ' text before its first "/PDF/" plus "/PDF/" put in front, the same URL that
            ' cmdNext_Click builds.
            If PDFCnt = 1 Then
                s = Replace(field(NoteUrl, ";", PDFCnt), ".pdf", "/index.html")
            Else
                s = field(NoteUrl, "/PDF/", 1) & "/PDF/" & Replace(field(NoteUrl, ";", PDFCnt), ".pdf", "/index.html")
            End If
            WnewBr.Navigate(s)
            If PDFCnt = 1 Then cmdPrev.Enabled = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdPrint.Click
        Try
            ' With ApartLink set, the printer is configured through ACLink before printing.
            If ApartLink Then ACLink.APSetPrinter(0, "PICTURE", 0)
            ' The pump between the flag changes lets pending UI work finish before printing
            ' starts; DoingEvents is True only while it runs.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            ' UPART codes get the print dialog, while every other code prints straight away
            ' without one.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                WnewBr.ShowPrintDialog()
            Else
                WnewBr.Print()
            End If
            WnewBr.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Screen types 10 and 15 only close. On other screens, "Branch Selection" saves its choices to
    ''' qcb plus Pcn under Path, and any other screen calls SeeWhatsNew(True) instead. In both cases
    ''' NoteUrl is cleared and the browser is blanked before closing.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdQuit.Click
        Dim c As StreamWriter = Nothing
        Try
            Dim i As Integer
            Dim emailstr, qcbstr, chkb As String
            emailstr = String.Empty
            qcbstr = String.Empty

            If ScrType <> 10 And ScrType <> 15 Then
                If Me.Text = "Branch Selection" Then
                    c = OpenWriter(Path & "qcb" & Pcn, False)
                    For i = 0 To Me.lstQuickBranch.Items.Count - 1
                        ' Each checked item is followed by "^". Checking "A" and "C" gives the
                        ' line "A^C^", and checking nothing gives an empty line.
                        If lstQuickBranch.GetItemChecked(i) Then qcbstr &= lstQuickBranch.Items(i) & "^"
                    Next i
                    For i = 0 To Me.lstEmails.Items.Count - 1
                        If lstEmails.GetItemChecked(i) Then emailstr &= lstEmails.Items(i) & "^"
                    Next i
                    chkb = CType(chkVelvoto.CheckState, String)
                    ' The file holds three lines in a fixed order: quick branches, e-mails, then
                    ' the check state of chkVelvoto as text.
                    c.WriteLine(qcbstr)
                    c.WriteLine(emailstr)
                    c.WriteLine(chkb)
                    CloseWriter(c, True)
                End If
                NoteUrl = String.Empty
                If Me.Text <> "Branch Selection" Then SeeWhatsNew(True)
                WnewBr.Navigate("about:blank")
            End If
            MyBase.Close()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(c, False)
        End Try
    End Sub
    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdSend.Click
        Try
            ' Calls the Clickatell push API by navigating the hidden WebBrowser1. The message text
            ' is escaped, so spaces and "&" in it do not break the query string. The reply page is
            ' not read before the confirmation box appears.
            WebBrowser1.Navigate("http://api.clickatell.com/mms/si_push?api_id=YOUR_API_ID&" &
                                 "user=YOUR_USER&password=YOUR_PASSWORD&" &
                                 "to=" & txtMob.Text &
                                 "&si_text=" & Uri.EscapeDataString(txtMsg.Text) &
                                 "&si_id=101" &
                                 "&si_url=" & SMSurl)
            MsgBox("Image has been sent    ", vbInformation + MsgBoxStyle.OkCancel, "Sent")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdStop.Click
        Try
            Timer1.Stop()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' txtInterval is read as seconds and turned into milliseconds, so "1.5" gives 1500. Text that
    ''' is not numeric fails in CDbl, and a zero or negative result is refused by Timer.Interval.
    ''' Both are reported by the catch, and the timer is then left unstarted.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdTest.Click
        Try
            man = True
            Timer1.Interval = CInt(CDbl(Me.txtInterval.Text) * 1000)
            Timer1.Start()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmdUserg_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdUserg.Click
        Try
            WnewBr.Navigate("about:blank")
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            ' Blanking the page and pumping messages first forces a fresh load of the user guide
            ' page rather than keeping whatever was shown.
            WnewBr.Navigate("https://www.catalogue-downloads.example/download/userguide/v7/ac user guide.htm")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Try
            Timer2.Start()
            ' The tick is called once by hand so the label updates at once instead of after the
            ' first interval.
            Timer2_Tick(Timer2, New System.EventArgs)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Timer1 is stopped first so lstTime does not change while it is written. The file starts with
    ''' the URL and a blank line, followed by every lstTime entry, and its name comes from the
    ''' current time through Format.
    ''' </summary>
    Private Sub cmdWriteLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdWriteLog.Click
        Dim c As StreamWriter = Nothing
        Try
            Dim i As Integer
            Timer1.Stop()
            c = OpenWriter(Path & "LOGFILE" & Format(Now, "HHmmss", False) & ".dat", False)
            c.WriteLine(Me.txtUrl.Text)
            c.WriteLine(String.Empty)
            For i = 0 To Me.lstTime.Items.Count - 1
                c.WriteLine(lstTime.Items(i))
            Next i
            CloseWriter(c, True)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(c, False)
        End Try
    End Sub

    ''' <summary>
    ''' The code that selects the log matches F9: FPS deletes fpslog.txt, and every other code
    ''' deletes ecplog.txt. The list is emptied either way, even if no file existed.
    ''' </summary>
    Private Sub cmdClearECPLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmdClearECPLog.Click
        Try
            If SYBEMEXCode = "FPS" AndAlso File.Exists(Path & "fpslog.txt") Then File.Delete(Path & "fpslog.txt")
            If SYBEMEXCode <> "FPS" AndAlso File.Exists(Path & "ecplog.txt") Then File.Delete(Path & "ecplog.txt")
            Me.lstNew.Items.Clear()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Timer2.Tick
        Try
            lblCustAc4.Text = "Please Wait... " & Cntr
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            ' Val turns an empty or non-numeric Cntr into 0, so the first tick shows the old text
            ' and stores "1". Cntr is kept as a string.
            Cntr = CStr(Val(Cntr) + 1)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub WnewBr_DocumentComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WnewBr.DocumentCompleted
        Try
            ' Keeping the loaded document in HTML connects its ContextMenuShowing event to
            ' HTML_oncontextmenu. This happens only when UseIE is set.
            If UseIE Then HTML = WnewBr.Document
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub WnewBr_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles WnewBr.NewWindow
        Try
            ' With UseIE set, links that would open a new window are cancelled, so the content
            ' stays in this form.
            If UseIE Then e.Cancel = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub HTML_oncontextmenu(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles HTML.ContextMenuShowing
        Try
            ' Returning False stops the browser's own right-click menu for the document held in
            ' HTML.
            e.ReturnValue = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSupp_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    lstSupp.MouseDoubleClick
        Try
            ' The second "^"-separated piece of the selected item becomes NoEngSec. With nothing
            ' selected, SelectedIndex is -1, the item lookup throws, and the catch reports it
            ' without closing the form.
            NoEngSec = field(CStr(lstSupp.Items(lstSupp.SelectedIndex)), "^", 2)
            Me.Close()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstSupp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    lstSupp.KeyPress
        Try
            ' Only Enter (13) acts: its character is blanked, and then the selection is taken the
            ' same way as on a double-click. Every other key passes through unchanged.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = CChar(String.Empty)
            Else
                Exit Sub
            End If
            NoEngSec = field(CStr(lstSupp.Items(lstSupp.SelectedIndex)), "^", 2)
            Me.Close()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtInterval_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInterval.KeyPress
        Try
            ' Enter applies the interval to Timer1 without starting it. The
            ' seconds-to-milliseconds rule and the failure cases are the same as in cmdTest_Click.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = CChar(String.Empty)
            Else
                Exit Sub
            End If
            Timer1.Interval = CInt(CDbl(Me.txtInterval.Text) * 1000)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' The Load event fires only the first time a form instance is displayed. When scrTypeChanged
    ''' is set, Load is run again by hand so a reused instance rebuilds itself for the new screen.
    ''' </summary>
    Public Shadows Sub Show()
        Try
            MyBase.Show()
            If scrTypeChanged Then frmWhatsNew_Load(Me, New System.EventArgs) 'change of screen
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Puts the eighteen separate labels into slots 0 to 17 of lblVrmPath so other code can address
    ''' them by index. The array must already have at least eighteen slots.
    ''' </summary>
    Private Sub CreateControlarrays()
        Try
            lblVrmPath(0) = lblVrmPath0
            lblVrmPath(1) = lblVrmPath1
            lblVrmPath(2) = lblVrmPath2
            lblVrmPath(3) = lblVrmPath3
            lblVrmPath(4) = lblVrmPath4
            lblVrmPath(5) = lblVrmPath5
            lblVrmPath(6) = lblVrmPath6
            lblVrmPath(7) = lblVrmPath7
            lblVrmPath(8) = lblVrmPath8
            lblVrmPath(9) = lblVrmPath9
            lblVrmPath(10) = lblVrmPath10
            lblVrmPath(11) = lblVrmPath11
            lblVrmPath(12) = lblVrmPath12
            lblVrmPath(13) = lblVrmPath13
            lblVrmPath(14) = lblVrmPath14
            lblVrmPath(15) = lblVrmPath15
            lblVrmPath(16) = lblVrmPath16
            lblVrmPath(17) = lblVrmPath17
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Lines of ecplog.txt replace the list contents. If the file is missing, the list is still
    ''' shown empty. Placement uses values converted through TwipIt and matches SeeFPSlog and
    ''' SeeTime, so all three views share one position.
    ''' </summary>
    Public Sub SeeECPlog()
        Dim c As StreamReader = Nothing
        Try
            Me.lstNew.Items.Clear()
            If File.Exists(Path & "ecplog.txt") Then
                c = OpenReader(Path & "ecplog.txt")
                Do While Not c.EndOfStream
                    Me.lstNew.Items.Add(c.ReadLine)
                Loop
                CloseReader(c, True)
            End If

            Me.lstNew.Top = CInt(TwipIt(2850))
            Me.lstNew.Height = CInt(TwipIt(3630))
            Me.lstNew.Left = 0
            Me.lstNew.Visible = True
            Me.lstNew.BringToFront()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseReader(c, False)
        End Try
    End Sub

    ''' <summary>
    ''' Works like SeeECPlog but reads fpslog.txt, which is the log that F9 opens for the FPS code.
    ''' </summary>
    Public Sub SeeFPSlog()
        Dim c As StreamReader = Nothing
        Try
            Me.lstNew.Items.Clear()
            If File.Exists(Path & "fpslog.txt") Then
                c = OpenReader(Path & "fpslog.txt")
                Do While Not c.EndOfStream
                    lstNew.Items.Add(c.ReadLine)
                Loop
                CloseReader(c, True)
            End If

            Me.lstNew.Top = CInt(TwipIt(2850))
            Me.lstNew.Height = CInt(TwipIt(3630))
            Me.lstNew.Left = 0
            Me.lstNew.Visible = True
            Me.lstNew.BringToFront()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseReader(c, False)
        End Try
    End Sub

    ''' <summary>
    ''' Lists MainUrl, then a blank line, then the lines of time.txt if it exists, and always ends
    ''' with a total built from Tdf. F12 on the "System Information" screen opens this view.
    ''' </summary>
    Private Sub SeeTime()
        Dim c As StreamReader = Nothing
        Try
            Me.lstNew.Items.Clear()
            Me.lstNew.Items.Add(MainUrl)
            Me.lstNew.Items.Add(String.Empty)
            If File.Exists(Path & "time.txt") Then
                c = OpenReader(Path & "time.txt")
                Do While Not c.EndOfStream
                    Me.lstNew.Items.Add(c.ReadLine)
                Loop
                CloseReader(c, True)
            End If
            Me.lstNew.Items.Add("Total              " & Tdf & " Seconds")
            Me.lstNew.Top = CInt(TwipIt(2850))
            Me.lstNew.Height = CInt(TwipIt(3630))
            Me.lstNew.Left = 0
            Me.lstNew.Visible = True
            Me.lstNew.BringToFront()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseReader(c, False)
        End Try
    End Sub

    ''' <summary>
    ''' Brings the server-testing frame to the top-left corner of the form, with its left edge set
    ''' through TwipIt(-15).
    ''' </summary>
    Private Sub TestServer()
        Try
            Me.fraServerTesting.Visible = True
            Me.fraServerTesting.BringToFront()
            Me.fraServerTesting.Left = CInt(TwipIt(-15))
            Me.fraServerTesting.Top = 0
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
End Class
End Namespace
