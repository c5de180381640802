' Handles the input and display events of a vehicle-registration grid (VRMGrid) on the main form,
' plus the one-time set-up of control arrays and grids. A year typed into txtYr, as digits or a
' single letter, is turned into a four-digit year, pushed into cmbYear and stored in CurYear.
' Clicks on the grid copy VrmC.VIN to the clipboard or show a message chosen by the row's code in
' VrmDets column 1. The same column, read with SYBEMEXCode, picks each row's draw style. Every
' handler sends exceptions to E7000 with ModuleName plus the method name.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub txtYr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYr.Leave

        Try
            txtYr.BackColor = Tab_Off
            ' m_txtOldYrValue is a local that starts empty on each call, so the comparison with it
            ' in the non-numeric branch only matches an empty box.
            Dim tmpYear As String = txtYr.Text, m_txtOldYrValue As String = ""
            Dim m_nyear As Double
            ' Four-digit numbers pass through unchanged; lengths 1, 3 and 5 are rejected; other
            ' numeric lengths are converted below.
            If IsNumeric(tmpYear) = True Then
                If Len(tmpYear) <> 4 Then
                    If Len(tmpYear) = 3 Or Len(tmpYear) = 1 Or Len(tmpYear) = 5 Then
                        MsgBox("You have entered an invalid year", MsgBoxStyle.Exclamation, "Invalid Year")
                        txtYr.Text = String.Empty
                        txtYr.Focus()
                        Return
                    End If

                    m_nyear = Val(tmpYear)
                    ' Two-digit years: below 50 map to 20xx, so "07" becomes 2007; 50 to 59 lose
                    ' 50 and then map to 20xx, so "55" becomes 5 and then 2005; 60 and up map to
                    ' 19xx, so "85" becomes 1985.
                    If m_nyear < 50 Then
                        tmpYear = Val(tmpYear) + 2000
                    ElseIf m_nyear > 49 Then
                        ' The text is compared with a number here, so VB converts it to a numeric
                        ' value first; IsNumeric above has already passed it.
                        If txtYr.Text < 60 Then
                            'Just in case they enter 50 to 59
                            tmpYear = Val(tmpYear) - 50 'Subtract
                            tmpYear = Val(tmpYear) + 2000
                        Else
                            tmpYear = (Val(tmpYear)) + 1900
                        End If
                    End If
                End If
            Else
                ' An empty box leaves the year unchanged and clears CurYear, without any message
                ' or combo update.
                If txtYr.Text = m_txtOldYrValue Then
                    If Trim(txtYr.Text) = String.Empty Then
                        m_txtOldYrValue = String.Empty
                        CurYear = String.Empty
                    End If
                    Exit Sub
                Else
                    m_txtOldYrValue = String.Empty
                End If

                ' Past this point a non-numeric entry must be exactly one character, which is read
                ' as a year letter.
                If Len(tmpYear) > 1 Then
                    MsgBox("You have entered an invalid year", MsgBoxStyle.Exclamation, "Invalid Year")
                    txtYr.Text = String.Empty
                    txtYr.Focus()
                    Return
                End If

                ' With Option Compare Text the letter tests are case-insensitive anyway; UCase
                ' also keeps the stored value upper case when no mapping applies.
                tmpYear = UCase(Microsoft.VisualBasic.Left(tmpYear, 1))

                ' These five letters are refused outright and never reach the mapping.
                If tmpYear = "I" Or tmpYear = "O" Or tmpYear = "Q" Or tmpYear = "U" Or tmpYear = "Z" Then
                    MsgBox("You have entered an invalid year", MsgBoxStyle.Exclamation, "Invalid Year")
                    txtYr.Text = String.Empty
                    txtYr.Focus()
                    Return
                End If

                ' Each If tests the current value, and a mapped result is a four-digit string that
                ' no later If can match, so at most one mapping applies; for example "b" becomes
                ' "B" and then "1984".
                If tmpYear = "A" Then tmpYear = "1983"
                If tmpYear = "B" Then tmpYear = "1984"
                If tmpYear = "C" Then tmpYear = "1985"
                If tmpYear = "D" Then tmpYear = "1986"
                If tmpYear = "E" Then tmpYear = "1987"
                If tmpYear = "F" Then tmpYear = "1988"
                If tmpYear = "G" Then tmpYear = "1989"
                If tmpYear = "H" Then tmpYear = "1990"
                If tmpYear = "J" Then tmpYear = "1991"
                If tmpYear = "K" Then tmpYear = "1992"
                If tmpYear = "L" Then tmpYear = "1993"
                If tmpYear = "M" Then tmpYear = "1994"
                If tmpYear = "N" Then tmpYear = "1995"
                If tmpYear = "P" Then tmpYear = "1996"
                If tmpYear = "R" Then tmpYear = "1997"
                If tmpYear = "S" Then tmpYear = "1998"
                If tmpYear = "V" Then tmpYear = "1999"
                If tmpYear = "X" Then tmpYear = "2000"

                ' T, W and Y give the same years as V, X and one after X; any other single
                ' character that is not mapped falls through unchanged to the combo.
                If Not (tmpYear = "T" Or tmpYear = "W" Or tmpYear = "Y") Then
                    'Go with your current number.
                Else
                    If tmpYear = "T" Then tmpYear = "1999"
                    If tmpYear = "W" Then tmpYear = "2000"
                    If tmpYear = "Y" Then tmpYear = "2001"
                End If
            End If

            ' By now tmpYear is either a four-digit year or an unmapped single character, and both
            ' cmbYear and CurYear receive it.
            SetCombo(cmbYear, tmpYear, False, False)
            CurYear = tmpYear
            txtYr.Text = String.Empty
            ' Hiding frmSel fires frmSel_VisibleChanged, which brings cmbMake back on screen.
            frmSel.Visible = False
            AskVehChange = False
        Catch ex As Exception
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub VRMGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VRMGrid.MouseClick
        Try
            ' MouseDown runs before this Click event, so a click that also copies the VIN does so
            ' before the row message appears.
            VRMGrid_PostEvent(2)
        Catch ex As Exception
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub VRMGrid_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VRMGrid.MouseDoubleClick

        Try
            ' Toggles between the two widths; a grid of any other width goes to 126.
            If VRMGrid.Width = 126 Then
                VRMGrid.Width = 180
            Else
                VRMGrid.Width = 126
            End If
            ' cmdVIND is raised after the grid so that the widened grid does not cover it.
            VRMGrid.BringToFront()
            cmdVIND.BringToFront()
        Catch ex As Exception
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub VRMGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VRMGrid.MouseMove

        Try
            ' Only mouse row 11 under a DALVAREX-prefixed code shows the VIN; any other row or
            ' code gets the tooltip from SetToolTip.
            If Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "DALVAREX" AndAlso VRMGrid.MouseRow = 11 Then
                Dim strToolTip As String = VrmC.VIN
                ' The tooltip is only set when its text changes, so repeated mouse moves over the
                ' same row do not reset it on every event.
                If strToolTip <> ToolTip1.GetToolTip(VRMGrid) Then
                    ToolTip1.SetToolTip(VRMGrid, strToolTip)
                    ToolTip1.InitialDelay = 0
                    ToolTip1.ReshowDelay = 0
                End If
            Else
                SetToolTip(VRMGrid, ToolTip1)
            End If

        Catch ex As Exception
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    Private Sub VRMGrid_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles VRMGrid.OwnerDrawCell
        Try

            ' The four named styles are created once, on the first draw, and reused later; the
            ' Contains checks stop them from being added again on each call.
            If Not VRMGrid.Styles.Contains("Style1") Then
                'Create a new style called "Style1":
                With VRMGrid.Styles.Add("Style1")
                    .ForeColor = Color.Black
                    .BackColor = Color.FromArgb(255, 192, 128)
                    .BackgroundImage = picWhatsn2.Image
                    .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.RightCenter
                    .Border.Color = Color.Gray
                End With
            End If
            If Not VRMGrid.Styles.Contains("Style2") Then
                'Create a new style called "Style2":
                With VRMGrid.Styles.Add("Style2")
                    .ForeColor = Color.Black
                    .BackColor = Color.FromArgb(192, 255, 192)
                    .BackgroundImage = picWhatsn2.Image
                    .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.RightCenter
                    .Border.Color = Color.Gray
                End With
            End If
            If Not VRMGrid.Styles.Contains("Style3") Then
                'Create a new style called "Style3":
                With VRMGrid.Styles.Add("Style3")
                    .ForeColor = Color.Black
                    .BackColor = Color.FromArgb(0, 255, 255)
                    .BackgroundImage = picWhatsn2.Image
                    .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.RightCenter
                    .Border.Color = Color.Gray
                End With
            End If
            If Not VRMGrid.Styles.Contains("Style4") Then
                'Create a new style called "Style4":
                With VRMGrid.Styles.Add("Style4")
                    .ForeColor = Color.White
                    .BackColor = Color.Red
                    .BackgroundImage = picWhatsn2.Image
                    .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.RightCenter
                    .Border.Color = Color.Gray
                End With
            End If

            ' The If/ElseIf chain picks at most one of the "8", "85" or CO2 styles. The separate
            ' Ifs below then test column 1 again and replace that choice when they match. For
            ' example, a row whose column 0 starts with "CO2" and whose column 1 is "1" ends up
            ' with the "1" style. A row that matches nothing keeps the grid's default style.
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "FENMEDOR" Or Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "DORRADEX" Or Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "DALVAREX") AndAlso VrmDets(e.Row, 1) = "8" Then

                ' Style1 applies to code "8" only under the listed SYBEMEXCode values; for other
                ' codes, "8" rows keep the default.
                e.Style = VRMGrid.Styles("Style1")

            ElseIf VrmDets(e.Row, 1) = "85" Then

                If Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "DALVAREX" Then
                    ' The last GetCustomStyle argument is True only for "85" rows in this method.
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(180, 180, 180), Color.Black, True)
                Else
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(180, 180, 180), Color.Red, True)
                End If

            ElseIf Microsoft.VisualBasic.Left(VrmDets(e.Row, 0), 3) = "CO2" Then

                If SYBEMEXCode = "DALVAREX" Or SYBEMEXCode = "APLLT" Or SYBEMEXCode = "DALVAREX01" Then
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(180, 180, 180), Color.Black, False)
                Else
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(180, 180, 180), Color.Navy, False)
                End If

            End If

            ' Codes "1", "2", "3", "4" and "R" are different values of the same cell, so no more
            ' than one of these blocks can match a row.
            If VrmDets(e.Row, 1) = "1" Then

                If SYBEMEXCode = "DALVAREX" Or SYBEMEXCode = "APLLT" Or SYBEMEXCode = "DALVAREX01" Then
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(192, 192, 192), Color.Black, False)
                ElseIf SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(189, 222, 255), Color.Black, False)
                Else
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(192, 192, 192), Color.Navy, False)
                End If

            End If

            If VrmDets(e.Row, 1) = "2" Then

                If SYBEMEXCode = "DALVAREX" Or SYBEMEXCode = "APLLT" Or SYBEMEXCode = "DALVAREX01" Then
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(197, 217, 241), Color.Black, False)
                ElseIf SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                    e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(0, 51, 102), Color.White, False)
                Else
                    e.Style = GetCustomStyle(VRMGrid, Color.Navy, Color.White, False)
                End If


            End If

            If VrmDets(e.Row, 1) = "3" Then

                e.Style = GetCustomStyle(VRMGrid, Color.FromArgb(192, 192, 192), Color.Black, False)

            End If

            If VrmDets(e.Row, 1) = "4" Then

                If SYBEMEXCode = "DALVAREX" Or SYBEMEXCode = "APLLT" Or SYBEMEXCode = "DALVAREX01" Then
                    ' Code "4" takes the named Style2 for the listed codes and Style3 for all
                    ' others; the two differ only in background colour.
                    e.Style = VRMGrid.Styles("Style2")
                Else
                    e.Style = VRMGrid.Styles("Style3")
                End If

            End If

            If VrmDets(e.Row, 1) = "R" Then

                ' "R" rows use Style4, white on red, whatever the SYBEMEXCode.
                e.Style = VRMGrid.Styles("Style4")

            End If


        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub VRMGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VRMGrid.MouseDown
        Try
            ' The right button always copies the VIN, and the left button also does so when
            ' SYBEMEXCode passes the prefix test below.
            If e.Button = MouseButtons.Right Then

                VRMGrid_PostEvent(1)

            End If

            If Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "DALVAREX" Or Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "DORRADEX" Then

                If e.Button = MouseButtons.Left Then

                    VRMGrid_PostEvent(1)

                End If

            End If
        Catch ex As Exception
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' MsgId 1 copies the VIN and MsgId 2 reports on the current row; any other value does nothing.
    ''' </summary>
    Private Sub VRMGrid_PostEvent(ByVal MsgId As Integer)

        Try
            If MsgId = 1 Then
                ' Copying the VIN to the Clipboard
                ClearClipboard()
                ClipboardSetText(VrmC.VIN)
            End If

            If MsgId = 2 Then
                ' GetRow is called again for each test, so all three messages read the row that is
                ' current when each test runs.
                If VrmDets(GetRow(VRMGrid), 1) = "R" Then
                    MsgBox("The Registered date is before the Part date - Please check all parts." & Space(8), MsgBoxStyle.Information, "Date Registered")
                End If

                If VrmDets(GetRow(VRMGrid), 1) = "4" Then
                    MsgBox("The VRM detail has been matched to Suppliers data." & Space(8), MsgBoxStyle.Information, "Matched Detail")
                End If

                If VrmDets(GetRow(VRMGrid), 1) = "8" Then
                    MsgBox("The VRM detail has not been matched to Suppliers data." & Space(8), MsgBoxStyle.Information, "Not Matched Detail")
                End If
                ' UpdateTdbGrid runs on every MsgId 2 call, whether or not a message was shown.
                UpdateTdbGrid(VRMGrid, VrmDets)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Fills indexed arrays with the designer controls so that other code can reach them by number.
    ''' An index that is set to Nothing, or never assigned (such as Label1 4, 10 and 13), holds no
    ''' control, so code that uses it by index gets Nothing. The entries are only usable after this
    ''' method has run.
    ''' </summary>
    Private Sub CreateControlarrays()

        Try
            cmdEPSDQ(0) = cmdEPSDQ0
            cmdEPSDQ(1) = cmdEPSDQ1
            cmdEPSDQ(2) = cmdEPSDQ2
            cmdEPSDQ(3) = cmdEPSDQ3
            cmdEPSDQ(4) = cmdEPSDQ4
            cmdEPSDQ(5) = Nothing
            cmdEPSDQ(6) = Nothing
            cmdEPSDQ(7) = cmdEPSDQ7

            cmdPOS(0) = cmdPOS0
            cmdPOS(1) = cmdPOS1
            cmdPOS(2) = cmdPOS2
            cmdPOS(3) = cmdPOS3
            cmdPOS(4) = cmdPOS4
            cmdPOS(5) = cmdPOS5
            cmdPOS(6) = cmdPOS6
            cmdPOS(7) = cmdPOS7

            ' Only index 6 of Label4 is filled here.
            Label4(6) = lblPword

            Label14(0) = Label140
            Label14(1) = Label141
            Label14(2) = Label142
            Label14(3) = Label143
            Label14(4) = Label144
            Label14(5) = Label145
            Label14(6) = Label146
            Label14(7) = Label147
            Label14(8) = Label148

            Label15_(0) = Label150
            Label15_(1) = Label151
            Label15_(2) = Label152
            Label15_(3) = Label153
            Label15_(4) = Label154
            Label15_(5) = Label155
            Label15_(6) = Label156
            Label15_(7) = Label157

            Label1(0) = Label10
            Label1(1) = Label11
            Label1(2) = Label12
            Label1(3) = Label13
            Label1(5) = Label15
            Label1(6) = Label16
            Label1(7) = Nothing
            Label1(8) = Nothing
            Label1(9) = Label19
            Label1(11) = Label111
            Label1(12) = Label112
            Label1(14) = lblHistory

            Label1(25) = Label125
            Label1(27) = Label127

            txtECPSC(0) = txtECPSC0
            txtECPSC(1) = txtECPSC1

            cmbFilter(0) = cmbFilter0
            cmbFilter(1) = cmbFilter1
            cmbFilter(2) = cmbFilter2
            cmbFilter(3) = cmbFilter3
            cmbFilter(4) = cmbFilter4
            cmbFilter(5) = cmbFilter5
            cmbFilter(6) = cmbFilter6
            cmbFilter(7) = cmbFilter7
            cmbFilter(8) = cmbFilter8
            cmbFilter(9) = cmbFilter9
            cmbFilter(10) = cmbFilter10
            cmbFilter(11) = cmbFilter11
            cmbFilter(12) = cmbFilter12
            cmbFilter(13) = cmbFilter13
            cmbFilter(14) = cmbFilter14
            cmbFilter(15) = cmbFilter15

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmSel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmSel.VisibleChanged
        Try
            'Move the combo-box so as to prevent user activity
            cmbMake.Visible = Not frmSel.Visible
            If cmbMake.Visible = True Then
                cmbMake.Left = 2
            Else
                cmbMake.Left = -200
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub SetupGrids()
        Try
            ' Each of the first 13 columns is named after its starting index before any move, so
            ' the name stays with the column after it is moved.
            For nCol As Integer = 0 To 12
                tdbAPartInfo.Cols(nCol).Name = CStr(nCol)
            Next
            ' The second move runs after the first has shifted positions, so its column is found
            ' by name through GetAPartGridCol and not by a fixed index; changing the order of
            ' these two lines changes the final layout.
            tdbAPartInfo.Cols(GetAPartGridCol(11)).Move(4)
            tdbAPartInfo.Cols(GetAPartGridCol(8)).Move(11)

            ' With the column order fixed, each grid's own property setter runs in turn.
            SetGridProperties_tdbParts()
            SetGridProperties_tdbAPartInfo()
            SetGridProperties_VRMGrid()
            SetGridProperties_tdbCart()
            SetGridProperties_GrdPrtInfo()
            SetGridProperties_GrdGlass()
            SetGridProperties_GrdHistory()
            SetGridProperties_tdbVRM()
            SetGridProperties_tdbVRMhist()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try


    End Sub


End Class
End Namespace
