' Handles the main form's menu items, picture tiles and accessory-part grid, mostly by opening a
' secondary form and giving it a screen number that selects what that form shows. Several menus
' wait on a shared password frame: DisplayPasswordFrame shows it, the handler pumps
' Application.DoEvents until the frame is hidden, and only then reads Pwok. After a dialog closes,
' most handlers re-enable tdbParts and give it focus again. The tdbAPartInfo handlers keep editing
' on one column (column 1 for EPS and ECPL, column 2 otherwise) and read row data from ApartGrd
' through GetRow and GetAPartGridCol. Option Compare Text makes every code check below
' case-insensitive, so "eps" matches "EPS".
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.Xml.Schema

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'User password ok

#Region "Menus"
    ''' <summary>
    ''' Five codes must pass the password frame and then get screen 5. Every other code gets screen
    ''' 1 with no password.
    ''' </summary>
    Private Sub mnuResp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuResp.Click
        Try

            ' The form is created before the branch so both paths use the same instance.
            Dim modSecSelect As New FrmSecUpdate

            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or _
                SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then

                DisplayPasswordFrame()

                ' The loop keeps messages flowing so the password frame can take input while this
                ' handler waits. A plain loop would block the UI thread and the frame could never
                ' be dismissed.
                While frmPword.Visible
                    Application.DoEvents()
                End While

                ' Pwok is read only after the frame has closed. If it is False no dialog opens,
                ' but tdbParts is still re-enabled and focused below.
                If Pwok Then
                    modSecSelect._MainForm = Me
                    modSecSelect.xWhichScreen = 5
                    modSecSelect.ShowDialog()
                End If

            Else
                modSecSelect._MainForm = Me
                modSecSelect.xWhichScreen = 1
                modSecSelect.ShowDialog()
            End If

            ' Puts the user back on the parts grid after the dialog, enabling it first if
            ' something left it disabled.
            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If
            tdbParts.Focus()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Screen 0 of the same form. There is no password check and no return of focus to tdbParts.
    ''' </summary>
    Private Sub mnusinfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnusinfo.Click
        Try
            Dim ModSecs1 As New FrmSecUpdate
            ModSecs1._MainForm = Me
            ModSecs1.xWhichScreen = 0
            ModSecs1.ShowDialog()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub mnuStat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStat.Click
        Try
            Dim ModSecs1 As New FrmSecUpdate
            ModSecs1._MainForm = Me
            ModSecs1.xWhichScreen = 3
            ModSecs1.ShowDialog()
            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If
            tdbParts.Focus()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub mnuSuppDiff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSuppDiff.Click
        Try
            DisplayShowDistinctScreen(frmShowDistinct.ScreenMode.SupplierDifference)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The frame is moved to the top-left corner and shown, then the password box is focused and
    ''' cleared, so a previous entry never carries over.
    ''' </summary>
    Private Sub DisplayPasswordFrame()
        Try
            frmPword.BringToFront()
            frmPword.Left = 0
            frmPword.Top = 0
            If RunLarge Then
                ' The frame size is set as literal values, while the child controls' positions
                ' pass through TwipIt.
                frmPword.Width = 15390.0#
                frmPword.Height = 11090.0#
                txtPword.Left = TwipIt(6700.0#) - 3
                cmdPWCncl.Left = TwipIt(6620.0#)
                ' OK sits one unit short of cancel's right edge. For example, cancel Left 500 and
                ' Width 80 give OK a Left of 579.
                cmdPWok.Left = cmdPWCncl.Left + cmdPWCncl.Width - 1
                lblPword.Left = TwipIt(6350.0#)
            End If
            frmPword.Visible = True
            txtPword.Focus()
            txtPword.Text = String.Empty
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Behind the password, opens the config form with an empty group and both xSOther and xScr
    ''' False. mnuUserG opens the same form with only xScr set to True.
    ''' </summary>
    Private Sub mnuSuppPref_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSuppPref.Click
        Try
            Dim Confg As New frmConfig
            DisplayPasswordFrame()

            While frmPword.Visible
                Application.DoEvents()
            End While

            If Pwok Then
                Confg.xSgrp = String.Empty
                Confg.xSOther = False
                Confg.xScr = False
                Confg.ShowDialog()
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Reuses an open frmWhatsNew when FindFormByName finds one, showing it modeless and restoring
    ''' it from minimized. Otherwise it opens a new modal instance on screen 1.
    ''' </summary>
    Private Sub mnuSysInf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSysInf.Click
        Try
            Dim Whatsnew As frmWhatsNew = DirectCast(FindFormByName("frmWhatsNew"), frmWhatsNew)
            If Whatsnew IsNot Nothing Then
                Whatsnew.Show()
                Whatsnew.WindowState = FormWindowState.Normal
            Else
                Whatsnew = New frmWhatsNew
                Whatsnew.xWhichScreen = 1
                Whatsnew.ShowDialog()
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Screen 4 of FrmLogDetails, opened only after the password frame returns with Pwok set.
    ''' </summary>
    Private Sub mnuUCat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUCat.Click
        Try
            Dim xUdets As New FrmLogDetails
            DisplayPasswordFrame()

            While frmPword.Visible
                Application.DoEvents()
            End While

            If Pwok Then
                xUdets.xWhichScreen = 4
                xUdets.ShowDialog()
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub mnuUserG_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUserG.Click
        Try
            Dim Confg As New frmConfig
            DisplayPasswordFrame()

            While frmPword.Visible
                Application.DoEvents()
            End While

            If Pwok Then
                Confg.xScr = True
                Confg.ShowDialog()
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the query context from the vehicle combos, or from the registration when VrmDets
    ''' already holds details.
    ''' </summary>
    Private Sub mnuVRMq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuVRMq.Click
        Try
            Dim VrmQ As New FrmLogDetails
            Dim xVeh As String = String.Empty
            Dim xDets As String = String.Empty
            Dim xVehDets As String = String.Empty
            ' Stops before any form setup if no VRM is entered.
            If cmbVrmLast.Text.Trim = String.Empty Then
                MsgBox("Please select a valid VRM to write a query          ", MsgBoxStyle.Information, "VRM Query")
                Exit Sub
            End If
            VrmQ.xWhichScreen = 0
            ' With no VRM details, the vehicle is sent as a caret-joined string, and the submodel
            ' is included only if non-blank. For example, Ford, Focus, blank submodel, 1.6, 2010
            ' gives "Ford^Focus^1.6^2010". Make and model are not trimmed here.
            If Trim$(VrmDets(0, 0)) = String.Empty Then
                xVeh = cmbMake.Text & "^" & cmbMod.Text
                If cmbSubMod.Text.Trim <> String.Empty Then xVeh = xVeh & "^" & cmbSubMod.Text.Trim
                xVeh = xVeh & "^" & cmbEng.Text.Trim
                xVeh = xVeh & "^" & cmbYear.Text.Trim
            Else
                VrmQ.xRegN = cmbVrmLast.Text.Trim
            End If
            VrmQ.xUseVrm = True
            ' xVehDets is still empty at this point, so the example becomes
            ' "*Ford^Focus^1.6^2010*". When VRM details exist, xVeh stays empty and the result is
            ' "**".
            xDets = xDets & "*" & xVeh & "*" & xVehDets
            VrmQ.xDataDetails = xDets
            ' Always five fields, with blanks kept. The example gives "Ford^Focus^^1.6^2010".
            VrmQ.xVehDetails = cmbMake.Text & "^" & cmbMod.Text & "^" & cmbSubMod.Text & "^" & cmbEng.Text & "^" & cmbYear.Text
            VrmQ.ShowDialog()

            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If
            tdbParts.Focus()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Screen 2 of FrmSecUpdate, with no password check.
    ''' </summary>
    Private Sub mnuVRMresp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuVRMresp.Click
        Try
            Dim ModSecs1 As New FrmSecUpdate
            ModSecs1._MainForm = Me
            ModSecs1.xWhichScreen = 2
            ModSecs1.ShowDialog()

            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If
            tdbParts.Focus()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Always creates a fresh instance on screen 0, unlike mnuSysInf, which reuses an open one.
    ''' </summary>
    Private Sub mnuWhatsnew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWhatsnew.Click
        Try
            Dim Whatsnw As New frmWhatsNew
            Whatsnw.xWhichScreen = 0
            Whatsnw.ShowDialog()

            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If

            tdbParts.Focus()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

