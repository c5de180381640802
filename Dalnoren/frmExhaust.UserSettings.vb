Option Compare Text

Namespace Dalnoren
Partial Public Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'May 2016
    Private Function GetAPartCol(ByVal index As Integer) As Integer
        ' For the EPS and ECPLPL codes, indices 4 through 9 are rotated: 4 to 8 move one place
        ' right and 9 wraps to 4, so 6 gives 7 and 9 gives 4. Every other index, and every other
        ' code, passes through unchanged. Option Compare Text makes the code match
        ' case-insensitive.
        Dim ReturnVal As Integer = 0
        Try
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                If (index < 4 Or index > 9) Then
                    ReturnVal = index
                ElseIf (index = 9) Then
                    ReturnVal = 4
                Else
                    ReturnVal = index + 1
                End If
            Else
                ReturnVal = index
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
        Return ReturnVal
    End Function
    Private Function GetExhCol(ByVal index As Integer) As Integer
        ' Same rotation over 0 through 8: 0 to 7 become index+1 and 8 wraps to 0, so 3 gives 4 and
        ' 8 gives 0. Indices above 8 pass through unchanged.
        Dim ReturnVal As Integer = 0
        Try
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                If (index > 8) Then
                    ReturnVal = index
                ElseIf (index = 8) Then
                    ReturnVal = 0
                Else
                    ReturnVal = index + 1
                End If
            Else
                ReturnVal = index
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
        Return ReturnVal
    End Function
    'May 2016
    Private Sub cmdUse_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdUse.LinkClicked
        Try
            Dim ParentInvoke As String = String.Empty
            Dim i As Integer, Rw As C1.Win.C1FlexGrid.Row
            compClicked = True
            ' Fields 3, 6 and 5 of FullPrt, taken at the row selected in GrdComp, fill the exhaust
            ' text, CurImg and Sec.
            txtExhaust.Text = FullPrt(GetRow(GrdComp), 3)
            CurImg = FullPrt(GetRow(GrdComp), 6)
            Sec = FullPrt(GetRow(GrdComp), 5)
            Esupp1.Clear()
            ' Both stores are emptied to an upper bound of -1. This lets the check after
            ' PopProdInfo tell whether it put rows into Esupp1.
            Esupp1.ReDim(-1, -1, 0, 0)
            Esupp2.Clear()
            Esupp2.ReDim(-1, -1, 0, 0)

            ' A selection of 0 is read from row 1 of flxCatParts instead.
            If GetRow(GrdComp) = 0 Then
                i = 1
            Else
                i = GetRow(GrdComp)
            End If

            Rw = frmMain.flxCatParts.Rows(i)
            ' i is reused as the loop counter once Rw has been fetched. The 20 xinfo columns are
            ' joined with a caret after each one, so the string always ends in "^".
            For i = 1 To 20
                ParentInvoke = ParentInvoke & Rw("xinfo" & i) & "^"
            Next
            PopProdInfo(GrdPrtInfo, ParentInvoke)
            If Esupp1.UpperBound(1) >= 0 Then
                UpdateTdbGrid(GrdPrtInfo, Esupp1)
            End If

            ' compClicked stays True while the comp and display buttons are clicked, in that
            ' order, and is cleared afterwards.
            cmdComp.PerformClick()
            cmdDisplay.PerformClick()
            compClicked = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdExhaust_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdExhaust.LinkClicked
        Try
            ' The link's own text holds the toggle state. Hiding GrdPrtInfo1 relabels the link
            ' Info/7, and showing it again restores Exhaust/7.
            If cmdExhaust.Text = "Exhaust/7" Then
                cmdExhaust.Text = "Info/7"
                GrdPrtInfo1.Visible = False
            Else
                cmdExhaust.Text = "Exhaust/7"
                GrdPrtInfo1.Visible = True
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    'Aug 2016
    Private Sub tdbAPartInfo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbAPartInfo.MouseDown
        ' Only a press in column 2 puts the grid into edit mode at once.
        If tdbAPartInfo.MouseCol = 2 Then
            tdbAPartInfo.StartEditing()
        End If
    End Sub
    Private Sub GrdPrtInfo_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles GrdPrtInfo.OwnerDrawCell
        Try
            ' Columns 0 and 2 are drawn bold, but only once FontBoldStyle exists. Errors here go
            ' to WriteAClog rather than E7000.
            If Not FontBoldStyle Is Nothing Then
                If e.Col = 0 Then
                    e.Style = FontBoldStyle
                ElseIf e.Col = 2 Then
                    e.Style = FontBoldStyle
                End If
            End If
        Catch ex As Exception
            WriteAClog("GrdPrtInfo_OwnerDrawCell - " & ex.Message)
        End Try
    End Sub
    Private Sub SaveUserSettings()
        Dim IniPath As String
        Dim x As String
        Dim Y As String
        Dim z As String


        ' Settings are kept in DataFiles under the startup folder, with one ini file per Pcn. The
        ' folder is created on first save if it is missing.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\DataFiles\") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\DataFiles\")
        End If
        IniPath = Application.StartupPath & "\DataFiles\" & Pcn & ".ini"
        ' When maximized, only the flag is written, so the last normal bounds stay in the file for
        ' a later restore. A minimized form writes nothing. Values reach the ini as strings, with
        ' booleans written as True or False.
        If Me.WindowState = FormWindowState.Maximized Then
            x = "ExhaustScreen"
            Y = "Maximized"
            z = True
            WritePrivateProfileString(x, Y, z, IniPath)
        ElseIf Me.WindowState = FormWindowState.Normal Then
            x = "ExhaustScreen"
            Y = "Maximized"
            z = False
            WritePrivateProfileString(x, Y, z, IniPath)
            x = "ExhaustScreen"
            Y = "Width"
            z = Me.Width
            WritePrivateProfileString(x, Y, z, IniPath)
            x = "ExhaustScreen"
            Y = "Height"
            z = Me.Height
            WritePrivateProfileString(x, Y, z, IniPath)
            x = "ExhaustScreen"
            Y = "Top"
            z = Me.Top
            WritePrivateProfileString(x, Y, z, IniPath)
            x = "ExhaustScreen"
            Y = "Left"
            z = Me.Left
            WritePrivateProfileString(x, Y, z, IniPath)
        End If
    End Sub

    Private Sub LoadUserSettings()
        Dim IniPath As String
        Dim str As System.Text.StringBuilder
        Dim x As String
        Dim Y As String
        Dim z As String

        IniPath = Application.StartupPath & "\DataFiles\" & Pcn & ".ini"

        If Not System.IO.Directory.Exists(Application.StartupPath & "\DataFiles\") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\DataFiles\")
        End If
        ' Width is read first, as the sign that the file holds saved bounds; a missing key returns
        ' the empty default. The 500-character StringBuilder is reused as the buffer for every
        ' read that follows.
        If System.IO.File.Exists(IniPath) Then
            str = New System.Text.StringBuilder(500)
            x = "ExhaustScreen"
            Y = "Width"
            z = ""
            GetPrivateProfileString(x, Y, z, str, str.Capacity, IniPath)
            If str.Length <> 0 Then
                Me.Width = Integer.Parse(str.ToString)
                x = "ExhaustScreen"
                Y = "Height"
                z = ""
                GetPrivateProfileString(x, Y, z, str, str.Capacity, IniPath)
                Me.Height = Integer.Parse(str.ToString)
                x = "ExhaustScreen"
                Y = "Top"
                z = ""
                GetPrivateProfileString(x, Y, z, str, str.Capacity, IniPath)
                Me.Top = Integer.Parse(str.ToString)
                ' Negative positions are clamped to 0, so the form is never restored above or left
                ' of the screen origin.
                If Me.Top < 0 Then Me.Top = 0
                x = "ExhaustScreen"
                Y = "Left"
                z = ""
                GetPrivateProfileString(x, Y, z, str, str.Capacity, IniPath)
                Me.Left = Integer.Parse(str.ToString)
                If Me.Left < 0 Then Me.Left = 0
                x = "ExhaustScreen"
                Y = "Maximized"
                z = ""
                GetPrivateProfileString(x, Y, z, str, str.Capacity, IniPath)
                ' Both branches return here. The writes below therefore run only when the file or
                ' its Width entry is missing, and they seed it with the current bounds.
                If CBool(str.ToString) Then
                    Me.WindowState = FormWindowState.Maximized
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If

        End If
        x = "ExhaustScreen"
        Y = "Maximized"
        ' z receives the result of the comparison, which is stored as True or False.
        z = Me.WindowState = FormWindowState.Maximized
        WritePrivateProfileString(x, Y, z, IniPath)
        x = "ExhaustScreen"
        Y = "Width"
        z = Me.Width
        WritePrivateProfileString(x, Y, z, IniPath)
        x = "ExhaustScreen"
        Y = "Height"
        z = Me.Height
        WritePrivateProfileString(x, Y, z, IniPath)
        x = "ExhaustScreen"
        Y = "Top"
        z = Me.Top
        WritePrivateProfileString(x, Y, z, IniPath)
        x = "ExhaustScreen"
        Y = "Left"
        z = Me.Left
        WritePrivateProfileString(x, Y, z, IniPath)

    End Sub

End Class
End Namespace
