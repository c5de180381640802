' Merges the rows of a parts table that share a Part Number, Sec and Years into one row each,
' joining their differing attribute values into lists. CompressData first takes the distinct
' combinations of six key columns. For each one it selects the matching source rows and folds
' them, in order, into per-group strings: model-detail words, plus-separated Pos, FT, Body, CC,
' Cyl, Cam, Valve and Trans lists, and comma-separated lists for the twenty Xinfo columns.
' Trailing separators are then trimmed, and one row per combination is written into a table with
' the source's schema. Option Compare Text makes the =, <> and < string comparisons here
' case-insensitive, while the Contains checks used for deduplication stay case-sensitive.
Option Compare Text

Imports System.Threading.Thread
Imports System.Data.OleDb

Namespace Dalnoren
Partial Public Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Expects dt to hold every column read below, including Xinfo1 to Xinfo20. A missing column
    ''' throws inside the Try, so the table comes back holding only the groups finished before it.
    ''' An empty dt gives an empty table with dt's columns.
    ''' </summary>
    Private Function CompressData(dt As DataTable) As DataTable
        Dim delimiter As String = "+"
        Dim i As Object
        Dim u As Object
        Dim modeldetails As String
        Dim yearlist() As String
        Dim sy As String
        Dim ey As String
        Dim sm As String
        Dim em As String
        Dim sy1 As String
        Dim ey1 As String
        Dim sm1 As String
        Dim em1 As String
        Dim pos As String
        Dim ft As String
        Dim body As String
        Dim cc As String
        Dim cyl As String
        Dim camvalve As String
        Dim valves As String
        Dim trans As String
        Dim xinfo As List(Of String)
        ' Clone copies the columns but no rows, so each output row has the source schema,
        ' including the xinfo columns filled at the end.
        Dim newDT As DataTable = dt.Clone
        Dim distdr As DataView = New DataView(dt)
        ' Taking distinct values over six columns gives one output row per combination. The Select
        ' below filters on only three of them, so two combinations that differ only in ImgPath,
        ' Description or Supplier each merge the same set of source rows.
        Dim distdt As DataTable = distdr.ToTable(True, "Part Number", "Sec", "Years", "ImgPath", "Description", "Supplier")

        Try
            For Each dr As DataRow In distdt.Rows

                ' Every accumulator is reset here, so no list carries over from one group to the
                ' next.
                modeldetails = ""
                sy = ""
                ey = ""
                sm = ""
                em = ""
                sy1 = ""
                ey1 = ""
                sm1 = ""
                em1 = ""
                pos = ""
                ft = ""
                body = ""
                cc = ""
                cyl = ""
                camvalve = ""
                valves = ""
                trans = ""
                ' Holds one slot per Xinfo column: slot i - 1 collects the values of column Xinfo
                ' i.
                xinfo = New List(Of String)(New String() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""})

                ' The filter is built by concatenation, with any single quote in a value doubled.
                Dim rows() As DataRow = dt.Select(("[Part Number] = '" & dr("Part Number").ToString.Replace("'", "''") & "' AND Sec = '" & dr("Sec").ToString.Replace("'", "''") & "' AND Years = '" & dr("Years").ToString.Replace("'", "''") & "'"))
                ' Rows are folded in the order Select returns them, and that order decides list
                ' order and where "Blank" entries fall.
                For Each row As DataRow In rows
                    ' Tokens are deduplicated as whole words, so "GT" is still added once "GTI" is
                    ' present. Empty tokens from double spaces are always skipped.
                    Dim details() As String = row("Model Details").ToString.Split(" ")
                    For Each det As String In details
                        ' Replacing "^" with a space lets row markers act as word boundaries, and
                        ' the leading space lets the first word match. Example: with "1.6 GL ^"
                        ' the test string is " 1.6 GL  ", which contains " GL ", so GL is skipped.
                        If det <> "" And Not (" " & modeldetails.Replace("^", " ")).Contains(" " & det & " ") Then
                            modeldetails = modeldetails & det & " "
                        End If
                    Next
                    ' The "^" closes the words this row added. If the row added nothing, the
                    ' string already ends with "^", so no empty group is made. Rows "1.6 GL", "1.6
                    ' GL" and "2.0 GL" give "1.6 GL ^2.0 ^".
                    If Not modeldetails.EndsWith("^") Then
                        modeldetails = modeldetails & "^"
                    End If

                    If IsDBNull(row("Years")) = False Then
                        If row("Years").ToString.Contains("-") Then


                            yearlist = row("Years").ToString.Split("-")
                            If field_max(row("Years").ToString, "/") = 2 Then

                                'sy
                                sy = field(yearlist(0), "/", 1)
                                sm = field(yearlist(0), "/", 2)

                                'xy
                                ey = field(yearlist(1), "/", 1)
                                em = field(yearlist(1), "/", 2)

                            Else
                                If Not yearlist(0).Contains("/") Then
                                    sy = -1
                                    sm = yearlist(0)

                                    If Not yearlist(1).Contains("/") Then
                                        ey = -1
                                        em = yearlist(1)
                                    Else
                                        ey = field(yearlist(1), "/", 1)
                                        em = field(yearlist(1), "/", 2)
                                    End If
                                Else
                                    sy = field(yearlist(0), "/", 1)
                                    sm = field(yearlist(0), "/", 2)

                                    ey = ""
                                    em = yearlist(1)

                                End If
                            End If
                        End If
                    End If

                    If sm1 = "" Then
                        sm1 = sm
                    End If
                    If sy1 = "" Then
                        sy1 = sy
                    End If
                    If ey1 = "" Then
                        ey1 = em
                    End If
                    If em1 = "" Then
                        em1 = ey
                    End If

                    ' Val turns an empty sm, from a Years value that is null or has no "-", into 0
                    ' instead of throwing.
                    If Val(sm) > 50 And Val(sm) <= 99 Then
                        If sm1 > 50 And sm1 <= 99 Then
                            If sm <= sm1 Then
                                sm1 = sm
                                If sy < sy1 Then
                                    sy1 = sy
                                End If
                            End If

                        Else
                            sm1 = sm
                            sy1 = sy

                        End If

                    Else
                        If Not (Val(sm1) > 50 And Val(sm1) <= 99) Then
                            If sm < sm1 Then
                                sm1 = sm
                                sy1 = sy
                            End If

                        End If
                    End If

                    If Not em = "" Then
                        'ey,em -- xy,xm
                        If em > 50 And ey1 <= 99 Then

                        Else
                            If em >= ey1 Then
                                ey1 = em
                                em1 = ey
                            End If

                            If em = "00" Then
                                ey1 = em
                                em1 = ey
                            End If

                        End If
                    Else
                        ey1 = ""
                        em1 = ""
                    End If

                    If Not IsDBNull(row("Pos")) Then
                        ' Whole-value dedup: "LH" is still added once "LHF" is present.
                        If row("Pos") <> "" And Not (delimiter & pos).Contains(delimiter & row("Pos") & delimiter) Then
                            pos = pos & row("Pos") & delimiter
                        End If
                    End If

                    If Not IsDBNull(row("FT")) Then
                        If row("FT") <> "" And Not (delimiter & ft).Contains(delimiter & row("FT") & delimiter) Then
                            ft = ft & row("FT") & delimiter
                        End If

                        ' An empty FT adds "Blank" only after some FT value is present, so empty
                        ' rows before the first value leave no trace: rows "", "2WD" and "" give
                        ' "2WD+Blank+". Any value containing the text Blank also blocks it.
                        If row("FT") = "" And ft <> "" Then
                            If Not ft.Contains("Blank") Then
                                ft = ft & "Blank" & delimiter
                            End If
                        End If
                    End If

                    ' Unlike FT, Body records a null or empty value as "Blank" straight away and
                    ' in row order: rows null and "SEDAN" give "Blank+SEDAN+".
                    If Not IsDBNull(row("Body")) Then
                        If row("Body") <> "" Then
                            If Not (delimiter & body).Contains(delimiter & row("Body") & delimiter) Then
                                body = body & row("Body") & delimiter
                            End If
                        Else
                            If Not body.Contains("Blank") Then
                                body = body & "Blank" & delimiter
                            End If
                        End If
                    Else
                        If Not body.Contains("Blank") Then
                            body = body & "Blank" & delimiter
                        End If
                    End If

                    ' An empty CC, Cyl, Cam or Trans is never appended.
                    If Not IsDBNull(row("CC")) Then
                        ' ToString is used only for the empty check; the raw value is what goes
                        ' into the dedup test and the append.
                        If row("CC").ToString <> "" And Not (delimiter & cc).Contains(delimiter & row("CC") & delimiter) Then
                            cc = cc & row("CC") & delimiter
                        End If
                    End If

                    If Not IsDBNull(row("Cyl")) Then
                        If row("Cyl").ToString <> "" And Not (delimiter & cyl).Contains(delimiter & row("Cyl") & delimiter) Then
                            cyl = cyl & row("Cyl") & delimiter
                        End If
                    End If


                    If Not IsDBNull(row("Cam")) Then
                        If row("Cam").ToString <> "" And Not (delimiter & camvalve).Contains(delimiter & row("Cam") & delimiter) Then
                            camvalve = camvalve & row("Cam") & delimiter
                        End If
                    End If

                    ' A null Valve is ignored. An empty Valve adds "Blank" only when valves
                    ' already holds a value, so "Blank" never leads this list.
                    If Not IsDBNull(row("Valve")) Then
                        If row("Valve") <> "" Then
                            If Not (delimiter & valves).Contains(delimiter & row("Valve") & delimiter) Then
                                valves = valves & row("Valve") & delimiter
                            End If
                        Else
                            If Not valves = "" Then
                                If Not valves = delimiter Then
                                    If Not valves.Contains("Blank") Then
                                        valves = valves & "Blank" & delimiter
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If Not IsDBNull(row("Trans")) Then
                        If row("Trans").ToString <> "" And Not (delimiter & trans).Contains(delimiter & row("Trans") & delimiter) Then
                            trans = trans & row("Trans") & delimiter
                        End If
                    End If

                    ' Because i is an Object, "Xinfo" & i builds the names Xinfo1 to Xinfo20, and
                    ' i - 1 picks the matching slot.
                    For i = 1 To 20
                        If Not IsDBNull(row("Xinfo" & i)) Then
                            If row("Xinfo" & i) <> "" Then
                                ' The leading "," and trailing "^," make a match cover a whole
                                ' value, so "AB" and "C" are both still added after "ABC^,".
                                If Not ("," & xinfo(i - 1)).Contains("," & row("Xinfo" & i) & "^,") Then
                                    xinfo(i - 1) = xinfo(i - 1) & row("Xinfo" & i) & "^,"
                                End If
                            End If
                        End If
                    Next

                Next

                ' One new row per distinct combination, filled from the merged strings once all of
                ' its source rows have been folded in.
                Dim NewRow As DataRow = newDT.NewRow

                ' Drops only the last row marker; the inner markers become "+" below, so "1.6 GL
                ' ^2.0 ^" ends as "1.6 GL +2.0 ".
                If modeldetails.EndsWith("^") Then
                    modeldetails = modeldetails.Remove(modeldetails.Length - 1)
                End If

                ' Each list ends with a single "+" after its last value. Removing it leaves
                ' separators only between values, and an empty list stays empty.
                If pos.EndsWith("+") Then
                    pos = pos.Remove(pos.Length - 1)
                End If
                If ft.EndsWith("+") Then
                    ft = ft.Remove(ft.Length - 1)
                End If
                If body.EndsWith("+") Then
                    body = body.Remove(body.Length - 1)
                End If
                If cc.EndsWith("+") Then
                    cc = cc.Remove(cc.Length - 1)
                End If
                If cyl.EndsWith("+") Then
                    cyl = cyl.Remove(cyl.Length - 1)
                End If
                If camvalve.EndsWith("+") Then
                    camvalve = camvalve.Remove(camvalve.Length - 1)
                End If
                If valves.EndsWith("+") Then
                    valves = valves.Remove(valves.Length - 1)
                End If
                If trans.EndsWith("+") Then
                    trans = trans.Remove(trans.Length - 1)
                End If

                NewRow("Model Details") = modeldetails.Replace("^", "+")
                ' The key columns come from the distinct row, not from the merged source rows.
                NewRow("Years") = dr("Years")
                NewRow("Description") = dr("Description")
                NewRow("Part Number") = dr("Part Number")

                NewRow("Supplier") = dr("Supplier")
                NewRow("Pos") = pos
                NewRow("FT") = ft
                NewRow("Body") = body
                NewRow("CC") = cc
                NewRow("Cyl") = cyl
                NewRow("Cam") = camvalve
                NewRow("Valve") = valves
                NewRow("Trans") = trans
                NewRow("Sec") = dr("Sec")
                NewRow("ImgPath") = dr("ImgPath")

                For i = 1 To 20
                    ' Removing "^" leaves a comma after each value, and the trailing comma is then
                    ' cut, so "ABS^,ESP^," becomes "ABS,ESP".
                    xinfo(i - 1) = xinfo(i - 1).Replace("^", "")
                    If xinfo(i - 1).EndsWith(",") Then
                        xinfo(i - 1) = xinfo(i - 1).Remove(xinfo(i - 1).Length - 1)
                    End If
                    ' The column is named in lower case here. DataRow lookup by name falls back to
                    ' a case-insensitive match, so this reaches the same Xinfo columns read above.
                    NewRow("xinfo" & i) = xinfo(i - 1)

                Next

                ' The row is added only after every field is set, so a failure earlier in a group
                ' leaves that whole group out.
                newDT.Rows.Add(NewRow)

            Next


        Catch ex As Exception
            ' Any exception ends the loop. The handler receives the exception and this method's
            ' name, and the table built so far is still returned below.
            E7000(u & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
        Return newDT
    End Function

End Class
End Namespace
