' Prints the selected part's details and the current vehicle's registration details, and handles
' the OK and Cancel buttons of a password panel. The part printout checks that the active grid has
' data, picks a printer, writes headed text sections for the row selected in tdbParts, optionally
' downloads part pictures to a temporary file and prints them, then ends the document and deletes
' that file. The VRM printout goes straight to the default printer, and only for a few SYBEMEXCode
' values. The password buttons set Pwok and hide frmPword. Option Compare Text makes every `=`
' string comparison in this file ignore case.
Option Compare Text
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ' Password

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim FileName As String
        Dim Cntr As Integer
        Dim TopVal As Integer
        Dim NoteStr As String = String.Empty
        Dim Isub2 As Integer
        Dim Data() As String
        Try
            Dim MsgTx As String
            Dim Test As String = String.Empty
            Dim PartNum As String = String.Empty
            Dim PartCutOne As String = String.Empty
            Dim PartCutTwo As String = String.Empty
            Dim Prn As New Printer
            ' Check there is something to print
            If FiltArray = True Then
                ' FiltArray decides which grid holds the current rows: TmpGrd when it is True,
                ' PrtGrd otherwise. An upper bound of 0 or less in dimension 1 counts as nothing
                ' to print.
                If TmpGrd.UpperBound(1) <= 0 Then
                    MsgBox("No data to print, please select valid data    ", vbInformation, "No Data")
                    Exit Sub
                End If
            Else
                If PrtGrd.UpperBound(1) <= 0 Then
                    MsgBox("No data to print, please select valid data    ", vbInformation, "No Data")
                    Exit Sub
                End If
            End If
            ' EPS call centre have to pass the part number through separately
            ' as they don't know the downstream numbering
            If SYBEMEXCode = "EPS" Then
                ' The bounds check stops a read past the end of ApartGrd when the tdbAPartInfo
                ' selection has no matching row. While the picture is still the awaiting-image
                ' placeholder, the print is dropped without a message.
                If ApartGrd.UpperBound(1) >= GetRow(tdbAPartInfo) Then
                    If UCase(ApartGrd.Value(GetRow(tdbAPartInfo), GetAPartGridCol(14))) = "AWAITING_IMAGE.JPG" Then
                        Exit Sub
                    End If
                End If
            End If
            ' Turn off various menu items
            mnuEmail.Visible = True
            mnuPrint.Visible = True
            mnuFax.Visible = True
            ' Email, print and fax stay visible and the rest are hidden, even though the comment
            ' above says everything is turned off.
            mnuLogVrm.Visible = False
            mnuLogData.Visible = False
            mnuLogCat.Visible = False
            mnuSuppPref.Visible = False
            mnuCatM.Visible = False
            mnuWhatsnew.Visible = False
            mnuSysInf.Visible = False
            mnuResp.Visible = False
            ' Prompt for printer
            ' turn off A-part before we bring up the dialog box which hinders
            ' the A-Part system showing the printer choice 
            ' it really is now only turning off what it can and even that is debateable as you cannot see the effects of it
            ' at all
            If SYBEMEXCode = "EPS" Or Strings.Left(SYBEMEXCode, 4) = "FPST" Then
                ' EPS and any code beginning with FPST always get the printer dialog, whatever
                ' ApartLink says.
                Prn.ShowPrinter()
            Else
                If ApartLink = True Then
                    ' The loop retries APSetPrinter only after error 462 when RestartACLink
                    ' reports success. Any other error, or a failed restart, leaves the loop
                    ' without setting a printer, and printing still goes on.
                    While (True)
                        Try
                            ACLink.APSetPrinter(0, "PICTURE", 0)
                            Exit While
                        Catch ex As Exception
                            Select Case Err.Number
                                Case 462
                                    If RestartACLink() = True Then
                                        Continue While
                                    End If
                                    Exit While

                                Case Else
                                    Exit While

                            End Select
                        End Try
                    End While
                Else
                    Prn.ShowPrinter()
                End If
            End If

            ' DoEvents lets the form repaint after the printer choice before the wait cursor is
            ' shown.
            System.Windows.Forms.Application.DoEvents()
            Cursor = Cursors.WaitCursor
            Prn.FontBold = True
            Prn.FontBold = False
            Prn.FontBold = True
            Prn.Print(String.Empty, False, 0, 0)

            Prn.Font = "Courier New"
            Prn.FontSize = 14
            Prn.FontUnderline = True

            If SYBEMEXCode = "EPS" Then
                MsgTx = "EPS Part Information"
            ElseIf Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                MsgTx = "UNICAT Part Information"
            Else
                MsgTx = "Autocat+ Part Information"
            End If

            ' The title is centred by measuring a run of W characters as long as the title, and
            ' the title font is already set at this point. For example, "EPS Part Information" has
            ' 20 characters, so CurrentX = ScaleWidth/2 minus half the width of 20 Ws. In the
            ' monospaced Courier New this equals the title's real width.
            Prn.CurrentX = (Prn.ScaleWidth / 2) - (Prn.TextWidth(StrDup(Len(MsgTx), "W")) / 2)
            Prn.Print(MsgTx, False, 0, 0)
            Prn.Print(String.Empty, False, 0, 0)
            Prn.FontBold = False
            Prn.FontUnderline = False
            Prn.Print(String.Empty, False, 0, 0)

            Prn.FontSize = 10

            ' Data starts unallocated, so this gives six slots, 0 to 5, one for each line below.
            ' The labels are padded to 20 characters so the colons line up in the fixed-width
            ' font.
            ReDim Preserve Data(5)
            If FiltArray Then
                Data(0) = "Model Details       : " & TmpGrd.Value(GetRow(tdbParts), 1)
                Data(1) = "Years               : " & TmpGrd.Value(GetRow(tdbParts), 2)
                Data(2) = "Description         : " & TmpGrd.Value(GetRow(tdbParts), 3)
                Data(3) = "Part number         : " & TmpGrd.Value(GetRow(tdbParts), 4)
                Data(4) = "Supplier            : " & TmpGrd.Value(GetRow(tdbParts), 7)
                Data(5) = "Position            : " & TmpGrd.Value(GetRow(tdbParts), 8)
            Else
                Data(0) = "Model Details       : " & PrtGrd.Value(GetRow(tdbParts), 1)
                Data(1) = "Years               : " & PrtGrd.Value(GetRow(tdbParts), 2)
                Data(2) = "Description         : " & PrtGrd.Value(GetRow(tdbParts), 3)
                Data(3) = "Part number         : " & PrtGrd.Value(GetRow(tdbParts), 4)
                Data(4) = "Supplier            : " & PrtGrd.Value(GetRow(tdbParts), 7)
                Data(5) = "Position            : " & PrtGrd.Value(GetRow(tdbParts), 8)
            End If

            Prn.FontBold = True
            Prn.FontUnderline = True
            Prn.Print(Tab(4) & "General Information Details", False, 0, 0)
            Prn.FontBold = False
            Prn.FontUnderline = False
            Prn.Print(String.Empty, False, 0, 0)
            Prn.Print(Tab(4) & Data(0), False, 0, 0)
            Prn.Print(Tab(4) & Data(1), False, 0, 0)
            Prn.Print(Tab(4) & Data(2), False, 0, 0)
            Prn.Print(Tab(4) & Data(3), False, 0, 0)
            Prn.Print(Tab(4) & Data(4), False, 0, 0)
            Prn.Print(Tab(4) & Data(5), False, 0, 0)
            Prn.Print(String.Empty, False, 0, 0)
            Prn.Print(String.Empty, False, 0, 0)
            Prn.Print(String.Empty, False, 0, 0)
            ' Supplier info
            Prn.FontBold = True
            Prn.FontUnderline = True
            Prn.Print(Tab(4) & "Supplier Information Details", False, 0, 0)
            Prn.FontBold = False
            Prn.FontUnderline = False
            Prn.Print(String.Empty, False, 0, 0)
            ' Each ProdInfo row holds two label/value pairs, in columns 0/1 and 2/3. A pair whose
            ' label is blank is skipped. Labels and values are padded with spaces and cut to 20
            ' characters: "Phone" becomes "Phone" plus 15 spaces, and a 25-character value loses
            ' its last 5.
            For Cntr = 0 To ProdInfo.UpperBound(1)
                If Trim$(ProdInfo(Cntr, 0)) <> String.Empty Then
                    Prn.Print(Tab(4) & Strings.Left(ProdInfo(Cntr, 0) & Space(20), 20) & ": " & Strings.Left(ProdInfo(Cntr, 1) & Space(20), 20), False, 0, 0)
                End If
                If Trim$(ProdInfo(Cntr, 2)) <> String.Empty Then
                    Prn.Print(Tab(4) & Strings.Left(ProdInfo(Cntr, 2) & Space(20), 20) & ": " & Strings.Left(ProdInfo(Cntr, 3) & Space(20), 20), False, 0, 0)
                End If
            Next
            Prn.Print(String.Empty, False, 0, 0)
            Prn.Print(String.Empty, False, 0, 0)
            Prn.Print(String.Empty, False, 0, 0)
            ' Note - so can skip it 
            If (FiltArray AndAlso TmpGrd.Value(GetRow(tdbParts), 6) = 1) OrElse (Not FiltArray AndAlso PrtGrd.Value(GetRow(tdbParts), 6) = 1) Then
                Prn.Print(String.Empty, False, 0, 0)
                Prn.FontBold = True
                Prn.FontUnderline = True
                Prn.Print(Tab(4) & "Note Information", False, 0, 0)
                Prn.FontBold = False
                Prn.FontUnderline = False
                Prn.Print(String.Empty, False, 0, 0)
                ' PrnArray is replaced by a fresh array before ShowNote runs. The loop below then
                ' prints column 5 of every row it holds afterwards, starting at row 0.
                PrnArray = xArrayCOM.newXArrayDB()
                If FiltArray Then
                    ShowNote(TmpGrd.Value(GetRow(tdbParts), 30), TmpGrd.Value(GetRow(tdbParts), 4), cmbMake.Text, cmbMod.Text, cmbSubMod.Text, cmbEng.Text, cmbYear.Text, True)
                Else
                    ShowNote(PrtGrd.Value(GetRow(tdbParts), 30), PrtGrd.Value(GetRow(tdbParts), 4), cmbMake.Text, cmbMod.Text, cmbSubMod.Text, cmbEng.Text, cmbYear.Text, True)
                End If
                For Cntr = 0 To PrnArray.UpperBound(1)
                    Prn.Print(Tab(4) & PrnArray.Value(Cntr, 5), False, 0, 0)
                Next
            End If
            PartNum = String.Empty
            ' Picture
            TopVal = 34
            If RunLarge = True Then TopVal = 39
            ' A "1" in column 5 means the part has a picture. Under UseRes the flag is read from
            ' ResGrd, but the picture name is still read from TmpGrd.
            If UseRes = True Then
                If ResGrd.Value(GetRow(tdbParts), 5) = "1" Then
                    PartNum = TmpGrd.Value(GetRow(tdbParts), TopVal)
                End If
            ElseIf FiltArray Then
                If TmpGrd.Value(GetRow(tdbParts), 5) = "1" Then
                    PartNum = TmpGrd.Value(GetRow(tdbParts), TopVal)
                End If
            Else
                If PrtGrd.Value(GetRow(tdbParts), 5) = "1" Then
                    PartNum = PrtGrd.Value(GetRow(tdbParts), TopVal)
                End If
            End If
            ' For EPS the picture name is replaced by "ECP/" plus the A-part image column whenever
            ' the tdbAPartInfo row exists. The column 5 flag plays no part in this case.
            If SYBEMEXCode = "EPS" Then
                If ApartGrd.UpperBound(1) >= GetRow(tdbAPartInfo) Then PartNum = "ECP/" & ApartGrd.Value(GetRow(tdbAPartInfo), GetAPartGridCol(14))
            End If

            If PartNum <> String.Empty Then
                ' InStr returns a position, so any "~" in PartNum gives a non-zero value and takes
                ' this multi-picture branch.
                If InStr(PartNum, "~") Then
                    PartCutOne = Field$(Field$(PartNum, "~", 1), ".", 1)
                    PartCutTwo = "." & Field$(Field$(PartNum, ".", 2), "~", 1)
                    NoteStr = String.Empty
                    TopVal = 0
                    ' The loop runs once more than field_max reports. Each piece longer than one
                    ' character is blanked, so each file name is PartCutOne, then either a
                    ' one-character piece or nothing, then PartCutTwo.
                    For Isub2 = 1 To field_max(PartNum, "~") + 1
                        NoteStr = Field$(PartNum, "~", Val(Isub2))
                        If Len(NoteStr) > 1 Then
                            NoteStr = String.Empty
                        End If

                        FileName = PartCutOne & NoteStr & PartCutTwo
                        ' The temporary name is Path plus the current time as HHmmss. Two
                        ' downloads within the same second write to the same file.
                        Test = Path & Format(Now, "HHmmss", False)
                        DownloadFile(PicUrl & FileName, Test, True)
                        Try
                            If File.Exists(Test) Then
                                ' Loading and disposing the image makes an unreadable file throw
                                ' into the empty Catch, so that picture is skipped. Disposing also
                                ' releases the file so it can be printed and later deleted.
                                System.Drawing.Image.FromFile(Test).Dispose()
                                ' TopVal is reset to 0 before the loop and grows by TwipIt(3500)
                                ' after each printed picture, so successive pictures stack down
                                ' the page instead of overlapping.
                                Prn.Print(Test, True, 66.6 + TopVal, TwipIt(8000))
                                TopVal += TwipIt(3500)
                            End If
                        Catch ex As Exception
                            ' Error getting it so carry on
                        End Try
                    Next
                Else
                    Test = Path & Format(Now, "HHmmss", False)
                    DownloadFile(PicUrl & PartNum, Test, True)
                    Try
                        If File.Exists(Test) Then
                            System.Drawing.Image.FromFile(Test).Dispose()
                            ' A single picture is placed at the fixed offset TwipIt(1000).
                            Prn.Print(Test, True, TwipIt(1000), TwipIt(8000))
                        End If
                    Catch ex As Exception
                        ' Error getting it so carry on
                    End Try
                End If
            End If
            Prn.EndDoc()
            ' Test stays empty when no picture was requested, so the check skips deletion. Only
            ' the file named by the last download is removed.
            If Trim$(Test) <> String.Empty Then
                If File.Exists(Test) Then File.Delete(Test)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Finally runs on the early Exit Sub paths too, so the cursor is always restored.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdPrintVRM_Click(sender As Object, e As System.EventArgs) Handles cmdPrintVRM.Click
        Try
            Dim Prn As New Printer
            ' Check if todays session is empty?
            If VrmDets(0, 0) = String.Empty And Trim$(cmbVrmLast.Text) = String.Empty Then Exit Sub
            ' Only these four codes can print VRM details. For every other code the button does
            ' nothing.
            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "FLEF" Then
                If MsgBox("Do you want to print the VRM details to the default Printer?   ", vbQuestion + vbYesNo, "Print VRM Details") = vbYes Then
                    Prn.Print(String.Empty, False, 0, 0)
                    Prn.Font = "Courier New"
                    Prn.FontBold = True
                    Prn.FontSize = 14
                    Prn.CurrentX = (Prn.ScaleWidth / 2) - (Prn.TextWidth(StrDup(Len("Autocat+ VRM Details"), "W")) / 2)
                    Prn.Print("Autocat+ VRM Details", False, 0, 0)
                    Prn.Print(String.Empty, False, 0, 0)
                    ' CurrentX is set back to the left edge after the centred title so the
                    ' following lines are not indented.
                    Prn.CurrentX = 0
                    Prn.Print("  Registration Number : " & cmbVrmLast.Text, False, 0, 0)
                    Prn.Print(String.Empty, False, 0, 0)
                    Prn.FontSize = 12
                    Prn.Print("                 Make : " & cmbMake.Text, False, 0, 0)
                    Prn.Print("                Model : " & cmbMod.Text, False, 0, 0)
                    Prn.Print("            Sub Model : " & cmbSubMod.Text, False, 0, 0)
                    Prn.Print("          Engine Size : " & cmbEng.Text, False, 0, 0)
                    Prn.Print("                 Year : " & cmbYear.Text, False, 0, 0)
                    ' The vehicle details are read from column 0 of VrmDets, at the odd rows 7
                    ' through 25.
                    Prn.Print("         Transmission : " & VrmDets(7, 0), False, 0, 0)
                    Prn.Print("        Engine Number : " & VrmDets(9, 0), False, 0, 0)
                    Prn.Print("           VIN Number : " & VrmDets(11, 0), False, 0, 0)
                    Prn.Print("  Year of Manufacture : " & VrmDets(13, 0), False, 0, 0)
                    Prn.Print("            Door Plan : " & VrmDets(15, 0), False, 0, 0)
                    Prn.Print("Date First Registered : " & VrmDets(17, 0), False, 0, 0)
                    Prn.Print("               Colour : " & VrmDets(19, 0), False, 0, 0)
                    Prn.Print("      Number of Gears : " & VrmDets(21, 0), False, 0, 0)
                    Prn.Print("                  BHP : " & VrmDets(23, 0), False, 0, 0)
                    Prn.Print("                   KW : " & VrmDets(25, 0), False, 0, 0)
                    Prn.Print(String.Empty, False, 0, 0)
                    Prn.Print(String.Empty, False, 0, 0)
                    Prn.Print(String.Empty, False, 0, 0)
                    Prn.Print("Date Printed : " & Format(Now, "dd/MM/yyyy", False), False, 0, 0)
                    Prn.EndDoc()
                End If
            End If
        Catch ex As Exception
            ' Error 482 gets a message saying no default printer is set, and E7000 is called with
            ' True in place of False.
            If Err.Number = 482 Then
                MsgBox("No Printer set as default, unable to print VRM details", vbInformation, "VRM Details")
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, String.Empty, True)
            Else
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            End If
        End Try
    End Sub

    Private Sub cmdPWCncl_Click(sender As Object, e As System.EventArgs) Handles cmdPWCncl.Click
        Try
            ' Cancel always clears Pwok before hiding the panel.
            Pwok = False
            frmPword.Visible = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdPWok_Click(sender As Object, e As System.EventArgs) Handles cmdPWok.Click
        Try
            ' Pwok is cleared first so a failed attempt never leaves an earlier True in place. The
            ' trimmed entry is compared to ClientPW, ignoring case under Option Compare Text.
            Pwok = False
            If Trim$(txtPword.Text) = ClientPW Then
                Pwok = True
                frmPword.Visible = False
            Else
                ' On a mismatch the panel stays visible and the cleared box gets focus for another
                ' try.
                MsgBox("Invalid password       ", vbInformation, "Invalid")
                txtPword.Text = String.Empty
                txtPword.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
