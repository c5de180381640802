' Decides whether one parts-grid row fits the selected vehicle, using only shared form state: the
' PrtGrd cells, the VrmC vehicle record, the make in ddCarList, SYBEMEXCode, RunLarge, SuppInfo
' and DecVin. MEngNo first builds a make-specific engine code from VrmC, and for some makes a
' second engine-number string. It then scans a band of grid columns with a cascade of substring
' and exact tests and stops at the first column that matches. If nothing matches it looks up
' engine-code headings in SuppInfo, and APLL runs add identity checks against the decoded VIN
' text. The last block turns the outcome into flags, tags and the '^' record. Order matters:
' DecVin is decoded before the identity block, and Col is fixed before the scan and before every
' record write.
Option Compare Text

Imports XArrayDBObject
Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Matches part line PartLine (a row of PrtGrd) against the selected vehicle's engine code,
    ''' engine number and, for APLL, the decoded VIN text. Results are written into the line.
    ''' Column 52 becomes "X" when matched and "W" or "Z" otherwise. Column Col holds a '^'-joined
    ''' record, and column 47 collects "IDENT^", "VIN^" and "ENGNO^" tags. Under Option Compare
    ''' Text, comparisons with = and InStr ignore case.
    ''' </summary>
    Private Sub MEngNo(ByVal PartLine As Object)
        Dim ModName As Object
        Dim EngCd As String, SNo As Integer, Row As Integer
        Dim Col As Integer, SNo2 As Integer
        Dim Found As Boolean, VinCheck As Boolean
        Dim TempCell As String, TempStr As String, PrtDesc As String
        Dim VINDecodeStr As String, Vin As Boolean, EngOptnMulti As Boolean, EngineCode As String
        Dim PrtDiamFirst As String, PrtDiamSec As String, EngineNoStr As String
        Dim FoundIdent As Boolean, NewPrtDesc As String
        Try
            ' The working strings start empty, so later Trim tests and concatenations never meet
            ' an unset value, whichever branch runs.
            EngCd = String.Empty
            PrtDiamFirst = String.Empty
            PrtDiamSec = String.Empty
            PrtDesc = String.Empty
            NewPrtDesc = String.Empty
            VINDecodeStr = String.Empty
            EngineNoStr = String.Empty
            FoundIdent = False
            If PrtGrd(PartLine, 4) = "OZA660-EE7" Then

            End If
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPCLPL" Or SYBEMEXCode = "APLL" Or Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                VINDecodeStr = String.Empty
            End If
            ' APLL runs need a VRM before decoding. DecVin is shared state rather than a local, so
            ' the later identity block reads the value decoded here. It is cleared first so that a
            ' failed decode cannot leave text from an earlier row or vehicle.
            If SYBEMEXCode = "APLL" Then
                If Trim(Field(Me.cmbVrm.Text, "-", 1)) = String.Empty Then
                    Exit Sub
                End If
                DecVin = String.Empty
                DecVin = VINDecode(Trim(UCase(Me.ddCarList.Value)), Trim(UCase(VrmC.SYBEMEXModel)), lstSelYear.Text, Trim(UCase(VrmC.MaMSModel)))
            End If
            PrtDesc = String.Empty
            Vin = False
            TempCell = String.Empty
            'check there is a vrm selected
            If Trim(Field(Me.cmbVrm.Text, "-", 1)) = String.Empty Then
                ' Leaving here writes nothing to the row, so its result columns keep whatever
                ' earlier processing put there.
                Exit Sub
            End If
            'get the engine
            EngCd = CStr(PrtGrd(PartLine, 2))
            ' With Field taking the nth slash-separated piece, two slashes join the first two
            ' characters of pieces two and three with a hyphen: "X/45MM/60MM" gives "45-60". One
            ' slash keeps the first two characters of piece two: "X/32MM" gives "32". Any other
            ' count leaves the column text unchanged. EngCd only goes into the '^' record; the
            ' matching itself uses EngineCode.
            If Trim(EngCd) <> String.Empty Then
                If Field_Max(EngCd, "/") = 2 Then
                    PrtDiamFirst = Strings.Left(Field(EngCd, "/", 2), 2)
                    PrtDiamSec = Strings.Left(Field(EngCd, "/", 3), 2)
                    EngCd = PrtDiamFirst & "-" & PrtDiamSec
                    PrtDiamFirst = String.Empty
                    PrtDiamSec = String.Empty
                ElseIf Field_Max(EngCd, "/") = 1 Then
                    EngCd = Strings.Left(Field(EngCd, "/", 2), 2)
                Else
                    EngCd = CStr(PrtGrd(PartLine, 2))
                End If
            End If
            ' Col is where the '^' record is written, and every other column is taken relative to
            ' it. With Col 39 the scan covers columns 11 to 29 and the record takes columns 33 and
            ' 32. With Col 44 (RunLarge) the scan covers columns 16 to 34 and the record takes
            ' columns 38 and 37.
            Col = 39
            If RunLarge = True Then Col = 44
            If UCase(Trim(VrmC.SYBEMEXModel)) = "SANTA FE" Then VinCheck = False
            ' Columns 52 and 53 default to "Z" (no match). Only a successful test below changes
            ' column 52 to "X".
            If RunLarge = False Then PrtGrd(PartLine, 53) = "Z"
            PrtGrd(PartLine, 52) = "Z"
            ' The InStr is a substring test against the list, so any name in it, such as "SEAT",
            ' selects this branch. A four-character EngC is taken as the engine code as it stands.
            If InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", UCase(Me.ddCarList.Value)) <> 0 Then
                If Len(VrmC.EngC) = 4 Then 'as per engine code database
                    EngineCode = VrmC.EngC
                Else
                    ' Otherwise the code comes from the engine number. "CAY123456" gives "CAY",
                    ' but "AB1234" gives "AB1", whose third character is a digit, so it is cut to
                    ' "AB".
                    EngineCode = Strings.Left(VrmC.EngineNo, 3)
                    If IsNumeric(Strings.Right(EngineCode, 1)) = True Then
                        EngineCode = Strings.Left(EngineCode, 2)
                    End If
                End If
            Else
                EngineCode = String.Empty
                EngineCode = Trim(VrmC.EngC)
                Vin = False
            End If
            ' For makes in "MERCEDES BENZ" the first six characters of the engine number become a
            ' second search string. The EngineNoStr tests in the scan use it alongside EngineCode.
            If InStr("MERCEDES BENZ", UCase(Me.ddCarList.Value)) <> 0 Then
                EngineNoStr = String.Empty
                EngineNoStr = Strings.Left(VrmC.EngineNo, 6)
            End If
            ' Removes the make name wherever it appears in the code. For make "ABC", the code
            ' "ABC12" becomes "12". The make-specific branches below then replace EngineCode for
            ' the makes they handle.
            EngineCode = Replace(EngineCode, UCase(Me.ddCarList.Value), String.Empty)
            If UCase(Me.ddCarList.Value) = "PEUGEOT" Or UCase(Me.ddCarList.Value) = "CITROEN" Then

                EngineCode = String.Empty
                ' The code is the text inside the first parentheses of EngC: "1.6 (9HZ)" gives
                ' piece two "9HZ)", and removing ")" leaves "9HZ".
                If Trim(VrmC.EngC) <> String.Empty AndAlso InStr(VrmC.EngC, "(") <> 0 Then
                    EngineCode = Field(VrmC.EngC, "(", 2)
                    EngineCode = Replace(EngineCode, ")", String.Empty)
                End If
                ' With no bracketed code, VIN characters 6 to 8 are used instead and Vin becomes
                ' True, so a match is tagged "VIN" rather than "ENGNO". Any EngC text is kept in
                ' EngineNoStr as a second search string.
                If Trim(EngineCode) = String.Empty Then
                    EngineCode = Mid(VrmC.VIN, 6, 3)
                    Vin = True
                    If Trim(VrmC.EngC) <> String.Empty Then
                        EngineNoStr = VrmC.EngC
                    End If
                Else
                    Vin = False
                End If

            End If
            ' EngC is upper-cased and "FIAT" is removed, then only the part before the first dot
            ' is kept. "FIAT 188A4.000" gives " 188A4", with its leading space kept.
            If UCase(Me.ddCarList.Value) = "FIAT" Then
                EngineCode = String.Empty
                EngineCode = Replace(UCase(VrmC.EngC), "FIAT", String.Empty)
                If InStr(EngineCode, ".") > 0 Then
                    EngineCode = Field(EngineCode, ".", 1)
                End If
                Vin = False
            End If
            If UCase(Me.ddCarList.Value) = "VOLVO" Then
                EngineCode = String.Empty
                EngineCode = VrmC.EngC
                Vin = False
            End If
            ' The part of EngC before any "/" is used. When that is blank, the first four
            ' characters of the engine number are used, trimmed.
            If UCase(Me.ddCarList.Value) = "HYUNDAI" Then
                EngineCode = String.Empty
                EngineCode = VrmC.EngC
                If InStr(EngineCode, "/") > 0 Then
                    EngineCode = Field(VrmC.EngC, "/", 1)
                End If
                If Trim(EngineCode) = String.Empty Then
                    EngineCode = Trim(Strings.Left(VrmC.EngineNo, 4))
                End If
                Vin = False
            End If
            ' EngineCode here still holds the trimmed EngC from the general branch. When it is
            ' blank, VIN characters 4 to 8 become the code; otherwise those VIN characters become
            ' the second search string.
            If UCase(Me.ddCarList.Value) = "MAZDA" Then
                If Trim(EngineCode) = String.Empty Then
                    EngineCode = String.Empty
                    EngineCode = Mid(VrmC.VIN, 4, 5)
                Else
                    EngineNoStr = Mid(VrmC.VIN, 4, 5)
                End If
                Vin = False
            End If
            ' EngC is preferred, and the first five characters of the engine number are the
            ' fallback.
            If UCase(Me.ddCarList.Value) = "SAAB" Then
                EngineCode = String.Empty
                EngineCode = Trim(VrmC.EngC)
                If Trim(EngineCode) = String.Empty Then
                    EngineCode = Strings.Left(VrmC.EngineNo, 5)
                End If
                Vin = False
            End If
            If UCase(Me.ddCarList.Value) = "SUBARU" Then
                EngineCode = String.Empty
                EngineCode = Trim(VrmC.EngC)
                If InStr(EngineCode, "/") > 0 Then
                    EngineCode = Field(VrmC.EngC, "/", 1)
                End If
                Vin = False
            End If
            ' Ford codes drop "ZETEC-E" and any slashes once "ZETEC-E" is present. "ZETEC-E/L1E"
            ' becomes "/L1E" and then "L1E".
            If UCase(Me.ddCarList.Value) = "FORD" Then
                EngineCode = VrmC.EngC
                If InStr(UCase(EngineCode), "ZETEC-E") <> 0 Then
                    EngineCode = Trim(Replace(UCase(EngineCode), "ZETEC-E", String.Empty))
                    EngineCode = Trim(Replace(UCase(EngineCode), "/", String.Empty))
                End If
            End If
            ' Honda uses EngC when it is present; otherwise it uses the first five characters of
            ' the engine number.
            If UCase(Me.ddCarList.Value) = "HONDA" Then
                EngineCode = Trim(Strings.Left(VrmC.EngineNo, 5))
                If Trim(VrmC.EngC) <> String.Empty Then
                    EngineCode = Trim(VrmC.EngC)
                End If
            End If
            ' Seeds the record when the cell is empty. Its layout is column Col-6, column 7,
            ' column Col-7 joined directly to column 3 with no separator, EngCd, column 4, then
            ' the row number, for example "A^B^CD^45-60^E^12".
            If PrtGrd(PartLine, Col) = String.Empty AndAlso VinCheck = False Then PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
            ' EngOptnMulti is the "matched" flag. The loop leaves as soon as it turns True, so it
            ' is False at the start of every pass.
            EngOptnMulti = False
            For SNo = Col - 28 To Col - 10
                ' Makes found by substring in this list use the first group of tests; all other
                ' makes use the CheckExactEngcodeMatch group. The tests after the If block run for
                ' every make.
                If InStr("PEUGEOT,CITROEN,RENAULT,VAUXHALL,HONDA,ALFA ROMEO,BMW", UCase(Me.ddCarList.Value)) > 0 Then
                    ' Exact match with spaces removed: the cell must contain the first slash piece
                    ' of the code and be the same length. Cell "9H Z" compacts to "9HZ", which
                    ' equals code "9HZ".
                    If Trim(PrtGrd(PartLine, SNo)) <> String.Empty And Trim(EngineCode) <> String.Empty Then
                        If InStr(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), Replace(Field(EngineCode, "/", 1), " ", String.Empty)) > 0 Then
                            If Len(Replace(PrtGrd(PartLine, SNo), " ", String.Empty)) = Len(Replace(Field(EngineCode, "/", 1), " ", String.Empty)) Then
                                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                PrtGrd(PartLine, 52) = "X"
                                EngOptnMulti = True
                                Vin = False
                            End If
                        End If
                    End If
                    ' The space-separated words are checked once the compacted cell contains the
                    ' first slash piece. The loop treats Field_Max plus one as the number of
                    ' pieces.
                    If InStr(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), Replace(Field(EngineCode, "/", 1), " ", String.Empty)) > 0 And Trim(EngineCode) <> String.Empty Then
                        'Loop through this array for multiple values, then check if each element is in the first Engine_code array, if the same, write part data
                        For SNo2 = 1 To Field_Max(PrtGrd(PartLine, SNo), " ") + 1
                            ' A word matches when its first or second comma piece equals the code.
                            ' For cell "9HZ,9HY KFV" and code "9HY", the word "9HZ,9HY" matches on
                            ' its second piece.
                            If Field(UCase(Trim(Field(PrtGrd(PartLine, SNo), " ", SNo2))), ",", 1) = UCase(Trim(EngineCode)) Or Field(UCase(Trim(Field(PrtGrd(PartLine, SNo), " ", SNo2))), ",", 2) = UCase(Trim(EngineCode)) Then
                                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                PrtGrd(PartLine, 52) = "X"
                                EngOptnMulti = True
                            End If
                        Next
                    End If
                    ' The three makes named here skip the looser tests that follow, which are
                    ' tried one after another only while nothing has matched yet.
                    If UCase(Me.ddCarList.Value) <> "VAUXHALL" And UCase(Me.ddCarList.Value) <> "HONDA" And UCase(Me.ddCarList.Value) <> "PEUGEOT" Then
                        ' For a code with a second slash piece, such as "AB/CDE", the compacted
                        ' cell only needs to contain "CDE".
                        If EngOptnMulti = False And Field(EngineCode, "/", 2) <> String.Empty And Trim(EngineCode) <> String.Empty Then
                            If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                                If InStr(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), Replace(Field(EngineCode, "/", 2), " ", String.Empty)) > 0 Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                    Vin = False
                                End If
                            End If
                        End If
                        ' The same search, but limited to the compacted cell's text before its
                        ' first "/".
                        If EngOptnMulti = False And Field(EngineCode, "/", 2) <> String.Empty Then
                            If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                                If InStr(Field(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), "/", 1), Replace(Field(EngineCode, "/", 2), " ", String.Empty)) > 0 Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                    Vin = False
                                End If
                            End If
                        End If
                        ' Reverse direction: the code's second slash piece must contain the cell's
                        ' first slash piece. The compacted cell must also be as long as the code's
                        ' first slash piece.
                        If EngOptnMulti = False And Field(EngineCode, "/", 2) <> String.Empty Then
                            If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                                If InStr(Field(EngineCode, "/", 2), Field(PrtGrd(PartLine, SNo), "/", 1)) > 0 Then
                                    If Len(Replace(PrtGrd(PartLine, SNo), " ", String.Empty)) = Len(Replace(Field(EngineCode, "/", 1), " ", String.Empty)) Then
                                        PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                        PrtGrd(PartLine, 52) = "X"
                                        EngOptnMulti = True
                                        Vin = False
                                    End If
                                End If
                            End If
                        End If
                        ' The text inside the code's parentheses, without ")", is searched for in
                        ' the raw cell.
                        If EngOptnMulti = False And Field(EngineCode, "(", 2) <> String.Empty Then
                            If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                                If InStr(PrtGrd(PartLine, SNo), Replace(Field(EngineCode, "(", 2), ")", String.Empty)) > 0 Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                    Vin = False
                                End If
                            End If
                        End If
                        ' Last resort for this group: the raw cell contains the whole code
                        ' anywhere.
                        If EngOptnMulti = False Then
                            If Trim(PrtGrd(PartLine, SNo)) <> String.Empty And Trim(EngineCode) <> String.Empty Then
                                If InStr(PrtGrd(PartLine, SNo), EngineCode) > 0 Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                End If
                            End If
                        End If
                    End If
                Else
                    'First level of searching for match at end of array text, check if equal, then allocate the second check else use remaining logic
                    'Added 09/08/2016
                    '----------------------------------------------------------------------------
                    If Trim(EngineCode) <> String.Empty Then
                        ' Each test below first removes spaces, hyphens, dots or all three from
                        ' the cell before the containment check. The match is then confirmed by
                        ' CheckExactEngcodeMatch, always on the space-stripped cell, whichever
                        ' variant passed the containment check.
                        If EngOptnMulti = False Then
                            ' The first variant only runs when the code itself has no spaces,
                            ' since the cell's spaces are removed.
                            If InStr(EngineCode, " ") = 0 Then
                                If InStr(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), EngineCode) > 0 Then
                                    If CheckExactEngcodeMatch(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), EngineCode) = True Then
                                        PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                        PrtGrd(PartLine, 52) = "X"
                                        EngOptnMulti = True
                                    End If
                                End If
                            End If
                        End If
                        If EngOptnMulti = False Then
                            If InStr(Replace(PrtGrd(PartLine, SNo), "-", String.Empty), EngineCode) > 0 Then
                                If CheckExactEngcodeMatch(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), EngineCode) = True Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                End If
                            End If
                        End If
                        If EngOptnMulti = False Then
                            If InStr(Replace(PrtGrd(PartLine, SNo), ".", String.Empty), EngineCode) > 0 Then
                                If CheckExactEngcodeMatch(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), EngineCode) = True Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                End If
                            End If
                        End If
                        If EngOptnMulti = False Then
                            TempCell = Replace(PrtGrd(PartLine, SNo), ".", String.Empty)
                            TempCell = Replace(TempCell, " ", String.Empty)
                            If InStr(Replace(TempCell, "-", String.Empty), EngineCode) > 0 Then
                                If CheckExactEngcodeMatch(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), EngineCode) = True Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                End If
                            End If
                        End If
                    End If

                    ' For APLL runs a match from the tests above must survive a stricter check: a
                    ' space-separated word whose first or second comma piece equals the code.
                    ' Without that, EngOptnMulti goes back to False.
                    If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                        If EngOptnMulti = True Then
                            EngOptnMulti = False
                            For SNo2 = 1 To Field_Max(PrtGrd(PartLine, SNo), " ") + 1
                                If Field(UCase(Trim(Field(PrtGrd(PartLine, SNo), " ", SNo2))), ",", 1) = UCase(Trim(EngineCode)) Or Field(UCase(Trim(Field(PrtGrd(PartLine, SNo), " ", SNo2))), ",", 2) = UCase(Trim(EngineCode)) Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                End If
                            Next
                        End If
                    End If
                    '----------------------------------------------------------------------------
                End If
                'there is data
                If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                    ' Tests run for every make, using the text inside parentheses of the raw EngC
                    ' (with ")" removed) rather than the derived code. An EngC with no parentheses
                    ' gives an empty piece, which the second condition rejects.
                    If InStr(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), Replace(Field(VrmC.EngC, "(", 2), ")", String.Empty)) > 0 And Replace(Field(VrmC.EngC, "(", 2), ")", String.Empty) <> String.Empty Then
                        'engcode matches values in rate table
                        PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                        PrtGrd(PartLine, 52) = "X"
                        EngOptnMulti = True
                        Vin = False
                    End If
                End If
                If Trim(EngineCode) <> String.Empty Then
                    If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                        ' InStr returns a position and And combines it with the Boolean length
                        ' test, so both must hold: the cell contains the code with hyphens removed
                        ' and has the length of its first slash piece.
                        If InStr(PrtGrd(PartLine, SNo), Replace(EngineCode, "-", String.Empty)) And Len(PrtGrd(PartLine, SNo)) = Len(Replace(Field(EngineCode, "/", 1), "-", String.Empty)) Then
                            PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                            PrtGrd(PartLine, 52) = "X"
                            EngOptnMulti = True
                        End If
                    End If
                End If
                If Trim(EngineCode) <> String.Empty Then
                    If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                        ' Applies only when the code has a "/" and its second piece is at least
                        ' three characters long. The cell may then contain either piece; the Or of
                        ' the two positions is nonzero when either is found.
                        If (InStr(EngineCode, "/") And Len(Field(EngineCode, "/", 2)) >= 3) Then
                            If InStr(PrtGrd(PartLine, SNo), Field(EngineCode, "/", 1)) Or InStr(PrtGrd(PartLine, SNo), Field(EngineCode, "/", 2)) Then
                                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                PrtGrd(PartLine, 52) = "X"
                                EngOptnMulti = True
                            End If
                        End If
                    End If
                End If
                'match all in EngCd
                If Trim(EngineCode) <> String.Empty Then
                    If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                        ' Cells with dots are compared with the dots removed, so "AB.C" contains
                        ' the code "ABC".
                        If InStr(PrtGrd(PartLine, SNo), ".") <> 0 Then
                            If InStr(Replace(PrtGrd(PartLine, SNo), ".", String.Empty), EngineCode) <> 0 Then
                                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                PrtGrd(PartLine, 52) = "X"
                                EngOptnMulti = True
                            End If
                        End If
                    End If
                End If
                If Trim(EngineCode) <> String.Empty Then
                    If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                        ' Cells holding ";" are searched after spaces and semicolons are removed.
                        If InStr(PrtGrd(PartLine, SNo), ";") <> 0 Then
                            If InStr(Replace(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), ";", String.Empty), EngineCode) <> 0 Then
                                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                PrtGrd(PartLine, 52) = "X"
                                EngOptnMulti = True
                            End If
                        End If
                    End If
                End If
                If Trim(EngineCode) <> String.Empty Then
                    If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                        ' Cells holding "+" are searched the same way after spaces and plus signs
                        ' are removed.
                        If InStr(PrtGrd(PartLine, SNo), "+") <> 0 Then
                            If InStr(Replace(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), "+", String.Empty), EngineCode) <> 0 Then
                                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                PrtGrd(PartLine, 52) = "X"
                                EngOptnMulti = True
                            End If
                        End If
                    End If
                End If
                If Trim(EngineNoStr) <> String.Empty Then
                    If Trim(PrtGrd(PartLine, SNo)) <> String.Empty Then
                        ' The same "+" test, but for the second search string taken from the
                        ' engine number or VIN.
                        If InStr(PrtGrd(PartLine, SNo), "+") <> 0 Then
                            If InStr(Replace(Replace(PrtGrd(PartLine, SNo), " ", String.Empty), "+", String.Empty), EngineNoStr) <> 0 Then
                                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                PrtGrd(PartLine, 52) = "X"
                                EngOptnMulti = True
                                Vin = False
                            End If
                        End If
                    End If
                End If
                If Trim(EngineCode) <> String.Empty Then
                    ' Comma-separated lists: one trimmed piece must equal the whole code, so "ABC,
                    ' DEF" matches "DEF" but not "DE".
                    For SNo2 = 1 To Field_Max(PrtGrd(PartLine, SNo), ",") + 1
                        If UCase(Trim(Field(PrtGrd(PartLine, SNo), ",", SNo2))) = UCase(Trim(EngineCode)) Then
                            PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                            PrtGrd(PartLine, 52) = "X"
                            EngOptnMulti = True
                        End If
                    Next
                End If
                ' The same comma-piece equality, against the second search string.
                For SNo2 = 1 To Field_Max(PrtGrd(PartLine, SNo), ",") + 1
                    If Trim(EngineNoStr) <> String.Empty Then
                        If UCase(Trim(Field(PrtGrd(PartLine, SNo), ",", SNo2))) = UCase(Trim(EngineNoStr)) Then
                            PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                            PrtGrd(PartLine, 52) = "X"
                            EngOptnMulti = True
                            Vin = False
                        End If
                    End If
                Next
                ' On APLL runs, for rows whose column 7 is "AP-ADL" or "APC-ADL", a cell with "*"
                ' that is as long as the code counts as a match. No record is written here; the
                ' final block writes it.
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    If PrtGrd(PartLine, 7) = "AP-ADL" Or PrtGrd(PartLine, 7) = "APC-ADL" Then
                        If InStr(PrtGrd(PartLine, SNo), "*") <> 0 Then
                            If Len(PrtGrd(PartLine, SNo)) = Len(EngineCode) Then
                                PrtGrd(PartLine, 52) = "X"
                                EngOptnMulti = True
                            End If
                        End If
                    End If
                End If
                ' Only when nothing has matched, the space-separated words are compared with the
                ' second search string. The first equal word ends the inner loop.
                If EngOptnMulti = False Then
                    If Trim(EngineNoStr) <> String.Empty Then
                        If Trim(PrtGrd(PartLine, SNo)) <> String.Empty And Trim(EngineNoStr) <> String.Empty Then
                            For SNo2 = 1 To Field_Max(PrtGrd(PartLine, SNo), " ") + 1
                                If UCase(Trim(Field(PrtGrd(PartLine, SNo), " ", SNo2))) = UCase(Trim(EngineNoStr)) Then
                                    PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                                    PrtGrd(PartLine, 52) = "X"
                                    EngOptnMulti = True
                                    Vin = False
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                ' The first matching column ends the scan, so the record and flags reflect that
                ' column only.
                If EngOptnMulti = True Then Exit For
            Next
            'Additional vin option search
            'first try if engine matches rate table engine
            If Trim(EngineCode) <> String.Empty Then
                ' A code found in the description in column 1 also counts as a match, but column
                ' 52 is not changed here.
                If InStr(UCase(PrtGrd(PartLine, 1)), EngineCode) > 0 Then
                    EngOptnMulti = True
                End If
            End If
            ' With no match, SuppInfo is searched for the row whose key equals the Col-7 cell.
            ' Find returns a negative index when nothing is found, and the Row loop then never
            ' runs.
            If EngOptnMulti = False Then
                Found = False
                SNo = -1
                SNo = SuppInfo.Find(0, 0, PrtGrd(PartLine, Col - 7), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                If SNo >= 0 Then
                    ' Row runs along the second dimension of SuppInfo. Row plus 15 is the grid
                    ' column for that entry, so Row 1 pairs with column 16.
                    For Row = 1 To SuppInfo.UpperBound(2)
                        'get client engine
                        If Trim(SuppInfo(SNo, Row)) <> String.Empty Then
                            ' The InStr arguments are reversed here: the SuppInfo label must be
                            ' contained in the literal. So labels such as "ENG CODE", "SERIES" or
                            ' "CODE" all count.
                            If InStr("ENG CODE/SERIES", UCase(SuppInfo(SNo, Row))) > 0 Then
                                Found = True
                                Exit For
                            End If
                            If InStr("ENG CODE", UCase(SuppInfo(SNo, Row))) > 0 Then
                                Found = True
                                Exit For
                            End If
                            ' An "ENGINE CODE" label counts only when the paired grid column holds
                            ' a value.
                            If InStr("ENGINE CODE", UCase(SuppInfo(SNo, Row))) > 0 AndAlso Trim(PrtGrd(PartLine, Row + 15)) <> String.Empty Then
                                Found = True
                                Exit For
                            End If
                        End If
                    Next
                End If
                ' When an engine-code heading was found and column 56 equals the vehicle's MAMKEY,
                ' that column is cleared.
                If Trim(VrmC.MAMKEY) <> String.Empty Then
                    If PrtGrd(PartLine, 56) = VrmC.MAMKEY Then
                        If Found = True Then
                            PrtGrd(PartLine, 56) = String.Empty
                        End If
                    End If
                End If
            End If
            ' The identity checks run for codes beginning with "APLL". Each check that succeeds
            ' appends "IDENT^" to column 47.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                'Vauxall Check
                FoundIdent = False
                If Trim(DecVin) <> String.Empty Then
                    If InStr(UCase(PrtGrd(PartLine, 1)), DecVin) > 0 Then
                        FoundIdent = True
                        PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "IDENT^"
                    End If
                    If FoundIdent = False Then
                        'for vauxhall or 2 or 3 variables, swap with / sign and check
                        NewPrtDesc = Field(DecVin, "(", 1) & " (" & Field(DecVin, "(", 2)
                        ' Puts a space before the parenthesis and retries: "GLS(1.6)" becomes "GLS
                        ' (1.6)".
                        If InStr(UCase(PrtGrd(PartLine, 1)), NewPrtDesc) > 0 Then
                            FoundIdent = True
                            PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "IDENT^"
                        End If
                    End If
                    If FoundIdent = False AndAlso InStr(UCase(PrtGrd(PartLine, 1)), DecVin) > 0 Then
                        FoundIdent = True
                        PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "IDENT^"
                    End If
                    If FoundIdent = False Then
                        ' The vehicle's Ident1 text may stand in for the decoded text, and so may
                        ' either of its slash pieces.
                        If Trim(VrmC.Ident1) <> String.Empty Then
                            If InStr(PrtGrd(PartLine, 1), VrmC.Ident1) <> 0 Then
                                FoundIdent = True
                                PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "IDENT^"
                            End If
                        End If
                    End If
                    If InStr(VrmC.Ident1, "/") And FoundIdent = False Then
                        If InStr(PrtGrd(PartLine, 1), Field(VrmC.Ident1, "/", 1)) <> 0 Then
                            FoundIdent = True
                            PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "IDENT^"
                        End If
                        If InStr(PrtGrd(PartLine, 1), Field(VrmC.Ident1, "/", 2)) <> 0 Then
                            FoundIdent = True
                            PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "IDENT^"
                        End If
                    End If
                    ' For ";" lists the parentheses are stripped from the shared DecVin itself, so
                    ' every later use sees the stripped text. Each piece is then searched in
                    ' column 1. The result replaces any earlier FoundIdent, and a hit also sets
                    ' the engine match flag.
                    If InStr(DecVin, ";") <> 0 Then
                        DecVin = Replace(DecVin, "(", String.Empty)
                        DecVin = Replace(DecVin, ")", String.Empty)
                        For SNo = 1 To Field_Max(DecVin, ";") + 1
                            If InStr(PrtGrd(PartLine, 1), Field(DecVin, ";", SNo)) <> 0 Then
                                FoundIdent = True
                                Exit For
                            End If
                            FoundIdent = False
                        Next
                        If FoundIdent = True Then
                            PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "IDENT^"
                            EngOptnMulti = True
                        End If
                    End If
                    ' Only the bracketed part, with "(" in front, is searched: "GLS(1.6)" looks
                    ' for "(1.6)".
                    If InStr(DecVin, "(") <> 0 Then
                        If InStr(PrtGrd(PartLine, 1), "(" & Field(DecVin, "(", 2)) <> 0 Then
                            FoundIdent = True
                            PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "IDENT^"
                        End If
                    End If
                End If
                ' When there is decoded text but the identity or the engine failed, columns 50,
                ' 51, 52, 54 and 55 are forced to "Z". This overrides an "X" set during the scan.
                If (FoundIdent = False Or EngOptnMulti = False) And Trim(DecVin) <> String.Empty Then
                    PrtGrd(PartLine, 50) = "Z"
                    PrtGrd(PartLine, 51) = "Z"
                    PrtGrd(PartLine, 52) = "Z"
                    PrtGrd(PartLine, 54) = "Z"
                    PrtGrd(PartLine, 55) = "Z"
                End If
                If VinCheck = True Then
                    If Found = True Then
                        PrtGrd(PartLine, 52) = "W"
                    End If
                End If
            End If
            ' Vin is True only on the Peugeot and Citroen VIN fallback path and is cleared by
            ' several tests. It selects the tag added to column 47.
            If Vin = True Then
                TempStr = "VIN"
            Else
                TempStr = "ENGNO"
            End If
            If EngOptnMulti = True Then
                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                ' The final record adds column 8 between the Col-7/column 3 join and EngCd:
                ' "A^B^CD^F^45-60^E^12".
                PrtGrd(PartLine, Col) = PrtGrd(PartLine, Col - 6) & "^" & PrtGrd(PartLine, 7) & "^" & PrtGrd(PartLine, Col - 7) & PrtGrd(PartLine, 3) & "^" & PrtGrd(PartLine, 8) & "^" & EngCd & "^" & PrtGrd(PartLine, 4) & "^" & PartLine
                If PrtGrd(PartLine, 52) = "X" Then
                    'change value in column 47 to vin or engno
                    If TempStr = "VIN" Then
                        If InStr(PrtGrd(PartLine, 47), "VIN") = 0 Then
                            PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "VIN^"
                        End If
                    Else
                        ' VW-group vehicles with no EngC always get "ENGNO^" appended, with no
                        ' duplicate check.
                        If InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", UCase(Me.ddCarList.Value)) > 0 And VrmC.EngC = String.Empty Then
                            PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "ENGNO^"
                        Else
                            ' Otherwise the tag is appended only when column 47 does not already
                            ' contain EngC. An empty EngC counts as found by InStr, so nothing is
                            ' added. An empty column 47 is set to "ENGNO^" outright.
                            If Trim(PrtGrd(PartLine, 47)) <> String.Empty Then
                                If InStr(PrtGrd(PartLine, 47), VrmC.EngC) = 0 Then
                                    PrtGrd(PartLine, 47) = PrtGrd(PartLine, 47) & "ENGNO^"
                                End If
                            Else
                                PrtGrd(PartLine, 47) = "ENGNO^"
                            End If
                        End If
                    End If
                End If
            Else
                ' EPS runs search SuppInfo again, but here each label counts only when its paired
                ' grid column is empty. A part line that gives no engine code for that heading is
                ' accepted with "X".
                If SYBEMEXCode = "EPS" Then
                    Found = False
                    SNo = -1
                    SNo = SuppInfo.Find(0, 0, PrtGrd(PartLine, Col - 7), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    If SNo >= 0 Then
                        For Row = 1 To SuppInfo.UpperBound(2)
                            'get client engine
                            If Trim(SuppInfo(SNo, Row)) <> String.Empty Then
                                If InStr("ENG CODE/SERIES", UCase(SuppInfo(SNo, Row))) > 0 AndAlso PrtGrd(PartLine, Row + 15) = String.Empty Then
                                    Found = True
                                    Exit For
                                End If
                                If InStr("ENG CODE", UCase(SuppInfo(SNo, Row))) > 0 AndAlso PrtGrd(PartLine, Row + 15) = String.Empty Then
                                    Found = True
                                    Exit For
                                End If
                                If InStr("ENGINE CODE", UCase(SuppInfo(SNo, Row))) > 0 AndAlso PrtGrd(PartLine, Row + 15) = String.Empty Then
                                    Found = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                    If Found = True Then
                        TempStr = Replace(TempStr, "ENGNO", String.Empty)
                        PrtGrd(PartLine, 52) = "X"
                    Else
                        ' An EPS vehicle with no derivable engine code is also accepted.
                        If Trim(EngineCode) = String.Empty Then
                            TempStr = Replace(TempStr, "ENGNO", String.Empty)
                            PrtGrd(PartLine, 52) = "X"
                            Found = True
                        End If
                    End If
                End If
                ' For codes other than EPS, Found still holds the SuppInfo result from after the
                ' scan, and a True result leaves column 52 as it is. Otherwise column 52 becomes
                ' "W" when column 56 holds a value, or "Z" when it is empty.
                If Found = False Then
                    PrtGrd(PartLine, 52) = "W"
                    If PrtGrd(PartLine, 56) = String.Empty Then
                        PrtGrd(PartLine, 52) = "Z"
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception is passed to E7000 together with this method's name.
            E7000(ModName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
