' Handles several main-window command buttons, the form-wide keyboard shortcuts and the shutdown
' sequence that runs before the process ends. The KeyDown handler routes keys in a fixed priority
' order. Enter in the part-info grid editor comes first, then keys consumed by whichever overlay
' panel or child form is visible, and only then the general shortcuts, which mostly call the same
' Click handlers the buttons use. Quitting saves cached price rows, runs download and version
' checks, deletes temporary files and refreshes remote settings before terminating. Option Compare
' Text makes every string = and Like comparison in this file case-insensitive.
Option Compare Text

Imports System.Web.Services
Imports System.Xml
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports C1.Win.C1SuperTooltip
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Threading
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Command Button Clicks"

    ''' <summary>
    ''' Opens frmEstimate modally with a back-reference to this form, so the method returns only
    ''' after that dialog closes; any exception goes to E7000 tagged with the module and method
    ''' name.
    ''' </summary>
    Private Sub cmdIncParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIncParts.Click
        'shows form to estimate physical cat
        Try
            Dim f As New frmEstimate()
            f._MainForm = Me
            f.ShowDialog()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub cmdNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNotes.Click
        'show the screen to input notes
        Try
            ' Reuses an open frmNotes found by name rather than creating a second instance, then
            ' disables the vehicle, group and supplier selectors before showing it.
            Dim frmNot As frmNotes = FindFormByName("frmNotes")
            If frmNot Is Nothing Then frmNot = New frmNotes
            cmbVrmLast.Enabled = False
            cmbMake.Enabled = False
            cmbMod.Enabled = False
            cmbSubMod.Enabled = False
            cmbEng.Enabled = False
            cmbYear.Enabled = False
            cmbPrgGrp.Enabled = False
            cmbSubGrp.Enabled = False
            lstSupplier.Enabled = False
            cmbVrmLast.Enabled = False
            ' The parts grid height depends on ApartLink: 225 when it is set, 288 otherwise.
            If ApartLink Then
                tdbParts.Height = 225
            Else
                tdbParts.Height = 288
            End If
            ' The screen mode and back-reference are set before Show; the form is shown modelessly
            ' with this form as Owner, so this method returns immediately.
            frmNot.xWhichScreen = frmNotes.ScreenMode.NotesButton
            frmNot._MainForm = Me
            frmNot.Owner = Me
            frmNot.Show()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the shutdown steps in a fixed order and then stops the process with the End statement,
    ''' which does not raise the form's closing events. ErrStr is updated before each risky step as
    ''' a breadcrumb. If an exception escapes, its last value is shown in a message box before the
    ''' error goes to E7000, identifying the step that failed.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles cmdQuit.Click
        'Quit the application
        Dim Vr As String
        Dim xml1 As System.Xml.XmlDocument
        Dim root As XmlNodeList
        Dim ErrStr As String = ""
        Dim NewVr As String
        Dim I As Integer
        Dim SFileA() As String
        Dim ErrMsg As String = String.Empty
        Dim OpSysWriter As System.IO.StreamWriter = Nothing
        Dim OpSysReader As System.IO.StreamReader = Nothing
        Try
            If System.IO.File.Exists(Path & "TESTBACKUP") Then System.IO.File.Delete(Path & "testbackup")
            cmdQuit.Enabled = False
            ' Each row of PriceFilePrices is written to pra.dl as its first three columns joined
            ' by ^. For example, a row holding A, 10 and 2 becomes the line A^10^2.
            If UsePriceFA Then
                I = -1
                OpSysWriter = OpenWriter(Path & "pra.dl", False)
                For I = 0 To PriceFilePrices.UpperBound(1)
                    OpSysWriter.WriteLine(PriceFilePrices(I, 0) & "^" & _
                        PriceFilePrices(I, 1) & "^" & PriceFilePrices(I, 2))
                Next I
                CloseWriter(OpSysWriter, True)
            End If
            ErrStr = "apl"
            If ApartLink Then
                ErrStr = "vset s"
                Call VRMAPSet()
                ErrStr = "vset f"
            End If
            ' AcdataCon is closed here only for supplier BB when the code is neither UPART nor
            ' UPARTE; a separate close happens further down when NetDown is set.
            If VrmSupplier = "BB" Then
                If SYBEMEXCode <> "UPART" And SYBEMEXCode <> "UPARTE" Then
                    ErrStr = "ac"
                    AcdataCon.Close()
                End If
            End If
            ' With the network up, the code picks a file name: upgeps.exe when the code is EPS,
            ' upgn.exe otherwise. If that file is missing, DownUPG(False) runs. If it exists and
            ' UPvr exists, DownUPG(True) runs. If it exists but UPvr does not, UPvr is created
            ' holding 1, so the next quit takes the DownUPG(True) path.
            If NetDown = False Then
                If SYBEMEXCode = "EPS" Then
                    If System.IO.File.Exists(Path & "upgeps.exe") = False Then
                        ErrStr = "d1"
                        DownUPG(False)
                    Else
                        If System.IO.File.Exists(Path & "UPvr") Then
                            ErrStr = "d2"
                            DownUPG(True)
                        Else
                            ErrStr = "d3"
                            OpSysWriter = OpenWriter(Path & "UPvr", False)
                            OpSysWriter.WriteLine("1")
                            CloseWriter(OpSysWriter, True)
                        End If
                    End If
                Else
                    If System.IO.File.Exists(Path & "upgn.exe") = False Then
                        ErrStr = "d4"
                        DownUPG(False)
                    Else
                        If System.IO.File.Exists(Path & "UPvr") Then
                            ErrStr = "d5"
                            DownUPG(True)
                        Else
                            ErrStr = "d6"
                            OpSysWriter = OpenWriter(Path & "UPvr", False)
                            OpSysWriter.WriteLine("1")
                            CloseWriter(OpSysWriter, True)
                        End If
                    End If
                End If
            End If
            ' Vr is cleared before reuse. CheckVersion receives 0 when the vr file is absent,
            ' otherwise the first line of that file.
            Vr = String.Empty
            If System.IO.File.Exists(Path & "vr") = False Then
                ErrStr = "d7"
                CheckVersion("0")
            Else
                ErrStr = "d8"
                OpSysReader = OpenReader(Path & "vr")
                Vr = OpSysReader.ReadLine
                CloseReader(OpSysReader, True)
                ErrStr = "d9"
                CheckVersion(Vr)
            End If
            ErrStr = "d10"
            DownlMMI()
            ' DoEvents between the quit steps lets pending window messages be processed while long
            ' work runs.
            Application.DoEvents()
            ErrStr = "d11"
            GetSysInfo()
            Application.DoEvents()
            ErrStr = "d12"
            ' The attributes are reset to normal first because File.Delete throws on a read-only
            ' file.
            If System.IO.File.Exists(Path & "Acm") Then
                SetAttr(Path & "Acm", vbNormal)
                System.IO.File.Delete(Path & "Acm")
            End If
            Application.DoEvents()
            ' Deletes every HTML file in Path whose name starts with Pcn. With Pcn 12, both
            ' 12.html and 12v.html match 12*.html, including the v.html file that cmdZoom_Click
            ' displays.
            SFileA = System.IO.Directory.GetFiles(Path, Pcn & "*.html")
            For I = 0 To SFileA.Length - 1
                ErrStr = "d13"
                System.IO.File.Delete(SFileA(I))
            Next
            If NetDown Then
                ErrStr = "d14"
                AcdataCon.Close()
            End If
            If System.IO.File.Exists(Path & "ecplog.txt") Then
                ErrStr = "d15"
                System.IO.File.Delete(Path & "ecplog.txt")
            End If
            ' When RunBackupURL is False, the version stored in bckurlv.dl is compared with the
            ' AC1 value in the server response. When they differ and the document's second child
            ' node has children, BackupURL takes the first AC element's text. Without bckurlv.dl,
            ' no request is made.
            If RunBackupURL = False Then
                If System.IO.File.Exists(Path & "bckurlv.dl") = False Then
                    ErrStr = "d16"
                    Vr = "UPDATE"
                Else
                    ErrStr = "d17"
                    OpSysReader = OpenReader(Path & "bckurlv.dl")
                    Vr = OpSysReader.ReadLine
                    CloseReader(OpSysReader, True)
                    ' The two log entries record DateAndTime.Timer, seconds since midnight, so
                    ' their difference is the time the request took.
                    WriteAClog(" quit start   - " & DateAndTime.Timer)
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                        "&Password=" & Enc.Encr(Password) & "&MAMc=" & "&V=113"
                    xml1 = New System.Xml.XmlDocument
                    GetRemoteXML(XmlUrl, xml1, ErrMsg)
                    WriteAClog(" quit end   - " & DateAndTime.Timer)
                    root = xml1.GetElementsByTagName("AC1")
                    ' bckurl.dl and bckurlv.dl are rewritten whenever AC1 is present, even when
                    ' the version is unchanged. A response with no AC1 leaves both files as they
                    ' were.
                    If root.Count > 0 Then
                        NewVr = root.Item(0).InnerText
                        If Vr <> NewVr Then
                            'need to update the backup url
                            If xml1.ChildNodes(1).ChildNodes.Count <> 0 Then
                                root = xml1.GetElementsByTagName("AC")
                                If root.Count > 0 Then BackupURL = root.Item(0).InnerText
                            End If
                        End If
                        root = Nothing
                        xml1 = Nothing
                        ErrStr = "d18"
                        OpSysWriter = OpenWriter(Path & "bckurl.dl", False)
                        OpSysWriter.WriteLine(BackupURL)
                        CloseWriter(OpSysWriter, True)
                        ErrStr = "d19"
                        OpSysWriter = OpenWriter(Path & "bckurlv.dl", False)
                        OpSysWriter.WriteLine(NewVr)
                        CloseWriter(OpSysWriter, True)
                    End If
                End If
            Else
                ' When RunBackupURL is set, the backup-URL refresh is skipped and RemoveLogin runs
                ' instead.
                ErrStr = "d20"
                RemoveLogin()
            End If
            If RunBackupURL = False Then
                ' For codes EPS and ECPL, Vr becomes GET when epspr.dl is missing or when the
                ' first space-separated field of its modification time text differs from the same
                ' field of the current time text.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    Vr = String.Empty
                    If System.IO.File.Exists(Path & "epspr.dl") = False Then
                        Vr = "GET"
                    Else
                        If field(CStr(FileDateTime(Path & "epspr.dl")), " ", 1) <> field(CStr(Now), " ", 1) Then
                            Vr = "GET"
                        End If
                    End If
                    If Vr = "GET" Then
                        'download updates for prices issue
                        ErrStr = "d21"
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                            "&Password=" & Enc.Encr(Password) & "&MAMc=" & "&V=93"
                        ErrMsg = String.Empty
                        xml1 = New System.Xml.XmlDocument
                        GetRemoteXML(XmlUrl, xml1, ErrMsg)
                        ' Only an error-free response rewrites epspr.dl, one line per AC element's
                        ' text. After a failure the old file keeps its old time, so a later quit
                        ' requests it again.
                        If ErrMsg = String.Empty Then
                            root = xml1.GetElementsByTagName("AC")
                            OpSysWriter = OpenWriter(Path & "epspr.dl", False)
                            For I = 0 To root.Count - 1
                                OpSysWriter.WriteLine(root(I).InnerText)
                            Next
                            CloseWriter(OpSysWriter, True)
                        End If
                        root = Nothing
                        xml1 = Nothing
                    End If
                End If
            End If
            End
        Catch ex As Exception
            MsgBox(" " & ErrStr)
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", True)
        Finally
            ' Finally closes whichever reader or writer variable is still assigned, covering an
            ' exception thrown between an Open call and its matching Close.
            CloseReader(OpSysReader)
            CloseWriter(OpSysWriter)
        End Try
    End Sub

    ''' <summary>
    ''' Clears filters and redraws the parts grid from its current source array. For UPART-prefixed
    ''' codes with RunPrileriaOwnData, it only clears each filter combo that has items and stops
    ''' there.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        'clears the screen etc
        Try
            tdbParts.Col = 0
            Dim I As Integer
            Dim Msel As Boolean
            Dim JJ As Integer
            Dim frm As frmSearch
            If SYBEMEXCode Like "UPART*" And RunPrileriaOwnData Then
                For I = 0 To cmbFilter.Count - 1
                    If cmbFilter(I).Items.Count > 0 Then cmbFilter(I).SelectedIndex = -1
                Next
                Exit Sub
            End If
            ' Msel records whether any filter held a choice above index 0 before clearing.
            ' Normally filters 0 to 5 (six) are reset; with RunLarge, filters 0 to 12 (thirteen).
            Msel = False
            BrSolid = False
            BrVented = False
            cmdSolid.BackColor = System.Drawing.SystemColors.ButtonFace
            cmdVented.BackColor = System.Drawing.SystemColors.ButtonFace
            If cmbBrSup.Items.Count > 0 Then cmbBrSup.SelectedIndex = 0
            JJ = 5
            If RunLarge Then JJ = 12
            For I = 0 To JJ
                If cmbFilter(I).Items.Count > 0 Then
                    If cmbFilter(I).SelectedIndex > 0 Then Msel = True
                    cmbFilter(I).SelectedIndex = -1
                End If
            Next
            If Msel = False Then
                ' Setting index 0 and then -1 raises SelectedIndexChanged twice, so the first
                ' non-empty filter's handler runs even though the final index is the cleared
                ' state.
                For I = 0 To JJ
                    'set the first filter to show rubber
                    If cmbFilter(I).Items.Count >= 1 Then
                        cmbFilter(I).SelectedIndex = 0
                        cmbFilter(I).SelectedIndex = -1
                        Exit For
                    End If
                Next
            End If
            ' Column 36 of every row from 1 up is cleared in the current array before UseResGrd is
            ' turned off and the grid is rebuilt. That array is TmpGrd when FiltArray is set,
            ' PrtGrd otherwise.
            If FiltArray Then
                For I = 1 To TmpGrd.UpperBound(1)
                    TmpGrd(I, 36) = String.Empty
                Next
                UseResGrd = False
                UpdateTdbGrid(tdbParts, TmpGrd)
            Else
                For I = 1 To PrtGrd.UpperBound(1)
                    PrtGrd(I, 36) = String.Empty
                Next
                UseResGrd = False
                UpdateTdbGrid(tdbParts, PrtGrd)
            End If
            tdbParts.TopRow = 0
            ' Row 1 is selected only when a row exists beyond the fixed header rows; with one
            ' fixed row, the grid needs at least two rows.
            If tdbParts.Rows.Count >= tdbParts.Rows.Fixed + 1 Then
                SetRow(tdbParts, 1, False, False)
            End If
            If tdbParts.Enabled = False Then tdbParts.Enabled = True
            'put the focus back on tdbparts if the search form is close
            frm = FindFormByName("frmSearch")
            If frm IsNot Nothing Then
                If frm.Visible = False Then
                    tdbParts.Focus()
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing unless ApartGrd exists, its upper bound is at least 1, and the current row's
    ''' value in the column from GetAPartGridCol(0) is non-empty.
    ''' </summary>
    Private Sub cmdStockMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStockMB.Click
        'view stock availability from apart
        Try
            If ApartGrd Is Nothing Then Exit Sub
            If ApartGrd.UpperBound(1) < 1 Then Exit Sub
            If ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)) = String.Empty Then Exit Sub
            ' If the ACLink call throws, RestartACLink is tried once and the call is repeated; a
            ' second failure falls through to the outer handler.
            Try
                ACLink.APShowB214(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)))
            Catch ex As Exception
                If RestartACLink() = False Then Exit Sub
                ACLink.APShowB214(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)))
            End Try
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub cmdZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoom.Click
        ' If frmBuyersGuide is found and visible, the browser is cleared to a blank page, picCross
        ' is hidden and the method returns early. Otherwise the Pcn v.html page is shown if it
        ' exists, and the parts-grid click handling is rerun.
        Try
            Dim frm As frmBuyersGuide = FindFormByName("frmBuyersGuide")
            If frm IsNot Nothing Then
                If frm.Visible Then
                    WebBrowser1.Navigate("about:blank")
                    picCross.Visible = False
                    Return
                End If
            End If
            Application.DoEvents()
            If System.IO.File.Exists(Path & Pcn & "v.html") Then
                WebBrowser1.Navigate(Path & Pcn & "v.html")
            End If
            cmdFull.BringToFront()
            cmdIMGRec.BringToFront()
            cmdPrint.Visible = True
            picCross.Visible = False
            Click_tdbParts()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' LastUsed is stamped on every key. Most branches exit after acting, so a key consumed by a
    ''' visible panel or child form never reaches the general shortcuts further down.
    ''' </summary>
    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            LastUsed = Now
            If e.KeyCode = Keys.Enter Then
                If Me.ActiveControl.Parent IsNot Nothing Then
                    ' Enter in the tdbAPartInfo editor runs the include action only for a
                    ' non-empty numeric value, with the grid disabled during the call. Enter there
                    ' is suppressed either way.
                    If Me.ActiveControl.Parent Is tdbAPartInfo Then
                        If tdbAPartInfo.Editor.Text <> String.Empty AndAlso IsNumeric(tdbAPartInfo.Editor.Text) Then
                            tdbAPartInfo.Enabled = False
                            cmdInclude_Click(cmdInclude, New System.EventArgs)
                            tdbAPartInfo.Enabled = True
                        End If
                        e.SuppressKeyPress = True
                        Exit Sub
                    End If
                End If
            End If
            Dim xAns As Integer
            Dim frmH As frmHistory = FindFormByName("frmHistory")
            Dim frmIC As frmImageCompare = FindFormByName("frmImageCompare")
            Dim frmNot As frmNotes = FindFormByName("frmNotes")
            Dim frmBg As frmBuyersGuide = FindFormByName("frmBuyersGuide")
            ' With frmHistory visible, F8 and Escape are swallowed here, so F8 cannot reach the
            ' cmdIncParts shortcut below.
            If frmH IsNot Nothing Then
                If frmH.Visible And e.KeyCode = Keys.F8 Then
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
            End If
            If frmH IsNot Nothing Then
                If frmH.Visible And e.KeyCode = Keys.Escape Then
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
            End If
            ' Escape with frmImageCompare visible goes through cmdComp_Click rather than hiding
            ' that form directly.
            If frmIC IsNot Nothing Then
                If frmIC.Visible And e.KeyCode = Keys.Escape Then
                    e.SuppressKeyPress = True
                    cmdComp_Click(cmdComp, New System.EventArgs)
                    Exit Sub
                End If
            End If
            ' Escape on frmSel hides it and also clears AskVehChange.
            If frmSel.Visible And e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                frmSel.Visible = False
                AskVehChange = False
                Exit Sub
            End If
            If frmGrpS.Visible And e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                cmdSclose_Click(cmdSclose, New System.EventArgs)
                Exit Sub
            End If
            ' While frmGlass is visible, Escape, F2, F3 and F4 map to its own buttons (the last
            ' three only when those buttons are visible), and every key exits here whether or not
            ' it was handled.
            If frmGlass.Visible Then
                If e.KeyCode = Keys.Escape Then
                    cmdCancel_Click(cmdCancel, New System.EventArgs)
                    e.SuppressKeyPress = True
                End If
                If e.KeyCode = Keys.F2 And cmdGcancel.Visible = True Then
                    e.SuppressKeyPress = True
                    cmdGcancel_Click(cmdGcancel, New System.EventArgs)
                End If
                If e.KeyCode = Keys.F3 And cmdRepNext.Visible = True Then
                    e.SuppressKeyPress = True
                    cmdRepNext_Click(cmdRepNext, New System.EventArgs)
                End If
                If e.KeyCode = Keys.F4 And cmdCatPart.Visible = True Then
                    e.SuppressKeyPress = True
                    cmdCatPart_Click(cmdCatPart, New System.EventArgs)
                End If
                Exit Sub
            End If
            ' With frmBuyersGuide visible, only F11 (code EPS) and Alt+Q (codes EPS or ECPL) are
            ' acted on, and every key exits here. Unlike the general Alt+Q below, this one does
            ' not depend on RunBackupURL.
            If frmBg IsNot Nothing Then
                If frmBg.Visible Then
                    If SYBEMEXCode = "EPS" Then
                        If e.KeyCode = Keys.F11 And cmdInclude.Enabled And cmdInclude.Visible Then
                            e.SuppressKeyPress = True
                            Application.DoEvents()
                            cmdInclude_Click(cmdInclude, New System.EventArgs)
                        End If
                    End If
                    If SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPS" Then
                        If e.KeyCode = Keys.Q And e.Alt Then
                            e.SuppressKeyPress = True
                            Dim frm As FrmLogDetails = FindFormByName("FrmLogDetails")
                            If frm IsNot Nothing Then
                                frm.BringToFront()
                            Else
                                Click_mnuLogData()
                            End If
                        End If
                    End If
                    Exit Sub
                End If
            End If
            ' While frmPword is visible, Escape hides it and clears Pwok, F2 cancels and F3
            ' confirms; all other keys stop here.
            If frmPword.Visible Then
                If e.KeyCode = Keys.Escape Then
                    e.SuppressKeyPress = True
                    Pwok = False
                    frmPword.Visible = False
                End If
                If e.KeyCode = Keys.F2 Then
                    e.SuppressKeyPress = True
                    cmdPWCncl_Click(cmdPWCncl, New System.EventArgs)
                End If
                If e.KeyCode = Keys.F3 Then
                    e.SuppressKeyPress = True
                    cmdPWok_Click(cmdPWok, New System.EventArgs)
                End If
                Exit Sub
            End If
            ' Escape closes a visible frmNotes through its close button. Otherwise Escape asks to
            ' quit with No as the default button, QAns records the answer, and Yes runs
            ' cmdQuit_Click, which ends the process.
            If (frmNot IsNot Nothing AndAlso frmNot.Visible) And e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                frmNot.cmdNtClose.PerformClick()
            ElseIf e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                If SYBEMEXCode = "EPS" Then
                    xAns = MsgBox("Are you sure you want to quit EPS?    ", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxStyle), "Quit")
                Else
                    xAns = MsgBox("Are you sure you want to quit Autocat Plus?    ", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxStyle), "Quit")
                End If
                If xAns = vbNo Then
                    QAns = False
                Else
                    QAns = True
                    cmdQuit_Click(cmdQuit, New System.EventArgs)
                End If
            End If
            ' F2 runs the display action only when neither frmNotes nor frmBuyersGuide is found by
            ' name, whether or not those forms are visible.
            If frmNot Is Nothing AndAlso frmBg Is Nothing AndAlso e.KeyCode = Keys.F2 AndAlso cmdDisplay.Enabled Then
                e.SuppressKeyPress = True
                CmdDisplay_Click(cmdDisplay, New System.EventArgs)
            End If
            If e.KeyCode = Keys.F3 And cmdClearMulti.Enabled Then
                e.SuppressKeyPress = True
                cmdClearMulti_Click(cmdClearMulti, New System.EventArgs)
            End If
            If e.KeyCode = Keys.F4 And cmdCancel.Enabled Then
                e.SuppressKeyPress = True
                cmdCancel_Click(cmdCancel, New System.EventArgs)
            End If
            ' F5 to F9 are ignored whenever frmImageCompare is found. F9 maps to cmdFback for code
            ' APLL and to the stock view otherwise.
            If frmIC Is Nothing Then
                If e.KeyCode = Keys.F5 And cmdBuyGuide.Enabled Then
                    e.SuppressKeyPress = True
                    cmdBuyGuide_Click(cmdBuyGuide, New System.EventArgs)
                End If
                If e.KeyCode = Keys.F6 And cmdGen.Enabled Then
                    e.SuppressKeyPress = True
                    cmdGen_Click(cmdGen, New System.EventArgs)
                End If
                If e.KeyCode = Keys.F7 And cmdExhaust.Enabled Then
                    e.SuppressKeyPress = True
                    cmdExhaust_Click(cmdExhaust, New System.EventArgs)
                End If
                If e.KeyCode = Keys.F8 And cmdIncParts.Enabled And cmdIncParts.Visible Then
                    e.SuppressKeyPress = True
                    cmdIncParts_Click(cmdIncParts, New System.EventArgs)
                End If
                If SYBEMEXCode = "APLL" Then
                    If e.KeyCode = Keys.F9 And cmdFback.Enabled And cmdFback.Visible Then
                        e.SuppressKeyPress = True
                        cmdFback_Click(cmdFback, New System.EventArgs)
                    End If
                Else
                    If e.KeyCode = Keys.F9 And cmdStockMB.Enabled And cmdStockMB.Visible Then
                        e.SuppressKeyPress = True
                        cmdStockMB_Click(cmdStockMB, New System.EventArgs)
                    End If
                End If
            End If
            If e.KeyCode = Keys.F12 Then
                e.SuppressKeyPress = True
                mnuSysInf_Click(mnuSysInf, New System.EventArgs)
            End If
            ' Alt+Q does nothing here while RunBackupURL is set; an existing FrmLogDetails is
            ' brought to the front instead of opening a second one.
            If e.KeyCode = Keys.Q And e.Alt Then
                e.SuppressKeyPress = True
                If RunBackupURL = False Then
                    Dim frm As FrmLogDetails = FindFormByName("FrmLogDetails")
                    If frm IsNot Nothing Then
                        frm.BringToFront()
                        Exit Sub
                    Else
                        Click_mnuLogData()
                    End If
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                e.SuppressKeyPress = True
                ShowHelp()
            End If
            ' Unlike the frmBuyersGuide branch above, which limits F11 to code EPS, this F11 check
            ' applies to every code.
            If e.KeyCode = Keys.F11 And cmdInclude.Enabled And cmdInclude.Visible Then
                Application.DoEvents()
                e.SuppressKeyPress = True
                cmdInclude_Click(cmdInclude, New System.EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the index of the first list item matching ToSearch regardless of case, or -1 when
    ''' nothing matches or the list is empty. Searching abc in the list X, ABC, abc gives 1. The
    ''' result is preset to -1, so an exception before a match still returns -1.
    ''' </summary>
    Private Function SearchList(ByVal ToSearch As String, ByRef lstList As ListBox) As Integer
        SearchList = -1
        Try
            Dim I As Integer
            For I = 0 To lstList.Items.Count - 1
                If LCase(lstList.Items(I)) = LCase(ToSearch) Then
                    SearchList = I
                    Exit For
                End If
            Next
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Function

End Class
End Namespace
