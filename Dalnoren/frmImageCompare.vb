' Shows a comparison window beside the main form: the parts-grid row's picture and supplier
' details on one side, and a part number typed into txtImgComp on the other. The form reads the
' selected row and arrays from MForm, so MForm must be set through _MainForm before the form
' loads. Load sizes and places the window, formats the nine-column grid, and may fill
' MForm._ProdInfo2 from ProdInfo through GetImgInfo and MatchInfoToPartLine. Pressing Enter in the
' text box fetches remote XML for the typed part and loads its large image. The print button sends
' both blocks and two downloaded pictures to a Printer. Closing calls MForm.Close_ImageCompare,
' and the closed form disposes itself.
Option Compare Text
Imports bellaRix
Imports C1.Win.C1FlexGrid
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports XArrayDBObject
Namespace Dalnoren
Public Class frmImageCompare

    Private ModuleName As String = "frmImageCompare/"
    ''' <summary>
    ''' Main form whose parts grid, vehicle combo boxes, _ApartGrd and _ProdInfo2 are read. It must
    ''' be set before Load, because Load, the layout methods and FormClosing all dereference it.
    ''' </summary>
    Private MForm As MainForm
    Friend WriteOnly Property _MainForm() As MainForm
        Set(ByVal Value As MainForm)
            MForm = Value
        End Set
    End Property
    ''' <summary>
    ''' Picture name appended to PicUrl for the first picture on the printout. If it is never set,
    ''' the download URL is PicUrl alone.
    ''' </summary>
    Private ImgCompLine As String
    WriteOnly Property _ImgCompLine() As String
        Set(ByVal Value As String)
            ImgCompLine = Value
        End Set
    End Property

    ''' <summary>
    ''' The order of calls matters. SetupScreen positions some browsers from Me.Top and Me.Left,
    ''' which SetScreenSizeAndLocation sets first. SetScreenSizeAndLocation also clears txtImgComp
    ''' before GetImgInfo runs.
    ''' </summary>
    Private Sub frmImageCompare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetScreenSizeAndLocation()
            SetupGrid()

            ' For EPS and ECPLPL the supplier grid is not filled at load. For every other code,
            ' the selected tdbParts row and ProdInfo are copied into MForm._ProdInfo2, which is
            ' passed ByRef and so is replaced with a new array.
            If Not SYBEMEXCode = "EPS" And Not SYBEMEXCode = "ECPLPL" Then 'Dev-13679 - Image Compare in Gold run not showing Supplier info.
                'Dev-13107 - added to show Supp Info
                GetImgInfo(GetRow(MForm.tdbParts), MForm._ProdInfo2, ProdInfo)
                'end DEV-13107 - Image Compare in Gold run not showing Supplier info
            End If

            ' Focus goes to the text box so the user can type a part number and press Enter right
            ' away.
            SetupScreen()
            txtImgComp.Focus()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form, Alt+P prints and Alt+H hides. P and H without Alt pass through
    ''' unchanged.
    ''' </summary>
    Private Sub frmImageCompare_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Suppressing the key stops the same keystroke from reaching a focused control
                    ' after the form acts on it.
                    e.SuppressKeyPress = True
                    Me.Close()
                Case Keys.P
                    If e.Alt = True Then
                        e.SuppressKeyPress = True
                        cmdPrintComp.PerformClick()
                    End If
                Case Keys.H
                    If e.Alt = True Then
                        e.SuppressKeyPress = True
                        cmdHide.PerformClick()
                    End If
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmImageCompare_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The form is disposed once closed, so a new instance is needed to show it again.
            Me.Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmImageCompare_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Tag is set before MForm.Close_ImageCompare runs, so that call already sees the form
            ' marked as closing.
            Me.Tag = "Closing"
            MForm.Close_ImageCompare()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHide.Click
        Try
            Me.Close()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a page with a centred header, the vehicle text from MForm's combo boxes, and two
    ''' blocks. The first block is the label's part number, ProdInfo and the ImgCompLine picture.
    ''' The second is the typed part number, MForm._ProdInfo2 and the grid row's picture. Any error
    ''' is passed to E7000, and the cursor is restored in Finally.
    ''' </summary>
    Private Sub cmdPrintComp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintComp.Click
        Dim i As Integer        'Loop variable
        Dim Hdr As String       'Utility string
        Dim MyFile As String       'Name of the file downloaded
        Dim Line() As String     'Utility string
        Dim Tries As Byte
        Try
            Dim Printer As New Printer
            If SYBEMEXCode = "EPS" Then
                ' The row index is checked against the upper bound first, so a selected row past
                ' the end of _ApartGrd skips the awaiting-image test instead of indexing out of
                ' range.
                If MForm._ApartGrd.UpperBound(1) >= GetRow(MForm.tdbAPartInfo) Then
                    If UCase(MForm._ApartGrd(GetRow(MForm.tdbAPartInfo), 14)) = "AWAITING_IMAGE.JPG" Then Exit Sub 'If there is no image then don't try to print.
                End If
            End If

            If SYBEMEXCode = "EPS" Or Strings.Left(SYBEMEXCode, 4) = "FPST" Then
                Printer.ShowPrinter()
            ElseIf Globals.ApartLink Then
                Tries = 0
                ' At most two attempts are made. On the first failure Tries becomes 1. If the
                ' error is 462 and RestartACLink returns False, Tries jumps to 2 and the loop
                ' stops. Otherwise it tries once more, and a second failure ends the loop without
                ' an error.
                Do While Tries < 2
                    Try
                        ACLink.APSetPrinter(0, "PICTURE", 0) 'Added to work around the limit of printing 5 Pics per page (Looking into why this is so).
                        Tries = 2 'If we get past the above line, then no error and exit the loop.
                    Catch ex As Exception 'Error 462 = RPC call error
                        Tries += 1
                        If Err.Number = 462 AndAlso Tries = 1 AndAlso Not Globals.RestartACLink() Then
                            Tries = 2
                        End If
                    End Try
                Loop
            Else
                Printer.ShowPrinter()
            End If

            ' DoingEvents is True only while pending messages are pumped, so the screen can
            ' repaint after the printer choice before the wait cursor appears.
            Globals.DoingEvents = True
            System.Windows.Forms.Application.DoEvents()
            Globals.DoingEvents = False
            Cursor = Cursors.WaitCursor

            With Printer
                .FontBold = True
                .FontBold = False
                .FontBold = True
                .Print("", False)
                .Font = "Courier New"
                .FontSize = 14
                .FontUnderline = True
                If SYBEMEXCode = "EPS" Then
                    Hdr = "EPS Image Compare"
                ElseIf Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    Hdr = "UNICAT Image Compare"
                Else
                    Hdr = "Autocat+ Image Compare"
                End If
                ' The header is centred using the width of a string of W's of the same length. For
                ' "EPS Image Compare" that is 17 W's, so X is half the page width minus half that
                ' width. In Courier New every character has the same width.
                .CurrentX = .ScaleWidth / 2 - .TextWidth(StrDup(Len(Hdr), "W")) / 2
                .Print(Hdr, False)
                .Print("", False)
                .FontBold = False
                .FontUnderline = False
                .Print("")
                .FontSize = 10
                Erase Line
                ReDim Preserve Line(5)
                Line(0) = "Vehicle Details       : " & MForm.cmbMake.Text & ", " & MForm.cmbMod.Text & ", " & MForm.cmbEng.Text & ", " & MForm.cmbYear.Text
                Line(1) = ""
                Line(2) = "Part Number           : " & Replace(lblPartNum.Text, "Part number  :  ", "")
                .Print(Tab(4) & Line(0), False)
                .Print(Tab(4) & Line(1), False)
                .Print(Tab(4) & Line(2), False)
                .Print("", False)

                .FontBold = True
                .FontUnderline = True
                .Print(Tab(4) & "Supplier Information Details", False)
                .Print("", False)
                .FontBold = False
                .FontUnderline = False

                Erase Line
                ReDim Preserve Line(5)
                ' Each label and value is padded with spaces and then cut to 20 characters.
                ' "Brand" becomes "Brand" plus 15 spaces, and a 25-character value loses its last
                ' 5. A pair is printed only when its label is not blank.
                For i = 0 To ProdInfo.UpperBound(1)
                    If Trim$(ProdInfo(i, 0)) <> "" Then
                        .Print(Tab(4) & Strings.Left(ProdInfo(i, 0) & Space(20), 20) & ": " & _
                        Strings.Left(ProdInfo(i, 1) & Space(20), 20))
                    End If
                    If Trim$(ProdInfo(i, 2)) <> "" Then
                        .Print(Tab(4) & Strings.Left(ProdInfo(i, 2) & Space(20), 20) & ": " & _
                        Strings.Left(ProdInfo(i, 3) & Space(20), 20))
                    End If
                Next
                Dim PartNumStr As String = ""
                Dim Itm As String
                If RunLarge Then
                    Itm = 39
                Else
                    Itm = 34
                End If
                PartNumStr = ImgCompLine
                ' The download file is named from the current time as hours, minutes and seconds.
                ' At 14:05:09 it becomes Globals.Path & "140509".
                MyFile = Globals.Path & Globals.Format(Now, "HHmmss")
                DownloadFile(PicUrl & PartNumStr, MyFile, True)

                Try
                    ' Loading the file as an Image and disposing it at once checks that the
                    ' download is a readable picture and releases the file before Printer uses it.
                    ' Any failure is swallowed, and no picture is printed for this part.
                    If IO.File.Exists(MyFile) Then
                        Dim img As Image = Image.FromFile(MyFile)
                        img.Dispose()
                        .Print(MyFile, True, TwipIt(1000), TwipIt(4400))
                    End If
                Catch ex As Exception
                    'Ignore problems with checking whether file exists and Image.FromFile 
                End Try

                ' Seventeen blank lines move the text cursor down before the second part's block,
                ' which has its own picture position further down the page.
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                .Print("")
                ' Line(0) and Line(1) still hold the vehicle text from the first block. Only the
                ' part-number line changes to the typed value.
                Line(2) = "Part Number           : " & txtImgComp.Text
                .Print(Tab(4) & Line(0), False)
                .Print(Tab(4) & Line(1), False)
                .Print(Tab(4) & Line(2), False)
                .Print("", False)
                .FontBold = True
                .FontUnderline = True
                .Print(Tab(4) & "Supplier Information Details", False)
                .Print("", False)
                .FontBold = False
                .FontUnderline = False
                ReDim Line(5)
                For i = 0 To MForm._ProdInfo2.UpperBound(1)
                    If Trim$(MForm._ProdInfo2(i, 0)) <> "" Then
                        .Print(Tab(4) & Strings.Left(MForm._ProdInfo2(i, 0) & Space(20), 20) & ": " & _
                        Strings.Left(MForm._ProdInfo2(i, 1) & Space(20), 20))
                    End If
                    If Trim$(MForm._ProdInfo2(i, 2)) <> "" Then
                        .Print(Tab(4) & Strings.Left(MForm._ProdInfo2(i, 2) & Space(20), 20) & ": " & _
                        Strings.Left(MForm._ProdInfo2(i, 3) & Space(20), 20))
                    End If
                Next

                PartNumStr = ""
                If RunLarge Then
                    Itm = 39
                Else
                    Itm = 34
                End If

                ' The array that holds the current rows depends on UseRes, then FiltArray. A
                ' picture name is taken only when column 5 of that row is "1". Otherwise
                ' PartNumStr stays empty.
                If UseRes Then
                    If ResGrd(GetRow(MForm.tdbParts), 5) = "1" Then
                        PartNumStr = CStr(TmpGrd(GetRow(MForm.tdbParts), CInt(Itm)))
                    End If
                ElseIf FiltArray Then 'Dev-13042: AC-HCL: Images not shown properly when part is moved from Filtered AFR grid to Main grid
                    If TmpGrd(GetRow(MForm.tdbParts), 5) = "1" Then
                        PartNumStr = TmpGrd(GetRow(MForm.tdbParts), CInt(Itm))
                    End If
                Else
                    If PrtGrd(GetRow(MForm.tdbParts), 5) = "1" Then
                        PartNumStr = TmpGrd(GetRow(MForm.tdbParts), CInt(Itm))
                    End If
                End If

                ' The file name is built again from the current time. The same existence and
                ' readability check applies before the second picture is printed at the lower
                ' position.
                MyFile = Globals.Path & Globals.Format(Now, "HHmmss")
                DownloadFile(PicUrl & PartNumStr, MyFile, True)
                Try    'Dev-12686
                    If IO.File.Exists(MyFile) Then
                        Dim img As Image = Image.FromFile(MyFile)
                        img.Dispose()
                        .Print(MyFile, True, TwipIt(1000), TwipIt(11500))
                    End If
                Catch ex As Exception
                    'Ignore problems with checking whether file exists and Image.FromFile 
                End Try

            End With '    Printer
            ' EndDoc sends the page. If any earlier step throws, it is skipped and the error goes
            ' to E7000.
            Printer.EndDoc()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub txtImgComp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImgComp.Enter
        Try
            txtImgComp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtImgComp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImgComp.KeyPress
        Try
            ' Only the Enter key (code 13) acts. Clearing KeyChar stops the Enter from being
            ' handled as typed input.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = ""
                If SYBEMEXCode = "EPS" Then
                    ' Option Compare Text makes these SYBEMEXCode tests case-insensitive. The Up value
                    ' is 5 for EPS, 6 for ECPL, 7 for APLL and APLL01, and 4 otherwise.
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" & txtImgComp.Text & "&Up=5"
                ElseIf SYBEMEXCode = "ECPL" Then
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" & txtImgComp.Text & "&Up=6"
                ElseIf SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Then
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" & txtImgComp.Text & "&Up=7"
                Else
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" & txtImgComp.Text & "&Up=4"
                End If
                ' WebBrowser2 is cleared first, so an old picture is not left showing if the
                ' lookup finds nothing.
                WebBrowser2.Navigate("about:blank")
                DoingEvents = True
                Windows.Forms.Application.DoEvents()
                DoingEvents = False
                Dim xmlDoc As New XmlDocument
                Dim xmlNodes As XmlNodeList
                Dim ParseErr As String = ""
                If GetRemoteXML(XmlUrl, xmlDoc, ParseErr) Then
                    xmlNodes = xmlDoc.GetElementsByTagName("AC")
                    ' The picture name is field 6 of the "^"-separated text of the first AC
                    ' element. An empty field, or no AC element, leaves the browser blank.
                    If xmlNodes.Count > 0 AndAlso Trim(Globals.Field(xmlNodes.Item(0).InnerText, "^", 6)) <> "" Then
                        LoadLargeImg(True, Trim(Globals.Field(xmlNodes.Item(0).InnerText, "^", 6)))
                    End If
                Else
                    ' On a failed fetch or parse, only VRMErr records the reason. Nothing is shown
                    ' to the user here.
                    VRMErr = "Parse error = " & ParseErr
                End If
                xmlNodes = Nothing
                xmlDoc = Nothing

            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtImgComp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImgComp.Leave
        Try
            txtImgComp.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdLargeImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLargeImage.Click
        Try
            ' The False flag and empty name ask LoadLargeImg for its default large image rather
            ' than a looked-up name.
            LoadLargeImg(False, "")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the frame size and the window position relative to MForm, from RunLarge, ApartLink
    ''' and SYBEMEXCode. It then sizes the client area around the frame and clears the text box.
    ''' </summary>
    Private Sub SetScreenSizeAndLocation()
        Dim fsize As Size
        Try
            If Globals.RunLarge Then
                If Globals.ApartLink Then
                    frmImgComp.Width = 682
                    Me.Left = MForm.Left + MForm.tdbParts.Left + 8
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then    'Dev-13679 - Image Compare in Gold run not showing Supplier info.
                        Me.Top = MForm.Top + 30
                        'Dev-12679
                        frmImgComp.Height = 290
                        frmImgComp.Width = 1020
                        grdCompInfo.Visible = True
                        grdCompInfo.Top = 206
                        grdCompInfo.Width = 866
                    Else
                        Me.Top = MForm.Top + 52
                        frmImgComp.Height = 358
                        frmImgComp.Width = 892
                    End If
                Else
                    frmImgComp.Width = 682
                    Me.Left = MForm.Left + MForm.tdbParts.Left + 8
                    Me.Top = MForm.Top + 30
                    frmImgComp.Height = 302
                    frmImgComp.Width = 892
                End If
            Else
                Me.Top = (MForm.Top) + 315 - 53
                frmImgComp.Width = 690
                Me.Left = MForm.Left + 132
            End If
            ' The client area is the frame width plus twice its left offset, so the margins are
            ' equal. For example, Left 8 and Width 892 give a client width of 908.
            fsize.Width = frmImgComp.Left * 2 + frmImgComp.Width
            fsize.Height = frmImgComp.Top * 2 + frmImgComp.Height
            Me.ClientSize = fsize
            txtImgComp.Text = ""
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Places the two buttons and the grid, then sizes WebBrowser1 and WebBrowser2 for the chosen
    ''' layout. Some positions subtract Me.Left or Me.Top, so this must run after
    ''' SetScreenSizeAndLocation.
    ''' </summary>
    Private Sub SetupScreen()
        Try
            If Globals.RunLarge Then
                cmdHide.Width = MForm.cmdComp.Width
                cmdPrintComp.Left = TwipIt(5340)
                cmdPrintComp.Top = TwipIt(1790)
                cmdHide.Left = cmdPrintComp.Left + cmdPrintComp.Width - 1
                cmdHide.Top = cmdPrintComp.Top
                ' For EPS and ECPLPL the grid keeps the position set in SetScreenSizeAndLocation.
                ' Every other code moves it here.
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then    'Dev-13679 - Image Compare in Gold run not showing Supplier info.
                    If Globals.ApartLink Then
                        grdCompInfo.Top = 260
                        grdCompInfo.Left = 57 '3570 = 3620 - left(13730 - 13430)
                    Else
                        grdCompInfo.Top = 220
                        grdCompInfo.Left = 57
                    End If
                End If
            Else
                cmdHide.Top = cmdPrintComp.Top - cmdHide.Height + 1
                cmdHide.Left = cmdPrintComp.Left
                grdCompInfo.Top = 173
                grdCompInfo.Width = 666
            End If
            'Resize one or both of the WebBrowsers.
            If Globals.RunLarge Then
                If Globals.ApartLink Then
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then    'Dev-13679 - Image Compare in Gold run not showing Supplier info.
                        WebBrowser1.Top = 9
                        WebBrowser1.Height = 190
                        WebBrowser1.Left = 610 - Me.Left
                        'Dev-12679
                        WebBrowser2.Top = 9
                        WebBrowser2.Height = 190
                        'Dev-13107 - reset all selected rows when image is changing
                        'Dev-12568 - added to reset row highlight when image is changed with different backcolor
                        MForm.Click_tdbParts()
                        'end DEV-13107 - reset all selected rows when image is changing
                    Else
                        WebBrowser1.Top = WebBrowser2.Top
                        WebBrowser1.Height = 205
                    End If
                Else
                    WebBrowser1.Top = WebBrowser2.Top
                    WebBrowser1.Height = 185
                    WebBrowser2.Height = 184
                End If
                WebBrowser1.Left = 470
                WebBrowser1.Width = 312
            Else
                If Globals.ApartLink Then
                    Me.Top = (MForm.Top) + 315
                    WebBrowser2.Height = 133
                    WebBrowser1.Top = WebBrowser2.Top
                Else
                    WebBrowser1.Top = 260 - Me.Top
                    WebBrowser2.Height = 133
                End If
                WebBrowser1.Left = 360
                WebBrowser1.Height = 133
                WebBrowser1.Width = WebBrowser2.Width
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets widths for columns 0 to 8 in twips, so grdCompInfo must have at least nine columns.
    ''' Columns 0-3 hold one side's label and value pairs, 5-8 hold the other side's, and 4 is a
    ''' thin divider. It then makes every column read-only with yellow cells.
    ''' </summary>
    Private Sub SetupGrid()
        Dim gridCol As Integer
        Try
            If SYBEMEXCode = "EPS" Then
                grdCompInfo.Cols(0).Width = TwipIt(1000)
                grdCompInfo.Cols(1).Width = TwipIt(2000)
                grdCompInfo.Cols(2).Width = TwipIt(1000)
                grdCompInfo.Cols(3).Width = TwipIt(2000)
                grdCompInfo.Cols(4).Width = TwipIt(50) 'Added a column to make a large gap between Side1 & Side2 so that a vertical line can be shown.
                grdCompInfo.Cols(5).Width = TwipIt(1000)
                grdCompInfo.Cols(6).Width = TwipIt(2000)
                grdCompInfo.Cols(7).Width = TwipIt(1000)
                grdCompInfo.Cols(8).Width = TwipIt(2000)
            Else
                grdCompInfo.Cols(0).Width = TwipIt(1000)
                grdCompInfo.Cols(1).Width = TwipIt(1500)
                grdCompInfo.Cols(2).Width = TwipIt(1000)
                grdCompInfo.Cols(3).Width = TwipIt(1500)
                grdCompInfo.Cols(4).Width = TwipIt(50) 'Added a column to make a large gap between Side1 & Side2 so that a vertical line can be shown.
                grdCompInfo.Cols(5).Width = TwipIt(1000)
                grdCompInfo.Cols(6).Width = TwipIt(1500)
                grdCompInfo.Cols(7).Width = TwipIt(1000)
                grdCompInfo.Cols(8).Width = TwipIt(1500)
            End If

            With grdCompInfo
                .HighLight = HighLightEnum.Never
                .FocusRect = FocusRectEnum.None

                Dim StyNew As CellStyle
                StyNew = .Styles.Add("BlackCol")
                StyNew.BackColor = Color.Black
                StyNew.Border.Color = Color.Gray

                'Define normal column style
                StyNew = .Styles.Normal
                StyNew.Border.Color = Color.Gray
                StyNew.BackColor = Color.Yellow
                StyNew.ForeColor = Color.Black
                StyNew.TextAlign = TextAlignEnum.LeftTop

                For gridCol = 0 To .Cols.Count - 1
                    .Cols(gridCol).AllowEditing = False
                    ' Column 4 gets the black style, so the divider shows as a vertical black line
                    ' between the two sides.
                    If gridCol <> 4 Then 'Need the unheded 4th col to be black
                        .Cols(gridCol).Style = .Styles.Normal
                    Else
                        .Cols(4).Style = grdCompInfo.Styles("BlackCol")
                    End If

                Next
                .Styles.EmptyArea.BackColor = SystemColors.Control

                .ScrollBars = ScrollBars.Vertical

                .Rows.DefaultSize = 17
            End With

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a new ProdInfo2 from ProdInfo and shows it in grdCompInfo. ProdInfo columns 0-3 go
    ''' into columns 5-8, one row per ProdInfo row. When txtImgComp is not blank, columns 0-3 are
    ''' then filled from grid row Rw through MatchInfoToPartLine.
    ''' </summary>
    Public Sub GetImgInfo(ByVal Rw As Integer, ByRef ProdInfo2 As XArrayDB, _
                      ByRef ProdInfo As XArrayDB)
        Try
            'Moves supplier information from ProdInfo array into ProdInfo2 array
            ProdInfo2 = xArrayCOM.newXArrayDB()
            ProdInfo2.Clear()
            ProdInfo2.ReDim(0, 0, 0, 8)

            Dim i As Integer
            For i = 0 To ProdInfo.UpperBound(1)
                'Added this so that appropriate sized grid with no flicker is drawn.
                ProdInfo2.ReDim(0, i, 0, 8)
                ProdInfo2(i, 5) = ProdInfo(i, 0)
                ProdInfo2(i, 6) = ProdInfo(i, 1)
                ProdInfo2(i, 7) = ProdInfo(i, 2)
                ProdInfo2(i, 8) = ProdInfo(i, 3)
            Next

            Dim PrStr As String = ""
            Dim j As Integer = -1
            Dim k As Integer = 0
            ' In the normal layout, columns 11 to 29 of the row are scanned, and each label is
            ' read from SuppInfo column i - 10, that is 1 to 19. In the large layout the scan is
            ' columns 16 to 34, and the labels still come from columns 1 to 19.
            Dim Coln As Integer = 11
            Dim Cola As Integer = 10
            If RunLarge Then
                Coln = 16
                Cola = 15
            End If
            ' From Load the text box has just been cleared, so this branch is skipped and only
            ' columns 5-8 are filled.
            If Trim$(txtImgComp.Text) <> "" Then
                For i = Coln To Coln + 18
                    If Globals.UseRes Then
                        MatchInfoToPartLine(ResGrd, ProdInfo2, Rw, i, PrStr, k, j, Coln, Cola)
                    ElseIf Globals.FiltArray Then 'Dev-13042: AC-HCL: Images not shown properly when part is moved from Filtered AFR grid to Main grid
                        MatchInfoToPartLine(TmpGrd, ProdInfo2, Rw, i, PrStr, k, j, Coln, Cola)
                    Else
                        MatchInfoToPartLine(PrtGrd, ProdInfo2, Rw, i, PrStr, k, j, Coln, Cola)
                    End If
                Next
                ' A single label and value left over after the scan (k = 1) fills columns 0-1 of
                ' the next row. An extra row is appended only if ProdInfo2 is too short.
                If k = 1 And Trim(PrStr) <> "" Then
                    j = j + 1
                    If ProdInfo2.UpperBound(1) < j Then ProdInfo2.AppendRows(1)
                    ProdInfo2(j, 0) = Globals.Field(PrStr, "^", 1)
                    ProdInfo2(j, 1) = Globals.Field(PrStr, "^", 2)
                    PrStr = ""
                    k = 0
                End If
            End If
            ' UpdateTdbGrid redraws grdCompInfo from the finished ProdInfo2.
            UpdateTdbGrid(grdCompInfo, ProdInfo2)   'Dev-13107 - Image Compare in Gold run not showing Supplier info
            'Make sure the grid is big enough so that the highlighting covers all columns.
            If ProdInfo.UpperBound(1) > ProdInfo2.UpperBound(1) Then
                ' The grid is padded to one row per ProdInfo row plus its fixed rows, so the cell
                ' styling spans the longer side.
                grdCompInfo.Rows.Count = ProdInfo.UpperBound(1) + 1 + grdCompInfo.Rows.Fixed
            End If
            grdCompInfo.Visible = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Handles one column i of row Rw. A non-blank value is added to PrStr as "label^value^", and k
    ''' counts the values collected. When two pairs are held, they are written as fields 1 to 4 into
    ''' columns 0-3 of row pr + 1, and PrStr and k are reset. pr, PrStr and k are ByRef, so they
    ''' carry over between calls.
    ''' </summary>
    Private Sub MatchInfoToPartLine(ByRef grd As XArrayDB, ByRef ProdInfo2 As XArrayDB, ByRef Rw As Integer, ByRef i As Integer, _
                ByRef PrStr As String, ByRef k As Integer, ByRef pr As Integer, ByVal Coln As Integer, ByVal Cola As Integer)
        Try
            Dim Sw As Boolean = False
            'Moves supplier info into ProdInfo2 if it is up a line from the As Part
            If Trim(grd(Rw, i)) <> "" Then
                Dim m As Integer = -1
                ' The supplier row is found by matching SuppInfo column 0 against the key in
                ' column Coln + 21: column 32 normally, 37 in the large layout. A negative result
                ' means no match, and the label then becomes "info".
                m = SuppInfo.Find(0, 0, grd(Rw, Coln + 21), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                If m >= 0 Then
                    PrStr &= SuppInfo(m, i - Cola) & "^"
                Else
                    PrStr &= "info^"
                End If
                ' Checking m first avoids indexing SuppInfo with -1. For EPS and ECPLPL, a "QTY OF
                ' FIT" label is removed from PrStr, Sw is set, and the value is skipped, so that
                ' field never reaches the grid.
                If m <> -1 AndAlso (Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL") _
                AndAlso UCase(SuppInfo(m, i - Cola)) = "QTY OF FIT" Then
                    Sw = True
                    PrStr = Replace(PrStr, "QTY OF FIT^", "", 1, -1, vbTextCompare)
                End If
                If Not Sw Then
                    k += 1
                    PrStr &= grd(Rw, i) & "^"
                    ' For example, "Brand^X^" plus "Size^10^" gives fields Brand, X, Size and 10
                    ' in columns 0 to 3. Rows are overwritten in place, and a row is appended only
                    ' when pr passes the upper bound.
                    If k = 2 Then
                        pr = pr + 1
                        If ProdInfo2.UpperBound(1) < pr Then ProdInfo2.AppendRows(1)
                        ProdInfo2(pr, 0) = Globals.Field(PrStr, "^", 1)
                        ProdInfo2(pr, 1) = Globals.Field(PrStr, "^", 2)
                        ProdInfo2(pr, 2) = Globals.Field(PrStr, "^", 3)
                        ProdInfo2(pr, 3) = Globals.Field(PrStr, "^", 4)
                        PrStr = ""
                        k = 0
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
