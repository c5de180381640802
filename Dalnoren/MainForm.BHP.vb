' Scores the PrtGrd row at Prw against the current vehicle held in VrmC and VrmDets. Results are
' flags in column 54 (power), 50 (valve count) and 51 (capacity), plus '^'-terminated tags
' appended to column 47. It first finds the row's supplier in SuppInfo, fetching extra supplier
' rows as XML from the remote service when that supplier is absent. It then finds the first column
' of that supplier's row that mentions BHP, which points to the PrtGrd column holding power
' figures. The valve, capacity, BMW, INDVAL, IDENT and MARK checks run only when RunLarge is set.
' Option Compare Text makes every InStr, = and Select Case string test here case-insensitive.
Option Compare Text
Option Explicit On

Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Classic

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works entirely through form-level state. It returns without touching any flag when the APLL
    ''' checks fail, when cmbVrmLast is blank, or when the vehicle has no power, kW or capacity
    ''' figure.
    ''' </summary>
    Private Sub BHP()
        Try
            Dim X As Integer

            Dim i1 As Integer
            Dim buff As String
            ' For the APLL code a registration must be chosen and VrmDets(5,0) must contain a
            ' hyphen before any matching is tried.
            If SYBEMEXCode = "APLL" Then
                If Trim(cmbVrmLast.Text) = String.Empty Then Exit Sub
                If InStr(VrmDets(5, 0), "-") = 0 Then Exit Sub
            End If
            ' VrmSt shifts by five in the large layout, so the supplier key is read from PrtGrd
            ' column 32, or 37 when RunLarge is set.
            Dim VrmSt As Integer = 39
            If RunLarge Then VrmSt = 44
            Dim B1 As Integer, B2 As Integer, yrMax As Integer
            B1 = -1
            B2 = -1
            ' B2 is the SuppInfo row whose column 0 equals this row's supplier key, or negative
            ' when none does.
            B2 = SuppInfo.Find(0, 0, PrtGrd(Prw, VrmSt - 7))
            ' Only when the supplier is unknown is each comma-separated code in OtherSec queried
            ' in turn. Every AC element returned becomes a new SuppInfo row, with its
            ' '^'-separated pieces filling columns 0 upward. A failed fetch only records VRMErr
            ' and moves on to the next code.
            If Trim(OtherSec) <> String.Empty And B2 < 0 Then
                For X = 1 To field_max(OtherSec, ",")
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" &
                             Enc.Encr(Password, False) & "&MAMc=" & field(OtherSec, ",", CInt(Val(X))) & "&V=47"
                    Dim xdoc As XmlDocument
                    xdoc = New XmlDocument()
                    Dim Perr As String = String.Empty
                    If GetRemoteXML(XmlUrl, xdoc, Perr) Then
                        If xdoc.ChildNodes(1).ChildNodes.Count > 0 Then
                            Dim Xa, i As Integer
                            Dim NodeList As XmlNodeList = xdoc.GetElementsByTagName("AC")
                            For Xa = 0 To NodeList.Count - 1
                                ' i is one past the current last row, so each AC element adds one
                                ' row of 23 columns.
                                i = SuppInfo.UpperBound(1) + 1
                                SuppInfo.ReDim(0, i, 0, 22)
                                For i1 = 1 To field_max(NodeList.Item(Xa).InnerText, "^")
                                    SuppInfo(i, i1 - 1) = field(NodeList.Item(Xa).InnerText, "^", i1)
                                Next
                            Next
                        End If
                    Else
                        VRMErr = "Parse error = " & Perr
                    End If
                Next
                ' Repeats the search over the enlarged table; B2 stays negative if no fetched row
                ' matches either.
                B2 = SuppInfo.Find(0, 0, PrtGrd(Prw, VrmSt - 7))
            End If


            If B2 >= 0 Then
                ' B1 becomes the first column from 1 on whose value for this supplier contains
                ' BHP. Column 0 is skipped because it holds the key.
                For l As Integer = 1 To SuppInfo.UpperBound(2)
                    If InStr(UCase(SuppInfo(B2, l)), "BHP") > 0 Then
                        B1 = l
                        Exit For
                    End If
                Next
            End If

            If Trim(cmbVrmLast.Text) = String.Empty Then Exit Sub
            ' All four are Strings, so the 0 assignments store "0" and later Val calls turn them
            ' back into numbers.
            Dim Spc2, BHP, KWs, ES1 As String
            Dim OK1 As Boolean = False
            BHP = 0
            KWs = 0
            ES1 = 0
            Spc2 = String.Empty
            ' Only the whole-number part before the decimal point is kept, so "150.7" gives 150.
            If Trim(VrmC.BHP) <> String.Empty Then BHP = Val(field(VrmC.BHP, ".", 1))
            If Trim(VrmC.KW) <> String.Empty Then KWs = Val(VrmC.KW)
            If Trim(VrmC.OrEngSize) <> String.Empty Then ES1 = Val(VrmC.OrEngSize)
            If Val(BHP) = "0" And Val(KWs) = "0" And Val(ES1) = "0" Then Exit Sub

            yrMax = 10
            If RunLarge Then yrMax = 15

            ' BHP is never empty here, since it is at least "0", so B1 alone decides whether the
            ' power check runs.
            If B1 >= 0 And BHP <> String.Empty Then
                ' Tolerance is 3 percent each way. For BHP 100, PCnt is 3 and the upper bound
                ' formats to 103. List values must then lie in (97, 103], while the final
                ' single-value test accepts [97, 103].
                Dim PCnt As Integer = CInt(3 * Val(BHP) / 100)
                ' Power figures sit yrMax columns to the right of the BHP column found in
                ' SuppInfo. Brackets are stripped so "(98)" reads as 98.
                Spc2 = PrtGrd(Prw, B1 + yrMax)

                If InStr(PrtGrd(Prw, B1 + yrMax), "(") > 0 Then
                    Spc2 = Replace(PrtGrd(Prw, B1 + yrMax), "(", String.Empty, 1, -1, CompareMethod.Text)
                    Spc2 = Replace(Spc2, ")", String.Empty, 1, -1, CompareMethod.Text)
                End If

                Dim Spc3 As String = Spc2
                ' A comma list is split from the bracket-free copy, and the first value inside the
                ' band sets OK1. Spc2 is left holding the last value examined.
                If InStr(PrtGrd(Prw, B1 + yrMax), ",") > 0 Then
                    For X = 1 To field_max(Spc3, ",")
                        Spc2 = field(Spc3, ",", CInt(Val(X)))
                        If Val(Spc2) > Val(BHP) - PCnt And Val(Spc2) <= Format(Val(BHP) + 3 * Val(BHP) / 100, "0") Then
                            OK1 = True
                            Exit For
                        End If
                    Next
                End If

                ' A semicolon list is split from the raw cell rather than the bracket-free copy.
                If InStr(PrtGrd(Prw, B1 + yrMax), ";") > 0 Then
                    For X = 1 To field_max(PrtGrd(Prw, B1 + yrMax), ";")
                        Spc2 = field(PrtGrd(Prw, B1 + yrMax), ";", CInt(Val(X)))
                        If Val(Spc2) > Val(BHP) - PCnt And Val(Spc2) <= Format(Val(BHP) + 3 * Val(BHP) / 100, "0") Then
                            OK1 = True
                            Exit For
                        End If
                    Next
                End If

                ' Handles a single-value cell. With a list it rechecks whichever piece Spc2 last
                ' held, so it can set OK1 but never clears it.
                If Val(Spc2) >= Val(BHP) - PCnt And Val(Spc2) <= Format(Val(BHP) + 3 * Val(BHP) / 100, "0") Then
                    OK1 = True
                End If
            End If

            ' Column 54 gets X on a power match. Otherwise it gets Z, or blank for UPART codes;
            ' this includes the case where no BHP column was found.
            If B1 >= 0 And OK1 Then
                If OK1 Then
                    PrtGrd(Prw, 54) = "X"
                    ' Each tag is added at most once here; column 47 builds up as a '^'-terminated
                    ' list of what matched.
                    If InStr(PrtGrd(Prw, 47), "bhp") = 0 Then
                        PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "bhp^"
                    End If
                End If
            Else
                PrtGrd(Prw, 54) = String.Empty
                PrtGrd(Prw, 54) = "Z"
                If Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "UPART" Then PrtGrd(Prw, 54) = String.Empty
            End If

            If RunLarge Then
                ' Each entry carries a leading space and the description is searched with a space
                ' prefixed. So " 6V" matches "2.0 6V" but not "2.0 16V".
                buff = " 4V^ 6V^ 8V^ 9V^ 10V^ 12V^ 16V^ 18V^ 20V^ 24V^ 30V^ 32V^ 36V^ 40V^ 48V^ 60V^"
                ' Column 50 starts as Z when the row states a valve count and Y when it does not;
                ' a later match turns it into X.
                If PrtGrd(Prw, 14) <> String.Empty Then
                    PrtGrd(Prw, 50) = "Z"
                Else
                    PrtGrd(Prw, 50) = "Y"
                End If
                Dim B3 As Integer

                For B1 = 1 To field_max(buff, "^")
                    If Trim(field(buff, "^", B1)) <> String.Empty AndAlso InStr(" " & UCase(VrmDets(1, 0)), field(buff, "^", B1)) > 0 Then

                        ' Several counts joined by commas or plus signs are split both ways. Any
                        ' piece plus "V" that equals the valve entry found in the description
                        ' marks a match, so "16+24" matches a 24V description.
                        If InStr(PrtGrd(Prw, 14), ",") > 0 Or InStr(PrtGrd(Prw, 14), "+") > 0 Then
                            For B2 = 1 To field_max(PrtGrd(Prw, 14), ",")
                                If field(PrtGrd(Prw, 14), ",", B2) & "V" = Trim(field(buff, "^", B1)) Then
                                    PrtGrd(Prw, 50) = "X"
                                    If InStr(PrtGrd(Prw, 47), "valve") = 0 Then
                                        PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "valve^"
                                    End If
                                End If

                            Next
                            For B3 = 1 To field_max(PrtGrd(Prw, 14), "+")
                                If field(PrtGrd(Prw, 14), "+", B3) & "V" = Trim(field(buff, "^", B1)) Then
                                    PrtGrd(Prw, 50) = "X"
                                    If InStr(PrtGrd(Prw, 47), "valve") = 0 Then
                                        PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "valve^"
                                    End If
                                End If
                            Next
                        Else
                            If PrtGrd(Prw, 14) & "V" = Trim(field(buff, "^", B1)) Then
                                PrtGrd(Prw, 50) = "X"
                                If InStr(PrtGrd(Prw, 47), "valve") = 0 Then
                                    PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "valve^"
                                End If
                            Else
                                ' A single count that disagrees with the description's valve
                                ' figure sets Z whenever column 14 is not blank.
                                If Trim(PrtGrd(Prw, 14)) <> String.Empty Then
                                    PrtGrd(Prw, 50) = "Z"
                                End If
                            End If
                        End If
                    End If
                Next
                ' Descriptions naming V6, V8, V12 or VV clear the valve flag, whatever was set
                ' above.
                If InStr(UCase(VrmDets(1, 0)), "V6") > 0 Then PrtGrd(Prw, 50) = String.Empty
                If InStr(UCase(VrmDets(1, 0)), "V8") > 0 Then PrtGrd(Prw, 50) = String.Empty
                If InStr(UCase(VrmDets(1, 0)), "V12") > 0 Then PrtGrd(Prw, 50) = String.Empty
                If InStr(UCase(VrmDets(1, 0)), "VV") > 0 Then PrtGrd(Prw, 50) = String.Empty
                ' Capacities are compared as text, so a column 11 of "1998.0" does not equal an
                ' ES1 of "1998". Column 51 is set only when the cc tag is first added.
                If Val(ES1) > 0 And Val(PrtGrd(Prw, 11)) > 0 Then
                    If PrtGrd(Prw, 11) = ES1 Then
                        If InStr(PrtGrd(Prw, 47), "cc") = 0 Then
                            PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "cc^"
                            PrtGrd(Prw, 51) = "X"
                        End If
                    End If
                End If

                If UCase(cmbMake.Text) = "BMW" Then
                    ' ES1 is reused for the model's second " (" piece, such as "E90)" from "320i
                    ' (E90)". It is looked for in the description first as it is, then without
                    ' brackets.
                    ES1 = Trim(field(VrmC.Model, " (", 2))
                    If Trim(ES1) <> String.Empty Then
                        If InStr(UCase(PrtGrd(Prw, 1)), ES1) > 0 Then
                            PrtGrd(Prw, 50) = "X"
                            If InStr(PrtGrd(Prw, 47), "valve") = 0 Then
                                PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "valve^"
                            End If
                        Else
                            ES1 = Replace(ES1, "(", String.Empty, 1, -1, CompareMethod.Text)
                            ES1 = Replace(ES1, ")", String.Empty, 1, -1, CompareMethod.Text)
                            If InStr(UCase(PrtGrd(Prw, 1)), ES1) > 0 Then
                                PrtGrd(Prw, 50) = "X"
                                If InStr(PrtGrd(Prw, 47), "valve") = 0 Then
                                    PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "valve^"
                                End If
                            End If
                        End If
                    End If
                End If


                ' The INDVAL tag depends only on the setting and on VrmC.IndVal being present, not
                ' on the row's contents.
                If UseIndVal <> 0 Then
                    If VrmC.IndVal <> String.Empty Then
                        If InStr(PrtGrd(Prw, 47), "INDVAL") = 0 Then PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "INDVAL^"
                    End If
                End If

                ' IDENT is appended whenever the description lacks "(" followed by Ident1.
                If Trim(VrmC.Ident1) <> String.Empty Then
                    If InStr(PrtGrd(Prw, 1), "(" & VrmC.Ident1) = 0 Then
                        PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "IDENT^"
                    End If
                End If

                ' Both sides are normalised before mark numbers are compared. Ident1 "(MK 2)"
                ' yields "2", and a description ending "MARK II" yields "II", mapped to "2", so
                ' MARK is appended.
                If InStr(UCase(VrmC.Ident1), "(MK") > 0 Then
                    Dim QYrTemp As String = UCase(VrmC.Ident1)
                    Dim QMark As String = Trim(Replace(Mid(UCase(QYrTemp), InStr(UCase(QYrTemp), "(MK"), Len(QYrTemp)), "(MK",
                                                       String.Empty, 1, -1, CompareMethod.Text))
                    QMark = Replace(QMark, ")", String.Empty, 1, -1, CompareMethod.Text)
                    QYrTemp = PrtGrd(Prw, 1)
                    If InStr(UCase(QYrTemp), "MARK") <> 0 Then
                        Dim QMark2 As String = Trim(Replace(Mid(UCase(QYrTemp), InStr(UCase(QYrTemp), "MARK"), Len(QYrTemp)),
                                                             "MARK", String.Empty, 1, -1, CompareMethod.Text))
                        If Trim(QMark2) <> String.Empty Then
                            Select Case QMark2
                                Case "I"
                                    QMark2 = "1"
                                Case "II"
                                    QMark2 = "2"
                                Case "III"
                                    QMark2 = "3"
                                Case "IV"
                                    QMark2 = "4"
                            End Select
                            If QMark = QMark2 Then
                                PrtGrd(Prw, 47) = PrtGrd(Prw, 47) & "MARK^"
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception ends the scoring for this row and is passed to E7000 with the module
            ' and method name; flags already written stay.
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub


End Class
End Namespace
