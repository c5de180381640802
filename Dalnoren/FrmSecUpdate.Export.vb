' Exports the report data held in RepD to a tab-separated text file, choosing one of three layouts
' from the form caption: a statistics report, a lost sale report, or a complete or incomplete
' query report. The output folder and, for query reports, the header and quoting depend on
' SYBEMEXCode. Cells are read as RepD(row, NewIndex(column)). The product group combo can limit
' which rows are written. One StreamWriter is opened through Dalnoren.OpenWriter and closed with
' CloseWriter(W, True) once writing ends, and CloseWriter(W, False) always runs again in Finally.
' Option Compare Text makes every string "=" in the file case-insensitive, including the
' SYBEMEXCode and combo checks.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ' W starts as Nothing so that the Finally block can pass it to CloseWriter even when an
        ' exception is raised before OpenWriter has run.
        Dim W As IO.StreamWriter = Nothing
        Try
            Dim I As Integer
            Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder
            Me.Cursor = Cursors.WaitCursor
            Dim path As String

            ' The caption alone picks the layout. Any caption other than the statistics and lost
            ' sale ones falls through to the query export.
            If UCase(Me.Text) = "STATISTICS REPORT" Then
                If Strings.Left(UCase(SYBEMEXCode), 8) = "DORRADEX" Then
                    ' Slashes are stripped from the report name because they would act as folder
                    ' separators. For example, report "A/B" and month "Jan" give
                    ' q:\aconline\AB-Jan.txt.
                    path = "q:\aconline\" & Replace(Me.cmbRep.Text, "/", "") & "-" & Me.cmbMonth.Text & ".txt"
                Else
                    path = Dalnoren.Path & Replace(Me.cmbRep.Text, "/", "") & "-" & Me.cmbMonth.Text & ".txt"
                End If

                ' The False argument is passed the same way in all three branches, so each export
                ' opens its file the same way.
                W = Dalnoren.OpenWriter(path, False)

                ' The header comes from the grid's visible columns only. Each caption is quoted
                ' and followed by a tab, including the last one.
                For I = 0 To Me.grdPref.Cols.Count - 1
                    If Me.grdPref.Cols(I).Visible Then
                        sb.Append("""" & Me.grdPref.Cols(I).Caption & """" & vbTab)
                    End If
                Next

                ' If no grid column is visible, no header line is written.
                If sb.Length > 0 Then W.WriteLine(sb.ToString)

                ' Rows run from 0 up to and including RepD.UpperBound(1).
                For I = 0 To Me.RepD.UpperBound(1)
                    sb.Clear()
                    ' Logical columns start at 1, so column 0 is never exported, and column 10 is
                    ' skipped. With UpperBound(2) = 12, each line holds columns 1–9, 11 and 12:
                    ' eleven quoted values, each followed by a tab.
                    For CX As Integer = 1 To Me.RepD.UpperBound(2)
                        If CX <> 10 Then sb.Append("""" & Trim(Me.RepD(I, NewIndex(CX))) & """" & vbTab)
                    Next
                    If sb.Length > 0 Then
                        W.WriteLine(sb.ToString)
                    End If
                Next

                ' The writer is closed here because the Return below skips the shared close near
                ' the end of the method.
                Dalnoren.CloseWriter(W, True)
                Me.Cursor = Cursors.Default
                ' The message text is built again from the combo values rather than taken from
                ' path.
                If Strings.Left(UCase(SYBEMEXCode), 8) = "DORRADEX" Then
                    MsgBox("Report exported to -> Q:Aconline\" & Replace(Me.cmbRep.Text, "/", "") & "-" & Me.cmbMonth.Text & ".txt", MsgBoxStyle.OkOnly)
                Else
                    MsgBox("Report exported to -> " & Dalnoren.Path & Replace(Me.cmbRep.Text, "/", "") & "-" & Me.cmbMonth.Text & ".txt", MsgBoxStyle.OkOnly)
                End If
                ' Returning here still runs the Finally block, which resets the cursor and enables
                ' cmdExport2 even though this branch never disabled it.
                Return
            Else
                ' cmdExport2 stays disabled while a lost sale or query export runs. The Finally
                ' block re-enables it whatever the outcome.
                Me.cmdExport2.Enabled = False
                If UCase(Me.Text) = "LOST SALE REPORT" Then

                    ' This test needs the whole code to match, while the DORRADEX test below needs
                    ' only the first eight characters. Because the DORRADEX test runs second, its
                    ' path wins whenever both match.
                    If SYBEMEXCode = "DALVAREX" Or SYBEMEXCode = "DALVAREX01" Then
                        path = "S:\product development\feedback\LostSaleReport.txt"
                    Else
                        path = Dalnoren.Path & "LostSaleReport.txt"
                    End If

                    If Strings.Left(SYBEMEXCode, 8) = "DORRADEX" Then
                        path = "q:\aconline\LostSaleReport.txt"
                    End If

                    W = Dalnoren.OpenWriter(path, False)

                    ' The header is unquoted and has no trailing tab, unlike the data lines.
                    sb.Append("Make" & vbTab & "Model" & vbTab & "Submodel" & vbTab & "Eng" & vbTab & "Year" & vbTab & "Date Logged" & vbTab & "Product Group" & vbTab & "Supplier" & vbTab & "Comments" & vbTab & "Machine ID" & vbTab & "Contact Details" & vbTab & "Part Number")
                    W.WriteLine(sb.ToString)

                    For I = 0 To Me.RepD.UpperBound(1)
                        sb.Clear()
                        For CX As Integer = 1 To Me.RepD.UpperBound(2)
                            If CX <> 10 Then
                                ' With no group filter, every cell except logical column 10 is
                                ' written quoted, each followed by a tab.
                                If Me.cmbPGrp.Text = "(All)" Or Me.cmbPGrp.Text = String.Empty Then
                                    sb.Append("""" & Trim(Me.RepD(I, NewIndex(CX))) & """" & vbTab)
                                Else
                                    ' With a filter, cells are appended only when the trimmed
                                    ' logical column 7 equals the combo text, ignoring case. For
                                    ' example, "Brakes " matches "brakes". A row that does not
                                    ' match leaves sb empty and is not written.
                                    If Trim(Me.RepD(I, NewIndex(7))) = Me.cmbPGrp.Text Then
                                        sb.Append("""" & Trim(Me.RepD(I, NewIndex(CX))) & """" & vbTab)
                                    End If
                                End If
                            End If
                        Next
                        If sb.Length > 0 Then W.WriteLine(sb.ToString)
                    Next

                Else
                    ' The incomplete or complete option picks the file name, and the folder
                    ' follows the same SYBEMEXCode rules as the lost sale export.
                    If Me.optIncomp.Checked Then
                        If SYBEMEXCode = "DALVAREX" Or SYBEMEXCode = "DALVAREX01" Then
                            path = "S:\product development\feedback\QueryIncomplete.txt"
                        Else
                            path = Dalnoren.Path & "QueryIncomplete.txt"
                        End If
                        If Strings.Left(SYBEMEXCode, 8) = "DORRADEX" Then
                            path = "q:\aconline\QueryIncomplete.txt"
                        End If
                    Else
                        If SYBEMEXCode = "DALVAREX" Or SYBEMEXCode = "DALVAREX01" Then
                            path = "S:\product development\feedback\QueryComplete.txt"
                        Else
                            path = Dalnoren.Path & "QueryComplete.txt"
                        End If

                        If Strings.Left(SYBEMEXCode, 8) = "DORRADEX" Then
                            path = "q:\aconline\QueryComplete.txt"
                        End If
                    End If

                    W = Dalnoren.OpenWriter(path, False)

                    ' The three layouts differ only in the last header column, which is "ECP ID"
                    ' for EPS and "ID" for every other code.
                    If SYBEMEXCode = "EPS" Then
                        sb.Append("REG" & vbTab & "Make" & vbTab & "Model" & vbTab & "Submodel" & vbTab & "Year" & vbTab & "Eng" & vbTab & "Comment" & vbTab & "PCName" & vbTab & "Sec" & vbTab & "Part No" & vbTab & "Date Created" & vbTab & "Prod Group" & vbTab & "Contact Name" & vbTab & "Query" & vbTab & "Contact Email" & vbTab & "ECP ID")
                    ElseIf SYBEMEXCode = "DALVAREX" Then
                        sb.Append("REG" & vbTab & "Make" & vbTab & "Model" & vbTab & "Submodel" & vbTab & "Year" & vbTab & "Eng" & vbTab & "Comment" & vbTab & "PCName" & vbTab & "Sec" & vbTab & "Part No" & vbTab & "Date Created" & vbTab & "Prod Group" & vbTab & "Contact Name" & vbTab & "Query" & vbTab & "Contact Email" & vbTab & "ID")
                    Else
                        sb.Append("REG" & vbTab & "Make" & vbTab & "Model" & vbTab & "Submodel" & vbTab & "Year" & vbTab & "Eng" & vbTab & "Comment" & vbTab & "PCName" & vbTab & "Sec" & vbTab & "Part No" & vbTab & "Date Created" & vbTab & "Prod Group" & vbTab & "Contact Name" & vbTab & "Query" & vbTab & "Contact Email" & vbTab & "ID")
                    End If

                    ' This runs after the layout choice above, so for DORRADEX or UPARTE the
                    ' header is cleared and rebuilt with "Branch" as its 16th column.
                    If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                        sb.Clear()
                        sb.Append("REG" & vbTab & "Make" & vbTab & "Model" & vbTab & "Submodel" & vbTab & "Year" & vbTab & "Eng" & vbTab & "Comment" & vbTab & "PCName" & vbTab & "Sec" & vbTab & "Part No" & vbTab & "Date Created" & vbTab & "Prod Group" & vbTab & "Contact Name" & vbTab & "Query" & vbTab & "Contact Email" & vbTab & "Branch")
                    End If

                    ' In a completed-query export, the header gains Response and Response Date
                    ' columns, to match the two values appended to each row further down.
                    If Me.optComp.Checked Then
                        If SYBEMEXCode = "DALVAREX" Then
                            sb.Append(vbTab & "Response" & vbTab & "Response Date")
                        Else
                            sb.Append(vbTab & "Response" & vbTab & "Response Date")
                        End If
                    End If

                    ' Both arms add the same Unique ID column, which lines up with logical column
                    ' 13, the last value on every row.
                    If SYBEMEXCode = "DALVAREX" Then
                        sb.Append(vbTab & "Unique ID")
                    Else
                        sb.Append(vbTab & "Unique ID")
                    End If

                    W.WriteLine(sb.ToString)

                    Dim CreatedDate As String
                    Dim QueryStatusDate As String
                    ' Each row gets a fresh StringBuilder state, and the choice between writing
                    ' all rows and filtering is made again for every row.
                    For I = 0 To Me.RepD.UpperBound(1)
                        sb.Clear()
                        ' An empty product group combo, or "(All)", writes every row. Otherwise
                        ' the row is written only when logical column 12 matches (see the ElseIf
                        ' below).
                        If Me.cmbPGrp.Text = String.Empty Or Me.cmbPGrp.Text = "(All)" Then
                            CreatedDate = String.Empty
                            If SYBEMEXCode = "DALVAREX" Then
                                ' For DALVAREX, column 11 is split on spaces, and its first field
                                ' goes through GetMonth before being used as the middle of
                                ' CreatedDate.
                                QueryStatusDate = Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 1)
                                ' The return value of GetMonth is not used, so QueryStatusDate
                                ' enters CreatedDate as it stands after this call.
                                GetMonth(QueryStatusDate)
                                ' When field 2 is empty, the date is built from fields 4, 1 and 3,
                                ' with field 3 padded through Dalnoren.Format with "00". Otherwise
                                ' it is built from fields 3, 1 and 2, with no padding.
                                If Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 2) = String.Empty Then
                                    CreatedDate = Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 4) & QueryStatusDate & Dalnoren.Format(Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 3), "00", False)
                                Else
                                    CreatedDate = Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 3) & QueryStatusDate & Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 2)
                                End If
                                Len(CreatedDate)
                                ' DALVAREX rows are unquoted and put CreatedDate where the other
                                ' layouts put raw column 11. Logical columns 10, 13, 15 and 18 are
                                ' left out here; 13 is appended last as the unique ID.
                                sb.Append(Trim(Me.RepD(I, NewIndex(0))) & vbTab & Trim(Me.RepD(I, NewIndex(1))) & vbTab & Trim(Me.RepD(I, NewIndex(2))) & vbTab & Trim(Me.RepD(I, NewIndex(3))) & vbTab & Trim(Me.RepD(I, NewIndex(4))) & vbTab & Trim(Me.RepD(I, NewIndex(5))) & vbTab & Trim(Me.RepD(I, NewIndex(6))) & vbTab & Trim(Me.RepD(I, NewIndex(7))) & vbTab & Trim(Me.RepD(I, NewIndex(8))) & vbTab & Trim(Me.RepD(I, NewIndex(9))) & vbTab & Trim(CreatedDate) & vbTab & Trim(Me.RepD(I, NewIndex(12))) & vbTab & Trim(Me.RepD(I, NewIndex(14))) & vbTab & Trim(Me.RepD(I, NewIndex(16))) & vbTab & Trim(Me.RepD(I, NewIndex(17))) & vbTab & Trim(Me.RepD(I, NewIndex(19))))
                            Else
                                ' This is the same column order as the DALVAREX line, but every
                                ' value is quoted and column 11 is written unchanged.
                                sb.Append("""" & Trim(Me.RepD(I, NewIndex(0))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(1))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(2))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(3))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(4))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(5))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(6))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(7))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(8))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(9))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(11))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(12))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(14))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(16))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(17))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(19))) & """")
                            End If
                            ' Logical column 19 is already the 16th value on the row, so in
                            ' completed exports it appears again here as the Response value.
                            If Me.optComp.Checked Then
                                If SYBEMEXCode = "DALVAREX" Then
                                    sb.Append(vbTab & Trim(Me.RepD(I, NewIndex(19))) & vbTab & Trim(Me.RepD(I, NewIndex(20))))
                                Else
                                    ' Codes that start with DORRADEX take the response from column
                                    ' 21 instead of 19, and then column 20.
                                    If Strings.Left(SYBEMEXCode, 8) = "DORRADEX" Then
                                        sb.Append(vbTab & """" & Trim(Me.RepD(I, NewIndex(21))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(20))) & """")
                                    Else
                                        sb.Append(vbTab & """" & Trim(Me.RepD(I, NewIndex(19))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(20))) & """")
                                    End If
                                End If
                            End If

                            ' Column 13 closes every row and fills the Unique ID header column.
                            If SYBEMEXCode = "DALVAREX" Then
                                sb.Append(vbTab & Trim(Me.RepD(I, NewIndex(13))))
                            Else
                                sb.Append(vbTab & """" & Trim(Me.RepD(I, NewIndex(13))) & """")
                            End If

                            ' Line feeds inside values are turned into spaces so that a multi-line
                            ' comment cannot split one record across lines. Carriage returns are
                            ' left as they are.
                            W.WriteLine(Replace(sb.ToString, vbLf, " "))

                        ElseIf Trim(Trim(Me.RepD(I, NewIndex(12)))) = Me.cmbPGrp.Text Then
                            CreatedDate = String.Empty
                            ' This repeats the DALVAREX date construction from the unfiltered
                            ' branch, so any change there has to be made here too.
                            If SYBEMEXCode = "DALVAREX" Then
                                QueryStatusDate = Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 1)
                                GetMonth(QueryStatusDate)
                                If Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 2) = String.Empty Then
                                    CreatedDate = Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 4) & QueryStatusDate & Dalnoren.Format(Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 3), "00", False)
                                Else
                                    CreatedDate = Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 3) & QueryStatusDate & Dalnoren.field(Me.RepD(I, NewIndex(11)), " ", 2)
                                End If
                                Len(CreatedDate)
                                sb.Append(Trim(Me.RepD(I, NewIndex(0))) & vbTab & Trim(Me.RepD(I, NewIndex(1))) & vbTab & Trim(Me.RepD(I, NewIndex(2))) & vbTab & Trim(Me.RepD(I, NewIndex(3))) & vbTab & Trim(Me.RepD(I, NewIndex(4))) & vbTab & Trim(Me.RepD(I, NewIndex(5))) & vbTab & Trim(Me.RepD(I, NewIndex(6))) & vbTab & Trim(Me.RepD(I, NewIndex(7))) & vbTab & Trim(Me.RepD(I, NewIndex(8))) & vbTab & Trim(Me.RepD(I, NewIndex(9))) & vbTab & Trim(CreatedDate) & vbTab & Trim(Me.RepD(I, NewIndex(12))) & vbTab & Trim(Me.RepD(I, NewIndex(14))) & vbTab & Trim(Me.RepD(I, NewIndex(16))) & vbTab & Trim(Me.RepD(I, NewIndex(17))) & vbTab & Trim(Me.RepD(I, NewIndex(19))))
                            Else
                                sb.Append("""" & Trim(Me.RepD(I, NewIndex(0))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(1))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(2))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(3))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(4))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(5))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(6))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(7))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(8))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(9))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(11))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(12))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(14))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(16))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(17))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(19))) & """")
                            End If
                            ' This path has no DORRADEX case, so filtered rows for those codes
                            ' take the response from columns 19 and 20.
                            If Me.optComp.Checked Then
                                If SYBEMEXCode = "DALVAREX" Then
                                    sb.Append(vbTab & Trim(Me.RepD(I, NewIndex(19))) & vbTab & Trim(Me.RepD(I, NewIndex(20))))
                                Else
                                    sb.Append(vbTab & """" & Trim(Me.RepD(I, NewIndex(19))) & """" & vbTab & """" & Trim(Me.RepD(I, NewIndex(20))) & """")
                                End If
                            End If
                            If SYBEMEXCode = "DALVAREX" Then
                                sb.Append(vbTab & Trim(Me.RepD(I, NewIndex(13))))
                            Else
                                sb.Append(vbTab & """" & Trim(Me.RepD(I, NewIndex(13))) & """")
                            End If

                            ' As in the unfiltered branch, line feeds are replaced before the row
                            ' is written.
                            W.WriteLine(Replace(sb.ToString, vbLf, " "))
                        End If
                    Next
                End If
            End If

            ' Only the lost sale and query exports reach this point. The statistics export has
            ' already closed its file and returned.
            Dalnoren.CloseWriter(W, True)
            MsgBox("Exported -> " & path, MsgBoxStyle.Information, "Export Complete")

        Catch ex As Exception
            ' The error is reported under ModuleName followed by this method's name. No completion
            ' message is shown, and the Finally block still runs.
            Dalnoren.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' This runs after success, after an error and after the early Return, so CloseWriter
            ' must accept a writer that is already closed or still Nothing.
            Dalnoren.CloseWriter(W, False)
            ' Re-enables the button disabled at the start of the lost sale and query exports.
            Me.cmdExport2.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
