' Custom installer actions manage files under C:\GarreVex. Before install and at commit, an empty
' marker file 5U9R3SS.dl is created if absent, while rollback and uninstall delete it along with a
' file named vr. After install, the current Acat.exe is renamed with a timestamp, Autocat.exe
' becomes ACat.exe, and a command script runs in a hidden window.
Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.IO
Imports Microsoft.VisualBasic

<RunInstaller(True)> Public Class InstallerClass

    Inherits System.Configuration.Install.Installer
    Public Sub New()

    End Sub

    Protected Overrides Sub OnAfterRollback(savedState As IDictionary)
        MyBase.OnAfterRollback(savedState)
        ' Each delete is guarded by File.Exists, so rollback still succeeds when setup stopped
        ' before these files were made.
        If File.Exists("C:\GarreVex\5U9R3SS.dl") = True Then File.Delete("C:\GarreVex\5U9R3SS.dl")
        If File.Exists("C:\GarreVex\vr") = True Then File.Delete("C:\GarreVex\vr")
    End Sub
    Public Overrides Sub Commit(savedState As IDictionary)
        MyBase.Commit(savedState)
        ' Dispose closes the stream File.Create returns, so the marker is left empty and not held
        ' open.
        If File.Exists("C:\garrevex\5U9R3SS.dl") = False Then File.Create("C:\garrevex\5U9R3SS.dl").Dispose()
    End Sub
    Protected Overrides Sub OnBeforeInstall(savedState As IDictionary)
        MyBase.OnBeforeInstall(savedState)
        If File.Exists("C:\garrevex\5U9R3SS.dl") = False Then File.Create("C:\garrevex\5U9R3SS.dl").Dispose()

    End Sub
    Protected Overrides Sub OnAfterInstall(savedState As IDictionary)
        MyBase.OnAfterInstall(savedState)
        Console.WriteLine("OnAfterInstall method of MyInstaller called")
        Dim startInfo As New ProcessStartInfo("C:\Garrevex\Misc\reg_dlls.cmd")
        startInfo.WindowStyle = ProcessWindowStyle.Hidden
        ' The old executable is moved aside first, because the next rename targets ACat.exe.
        ' Date and time parts are padded, so 2024-03-01 14:05:09 gives ACat20240301140509.exe.
        If File.Exists("C:\GarreVex\Acat.exe") Then FileSystem.Rename("C:\GarreVex\Acat.exe", "C:\GarreVex\ACat" & Now.ToString("yyyyMMddHHmmss") & ".exe")
        If File.Exists("C:\GarreVex\Autocat.exe") Then FileSystem.Rename("C:\GarreVex\Autocat.exe", "C:\GarreVex\ACat.exe")
        ' The script starts only after both renames, and the method returns without waiting for
        ' it.
        Process.Start(startInfo)

    End Sub

    Protected Overrides Sub OnBeforeUninstall(savedState As IDictionary)
        MyBase.OnBeforeUninstall(savedState)
        If File.Exists("C:\GarreVex\5U9R3SS.dl") = True Then File.Delete("C:\GarreVex\5U9R3SS.dl")
        If File.Exists("C:\GarreVex\vr") = True Then File.Delete("C:\GarreVex\vr")
    End Sub
End Class