#Region "Tile Click events"
    Private Sub PicWhatsN0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picWhatsn0.Click
        Try
            Dim Wn As New frmWhatsNew
            Wn.xWhichScreen = 0
            Wn.ShowDialog()

            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If

            tdbParts.Focus()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The tile is disabled for the whole handler so repeat clicks cannot start it twice. The
    ''' Finally block turns it back on even after an exception.
    ''' </summary>
    Private Sub PicWhatsN1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picWhatsn1.Click
        Try

            picWhatsn1.Enabled = False

            If UseIE = False Then

                ' When UseIE is False, opens a maximized external browser window at a fixed
                ' address, then reports the action to the server.
                ShellEx("iexplore", ProcessWindowStyle.Maximized, "http://www.catalogue-vendor.example/demos", String.Empty, "open", 0)

                ' XmlUrl is not declared locally, so this assignment changes a value seen outside
                ' this handler. The query carries the code, PCname and the literal HINTS.
                XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & PCname & "&Mchn=" & "HINTS"
                GetRemoteXML(XmlUrl, Nothing, "", 0)
            Else
                ' Otherwise the content is shown in-app as screen 8 of frmWhatsNew.
                Dim Wn As New frmWhatsNew
                Wn.xWhichScreen = 8
                Wn.ShowDialog()

            End If

            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If
            tdbParts.Focus()

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            picWhatsn1.Enabled = True
        End Try
    End Sub
