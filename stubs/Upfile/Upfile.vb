' Stand-in for upfile.exe, the unpacker that the program downloads beside its stock and price files
' (frmMain's LoadElrotraC and LoadSyvofen) and starts as "upfile.exe <zip>": it unpacks the zip into
' the zip's own folder, over the files there, and ends.
Imports System.IO
Imports System.IO.Compression

Module Upfile

    Function Main(ByVal args() As String) As Integer
        If args.Length = 0 Then Return 1
        Dim zip As String = args(0).Trim(""""c)
        ' The folder as the program names it, with Windows or Unix separators.
        Dim folder As String = zip.Substring(0, zip.LastIndexOfAny({"\"c, "/"c}) + 1)
        Using archive As ZipArchive = ZipFile.OpenRead(zip)
            For Each entry As ZipArchiveEntry In archive.Entries
                If entry.Name <> "" Then entry.ExtractToFile(folder & entry.FullName, True)
            Next
        End Using
        Return 0
    End Function

End Module
