' Handles the Include button for the row given by GetRow(tdbAPartInfo) in ApartGrd. Depending on
' SYBEMEXCode and several mode flags, it either appends that row to BASKET.CSV, passes the
' selected parts-grid row straight to ACLink, or records the part in EstParts and CartParts before
' passing it to ACLink and posting a RECSALE record to MainUrl. Control runs through early exits,
' an optional notes display and a direct-pass section that ends the click unless UseAPGrid jumps
' to UpdateCodes; after that jump come the estimate, print-prompt and reporting stages. State is
' shared through form fields such as ApartGrd, ResGrd, TmpGrd, PrtGrd, EstParts, CartParts,
' ProdInfo and ACLink. Option Compare Text makes the string comparisons with = and <> in this file
' ignore case.
Option Compare Text

Imports XArrayDBObject

Namespace Dalnoren
    Partial Public Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The estimate stages after UpdateCodes are reached only through the UseAPGrid jump.
        ''' Without it the click ends at the Exit Sub after the direct-pass section, or earlier. So
        ''' with UseAPGrid off, EPS and ECPL rows are neither passed nor recorded, and other codes
        ''' are passed to ACLink with a quantity but never added to EstParts or CartParts.
        ''' </summary>
        Private Sub cmdInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInclude.Click

            Dim EstRow As Integer
            Dim SearchPart As String = String.Empty
            Dim SearchPrice As String = String.Empty
            Dim Msg As String = String.Empty
            Dim ccc As String
            Dim q As Integer
            ' Markup keeps the first quantity as a whole number, so it can be copied back into
            ' SearchPrice before the estimate stage.
            Dim PartNotes As Boolean, Markup As Integer
            Dim ffi As Integer
            Dim sr As IO.StreamReader = Nothing, sw As IO.StreamWriter = Nothing
            Dim VALLEROAllowPart As Boolean
            Dim Free As Integer
            Dim PrintVrm As Boolean
            Dim PartsList As String()
            Dim VehReg As String, VALLEROFitLab As String
            Dim VALLERO1 As String
            Dim VALLERO5 As String, VALLERO6 As String = String.Empty
            ' HoldFound lets the TmpGrd or PrtGrd pass run after a ResGrd pass. HoldWrkGrpFound
            ' stays empty unless the free check returns 2, in which case "B" is placed straight
            ' after the quantity in the part strings sent later.
            Dim HoldFound As Boolean = False, HoldWrkGrpFound As String = String.Empty

            Dim fr As frmImage, frNotes As frmNotes, frBuyGuide As frmBuyersGuide

            ' Errors jump to UpdateINC_E7000, which in most cases resumes at the next statement. A
            ' failing grid read therefore usually skips one step instead of ending the click.
            On Error GoTo UpdateINC_E7000

            ' DontShowQCBDR turns the button off entirely. This test comes before any control is
            ' disabled, so nothing needs restoring.
            If DontShowQCBDR Then
                Exit Sub
            End If

            ' PrintThisNote is cleared on every click, so only a value set later during this click
            ' can reach the PrnVRM = 0 part string.
            PrintThisNote = String.Empty

            Dim UseListGrid As Boolean = False
            ' Because of Option Compare Text these four-character prefix tests ignore case. A code
            ' such as "fpst2" or "ECPLPL" also sets UseListGrid.
            If Strings.Left(SYBEMEXCode, 4) = "FPST" Then
                UseListGrid = True
            End If
            If Strings.Left(SYBEMEXCode, 4) = "ECPL" Then
                UseListGrid = True
            End If
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                UseListGrid = True
            End If

            ''''Make sure Apart is still there As it used to Close down.
            ''''If it has then ignore.
            If Not UsePrineRex And Not UseSyvoFen Then
                If Not UseListGrid Then
                    ' When neither UsePrineRex nor UseSyvoFen is set and no list-grid code is in
                    ' use, an ACLink OpCode of "<MSG>" refuses the include with a message. This
                    ' happens before any button is disabled.
                    If ACLink.OpCode = "<MSG>" Then
                        MsgBox("Please return to Autopart to see on screen message to continue      ", MsgBoxStyle.Information, "Message")
                        Exit Sub
                    End If
                End If
            End If
            If UsePriceFA Then
                Exit Sub
            End If
            ' cmdDisplay stays disabled while the include runs, and each Exit Sub after this point
            ' sets it back to True first.
            cmdDisplay.Enabled = False

            Dim ans As String = String.Empty, by As String = String.Empty, diroom As String = String.Empty, Dir2Room As String = String.Empty, EndBranch As String = String.Empty
            ' ECPLPL is matched exactly (apart from case) and only saves the row to BASKET.CSV
            ' under Path. It sends nothing to ACLink and does not touch EstParts or CartParts. If
            ' the row index is past ApartGrd's upper bound, the file is left unchanged.
            If SYBEMEXCode = "ECPLPL" Then
                '''Need to burn part in the BASKET so if they cancel then they can get back the parts
                If ApartGrd.UpperBound(1) >= GetRow(tdbAPartInfo) Then
                    ' PartsList starts with one empty entry, which the blank-entry filter skips
                    ' when writing.
                    ReDim PartsList(0)
                    PartsList(0) = String.Empty
                    If Not IO.File.Exists(Path & "BASKET.CSV") Then
                        sw = OpenWriter(Path & "BASKET.CSV", False)

                        ' A basket line has five fields: grid columns 0, 2 and 3 in double quotes,
                        ' and columns 1 and 9 bare. For example, values P1, 2, Desc, Make and 9.5
                        ' give "P1",2,"Desc","Make",9.5.
                        PartsList(0) = Chr(34) & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)) & Chr(34) & "," & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) & "," & Chr(34) & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2)) & Chr(34) & "," & Chr(34) & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3)) & Chr(34) & "," & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(9))
                    Else
                        ''''rewrite so numbr is on last
                        ffi = -1
                        ' An existing basket is read line by line into PrtsList's growing array,
                        ' and the new row is added as the last entry. The reader is closed before
                        ' the same file is opened for writing.
                        sr = OpenReader(Path & "BASKET.CSV")
                        While Not sr.EndOfStream
                            ccc = sr.ReadLine
                            ffi += 1
                            ReDim Preserve PartsList(ffi)
                            PartsList(ffi) = ccc
                        End While
                        ffi += 1
                        ReDim Preserve PartsList(ffi)
                        PartsList(ffi) = Chr(34) & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)) & Chr(34) & "," & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) & "," & Chr(34) & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2)) & Chr(34) & "," & Chr(34) & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3)) & Chr(34) & "," & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(9))
                        CloseReader(sr, True)

                        sw = OpenWriter(Path & "BASKET.CSV", False)
                    End If
                    ' The whole list is written back, skipping entries that are empty after Trim$,
                    ' so blank lines in the old file are dropped on each save.
                    For q = 0 To UBound(PartsList)
                        If Trim$(PartsList(q)) <> String.Empty Then sw.WriteLine(PartsList(q))
                    Next
                    CloseWriter(sw, True)
                End If
                cmdDisplay.Enabled = True
                Exit Sub
            End If

            ' SearchPart and SearchPrice are read only when the selected tdbAPartInfo row lies
            ' within ApartGrd. Otherwise both stay empty and Markup stays 0.
            If ApartGrd IsNot Nothing Then
                If ApartGrd.UpperBound(1) >= GetRow(tdbAPartInfo) Then
                    SearchPart = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0))
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                        ' EPS and ECPL keep the quantity in grid column 1 and other codes keep it
                        ' in column 2. These are the same columns that later receive "Sold". Val
                        ' turns non-numeric text into 0.
                        SearchPrice = Val(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)))
                    Else
                        SearchPrice = Val(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2)))
                    End If

                    ' Assigning the string to an Integer rounds it, so a quantity of "2.6" leaves
                    ' Markup at 3.
                    Markup = SearchPrice
                    ' For PrineRex the quantity starts at 1 here. The plug-count lookup in the
                    ' estimate stage may replace it.
                    If UsePrineRex Then SearchPrice = "1"
                End If
            End If

            ' With ShowNoteINC set and a parts row selected, column 6 of the active parts grid
            ' decides whether catalogue notes are shown before the include goes on. The active
            ' grid is ResGrd when UseRes is set, TmpGrd when FiltArray is set, otherwise PrtGrd.
            If ShowNoteINC And GetRow(tdbParts) >= 0 Then
                tdbParts.Col = 5
                If UseRes Then
                    If ResGrd.UpperBound(1) >= 1 Then
                        ' A note counts only when column 6 is non-empty and does not start with
                        ' "[". Otherwise cmdCancel is made visible. If the grid's upper bound is
                        ' below 1, PartNotes keeps its default of False.
                        If tdbParts.Col = 5 And CStr(ResGrd(GetRow(tdbParts), 6)) <> String.Empty And Strings.Left(ResGrd(GetRow(tdbParts), 6), 1) <> "[" Then
                            PartNotes = True
                        Else
                            PartNotes = False
                            cmdCancel.Visible = True
                        End If
                    End If
                ElseIf FiltArray Then
                    If TmpGrd.UpperBound(1) >= 1 Then
                        If tdbParts.Col = 5 And CStr(TmpGrd(GetRow(tdbParts), 6)) <> String.Empty And Strings.Left(TmpGrd(GetRow(tdbParts), 6), 1) <> "[" Then
                            PartNotes = True
                        Else
                            PartNotes = False
                            cmdCancel.Visible = True
                        End If
                    End If
                Else
                    If PrtGrd.UpperBound(1) >= 1 Then
                        If tdbParts.Col = 5 And CStr(PrtGrd(GetRow(tdbParts), 6)) <> String.Empty And Strings.Left(PrtGrd(GetRow(tdbParts), 6), 1) <> "[" Then
                            PartNotes = True
                        Else
                            PartNotes = False
                            cmdCancel.Visible = True
                        End If
                    End If
                End If
                If PartNotes = True Then
                    ' An open frmNotes found by FindFormByName is reused, otherwise a new one is
                    ' created. Either way it is linked to this form and put in ShowNote mode.
                    frNotes = FindFormByName("frmNotes")
                    If frNotes Is Nothing Then
                        frNotes = New frmNotes
                    End If
                    frNotes._MainForm = Me
                    frNotes.xWhichScreen = frmNotes.ScreenMode.ShowNote
                    ' Column 32, or 37 when RunLarge is set, of the same parts row goes to
                    ' DisplayNotes. The same column choice is made again for ShowNote, the "CKG"
                    ' labour test and the RECSALE text.
                    ffi = 32
                    If RunLarge Then ffi = 37
                    cmdCancel.Enabled = False
                    If UseRes Then
                        If tdbParts.Col = 5 And CStr(ResGrd(GetRow(tdbParts), 6)) <> String.Empty Then
                            frNotes.DisplayNotes(ffi, GetRow(tdbParts), ResGrd)
                        End If
                    Else
                        If FiltArray Then
                            If tdbParts.Col = 5 And CStr(TmpGrd(GetRow(tdbParts), 6)) <> String.Empty Then
                                frNotes.DisplayNotes(ffi, GetRow(tdbParts), TmpGrd)
                            End If
                        Else
                            If tdbParts.Col = 5 And CStr(PrtGrd(GetRow(tdbParts), 6)) <> String.Empty Then
                                frNotes.DisplayNotes(ffi, GetRow(tdbParts), PrtGrd)
                            End If
                        End If
                    End If
                    frNotes.Owner = Me
                    frNotes.Show()
                Else
                    ' With no usable note, any notes form still open from an earlier click is
                    ' closed.
                    frNotes = Globals.FindFormByName("frmNotes")
                    If frNotes IsNot Nothing Then frNotes.Close()
                End If
                ' The handler waits here until the notes form is no longer visible. DoEvents keeps
                ' messages flowing meanwhile, so other controls on this form can still raise
                ' events.
                If Not frNotes Is Nothing Then
                    Do While frNotes.Visible
                        Application.DoEvents()
                        Application.DoEvents()
                    Loop
                End If
                ' tdbParts is re-enabled once the note step finishes, whether or not a note was
                ' shown.
                tdbParts.Enabled = True
            End If
            ' A missing or zero quantity becomes 1, so an empty or non-numeric value ends up as
            ' "1".
            If Val(SearchPrice) = 0 Then
                SearchPrice = 1
            End If

            ' With no ApartGrd there is nothing to include. Only cmdDisplay needs restoring,
            ' because cmdInclude has not been disabled yet.
            If ApartGrd Is Nothing Then
                cmdDisplay.Enabled = True
                Exit Sub
            End If

            ' From here cmdInclude stays disabled until the click finishes, so it cannot be
            ' pressed again while message boxes or DoEvents loops let events run.
            cmdInclude.Enabled = False

            ' EstRow records how far the handler has got, and E7000 reports it in the error text.
            ' Keep the stage numbers in step when adding steps.
            EstRow = 1

            If cmbVrmLast.Text <> String.Empty Then
                VehReg = cmbVrmLast.Text & " "
            End If
            ' VehReg ends up as the registration, cut at the first " - " field if the combo
            ' already has one, then " - ", then any year, make, model, submodel and engine, each
            ' followed by a space. Registration "AB1", make "M", model "N" and nothing else give
            ' "AB1 - M N ". An empty registration gives " - M N ".
            If InStr(cmbVrmLast.Text, "-", CompareMethod.Text) = 0 Then
                VehReg = cmbVrmLast.Text & " - "
            Else
                VehReg = Globals.Field(CStr(cmbVrmLast.Text), " - ", 1) & " - "
            End If
            If cmbYear.Text <> String.Empty Then
                VehReg = VehReg & cmbYear.Text & " "
            End If

            VehReg = VehReg & cmbMake.Text & " " & cmbMod.Text & " "

            If cmbSubMod.Text <> String.Empty Then
                VehReg = VehReg & cmbSubMod.Text & " "
            End If

            If cmbEng.Text <> String.Empty Then
                VehReg = VehReg & cmbEng.Text & " "
            End If

            ' APLL codes add "~" and VrmC.MVRISkey, so that value travels as an extra "~" field
            ' wherever VehReg is sent.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                VehReg = VehReg & "~" & VrmC.MVRISkey
            End If

            EstRow = 2

            ' UseAPGrid jumps to UpdateCodes whenever ApartGrd has rows (upper bound not -1). This
            ' skips the APLL plug lookup and the direct-pass section. An empty grid ends the
            ' click.
            If UseAPGrid = True Then
                If ApartGrd.UpperBound(1) <> -1 Then
                    GoTo UpdateCodes
                Else
                    cmdInclude.Enabled = True
                    cmdDisplay.Enabled = True
                    Exit Sub
                End If
            End If

            '''This bit of code for APLL code puts the number of plugs into variable (first time in) to calculate markup for second return when REGISTER button is used
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                ' Each ProdInfo row is checked for "NO OF PLUGS" in column 0 and then column 2,
                ' and the value beside the first match wins. With no match, SearchPrice keeps its
                ' earlier value.
                For q = 0 To ProdInfo.UpperBound(1)
                    If UCase(ProdInfo(q, 0)) = "NO OF PLUGS" Then
                        SearchPrice = ProdInfo(q, 1)
                        Exit For
                    End If
                    If UCase(ProdInfo(q, 2)) = "NO OF PLUGS" Then
                        SearchPrice = ProdInfo(q, 3)
                        Exit For
                    End If
                Next
            End If

            ' Codes other than EPS and ECPL pass the selected parts-grid row straight to ACLink as
            ' part "~" quantity "~" vehicle, and log it with WriteAClog. EPS and ECPL skip this
            ' whole section.
            If SYBEMEXCode = "EPS" = False And SYBEMEXCode = "ECPL" = False Then
                If Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                    ' UseResGrd follows RunDistinct, except for APLL codes, which keep the value
                    ' the field already held. Any non-blank cmbFilter entry then turns it off.
                    If RunDistinct = True Then
                        UseResGrd = True
                    Else
                        UseResGrd = False
                    End If
                End If

                For ffi = 0 To cmbFilter.Count - 1
                    If Trim$(cmbFilter(ffi).Text) <> String.Empty Then
                        UseResGrd = False
                        Exit For
                    End If
                Next

                If UseResGrd = True Then
                    ' A ResGrd upper bound of 0 sets HoldFound, which makes the TmpGrd or PrtGrd
                    ' pass below run after this ResGrd pass.
                    If ResGrd.UpperBound(1) = 0 Then HoldFound = True
                    ' The quantity depends on the row. If column 7 holds one of the three listed
                    ' brand names, or column 37 or 32 holds "BOG" or "BOP", ProdInfo(0, 1) is used
                    ' when numeric, else 1. For part "X1" in column 4, ProdInfo(0, 1) = "4" and
                    ' VehReg "AB1 - M N ", the call sends "X1~4~AB1 - M N ".
                    If UCase(ResGrd(GetRow(tdbParts), 7)) = "NGK" Or UCase(ResGrd(GetRow(tdbParts), 7)) = "PRILERIA" Or UCase(ResGrd(GetRow(tdbParts), 7)) = "CHAMPION" Or UCase(ResGrd(GetRow(tdbParts), 37)) = "BOG" Or UCase(ResGrd(GetRow(tdbParts), 32)) = "BOG" Or UCase(ResGrd(GetRow(tdbParts), 37)) = "BOP" Or UCase(ResGrd(GetRow(tdbParts), 32)) = "BOP" Then
                        If IsNumeric(ProdInfo(0, 1)) Then
                            ACLink.APPassPart(ResGrd(GetRow(tdbParts), 4) & "~" & ProdInfo(0, 1) & "~" & VehReg)
                            WriteAClog("APPassPart - " & ResGrd(GetRow(tdbParts), 4) & "~" & ProdInfo(0, 1) & "~" & VehReg)
                        Else
                            ACLink.APPassPart(ResGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                            WriteAClog("APPassPart - " & ResGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                        End If
                    Else
                        ' An "AXA" value in column 37 sends SearchPrice, which for APLL codes may
                        ' be the plug count found above. Every other row is sent with quantity 1.
                        If UCase(ResGrd(GetRow(tdbParts), 37)) = "AXA" Then
                            ACLink.APPassPart(ResGrd(GetRow(tdbParts), 4) & "~" & SearchPrice & "~" & VehReg)
                            WriteAClog("APPassPart - " & ResGrd(GetRow(tdbParts), 4) & "~" & SearchPrice & "~" & VehReg)
                        Else
                            ACLink.APPassPart(ResGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                            WriteAClog("APPassPart - " & ResGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                        End If
                    End If
                End If
                If UseResGrd = False Or HoldFound = True Then
                    If FiltArray Then
                        ' An upper bound of 0 in TmpGrd or PrtGrd ends the click with nothing
                        ' passed from that grid. Otherwise the same three quantity rules as the
                        ' ResGrd branch apply.
                        If TmpGrd.UpperBound(1) = 0 Then
                            cmdInclude.Enabled = True
                            cmdDisplay.Enabled = True
                            Exit Sub
                        Else
                            If UCase(TmpGrd(GetRow(tdbParts), 7)) = "NGK" Or UCase(TmpGrd(GetRow(tdbParts), 7)) = "PRILERIA" Or UCase(TmpGrd(GetRow(tdbParts), 7)) = "CHAMPION" Or UCase(TmpGrd(GetRow(tdbParts), 37)) = "BOG" Or UCase(TmpGrd(GetRow(tdbParts), 32)) = "BOG" Or UCase(TmpGrd(GetRow(tdbParts), 37)) = "BOP" Or UCase(TmpGrd(GetRow(tdbParts), 32)) = "BOP" Then
                                If IsNumeric(ProdInfo(0, 1)) Then
                                    ACLink.APPassPart(TmpGrd(GetRow(tdbParts), 4) & "~" & ProdInfo(0, 1) & "~" & VehReg)
                                    WriteAClog("APPassPart - " & TmpGrd(GetRow(tdbParts), 4) & "~" & ProdInfo(0, 1) & "~" & VehReg)
                                Else
                                    ACLink.APPassPart(TmpGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                                    WriteAClog("APPassPart - " & TmpGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                                End If
                            Else
                                If UCase(TmpGrd(GetRow(tdbParts), 37)) = "AXA" Then
                                    ACLink.APPassPart(TmpGrd(GetRow(tdbParts), 4) & "~" & SearchPrice & "~" & VehReg)
                                    WriteAClog("APPassPart - " & TmpGrd(GetRow(tdbParts), 4) & "~" & SearchPrice & "~" & VehReg)
                                Else
                                    ACLink.APPassPart(TmpGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                                    WriteAClog("APPassPart - " & TmpGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                                End If
                            End If
                        End If
                    Else
                        If PrtGrd.UpperBound(1) = 0 Then
                            cmdInclude.Enabled = True
                            cmdDisplay.Enabled = True
                            Exit Sub
                        Else
                            If UCase(PrtGrd(GetRow(tdbParts), 7)) = "NGK" Or UCase(PrtGrd(GetRow(tdbParts), 7)) = "PRILERIA" Or UCase(PrtGrd(GetRow(tdbParts), 7)) = "CHAMPION" Or UCase(PrtGrd(GetRow(tdbParts), 37)) = "BOG" Or UCase(PrtGrd(GetRow(tdbParts), 32)) = "BOG" Or UCase(PrtGrd(GetRow(tdbParts), 37)) = "BOP" Or UCase(PrtGrd(GetRow(tdbParts), 32)) = "BOP" Then
                                If IsNumeric(ProdInfo(0, 1)) Then
                                    ACLink.APPassPart(PrtGrd(GetRow(tdbParts), 4) & "~" & ProdInfo(0, 1) & "~" & VehReg)
                                    WriteAClog("APPassPart - " & PrtGrd(GetRow(tdbParts), 4) & "~" & ProdInfo(0, 1) & "~" & VehReg)
                                Else
                                    ACLink.APPassPart(PrtGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                                    WriteAClog("APPassPart - " & PrtGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                                End If
                            Else
                                If UCase(PrtGrd(GetRow(tdbParts), 37)) = "AXA" Then
                                    ACLink.APPassPart(PrtGrd(GetRow(tdbParts), 4) & "~" & SearchPrice & "~" & VehReg)
                                    WriteAClog("APPassPart - " & PrtGrd(GetRow(tdbParts), 4) & "~" & SearchPrice & "~" & VehReg)
                                Else
                                    ACLink.APPassPart(PrtGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                                    WriteAClog("APPassPart - " & PrtGrd(GetRow(tdbParts), 4) & "~1~" & VehReg)
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            cmdInclude.Enabled = True
            tdbParts.Focus()
            ' When OpCode is "<APFOCUS>" it is set back to Oper, and any other value is left
            ' alone. The same pattern follows each ACLink exchange below.
            If Not ACLink.OpCode = "<APFOCUS>" Then
            Else
                ACLink.OpCode = Oper
            End If
            cmdDisplay.Enabled = True
            ' Every path that is not sent to UpdateCodes ends here.
            Exit Sub

UpdateCodes:
            ''''Update status codes from Apart
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                ' For FPST2 and FPST3, a grid column 1 of "Sold" or "0" stops the include. Other
                ' codes skip this block and fall through to the EPS and ECPL checks.
                If ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) = "Sold" Then
                    cmdInclude.Enabled = True
                    cmdDisplay.Enabled = True
                    Exit Sub
                End If
                If ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) = "0" Then
                    cmdInclude.Enabled = True
                    cmdDisplay.Enabled = True
                    Exit Sub
                End If
                cmdInclude.Enabled = False

                ''''Need to chk if part already been sold!!!!
                If EstParts.UpperBound(1) >= 0 Then
                    ffi = -1
                    ' Find looks for SearchPart in EstParts column 0, and a result of 0 or more is
                    ' treated as the matching row. A repeat include adds the quantity to column 1,
                    ' marks the grid row Sold and adds no cart row. For example, 2 already
                    ' recorded plus a SearchPrice of 3 leaves 5.
                    ffi = EstParts.Find(0, 0, SearchPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    If ffi >= 0 Then
                        EstParts(ffi, 1) = Val(EstParts(ffi, 1)) + Val(SearchPrice)
                        ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) = "Sold"
                        UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                        cmdInclude.Enabled = True
                        cmdDisplay.Enabled = True
                        Exit Sub
                    End If
                End If

                '''Need to put part into EstParts because selection is by part nos
                EstParts.AppendRows(1)
                ' A new part gets a fresh EstParts row with grid columns 0 to 10 copied one for
                ' one. lblVALLEROCar then records the registration the estimate belongs to.
                ffi = EstParts.UpperBound(1)
                EstParts(ffi, 0) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0))
                EstParts(ffi, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1))
                EstParts(ffi, 2) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2))
                EstParts(ffi, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3))
                EstParts(ffi, 4) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(4))
                EstParts(ffi, 5) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(5))
                EstParts(ffi, 6) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(6))
                EstParts(ffi, 7) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(7))
                EstParts(ffi, 8) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(8))
                EstParts(ffi, 9) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(9))
                EstParts(ffi, 10) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(10))
                ' Vehicle key layout: registration,make,model,submodel,engine,year~customer, where
                ' the customer is the first "-" field of lblVALLEROCust.
                EstParts(ffi, 13) = cmbVrmLast.Text & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim$(Field(lblVALLEROCust.Text, "-", 1))
                lblVALLEROCar.Text = cmbVrmLast.Text

                ' Marking column 1 Sold and refreshing tdbAPartInfo is what lets the Sold check
                ' above stop a later click on the same row.
                ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) = "Sold"
                UpdateTdbGrid(tdbAPartInfo, ApartGrd)

                '''Need to put part into CartPart to show shopping basket
                q = CartParts.UpperBound(1)
                ' CartParts grows to one more row with columns 0 to 4. Columns 0 to 3 get the
                ' part, grid column 3, the quantity and grid column 4. Column 4 is not written
                ' here.
                q = q + 1
                CartParts.ReDim(0, q, 0, 4)
                CartParts(q, 0) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0))
                CartParts(q, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3))
                CartParts(q, 2) = SearchPrice
                CartParts(q, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(4))
                UpdateTdbGrid(tdbCart, CartParts)

                cmdInclude.Enabled = True
                cmdDisplay.Enabled = True
                Exit Sub
            End If

            EstRow = 3
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                If Trim$(lblVALLEROCar.Text) <> String.Empty Then
                    ' This compares (Text <> "xref") with True. Once a part is included,
                    ' lblVALLEROCar holds its registration, or "xref" for cross-reference sales,
                    ' and any later part must be for the same registration.
                    If lblVALLEROCar.Text <> "xref" = True Then
                        If cmbVrmLast.Text <> lblVALLEROCar.Text Then
                            MsgBox("Original Vehicle has changed, you must Post/Cancel current items before changing the vehicle    ", MsgBoxStyle.Information, "Vehicle Change")
                            cmdInclude.Enabled = True
                            cmdDisplay.Enabled = True
                            Exit Sub
                        End If
                        ' A visible frmBuyersGuide titled "Cross Reference" is also refused while
                        ' a registration-based estimate is open, even when the registration
                        ' matches.
                        frBuyGuide = Globals.FindFormByName("frmBuyersGuide")
                        If Not frBuyGuide Is Nothing AndAlso frBuyGuide.Visible = True AndAlso frBuyGuide.Text = "Cross Reference" Then
                            MsgBox("Original Vehicle has changed, you must Post/Cancel current items before changing the vehicle    ", MsgBoxStyle.Information, "Vehicle Change")
                            cmdInclude.Enabled = True
                            cmdDisplay.Enabled = True
                            Exit Sub
                        End If
                    End If
                End If

                ' For EPS and ECPL a "Sold" row does not end the click. cmdInclude is re-enabled
                ' and control goes on to the estimate steps, where an existing EstParts entry for
                ' the part gets the quantity added. A "0" in column 1 does end it.
                If CStr(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1))) = "Sold" Then
                    cmdInclude.Enabled = True
                End If
                If CStr(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1))) = "0" Then
                    cmdInclude.Enabled = True
                    cmdDisplay.Enabled = True
                    Exit Sub
                End If
            Else
                ' Other codes log the part as sold before checking it, then stop if grid column 2
                ' already reads "Sold".
                WriteAClog(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)) & "=" & "Sold")
                If CStr(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2))) = "Sold" Then
                    cmdInclude.Enabled = True
                    cmdDisplay.Enabled = True
                    Exit Sub
                End If
            End If

            EstRow = 4
            ' Every code except EPS, ECPL included, needs a usable parts-grid row when no buyers
            ' guide is visible. The active grid must have an upper bound of at least 1 and a
            ' non-empty column 4 in the selected row.
            If SYBEMEXCode <> "EPS" Then
                frBuyGuide = Globals.FindFormByName("frmBuyersGuide")

                If frBuyGuide Is Nothing OrElse frBuyGuide.Visible = False Then
                    If UseRes Then
                        If ResGrd.UpperBound(1) < 1 Then
                            cmdInclude.Enabled = True
                            cmdDisplay.Enabled = True
                            Exit Sub
                        End If
                        If CStr(ResGrd(GetRow(tdbParts), 4)) = String.Empty Then
                            cmdInclude.Enabled = True
                            cmdDisplay.Enabled = True
                            Exit Sub
                        End If
                    Else
                        frBuyGuide = Globals.FindFormByName("frmBuyersGuide")
                        If frBuyGuide Is Nothing OrElse frBuyGuide.Visible = False Then
                            If FiltArray Then
                                If TmpGrd.UpperBound(1) < 1 Then
                                    cmdInclude.Enabled = True
                                    cmdDisplay.Enabled = True
                                    Exit Sub
                                End If
                                If CStr(TmpGrd(GetRow(tdbParts), 4)) = String.Empty Then
                                    cmdInclude.Enabled = True
                                    cmdDisplay.Enabled = True
                                    Exit Sub
                                End If
                            Else
                                If PrtGrd.UpperBound(1) < 1 Then
                                    cmdInclude.Enabled = True
                                    cmdDisplay.Enabled = True
                                    Exit Sub
                                End If
                                If CStr(PrtGrd(GetRow(tdbParts), 4)) = String.Empty Then
                                    cmdInclude.Enabled = True
                                    cmdDisplay.Enabled = True
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            EstRow = 5
            ' cmdInclude is disabled again here, since the EPS/ECPL Sold case above may have
            ' re-enabled it.
            cmdInclude.Enabled = False

            ' SearchPart is read again from grid column 0. It is the key for the EstParts lookups
            ' and for the ACLink checks.
            SearchPart = CStr(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)))
            ' This drops any value put into SearchPrice after it was first read, including the
            ' forced 1 and the APLL plug count. PrineRex, SyvoFen, UPART and the zero check below
            ' then recompute it.
            SearchPrice = Markup

            ' PrineRex and SyvoFen each set the quantity to the "NO OF PLUGS" value from ProdInfo,
            ' or to 1 when no row matches. If both flags are set, the SyvoFen lookup runs last and
            ' its result stands.
            If UsePrineRex = True Then
                SearchPrice = "1"
                For q = 0 To ProdInfo.UpperBound(1)
                    If UCase(ProdInfo(q, 0)) = "NO OF PLUGS" Then
                        SearchPrice = ProdInfo(q, 1)
                        Exit For
                    End If
                    If UCase(ProdInfo(q, 2)) = "NO OF PLUGS" Then
                        SearchPrice = ProdInfo(q, 3)
                        Exit For
                    End If
                Next
            End If
            If UseSyvoFen = True Then
                SearchPrice = "1"
                For q = 0 To ProdInfo.UpperBound(1)
                    If UCase(ProdInfo(q, 0)) = "NO OF PLUGS" Then
                        SearchPrice = ProdInfo(q, 1)
                        Exit For
                    End If
                    If UCase(ProdInfo(q, 2)) = "NO OF PLUGS" Then
                        SearchPrice = ProdInfo(q, 3)
                        Exit For
                    End If
                Next
            End If

            EstRow = 6
            ' Any quantity that Val reads as 0, including an empty plug value, becomes 1.
            If Val(SearchPrice) = 0 Then SearchPrice = 1
            '''we need to find out if plugs are being sold !!!!!!!!!!!!
            If Strings.Left(SYBEMEXCode, 5) = "UPART" = True And RunPrileriaOwnData = True Then
                If UseRes Then
                    If CStr(ResGrd(GetRow(tdbParts), 14)) <> String.Empty Then
                        SearchPrice = ResGrd(GetRow(tdbParts), 14)
                    End If
                ElseIf FiltArray Then
                    If CStr(TmpGrd(GetRow(tdbParts), 14)) <> String.Empty Then
                        SearchPrice = TmpGrd(GetRow(tdbParts), 14)
                    End If
                Else
                    If CStr(PrtGrd(GetRow(tdbParts), 14)) <> String.Empty Then
                        SearchPrice = PrtGrd(GetRow(tdbParts), 14)
                    End If
                End If
            End If

            EstRow = 7
            ' A "Y" in grid column 15 makes VALLERO6 seven "~" characters followed by grid column
            ' 4, for example "~~~~~~~X" when column 4 holds X. It is added to the end of each part
            ' string sent to ACLink below.
            If ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(15)) = "Y" Then
                VALLERO6 = "~~~~~~~" & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(4))
            End If

            EstRow = 7
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                VALLEROAllowPart = False
                VALLEROFitLab = String.Empty
                ' EPS and ECPL look for "VALLERO ASSOCIATE" in ProdInfo column 0 or 2 and take the
                ' value beside it as VALLEROFitLab.
                For q = 0 To ProdInfo.UpperBound(1)
                    If UCase(ProdInfo(q, 0)) = "VALLERO ASSOCIATE" Then
                        VALLEROAllowPart = True
                        VALLEROFitLab = ProdInfo(q, 1)
                        Exit For
                    End If
                    If UCase(ProdInfo(q, 2)) = "VALLERO ASSOCIATE" Then
                        VALLEROAllowPart = True
                        VALLEROFitLab = ProdInfo(q, 3)
                        Exit For
                    End If
                Next
                ' When the label is found, frmImage is shown modally with that value in xECPparts.
                ' If column 1 of the grid row reads "Sold" once the dialog closes, the click ends
                ' here.
                If VALLEROAllowPart Then
                    fr = New frmImage
                    fr.xECPparts = VALLEROFitLab
                    fr.ShowDialog()
                    If ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) = "Sold" Then
                        cmdInclude.Enabled = True
                        cmdDisplay.Enabled = True
                        Exit Sub
                    End If
                End If

                If EstParts.UpperBound(1) >= 0 Then
                    '''We havve already sold this part, so need to edit the existing price
                    ffi = -1
                    ' As in the FPST path, a part already in EstParts has this quantity added to
                    ' column 1 instead of getting a new row. The grid row is then marked Sold and
                    ' the click ends, so 1 already recorded plus a quantity of 2 leaves 3.
                    ffi = EstParts.Find(0, 0, SearchPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    If ffi >= 0 Then
                        EstParts(ffi, 1) = Val(EstParts(ffi, 1)) + Val(SearchPrice)
                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                            ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) = "Sold"
                        Else
                            ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2)) = "Sold"
                        End If
                        UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                        cmdInclude.Enabled = True
                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                            If tdbParts.Enabled Then tdbParts.Focus()
                        End If
                        cmdDisplay.Enabled = True
                        Exit Sub
                    End If
                End If
            End If

            EstRow = 8
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" Then
                ' Other codes must pass ACLink checks before the part is recorded. A non-empty Msg
                ' after APDPCheck is shown to the user and ends the click.
                ACLink.APDPCheck(SearchPart, SearchPrice, Msg)
                WriteAClog("APDPCheck" & "-" & SearchPart & "-" & SearchPrice & "-" & Msg)
                If Msg <> String.Empty Then
                    MsgBox(Msg)
                    cmdInclude.Enabled = True
                    cmdDisplay.Enabled = True
                    Exit Sub
                End If

                ' Part numbers starting with "*" skip APUoiCheck and APFreeChk.
                If Strings.Left(SearchPart, 1) <> "*" = True Then
                    ACLink.APUoiCheck(SearchPart, SearchPrice)
                    WriteAClog("APUoiCheck" & SearchPart & "-" & SearchPrice)

                    ' APFreeChk reports through Free. A value of 0 lets the include go on, 2 goes
                    ' on with HoldWrkGrpFound set to "B", and any other value ends the click.
                    ACLink.APFreeChk(Branch, SearchPart, SearchPrice, Free)
                    WriteAClog("APFreeChk" & "-" & Branch & "-" & SearchPart & "-" & SearchPrice & "-" & Free)
                    If Free = 2 Then
                        HoldWrkGrpFound = "B"
                    ElseIf Free <> 0 Then
                        cmdInclude.Enabled = True
                        cmdDisplay.Enabled = True
                        Exit Sub
                    End If
                End If

                ' A quantity above 100 needs APPassword to leave Free non-zero, reusing the same
                ' variable, and 0 ends the click. So a quantity of 100 needs no APPassword call
                ' and 101 does.
                If Val(SearchPrice) > 100 Then
                    ACLink.APPassword("1023", Free)
                    WriteAClog("APPassword" & "-" & Free)
                    If Free = 0 Then
                        cmdInclude.Enabled = True
                        cmdDisplay.Enabled = True
                        Exit Sub
                    End If
                End If
            End If

            EstRow = 9
            ' Each code that reaches here gets exactly one new EstParts row, and the steps below
            ' fill the row at the upper bound.
            EstParts.AppendRows(1)

            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                ffi = EstParts.UpperBound(1)
                ' EPS and ECPL use a shifted layout. Columns 0 to 3 match the grid, column 4 takes
                ' grid column 11, columns 5 to 8 take grid columns 4 to 7, columns 9 and 10 match,
                ' 11 takes grid column 8 and 12 takes grid column 12.
                EstParts(ffi, 0) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0))
                EstParts(ffi, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1))
                EstParts(ffi, 2) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2))
                EstParts(ffi, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3))
                EstParts(ffi, 4) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(11))
                EstParts(ffi, 5) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(4))
                EstParts(ffi, 6) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(5))
                EstParts(ffi, 7) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(6))
                EstParts(ffi, 8) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(7))
                EstParts(ffi, 9) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(9))
                EstParts(ffi, 10) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(10))
                EstParts(ffi, 11) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(8))
                EstParts(ffi, 12) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(12))

                frBuyGuide = Globals.FindFormByName("frmBuyersGuide")
                ' With a buyers guide visible, the part is recorded as a cross-reference sale.
                ' lblVALLEROCar becomes "xref", column 13 gets the fixed key
                ' "xref,xref,xref,xref,,~~~", and the cart update is skipped.
                If Not frBuyGuide Is Nothing AndAlso frBuyGuide.Visible = True Then
                    lblVALLEROCar.Text = "xref"

                    EstParts(ffi, 13) = "xref,xref," & "xref" & "," & "xref" & _
                      "," & String.Empty & _
                      "," & String.Empty & "~" & String.Empty & "~" & String.Empty & "~" & String.Empty
                    GoTo UpdateAPGrid
                Else
                    ans = cmbVrmLast.Text
                    ' Without a registration the key uses "N0VRM". After the customer field, the
                    ' key adds "~", column 58 of the active parts grid and "~" with CurFuel,
                    ' giving for example "N0VRM,M,N,S,E,Y~C~V~F". Column 58 is left empty when
                    ' TmpGrd or PrtGrd has an upper bound of 0.
                    If Trim$(ans) = String.Empty Then ans = "N0VRM"
                    If UseRes Then
                        EstParts(ffi, 13) = ans & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim$(Field(lblVALLEROCust.Text, "-", 1)) & "~" & ResGrd(GetRow(tdbParts), 58) & "~" & CurFuel
                    Else
                        If FiltArray Then
                            If TmpGrd.UpperBound(1) > 0 Then
                                EstParts(ffi, 13) = ans & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim$(Field(lblVALLEROCust.Text, "-", 1)) & "~" & TmpGrd(GetRow(tdbParts), 58) & "~" & CurFuel
                            Else
                                EstParts(ffi, 13) = ans & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim$(Field(lblVALLEROCust.Text, "-", 1)) & "~" & String.Empty & "~" & CurFuel
                            End If
                        Else
                            If PrtGrd.UpperBound(1) > 0 Then
                                EstParts(ffi, 13) = ans & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim$(Field(lblVALLEROCust.Text, "-", 1)) & "~" & PrtGrd(GetRow(tdbParts), 58) & "~" & CurFuel
                            Else
                                EstParts(ffi, 13) = ans & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim$(Field(lblVALLEROCust.Text, "-", 1)) & "~" & String.Empty & "~" & CurFuel
                            End If
                        End If
                    End If
                    ' lblVALLEROCar takes the raw combo text. A blank value leaves later parts
                    ' unrestricted by the vehicle check, even though the key used N0VRM.
                    lblVALLEROCar.Text = cmbVrmLast.Text
                End If

                ' EPS and ECPL skip the field and cart updates below, so this handler does not
                ' change their cart.
                GoTo UpdateAPGrid
            End If

            ' Other codes take EstParts column 1 from parts-grid column 3. ans keeps column 4, and
            ' by and Dir2Room keep fields 7 and 6 of the "^"-separated column 40 for the RECSALE
            ' report. The grid is chosen by UseResGrd here, not UseRes.
            If UseResGrd = True Then
                EstParts(EstParts.UpperBound(1), 1) = ResGrd(GetRow(tdbParts), 3)
                ans = ResGrd(GetRow(tdbParts), 4)
                by = Field(ResGrd(GetRow(tdbParts), 40), "^", 7)
                Dir2Room = Field(ResGrd(GetRow(tdbParts), 40), "^", 6)
            ElseIf FiltArray Then
                EstParts(EstParts.UpperBound(1), 1) = TmpGrd(GetRow(tdbParts), 3)
                ans = TmpGrd(GetRow(tdbParts), 4)
                by = Field(TmpGrd(GetRow(tdbParts), 40), "^", 7)
                Dir2Room = Field(TmpGrd(GetRow(tdbParts), 40), "^", 6)
            Else
                EstParts(EstParts.UpperBound(1), 1) = PrtGrd(GetRow(tdbParts), 3)
                ans = PrtGrd(GetRow(tdbParts), 4)
                by = Field(PrtGrd(GetRow(tdbParts), 40), "^", 7)
                Dir2Room = Field(PrtGrd(GetRow(tdbParts), 40), "^", 6)
            End If
            EstParts(EstParts.UpperBound(1), 0) = SearchPart
            EstParts(EstParts.UpperBound(1), 2) = SearchPrice
            EstParts(EstParts.UpperBound(1), 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(4))
            ' Column 4 is quantity × unit price to two decimals, for example 2 × 12.5 gives
            ' "25.00". It is calculated before PrineRex or SyvoFen replace column 3, so those
            ' replacements do not change it.
            EstParts(EstParts.UpperBound(1), 4) = Format(Val(EstParts(EstParts.UpperBound(1), 2)) * Val(EstParts(EstParts.UpperBound(1), 3)), "0.00", False)


            ' PrineRex replaces column 3 with grid column 2 and fills columns 11 and 12 with
            ' upper-cased grid columns 5 and 8. SyvoFen replaces column 3 with grid column 3 when
            ' SyvofenVelvotoBranch is set, otherwise with grid column 5.
            If UsePrineRex Then
                EstParts(EstParts.UpperBound(1), 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2))
                EstParts(EstParts.UpperBound(1), 11) = UCase(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(5)))
                EstParts(EstParts.UpperBound(1), 12) = UCase(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(8)))
            End If
            If UseSyvoFen Then
                If SyvofenVelvotoBranch = True Then
                    EstParts(EstParts.UpperBound(1), 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3))
                Else
                    EstParts(EstParts.UpperBound(1), 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(5))
                End If
            End If

            ' The cart gets one more row with the part, grid column 1, the quantity and grid
            ' column 4. SyvoFen uses grid column 2 for the second field and the same
            ' branch-dependent column as EstParts for the fourth.
            q = CartParts.UpperBound(1)
            q = q + 1
            CartParts.ReDim(0, q, 0, 4)

            CartParts(q, 0) = SearchPart
            CartParts(q, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1))
            CartParts(q, 2) = SearchPrice
            CartParts(q, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(4))
            If UseSyvoFen Then
                CartParts(q, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2))
                If SyvofenVelvotoBranch = True Then
                    CartParts(q, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(3))
                Else
                    CartParts(q, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(5))
                End If
            End If
            UpdateTdbGrid(tdbCart, CartParts)

UpdateAPGrid:
            EstRow = 10

            ' Every code that gets past the checks reaches this point. With PrnVRM non-zero and a
            ' registration entered, the user is asked whether to print its first "-" field.
            ' PrintVrm stays False when PrnVRM is 0 or the registration is blank.
            If PrnVRM <> 0 Then
                PrintVrm = False
                If Trim$(cmbVrmLast.Text) <> String.Empty Then
                    If Not ACLink.OpCode = "<APFOCUS>" Then
                    Else
                        ACLink.OpCode = Oper
                    End If
                    If MsgBox("Do you want to Print the Registration (" & Trim$(Field(cmbVrmLast.Text, "-", 1)) & ") on the invoice?    ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print VRM") = MsgBoxResult.Yes Then
                        PrintVrm = True
                    End If
                End If
            End If

            VALLERO5 = String.Empty
            ' With PrnNote = 1, a catalogue note can be printed if column 6 is non-empty and does
            ' not start with "[". The grid is TmpGrd when FiltArray is set, else PrtGrd. On Yes,
            ' ShowNote is called and VALLERO5 is read from PrnArray(0, 5).
            If PrnNote = 1 Then
                If FiltArray Then
                    If CStr(TmpGrd(GetRow(tdbParts), 6)) <> String.Empty And Strings.Left(TmpGrd(GetRow(tdbParts), 6), 1) <> "[" Then
                        Application.DoEvents()
                        If Not ACLink.OpCode = "<APFOCUS>" Then
                        Else
                            ACLink.OpCode = Oper
                        End If
                        WriteAClog("msg to print catalogue note on invoice")
                        If MsgBox("Do you want to Print Catalogue note on the invoice?    ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print note") = MsgBoxResult.Yes Then
                            ffi = 32
                            If RunLarge Then ffi = 37
                            ShowNote(CStr(TmpGrd(GetRow(tdbParts), ffi)), TmpGrd(GetRow(tdbParts), 4), cmbMake.Text, cmbMod.Text, cmbSubMod.Text, cmbEng.Text, cmbYear.Text, True)
                            VALLERO5 = PrnArray(0, 5)
                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                                ' For EPS and ECPL the note is added to the estimate key after a
                                ' "¬", for example "...~F¬note text".
                                EstParts(EstParts.UpperBound(1), 13) = EstParts(EstParts.UpperBound(1), 13) & "¬" & VALLERO5
                            End If
                        End If
                    End If
                Else
                    If CStr(PrtGrd(GetRow(tdbParts), 6)) <> String.Empty And Strings.Left(PrtGrd(GetRow(tdbParts), 6), 1) <> "[" Then
                        Application.DoEvents()
                        If Not ACLink.OpCode = "<APFOCUS>" Then
                        Else
                            ACLink.OpCode = Oper
                        End If
                        WriteAClog("msg to print catalogue note on invoice")
                        If MsgBox("Do you want to Print Catalogue note on the invoice?    ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print note") = MsgBoxResult.Yes Then
                            ffi = 32
                            If RunLarge Then ffi = 37
                            ShowNote(CStr(PrtGrd(GetRow(tdbParts), ffi)), PrtGrd(GetRow(tdbParts), 4), cmbMake.Text, cmbMod.Text, cmbSubMod.Text, cmbEng.Text, cmbYear.Text, True)
                            VALLERO5 = PrnArray(0, 5)
                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                                EstParts(EstParts.UpperBound(1), 13) = EstParts(EstParts.UpperBound(1), 13) & "¬" & VALLERO5
                            End If
                        End If
                    End If
                End If
            End If

            EstRow = 11
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" Then
                If Trim$(VALLERO5) <> String.Empty Then
                    If PrintVrm Then
                        ' The part line is the part, "~", the quantity with HoldWrkGrpFound, "~",
                        ' then the vehicle and note. Part "X1", quantity "2", HoldWrkGrpFound "B",
                        ' VehReg "AB1 - M N ", note "Note" and an empty VALLERO6 give "X1~2B~AB1 -
                        ' M N , Note".
                        ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & VehReg & ", " & Trim$(VALLERO5) & VALLERO6)
                    Else
                        ' The vehicle text is sent when the user chose to print it or when PrnVRM
                        ' is 0. With PrnVRM set and the answer No, only ", " and the note follow
                        ' the last "~".
                        If PrnVRM = 0 Then
                            ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & VehReg & ", " & Trim$(VALLERO5) & VALLERO6)
                        Else
                            ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & ", " & Trim$(VALLERO5) & VALLERO6)
                        End If
                    End If
                    WriteAClog("APPassPart - " & EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & VehReg & ", " & Trim$(VALLERO5) & VALLERO6)
                Else
                    If PrintVrm Then
                        ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & VehReg & VALLERO6)
                    Else
                        If PrnVRM = 0 Then
                            ' PrintThisNote is added only in the PrnVRM = 0 case and only when no
                            ' catalogue note was chosen.
                            If Trim$(PrintThisNote) <> String.Empty Then
                                ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & VehReg & ", " & Trim$(PrintThisNote) & VALLERO6)
                            Else
                                ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & VehReg & VALLERO6)
                            End If
                        Else
                            ' This branch is reached when PrnVRM is non-zero and the user declined
                            ' to print the registration. The vehicle text is left out and only the
                            ' part, quantity and VALLERO6 are sent.
                            ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & VALLERO6)
                        End If
                    End If
                    ' The log line always shows VehReg and leaves out PrintThisNote, so it can
                    ' differ from the string actually sent.
                    WriteAClog("APPassPart - " & EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & HoldWrkGrpFound & "~" & VehReg & VALLERO6)
                End If

                If Not ACLink.OpCode = "<APFOCUS>" Then
                Else
                    ACLink.OpCode = Oper
                End If
            End If

            EstRow = 12
            ' ffi is set again to the RunLarge-dependent column, because the filter loop and the
            ' EstParts lookups above reuse the same variable.
            ffi = 32
            If RunLarge Then ffi = 37
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" Then
                VALLERO5 = String.Empty
                If ApartLink Then
                    ' With ApartLink on and Labr(0) not "Not Found", a parts row whose column ffi
                    ' reads "CKG" also sends a labour line. That line is field 1 of Labr(0), "~",
                    ' column 5, "~" and VehReg. VALLERO5 is cleared first so the note text is not
                    ' sent as labour.
                    If Labr(0) <> "Not Found" Then
                        If FiltArray Then
                            If TmpGrd(GetRow(tdbParts), ffi) = "CKG" Then
                                VALLERO5 = TmpGrd(GetRow(tdbParts), 5)
                            End If
                        Else
                            If PrtGrd(GetRow(tdbParts), ffi) = "CKG" Then
                                VALLERO5 = PrtGrd(GetRow(tdbParts), 5)
                            End If
                        End If
                        If Trim$(VALLERO5) <> String.Empty Then
                            ACLink.APPassPart(Field(Labr(0), "^", 1) & "~" & VALLERO5 & "~" & VehReg)
                            WriteAClog("APPassPart Labour - " & Field(Labr(0), "^", 1) & "~" & VALLERO5 & "~" & VehReg)
                        End If
                    End If
                End If


                Application.DoEvents()
                If Not ACLink.OpCode = "<APFOCUS>" Then
                Else
                    ACLink.OpCode = Oper
                End If
            End If

            EstRow = 13
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                ' The Sold marker goes into the column the earlier checks read, column 1 for EPS
                ' and ECPL and column 2 otherwise. The grid is then refreshed so a repeat click is
                ' caught.
                ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) = "Sold"
            Else
                ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(2)) = "Sold"
            End If
            UpdateTdbGrid(tdbAPartInfo, ApartGrd)

            EstRow = 14
            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If

            EstRow = 15
            EstRow = 16
            ' A pending fit-time entry in LabToUse is sent once, as its first two "^" fields plus
            ' VehReg, and then cleared.
            If UseFitTimes And LabToUse <> String.Empty Then
                ACLink.APPassPart(Field(LabToUse, "^", 1) & "~" & Field(LabToUse, "^", 2) & "~" & VehReg)
                LabToUse = String.Empty
            End If
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" Then
                diroom = ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1))
                If lstSubGrp.SelectedIndex >= 0 Then EndBranch = lstSubGrp.Items(lstSubGrp.SelectedIndex)
                ' Codes other than EPS and ECPL send a sale record to MainUrl. VALLERO1 joins with
                ' "^" the PrtGrd column ffi, field 6 of column ffi + 3 and the part, then adds the
                ' vehicle combos joined by "~".
                VALLERO1 = CStr(PrtGrd(GetRow(tdbParts), ffi)) & "^" & Field(CStr(PrtGrd(GetRow(tdbParts), ffi + 3)), "^", 6) & "^" & _
                EstParts(EstParts.UpperBound(1), 0) & "^" & _
                cmbMake.Text & "~" & cmbMod.Text & "~" & cmbSubMod.Text & "~" & _
                cmbEng.Text & "~" & cmbYear.Text

                ' Msg starts with the fixed text "%7C" and joins with "*" the code, registration,
                ' part, ans, by, diroom (grid column 1) and Dir2Room. It then adds "^" with
                ' EndBranch (empty when lstSubGrp has no selection), "**" and the current month
                ' and year as MMyyyy.
                Msg = "%7C" & SYBEMEXCode & "*" & Trim$(Field(cmbVrmLast.Text, "-", 1)) & "*" & EstParts(EstParts.UpperBound(1), 0) & "*" & _
                ans & "*" & by & "*" & diroom & "*" & Dir2Room & "^" & EndBranch & "**" & _
                Format(Now, "MMyyyy", False)

                ' Each "&" in Msg becomes "amp;" so it cannot start a new query parameter.
                ' VALLERO1 is added unchanged.
                Msg = Replace(Msg, "&", "amp;")
                XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & VALLERO1 & Msg & "&Mchn=" & "RECSALE"
                ' GetRemoteXML sends the request, and nothing in this handler reads a result from
                ' it.
                GetRemoteXML(XmlUrl, Nothing, "", 0)
                WriteAClog("RECSALE")
            End If

            EstRow = 17
            cmdInclude.Enabled = True

            EstRow = 18
            ' For EPS, ECPL and ECPLPL codes, or when SetFocGrid is set, focus returns to tdbParts
            ' at column 0 and ReloadApartGrid is cleared. This happens only if tdbParts is
            ' enabled.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Or SetFocGrid Then
                If tdbParts.Enabled Then
                    tdbParts.Focus()
                    ReloadApartGrid = False
                    tdbParts.Col = 0
                End If
            End If

            EstRow = 19
            EstRow = 20

            cmdDisplay.Enabled = True
            Exit Sub

UpdateINC_E7000:
            ' When UsePrineRex is set, every error is skipped silently. Nothing is logged and
            ' E7000 is never reached.
            If UsePrineRex Then Resume Next
            ' Visual Basic raises error 9 for a subscript out of range, 91 for an unset object
            ' variable and 94 for invalid use of Null. These three resume at the next statement
            ' without logging, so a missing grid row or form skips only the failing step.
            If Err.Number = 9 Then Resume Next
            If Err.Number = 91 Or Err.Number = 94 Then Resume Next
            ' For EPS, any other error is also written to WriteECPlog before the checks below.
            If SYBEMEXCode = "EPS" Then
                WriteECPlog("Include " & Err.Number & " - " & Err.Description)
            End If
            ' Visual Basic raises error 462 when the remote server is unavailable. When
            ' RestartACLink succeeds, Resume runs the failing statement again.
            If Err.Number = 462 Then
                If RestartACLink() Then Resume
            End If
            ' Any remaining error goes to E7000 with the stage number from EstRow, and the handler
            ' then resumes at the next statement.
            E7000("MainForm_CmdInclude - (" & EstRow & ")", Err, "", False)
            Resume Next
        End Sub

    End Class
End Namespace
