' Restores and records the consumables window's size, position and maximized state in an ini file
' named after Pcn under DataFiles. LoadUserSettings reads the ConsScreen section when saved
' geometry exists; otherwise it writes the form's current geometry as starting values. Closing the
' form calls SaveUserSettings to store the geometry again.
Option Compare Text

Imports System.IO
Imports System.Text
Imports C1.Win.C1FlexGrid

Namespace Dalnoren.Consumables
Partial Public Class frmConsumables
    Inherits System.Windows.Forms.Form

#Region "Form Events"
    Private Sub LoadUserSettings()
        Dim SettingsPath As String = Application.StartupPath & "\DataFiles\" & Pcn & ".ini"

        ' Creating the folder first lets the first run write its file there.
        If Not Directory.Exists(Application.StartupPath & "\DataFiles\") Then
            Directory.CreateDirectory(Application.StartupPath & "\DataFiles\")
        End If

        If File.Exists(SettingsPath) Then
            'Read settings file
            Dim ReturnString As StringBuilder = New StringBuilder(500)
            Dim temp As Boolean

            ' Width serves as the marker for saved geometry. A file without it, such as one
            ' holding only other sections, gets the current geometry written instead of read.
            GetPrivateProfileString("ConsScreen", "Width", "", ReturnString, ReturnString.Capacity, SettingsPath)
            If ReturnString.Length = 0 Then
                temp = (Me.WindowState = FormWindowState.Maximized)
                WritePrivateProfileString("ConsScreen", "Maximized", temp, SettingsPath)

                WritePrivateProfileString("ConsScreen", "Width", Me.Width, SettingsPath)
                WritePrivateProfileString("ConsScreen", "Height", Me.Height, SettingsPath)
                WritePrivateProfileString("ConsScreen", "Top", Me.Top, SettingsPath)
                WritePrivateProfileString("ConsScreen", "Left", Me.Left, SettingsPath)
            Else
                ' Each read reuses the same buffer, which the next GetPrivateProfileString call
                ' overwrites. Integer.Parse throws if a stored value is empty or not a whole
                ' number, for example a missing Height after only Width was saved.
                Me.Width = Integer.Parse(ReturnString.ToString)
                GetPrivateProfileString("ConsScreen", "Height", "", ReturnString, ReturnString.Capacity, SettingsPath)
                Me.Height = Integer.Parse(ReturnString.ToString)
                GetPrivateProfileString("ConsScreen", "Top", "", ReturnString, ReturnString.Capacity, SettingsPath)
                ' Negative positions are clamped, so a saved Top of -8 becomes 0.
                Me.Top = Integer.Parse(ReturnString.ToString) : If Me.Top < 0 Then Me.Top = 0
                GetPrivateProfileString("ConsScreen", "Left", "", ReturnString, ReturnString.Capacity, SettingsPath)
                Me.Left = Integer.Parse(ReturnString.ToString) : If Me.Left < 0 Then Me.Left = 0
                GetPrivateProfileString("ConsScreen", "Maximized", "", ReturnString, ReturnString.Capacity, SettingsPath)
                ' Maximized is applied after the normal bounds are set. CBool throws if the stored
                ' text is not a Boolean, such as an empty value.
                If CBool(ReturnString.ToString) Then Me.WindowState = FormWindowState.Maximized
            End If
        Else
            Dim temp As Boolean
            temp = (Me.WindowState = FormWindowState.Maximized)
            WritePrivateProfileString("ConsScreen", "Maximized", temp, SettingsPath)

            WritePrivateProfileString("ConsScreen", "Width", Me.Width, SettingsPath)
            WritePrivateProfileString("ConsScreen", "Height", Me.Height, SettingsPath)
            WritePrivateProfileString("ConsScreen", "Top", Me.Top, SettingsPath)
            WritePrivateProfileString("ConsScreen", "Left", Me.Left, SettingsPath)
        End If
        windState = Me.WindowState
    End Sub

    Private Sub frmConsumables_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveUserSettings()
    End Sub
#End Region

#Region "Types"
    Private Structure APParts
        Public ConsumablePart As String
        Public APPartsList As List(Of String)
    End Structure

    Public Enum ProductLookupType As Integer
        Button = 0
        Filter = 1
        Search = 2
    End Enum

    Public Enum Supplier As Integer
        Loyds = 0
        Sealey = 1
    End Enum

    Public Enum TierLevel As Integer
        Home = 0
        FirstTier = 1
        SecondTier = 2
        None = 3
    End Enum
#End Region

End Class
End Namespace