#End Region

#Region "tdbAPartInfo events"
    ''' <summary>
    ''' On entering the grid, editing starts at once unless the grid has only fixed rows or an
    ''' editor is already open.
    ''' </summary>
    Private Sub tdbAPartInfo_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles tdbAPartInfo.Enter
        Try
            If tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed Then Exit Sub
            If tdbAPartInfo.Editor IsNot Nothing Then Exit Sub
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                ' For EPS and ECPL, editing is skipped when the current row is past
                ' ApartGrd.UpperBound(1), and the cursor is forced to column 1.
                If ApartGrd.UpperBound(1) < GetRow(tdbAPartInfo) Then Exit Sub
                tdbAPartInfo.Col = 1
            End If
            tdbAPartInfo.StartEditing()
            tdbAPartInfo.Editor.Select()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the cursor off the header and off read-only columns.
    ''' </summary>
    Private Sub tdbAPartInfo_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles tdbAPartInfo.BeforeRowColChange
        Try
            If e.NewRange.r1 = 0 Then
                ' Moving to row 0 is cancelled while data rows exist. An empty grid is allowed to
                ' land there.
                If tdbAPartInfo.Rows.Count <> tdbAPartInfo.Rows.Fixed Then e.Cancel = True
                Exit Sub
            End If
            ' Only sideways moves within a row are checked. A read-only target is cancelled and
            ' editing restarts in the current cell. Row changes pass, and RowColChange then resets
            ' the column.
            If e.NewRange.r1 = e.OldRange.r1 Then
                If tdbAPartInfo.Cols(e.NewRange.c1).AllowEditing = False Then
                    e.Cancel = True
                    tdbAPartInfo.StartEditing()
                    tdbAPartInfo.Editor.Select()
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_RowColChange(ByVal sender As Object, ByVal e As EventArgs) Handles tdbAPartInfo.RowColChange
        Try
            ' Acts only when the grid has focus, so changes made in code while focus is elsewhere
            ' do not open an editor.
            If Me.ActiveControl Is tdbAPartInfo Then
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    tdbAPartInfo.Col = 1
                Else
                    tdbAPartInfo.Col = 2
                End If

                ' A non-empty Tag suppresses the automatic edit. An unset Tag counts as empty
                ' under VB string comparison.
                If tdbAPartInfo.Row > 0 And tdbAPartInfo.Tag = String.Empty Then
                    tdbAPartInfo.StartEditing()
                    tdbAPartInfo.Editor.Select()
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tdbAPartInfo.KeyDown
        Try
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
                ' Up and Down arrows both trigger tdbAPartInfo_PostEvent(1). Other keys do nothing
                ' here.
                tdbAPartInfo_PostEvent(1)
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tdbAPartInfo.KeyPress
        Try
            ' This Exit Sub is inside Try, so the Finally block still runs and re-enables the
            ' grid.
            If tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed Then Exit Sub
            If Asc(e.KeyChar) = 13 Then
                ' Replaces the Enter character so the grid does not also act on it.
                e.KeyChar = String.Empty

                ' Include runs only when column 2 of the current row has a value, whatever column
                ' the code edits. The grid is disabled during the call so further keys cannot
                ' re-enter.
                If tdbAPartInfo.GetData(tdbAPartInfo.Row, 2) <> String.Empty Then
                    tdbAPartInfo.Enabled = False

                    cmdInclude_Click(cmdInclude, New EventArgs)
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            tdbAPartInfo.Enabled = True
        End Try
    End Sub

    Private Sub tdbAPartInfo_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tdbAPartInfo.MouseDown
        Try
            ' Right-click clears the clipboard and copies the ApartGrd value at GetAPartGridCol(0)
            ' for the current row. Rows past ApartGrd's bound are ignored.
            If ApartGrd Is Nothing Then Exit Sub
            If tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed Then Exit Sub
            If e.Button = MouseButtons.Right Then
                If ApartGrd.UpperBound(1) < GetRow(tdbAPartInfo) Then Exit Sub
                ClearClipboard()
                ClipboardSetText(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)))

                ' Strings.Left returns the whole string when it is shorter than 4, so only codes
                ' of at least four characters starting with FOAS open screen 6. That screen is
                ' given PrtGrd, not ApartGrd.
                If Strings.Left(SYBEMEXCode, 4) = "FOAS" Then
                    Dim frmi As New FrmSecUpdate
                    frmi._MainForm = Me
                    frmi.xWhichScreen = 6

                    frmi.xGridArray = PrtGrd
                    frmi.ShowDialog()
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tdbAPartInfo.MouseClick
        Try
            ' A click on the header toggles the GetAPartGridCol(6) column, but only when ShwCost
            ' is set. Header clicks never reach PostEvent.
            If tdbAPartInfo.MouseRow = 0 Then
                If ShwCost = False Then Exit Sub

                If tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible Then
                    tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible = False
                Else
                    tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible = True
                End If
                Exit Sub
            End If

            ' When no editor is open, a click on a data row first moves to the editable column,
            ' and a second click there starts editing. Clicks outside the cells (MouseRow below 1)
            ' skip this step but still post the event.
            If tdbAPartInfo.Editor Is Nothing And tdbAPartInfo.MouseRow > 0 Then
                Dim colToSet As Integer = 2
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then colToSet = 1
                If tdbAPartInfo.MouseCol <> colToSet Then
                    tdbAPartInfo.Col = colToSet
                Else
                    tdbAPartInfo.StartEditing()
                End If
            End If
            tdbAPartInfo_PostEvent(1)

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one cached style for each back colour, fore colour and bold combination. The style
    ''' is created on first use and reused on every later paint. Yellow on black, not bold, is named
    ''' "CustomStyleYellowBlack", and bold appends "B". Color.Name gives the ARGB hex for colours
    ''' without a name, so each distinct colour still gets its own style. Every style uses Segoe UI
    ''' at the grid's font size. On error, the grid's Normal style is returned.
    ''' </summary>
    Private Function GetCustomStyle(ByRef grd As C1FlexGrid, ByVal backColor As Color, ByVal foreColor As Color, Optional ByVal FontBold As Boolean = False) As CellStyle
        Try
            Dim sBold As String = String.Empty
            If FontBold Then sBold = "B"
            If grd.Styles.Contains("CustomStyle" & backColor.Name & foreColor.Name & sBold) = False Then
                'Style does not exist
                With grd.Styles.Add("CustomStyle" & backColor.Name & foreColor.Name & sBold)
                    .BackColor = backColor
                    .ForeColor = foreColor
                    .Border.Color = Color.Gray

                    If FontBold Then
                        .Font = New Font("Segoe UI", grd.Font.Size, FontStyle.Bold)
                    Else
                        .Font = New Font("Segoe UI", grd.Font.Size, grd.Font.Style)
                    End If
                End With
            End If
            Return grd.Styles("CustomStyle" & backColor.Name & foreColor.Name & sBold)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Return grd.Styles.Normal
        End Try
    End Function

    Private Sub tdbAPartInfo_OwnerDrawCell(ByVal sender As Object, ByVal e As OwnerDrawCellEventArgs) Handles tdbAPartInfo.OwnerDrawCell
        Try
            ' The header row is left alone, so ApartGrd row 0 is never read here.
            If e.Row = 0 Then Exit Sub
            ' Only FPST2 and FPST3 colour rows. Rows whose GetAPartGridCol(10) value is "Y" in
            ' either case turn yellow, and all other rows are forced white. Here e.Row indexes
            ' ApartGrd directly, rather than going through GetRow.
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                If UCase(ApartGrd(e.Row, GetAPartGridCol(10))) = "Y" Then
                    e.Style = GetCustomStyle(tdbAPartInfo, Color.Yellow, Color.Black)
                Else
                    e.Style = GetCustomStyle(tdbAPartInfo, Color.White, Color.Black)
                End If

            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

End Class
End Namespace
