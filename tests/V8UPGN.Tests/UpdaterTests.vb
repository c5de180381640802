Imports System.Diagnostics
Imports System.IO.Compression

' Each test starts the built V8UPGN.exe from C:/garrevex in a working folder, as frmMain starts it
' ("C:\garrevex\V8UPGN.exe <zip URL>"), and reads the files it leaves. The updater ends with End, or
' stays in its closing MsgBox, so a test ends it once the files show the result.
Public Class UpdaterTests

    Private ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory

    Private Function NewFolder() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "upgn" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "C:", "garrevex"))
        For Each name In {"V8UPGN.exe", "Components.dll"}
            File.Copy(Path.Combine(Here, name), G(dir, name))
        Next
        Return dir
    End Function

    Private Function G(dir As String, name As String) As String
        Return Path.Combine(dir, "C:", "garrevex", name)
    End Function

    Private Function Start(dir As String, Optional arg As String = "") As Process
        Dim si As New ProcessStartInfo("mono", """" & G(dir, "V8UPGN.exe") & """ " & arg)
        si.WorkingDirectory = dir
        si.UseShellExecute = False
        Return Process.Start(si)
    End Function

    ' Waits until done() holds or the updater has ended; then ends the updater.
    Private Sub WaitFor(p As Process, done As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(60)
        While Not done() AndAlso Not p.HasExited AndAlso DateTime.Now < until
            Threading.Thread.Sleep(200)
        End While
        Threading.Thread.Sleep(200)
        If Not p.HasExited Then p.Kill()
        p.WaitForExit()
    End Sub

    <Fact>
    Public Sub UpdateDownloadsUnpacksAndSwapsTheProgram()
        Dim dir = NewFolder()
        File.WriteAllText(G(dir, "autocat.exe"), "running")
        File.WriteAllText(G(dir, "acat.exe"), "short")
        File.WriteAllText(G(dir, "oldacat.exe"), "previous")
        File.WriteAllText(G(dir, "oldacat1234.exe"), "stale")
        Dim zip = Path.Combine(dir, "acat.zip")
        Using archive = ZipFile.Open(zip, ZipArchiveMode.Create)
            Using w As New StreamWriter(archive.CreateEntry("autocat.exe").Open())
                w.Write("new")
            End Using
        End Using

        WaitFor(Start(dir, New Uri(zip).AbsoluteUri), Function() Not File.Exists(G(dir, "oldacat1234.exe")))

        Assert.Equal("new", File.ReadAllText(G(dir, "autocat.exe")))
        Assert.Equal("new", File.ReadAllText(G(dir, "acat.exe")))
        Assert.Equal("running", File.ReadAllText(G(dir, "oldacatv8.exe")))
        Assert.Equal("short", File.ReadAllText(G(dir, "oldacat.exe")))
        Assert.False(File.Exists(G(dir, "acatV8.zip")))
    End Sub

    <Fact>
    Public Sub NoV8updEndsWithoutTouchingAFile()
        Dim dir = NewFolder()
        File.WriteAllText(G(dir, "noV8upd.dl"), "")
        File.WriteAllText(G(dir, "autocat.exe"), "running")
        File.WriteAllText(G(dir, "oldacat1234.exe"), "stale")

        Dim p = Start(dir, "file:///nowhere/acat.zip")

        Assert.True(p.WaitForExit(60000))
        Assert.Equal("running", File.ReadAllText(G(dir, "autocat.exe")))
        Assert.True(File.Exists(G(dir, "oldacat1234.exe")))
        Assert.False(File.Exists(G(dir, "acatV8.zip")))
    End Sub

    <Fact>
    Public Sub NoZipArgumentOnlyDeletesStaleBackups()
        Dim dir = NewFolder()
        File.WriteAllText(G(dir, "autocat.exe"), "running")
        File.WriteAllText(G(dir, "oldacat.exe"), "previous")
        File.WriteAllText(G(dir, "oldacatv8.exe"), "previous v8")
        File.WriteAllText(G(dir, "oldacatv8123.exe"), "stale")

        WaitFor(Start(dir), Function() Not File.Exists(G(dir, "oldacatv8123.exe")))

        Assert.False(File.Exists(G(dir, "oldacatv8123.exe")))
        Assert.Equal("running", File.ReadAllText(G(dir, "autocat.exe")))
        Assert.Equal("previous", File.ReadAllText(G(dir, "oldacat.exe")))
        Assert.Equal("previous v8", File.ReadAllText(G(dir, "oldacatv8.exe")))
    End Sub

    ' A server on 127.0.0.1 has no zip: by the time it answers "404", the download has made an empty zip.
    <Fact>
    Public Sub UnfetchableUrlRemovesThePartialZip()
        Dim dir = NewFolder()
        File.WriteAllText(G(dir, "autocat.exe"), "running")
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Using server As New Net.HttpListener()
            server.Prefixes.Add("http://127.0.0.1:" & port & "/")
            server.Start()
            Dim p = Start(dir, "http://127.0.0.1:" & port & "/acat.zip")
            Dim request = server.GetContextAsync()
            Assert.True(request.Wait(60000))
            Dim zip = G(dir, "acatV8.zip")
            Assert.True(File.Exists(zip))
            request.Result.Response.StatusCode = 404
            request.Result.Response.Close()

            WaitFor(p, Function() Not File.Exists(zip))

            Assert.False(File.Exists(zip))
            Assert.Equal("running", File.ReadAllText(G(dir, "autocat.exe")))
        End Using
    End Sub

End Class
