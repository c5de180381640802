' Classifies the body style of the vehicle in grid row Prw from the door plan text held on VrmC,
' checking each keyword against the body codes listed in column 45 of PrtGrd. A match marks column
' 53 with "X" and gives a body label and a numeric code. SearchSuppInfo is then asked about that
' label, and the outcome writes a caret-separated record into column 39, or 44 when RunLarge is
' set, and may append the label and code to columns 10 and 45. Column 53 ends as "X", "Z" or
' blank, after model and mode overrides at the end. Option Compare Text makes every InStr and
' string comparison here ignore case.
Option Compare Text
Imports XArrayDBObject
Imports C1.Win.C1FlexGrid
Imports System.Reflection
Imports System.Net.Mail
Imports System.Web.Mail
Imports Autocat.Regs_EAAS
Imports Autocat.GlobalEnumerators
Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Procedures"
#Region "Derivatives"
    ''' <summary>
    ''' Works only through form state: it reads and writes PrtGrd at row Prw and reads VrmC,
    ''' RunLarge and SYBEMEXCode, so Prw must already point at the row being classified before this
    ''' is called.
    ''' </summary>
    Private Sub BodyStyle()
        Dim SrcStr As String = String.Empty
        Dim Body As String = String.Empty
        Dim PreFix As String = String.Empty
        Dim SuppClass As String = String.Empty
        Dim BodySC As String = String.Empty
        Dim SearchSC As String = String.Empty
        ' Handed to SearchSuppInfo; its value once that call returns picks between the accept and
        ' reject branches.
        Dim ProcessFurther As Boolean = False
        Dim ActGrdIndex As Integer

        Try

            ' When cmbVrmLast is blank the row is left untouched, and even the final overrides
            ' below are skipped.
            If Trim(cmbVrmLast.Text) = String.Empty Then
                Return
            End If
            ' Target column for the result record, which also reads the columns six and seven to
            ' its left: 39 reads 33 and 32, while 44 reads 38 and 37.
            ActGrdIndex = 39
            If RunLarge Then ActGrdIndex = 44
            ' A blank door plan skips all matching, but the EPS, SANTA FE and RunLarge steps after
            ' this block still run.
            If Trim$(VrmC.DoorPlan) <> String.Empty Then
                SrcStr = UCase(VrmC.DoorPlan)

                ' Column 45 is tested by substring, so a code list holding 13 also satisfies the
                ' test for "3". A boolean And an InStr position gives a non-zero result
                ' only when both the text and the code are found. Every later match overwrites
                ' PreFix and Body, so the last matching test wins.
                If (InStr(SrcStr, "CAR DERIVED VAN") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    ' Any text containing CAR DERIVED VAN also contains VAN, so the broader VAN
                    ' test further down fires again for the same code 14.
                    PrtGrd(Prw, 53) = "X"
                    Body = "VAN"
                End If
                If (InStr(SrcStr, "COUPE") > 0 And InStr(PrtGrd(Prw, 45), "5")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "5"
                    Body = "COUPE"
                End If
                ' Only this test wraps the code list in commas, so 4 must be a whole entry: "4,5"
                ' becomes ",4,5," and matches, while "14," does not.
                If (InStr(SrcStr, "CONVERTIBLE") > 0 And InStr("," & PrtGrd(Prw, 45) & ",", ",4,")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "4"
                    Body = "CONV"
                End If
                If (InStr(SrcStr, "CREW CAB") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                If (InStr(SrcStr, "CREWBUS") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                End If
                If (InStr(SrcStr, "DAY CAB") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                ' DOUBLE CAB VAN text also passes this test and gets 9 first; the later DOUBLE CAB
                ' VAN test then replaces it with 14 when 14 is listed.
                If (InStr(SrcStr, "DOUBLE CAB") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                If (InStr(SrcStr, "DOUBLE CAB PICK UP") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                If (InStr(SrcStr, "DOUBLE CAB PICK-UP") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                If (InStr(SrcStr, "DOUBLE CAB VAN") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                    Body = "VAN"
                End If
                If (InStr(SrcStr, "DROPSIDE") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                If (InStr(SrcStr, "ESTATE") > 0 And InStr(PrtGrd(Prw, 45), "6")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "6"
                    Body = "ESTATE"
                End If
                If (InStr(SrcStr, "HATCHBACK") > 0 And InStr(PrtGrd(Prw, 45), "7")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "7"
                    Body = "HATCH"
                End If
                If (InStr(SrcStr, "KING CAB") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                If (InStr(SrcStr, "LIMOUSINE") > 0 And InStr(PrtGrd(Prw, 45), "11")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "11"
                End If
                If (InStr(SrcStr, "MICRO VAN") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                    Body = "VAN"
                End If
                If (InStr(SrcStr, "MINIBUS") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                End If
                If (InStr(SrcStr, "MOTORHOME") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                End If
                If (InStr(SrcStr, "MPV") > 0 And InStr(PrtGrd(Prw, 45), "8")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "8"
                End If
                If (InStr(SrcStr, "PANEL VAN") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                    Body = "VAN"
                End If
                If (InStr(SrcStr, "PICK-UP") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                If (InStr(SrcStr, "PICK UP") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                If (InStr(SrcStr, "SALOON") > 0 And InStr(PrtGrd(Prw, 45), "11")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "11"
                    Body = "SALOON"
                End If
                If (InStr(SrcStr, "TAXI") > 0 And InStr(PrtGrd(Prw, 45), "13")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "13"
                End If
                If (InStr(SrcStr, "TIPPER") > 0 And InStr(PrtGrd(Prw, 45), "9")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "9"
                End If
                ' Catch-all for any door plan with VAN anywhere, including every more specific van
                ' wording above, so those rows end here with 14 and VAN whenever column 45 lists
                ' 14.
                If (InStr(SrcStr, "VAN") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                    Body = "VAN"
                End If
                ' Accepts code 8 as well as 14 but still sets 14 and VAN; with only 8 listed, this
                ' is the one van test that can fire.
                If (InStr(SrcStr, "WINDOW VAN") > 0 And (InStr(PrtGrd(Prw, 45), "14") Or InStr(PrtGrd(Prw, 45), "8"))) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                    Body = "VAN"
                End If

                If (InStr(SrcStr, "ESTATE") > 0 And InStr(PrtGrd(Prw, 45), "3")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "6"
                    Body = "ESTATE"
                End If

                If (InStr(SrcStr, "CHASSIS CAB") > 0 And InStr(PrtGrd(Prw, 45), "14")) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "14"
                    Body = "VAN"
                End If
                ' Being the last test, it overrides any earlier match and sets the code to 2.
                If (InStr(SrcStr, "ATV") > 0 And (InStr(PrtGrd(Prw, 45), "2") Or InStr(PrtGrd(Prw, 45), "3"))) Then
                    PrtGrd(Prw, 53) = "X"
                    PreFix = "2"
                    Body = "ATV"
                End If
                ' Fallback when no test matched the listed codes: the label comes from the text
                ' alone, with no column 45 check and no X mark. Later tests win, so "ESTATE VAN"
                ' gives VAN and 14, and CONVERTIBLE gives the full word here rather than CONV.
                If Trim$(PrtGrd(Prw, 53)) = String.Empty Then
                    If InStr(SrcStr, "HATCHBACK") > 0 Then
                        Body = "HATCH"
                        PreFix = "7"
                    End If
                    If InStr(SrcStr, "ESTATE") > 0 Then
                        Body = "ESTATE"
                        PreFix = "6"
                    End If
                    If InStr(SrcStr, "COUPE") > 0 Then
                        Body = "COUPE"
                        PreFix = "5"
                    End If
                    If InStr(SrcStr, "SALOON") > 0 Then
                        Body = "SALOON"
                        PreFix = "11"
                    End If
                    If InStr(SrcStr, "VAN") > 0 Then
                        Body = "VAN"
                        PreFix = "14"
                    End If
                    If InStr(SrcStr, "CONVERTIBLE") > 0 Then
                        Body = "CONVERTIBLE"
                        PreFix = "4"
                    End If
                End If

                ' Rows with no listed codes take this branch; rows with codes take the Else
                ' branch, which only acts when a label was found.
                If Trim(PrtGrd(Prw, 45)) = String.Empty Then
                    ProcessFurther = False
                    ' Applies only when the target column is still blank and no label was found;
                    ' SearchSuppInfo then gets an empty search text, and a positive outcome writes
                    ' a record led by X^Z^.
                    If Trim(PrtGrd(Prw, ActGrdIndex)) = String.Empty And Trim(Body) = String.Empty Then
                        BodySC = "BODY"
                        SearchSC = Trim(Body)
                        SearchSuppInfo(SearchSC, BodySC, ActGrdIndex, ProcessFurther)
                        If ProcessFurther Then
                            ' Record layout: column ActGrdIndex-6, column 7, column ActGrdIndex-7
                            ' joined to column 3 with no caret between them, SuppClass, column 4
                            ' and the row number. With ActGrdIndex 39 the parts come from columns
                            ' 33, 7, 32 plus 3, and 4.
                            PrtGrd(Prw, ActGrdIndex) = "X" & "^" & "Z" & "^" & PrtGrd(Prw, ActGrdIndex - 6) & "^" & PrtGrd(Prw, 7) & "^" & PrtGrd(Prw, ActGrdIndex - 7) & PrtGrd(Prw, 3) & "^" & SuppClass & "^" & PrtGrd(Prw, 4) & "^" & Prw
                            PrtGrd(Prw, 53) = "X"
                        End If
                    End If
                    If Trim(PrtGrd(Prw, 53)) = String.Empty Then
                        If Trim(Body) <> String.Empty Then
                            ' Second chance: if column 1 contains the label, the row is accepted
                            ' without consulting SearchSuppInfo.
                            If InStr(UCase(PrtGrd(Prw, 1)), Trim(Body)) > 0 Then
                                ProcessFurther = True
                                PrtGrd(Prw, 53) = "X"
                                PrtGrd(Prw, ActGrdIndex) = PrtGrd(Prw, ActGrdIndex - 6) & "^" & PrtGrd(Prw, 7) & "^" & PrtGrd(Prw, ActGrdIndex - 7) & PrtGrd(Prw, 3) & "^" & SuppClass & "^" & PrtGrd(Prw, 4) & "^" & Prw
                            End If
                        End If

                    Else
                        ' Column 53 was already set, so the label lookup below starts from an
                        ' accepted state.
                        ProcessFurther = True

                    End If
                    If Trim(Body) <> String.Empty Then
                        BodySC = "BODY"
                        SearchSC = Trim(Body)
                        SearchSuppInfo(SearchSC, BodySC, ActGrdIndex, ProcessFurther)
                        If ProcessFurther Then
                            PrtGrd(Prw, ActGrdIndex) = PrtGrd(Prw, ActGrdIndex - 6) & "^" & PrtGrd(Prw, 7) & "^" & PrtGrd(Prw, ActGrdIndex - 7) & PrtGrd(Prw, 3) & "^" & SuppClass & "^" & PrtGrd(Prw, 4) & "^" & Prw
                            PrtGrd(Prw, 53) = "X"
                            ' Records a new body only once: if the first three letters of the
                            ' label are missing from column 10, the first three characters of
                            ' Capitalise(Body) go into column 10 and the code into column 45, each
                            ' followed by a comma; ESTATE, for example, appends "6," to column 45.
                            If InStr(UCase(PrtGrd(Prw, 10)), Strings.Left(UCase(Body), 3)) = 0 Then
                                PrtGrd(Prw, 10) = PrtGrd(Prw, 10) & Strings.Left(Capitalise(Body), 3) & ","
                                PrtGrd(Prw, 45) = PrtGrd(Prw, 45) & PreFix & ","
                            End If
                        Else
                            ' On a lookup rejection the record is still written so the row keeps
                            ' its details, but it is marked Z.
                            PrtGrd(Prw, ActGrdIndex) = PrtGrd(Prw, ActGrdIndex - 6) & "^" & PrtGrd(Prw, 7) & "^" & PrtGrd(Prw, ActGrdIndex - 7) & PrtGrd(Prw, 3) & "^" & SuppClass & "^" & PrtGrd(Prw, 4) & "^" & Prw
                            PrtGrd(Prw, 53) = "Z"
                        End If
                    End If
                Else
                    ' Column 45 is already non-blank in this branch, so the test that matters is
                    ' that a label was found.
                    If Trim(Body) <> String.Empty And PrtGrd(Prw, 45) <> String.Empty Then
                        BodySC = "BODY"
                        SearchSC = Trim(Body)
                        SearchSuppInfo(SearchSC, BodySC, ActGrdIndex, ProcessFurther)
                        If ProcessFurther Then
                            PrtGrd(Prw, ActGrdIndex) = PrtGrd(Prw, ActGrdIndex - 6) & "^" & PrtGrd(Prw, 7) & "^" & PrtGrd(Prw, ActGrdIndex - 7) & PrtGrd(Prw, 3) & "^" & SuppClass & "^" & PrtGrd(Prw, 4) & "^" & Prw
                            PrtGrd(Prw, 53) = "X"
                            If InStr(UCase(PrtGrd(Prw, 10)), Strings.Left(UCase(Body), 3)) = 0 Then
                                PrtGrd(Prw, 10) = PrtGrd(Prw, 10) & Strings.Left(Capitalise(Body), 3) & ","
                                PrtGrd(Prw, 45) = PrtGrd(Prw, 45) & PreFix & ","
                            End If
                        Else
                            ' Rejects only when the code is absent from column 45. The empty test
                            ' is needed because InStr with an empty search string returns 1 for
                            ' non-empty text. The substring match also counts "4" as present
                            ' inside "14".
                            If InStr(PrtGrd(Prw, 45), PreFix) = 0 Or PreFix = String.Empty Then
                                PrtGrd(Prw, ActGrdIndex) = PrtGrd(Prw, ActGrdIndex - 6) & "^" & PrtGrd(Prw, 7) & "^" & PrtGrd(Prw, ActGrdIndex - 7) & PrtGrd(Prw, 3) & "^" & SuppClass & "^" & PrtGrd(Prw, 4) & "^" & Prw
                                PrtGrd(Prw, 53) = "Z"
                            End If
                        End If
                    End If
                End If


                If Trim(PrtGrd(Prw, 53)) = "X" Then
                    ProcessFurther = True
                End If
            End If

            ' Under EPS, a rejection on a row with no listed codes is cleared back to blank.
            If SYBEMEXCode = "EPS" Then
                If PrtGrd(Prw, 53) = "Z" Then
                    If PrtGrd(Prw, 45) = String.Empty Then
                        PrtGrd(Prw, 53) = String.Empty
                    End If
                End If
            End If


            ' Model override: this model is marked Z whatever the door plan produced.
            If UCase(Trim(VrmC.SYBEMEXModel)) = "SANTA FE" Then
                ProcessFurther = False
                PrtGrd(Prw, 53) = "Z"
            End If

            If PrtGrd(Prw, 53) = "X" Then
                ' Adds the Door Plan tag to column 47 once, ending with a caret, so repeated calls
                ' on the row do not duplicate it.
                If InStr(PrtGrd(Prw, 47), "Door Plan") = 0 Then
                    PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "Door Plan" & "^"
                End If

            End If
            ' Outside RunLarge every row ends marked Z, so an X result survives only in large
            ' runs; the record and the Door Plan tag written above remain.
            If Not RunLarge Then PrtGrd(Prw, 53) = "Z"
        Catch ex As Exception
            ' Errors go to E7000 with ModuleName joined to this method's name, and the grid keeps
            ' whatever was written before the failure.
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region


#End Region


End Class
End Namespace
