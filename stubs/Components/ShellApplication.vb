' Stand-in for the Windows shell's Shell.Application COM object, as far as the updaters use it:
' Namespace opens a folder or a zip file as a folder, Items lists what it holds, and CopyHere
' unpacks the items of a zip folder into a folder (System.IO.Compression does the unpacking).
' It works synchronously and overwrites what is there, so the options (4 = no progress dialog)
' have nothing left to change.
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices

<ProgId("Shell.Application")>
Public Class ShellApplication

    Public Function [Namespace](vDir As Object) As ShellFolder
        Return New ShellFolder(CStr(vDir))
    End Function

End Class

Public Class ShellFolder

    Private ReadOnly folderPath As String

    Friend Sub New(folderPath As String)
        Me.folderPath = folderPath
    End Sub

    Public Function Items() As ShellFolderItems
        Return New ShellFolderItems(folderPath)
    End Function

    Public Sub CopyHere(vItem As Object, Optional vOptions As Object = Nothing)
        Dim source = DirectCast(vItem, ShellFolderItems)
        Using zip As New ZipArchive(File.OpenRead(source.FolderPath), ZipArchiveMode.Read)
            For Each entry In zip.Entries
                Dim target = Path.Combine(folderPath, entry.FullName)
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                If entry.Name = "" Then Continue For
                Using input = entry.Open(), output = File.Create(target)
                    input.CopyTo(output)
                End Using
                ' A program unpacked here can be started, as any file can on Windows (Mono starts
                ' only files with the execute permission).
                If Path.DirectorySeparatorChar = "/"c AndAlso Path.GetExtension(target).Equals(".exe", StringComparison.OrdinalIgnoreCase) Then chmod(target, &O755)
            Next
        End Using
    End Sub

    <DllImport("libc")>
    Private Shared Function chmod(path As String, mode As Integer) As Integer
    End Function

End Class

Public Class ShellFolderItems

    Friend ReadOnly FolderPath As String

    Friend Sub New(folderPath As String)
        Me.FolderPath = folderPath
    End Sub

End Class
