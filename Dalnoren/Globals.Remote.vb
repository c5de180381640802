Imports System.IO
Imports System.Net
Imports System.Xml

Namespace Dalnoren
Partial Public Module Globals

    Public ACwebPrimaryAllServices As ACwebPrimaryAll.ACWeb1
    Public AcwebBackupAllServices As ACWebBackup.ACWeb1
    Public ACWebSuppAllServices As ACWepSuppAll.ACWeb1
    Public ACWebSuppV8AllServices As ACWebSuppV8.SYBEMEXCatalogue
    Public AcwebBackupV8AllServiceRev1 As AcwebBackupV8rev1.SYBEMEXCatalogue
    Public V8BackupTestService As V8BackupTest.SYBEMEXCatalogue
    Public MotServices As MOTService.MotHistoryService
    Public ACwebV8DataRev1 As ACV8rev4.SYBEMEXCatalogue
    Public FPSAllServicesRev3 As SYBEMEXCatService

    ' The base addresses that ClearfrmMain sets beside MainUrl and PicUrl: the VRM look-up, the
    ' bulletins, the misc service (versions) and the V8 downloads.
    Public VrmUrlini As String
    Public PDFUrl As String
    Public MiscUrl As String
    Public MainV8Url As String

    ''' <summary>
    ''' Creates the web service proxies that the program calls through. Each takes its address from
    ''' its own setting in Autocat.exe.config.
    ''' </summary>
    Public Sub CreateWebServices()
        ACwebPrimaryAllServices = New ACwebPrimaryAll.ACWeb1
        AcwebBackupAllServices = New ACWebBackup.ACWeb1
        ACWebSuppAllServices = New ACWepSuppAll.ACWeb1
        ACWebSuppV8AllServices = New ACWebSuppV8.SYBEMEXCatalogue
        AcwebBackupV8AllServiceRev1 = New AcwebBackupV8rev1.SYBEMEXCatalogue
        V8BackupTestService = New V8BackupTest.SYBEMEXCatalogue
        MotServices = New MOTService.MotHistoryService
        ACwebV8DataRev1 = New ACV8rev4.SYBEMEXCatalogue
        ACwebV8DataPrimary = New ACwebv8Data.SYBEMEXCatalogue
        AcwebBackupV8AllServices = New AcwebBackupV8.SYBEMEXCatalogue
        FPSAllServicesRev3 = New SYBEMEXCatService
    End Sub

    ''' <summary>
    ''' The address with its scheme, host and port swapped for the CatalogueServer setting, when that
    ''' is set; path and query stay. An address on this machine already (one that a server's reply
    ''' names, such as its backup server) is kept.
    ''' </summary>
    Public Function ServerUrl(ByVal Url As String) As String
        Dim server As String = My.Settings.CatalogueServer
        If server = String.Empty OrElse Url Is Nothing OrElse Url.IndexOf("://") < 0 Then Return Url
        Dim given As Uri = Nothing
        If Uri.TryCreate(Url, UriKind.Absolute, given) AndAlso given.IsLoopback Then Return Url
        Dim pathStart As Integer = Url.IndexOf("/"c, Url.IndexOf("://") + 3)
        Return server.TrimEnd("/"c) & If(pathStart < 0, "/", Url.Substring(pathStart))
    End Function

    ''' <summary>
    ''' Reads Url with an HTTP GET. Url comes back holding the reply text, or "" when no reply came,
    ''' and the reply is loaded into Doc (a new document when Doc is Nothing). True only when a reply
    ''' came and parsed as XML; otherwise ErrMsg holds the reason. TimeOut is in seconds, 0 for the
    ''' default.
    ''' </summary>
    Public Function GetRemoteXML(ByRef Url As String, Optional ByRef Doc As XmlDocument = Nothing, Optional ByRef ErrMsg As String = "", Optional ByVal TimeOut As Integer = 0) As Boolean
        ErrMsg = String.Empty
        Try
            Dim request As HttpWebRequest = WebRequest.Create(ServerUrl(Url))
            If TimeOut > 0 Then request.Timeout = TimeOut * 1000
            Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
                Url = reader.ReadToEnd()
            End Using
        Catch ex As Exception
            Url = String.Empty
            ErrMsg = ex.Message
            Return False
        End Try
        Try
            If Doc Is Nothing Then Doc = New XmlDocument
            Doc.LoadXml(Url)
            Return True
        Catch ex As XmlException
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves the file at Url as FileName. When Quiet is set a failed download leaves no file and
    ''' returns False; otherwise the error is thrown to the caller.
    ''' </summary>
    Public Function DownloadFile(ByVal Url As String, ByVal FileName As String, ByVal Quiet As Boolean) As Boolean
        Try
            Using client As New WebClient
                client.DownloadFile(ServerUrl(Url), FileName)
            End Using
            ' A downloaded program can be started, as on Windows (Mono starts only files with the
            ' execute permission).
            If IO.Path.DirectorySeparatorChar = "/"c AndAlso FileName.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then chmod(FileName, &O755)
            Return True
        Catch ex As Exception
            If File.Exists(FileName) Then File.Delete(FileName)
            If Not Quiet Then Throw
            Return False
        End Try
    End Function

    ' The C library's chmod as Mono itself reaches it, so that the Windows path is read as its
    ' other file calls read it.
    <Runtime.InteropServices.DllImport("__Internal")>
    Private Function chmod(ByVal path As String, ByVal mode As Integer) As Integer
    End Function

End Module
End Namespace
