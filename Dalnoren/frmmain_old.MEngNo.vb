Option Compare Text

Imports C1.Win.C1Ribbon
Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Math
Imports System.Reflection

Namespace Dalnoren
Partial Public Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm
    ''' <summary>
    ''' Matches the looked-up vehicle (VrmC) against grid row r. It derives a primary engine code
    ''' (EngineCode1) and an optional secondary code (EngineCode2) by make, then searches the
    ''' engine-code columns. It writes the match key to column c, the status to column 52 and the
    ''' VIN/ENGNO request tokens to column 47.
    ''' </summary>
    Private Sub MEngNo(ByVal r As Object)

        Dim SECTIONNAME As Object

        Dim EngCode1 As String = String.Empty
        Dim EngCode2 As String = String.Empty
        Dim EngCodeT As String = String.Empty
        Dim VINorENGNO As String = String.Empty 'VIN or ENGNO to go into CN20
        Dim EngText As String = String.Empty
        Dim IsVinCheck As Boolean = False
        Dim SybeMexIdent As String = String.Empty
        Dim RecIsIDENT As Boolean = False
        Dim EngineCode1 As String = String.Empty
        Dim EngineCode2 As String = String.Empty

        Dim RecMatchedSybeMex As Boolean
        Dim RecMatchedExact As Boolean
        Dim c As Integer
        Dim F As Integer
        Dim y As Integer
        Dim i As Integer
        Dim col As Integer
        Dim EngInactive As Boolean


        Try

            '--- MATCHING ENGINE CODES USING VIN  ------------------------------------------------------'

            'KEY POINTS
            'MatchedEngineCode SET IN RUN1, IT IS IMPOSSIBLE TO MISMATCH IT HERE

            'check whether we have to match on VIN as well.
            'IF IsVinRECORD (for the specific VEH RANGE found in RUN2 - ReadSybeMex ONLY) may be incorrect, so will give wrong matches.
            'Therefore if we are matching this way, assume the record is not VIN RECORD for the specific veh range.

            EngCode1 = String.Empty
            EngCode2 = String.Empty
            EngCodeT = String.Empty
            SybeMexIdent = String.Empty
            RecIsIDENT = False

            'CAN MATCH ON VIN OR NOT. IF WE ARE NOT USING VIN, IT'S EITHER BY ENGINE CODE, ENGINE NO, OR OTHER STUFF.
            If PrtGrd(r, 4) = "OZA660-EE7" Then
                Beep()
            End If
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPCLPL" Or SYBEMEXCode = "APLL" Or Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                EngText = String.Empty
            End If

            If SYBEMEXCode = "APLL" Then
                ' For APLL with no registration, nothing is decoded or marked. DecVin is cleared
                ' before decoding so an earlier vehicle's ident is not reused.
                If Trim(txtVRM.Text) = String.Empty Then Exit Sub
                'NB SybeMex VIN is done after CHKMY (decodeVIN only called after the VRMs VEH are compared to APLL VEH)
                DecVin = String.Empty
                DecVin = VINDecode(Trim(UCase(ddCarList.Value)), Trim(UCase(VrmC.SYBEMEXModel)), lstSelYear.Text, Trim(UCase(VrmC.MaMSModel)))

            End If

            SybeMexIdent = String.Empty
            RecMatchedExact = False
            EngText = String.Empty

            ' Without a registration the row is left unchanged.
            If Trim(txtVRM.Text) = String.Empty Then Exit Sub
            EngCodeT = PrtGrd(r, 2)
            If Trim(EngCodeT) <> String.Empty Then
                'IF EngCode1 contains
                'EngCode1 = J54E IF
                'EngCode1 = J54E/J12PQ    / is 1ST field SEP [code1/code2]
                'EngCode1 = J54E/AND/J12PQ (DIFFERENT CAR MODELS HAVE SAME CODE) one code/space/and *
                'EngCode1 = J54E AND J12PQ    Remove the word AND if appears between the 2 different engine codes *
                'EngCode1 = F3PEA/F3LD2    - H36LH / H36LY [add trailing spaces around the - and trim the code first ie 36]
                'EngCode1 = NLA8.48        fix so that .48 is removed
                'EngCode1 = NEW E.G.; K9K; M9R; G9U  Fiat/Renault Give EngineNumber in form - K U0 X5 87 Removing spaces  (U0 removed.  (U01)

                'LR2/UD3 FORD PUMAS 1.4 TDCi  ENGCODE = F6J

                'IF MAZDA2 - DV Then EngineCode XX-XXXX  ie 00-1158 -- matches up, BUT 00---1158 DOESN'T (Including comma or semicolon)  - SHOULD WORK

                'TOYOTA = B1233/B1411 [doesn't matter, returning only X% anyway since IT IS A B OR C GRADE.
                'WORKSHOP TOYOTA E-ID"S is something else

                'IDEA IS THAT THE HONDA STUFF WILL ALL COME IN FIELD 1 SO UNCONDITIONALLY DOESN'T TEST FOR ENGCODE


                If field_max(EngCodeT, "/") = 2 Then
                    ' With two "/" separators, only the first two characters after each one are
                    ' kept, so "XX/J54E/F3PEA" gives "J5-F3".
                    EngCode1 = Strings.Left(field(EngCodeT, "/", 2), 2)
                    EngCode2 = Strings.Left(field(EngCodeT, "/", 3), 2)
                    EngCodeT = EngCode1 & "-" & EngCode2
                    EngCode1 = String.Empty : EngCode2 = String.Empty

                ElseIf field_max(EngCodeT, "/") = 1 Then
                    ' With one "/", "J54E/J12PQ" gives "J1", the first two characters after the
                    ' slash.
                    EngCodeT = Strings.Left(field(EngCodeT, "/", 2), 2)

                Else
                    EngCodeT = PrtGrd(r, 2)
                End If
            End If

            'AUTOPARTS
            'FOR AP - MAZDA THE MAZDA GRADE COMES BEFORE THE MAKE, HENCE MAZDA1818 DV IN BMW 1818
            'A> THE SEARCH IS ALWAYS BY ENGINE NO REGARDLESS UNLESS IT PREFIXED BY VAUXHALL/OPEL, PSA (EL)

            c = 39 'Column Number to hold EngineCode MATCH (based on MaMC)
            ' Column c holds the match key and the other columns are read relative to it. With c =
            ' 39 the loop scans columns 11 to 29 and the key reads columns 33 and 32. With
            ' RunLarge (c = 44) it scans columns 16 to 34 and reads 38 and 37.
            If RunLarge Then c = 44

            RecMatchedSybeMex = False
            If UCase(Trim(VrmC.SYBEMEXModel)) = "SANTA FE" Then RecMatchedSybeMex = False

            ' Column 52 starts as "Z" (unmatched) and becomes "X" on a match. Column 53 is reset
            ' only for the standard layout.
            If Not RunLarge Then PrtGrd(r, 53) = "Z"
            PrtGrd(r, 52) = "Z" 'Initial Value for Matching - 'set z for printing

            ' The selected make is searched for inside the list text, so it passes when its name
            ' is any part of that text.
            If InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", UCase(ddCarList.Value), CompareMethod.Text) <> 0 Then
                If Len(VrmC.EngC) = 4 Then
                    EngineCode1 = VrmC.EngC
                Else
                    ' A 4-character EngC is used as it is. Otherwise the code is the first three
                    ' characters of the engine number, dropping the third if it is a digit:
                    ' "CAY123" gives "CAY" and "AB1234" gives "AB".
                    EngineCode1 = Strings.Left(VrmC.EngineNo, 3)
                    'GENERAL PURPOSE TO STRIP THE ENGineCode from the ENGINENO DEPENDING ON FORMATTING
                    If IsNumeric(Strings.Right(EngineCode1, 1)) Then EngineCode1 = Strings.Left(EngineCode1, 2)
                End If
            Else
                EngineCode1 = String.Empty
                EngineCode1 = Trim(VrmC.EngC)
                IsVinCheck = False
            End If

            'MERCEDES
            If InStr("MERCEDES BENZ", UCase(ddCarList.Value), CompareMethod.Text) <> 0 Then
                EngineCode2 = String.Empty
                ' The make is searched for inside "MERCEDES BENZ". The first six characters of the
                ' engine number become the secondary code used by the later checks.
                EngineCode2 = Strings.Left(VrmC.EngineNo, 6)
            End If

            'Try Replace Make & Spaces
            EngineCode1 = Replace(EngineCode1, UCase(ddCarList.Value), "", 1, -1, CompareMethod.Text)

            If UCase(ddCarList.Value) = "PEUGEOT" Or UCase(ddCarList.Value) = "CITROEN" Then
                EngineCode1 = String.Empty
                If Trim(VrmC.EngC) <> String.Empty Then
                    If InStr(VrmC.EngC, "(", CompareMethod.Text) <> 0 Then
                        ' The code is the bracketed part of EngC, so "XTZ (8FX)" gives "8FX".
                        EngineCode1 = field(VrmC.EngC, "(", 2)
                        EngineCode1 = Replace(EngineCode1, ")", "", 1, -1, CompareMethod.Text)
                    End If
                End If
                If Trim(EngineCode1) = String.Empty Then
                    'ie was a 2nd level ie 1.6 16v 307/308 No extra code
                    EngineCode1 = Mid(VrmC.VIN, 6, 3)
                    IsVinCheck = True
                    If Trim(VrmC.EngC) <> String.Empty Then EngineCode2 = VrmC.EngC
                Else
                    IsVinCheck = False
                End If
            End If

            'FIAT - NEED THE FOLLOWING IF "FIAT" FOLLOWED BY . TAKE CHARACTERS BEFORE THE .
            'FORMAT 7538C4 223.A7.000 [CHASSIS NO]
            If UCase(ddCarList.Value) = "FIAT" Then
                EngineCode1 = String.Empty
                EngineCode1 = Replace(UCase(VrmC.EngC), "FIAT", "", 1, -1, CompareMethod.Text)
                ' "223.A7.000" gives "223".
                If InStr(EngineCode1, ".", CompareMethod.Text) > 0 Then EngineCode1 = field(EngineCode1, ".", 1)
                IsVinCheck = False
            End If

            If UCase(ddCarList.Value) = "VOLVO" Then
                EngineCode1 = String.Empty
                EngineCode1 = VrmC.EngC
                IsVinCheck = False
            End If

            'HYUNDAI
            If UCase(ddCarList.Value) = "HYUNDAI" Then
                EngineCode1 = String.Empty
                EngineCode1 = VrmC.EngC
                ' Uses the part before the first "/". If that is empty, it falls back to the first
                ' four characters of the engine number.
                If InStr(EngineCode1, "/", CompareMethod.Text) > 0 Then EngineCode1 = field(VrmC.EngC, "/", 1)
                If Trim(EngineCode1) = String.Empty Then EngineCode1 = Trim(Strings.Left(VrmC.EngineNo, 4))
                IsVinCheck = False
            End If


            'MAZDA
            'MAZDA 7773B4 6P18054 [serial (1-2) / EngineNumber / EngineCode (3-4) / ModelYear  (5th char) / factory serial number (6-11) ie 96 3018381 AX 5 4811880 ]

            If UCase(ddCarList.Value) = "MAZDA" Then
                ' EngineCode1 still holds the trimmed EngC from the generic branch. VIN characters
                ' 4 to 8 become the primary code when it is empty, and the secondary code
                ' otherwise.
                If Trim(EngineCode1) = String.Empty Then
                    EngineCode1 = String.Empty
                    EngineCode1 = Mid(VrmC.VIN, 4, 5)
                Else
                    EngineCode2 = Mid(VrmC.VIN, 4, 5)
                End If
                IsVinCheck = False

            End If

            'SAAB
            'OBS = 113934856
            'HS = A1749C0
            If UCase(ddCarList.Value) = "SAAB" Then
                EngineCode1 = String.Empty
                EngineCode1 = Trim(VrmC.EngC)
                If Trim(EngineCode1) = String.Empty Then
                    ' Fallback is the first five characters of the engine number.
                    EngineCode1 = Strings.Left(VrmC.EngineNo, 5)
                End If
                IsVinCheck = False
            End If

            'SUBARU
            If UCase(ddCarList.Value) = "SUBARU" Then
                EngineCode1 = String.Empty
                EngineCode1 = Trim(VrmC.EngC)
                If InStr(EngineCode1, "/", CompareMethod.Text) > 0 Then EngineCode1 = field(VrmC.EngC, "/", 1)
                IsVinCheck = False
            End If

            'FORD
            'Format (Z 5402) = NO FULL ENGINEcode (ZV5402 ZV5400 ZV1400 ZV5402 ZV1000 )
            'FORMAT (FNDADB 2.2Ti16V[D] 04/00-) = ENGINEcode Zetec-E     (in brackets with end)
            'REMOVE ZETEC-E
            If UCase(ddCarList.Value) = "FORD" Then
                EngineCode1 = VrmC.EngC
                If InStr(UCase(EngineCode1), "ZETEC-E", CompareMethod.Text) <> 0 Then
                    ' "ZETEC-E" and every "/" are removed only when "ZETEC-E" is present. Other
                    ' Ford codes are used unchanged.
                    EngineCode1 = Trim(Replace(UCase(EngineCode1), "ZETEC-E", "", 1, -1, CompareMethod.Text))
                    EngineCode1 = Trim(Replace(UCase(EngineCode1), "/", "", 1, -1, CompareMethod.Text))
                End If
            End If

            'HONDA
            'Need to test for ADR108 1.4iCDTi EW-2A 10/03-*  = Engine code EW-2A, Engine no = EW2J5720818
            'ENGCODE COMES BEFORE THE - IN ENGINE NO IE GR7-21865927
            If UCase(ddCarList.Value) = "HONDA" Then
                ' EngC wins when present. Otherwise the first five characters of the engine number
                ' are used, so "EW2J5720818" gives "EW2J5".
                EngineCode1 = Trim(Strings.Left(VrmC.EngineNo, 5))
                If Trim(VrmC.EngC) <> String.Empty Then EngineCode1 = Trim(VrmC.EngC)
            End If

            If PrtGrd(r, c) = String.Empty AndAlso Not RecMatchedSybeMex Then
                ' Key layout is col(c-6) ^ col 7 ^ col(c-7) joined to col 3 with no separator ^
                ' EngCodeT ^ col 4 ^ row index. It is written only when the column is empty, so an
                ' existing value is kept unless a match below overwrites it.
                PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
            End If

            RecMatchedExact = False
            ' Each candidate engine-code column is tried in turn. Every check runs for the current
            ' column, and the loop stops after the first column that produced a match.
            For i = c - 28 To c - 10
                ' These makes use the slash-aware checks, and all other makes go to the Else
                ' branch.
                If InStr("PEUGEOT,CITROEN,RENAULT,VAUXHALL,HONDA,ALFA ROMEO,BMW", UCase(ddCarList.Value), CompareMethod.Text) > 0 Then

                    If Trim(PrtGrd(r, i)) <> String.Empty And Trim(EngineCode1) <> String.Empty Then
                        If InStr(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), Replace(field(EngineCode1, "/", 1), " ", "", 1, -1, CompareMethod.Text), CompareMethod.Text) > 0 Then

                            ' Containment plus equal length means the cell equals the part of the
                            ' code before "/" once spaces are removed, so "K9K 7" matches "K9K7".
                            If Len(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text)) = Len(Replace(field(EngineCode1, "/", 1), " ", "", 1, -1, CompareMethod.Text)) Then
                                PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                PrtGrd(r, 52) = "X"
                                RecMatchedExact = True
                                IsVinCheck = False
                            End If
                        End If
                    End If

                    'First part of engcode (BEFORE THE / MATCHES)
                    If InStr(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), Replace(field(EngineCode1, "/", 1), " ", "", 1, -1, CompareMethod.Text), CompareMethod.Text) > 0 Then
                        'SPLIT THE FIELDS

                        F = field_max(PrtGrd(r, i), " ")
                        For y = 1 To F + 1
                            ' Each space-separated token is split at a comma, and the code must
                            ' equal the token's first or second comma part exactly.
                            If field(UCase(Trim(field(PrtGrd(r, i), " ", y))), ",", 1) = UCase(Trim(EngineCode1)) Or field(UCase(Trim(field(PrtGrd(r, i), " ", y))), ",", 2) = UCase(Trim(EngineCode1)) Then
                                PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                PrtGrd(r, 52) = "X"
                                RecMatchedExact = True
                            End If
                        Next
                    End If

                    ' Vauxhall, Honda and Peugeot skip the suffix and bracket checks and rely on
                    ' the checks above.
                    If UCase(ddCarList.Value) <> "VAUXHALL" And UCase(ddCarList.Value) <> "HONDA" And UCase(ddCarList.Value) <> "PEUGEOT" Then
                        'Could try EngineCode1 in formats 123AB/ABC/*(Suffix)
                        If Not RecMatchedExact And field(EngineCode1, "/", 2) <> String.Empty And Trim(EngineCode1) <> String.Empty Then
                            If Trim(PrtGrd(r, i)) <> String.Empty Then
                                If InStr(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), Replace(field(EngineCode1, "/", 2), " ", "", 1, -1, CompareMethod.Text), CompareMethod.Text) > 0 Then
                                    PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                    PrtGrd(r, 52) = "X"
                                    RecMatchedExact = True
                                    IsVinCheck = False
                                End If
                            End If
                        End If

                        'Second part of engcode (after the /)
                        'ONLY TREAT IT AS ENGCODE, NOT FOR DATE CODE YET.
                        If Not RecMatchedExact And field(EngineCode1, "/", 2) <> String.Empty Then
                            If Trim(PrtGrd(r, i)) <> String.Empty Then
                                ' Compares the code's part after "/" with the cell's part before
                                ' "/".
                                If InStr(field(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), "/", 1), Replace(field(EngineCode1, "/", 2), " ", "", 1, -1, CompareMethod.Text), CompareMethod.Text) > 0 Then
                                    PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                    PrtGrd(r, 52) = "X"
                                    RecMatchedExact = True
                                    IsVinCheck = False
                                End If
                            End If
                        End If

                        If Not RecMatchedExact And field(EngineCode1, "/", 2) <> String.Empty Then
                            If Trim(PrtGrd(r, i)) <> String.Empty Then
                                ' This is the reverse test. The cell's part before "/" must lie
                                ' inside the code's part after "/", and the cell without spaces
                                ' must be as long as the code's part before "/".
                                If InStr(field(EngineCode1, "/", 2), field(PrtGrd(r, i), "/", 1), CompareMethod.Text) > 0 Then
                                    If Len(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text)) = Len(Replace(field(EngineCode1, "/", 1), " ", "", 1, -1, CompareMethod.Text)) Then
                                        PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                        PrtGrd(r, 52) = "X"
                                        RecMatchedExact = True
                                        IsVinCheck = False
                                    End If
                                End If
                            End If
                        End If

                        'In the middle of the string "33 E1"
                        'EngineCode1 is within this string
                        If Not RecMatchedExact And field(EngineCode1, "(", 2) <> String.Empty Then
                            If Trim(PrtGrd(r, i)) <> String.Empty Then
                                If InStr(PrtGrd(r, i), Replace(field(EngineCode1, "(", 2), ")", String.Empty, 1, -1, CompareMethod.Text), CompareMethod.Text) > 0 Then
                                    PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                    PrtGrd(r, 52) = "X"
                                    RecMatchedExact = True
                                    IsVinCheck = False
                                End If
                            End If
                        End If

                        'Otherwise 2 entries with spaces
                        If Not RecMatchedExact Then
                            If Trim(PrtGrd(r, i)) <> String.Empty And Trim(EngineCode1) <> String.Empty Then
                                If InStr(PrtGrd(r, i), EngineCode1, CompareMethod.Text) > 0 Then
                                    PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                    PrtGrd(r, 52) = "X"
                                    RecMatchedExact = True
                                End If
                            End If
                        End If

                    End If


                Else
                    'OTHER ALL OTHER MAKES
                    '************NORMAL RUN (No / logic)******************
                    If Not RecMatchedExact Then
                        If Trim(EngineCode1) <> String.Empty Then
                            ' Codes containing spaces never match here, because the cell is
                            ' searched with its spaces removed.
                            If InStr(EngineCode1, " ", CompareMethod.Text) = 0 Then
                                If InStr(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), EngineCode1, CompareMethod.Text) > 0 Then
                                    ' A substring hit only counts once CheckExactEngcodeMatch
                                    ' confirms it.
                                    If CheckExactEngcodeMatch(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), EngineCode1) Then
                                        PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                        PrtGrd(r, 52) = "X"
                                        RecMatchedExact = True
                                    End If
                                End If
                            End If
                        End If


                        '**********************
                        'Peugeot=XTZ X10WB WJY-0(8FX)/0(8FU) 0 '213667 Engine

                        If Not RecMatchedExact Then
                            If Trim(EngineCode1) <> String.Empty Then
                                ' Hyphens are removed for the search, but the confirmation still
                                ' uses the cell with only its spaces removed.
                                If InStr(Replace(PrtGrd(r, i), "-", "", 1, -1, CompareMethod.Text), EngineCode1, CompareMethod.Text) > 0 Then
                                    If CheckExactEngcodeMatch(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), EngineCode1) Then
                                        PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                        PrtGrd(r, 52) = "X"
                                        RecMatchedExact = True
                                    End If
                                End If
                            End If

                            If Not RecMatchedExact Then
                                If Trim(EngineCode1) <> String.Empty Then
                                    ' Same as above, with dots removed for the search.
                                    If InStr(Replace(PrtGrd(r, i), ".", "", 1, -1, CompareMethod.Text), EngineCode1, CompareMethod.Text) > 0 Then
                                        If CheckExactEngcodeMatch(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), EngineCode1) Then
                                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                            PrtGrd(r, 52) = "X"
                                            RecMatchedExact = True
                                        End If

                                    End If
                                End If

                                If Not RecMatchedExact Then
                                    If Trim(EngineCode1) <> String.Empty Then
                                        Dim EngineCode1A As String = Replace(PrtGrd(r, i), ".", "", 1, -1, CompareMethod.Text)
                                        Dim EngineCode1B As String = Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text)

                                        'AGAIN WORDS TO APPEAR BEFORE THE "." PLUS REMOVE SPACES (WORK)
                                        If InStr(Replace(PrtGrd(r, i), "-", "", 1, -1, CompareMethod.Text), EngineCode1, CompareMethod.Text) > 0 Then
                                            If CheckExactEngcodeMatch(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), EngineCode1) Then
                                                PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                                PrtGrd(r, 52) = "X"
                                                RecMatchedExact = True
                                            End If
                                        End If

                                    End If
                                End If
                            End If

                        End If

                        If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                            If RecMatchedExact Then
                                'ACTUALLY PREVIOUS CHECK (RECMATCHEDEXACT) INVALIDATES THE EngText ADDITIONS, AND ALSO IT ISN'T STOPPED BY "EXIT FOR" (in error OR STOP removing extra)
                                'THIS CHECK ('APLL' ONLY) DOUBLE CHECKS THAT THERE ISN'T AN ADDITIONAL EngText (BEFORE THE COMMA) WHICH IS PROBABLY NOT DESIRABLE.
                                RecMatchedExact = False
                                ' After the reset above, a substring hit survives only if some
                                ' token equals the code exactly.
                                For y = 1 To field_max(PrtGrd(r, i), " ") + 1
                                    If field(UCase(Trim(field(PrtGrd(r, i), " ", y))), ",", 1) = UCase(Trim(EngineCode1)) Or field(UCase(Trim(field(PrtGrd(r, i), " ", y))), ",", 2) = UCase(Trim(EngineCode1)) Then
                                        PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                                        PrtGrd(r, 52) = "X"
                                        RecMatchedExact = True
                                    End If
                                Next
                            End If
                        End If

                    End If
                End If

                'IF THE FIELD CONTAINS SOME DESCRIPTION AND THE ENGINE NO TO ENTER THERE
                If Trim(PrtGrd(r, i)) <> String.Empty Then
                    ' Applies to all makes. The bracketed part of EngC is searched in the
                    ' space-stripped cell. An EngC with no brackets gives an empty part and is
                    ' skipped.
                    If InStr(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), Replace(field(VrmC.EngC, "(", 2), ")", String.Empty, 1, -1, CompareMethod.Text), CompareMethod.Text) > 0 And Replace(field(VrmC.EngC, "(", 2), ")", String.Empty, 1, -1, CompareMethod.Text) <> String.Empty Then
                        PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                        PrtGrd(r, 52) = "X"
                        RecMatchedExact = True
                        IsVinCheck = False
                    End If
                End If

                'IF THE FIELD IS THE ENGCODE - PLACE THE (FRONT) engineno IN THE COLUMN
                If Trim(EngineCode1) <> String.Empty And Trim(PrtGrd(r, i)) <> String.Empty Then
                    ' Hyphens are removed from the code but not from the cell. The cell's length
                    ' must equal the hyphen-free part of the code before "/", so extra text in the
                    ' cell prevents a match.
                    If InStr(PrtGrd(r, i), Replace(EngineCode1, "-", "", 1, -1, CompareMethod.Text), CompareMethod.Text) <> 0 Then
                        If Len(PrtGrd(r, i)) = Len(Replace(field(EngineCode1, "/", 1), "-", "", 1, -1, CompareMethod.Text)) Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                        End If
                    End If
                End If

                'If the engine code appears in a comma separated field for a specific ENGINE (  ie 4FSE /*)
                If Trim(EngineCode1) <> String.Empty And Trim(PrtGrd(r, i)) <> String.Empty Then
                    ' InStr gives a position and the comparison gives a Boolean (-1 or 0), so the
                    ' bitwise And is non-zero only when the code has a "/" and its part after the
                    ' first "/" is at least 3 characters long. For example "4FSE/ABC" passes and
                    ' "4FSE/AB" does not.
                    If (InStr(EngineCode1, "/", CompareMethod.Text) And Len(field(EngineCode1, "/", 2)) >= 3) <> 0 Then
                        ' The two positions are ORed bitwise, so the test passes when either part
                        ' of the code is found in the cell.
                        If (InStr(PrtGrd(r, i), field(EngineCode1, "/", 1), CompareMethod.Text) Or InStr(PrtGrd(r, i), field(EngineCode1, "/", 2), CompareMethod.Text)) <> 0 Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                        End If
                    End If
                End If

                If Trim(EngineCode1) <> String.Empty And Trim(PrtGrd(r, i)) <> String.Empty Then
                    If InStr(PrtGrd(r, i), ".", CompareMethod.Text) <> 0 Then
                        ' Only cells containing a dot are tried, with the dots removed before
                        ' searching.
                        If InStr(Replace(PrtGrd(r, i), ".", "", 1, -1, CompareMethod.Text), EngineCode1, CompareMethod.Text) <> 0 Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                        End If
                    End If
                End If

                If Trim(EngineCode1) <> String.Empty And Trim(PrtGrd(r, i)) <> String.Empty Then
                    If InStr(PrtGrd(r, i), ";", CompareMethod.Text) <> 0 Then
                        ' Spaces and semicolons are removed first, so "AB1; CD2" becomes "AB1CD2",
                        ' which contains "CD2".
                        If InStr(Replace(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), ";", "", 1, -1, CompareMethod.Text), EngineCode1, CompareMethod.Text) <> 0 Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                        End If
                    End If
                End If

                'COVER FIELD SEP BY PLUS 
                'Single Engine Number on tape = code 
                'Must spot the pattern and include eg [engcode1] + [engcode2] code1 or code2 with or without a space
                'added code - try raising to uppercase/or removing all spaces both sides (RECEIVED CARS REVIEW 25/8/05)


                If Trim(EngineCode1) <> String.Empty And Trim(PrtGrd(r, i)) <> String.Empty Then
                    If InStr(PrtGrd(r, i), "+", CompareMethod.Text) <> 0 Then
                        ' Spaces and plus signs are removed first, so "AB12 + CD34" becomes
                        ' "AB12CD34" and either code is found.
                        If InStr(Replace(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), "+", "", 1, -1, CompareMethod.Text), EngineCode1, CompareMethod.Text) <> 0 Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                        End If
                    End If
                End If

                ' Same check for the secondary code. A hit clears IsVinCheck, so the row asks for
                ' the engine number.
                If Trim(EngineCode2) <> String.Empty And Trim(PrtGrd(r, i)) <> String.Empty Then
                    If InStr(PrtGrd(r, i), "+", CompareMethod.Text) <> 0 Then
                        If InStr(Replace(Replace(PrtGrd(r, i), " ", "", 1, -1, CompareMethod.Text), "+", "", 1, -1, CompareMethod.Text), EngineCode2, CompareMethod.Text) <> 0 Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                            IsVinCheck = False
                        End If
                    End If
                End If

                '**************************************************
                'FURTHER MATCHING (Spaces will have been removed)
                '**************************************************

                If Trim(EngineCode1) <> String.Empty Then
                    ' A whole comma-separated field must equal the code, ignoring case and
                    ' surrounding spaces.
                    F = field_max(PrtGrd(r, i), ",")
                    For y = 1 To F + 1
                        If UCase(Trim(field(PrtGrd(r, i), ",", y))) = UCase(Trim(EngineCode1)) Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                        End If
                    Next
                End If

                F = field_max(PrtGrd(r, i), ",")
                For y = 1 To F + 1
                    If Trim(EngineCode2) <> String.Empty Then
                        If UCase(Trim(field(PrtGrd(r, i), ",", y))) = UCase(Trim(EngineCode2)) Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                            IsVinCheck = False
                        End If
                    End If
                Next


                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    ' For AP-ADL and APC-ADL rows, a cell containing "*" whose length equals the
                    ' code counts as a match. Column c is not rewritten here; the key is written
                    ' after the loop.
                    If PrtGrd(r, 7) = "AP-ADL" Or PrtGrd(r, 7) = "APC-ADL" Then
                        If InStr(PrtGrd(r, i), "*", CompareMethod.Text) <> 0 Then
                            If Len(PrtGrd(r, i)) = Len(EngineCode1) Then
                                PrtGrd(r, 52) = "X" : RecMatchedExact = True
                            End If
                        End If
                    End If
                End If

                '*******END OF EXACT MATCHING*******

                'If Only the Engine Number (even in brackets) appears
                'Need to distinguish between 2 codes which can appear as strings - but are actually different sets of numbers

                If Not RecMatchedExact AndAlso Trim(EngineCode2) <> String.Empty AndAlso (Trim(PrtGrd(r, i)) <> String.Empty And Trim(EngineCode2) <> String.Empty) Then
                    F = field_max(PrtGrd(r, i), " ")
                    For y = 1 To F + 1
                        If UCase(Trim(field(PrtGrd(r, i), " ", y))) = UCase(Trim(EngineCode2)) Then
                            PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                            PrtGrd(r, 52) = "X"
                            RecMatchedExact = True
                            IsVinCheck = False
                            Exit For
                        End If
                    Next
                End If

                If RecMatchedExact Then Exit For
            Next

            If Trim(EngineCode1) <> String.Empty Then
                'TO INCLUDE THE CASE WHERE THERE IS A GRADE INCLUDED IN THE REFERENCE AND THAT GRADE APPEARS IN GRID
                If InStr(UCase(PrtGrd(r, 1)), EngineCode1, CompareMethod.Text) > 0 Then RecMatchedExact = True

            End If

            If Not RecMatchedExact Then
                EngInactive = False
                i = -1
                ' Looks up the supplier row keyed by column c-7. A miss leaves i below zero and
                ' skips the scan. Supplier column col corresponds to grid column col + 15.
                i = SuppInfo.Find(0, 0, PrtGrd(r, c - 7), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                If i >= 0 Then
                    y = SuppInfo.UpperBound(2)
                    For col = 1 To y
                        If Trim(SuppInfo(i, col)) <> String.Empty Then
                            ' The supplier heading is searched for inside these phrases, so any
                            ' heading that is part of "ENG CODE/SERIES" counts, for example
                            ' "SERIES".
                            If InStr("ENG CODE/SERIES", UCase(SuppInfo(i, col)), CompareMethod.Text) > 0 Then EngInactive = True : Exit For
                            If InStr("ENG CODE", UCase(SuppInfo(i, col)), CompareMethod.Text) > 0 Then EngInactive = True : Exit For
                            ' An "ENGINE CODE" heading makes the row inactive only when the row
                            ' has a value in the matching grid column.
                            If InStr("ENGINE CODE", UCase(SuppInfo(i, col)), CompareMethod.Text) > 0 Then
                                If Trim(PrtGrd(r, col + 15)) <> String.Empty Then
                                    EngInactive = True : Exit For
                                End If
                            End If

                        End If
                    Next
                End If

                ' Column 56 is cleared only when it holds this vehicle's MAMKEY and the row is
                ' inactive.
                If Trim(VrmC.MAMKEY) <> String.Empty AndAlso PrtGrd(r, 56) = VrmC.MAMKEY Then
                    If EngInactive Then PrtGrd(r, 56) = String.Empty
                End If
            End If

            'IDENT SMALL DIAMOND
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                RecIsIDENT = False
                If Trim(DecVin) <> String.Empty Then
                    If InStr(UCase(PrtGrd(r, 1)), DecVin, CompareMethod.Text) > 0 Then
                        RecIsIDENT = True : PrtGrd(r, 47) = PrtGrd(r, 47) & "IDENT" & "^"
                    End If
                    If Not RecIsIDENT Then
                        ' Rebuilds the decoded ident with a space before the bracket, so
                        ' "ABC(123)" becomes "ABC (123)".
                        SybeMexIdent = field(DecVin, "(", 1) & " (" & field(DecVin, "(", 2)
                        If InStr(UCase(PrtGrd(r, 1)), SybeMexIdent, CompareMethod.Text) > 0 Then
                            RecIsIDENT = True : PrtGrd(r, 47) = PrtGrd(r, 47) & "IDENT" & "^"
                        End If
                    End If

                    If Not RecIsIDENT AndAlso InStr(UCase(PrtGrd(r, 1)), DecVin, CompareMethod.Text) > 0 Then
                        RecIsIDENT = True : PrtGrd(r, 47) = PrtGrd(r, 47) & "IDENT" & "^"
                    End If
                    If Not RecIsIDENT Then
                        If Trim(VrmC.Ident1) <> String.Empty Then
                            ' Ident1, and below it each part around "/", is searched in column 1.
                            ' A non-zero position counts as found.
                            If InStr(PrtGrd(r, 1), VrmC.Ident1, CompareMethod.Text) Then RecIsIDENT = True : PrtGrd(r, 47) = PrtGrd(r, 47) & "IDENT" & "^"
                        End If
                    End If
                    If InStr(VrmC.Ident1, "/") And Not RecIsIDENT Then
                        If InStr(PrtGrd(r, 1), field(VrmC.Ident1, "/", 1), CompareMethod.Text) Then RecIsIDENT = True : PrtGrd(r, 47) = PrtGrd(r, 47) & "IDENT" & "^"
                        If InStr(PrtGrd(r, 1), field(VrmC.Ident1, "/", 2), CompareMethod.Text) Then RecIsIDENT = True : PrtGrd(r, 47) = PrtGrd(r, 47) & "IDENT" & "^"
                    End If

                    If InStr(DecVin, ";", CompareMethod.Text) Then
                        Dim IdentBefore As Boolean = RecIsIDENT
                        DecVin = Replace(DecVin, "(", "", 1, -1, CompareMethod.Text)
                        DecVin = Replace(DecVin, ")", "", 1, -1, CompareMethod.Text)
                        ' The loops run to field_max + 1, treating field_max as the number of
                        ' separators, so "A;B;C" gives three parts. The first part found stops the
                        ' loop. If no part is found, the IDENT flag keeps the result of the
                        ' earlier checks, along with any "IDENT^" already added to column 47.
                        For y = 1 To field_max(DecVin, ";") + 1
                            If InStr(PrtGrd(r, 1), field(DecVin, ";", y), CompareMethod.Text) Then
                                RecIsIDENT = True : Exit For
                            Else
                                RecIsIDENT = False
                            End If
                        Next
                        If RecIsIDENT Then PrtGrd(r, 47) = PrtGrd(r, 47) & "IDENT" & "^" : RecMatchedExact = True
                        If IdentBefore Then RecIsIDENT = True
                    End If

                    ' If DecVin held a ";", its brackets were already removed above, so this
                    ' bracket test only applies to a single decoded ident.
                    If InStr(DecVin, "(", CompareMethod.Text) Then
                        If InStr(PrtGrd(r, 1), "(" & field(DecVin, "(", 2), CompareMethod.Text) <> 0 Then
                            RecIsIDENT = True
                            PrtGrd(r, 47) = PrtGrd(r, 47) & "IDENT" & "^"
                        End If
                    End If
                End If

                '--- REMOVE VE & CP ORDERING IF ENG PARTS NOT MATCHED
                If (Not RecIsIDENT Or Not RecMatchedExact) And Trim(DecVin) <> String.Empty Then
                    PrtGrd(r, 50) = "Z"
                    PrtGrd(r, 51) = "Z"
                    PrtGrd(r, 52) = "Z"
                    PrtGrd(r, 54) = "Z"
                    PrtGrd(r, 55) = "Z"
                End If

                If RecMatchedSybeMex Then
                    If EngInactive Then PrtGrd(r, 52) = "W"
                End If
            End If

            'Input onto CN20///////////////////

            If IsVinCheck Then
                VINorENGNO = "VIN"
            Else
                VINorENGNO = "ENGNO"
            End If

            If RecMatchedExact Then
                PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r
                ' This key replaces the one written just above and adds column 8 before EngCodeT:
                ' col(c-6) ^ col 7 ^ col(c-7)col 3 ^ col 8 ^ EngCodeT ^ col 4 ^ row.
                PrtGrd(r, c) = PrtGrd(r, c - 6) & "^" & PrtGrd(r, 7) & "^" & PrtGrd(r, c - 7) & PrtGrd(r, 3) & "^" & PrtGrd(r, 8) & "^" & EngCodeT & "^" & PrtGrd(r, 4) & "^" & r

                If PrtGrd(r, 52) = "X" Then

                    ' Column 47 collects "^"-terminated tokens. VIN is added once and comes before
                    ' any ENGNO.
                    If VINorENGNO = "VIN" Then
                        If InStr(PrtGrd(r, 47), "VIN", CompareMethod.Text) = 0 Then
                            PrtGrd(r, 47) = PrtGrd(r, 47) & "VIN^"
                        End If

                    ElseIf InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", UCase(ddCarList.Value), CompareMethod.Text) > 0 And VrmC.EngC = String.Empty Then
                        PrtGrd(r, 47) = PrtGrd(r, 47) & "ENGNO^"
                        'IF ENGNO BY DEFAULT ............
                        'Assume last because it will be written last in CN20

                    ElseIf Trim(PrtGrd(r, 47)) <> String.Empty Then
                        'CN VIN ENGINO MUST COME IN ORDER DEFINED, SO PUT VIN FIRST THEN TAIL IN ENGNO .... (EXPECTING THEM TO BE MUTUALLY EXCLUSIVE)
                        If InStr(PrtGrd(r, 47), "ENGNO", CompareMethod.Text) = 0 Then
                            PrtGrd(r, 47) = PrtGrd(r, 47) & "ENGNO^"
                        End If

                    Else
                        ' When column 47 is empty it is set rather than appended to.
                        PrtGrd(r, 47) = "ENGNO^"

                    End If
                End If
            Else

                'ENGINE NUMBER for all on A - E (INACTIVE/NOT DUE TO EngPars DATA)
                'If after all tests are done the SYBEMEX has a ENGINE NO.
                'AND HAS UNK ENGINE means as all X% checks have failed
                'Then insert the SYBEMEX ENGINE NO. in CN20 as X%

                If SYBEMEXCode = "EPS" Then
                    EngInactive = False
                    i = -1
                    i = SuppInfo.Find(0, 0, PrtGrd(r, c - 7), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    If i >= 0 Then
                        y = SuppInfo.UpperBound(2)
                        For col = 1 To y
                            If Trim(SuppInfo(i, col)) <> String.Empty Then
                                If InStr("ENG CODE/SERIES", UCase(SuppInfo(i, col)), CompareMethod.Text) > 0 AndAlso PrtGrd(r, col + 15) = String.Empty Then EngInactive = True : Exit For
                                If InStr("ENG CODE", UCase(SuppInfo(i, col)), CompareMethod.Text) > 0 AndAlso PrtGrd(r, col + 15) = String.Empty Then EngInactive = True : Exit For
                                If InStr("ENGINE CODE", UCase(SuppInfo(i, col)), CompareMethod.Text) > 0 AndAlso PrtGrd(r, col + 15) = String.Empty Then EngInactive = True : Exit For
                            End If
                        Next
                    End If


                    ' A row that is inactive, or has no engine code to ask for, drops ENGNO from
                    ' the request and is still marked "X".
                    If EngInactive Then
                        VINorENGNO = Replace(VINorENGNO, "ENGNO", "", 1, -1, CompareMethod.Text)
                        PrtGrd(r, 52) = "X"
                    ElseIf Trim(EngineCode1) = String.Empty Then
                        VINorENGNO = Replace(VINorENGNO, "ENGNO", "", 1, -1, CompareMethod.Text)
                        PrtGrd(r, 52) = "X"
                    End If
                End If
                ' For other make codes, EngInactive keeps the result of the supplier scan above,
                ' which ran because the row was unmatched. Active rows get "W", or "Z" when column
                ' 56 is empty.
                If Not EngInactive Then
                    PrtGrd(r, 52) = "W"
                    If PrtGrd(r, 56) = String.Empty Then
                        PrtGrd(r, 52) = "Z"
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any failure is passed to E7000 and not rethrown, so a row may be left with only some
            ' columns updated.
            E7000(SECTIONNAME & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
End Class
End Namespace
