' Classifies the current vehicle's body style from its door-plan text and records the result in
' one row of PrtGrd. BodyStyle matches keywords in VrmC.DoorPlan against the door codes listed in
' column 45 to pick a level and door code. It then calls SearchSuppInfo to confirm that level and
' writes a caret-joined record into the door-options column. Column 53 carries the outcome: "X"
' for a match, "Z" for a level written without a match, blank for nothing found. Later steps can
' still override that mark, ending with a forced "Z" when RunLarge is off.
Option Compare Text

Imports System.Math
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports System.Web.Services.Protocols

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm


#Region " Autocat2 Code "

#Region "Momento memento mori - 4000 series"

#Region "Print Macros"

#End Region

#Region "Spec Level Code - 3000 series"

#End Region

#End Region

#Region "Build Body4 - 4000 series"

    ''' <summary>
    ''' Runs in a fixed order: keyword tests, a keyword-only fallback, the SuppInfo lookups, then
    ''' model- and mode-specific overrides of column 53. Each stage reads what the earlier one left
    ''' in Level, DoorCode and columns 45 and 53, so moving a block changes the result. Any
    ''' exception goes to E7000, and the row keeps whatever was written before it.
    ''' </summary>
    Private Sub BodyStyle()
        Dim e As Object
        Dim Message As Object
        Try

            Dim FindBody As String = String.Empty
            Dim Level As String = String.Empty
            Dim CapLevel As String = String.Empty
            Dim FromBodyM As String = String.Empty
            Dim FileNo As String = String.Empty
            Dim DoorCode As String = String.Empty
            Dim DoorsOpt As Integer
            Dim Found As Boolean = False

            ' Nothing happens when Globals.field(…, "-", 1) on the VRM combo text is blank; no
            ' grid cell is touched.
            If Trim(Trim(Globals.field(cmbVrm.Text, "-", 1))) = String.Empty Then Exit Sub

            ' DoorsOpt picks the output column: 39 normally, 44 when Globals.RunLarge is set. The
            ' records built below also read DoorsOpt - 6 and DoorsOpt - 7, that is columns 33 and
            ' 32, or 38 and 37.
            DoorsOpt = 39
            If Globals.RunLarge = True Then DoorsOpt = 44


            ' A blank door plan skips all matching, so column 53 is then decided only by the
            ' overrides at the end.
            If Trim(VrmC.DoorPlan) <> String.Empty Then
                FindBody = UCase(VrmC.DoorPlan)
                ' These tests do not stop at the first hit. Every matching test runs, and later
                ' ones overwrite DoorCode and Level, so order decides the result. For example,
                ' "DOUBLE CAB VAN" with 14 in column 45 passes DOUBLE CAB (9), then DOUBLE CAB VAN
                ' and VAN (14, VAN). Column 45 is tested code by code, so a list holding "14,"
                ' passes only the "14" tests.
                If InStr(FindBody, "CAR DERIVED VAN", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    ' The two-digit codes 14, 11 and 13 are tested as plain substrings of column
                    ' 45. The single digits are wrapped in commas, so ",5," matches the entry 5
                    ' but not 15. This first test sets Level but leaves DoorCode unchanged, so
                    ' DoorCode stays empty unless a later test fills it.
                    PrtGrd(e, 53) = "X"
                    Level = "VAN"
                End If
                If InStr(FindBody, "COUPE", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",5,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "5"
                    Level = "COUPE"
                End If
                If InStr(FindBody, "CONVERTIBLE", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",4,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "4"
                    Level = "CONV"
                End If
                If InStr(FindBody, "CREW CAB", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "CREWBUS", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                End If
                If InStr(FindBody, "DAY CAB", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "DOUBLE CAB", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "DOUBLE CAB PICK UP", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "DOUBLE CAB PICK-UP", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "DOUBLE CAB VAN", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                    Level = "VAN"
                End If
                If InStr(FindBody, "DROPSIDE", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "ESTATE", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",6,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "6"
                    Level = "ESTATE"
                End If
                If InStr(FindBody, "HATCHBACK", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",7,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "7"
                    Level = "HATCH"
                End If
                If InStr(FindBody, "KING CAB", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "LIMOUSINE", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "11", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "11"
                End If
                If InStr(FindBody, "MICRO VAN", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                    Level = "VAN"
                End If
                If InStr(FindBody, "MINIBUS", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                End If
                If InStr(FindBody, "MOTORHOME", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                End If
                If InStr(FindBody, "MPV", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",8,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "8"
                End If
                If InStr(FindBody, "PANEL VAN", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                    Level = "VAN"
                End If
                If InStr(FindBody, "PICK-UP", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "PICK UP", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "SALOON", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "11", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "11"
                    Level = "SALOON"
                End If
                If InStr(FindBody, "TAXI", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "13", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "13"
                End If
                If InStr(FindBody, "TIPPER", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",9,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "9"
                End If
                If InStr(FindBody, "VAN", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                    Level = "VAN"
                End If
                ' WINDOW VAN accepts either 14 anywhere in column 45 or the whole entry 8, and
                ' both give door code 14.
                If InStr(FindBody, "WINDOW VAN", vbTextCompare) > 0 And
                  (InStr(PrtGrd(e, 45), "14", vbTextCompare) Or
                   InStr("," & PrtGrd(e, 45) & ",", ",8,", vbTextCompare)) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                    Level = "VAN"
                End If
                ' This second ESTATE test accepts code 3 in column 45 but still records door code
                ' 6, so "ESTATE" with column 45 "3," yields ESTATE and 6.
                If InStr(FindBody, "ESTATE", vbTextCompare) > 0 And
                   InStr("," & PrtGrd(e, 45) & ",", ",3,", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "6"
                    Level = "ESTATE"
                End If
                If InStr(FindBody, "CHASSIS CAB", vbTextCompare) > 0 And
                   InStr(PrtGrd(e, 45), "14", vbTextCompare) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "14"
                    Level = "VAN"
                End If
                ' ATV accepts the entries 2 or 3, and either one records door code 2.
                If InStr(FindBody, "ATV", vbTextCompare) > 0 And
                        (InStr("," & PrtGrd(e, 45) & ",", ",2,", vbTextCompare) Or
                        InStr("," & PrtGrd(e, 45) & ",", ",3,", vbTextCompare)) Then
                    PrtGrd(e, 53) = "X"
                    DoorCode = "2"
                    Level = "ATV"
                End If
                ' Reached only when no test above marked column 53, typically because column 45
                ' lacked the matching code. Here Level and DoorCode come from the body text alone,
                ' and later hits still win, so "ESTATE VAN" ends as VAN with 14. This path sets
                ' Level to "CONVERTIBLE" rather than "CONV", which matters for the column 1 text
                ' search below.
                If Trim(PrtGrd(e, 53)) = String.Empty Then   'try search again
                    'look for saloon estate or hatch
                    If InStr(FindBody, "HATCHBACK", vbTextCompare) > 0 Then
                        Level = "HATCH"
                        DoorCode = "7"
                    End If
                    If InStr(FindBody, "ESTATE", vbTextCompare) > 0 Then
                        Level = "ESTATE"
                        DoorCode = "6"
                    End If
                    If InStr(FindBody, "COUPE", vbTextCompare) > 0 Then
                        Level = "COUPE"
                        DoorCode = "5"
                    End If
                    If InStr(FindBody, "SALOON", vbTextCompare) > 0 Then
                        Level = "SALOON"
                        DoorCode = "11"
                    End If
                    If InStr(FindBody, "VAN", vbTextCompare) > 0 Then
                        Level = "VAN"
                        DoorCode = "14"
                    End If
                    If InStr(FindBody, "CONVERTIBLE", vbTextCompare) > 0 Then
                        Level = "CONVERTIBLE"
                        DoorCode = "4"
                    End If
                End If


                ' With column 45 empty, no door codes are known for the row, so the level is
                ' confirmed by lookups rather than by the codes.
                If Trim(PrtGrd(e, 45)) = String.Empty Then
                    ' Found is cleared so that a True from earlier in the method cannot leak into
                    ' the checks below.
                    Found = False
                    ' A lookup with an empty level runs only when both the door-options cell and
                    ' Level are empty.
                    If Trim(PrtGrd(e, DoorsOpt)) = String.Empty And Trim(Level) = String.Empty Then
                        FromBodyM = "BODY"
                        CapLevel = Trim(Level)
                        SearchSuppInfo(CapLevel, FromBodyM, DoorsOpt, Found)
                        If Found = True Then
                            ' Fields are joined with "^", and only this branch prefixes "X^Z^".
                            ' Columns DoorsOpt - 7 and 3 are joined with no separator between
                            ' them, and e closes the record.
                            PrtGrd(e, DoorsOpt) =
                                        "X^" & "Z^" & PrtGrd(e, DoorsOpt - 6) & "^" &
                                        PrtGrd(e, 7) &
                                        "^" & PrtGrd(e, DoorsOpt - 7) & PrtGrd(e, 3) & "^" & FileNo & "^" & PrtGrd(e, 4) & "^" & e
                            PrtGrd(e, 53) = "X"
                        End If
                    End If
                    ' This is a second chance when the lookup did not mark the row. The row counts
                    ' as found if its column 1 text contains Level, e.g. Level "HATCH" against
                    ' "1.6 HATCHBACK".
                    If Trim(PrtGrd(e, 53)) = String.Empty Then
                        If Trim(Level) <> String.Empty Then
                            If InStr(UCase(PrtGrd(e, 1)), Trim(Level), vbTextCompare) > 0 Then
                                Found = True
                                PrtGrd(e, 53) = "X"
                                PrtGrd(e, DoorsOpt) =
                                            PrtGrd(e, DoorsOpt - 6) & "^" &
                                            PrtGrd(e, 7) &
                                            "^" & PrtGrd(e, DoorsOpt - 7) & PrtGrd(e, 3) & "^" & FileNo & "^" & PrtGrd(e, 4) & "^" & e

                            End If
                        End If
                    Else
                        ' Column 53 was already marked, either before this method or by the lookup
                        ' above.
                        Found = True
                    End If
                    ' Runs whenever Level is set, even after the steps above marked the row. Its
                    ' outcome overwrites the door-options cell and column 53, so a failed lookup
                    ' turns an earlier "X" into "Z".
                    If Trim(Level) <> String.Empty Then
                        FromBodyM = "BODY"
                        CapLevel = Trim(Level)
                        SearchSuppInfo(CapLevel, FromBodyM, DoorsOpt, Found)
                        If Found = True Then
                            PrtGrd(e, DoorsOpt) =
                                        PrtGrd(e, DoorsOpt - 6) & "^" &
                                        PrtGrd(e, 7) &
                                        "^" & PrtGrd(e, DoorsOpt - 7) & PrtGrd(e, 3) & "^" & FileNo & "^" & PrtGrd(e, 4) & "^" &
                                        e
                            PrtGrd(e, 53) = "X"

                            ' Adds the level and its door code to columns 10 and 45 only when
                            ' column 10 lacks the level's first three letters. For HATCH, "HAT" is
                            ' sought; if absent, the first three letters of
                            ' Globals.Capitalise("HATCH") and "7," are appended. A second call
                            ' then finds "HAT" and adds nothing.
                            If InStr(UCase(PrtGrd(e, 10)), Strings.Left(UCase(Level), 3), vbTextCompare) = 0 Then
                                PrtGrd(e, 10) = PrtGrd(e, 10) & Strings.Left(Globals.Capitalise(Level), 3) & ","
                                PrtGrd(e, 45) = PrtGrd(e, 45) & DoorCode & ","
                            End If
                        Else
                            'no suppinfo match,output level anyway with Z
                            PrtGrd(e, DoorsOpt) =
                                        PrtGrd(e, DoorsOpt - 6) & "^" &
                                        PrtGrd(e, 7) &
                                        "^" & PrtGrd(e, DoorsOpt - 7) & PrtGrd(e, 3) & "^" & FileNo & "^" & PrtGrd(e, 4) & "^" &
                                        e
                            PrtGrd(e, 53) = "Z"
                        End If
                    End If
                ElseIf Trim(Level) <> String.Empty And PrtGrd(e, 45) <> String.Empty Then
                    FromBodyM = "BODY"
                    CapLevel = Trim(Level)
                    SearchSuppInfo(CapLevel, FromBodyM, DoorsOpt, Found)
                    If Found = True Then
                        PrtGrd(e, DoorsOpt) =
                                    PrtGrd(e, DoorsOpt - 6) & "^" &
                                    PrtGrd(e, 7) &
                                    "^" & PrtGrd(e, DoorsOpt - 7) & PrtGrd(e, 3) & "^" & FileNo & "^" & PrtGrd(e, 4) & "^" &
                                    e
                        PrtGrd(e, 53) = "X"

                        If InStr(UCase(PrtGrd(e, 10)), Strings.Left(UCase(Level), 3), vbTextCompare) = 0 Then
                            PrtGrd(e, 10) = PrtGrd(e, 10) & Strings.Left(Globals.Capitalise(Level), 3) & ","
                            PrtGrd(e, 45) = PrtGrd(e, 45) & DoorCode & ","
                        End If
                    ElseIf InStr(PrtGrd(e, 45), DoorCode, vbTextCompare) = 0 Or DoorCode = String.Empty Then
                        PrtGrd(e, DoorsOpt) =
                                        PrtGrd(e, DoorsOpt - 6) & "^" &
                                        PrtGrd(e, 7) &
                                        "^" & PrtGrd(e, DoorsOpt - 7) & PrtGrd(e, 3) & "^" & FileNo & "^" & PrtGrd(e, 4) & "^" & e
                        PrtGrd(e, 53) = "Z"
                    End If
                End If


                If Trim(PrtGrd(e, 53)) = "X" Then Found = True
            End If

            ' Under Option Compare Text this equality ignores case. For EPS, a "Z" with no door
            ' codes in column 45 is cleared to blank.
            If SYBEMEXCode = "EPS" Then
                If PrtGrd(e, 53) = "Z" And PrtGrd(e, 45) = String.Empty Then
                    PrtGrd(e, 53) = String.Empty
                End If
            End If

            ' A Santa Fe model ends as "Z" whatever the matching decided, so the door-plan tag
            ' below is not added.
            If UCase(Trim(VrmC.SYBEMEXModel)) = "SANTA FE" Then
                Found = False
                PrtGrd(e, 53) = "Z"
            End If


            ' Appends the "Door Plan^" tag to column 47 once; the substring check keeps repeat
            ' runs from adding it twice.
            If PrtGrd(e, 53) = "X" Then
                If InStr(PrtGrd(e, 47), "Door Plan") = 0 Then
                    PrtGrd(e, 47) = PrtGrd(e, 47) & "Door Plan^"
                End If
            End If


            ' This is the last override: with RunLarge False the row ends as "Z", even though the
            ' tag above may already have been added.
            If RunLarge = False Then PrtGrd(e, 53) = "Z"

        Catch eC3Aa As Exception

            ' E7000 receives Message with the method name appended, together with the caught
            ' exception.
            E7000(Message & System.Reflection.MethodBase.GetCurrentMethod().Name, eC3Aa, "", False)

        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
