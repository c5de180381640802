Option Explicit On

Imports System.Runtime.InteropServices
Public Class frmUpgrade
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Late-bound Windows Shell object, created with the form; Unzip uses its folder namespaces to
    ''' extract the archive.
    ''' </summary>
    Dim shObj = CreateObject("Shell.Application")

    Private Sub frmUpgrade_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim AcatPath As String = "C:\garrevex\"
        Dim ZipFileName As String = ""

        Try
            ' A marker file in the install folder cancels the update: End stops the whole program
            ' at once, so the list entry is never really seen.
            If IO.File.Exists(AcatPath & "noV8upd.dl") Then
                ListBox1.Items.Add("Found noV8upd.dl")
                End
            End If
            ' The first command-line argument containing ".zip" is taken as the download source;
            ' with none, the download and replace steps are skipped and only backup cleanup runs.
            For Each Str As String In Environment.GetCommandLineArgs()
                If Str.Contains(".zip") Then
                    ZipFileName = Str
                    Exit For
                End If
            Next

            If ZipFileName <> "" Then
                lblInfo.Text = "Downloading - Please Wait..."

                ' DownloadFile blocks until done and throws on failure, which jumps to the outer
                ' handler that deletes any partial archive.
                Dim dwns As New Net.WebClient

                'Get updated Autocat
                dwns.DownloadFile(ZipFileName, AcatPath & "acatV8.zip")
                ListBox1.Items.Add("Downloaded acatv8.zip")
                lblInfo.Text = "Download Complete - Please Wait..."

                If IO.File.Exists(AcatPath & "acatV8.zip") Then
                    If IO.File.Exists(AcatPath & "autocat.exe") Then
                        Try
                            If IO.File.Exists(AcatPath & "oldacatv8.exe") Then
                                IO.File.Delete(AcatPath & "oldacatv8.exe")
                                ListBox1.Items.Add("autocat.exe = oldacatv8.exe")
                                ListBox1.Items.Add("Delete oldacatv8.exe")
                            End If
                            ' VB Rename fails if the target already exists. The handler then uses
                            ' a time-stamped name built without zero padding, so 9:05:07 gives
                            ' "oldacatv8957.exe".
                            Rename(AcatPath & "autocat.exe", AcatPath & "oldacatv8.exe")
                        Catch ex As Exception
                            Rename(AcatPath & "autocat.exe", AcatPath & "oldacatv8" & Now.Hour & Now.Minute & Now.Second & ".exe")
                            ListBox1.Items.Add("autocat.exe = oldacatv8" & Now.Hour & Now.Minute & Now.Second & ".exe")
                        End Try
                    End If

                    ' Extraction must come after the rename so the new autocat.exe does not
                    ' collide with the running copy's name.
                    Unzip(AcatPath)
                    ListBox1.Items.Add("autocat.exe unzipped")

                    IO.File.Delete(AcatPath & "acatV8.zip")

                    ' acat.exe is only replaced when extraction produced autocat.exe; otherwise
                    ' the old acat.exe stays untouched.
                    If IO.File.Exists(AcatPath & "autocat.exe") Then
                        Try
                            If IO.File.Exists(AcatPath & "oldacat.exe") Then
                                IO.File.Delete(AcatPath & "oldacat.exe")
                                ListBox1.Items.Add("Delete oldacat.exe")
                            End If
                            If IO.File.Exists(AcatPath & "acat.exe") Then
                                Rename(AcatPath & "acat.exe", AcatPath & "oldacat.exe")
                                ListBox1.Items.Add("acat.exe = oldacat.exe")
                            End If
                        Catch ex As Exception
                            Rename(AcatPath & "acat.exe", AcatPath & "oldacat" & Now.Hour & Now.Minute & Now.Second & ".exe")
                            ListBox1.Items.Add("acat.exe = oldacat" & Now.Hour & Now.Minute & Now.Second & ".exe")
                        End Try

                        If IO.File.Exists(AcatPath & "acatV8.zip") Then
                            IO.File.Delete(AcatPath & "acatV8.zip")
                            ListBox1.Items.Add("Delete acatV8.zip")
                        End If

                        ' File.Copy throws if acat.exe still exists, which is why it is renamed to
                        ' a backup first. Copying leaves autocat.exe in place as well.
                        IO.File.Copy(AcatPath & "autocat.exe", AcatPath & "acat.exe")
                        ListBox1.Items.Add("autocat.exe renamed to acat.exe")
                    End If
                End If
            End If

            'Delete old exe
            Dim oldFiles As [String]() = IO.Directory.GetFiles(AcatPath, "oldacat*.exe", IO.SearchOption.TopDirectoryOnly)
            For Each file As [String] In oldFiles
                ' The two fixed-name backups are kept; only time-stamped ones are removed, and a
                ' failed delete is ignored so the rest continue.
                If IO.Path.GetFileName(file) <> "oldacat.exe" And IO.Path.GetFileName(file) <> "oldacatv8.exe" Then
                    Try
                        IO.File.Delete(file)
                        ListBox1.Items.Add("Delete - " & file)
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' End exits the application right after the message, so the form itself never stays
            ' open.
            MsgBox("'Update complete please reload the catalog'", vbInformation)
            End

        Catch ex As Exception
            ListBox1.Items.Add("Update failed - " & ex.Message)
            lblInfo.Text = "Update failed"
            MsgBox("Update failed: " & ex.Message, vbExclamation)
            ' Removes a partially or fully downloaded archive so the next run starts without it.
            If IO.File.Exists(AcatPath & "acatV8.zip") Then
                IO.File.Delete(AcatPath & "acatV8.zip")
                ListBox1.Items.Add("Delete acatV8.zip")
            End If
        End Try
    End Sub

    Private Sub Unzip(ByVal newpth As String)
        Dim output As Object
        Dim input As Object
        ' Files are extracted into the running program's startup folder, while the archive is read
        ' from newpth.
        output = shObj.Namespace(Application.StartupPath)
        input = shObj.NameSpace(newpth & "acatV8.zip")
        ' Shell CopyHere option 4 suppresses the progress dialog.
        output.CopyHere(input.Items, 4)
    End Sub

End Class
