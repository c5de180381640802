Imports System.Diagnostics

' Each test runs the built InstallerClass.dll in its host, Mono's installutil, in a working folder
' that holds C:/garrevex, as the README's install command does.
Public Class InstallerTests

    Private ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory

    Private Function NewFolder(withScript As Boolean) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "inst" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "C:", "garrevex", "Misc"))
        File.Copy(Path.Combine(Here, "InstallerClass.dll"), Path.Combine(dir, "InstallerClass.dll"))
        If withScript Then File.Copy(Path.Combine(Here, "reg_dlls.cmd"), Path.Combine(dir, "C:", "garrevex", "Misc", "reg_dlls.cmd"))
        Return dir
    End Function

    ' Runs "mono installutil.exe [/u] InstallerClass.dll" in dir and returns what it printed.
    Private Function RunHost(dir As String, Optional uninstall As Boolean = False) As String
        Dim installUtil = Path.Combine(Path.GetDirectoryName(GetType(Object).Assembly.Location), "installutil.exe")
        Dim si As New ProcessStartInfo("mono", """" & installUtil & """ " & If(uninstall, "/u ", "") & "InstallerClass.dll")
        si.WorkingDirectory = dir
        si.UseShellExecute = False
        si.RedirectStandardOutput = True
        si.RedirectStandardError = True
        Using p = Process.Start(si)
            Dim err = p.StandardError.ReadToEndAsync()
            Dim out = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return out & err.Result
        End Using
    End Function

    Private Function G(dir As String, name As String) As String
        Return Path.Combine(dir, "C:", "garrevex", name)
    End Function

    <Fact>
    Public Sub InstallMarksSwapsTheExecutableAndStartsTheScript()
        Dim dir = NewFolder(True)
        File.WriteAllText(G(dir, "ACat.exe"), "old")
        File.WriteAllText(G(dir, "Autocat.exe"), "new")

        Dim log = RunHost(dir)

        Assert.DoesNotContain("Can not create installer", log)
        Assert.True(File.Exists(G(dir, "5U9R3SS.dl")))
        Assert.Equal("new", File.ReadAllText(G(dir, "ACat.exe")))
        Assert.False(File.Exists(G(dir, "Autocat.exe")))
        Dim moved = Directory.GetFiles(Path.Combine(dir, "C:", "garrevex")).Where(Function(f) Text.RegularExpressions.Regex.IsMatch(Path.GetFileName(f), "^ACat\d+\.exe$"))
        Assert.Equal("old", File.ReadAllText(Assert.Single(moved)))
        ' The script is not waited for: it shows up a moment later.
        Dim started = G(dir, Path.Combine("Misc", "reg_dlls.log"))
        For i = 1 To 50
            If File.Exists(started) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(File.Exists(started))
    End Sub

    <Fact>
    Public Sub InstallWithoutEitherExecutableGoesThrough()
        Dim dir = NewFolder(True)

        Dim log = RunHost(dir)

        Assert.DoesNotContain("Can not create installer", log)
        Assert.DoesNotContain("OnBeforeRollback", log)
        Assert.True(File.Exists(G(dir, "5U9R3SS.dl")))
        Assert.Empty(Directory.GetFiles(Path.Combine(dir, "C:", "garrevex"), "*.exe"))
    End Sub

    ' Mono's installutil /u runs OnBeforeUninstall, Install and OnAfterUninstall; it never calls Uninstall.
    <Fact>
    Public Sub UninstallDeletesTheMarkerAndVr()
        Dim dir = NewFolder(True)
        File.WriteAllText(G(dir, "5U9R3SS.dl"), "")
        File.WriteAllText(G(dir, "vr"), "8.1")

        Dim log = RunHost(dir, uninstall:=True)

        Assert.Contains("OnBeforeUninstall", log)
        Assert.False(File.Exists(G(dir, "5U9R3SS.dl")))
        Assert.False(File.Exists(G(dir, "vr")))
    End Sub

    ' Without the script the start in OnAfterInstall fails, so the host rolls back; Mono's installutil
    ' then commits all the same, and Commit makes the marker anew.
    <Fact>
    Public Sub FailedInstallRollsBackThenMonoCommits()
        Dim dir = NewFolder(False)
        File.WriteAllText(G(dir, "vr"), "8.1")

        Dim log = RunHost(dir)

        Assert.Contains("Can not create installer", log)
        Assert.True(log.IndexOf("OnAfterRollback") < log.IndexOf("OnCommitting"))
        Assert.False(File.Exists(G(dir, "vr")))
        Assert.True(File.Exists(G(dir, "5U9R3SS.dl")))
    End Sub

End Class
