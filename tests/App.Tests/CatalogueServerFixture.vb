Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Text
Imports System.Xml
Imports Xunit

''' <summary>
''' Runs the stand-in catalogue server (stubs/CatalogueServer) for the tests that use it, on the port of the
''' CatalogueServer setting in the tests' App.config (http://127.0.0.1:8765 when there is none), and stops it
''' when they are done. Tests join it through <c>&lt;Collection("CatalogueServer")&gt;</c>.
''' </summary>
Public Class CatalogueServerFixture
    Implements IDisposable

    Private ReadOnly Server As Process
    Private ReadOnly Output As New StringBuilder

    ''' <summary>The server's address, as the setting names it.</summary>
    Public ReadOnly Property Url As String

    Public Sub New()
        ProgramSettings.Load()
        Url = ConfiguredUrl().TrimEnd("/"c)
        Dim info As New ProcessStartInfo("mono", """" & ServerExe() & """ " & New Uri(Url).Port & " --parent=" & Process.GetCurrentProcess().Id) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Server = Process.Start(info)
        AddHandler Server.OutputDataReceived, AddressOf Collect
        AddHandler Server.ErrorDataReceived, AddressOf Collect
        Server.BeginOutputReadLine()
        Server.BeginErrorReadLine()
        Dim until As Date = Date.Now.AddSeconds(30)
        Do
            If Server.HasExited Then Throw New InvalidOperationException("The catalogue server stopped: " & Log)
            If Answers() Then Exit Do
            If Date.Now > until Then Throw New TimeoutException("The catalogue server did not answer at " & Url & ": " & Log)
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>What the server printed: one line per request it answered.</summary>
    Public ReadOnly Property Log As String
        Get
            SyncLock Output
                Return Output.ToString
            End SyncLock
        End Get
    End Property

    Private Sub Collect(sender As Object, e As DataReceivedEventArgs)
        If e.Data Is Nothing Then Exit Sub
        SyncLock Output
            Output.AppendLine(e.Data)
        End SyncLock
    End Sub

    Private Function Answers() As Boolean
        Try
            Dim request As WebRequest = WebRequest.Create(Url & "/acweb/acweb.asmx")
            request.Timeout = 2000
            request.GetResponse().Close()
            Return True
        Catch ex As WebException
            Return False
        End Try
    End Function

    ''' <summary>Where the test assembly was built (xunit may run a shadow copy of it).</summary>
    Private Shared Function TestAssembly() As String
        Return New Uri(GetType(CatalogueServerFixture).Assembly.CodeBase).LocalPath
    End Function

    ''' <summary>The CatalogueServer setting of the test assembly's config file.</summary>
    Private Shared Function ConfiguredUrl() As String
        Dim dll As String = TestAssembly()
        For Each config In {dll & ".config", AppDomain.CurrentDomain.SetupInformation.ConfigurationFile}
            If config Is Nothing OrElse Not File.Exists(config) Then Continue For
            Dim doc As New XmlDocument
            doc.Load(config)
            Dim value = doc.SelectSingleNode("//setting[@name='CatalogueServer']/value")
            If value IsNot Nothing AndAlso value.InnerText.Trim <> String.Empty Then Return value.InnerText.Trim
        Next
        Return "http://127.0.0.1:8765"
    End Function

    ''' <summary>The server beside the tests (a project reference copies it there), or else the newest
    ''' build under stubs/CatalogueServer/bin.</summary>
    Private Shared Function ServerExe() As String
        Dim folder As String = Path.GetDirectoryName(TestAssembly())
        If File.Exists(Path.Combine(folder, "CatalogueServer.exe")) AndAlso Directory.Exists(Path.Combine(folder, "data")) Then
            Return Path.Combine(folder, "CatalogueServer.exe")
        End If
        Dim dir As New DirectoryInfo(folder)
        Do While dir IsNot Nothing
            Dim bin As String = Path.Combine(dir.FullName, "stubs", "CatalogueServer", "bin")
            If Directory.Exists(bin) Then
                Dim built = New DirectoryInfo(bin).GetFiles("CatalogueServer.exe", SearchOption.AllDirectories)
                If built.Length > 0 Then Return built.OrderByDescending(Function(f) f.LastWriteTimeUtc).First.FullName
            End If
            dir = dir.Parent
        Loop
        Throw New FileNotFoundException("CatalogueServer.exe is not built (stubs/CatalogueServer)")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Server.HasExited Then
            Server.Kill()
            Server.WaitForExit(5000)
        End If
        Server.Dispose()
    End Sub
End Class

''' <summary>The tests that share one running catalogue server.</summary>
<CollectionDefinition("CatalogueServer")>
Public Class CatalogueServerCollection
    Implements ICollectionFixture(Of CatalogueServerFixture)
End Class
