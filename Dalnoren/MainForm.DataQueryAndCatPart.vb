' Event handlers on the main form that filter the vehicle model list, track the chosen year,
' bulk-add sub-groups, and move from the glass component step back into the parts view. They also
' handle a shared group of buttons that open news pages or history, save a query, or switch the
' parts grid between two datasets. Most handlers catch every exception, report it through E7000
' with the module and method name, and go on. Option Compare Text makes every "=" between strings
' here ignore case, so "(All)", the "APLL" codes and the "SYBEMEX" caption test match in any case.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Xml
Imports System.Resources
Imports System.Diagnostics
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports AssistFunctions.DataAccess
Imports System.Object
Imports AssistFunctions
Imports Autocat.Globals
Imports C1.C1Excel
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports System.Reflection

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
#Region "Form Vars"

#End Region
#Region "Form Control Handlers"
    ''' <summary>
    ''' DropDown and Enter both set Tab_On and Leave sets Tab_Off, so the combo stays highlighted
    ''' while it has focus or its list is open.
    ''' </summary>
    Private Sub cmbVRMMod_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVRMMod.DropDown
        Try
            cmbVRMMod.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVRMMod_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVRMMod.Enter
        Try
            cmbVRMMod.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVRMMod_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVRMMod.Leave
        Try
            cmbVRMMod.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds TmpX from the "^"-delimited entries in VrmAr and shows the result in tdbVRM. An
    ''' entry is kept when its field 2 matches cmbVRMMod (or that combo reads "(All)" or is empty)
    ''' and its field 3 matches cmbVRMMod2 (or that combo reads "(All)"). An empty cmbVRMMod2
    ''' matches only entries whose field 3 is empty. For example, "A1^focus^1.6" passes with
    ''' cmbVRMMod "Focus" and cmbVRMMod2 "(All)", because string comparison ignores case here.
    ''' </summary>
    Private Sub cmbVRMMod2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVRMMod2.SelectedIndexChanged
        Try
            ' Created is False while the form is being built, so selection changes raised while
            ' the combos are filled at startup do nothing.
            If Not (Created) Then Exit Sub
            Dim cntr As Integer = 0
            Dim cntr1 As Integer = 0
            ' TmpX is reset to row 0 only, with columns 0 to 2. Row 0 is left blank, so matches
            ' fill rows from 1 onward.
            TmpX.Clear()
            TmpX.ReDim(0, 0, 0, 2)
            TmpX(0, 0) = String.Empty
            For cntr = 0 To UBound(VrmAr)
                'do they match - if so then add to new array
                If (Field(VrmAr(cntr), "^", 2) = cmbVRMMod.Text Or cmbVRMMod.Text = "(All)" Or cmbVRMMod.Text = String.Empty) _
                    AndAlso (Field(VrmAr(cntr), "^", 3) = cmbVRMMod2.Text Or cmbVRMMod2.Text = "(All)") Then
                    ' cntr1 counts matches. The row bound grows to cntr1 before each match is
                    ' written, so the Nth match lands in row N. Columns 0 to 2 take fields 1 to 3
                    ' of the entry.
                    cntr1 += 1
                    TmpX.ReDim(0, cntr1 + 0, 0, 2)
                    TmpX(cntr1, 0) = Field(VrmAr(cntr), "^", 1)
                    TmpX(cntr1, 1) = Field(VrmAr(cntr), "^", 2)
                    TmpX(cntr1, 2) = Field(VrmAr(cntr), "^", 3)
                End If
            Next
            'update flexgrid
            UpdateTdbGrid(tdbVRM, TmpX)

            'select top row
            If TmpX.UpperBound(1) >= 1 Then
                ' Runs only when at least one row matched (row bound of 1 or more). With no
                ' matches the grid is still shown and focused, holding only the blank row 0.
                SetRow(tdbVRM, 1, True, True)
            End If
            tdbVRM.Visible = True
            tdbVRM.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVRMMod2_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVRMMod2.DropDown
        Try
            cmbVRMMod2.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVRMMod2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVRMMod2.Enter
        Try
            cmbVRMMod2.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVRMMod2_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVRMMod2.Leave
        Try
            cmbVRMMod2.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the year text into CurYear. The Created guard stops the combo's first fill from
    ''' overwriting it.
    ''' </summary>
    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbYear.SelectedIndexChanged
        Try
            If Not (Created) Then Exit Sub
            CurYear = cmbYear.Text
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Selects each sub-group in turn and calls the add-to-multi handler directly. Each item in
    ''' lstSubGrp goes through that handler's own logic as if the user had picked it and clicked,
    ''' with SelectedIndex set to i for each call.
    ''' </summary>
    Private Sub cmdAllSubGrps_Click(sender As Object, e As EventArgs) Handles cmdAllSubGrps.Click
        Try
            For i As Integer = 0 To lstSubGrp.Items.Count - 1
                lstSubGrp.SelectedIndex = i
                cmdAddtoMulti_Click(cmdAddtoMulti, New System.EventArgs)
            Next
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Gathers the distinct "column 8^column 6" pairs from GlassArr rows flagged "1" in column 1
    ''' and asks the remote XGGetSGM service for a description of the first pair's code. It then
    ''' finds that description in column 3 of PrsGAr to select the matching program group and
    ''' sub-group. Finally it restores the parts view and reruns the display. If no row is flagged,
    ''' it only unlocks the vehicle combos and asks the user to pick a valid job.
    ''' </summary>
    Private Sub cmdCatPart_Click(sender As Object, e As EventArgs) Handles cmdCatPart.Click
        Try

            lstGlassDer.Items.Clear()
            Dim code As String
            Dim cntr As Integer

            ' InList keeps lstGlassDer free of duplicates, so two flagged rows with the same pair
            ' add one item.
            For cntr = 0 To GlassArr.UpperBound(1)
                If GlassArr(cntr, 1) = "1" Then
                    If InList(lstGlassDer, GlassArr(cntr, 8) & "^" & GlassArr(cntr, 6), False) = False Then
                        lstGlassDer.Items.Add(GlassArr(cntr, 8) & "^" & GlassArr(cntr, 6))
                    End If
                End If
            Next
            If lstGlassDer.Items.Count > 0 Then
                Dim code2 As String = Field(lstGlassDer.Items(0), "^", 1)
                ' Only field 2 (the column 6 value) of the first list item is sent to the service.
                code = Field(lstGlassDer.Items(0), "^", 2)
                Dim desc As String = String.Empty

                ' The code is sent with "A" appended, and the password is passed through Enc.Encr.
                ' FormatUrl is applied to the whole request before GetRemoteXML fetches it.
                XmlUrl = FormatUrl(MainUrl & "XGGetSGM?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&CC=" & code & "A")
                Dim ret2 As New XmlDocument
                Dim errText As String = String.Empty
                ' On success, desc takes the InnerText of the entire response, but only if it
                ' holds at least one AC element. On failure the error text goes to VRMErr and desc
                ' stays empty.
                If GetRemoteXML(XmlUrl, ret2, errText, 0) Then
                    If ret2.GetElementsByTagName("AC").Count > 0 Then
                        desc = ret2.InnerText
                    End If
                Else
                    VRMErr = "Parse error = " & errText
                End If
                ret2 = Nothing

                ' The warning does not stop the method. The PrsGAr lookup still runs with the
                ' empty description, and the parts view is restored anyway.
                If Trim(desc) = String.Empty Then
                    MsgBox("No valid component selected", MsgBoxStyle.Information, "Component")
                End If
                Dim pos As Integer = -1

                ' Searches PrsGAr column 3 from row 0 for an equal string, treating the column as
                ' ascending. A result of -1 leaves both group lists as they were.
                pos = PrsGAr.Find(0, 3, desc, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                If pos >= 0 Then
                    'do program group
                    For cntr = 0 To lstPrgGrp.Items.Count - 1
                        ' Column 0 of the found PrsGAr row names the program group and column 2
                        ' names the sub-group. Each list selects its first item that is equal.
                        If lstPrgGrp.Items(cntr) = PrsGAr(pos, 0) Then
                            lstPrgGrp.SelectedIndex = cntr
                            Exit For
                        End If
                    Next
                    'do sub group
                    If lstSubGrp.Items.Count >= 0 Then
                        For cntr = 0 To lstSubGrp.Items.Count - 1
                            If lstSubGrp.Items(cntr) = PrsGAr(pos, 2) Then
                                lstSubGrp.SelectedIndex = cntr
                                ' DoEvents lets queued window messages run after the sub-group
                                ' selection changes, before the method goes on.
                                Application.DoEvents()
                                Exit For
                            End If
                        Next
                    End If
                End If
                If ApartLink = True Then
                    ' Sends ACLink the part of the selected cmbGLab item before " -", then "~",
                    ' column 2 of the last GlassArr row, then "~". For example, item "G12 - Front"
                    ' with last-row value "ABC" gives "G12~ABC~".
                    ACLink.APPassPart(Field(cmbGLab.Items(cmbGLab.SelectedIndex), " -", 1) & "~" & GlassArr(GlassArr.UpperBound(1), 2) & "~")
                End If
                ' Hides the glass frame and re-enables the selection controls. cmbFilter(0) to
                ' cmbFilter(7) are enabled but hidden, then CmdDisplay_Click reloads the parts
                ' grid with the groups chosen above.
                FrmGlass.Visible = False
                tdbParts.Visible = True
                cmdQuit.Visible = True
                cmdCancel.Visible = True
                lstPrgGrp.Enabled = True
                lstSubGrp.Enabled = True
                lstMulti.Enabled = True
                tdbAPartInfo.Enabled = True
                tdbParts.Enabled = True
                cmbVrmLast.Enabled = True
                cmbMake.Enabled = True
                cmbMod.Enabled = True
                cmbSubMod.Enabled = True
                cmbEng.Enabled = True
                cmbYear.Enabled = True
                For cntr = 0 To 7
                    cmbFilter(cntr).Enabled = True
                    cmbFilter(cntr).Visible = False
                Next
                CmdDisplay_Click(cmdDisplay, New System.EventArgs)

                ' Clearing the list makes the next call start from the current GlassArr only.
                lstGlassDer.Items.Clear()
            Else
                'parts not replaced properly
                cmdQuit.Visible = True
                cmdCancel.Visible = True
                cmbVrmLast.Enabled = True
                cmbMake.Enabled = True
                cmbMod.Enabled = True
                cmbSubMod.Enabled = True
                cmbEng.Enabled = True
                cmbYear.Enabled = True
                MsgBox("Please select a valid job         ", MsgBoxStyle.Information, "Select Job")
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves several buttons. Mid from character 9 of the sender's name gives the
    ''' button number; for example, "cmdEPSDQ7" gives "7", and Val and Int turn it into 7. Button 1
    ''' saves a query, buttons 0, 2 and 4 open news pages, button 3 shows history, and button 7
    ''' switches datasets.
    ''' </summary>
    Private Sub cmdEPSDQ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEPSDQ7.Click, cmdEPSDQ4.Click, _
         cmdEPSDQ3.Click, cmdEPSDQ2.Click, cmdEPSDQ0.Click, cmdEPSDQ1.Click
        Try
            ' The lookup runs on every click. In the branches for buttons 0, 2 and 4, any open
            ' frmWhatsNew is closed before a new one is opened.
            Dim wa As frmWhatsNew = FindFormByName("frmwhatsnew")
            Dim wanum As Integer = Int(Val(Mid(CStr(sender.Name), 9)))
            Select Case wanum
                Case 1
                    ' Saving the query through mnuLogData is refused while RunBackupURL is set.
                    If Not RunBackupURL Then
                        mnuLogData_Click(mnuLogData, New EventArgs)
                    Else
                        MsgBox("Unable to save query when connected to the Backup Server          ", MsgBoxStyle.Information, "Backup Server")
                    End If
            End Select
            ' Buttons 0, 2 and 4 do something only for the "APLL" and "APLLT" codes. Each resets
            ' its button colour, calls SeeAssSalesPAGE with its own section name, and opens
            ' frmWhatsNew with its own screen number and page.
            If wanum = 0 AndAlso (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT") Then
                If Not (wa Is Nothing) Then
                    wa.Close()
                End If
                cmdEPSDQ0.BackColor = System.Drawing.SystemColors.Control
                SeeAssSalesPAGE(False, "Misc")
                wa = New frmWhatsNew
                wa.xWhichScreen = 7
                wa.xNoteUrl = "https://www.partsnews.example/download/misc%20parts.htm"
                wa.Show()
            End If
            If wanum = 2 AndAlso (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT") Then
                If Not (wa Is Nothing) Then
                    wa.Close()
                End If
                cmdEPSDQ2.BackColor = System.Drawing.SystemColors.Control
                SeeAssSalesPAGE(False, "Prod")
                wa = New frmWhatsNew
                wa.xWhichScreen = 11
                wa.xNoteUrl = "https://www.partsnews.example/download/productnews.htm"
                wa.Show()
            End If
            If wanum = 3 Then
                ' Reuses an open frmHistory if one exists, otherwise creates one. The main form is
                ' set as Owner before Show, so the history form stays above the main form.
                Dim vla As frmHistory = FindFormByName("frmHistory")
                If vla Is Nothing Then
                    vla = New frmHistory
                End If
                With vla
                    SetRow(.flxACHistory, 0, False, False)
                    .Owner = Me
                    .Show()
                End With
            End If
            If wanum = 4 AndAlso (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT") Then
                If Not (wa Is Nothing) Then
                    wa.Close()
                End If
                cmdEPSDQ4.BackColor = System.Drawing.SystemColors.Control
                SeeAssSalesPAGE(False, "Sales")
                wa = New frmWhatsNew
                wa.xWhichScreen = 12
                wa.xNoteUrl = "https://www.partsnews.example/download/apage/asales/asales.htm"
                wa.Show()
                cmdEPSDQ4.BackColor = System.Drawing.SystemColors.Control
            End If
            If wanum = 7 Then
                ' MFG files come with dorradex data
                If SYBEMEXCode = "FOAS" Then
                    ' MFG files come with dorradex data
                    'XPart and XMFR Codes differ then need to design part no table
                    Dim frm As New FrmSecUpdate
                    frm._MainForm = Me
                    frm.xWhichScreen = 6
                    frm.xGridArray = PrtGrd
                    frm.ShowDialog()
                    frm.Dispose()
                    Exit Sub
                End If
                ' The cancel handler runs before the switch in both directions.
                cmdCancel_Click(cmdCancel, New EventArgs)
                ' The caption names the dataset this click switches to. "SYBEMEX" means the other
                ' dataset is loaded now; after switching, the caption becomes "PM System".
                If cmdEPSDQ7.Text = "SYBEMEX" Then
                    'Cmdfback to be position on top of cmdInclude
                    'If more than one then set posn to top
                    cmdFback.Visible = False
                    cmdEPSDQ7.Text = "PM System"
                    ' In this direction PopMFGNew runs before VrmSupplier changes to "SYBEMEX".
                    ' SetGridUp and LoadLastVrm run after the change.
                    RunPrileriaOwnData = False
                    PopMFGNew()
                    ' Have to set up Sybemex grid in Cmddisplay_click select the row as before
                    'If you switch back if a Dorradex part has been selected we must clear the grid
                    VrmSupplier = "SYBEMEX"
                    SetGridUp()
                    LoadLastVrm(False)
                    'Grid was designed which Sybemex headings, restore these when set to Sybemex
                    tdbParts.Cols(0).Width = 193
                    tdbParts.Cols(0).Caption() = "Model details"
                    tdbParts.Cols(0).Visible = True
                    tdbParts.Cols(1).Width = 80
                    tdbParts.Cols(1).Caption() = "Years"
                    tdbParts.Cols(1).Visible = True
                    tdbParts.Cols(2).Width = 90
                    tdbParts.Cols(2).Caption() = "Description"
                    tdbParts.Cols(2).Visible = True
                    tdbParts.Cols(3).Width = 84
                    tdbParts.Cols(3).Caption() = "Part"
                    tdbParts.Cols(3).Visible = True
                    tdbParts.Cols(4).Width = 20
                    tdbParts.Cols(4).Caption() = String.Empty
                    tdbParts.Cols(4).Visible = True
                    tdbParts.Cols(5).Width = 20
                    tdbParts.Cols(5).Caption() = String.Empty
                    tdbParts.Cols(5).Visible = True
                    tdbParts.Cols(6).Width = 93
                    tdbParts.Cols(6).Caption() = "Supplier"
                    tdbParts.Cols(6).Visible = True
                    tdbParts.Cols(7).Width = 43
                    tdbParts.Cols(7).Caption() = "Pos"
                    tdbParts.Cols(7).Visible = True
                    tdbParts.Cols(8).Width = 26
                    tdbParts.Cols(8).Caption() = "Ft"
                    tdbParts.Cols(8).Visible = True
                    tdbParts.Cols(9).Width = 49
                    tdbParts.Cols(9).Caption() = "Body"
                    tdbParts.Cols(9).Visible = True
                    tdbParts.Cols(10).Width = 40
                    tdbParts.Cols(10).Caption() = "CC"
                    tdbParts.Cols(10).Visible = True
                    tdbParts.Cols(11).Width = 22
                    tdbParts.Cols(11).Caption() = "Cyl"
                    tdbParts.Cols(11).Visible = True
                    tdbParts.Cols(12).Width = 41
                    tdbParts.Cols(12).Caption() = "Type"
                    tdbParts.Cols(12).Visible = True
                    tdbParts.Cols(13).Width = 35
                    tdbParts.Cols(13).Caption() = "Valve"
                    tdbParts.Cols(13).Visible = True
                    tdbParts.Cols(14).Width = 35
                    tdbParts.Cols(14).Caption() = "Sys"
                    tdbParts.Cols(14).Visible = True

                    ' Sets the widths of the sixteen filter combos cmbFilter0 to cmbFilter15.
                    cmbFilter0.Width = 193
                    cmbFilter1.Width = 80
                    cmbFilter2.Width = 90
                    cmbFilter3.Width = 84
                    cmbFilter4.Width = 93
                    cmbFilter5.Width = 43
                    cmbFilter6.Width = 26
                    cmbFilter7.Width = 49
                    cmbFilter8.Width = 40
                    cmbFilter9.Width = 26
                    cmbFilter10.Width = 37
                    cmbFilter11.Width = 35
                    cmbFilter12.Width = 35
                    cmbFilter13.Width = 31
                    cmbFilter14.Width = 31
                    cmbFilter15.Width = 31
                    ' cmbFilter0 follows the grid's left edge and the rest sit at fixed positions.
                    ' Several of them line up end to end: cmbFilter1 at 318 with width 80 ends at
                    ' 398, where cmbFilter2 starts, and 398 + 90 = 488 is where cmbFilter3 starts.
                    cmbFilter0.Left = tdbParts.Left
                    cmbFilter1.Left = 318
                    cmbFilter2.Left = 398
                    cmbFilter3.Left = 488
                    cmbFilter4.Left = 613
                    cmbFilter5.Left = 706
                    cmbFilter6.Left = 749
                    cmbFilter7.Left = 775
                    cmbFilter8.Left = 824
                    cmbFilter9.Left = 864
                    cmbFilter10.Left = 890
                    cmbFilter11.Left = 927
                    cmbFilter12.Left = 962
                    cmbFilter13.Left = 997
                    cmbFilter15.Left = 1060
                    ' Only filters 0 to 12 are brought in front of the grid.
                    For i As Integer = 0 To 12
                        cmbFilter(i).BringToFront()
                    Next
                    cmdRefresh.Left = 574
                    cmdRefresh.BringToFront()


                    ' Prileriaise(Me) runs after the layout changes in both directions. Each
                    ' direction then shows its own logo at the same place (508, 150) and hides the
                    ' other.
                    Prileriaise(Me)
                    imgDORRADEX.Visible = False
                    imgSYBEMEX.Left = 508
                    imgSYBEMEX.Top = 150
                    imgSYBEMEX.Visible = True
                    imgSYBEMEX.BringToFront()
                Else
                    ' The reverse switch sets the caption back to "SYBEMEX" and RunPrileriaOwnData
                    ' to True. VrmSupplier becomes "UPARTOWN" before PopMFGNew and LoadLastVrm
                    ' run.
                    cmdEPSDQ7.Text = "SYBEMEX"
                    RunPrileriaOwnData = True
                    VrmSupplier = "UPARTOWN"
                    PopMFGNew()
                    LoadLastVrm(False)
                    'Need method 2 not fully implemented with multi cars can't then work out environment
                    'Use existing grid but change some headings
                    tdbParts.Cols(0).Caption() = "CarWeb"
                    tdbParts.Cols(0).Width = 123
                    tdbParts.Cols(0).Visible = True
                    tdbParts.Cols(1).Visible = False
                    tdbParts.Cols(2).Caption() = "Description"
                    tdbParts.Cols(2).Width = 90
                    tdbParts.Cols(2).Visible = True
                    tdbParts.Cols(5).Visible = False
                    tdbParts.Cols(6).Width = 43
                    tdbParts.Cols(7).Caption() = "System"
                    tdbParts.Cols(7).Visible = True
                    tdbParts.Cols(8).Caption() = "Remark 1"
                    tdbParts.Cols(8).Width = 85
                    tdbParts.Cols(8).Visible = True
                    tdbParts.Cols(9).Caption() = "Remark 2"
                    tdbParts.Cols(9).Width = 85
                    tdbParts.Cols(9).Visible = True
                    tdbParts.Cols(10).Caption() = "Remark 3"
                    tdbParts.Cols(10).Width = 85
                    tdbParts.Cols(10).Visible = True
                    tdbParts.Cols(11).Caption() = "Car Remark 1"
                    tdbParts.Cols(11).Width = 85
                    tdbParts.Cols(11).Visible = True
                    tdbParts.Cols(12).Caption() = "Car Remark 2"
                    tdbParts.Cols(12).Width = 85
                    tdbParts.Cols(12).Visible = True
                    tdbParts.Cols(13).Caption() = "Qty"
                    tdbParts.Cols(13).Width = 30
                    tdbParts.Cols(13).Visible = True
                    tdbParts.Cols(14).Visible = False
                    tdbParts.BringToFront()
                    Prileriaise(Me)

                    imgSYBEMEX.Visible = False
                    imgDORRADEX.Top = 150
                    imgDORRADEX.Left = 508
                    imgDORRADEX.Visible = True
                    imgDORRADEX.BringToFront()
                    ' The feedback button is shown only for this dataset and takes cmdInclude's
                    ' width. The other direction hides it.
                    cmdFback.Visible = True
                    cmdFback.Width = cmdInclude.Width
                    cmdFback.Visible = True
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region
#Region "Form Overrides"

#End Region
#Region "Methods"

#End Region
#Region "Subs"

#End Region

End Class
End Namespace
