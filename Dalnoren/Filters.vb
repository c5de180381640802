' Keeps a list of header definition rows in HeadersList, fetched from a web service when the local
' cache is missing or stale and otherwise read from a binary file in the application folder. The
' constructor drives every step: it reads a version string from the server, compares it with the
' one saved in FilterVer.dat, and picks the server or the local path. A server load rewrites
' Headers.dat first and FilterVer.dat only after that succeeds. Each step logs its own exceptions
' instead of throwing.
Option Compare Text

Imports System.IO
Imports System.Runtime.Serialization

Namespace Dalnoren
Public Class Filters
    ''' <summary>
    ''' Starts as an empty list, so if every load fails the list is empty rather than Nothing; each
    ''' successful load replaces the whole list.
    ''' </summary>
    Public HeadersList As New List(Of Headers)
    Private VerFileLocation As String = Application.StartupPath & "\FilterVer.dat"
    Private HeadersFileLocation As String = Application.StartupPath & "\Headers.dat"
    Private ServerVer As String = String.Empty
    Private LocalVer As String = String.Empty
    ''' <summary>
    ''' Serializable because BinaryFormatter writes List(Of Headers) to Headers.dat; renaming or
    ''' moving this class changes the type name HeadersBinder accepts.
    ''' </summary>
    <Serializable> Public Class Headers
        Public Property Sec As String
        Public Property ProdCode As String
        Public Property Field As String
        Public Property FieldName As String
        Public Property SplitChr As String
        Public Property SplitValue As String
        Public Property SplitLabels As String
        Public Property ReplaceChars As String
    End Class

    Public Class HeadersComplete
        Public Property HeaderValue As String
        Public Property HeaderIndex As Integer
    End Class

    ''' <summary>
    ''' Limits what Deserialize may build from Headers.dat to Headers, an array of Headers and
    ''' List(Of Headers); any other type name throws, which LoadHeadersFromLocal catches and logs.
    ''' </summary>
    Private Class HeadersBinder
        Inherits SerializationBinder

        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            Dim headersName As String = GetType(Headers).FullName
            If typeName = headersName Then Return GetType(Headers)
            If typeName = headersName & "[]" Then Return GetType(Headers())
            ' A generic list's type name embeds its element's assembly-qualified name, so only the
            ' prefix up to the comma after Headers' full name is matched.
            If typeName.StartsWith("System.Collections.Generic.List`1[[" & headersName & ",") Then Return GetType(List(Of Headers))
            Throw New SerializationException("Unexpected type in headers file: " & typeName)
        End Function
    End Class


    ''' <summary>
    ''' Builds one Headers per row of the first returned table, mapping the ReplaceChrs column to
    ''' ReplaceChars. The two branches differ only in which service supplies the DataSet. A row
    ''' value that cannot convert to String throws before HeadersList is assigned, so the old list
    ''' stays.
    ''' </summary>
    Protected Sub LoadHeadersFromServer()
        Try
            If testV8 Then
                Dim ds2 = ACWebSuppAllServices.GetCustDatQ("USERNAME_PLACEHOLDER", "PASSWORD_PLACEHOLDER", "DEMOREL", "257")
                HeadersList = (From dr In ds2.Tables(0).Rows Select New Headers() With {
                                   .Sec = dr("Sec"),
                                   .ProdCode = dr("ProdCode"),
                                   .Field = dr("Field"),
                                   .FieldName = dr("FieldName"),
                                   .SplitChr = dr("SplitChr"),
                                   .SplitValue = dr("SplitValue"),
                                   .SplitLabels = dr("SplitLabels"),
                                   .ReplaceChars = dr("ReplaceChrs")
                               }).ToList()
            Else
                Dim ds2 = V8BackupTestService.GetFieldSplitting(UserName, Enc.Encr(Password, False))
                HeadersList = (From dr In ds2.Tables(0).Rows Select New Headers() With {
                                   .Sec = dr("Sec"),
                                   .ProdCode = dr("ProdCode"),
                                   .Field = dr("Field"),
                                   .FieldName = dr("FieldName"),
                                   .SplitChr = dr("SplitChr"),
                                   .SplitValue = dr("SplitValue"),
                                   .SplitLabels = dr("SplitLabels"),
                                   .ReplaceChars = dr("ReplaceChrs")
                               }).ToList()

            End If

            ' A failed save leaves the old or absent version file, so the next start goes to the
            ' server again.
            If SaveHeadersToLocal() Then WriteLocalVer()
        Catch ex As Exception
            WriteAClog("LoadHeaders ERROR - " & ex.Message)
        End Try
    End Sub

    Protected Sub LoadHeadersFromLocal()
        Try
            Using ms As Stream = New FileStream(HeadersFileLocation, FileMode.Open, FileAccess.Read, FileShare.Read)
            Dim formatter As IFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            formatter.Binder = New HeadersBinder()

            ' DirectCast throws if the root object is not a List(Of Headers), e.g. a bare Headers
            ' array that the binder allowed.
            HeadersList = DirectCast(formatter.Deserialize(ms), List(Of Headers))
            End Using
        Catch ex As Exception
            WriteAClog("LoadHeadersFromLocal ERROR - " & ex.Message)
        End Try
    End Sub

    Protected Function SaveHeadersToLocal() As Boolean
        Try
            Using ms As Stream = New FileStream(HeadersFileLocation, FileMode.Create, FileAccess.Write, FileShare.Write)
            Dim formatter As IFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter()

            formatter.Serialize(ms, HeadersList)
            End Using
            Return True
        Catch ex As Exception
            WriteAClog("SaveHeadersToLocal ERROR - " & ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' If GetServerVer failed, ServerVer is still empty and an empty line is written.
    ''' </summary>
    Private Sub WriteLocalVer()
        Try
            Using fs = New FileStream(VerFileLocation, FileMode.Create, FileAccess.Write, FileShare.Write)
                Using sw = New StreamWriter(fs)
                    sw.WriteLine(ServerVer)
                End Using
            End Using
        Catch ex As Exception
            WriteAClog("WriteLocalVer ERROR - " & ex.Message)
        End Try
    End Sub

    Private Sub GetServerVer()
        Try
            ServerVer = AcwebBackupAllServices.LoadParam(UserName, Enc.Encr(Password, False), "FieldSplitUpdate")
        Catch ex As Exception
            WriteAClog("GetServerVer ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads only the first line; ReadLine drops the line break WriteLocalVer added, so an
    ''' unchanged version compares equal.
    ''' </summary>
    Private Sub GetLocalVer()
        Try
            Using New FileStream(VerFileLocation, FileMode.Open, FileAccess.Read, FileShare.Read)
                Using fs As StreamReader = New StreamReader(VerFileLocation)
                    LocalVer = fs.ReadLine
                End Using
            End Using
        Catch ex As Exception
            WriteAClog("GetLocalVer ERROR - " & ex.Message)
        End Try

    End Sub

    Public Sub New()
        Try
            GetServerVer()
            If Not IO.File.Exists(VerFileLocation) Then
                LoadHeadersFromServer()
            Else
                GetLocalVer()
                ' Clearing LocalVer forces the server path whenever ServerVer is non-empty, e.g.
                ' "12" against "" differs.
                If testV8 Then LocalVer = ""
                ' Option Compare Text makes this comparison case-insensitive, so versions
                ' differing only in letter case count as equal.
                If Not LocalVer = ServerVer Then
                    LoadHeadersFromServer()
                Else
                    LoadHeadersFromLocal()
                End If
            End If
        Catch ex As Exception
            WriteAClog("Failed to create instance of Filter.Headers")
        End Try

    End Sub
End Class
End Namespace
