' Decides whether the part on grid row Prw fits the selected vehicle's engine, and records the
' result in that row's marker columns. It first builds a make-specific engine code WMakeI, and
' sometimes an engine number EngNo, from VrmC, the VIN and the make combo. It then scans a fixed
' band of grid columns with a long series of containment, equal-length and token checks, stopping
' at the first column that matches. A match writes a '^'-joined key into column Lp and sets column
' 52 to "X"; with no match, the supplier table SuppInfo is checked for an engine-code header. For
' APLL codes, a decoded VIN string is also sought in column 1 to add IDENT tags. Option Compare
' Text makes = comparisons and InStr searches here ignore letter case.
Option Compare Text

Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on the row index Prw set by the caller and reads cmbMake, cmbYear, cmbVrmLast, VrmC,
    ''' SYBEMEXCode and RunLarge. Besides grid cells it changes the fields PrefOrder and DecVin, and
    ''' DecVin keeps its value after the call returns.
    ''' </summary>
    Private Sub MEngNo()

        Dim Col, EngC As String
        Dim VinC, EngNo As String
        Dim WMakeI, WModelI As String
        Dim Lp3, Lp, Lp2, Lp4 As Integer
        Dim VinF, Fnd, Part4N As Boolean
        ' CodeFnd records whether the supplier row names an engine-code header; AltFound records
        ' whether a ';' alternative of DecVin occurs in column 1. Both start False, as Boolean
        ' locals do.
        Dim IdentFound, CodeFnd, AltFound As Boolean
        Dim PrtO As String
        Dim IChk As String
        Try
            WMakeI = String.Empty
            WModelI = String.Empty
            EngC = String.Empty
            PrtO = String.Empty
            Col = String.Empty
            VinC = String.Empty
            EngNo = String.Empty
            IdentFound = False

            If PrtGrd.Item(Prw, 4) = "OZA660-EE7" Then
                Beep()
            End If

            ' Any code beginning with UPART clears PrefOrder, as do the four exact codes. The
            ' clear happens before the VRM check, so it takes effect even when the method exits
            ' early.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPCLPL" Or SYBEMEXCode = "APLL" Or Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                PrefOrder = String.Empty
            End If
            ' DecVin is rebuilt only when the code is exactly APLL and a VRM is present. Codes
            ' that merely start with APLL reach the later APLL block with whatever DecVin already
            ' held.
            If SYBEMEXCode = "APLL" Then
                If Trim(cmbVrmLast.Text) = String.Empty Then
                    Exit Sub
                End If
                DecVin = String.Empty
                ' The make and model arguments are trimmed and upper-cased, while the year is
                ' passed as typed; the result is later searched for in column 1 of the row.
                DecVin = VINDecode(Trim(UCase(cmbMake.Text)), Trim(UCase(VrmC.SYBEMEXModel)), cmbYear.Text, Trim(UCase(VrmC.MaMSModel)))
            End If
            PrtO = String.Empty
            Part4N = False
            IChk = String.Empty
            ' With no VRM, nothing on the row is touched, because the method returns before any
            ' marker column is reset.
            If Trim(cmbVrmLast.Text) = String.Empty Then
                Exit Sub
            End If

            ' EngC becomes the short code used inside the match key. With two '/' separators, the
            ' first two characters of the second and third pieces are joined by '-', so
            ' "1.6/AB12/CD34" gives "AB-CD". With one separator, only the first two characters of
            ' the second piece are kept, so "X/AB9" gives "AB". Anything else is used unchanged.
            EngC = PrtGrd.Item(Prw, 2)
            If Trim(EngC) <> String.Empty Then
                If field_max(EngC, "/") = 2 Then
                    WMakeI = Strings.Left(field(EngC, "/", 2), 2)
                    WModelI = Strings.Left(field(EngC, "/", 3), 2)
                    EngC = WMakeI & "-" & WModelI
                    WMakeI = String.Empty
                    WModelI = String.Empty
                Else
                    If field_max(EngC, "/") = 1 Then
                        EngC = Strings.Left(field(EngC, "/", 2), 2)
                    Else
                        EngC = PrtGrd.Item(Prw, 2)
                    End If
                End If
            End If

            ' Lp is the result column: 39 normally, or 44 when RunLarge is set. Every other column
            ' used below is relative to it. With Lp = 39 the key uses columns 33 and 32 and the
            ' scan covers columns 11 to 29; with Lp = 44 it uses 38 and 37 and scans 16 to 34.
            Lp = 39 : If RunLarge Then Lp = 44

            If UCase(Trim(VrmC.SYBEMEXModel)) = "SANTA FE" Then VinF = False

            ' Column 52 is reset to "Z" on every run, and column 53 only in the normal layout. A
            ' code match later sets column 52 to "X", so a marker from an earlier run does not
            ' carry over.
            If RunLarge = False Then PrtGrd.Item(Prw, 53) = "Z"
            PrtGrd.Item(Prw, 52) = "Z"

            ' InStr searches for the make inside the list, so any make text that is part of the
            ' list counts, such as "AUDI" or "SKODA". An empty make also counts, because InStr
            ' returns 1 for an empty search string.
            Select Case InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", UCase(cmbMake.Text))
                Case Is > 0
                    ' A four-character engine code is taken whole. Otherwise the first three
                    ' characters of the engine number are used, cut to two when the third is a
                    ' digit: "CAY123" gives "CAY" and "AB1234" gives "AB".
                    If Len(VrmC.EngC) = 4 Then
                        WMakeI = VrmC.EngC
                    Else
                        WMakeI = Strings.Left(VrmC.EngineNo, 3)
                        If IsNumeric(Strings.Right(WMakeI, 1)) Then
                            WMakeI = Strings.Left(WMakeI, 2)
                        End If
                    End If
                Case Else
                    ' For every other make, the trimmed engine code is the starting point; the
                    ' make-specific blocks below may replace it.
                    WMakeI = String.Empty
                    WMakeI = Trim(VrmC.EngC)
                    Part4N = False
            End Select

            ' The make is matched as part of "MERCEDES BENZ", so "MERCEDES" or "BENZ" alone also
            ' select this branch. The first six characters of the engine number become EngNo,
            ' which has its own comma-piece, '+' and token checks in the scan.
            If InStr("MERCEDES BENZ", UCase(cmbMake.Text)) <> 0 Then
                EngNo = String.Empty
                EngNo = Strings.Left(VrmC.EngineNo, 6)
            End If

            ' Removes the make name when it appears inside the code text, so a code stored with
            ' the make prefix is compared on the code alone.
            WMakeI = Replace(WMakeI, UCase(cmbMake.Text), String.Empty)
            ' For these two makes, the code is the part inside the brackets of the engine code, so
            ' "XU7JP4 (NFZ)" gives "NFZ".
            If UCase(cmbMake.Text) = "PEUGEOT" Or UCase(cmbMake.Text) = "CITROEN" Then
                WMakeI = String.Empty
                If Trim(VrmC.EngC) <> String.Empty Then
                    If InStr(VrmC.EngC, "(") <> 0 Then
                        WMakeI = field(VrmC.EngC, "(", 2)
                        WMakeI = Replace(WMakeI, ")", String.Empty)
                    End If
                End If
                ' With no bracketed code, VIN characters 6 to 8 stand in and Part4N is set, so a
                ' match is tagged "VIN" rather than "ENGNO". The full engine code, if any, becomes
                ' EngNo for the EngNo checks.
                If Trim(WMakeI) = String.Empty Then
                    WMakeI = Mid(VrmC.VIN, 6, 3)
                    Part4N = True
                    If Trim(VrmC.EngC) <> String.Empty Then
                        EngNo = VrmC.EngC
                    End If

                Else
                    Part4N = False
                End If
            End If
            ' Drops the word FIAT and everything from the first dot on, so "188A4.000" becomes
            ' "188A4".
            If UCase(cmbMake.Text) = "FIAT" Then
                WMakeI = String.Empty
                WMakeI = Replace(UCase(VrmC.EngC), "FIAT", String.Empty)
                If InStr(WMakeI, ".") > 0 Then
                    WMakeI = field(WMakeI, ".", 1)
                End If
                Part4N = False
            End If
            If UCase(cmbMake.Text) = "VOLVO" Then
                WMakeI = String.Empty
                WMakeI = VrmC.EngC
                Part4N = False
            End If
            ' Takes the piece before the first '/'. When the engine code is blank, it falls back
            ' to the first four characters of the engine number.
            If UCase(cmbMake.Text) = "HYUNDAI" Then
                WMakeI = String.Empty
                WMakeI = VrmC.EngC
                If InStr(WMakeI, "/") > 0 Then
                    WMakeI = field(VrmC.EngC, "/", 1)
                End If
                If Trim(WMakeI) = String.Empty Then
                    WMakeI = Trim(Strings.Left(VrmC.EngineNo, 4))
                End If
                Part4N = False
            End If


            ' WMakeI here is still the trimmed engine code from the Case Else branch. When it is
            ' blank, VIN characters 4 to 8 become the code. Otherwise those five VIN characters
            ' become EngNo, so they can still match through the EngNo checks.
            If UCase(cmbMake.Text) = "MAZDA" Then
                If Trim(WMakeI) = String.Empty Then
                    WMakeI = String.Empty
                    WMakeI = Mid(VrmC.VIN, 4, 5)
                Else
                    EngNo = Mid(VrmC.VIN, 4, 5)
                End If
                Part4N = False
            End If


            ' Uses the engine code first, or else the first five characters of the engine number.
            If UCase(cmbMake.Text) = "SAAB" Then
                WMakeI = String.Empty
                WMakeI = Trim(VrmC.EngC)
                If Trim(WMakeI) = String.Empty Then
                    WMakeI = Strings.Left(VrmC.EngineNo, 5)
                End If
                Part4N = False
            End If

            ' Keeps only the piece before the first '/'.
            If UCase(cmbMake.Text) = "SUBARU" Then
                WMakeI = String.Empty
                WMakeI = Trim(VrmC.EngC)
                If InStr(WMakeI, "/") > 0 Then
                    WMakeI = field(VrmC.EngC, "/", 1)
                End If
                Part4N = False
            End If

            ' Strips the ZETEC-E label and then the slash, so "ZETEC-E/L1E" becomes "L1E"; codes
            ' without that label are used unchanged.
            If UCase(cmbMake.Text) = "FORD" Then
                WMakeI = VrmC.EngC
                If InStr(UCase(WMakeI), "ZETEC-E") <> 0 Then
                    WMakeI = Trim(Replace(UCase(WMakeI), "ZETEC-E", String.Empty))
                    WMakeI = Trim(Replace(UCase(WMakeI), "/", String.Empty))
                End If
            End If

            ' The engine code wins when present; the first five characters of the engine number
            ' are only the fallback.
            If UCase(cmbMake.Text) = "HONDA" Then
                WMakeI = Trim(Strings.Left(VrmC.EngineNo, 5))
                If Trim(VrmC.EngC) <> String.Empty Then
                    WMakeI = Trim(VrmC.EngC)
                End If
            End If

            '     15/04/10
            If PrtGrd.Item(Prw, Lp) = String.Empty AndAlso Not VinF Then
                ' Pre-fills the result key when column Lp is empty. The key joins these with '^':
                ' column Lp-6; column 7; column Lp-7 run straight into column 3 with no separator;
                ' EngC; column 4; and the row number. Every match in the scan writes this same
                ' key, so column Lp does not show which check matched.
                PrtGrd.Item(Prw, Lp) = _
                   PrtGrd.Item(Prw, Lp - 6) & "^" & _
                   PrtGrd.Item(Prw, 7) & "^" & _
                   PrtGrd.Item(Prw, Lp - 7) & _
                   PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                   PrtGrd.Item(Prw, 4) & "^" & Prw
            End If

            ' Fnd reports whether the current column matched. When a column's checks leave it
            ' True, the scan ends at the bottom of the loop.
            Fnd = False
            ' Scans columns Lp-28 to Lp-10 in order. The first column whose checks leave Fnd True
            ' wins, and later columns are not examined.
            For Lp2 = Lp - 28 To Lp - 10

                ' The listed makes use the looser checks below, while all others go to the Else
                ' branch, where most checks also need CheckExactEngcodeMatch to agree. The checks
                ' from the bracketed engine code onward run for every make.
                If InStr("PEUGEOT,CITROEN,RENAULT,VAUXHALL,HONDA,ALFA ROMEO,BMW", UCase(cmbMake.Text)) > 0 Then
                    '     16/04/10
                    '     15/04/10
                    If Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty And Trim(WMakeI) <> String.Empty Then
                        ' Containment plus equal length, after removing spaces, amounts to
                        ' equality ignoring spaces: "K 7J" matches "K7J" but "K7JA" does not. Only
                        ' the part of WMakeI before its first '/' is compared.
                        If InStr(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), Replace(field(WMakeI, "/", 1), " ", String.Empty)) > 0 Then
                            If Len(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty)) = Len(Replace(field(WMakeI, "/", 1), " ", String.Empty)) Then
                                PrtGrd.Item(Prw, Lp) = _
                                 PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                 PrtGrd.Item(Prw, 7) & "^" & _
                                 PrtGrd.Item(Prw, Lp - 7) & _
                                 PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                 PrtGrd.Item(Prw, 4) & "^" & Prw
                                PrtGrd.Item(Prw, 52) = "X"
                                Fnd = True
                                Part4N = False
                            End If
                        End If
                    End If
                    ' Splits the cell on spaces and compares the first two comma pieces of each
                    ' token with the code, so token "K7J,K7M" matches "K7M". This runs even when
                    ' the previous check already matched, and it does not stop at the first hit.
                    If InStr(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), Replace(field(WMakeI, "/", 1), " ", String.Empty)) > 0 Then
                        For Lp3 = 1 To field_max(PrtGrd.Item(Prw, Lp2), " ") + 1
                            If field(UCase(Trim(field(PrtGrd.Item(Prw, Lp2), " ", Lp3))), ",", 1) = UCase(Trim(WMakeI)) Or _
                                field(UCase(Trim(field(PrtGrd.Item(Prw, Lp2), " ", Lp3))), ",", 2) = UCase(Trim(WMakeI)) Then
                                PrtGrd.Item(Prw, Lp) = _
                                PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                PrtGrd.Item(Prw, 7) & "^" & _
                                PrtGrd.Item(Prw, Lp - 7) & _
                                PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                PrtGrd.Item(Prw, 4) & "^" & Prw
                                PrtGrd.Item(Prw, 52) = "X"
                                Fnd = True
                            End If
                        Next
                    End If
                    ' Only the listed makes other than Vauxhall, Honda and Peugeot reach these
                    ' fallbacks. Each runs only while Fnd is still False, so they are tried in
                    ' order and the first hit stops the rest.
                    If UCase(cmbMake.Text) <> "VAUXHALL" And UCase(cmbMake.Text) <> "HONDA" And UCase(cmbMake.Text) <> "PEUGEOT" Then
                        ' Tries the second half of a 'first/second' code: "AB12/CD3" looks for
                        ' "CD3" in the cell with spaces removed.
                        If Not Fnd And field(WMakeI, "/", 2) <> String.Empty And Trim(WMakeI) <> String.Empty Then
                            If Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                                If InStr(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), Replace(field(WMakeI, "/", 2), " ", String.Empty)) > 0 Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                    Part4N = False
                                End If
                            End If
                        End If
                        If Not Fnd And field(WMakeI, "/", 2) <> String.Empty Then
                            If Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                                ' Same test, but only against the part of the cell before its
                                ' first '/', so a code listed after a slash in the cell is
                                ' ignored.
                                If InStr(field(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), "/", 1), Replace(field(WMakeI, "/", 2), " ", String.Empty)) > 0 Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                    Part4N = False
                                End If
                            End If
                        End If
                        If Not Fnd And field(WMakeI, "/", 2) <> String.Empty Then
                            If Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                                ' The direction is reversed here. The cell's first '/' piece must
                                ' occur inside WMakeI's second piece, and the spaceless cell must
                                ' be as long as WMakeI's first piece.
                                If InStr(field(WMakeI, "/", 2), field(PrtGrd.Item(Prw, Lp2), "/", 1)) > 0 Then
                                    If Len(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty)) = Len(Replace(field(WMakeI, "/", 1), " ", String.Empty)) Then
                                        PrtGrd.Item(Prw, Lp) = _
                                        PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                        PrtGrd.Item(Prw, 7) & "^" & _
                                        PrtGrd.Item(Prw, Lp - 7) & _
                                        PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                        PrtGrd.Item(Prw, 4) & "^" & Prw
                                        PrtGrd.Item(Prw, 52) = "X"
                                        Fnd = True
                                        Part4N = False
                                    End If
                                End If
                            End If
                        End If
                        ' Uses the text inside brackets in WMakeI, with the closing bracket
                        ' removed, as the search string.
                        If Not Fnd And field(WMakeI, "(", 2) <> String.Empty Then
                            If Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                                If InStr(PrtGrd.Item(Prw, Lp2), Replace(field(WMakeI, "(", 2), ")", String.Empty)) > 0 Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                    Part4N = False
                                End If
                            End If
                        End If
                        ' This is the last fallback for these makes: plain containment of the
                        ' whole code in the cell, with spaces kept on both sides.
                        If Not Fnd Then
                            If Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty And Trim(WMakeI) <> String.Empty Then
                                If InStr(PrtGrd.Item(Prw, Lp2), WMakeI) > 0 Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                End If
                            End If
                        End If

                        '     04.06.13
                    End If
                Else
                    ' Every check in this branch needs a non-blank WMakeI, Fnd still False, and
                    ' CheckExactEngcodeMatch to accept the spaceless cell. The four checks differ
                    ' only in what is stripped from the cell before the containment test.
                    If Trim(WMakeI) <> String.Empty Then
                        If Not Fnd Then
                            ' Only codes without an inner space take this first test, which strips
                            ' spaces from the cell.
                            If InStr(WMakeI, " ") = 0 Then
                                If InStr(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), WMakeI) > 0 Then
                                    If CheckExactEngcodeMatch(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), WMakeI) Then
                                        PrtGrd.Item(Prw, Lp) = _
                                        PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                        PrtGrd.Item(Prw, 7) & "^" & _
                                        PrtGrd.Item(Prw, Lp - 7) & _
                                        PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                        PrtGrd.Item(Prw, 4) & "^" & Prw
                                        PrtGrd.Item(Prw, 52) = "X"
                                        Fnd = True
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If Trim(WMakeI) <> String.Empty Then
                        If Not Fnd Then
                            ' Hyphens are stripped for the containment test, but
                            ' CheckExactEngcodeMatch still receives the cell with only spaces
                            ' removed.
                            If InStr(Replace(PrtGrd.Item(Prw, Lp2), "-", String.Empty), WMakeI) > 0 Then
                                If CheckExactEngcodeMatch(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), WMakeI) Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                End If
                            End If
                        End If
                    End If

                    If Trim(WMakeI) <> String.Empty Then
                        If Not Fnd Then
                            ' Same test with dots stripped from the cell.
                            If InStr(Replace(PrtGrd.Item(Prw, Lp2), ".", String.Empty), WMakeI) > 0 Then
                                If CheckExactEngcodeMatch(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), WMakeI) Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                End If
                            End If
                        End If
                    End If
                    If Not Fnd Then
                        If Trim(WMakeI) <> String.Empty Then
                            ' Strips dots, spaces and hyphens together, so a cell "1.9 D-T"
                            ' becomes "19DT" before the search.
                            Col = Replace(PrtGrd.Item(Prw, Lp2), ".", String.Empty)
                            Col = Replace(Col, " ", String.Empty)
                            If InStr(Replace(Col, "-", String.Empty), WMakeI) > 0 Then
                                If CheckExactEngcodeMatch(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), WMakeI) Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                End If
                            End If

                        End If
                    End If
                    ' For codes starting with APLL, a hit from the checks above is kept only if
                    ' some space-separated token of the cell has WMakeI as its first or second
                    ' comma piece. Fnd is cleared first, so a containment hit alone no longer
                    ' counts.
                    If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                        If Fnd Then
                            Fnd = False
                            For Lp3 = 1 To field_max(PrtGrd.Item(Prw, Lp2), " ") + 1
                                If field(UCase(Trim(field(PrtGrd.Item(Prw, Lp2), " ", Lp3))), ",", 1) = UCase(Trim(WMakeI)) Or _
                                        field(UCase(Trim(field(PrtGrd.Item(Prw, Lp2), " ", Lp3))), ",", 2) = UCase(Trim(WMakeI)) Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                End If
                            Next

                        End If

                    End If
                End If
                ' Runs for every make and regardless of Fnd. The text inside the brackets of the
                ' vehicle's own engine code, such as "NFZ" from "XU7JP4 (NFZ)", found anywhere in
                ' the spaceless cell is a match. The second condition stops an empty bracket part
                ' from matching, since InStr finds an empty string in any non-empty cell.
                If Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                    If InStr(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), Replace(field(VrmC.EngC, "(", 2), ")", String.Empty)) > 0 _
                                And Replace(field(VrmC.EngC, "(", 2), ")", String.Empty) <> String.Empty Then
                        PrtGrd.Item(Prw, Lp) = _
                        PrtGrd.Item(Prw, Lp - 6) & "^" & _
                        PrtGrd.Item(Prw, 7) & "^" & _
                        PrtGrd.Item(Prw, Lp - 7) & _
                        PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                        PrtGrd.Item(Prw, 4) & "^" & Prw
                        PrtGrd.Item(Prw, 52) = "X"
                        Fnd = True
                        Part4N = False

                    End If
                End If
                If Trim(WMakeI) <> String.Empty And Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                    ' A nonzero InStr position counts as True. With the length test, this means
                    ' equality once hyphens are removed from the code: "AB-12" matches a cell
                    ' holding exactly "AB12".
                    If InStr(PrtGrd.Item(Prw, Lp2), Replace(WMakeI, "-", String.Empty)) Then
                        If Len(PrtGrd.Item(Prw, Lp2)) = Len(Replace(field(WMakeI, "/", 1), "-", String.Empty)) Then
                            PrtGrd.Item(Prw, Lp) = _
                            PrtGrd.Item(Prw, Lp - 6) & "^" & _
                            PrtGrd.Item(Prw, 7) & "^" & _
                            PrtGrd.Item(Prw, Lp - 7) & _
                            PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                            PrtGrd.Item(Prw, 4) & "^" & Prw
                            PrtGrd.Item(Prw, 52) = "X"
                            Fnd = True
                        End If
                    End If
                End If
                If Trim(WMakeI) <> String.Empty And Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                    ' The Boolean converts to -1 or 0, so the bitwise And keeps the '/' position
                    ' only when the second half has at least three characters. Either half found
                    ' in the cell is then a match, so "AB1/CDE2" matches a cell containing "CDE2".
                    If (InStr(WMakeI, "/") And Len(field(WMakeI, "/", 2)) >= 3) Then
                        If InStr(PrtGrd.Item(Prw, Lp2), field(WMakeI, "/", 1)) Or _
                          InStr(PrtGrd.Item(Prw, Lp2), field(WMakeI, "/", 2)) Then
                            PrtGrd.Item(Prw, Lp) = _
                            PrtGrd.Item(Prw, Lp - 6) & "^" & _
                            PrtGrd.Item(Prw, 7) & "^" & _
                            PrtGrd.Item(Prw, Lp - 7) & _
                            PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                            PrtGrd.Item(Prw, 4) & "^" & Prw
                            PrtGrd.Item(Prw, 52) = "X"
                            Fnd = True
                        End If
                    End If
                End If
                If Trim(WMakeI) <> String.Empty And Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                    ' Cells containing a dot are searched with their dots removed.
                    If InStr(PrtGrd.Item(Prw, Lp2), ".") Then
                        If InStr(Replace(PrtGrd.Item(Prw, Lp2), ".", String.Empty), WMakeI) Then
                            PrtGrd.Item(Prw, Lp) = _
                            PrtGrd.Item(Prw, Lp - 6) & "^" & _
                            PrtGrd.Item(Prw, 7) & "^" & _
                            PrtGrd.Item(Prw, Lp - 7) & _
                            PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                            PrtGrd.Item(Prw, 4) & "^" & Prw
                            PrtGrd.Item(Prw, 52) = "X"
                            Fnd = True
                        End If
                    End If
                End If
                If Trim(WMakeI) <> String.Empty And Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                    ' For cells that list codes with ';', spaces and semicolons are removed before
                    ' the search.
                    If InStr(PrtGrd.Item(Prw, Lp2), ";") Then
                        If InStr(Replace(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), ";", String.Empty), WMakeI) Then
                            PrtGrd.Item(Prw, Lp) = _
                            PrtGrd.Item(Prw, Lp - 6) & "^" & _
                            PrtGrd.Item(Prw, 7) & "^" & _
                            PrtGrd.Item(Prw, Lp - 7) & _
                            PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                            PrtGrd.Item(Prw, 4) & "^" & Prw
                            PrtGrd.Item(Prw, 52) = "X"
                            Fnd = True
                        End If
                    End If
                End If
                If Trim(WMakeI) <> String.Empty And Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                    ' Same for cells that list codes with '+'.
                    If InStr(PrtGrd.Item(Prw, Lp2), "+") Then
                        If InStr(Replace(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), "+", String.Empty), WMakeI) Then
                            PrtGrd.Item(Prw, Lp) = _
                            PrtGrd.Item(Prw, Lp - 6) & "^" & _
                            PrtGrd.Item(Prw, 7) & "^" & _
                            PrtGrd.Item(Prw, Lp - 7) & _
                            PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                            PrtGrd.Item(Prw, 4) & "^" & Prw
                            PrtGrd.Item(Prw, 52) = "X"
                            Fnd = True
                        End If
                    End If
                End If
                If Trim(EngNo) <> String.Empty And Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty Then
                    ' The '+' form is also tried with EngNo, and a hit here clears Part4N so the
                    ' tag becomes ENGNO.
                    If InStr(PrtGrd.Item(Prw, Lp2), "+") Then
                        If InStr(Replace(Replace(PrtGrd.Item(Prw, Lp2), " ", String.Empty), "+", String.Empty), EngNo) Then
                            PrtGrd.Item(Prw, Lp) = _
                            PrtGrd.Item(Prw, Lp - 6) & "^" & _
                            PrtGrd.Item(Prw, 7) & "^" & _
                            PrtGrd.Item(Prw, Lp - 7) & _
                            PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                            PrtGrd.Item(Prw, 4) & "^" & Prw
                            PrtGrd.Item(Prw, 52) = "X"
                            Fnd = True
                            Part4N = False
                        End If
                    End If
                End If
                ' A match is any comma piece of the cell that, trimmed, equals the trimmed code.
                If Trim(WMakeI) <> String.Empty Then
                    For Lp3 = 1 To field_max(PrtGrd.Item(Prw, Lp2), ",") + 1
                        If UCase(Trim(field(PrtGrd.Item(Prw, Lp2), ",", Lp3))) = UCase(Trim(WMakeI)) Then
                            PrtGrd.Item(Prw, Lp) = _
                            PrtGrd.Item(Prw, Lp - 6) & "^" & _
                            PrtGrd.Item(Prw, 7) & "^" & _
                            PrtGrd.Item(Prw, Lp - 7) & _
                            PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                            PrtGrd.Item(Prw, 4) & "^" & Prw
                            PrtGrd.Item(Prw, 52) = "X"
                            Fnd = True
                        End If
                    Next
                End If
                '    17.10.13
                For Lp3 = 1 To field_max(PrtGrd.Item(Prw, Lp2), ",") + 1
                    ' Same comma-piece comparison, with EngNo in place of the code; a hit clears
                    ' Part4N.
                    If Trim(EngNo) <> String.Empty Then
                        If UCase(Trim(field(PrtGrd.Item(Prw, Lp2), ",", Lp3))) = UCase(Trim(EngNo)) Then
                            PrtGrd.Item(Prw, Lp) = _
                            PrtGrd.Item(Prw, Lp - 6) & "^" & _
                            PrtGrd.Item(Prw, 7) & "^" & _
                            PrtGrd.Item(Prw, Lp - 7) & _
                            PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                            PrtGrd.Item(Prw, 4) & "^" & Prw
                            PrtGrd.Item(Prw, 52) = "X"
                            Fnd = True
                            Part4N = False
                        End If
                    End If
                Next
                ' For APLL codes where column 7 is AP-ADL or APC-ADL, a cell containing '*' with
                ' the same length as the code counts as a match, as "AB*D" does for "ABCD". Only
                ' column 52 and Fnd are set here; the key in column Lp is not rewritten.
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    If PrtGrd.Item(Prw, 7) = "AP-ADL" Or _
                       PrtGrd.Item(Prw, 7) = "APC-ADL" Then
                        If InStr(PrtGrd.Item(Prw, Lp2), "*") Then
                            If Len(PrtGrd.Item(Prw, Lp2)) = Len(WMakeI) Then
                                PrtGrd.Item(Prw, 52) = "X"
                                Fnd = True
                            End If
                        End If
                    End If
                End If

                ' The last resort in each column is an EngNo equal to one space-separated token of
                ' the cell; Exit For leaves only the token loop.
                If Not Fnd Then
                    If Trim(EngNo) <> String.Empty Then
                        If Trim(PrtGrd.Item(Prw, Lp2)) <> String.Empty And Trim(EngNo) <> String.Empty Then
                            For Lp3 = 1 To field_max(PrtGrd.Item(Prw, Lp2), " ") + 1
                                If UCase(Trim(field(PrtGrd.Item(Prw, Lp2), " ", Lp3))) = UCase(Trim(EngNo)) Then
                                    PrtGrd.Item(Prw, Lp) = _
                                    PrtGrd.Item(Prw, Lp - 6) & "^" & _
                                    PrtGrd.Item(Prw, 7) & "^" & _
                                    PrtGrd.Item(Prw, Lp - 7) & _
                                    PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                                    PrtGrd.Item(Prw, 4) & "^" & Prw
                                    PrtGrd.Item(Prw, 52) = "X"
                                    Fnd = True
                                    Part4N = False
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                ' Ends the column scan at the first matching column.
                If Fnd Then
                    Exit For
                End If

            Next

            '    14.03.13
            If Trim(WMakeI) <> String.Empty Then
                ' The code appearing in column 1 also counts as found. Unlike the scan checks,
                ' this writes no key and leaves column 52 as it is.
                If InStr(UCase(PrtGrd.Item(Prw, 1)), WMakeI) > 0 Then
                    Fnd = True
                End If
            End If


            If Fnd = False Then
                '          31.01.13
                CodeFnd = False
                ' With no match, SuppInfo is searched from row 0 in column 0 for the value in
                ' column Lp-7. A negative result means no row matched, and the header scan is
                ' skipped.
                Lp2 = -1
                Lp2 = SuppInfo.Find(0, 0, PrtGrd.Item(Prw, Lp - 7), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                If Lp2 >= 0 Then
                    ' Each header is looked for inside the literal text, so partial headers such
                    ' as "CODE" or "ENG" also count. The first two forms need nothing more.
                    ' "ENGINE CODE" also needs a non-blank grid cell at column Lp4 + 15, so header
                    ' column 3 pairs with grid column 18.
                    For Lp4 = 1 To SuppInfo.UpperBound(2)
                        If Trim(SuppInfo.Item(Lp2, Lp4)) <> String.Empty Then
                            If InStr("ENG CODE/SERIES", UCase(SuppInfo.Item(Lp2, Lp4))) > 0 Then
                                CodeFnd = True
                                Exit For
                            End If
                            If InStr("ENG CODE", UCase(SuppInfo.Item(Lp2, Lp4))) > 0 Then
                                CodeFnd = True
                                Exit For
                            End If
                            If InStr("ENGINE CODE", UCase(SuppInfo.Item(Lp2, Lp4))) > 0 Then
                                If Trim(PrtGrd.Item(Prw, Lp4 + 15)) <> String.Empty Then
                                    CodeFnd = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If


                ' If column 56 holds the vehicle's MAMKEY and the supplier row has an engine-code
                ' header, column 56 is cleared. A blank MAMKEY is never compared.
                If Trim(VrmC.MAMKEY) <> String.Empty Then
                    If PrtGrd.Item(Prw, 56) = VrmC.MAMKEY Then
                        If CodeFnd Then
                            PrtGrd.Item(Prw, 56) = String.Empty
                        End If
                    End If
                End If
            End If

            ' Identity checks for codes starting with APLL. Each hit appends "IDENT^" to column
            ' 47, and several checks can hit on one row, so the tag can appear more than once.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                IdentFound = False
                If Trim(DecVin) <> String.Empty Then
                    If InStr(UCase(PrtGrd.Item(Prw, 1)), DecVin) > 0 Then
                        IdentFound = True
                        PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "IDENT^"
                    End If
                    If IdentFound = False Then
                        ' Rebuilds DecVin with a space before its first bracket: "ABC(12)" becomes
                        ' "ABC (12)", and "ABC", with no bracket, becomes "ABC (". Any text after
                        ' a second '(' is dropped.
                        VinC = field(DecVin, "(", 1) & " (" & field(DecVin, "(", 2)
                        If InStr(UCase(PrtGrd.Item(Prw, 1)), VinC) > 0 Then
                            IdentFound = True
                            PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "IDENT^"
                        End If
                    End If
                    If Not IdentFound AndAlso InStr(UCase(PrtGrd.Item(Prw, 1)), DecVin) > 0 Then
                        IdentFound = True
                        PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "IDENT^"
                    End If

                    If IdentFound = False Then
                        ' Falls back to the vehicle's Ident1 text in column 1.
                        If Trim(VrmC.Ident1) <> String.Empty Then
                            If InStr(PrtGrd.Item(Prw, 1), VrmC.Ident1) <> 0 Then
                                IdentFound = True
                                PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "IDENT^"
                            End If
                        End If
                    End If
                    ' Not IdentFound is -1 or 0, so the And keeps the '/' position only while
                    ' nothing has matched. Either half of a 'first/second' Ident1 found in column
                    ' 1 then counts, and both halves can add a tag.
                    If (InStr(VrmC.Ident1, "/") And Not IdentFound) <> 0 Then
                        If InStr(PrtGrd.Item(Prw, 1), field(VrmC.Ident1, "/", 1)) <> 0 Then
                            IdentFound = True
                            PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "IDENT^"
                        End If
                        If InStr(PrtGrd.Item(Prw, 1), field(VrmC.Ident1, "/", 2)) <> 0 Then
                            IdentFound = True
                            PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "IDENT^"
                        End If
                    End If
                    ' DecVin may list alternatives separated by ";". Parentheses are stripped, and
                    ' a matching alternative sets IdentFound without clearing an earlier hit. A hit
                    ' also counts as an engine match.
                    If InStr(DecVin, ";") <> 0 Then
                        DecVin = Replace(DecVin, "(", String.Empty)
                        DecVin = Replace(DecVin, ")", String.Empty)
                        For Lp2 = 1 To field_max(DecVin, ";") + 1
                            If InStr(PrtGrd.Item(Prw, 1), field(DecVin, ";", Lp2)) <> 0 Then
                                AltFound = True
                                Exit For
                            End If
                            AltFound = False
                        Next
                        If AltFound Then
                            IdentFound = True
                            PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "IDENT^"
                            Fnd = True
                        End If
                    End If
                    ' The ';' branch strips brackets from DecVin itself, so this check can pass
                    ' only when DecVin had no ';'. It looks for '(' plus the bracket piece of
                    ' DecVin in column 1. The stripped value stays in DecVin after this call.
                    If InStr(DecVin, "(") <> 0 Then
                        If InStr(PrtGrd.Item(Prw, 1), "(" & field(DecVin, "(", 2)) <> 0 Then
                            IdentFound = True
                            PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "IDENT^"
                        End If
                    End If

                End If
                ' When a decoded VIN exists but either the identity or the engine code failed,
                ' columns 50, 51, 52, 54 and 55 are all set to "Z", replacing an "X" set by the
                ' column scan.
                If (Not IdentFound Or Not Fnd) And Trim(DecVin) <> String.Empty Then
                    PrtGrd.Item(Prw, 50) = "Z"
                    PrtGrd.Item(Prw, 51) = "Z"
                    PrtGrd.Item(Prw, 52) = "Z"
                    PrtGrd.Item(Prw, 54) = "Z"
                    PrtGrd.Item(Prw, 55) = "Z"
                End If
                If VinF = True Then
                    If CodeFnd = True Then
                        PrtGrd.Item(Prw, 52) = "W"
                    End If
                End If

            End If

            ' Part4N is still set only for Peugeot and Citroen rows whose code came from the VIN
            ' and whose match did not come through a check that clears it. It selects the tag
            ' appended to column 47.
            If Part4N Then
                PrtO = "VIN"
            Else
                PrtO = "ENGNO"
            End If
            If Fnd Then
                PrtGrd.Item(Prw, Lp) = _
                       PrtGrd.Item(Prw, Lp - 6) & "^" & _
                       PrtGrd.Item(Prw, 7) & "^" & _
                       PrtGrd.Item(Prw, Lp - 7) & _
                       PrtGrd.Item(Prw, 3) & "^" & EngC & "^" & _
                       PrtGrd.Item(Prw, 4) & "^" & Prw
                ' The value left in column Lp is this longer form, which places column 8 between
                ' column 3 and EngC.
                PrtGrd.Item(Prw, Lp) = _
                       PrtGrd.Item(Prw, Lp - 6) & "^" & _
                       PrtGrd.Item(Prw, 7) & "^" & _
                       PrtGrd.Item(Prw, Lp - 7) & _
                       PrtGrd.Item(Prw, 3) & "^" & PrtGrd.Item(Prw, 8) & "^" & EngC & "^" & _
                       PrtGrd.Item(Prw, 4) & "^" & Prw

                ' Tags are added only when column 52 is "X", so a match found through column 1 or
                ' the identity path alone adds no VIN or ENGNO tag. The VIN tag is added at most
                ' once.
                If PrtGrd.Item(Prw, 52) = "X" Then
                    If PrtO = "VIN" Then
                        If InStr(PrtGrd.Item(Prw, 47), "VIN") = 0 Then
                            PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "VIN^"
                        End If
                    Else
                        ' For these makes, when there is no engine code, ENGNO^ is appended
                        ' without checking column 47 first.
                        If InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", UCase(cmbMake.Text)) > 0 And VrmC.EngC = String.Empty Then
                            PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "ENGNO^"
                        Else
                            ' Otherwise ENGNO^ is appended only if column 47 does not already
                            ' contain the vehicle's engine code. When that code is empty, InStr
                            ' returns 1, so nothing is appended to a non-blank column 47. A blank
                            ' column 47 is set to "ENGNO^".
                            If Trim(PrtGrd.Item(Prw, 47)) <> String.Empty Then
                                If InStr(PrtGrd.Item(Prw, 47), VrmC.EngC) = 0 Then
                                    PrtGrd.Item(Prw, 47) = PrtGrd.Item(Prw, 47) & "ENGNO^"
                                End If
                            Else
                                PrtGrd.Item(Prw, 47) = "ENGNO^"
                            End If
                        End If
                    End If
                End If
            Else
                ' With no match and code EPS, the supplier headers are scanned again. This time an
                ' engine-code header counts only when its grid cell at Lp4 + 15 is empty, the
                ' reverse of the earlier "ENGINE CODE" rule.
                If SYBEMEXCode = "EPS" Then
                    CodeFnd = False
                    Lp2 = -1
                    Lp2 = SuppInfo.Find(0, 0, PrtGrd.Item(Prw, Lp - 7), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    If Lp2 >= 0 Then
                        For Lp4 = 1 To SuppInfo.UpperBound(2)
                            If Trim(SuppInfo.Item(Lp2, Lp4)) <> String.Empty Then
                                If InStr("ENG CODE/SERIES", UCase(SuppInfo.Item(Lp2, Lp4))) > 0 Then
                                    If PrtGrd.Item(Prw, Lp4 + 15) = String.Empty Then
                                        CodeFnd = True
                                        Exit For
                                    End If
                                End If
                                If InStr("ENG CODE", UCase(SuppInfo.Item(Lp2, Lp4))) > 0 Then
                                    If PrtGrd.Item(Prw, Lp4 + 15) = String.Empty Then
                                        CodeFnd = True
                                        Exit For
                                    End If
                                End If
                                If InStr("ENGINE CODE", UCase(SuppInfo.Item(Lp2, Lp4))) > 0 Then
                                    If PrtGrd.Item(Prw, Lp4 + 15) = String.Empty Then
                                        CodeFnd = True
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                    ' Either outcome sets column 52 to "X" and removes "ENGNO" from PrtO, which
                    ' empties PrtO unless it holds "VIN".
                    If CodeFnd Then
                        PrtO = Replace(PrtO, "ENGNO", String.Empty)
                        PrtGrd.Item(Prw, 52) = "X"
                    Else
                        If Trim(WMakeI) = String.Empty Then
                            PrtO = Replace(PrtO, "ENGNO", String.Empty)
                            PrtGrd.Item(Prw, 52) = "X"
                            CodeFnd = True
                        End If
                    End If
                End If
                ' For other codes, CodeFnd still holds the result of the earlier header scan.
                ' Without it, column 52 becomes "W", or "Z" when column 56 is empty.
                If Not CodeFnd Then
                    PrtGrd.Item(Prw, 52) = "W"
                    If PrtGrd.Item(Prw, 56) = String.Empty Then
                        PrtGrd.Item(Prw, 52) = "Z"
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception goes to E7000 with the module and method name; cells already written
            ' on the row keep their values.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
End Class
End Namespace
