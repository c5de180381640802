Option Compare Text

Imports System.IO

Namespace Dalnoren
Partial Public Class frmPerformanceStats

    ''' <summary>
    ''' Writes a table as comma-separated lines, the column names first when Header is set; a value
    ''' holding a comma, quote or line break is quoted, its quotes doubled. The writer is closed.
    ''' </summary>
    Private Sub ExportDataTableToCSV(ByVal Table As DataTable, ByVal Writer As StreamWriter, ByVal Header As Boolean)
        Try
            If Header Then Writer.WriteLine(String.Join(",", Table.Columns.Cast(Of DataColumn).Select(Function(c) CsvValue(c.ColumnName))))
            For Each Row As DataRow In Table.Rows
                Writer.WriteLine(String.Join(",", Row.ItemArray.Select(Function(v) CsvValue(Convert.ToString(v)))))
            Next
        Finally
            Writer.Close()
        End Try
    End Sub

    Private Shared Function CsvValue(ByVal Value As String) As String
        If Value.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return Value
        Return """" & Value.Replace("""", """""") & """"
    End Function

End Class
End Namespace
