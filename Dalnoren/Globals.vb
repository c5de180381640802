' Shared helpers for a WinForms program: C1FlexGrid row, fill and tooltip handling, stream
' open/close wrappers, formatting and SQL quoting, a trace log, an encrypted parameter file and
' per-client list files. Most members catch their own exceptions and pass them to E7000, then
' return a fallback value. The writer and reader helpers take variables ByRef and set them to
' Nothing on close. Because of that, the Try-then-Finally double close used throughout is
' harmless. Option Compare Text makes every = and <> string comparison here case-insensitive,
' including client names and file keys.
Option Compare Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data
Imports System.Text
Imports System.net.mime
Imports C1.Win.C1FlexGrid
Imports bellaRix
Imports System.Net.Mail

Namespace Dalnoren
Partial Public Module Globals

    ''' <summary>
    ''' Connection object and the link taken from it; RestartACLink replaces both together.
    ''' </summary>
    Public ACConnect As clsConnect
    Public ACLink As clsAcatLink
    ''' <summary>
    ''' Set when the "Copied" tooltip has been shown, so SetToolTipCopied assigns it only once until
    ''' something clears it.
    ''' </summary>
    Public running As Boolean
    ''' <summary>
    ''' Start of the one-second window in which SetToolTipCopied shows "Copied".
    ''' </summary>
    Public RightStart As DateTime

    ''' <summary>
    ''' Appended to the trace log file name, giving a separate AClog file per value.
    ''' </summary>
    Public Pcn As String
    Public Function GetCurrentRes() As String
        Try
            Return Screen.PrimaryScreen.Bounds.Width & "x" & Screen.PrimaryScreen.Bounds.Height
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Returns seconds elapsed since midnight, e.g. 01:02:03 gives 3723. The early assignment makes
    ''' an exception return 0.
    ''' </summary>
    Public Function Timer() As Integer
        Timer = 0
        Try
            Return DateDiff(DateInterval.Second, Now.Date, Now)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function

    ''' <summary>
    ''' Returns the DataIndex of the current grid row, -1 when only fixed rows exist, and -2 when an
    ''' exception is reported.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> Public Function GetRow(ByRef Grid As C1.Win.C1FlexGrid.C1FlexGrid) As Integer
        Try
            If Grid.Rows.Count = Grid.Rows.Fixed Then
                Return -1
            End If
            Return Grid.Rows(Grid.Row).DataIndex
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Return -2
        End Try
    End Function
    ''' <summary>
    ''' RowIndex is zero-based over data rows, so with one fixed row, RowIndex 0 selects grid row 1.
    ''' Empty grids and indexes past the last data row return without moving the selection.
    ''' </summary>
    Public Sub SetRow(ByRef Grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal RowIndex As Integer, Optional SetTopRow As Boolean = False, Optional ByVal HasFilters As Boolean = False)
        Try
            If Grid.Rows.Count - Grid.Rows.Fixed <= 0 OrElse RowIndex >= Grid.Rows.Count - Grid.Rows.Fixed Then Return
            Grid.Row = (RowIndex + Grid.Rows.Fixed)
            If SetTopRow Then
                If HasFilters = False Then
                    Grid.TopRow = Grid.Row
                Else
                    ' With filters, the row above the selection is made the top row when one
                    ' exists.
                    If (Grid.Row - 1) >= 0 Then
                        Grid.TopRow = Grid.Row - 1
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Removes every non-fixed row and keeps headers. Errors are also written to the trace log.
    ''' </summary>
    Public Sub ClearRows(ByRef Grid As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Grid.Rows.RemoveRange(Grid.Rows.Fixed, Grid.Rows.Count - Grid.Rows.Fixed)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("ClearRows ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Count spaces; Byte limits this to 0 to 255.
    ''' </summary>
    Function Tab(ByVal Count As Byte) As String
        Tab = String.Empty
        Try
            Return StrDup(Count, " ")
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function
    ''' <summary>
    ''' Append False overwrites the file. DefaultEncoding must already be set, and exceptions go
    ''' back to the caller.
    ''' </summary>
    Public Function OpenWriter(ByVal FilePath As String, Optional Append As Boolean = False) As StreamWriter
        Try
            Return New StreamWriter(FilePath, Append, DefaultEncoding)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' ByRef lets the caller's variable become Nothing, so a second call from a Finally block does
    ''' nothing. Pass ThrowUp False there so a close failure is reported rather than thrown.
    ''' </summary>
    Public Sub CloseWriter(ByRef sw As StreamWriter, Optional ByVal ThrowUp As Boolean = True)
        Try
            If sw IsNot Nothing Then
                sw.Close()
                sw = Nothing
            End If
        Catch ex As Exception
            If ThrowUp Then
                Throw
            Else
                E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when the file does not exist, so callers test File.Exists first or check the
    ''' result.
    ''' </summary>
    Public Function OpenReader(ByVal FilePath As String) As StreamReader
        Dim sr As StreamReader = Nothing
        Try
            If File.Exists(FilePath) Then
                sr = New StreamReader(FilePath)
            End If
        Catch ex As Exception
            Throw
        End Try
        Return sr
    End Function
    Public Sub CloseReader(ByRef sr As StreamReader, Optional ByVal ThrowUp As Boolean = True)
        Try
            If sr IsNot Nothing Then
                sr.Close()
                sr = Nothing
            End If
        Catch ex As Exception
            If ThrowUp Then
                Throw
            Else
                E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Shadows Strings.Format inside this module. With FormatDate, a non-date is returned as its
    ''' plain text. Numeric text goes through Val first, so "12.5" with "0.00" gives "12.50".
    ''' Anything else, such as a Date passed without FormatDate, goes to Strings.Format unchanged.
    ''' </summary>
    Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "", Optional ByVal FormatDate As Boolean = False) As String
        Format = String.Empty
        Try
            If FormatDate Then
                If IsDate(Expression) Then Return Strings.Format(CDate(Expression), Style)
                Return CStr(Expression)
            End If
            If IsNumeric(Expression) Then
                Return Strings.Format(Val(Expression), Style)
            End If
            Return Strings.Format(Expression, Style)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function
    ''' <summary>
    ''' Doubles embedded single quotes and wraps the result in quotes for SQL text, e.g. O'Neil
    ''' becomes 'O''Neil'.
    ''' </summary>
    Public Function Qte(ByVal Sql As String) As String
        Qte = String.Empty
        Try
            Return "'" & Replace(Sql, "'", "''", , , CompareMethod.Text) & "'"
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function
    ''' <summary>
    ''' Returns the last write time, or the default Date value when the file is missing or an error
    ''' is reported.
    ''' </summary>
    Public Function FileDateTime(ByVal FileName As String) As Date
        FileDateTime = Nothing
        Try
            If File.Exists(FileName) Then
                Dim fdt As FileInfo = New FileInfo(FileName)
                FileDateTime = fdt.LastWriteTime
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function

    ''' <summary>
    ''' Shows the text of the cell under the mouse as the grid's tooltip, and clears it when the
    ''' mouse is outside the data cells.
    ''' </summary>
    Public Sub SetToolTip(ByRef grid As C1.Win.C1FlexGrid.C1FlexGrid, ByRef ToolTipT As ToolTip)
        Dim ToolTipOld As String
        Try
            Dim y As Integer = grid.MouseRow
            Dim x As Integer = grid.MouseCol
            If grid.Rows.Count > grid.Rows.Fixed AndAlso (y >= grid.Rows.Fixed And y < grid.Rows.Count) AndAlso (x >= grid.Cols.Fixed And x < grid.Cols.Count) Then
                If Not IsDBNull(grid.Item(y, x)) Then
                    ToolTipOld = CType(grid.Item(y, x), String)
                End If
                ' Reassigns only when the text changed, so the same tooltip is not set again on
                ' every call.
                If ToolTipOld <> ToolTipT.GetToolTip(grid) Then
                    ToolTipT.SetToolTip(grid, ToolTipOld)
                End If
            Else
                ToolTipT.SetToolTip(grid, String.Empty)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Shows "Copied" over a data cell only while less than one second has passed since RightStart.
    ''' Outside that window or outside data cells, it clears the tooltip and resets running.
    ''' </summary>
    Public Sub SetToolTipCopied(ByRef grid As C1.Win.C1FlexGrid.C1FlexGrid, ByRef ToolTipT As ToolTip)
        Try
            Dim y As Integer = grid.MouseRow
            Dim x As Integer = grid.MouseCol
            If DateDiff(DateInterval.Second, RightStart, Date.Now) < 1 Then
                Console.WriteLine(DateTime.Now)
                If grid.Rows.Count > grid.Rows.Fixed AndAlso (y >= grid.Rows.Fixed And y < grid.Rows.Count) AndAlso (x >= grid.Cols.Fixed And x < grid.Cols.Count) Then
                    ' Not running keeps the tooltip from being reassigned on later calls inside
                    ' the same window.
                    If CType(grid.Item(y, x), String) <> ToolTipT.GetToolTip(grid) And Not running Then
                        running = True
                        ToolTipT.SetToolTip(grid, "Copied")
                    End If
                Else
                    running = False
                    ToolTipT.SetToolTip(grid, String.Empty)
                End If
            Else
                running = False
                ToolTipT.SetToolTip(grid, String.Empty)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The array is indexed (column, row). Grid rows become GetUpperBound(1)+1 data rows, and
    ''' columns are capped at the smaller of the two widths. For strArray(2,4) on a grid with 1
    ''' fixed row and 2 columns, Rows.Count becomes 6 and array columns 0 and 1 are copied. Values
    ''' are written from grid column 0, fixed columns included.
    ''' </summary>
    Public Sub UpdateTdbGrid(ByRef grid As C1.Win.C1FlexGrid.C1FlexGrid, ByRef strArray(,) As String)
        Dim ri As Integer
        Try
            Dim Cols As Integer = Math.Min(grid.Cols.Count, strArray.GetUpperBound(0) + 1)
            ' BeginUpdate suspends redraw while cells are filled. EndUpdate in Finally resumes it
            ' even if the fill fails.
            grid.BeginUpdate()
            '---number of rows
            grid.Rows.Count = grid.Rows.Fixed + strArray.GetUpperBound(1) + 1
            For i1 As Integer = grid.Rows.Fixed To grid.Rows.Count - 1
                ri = i1 - grid.Rows.Fixed
                '---number of columns
                For j1 As Integer = 0 To (Cols - 1)
                    grid(i1, j1) = strArray(j1, ri)
                Next
            Next
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            grid.EndUpdate()
        End Try
    End Sub


    ''' <summary>
    ''' XArrayDB is indexed (row, column). Columns start at LowerBound(2) and are written from grid
    ''' column 0 through cj. The row count uses UpperBound(1)+1, so rows are read from index 0.
    ''' </summary>
    Public Sub UpdateTdbGrid(ByRef grid As C1.Win.C1FlexGrid.C1FlexGrid, ByRef strArray As XArrayDBObject.XArrayDB)
        Dim ri, cj As Integer
        Try
            Dim Cols As Integer = Math.Min(grid.Cols.Count, strArray.UpperBound(2) - strArray.LowerBound(2) + 1)

            grid.BeginUpdate()
            '---number of rows
            grid.Rows.Count = grid.Rows.Fixed + strArray.UpperBound(1) + 1
            For i1 As Integer = grid.Rows.Fixed To (grid.Rows.Count - 1)
                ri = i1 - grid.Rows.Fixed
                cj = 0
                '---number of columns
                For j1 As Integer = strArray.LowerBound(2) To (Cols + strArray.LowerBound(2) - 1)
                    grid(i1, cj) = strArray(ri, j1)
                    cj = cj + 1
                Next
            Next
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            grid.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Copies DataTable rows into the grid below the fixed rows, one grid row per table row.
    ''' Columns are limited to the smaller of the grid and table widths.
    ''' </summary>
    Public Sub UpdateTdbGridDataTable(ByRef grid As C1.Win.C1FlexGrid.C1FlexGrid, ByRef strArray As System.Data.DataTable)
        Dim ri, cj As Integer
        Try
            Dim Cols As Integer = Math.Min(grid.Cols.Count, strArray.Columns.Count)

            grid.BeginUpdate()
            '---number of rows
            grid.Rows.Count = grid.Rows.Fixed + strArray.Rows.Count
            For i1 As Integer = grid.Rows.Fixed To grid.Rows.Count - 1
                ri = i1 - grid.Rows.Fixed
                cj = 0
                '---number of columns
                For j1 As Integer = 0 To Cols - 1
                    grid(i1, cj) = strArray.Rows(ri)(j1)
                    cj = cj + 1
                Next
            Next
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            grid.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Counts occurrences of field_del in InN without regard to case, e.g. "a|b|c" with "|" gives
    ''' 2. Each search resumes one character after the last hit, so "aaa" with "aa" gives 2. An
    ''' empty delimiter returns 0.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> Public Function field_max(ByRef InN As String, ByRef field_del As String) As Integer
        field_max = 0
        Try
            Dim n1, n2 As Integer
            Dim InC As String


            InC = InN
            n1 = 1
            n2 = 0
            If field_del = String.Empty Then Exit Function
            n1 = InStr(n1, InC, field_del, CompareMethod.Text)
            Do While n1 >= 1
                n2 = n2 + 1
                n1 = n1 + 1
                n1 = InStr(n1, InC, field_del, CompareMethod.Text)
            Loop

            field_max = n2
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function

    Private ModuleName As String
    ''' <summary>
    ''' UseTrace logs general calls; UseTraceBranch is the flag checked first in WriteAClog.
    ''' </summary>
    Public UseTrace As Boolean
    Public UseTraceBranch As Boolean
    ''' <summary>
    ''' While TestTrace is on, WriteAClog drops each message except one whose first "^" field is
    ''' ENDTRACE. That message writes TestTraceLINE in its place and clears it.
    ''' </summary>
    Public TestTrace As Boolean
    Public TestTraceLINE As String
    ''' <summary>
    ''' Routes a message to the trace file according to the trace flags; nothing is written when all
    ''' of them are off.
    ''' </summary>
    Public Sub WriteAClog(ByVal str As String)

        Try
            If TestTrace Then
                If field(str, "^", 1) = "ENDTRACE" Then
                    str = TestTraceLINE
                    TestTraceLINE = String.Empty
                    Call UseTraceSub(str)
                Else
                    Exit Sub
                End If
            End If
            'UseTraceBranch is used from Branches,Sales,etc Processing....
            If UseTraceBranch Then
                Call UseTraceSub(str)
            ElseIf UseTrace Then
                ' General tracing clears any held TestTraceLINE before writing.
                TestTraceLINE = String.Empty
                Call UseTraceSub(str) 'This is for every other type of use...Called from everywhere
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one line, "timestamp,seconds since midnight,   - text", to the AClog file. Path is
    ''' joined directly to the file name, so it must end with a separator.
    ''' </summary>
    Private Sub UseTraceSub(ByVal str As String)
        Dim sw As StreamWriter = Nothing
        Try
            sw = OpenWriter(Path & "AClog" & Pcn & ".txt", True)
            sw.WriteLine(Format(Now(), "dd/MM/yyyy HH:mm:ss") & "," & Timer() & ",   - " & str)
            ' Closing here sets sw to Nothing, so the Finally close only acts when WriteLine or
            ' the open failed.
            CloseWriter(sw)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(sw, False)
        End Try
    End Sub
    Public ClientName As String
    Public AssSPageFlash As String
    ''' <summary>
    ''' Sets one entry in the encrypted params.txt under ParPath. Each line is decrypted, and every
    ''' line whose "=" key matches ParamDet's key, ignoring case, is replaced by ParamDet. The entry
    ''' is appended when no key matched, and the whole file is then re-encrypted and rewritten. A
    ''' missing file is created holding only ParamDet, written without a line break.
    ''' </summary>
    Public Sub WriteParams(ByVal ParamDet As String)
        Dim sw As StreamWriter = Nothing
        Dim sr1 As StreamReader = Nothing
        Try
            Dim ParamDetail(0) As String
            Dim Det As String = String.Empty
            Dim num As Integer = -1
            Dim there As Boolean = False
            If File.Exists(ParPath & "\params.txt") Then
                sr1 = OpenReader(ParPath & "\params.txt")
                Do Until sr1.EndOfStream
                    Det = Enc.Decr(sr1.ReadLine, True)
                    num = num + 1
                    ' The array grows by one slot per line read, so index num always holds the
                    ' current line.
                    ReDim Preserve ParamDetail(num)
                    If UCase(field(Det, "=", 1)) = UCase(field(ParamDet, "=", 1)) Then
                        ParamDetail(num) = Enc.Encr(ParamDet, True)
                        there = True
                    Else
                        ParamDetail(num) = Enc.Encr(Det, True)
                    End If
                Loop
                CloseReader(sr1)
                If there = False Then
                    num = num + 1
                    ReDim Preserve ParamDetail(num)
                    ParamDetail(num) = Enc.Encr(ParamDet, True)
                End If

                ' The old file is removed before the rebuilt list is written back in full.
                File.Delete(ParPath & "\params.txt")
                sw = OpenWriter(ParPath & "\params.txt", False)
                For num = 0 To UBound(ParamDetail)
                    sw.WriteLine(ParamDetail(num))
                Next
                CloseWriter(sw)
            Else
                sw = OpenWriter(ParPath & "\params.txt")
                sw.Write(Enc.Encr(ParamDet, True))
                CloseWriter(sw)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(sw, False)
            CloseReader(sr1, False)
        End Try
    End Sub
    Public ParPath As String

    ''' <summary>
    ''' Discards the current connection and link and builds a new connection whose ACatLink becomes
    ''' ACLink. It returns False, the default, when creation fails.
    ''' </summary>
    Public Function RestartACLink() As Boolean
        Try
            ACLink = Nothing
            ACConnect = Nothing
            ACConnect = New bellaRix.clsConnect
            ACLink = ACConnect.ACatLink
            Return True

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function

    ''' <summary>
    ''' Sales, Prod and Misc map to the files as.dl, ps.dl and ms.dl under Path, which list
    ''' encrypted client names. With Flag, it only reports whether ClientName is listed. Without
    ''' Flag, it makes sure ClientName is listed and returns True, then removes the matching word
    ''' from the upper-cased AssSPageFlash. For example, "Sales,Prod" with as.dl becomes ",PROD".
    ''' </summary>
    Public Function SeeAssSalesPAGE(ByVal Flag As Boolean, ByVal WhFile As String) As Boolean
        Dim sw As StreamWriter = Nothing
        Dim sr As StreamReader = Nothing
        SeeAssSalesPAGE = False
        Try
            Dim ReadString As String
            If WhFile = "Sales" Then WhFile = "as.dl"
            If WhFile = "Prod" Then WhFile = "ps.dl"
            If WhFile = "Misc" Then WhFile = "ms.dl"
            If Flag Then
                If File.Exists(Path & WhFile) Then
                    sr = OpenReader(Path & WhFile)
                    Do Until sr.EndOfStream
                        ReadString = sr.ReadLine
                        ' Option Compare Text makes this client-name match case-insensitive.
                        If Enc.Decr(ReadString, False) = ClientName Then
                            SeeAssSalesPAGE = True
                            Exit Do
                        End If
                    Loop
                    CloseReader(sr)
                End If
            Else
                If File.Exists(Path & WhFile) Then
                    Dim num, i As Integer
                    Dim List(0) As String
                    num = -1
                    sr = OpenReader(Path & WhFile)
                    Do Until sr.EndOfStream
                        ReadString = sr.ReadLine
                        If Enc.Decr(ReadString, False) = ClientName Then
                            SeeAssSalesPAGE = True
                            If WhFile = "as.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "SALES", String.Empty)
                            If WhFile = "ps.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "PROD", String.Empty)
                            If WhFile = "ms.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "MISC", String.Empty)
                        End If
                        ' Every line is kept so the file can be rewritten with the new name added.
                        num = num + 1
                        ReDim Preserve List(num)
                        List(num) = ReadString
                    Loop
                    CloseReader(sr)
                    If SeeAssSalesPAGE = False Then
                        ' Rewrites the list with blank lines dropped and the encrypted ClientName
                        ' appended at the end.
                        sw = OpenWriter(Path & WhFile, False)
                        For i = 0 To UBound(List)
                            If Trim(List(i)) <> String.Empty Then
                                sw.WriteLine(List(i))
                            End If
                        Next
                        sw.WriteLine(Enc.Encr(ClientName, False))
                        CloseWriter(sw)
                        SeeAssSalesPAGE = True
                        If WhFile = "as.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "SALES", String.Empty)
                        If WhFile = "ps.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "PROD", String.Empty)
                        If WhFile = "ms.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "MISC", String.Empty)
                    End If
                Else
                    ' No list file yet, so it is created holding only ClientName.
                    sw = OpenWriter(Path & WhFile, False)
                    sw.WriteLine(Enc.Encr(ClientName, False))
                    CloseWriter(sw)
                    SeeAssSalesPAGE = True
                    If WhFile = "as.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "SALES", String.Empty)
                    If WhFile = "ps.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "PROD", String.Empty)
                    If WhFile = "ms.dl" Then AssSPageFlash = Replace(UCase(AssSPageFlash), "MISC", String.Empty)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(sw, False)
            CloseReader(sr, False)
        End Try
    End Function
#Region " Declarations"
    ''' <summary>
    ''' Encoding used by OpenWriter for every file written here; it must be set before any writer is
    ''' opened.
    ''' </summary>
    Public DefaultEncoding As System.Text.Encoding
    ''' <summary>
    ''' Directory prefix for the trace log and client list files, joined to file names without a
    ''' separator.
    ''' </summary>
    Public Path As String
#End Region
End Module
End Namespace
