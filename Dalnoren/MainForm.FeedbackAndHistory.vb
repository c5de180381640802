' Handles the main form's feedback, fit-times, part-system link, glass-cancel and history buttons.
' Feedback reads the selected parts-grid row and the vehicle combos, builds caret- and
' asterisk-delimited strings and passes them to a log-details form. Fit times opens a modal
' dialog, then walks the tilde-separated article list in GenArtNos, re-selecting each article's
' group and subgroup and adding it to the multi list before one display call. cmdHistory_Click
' disables the selection controls and cmdHclose_Click re-enables them, so the two lists must be
' kept in step. Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports XArrayDBObject
Imports CustomMsgBox

Namespace Dalnoren
Partial Public Class MainForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes one of two paths: a UPART code sends only part fields from PrtGrd, while any other
    ''' code also sends vehicle details, the part's group and the row's column 56.
    ''' </summary>
    Private Sub cmdFback_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFback.Click
        Try
            Dim strVehicleDetails As String = String.Empty
            Dim strPartDetails As String = String.Empty
            Dim strAllData As String = String.Empty
            Dim FD As Integer
            Dim lrow As Integer

            ' The variable is declared as Object, so the x-prefixed members are resolved at run
            ' time rather than checked at compile time.
            Dim frmLogDets As Object = New FrmLogDetails
            frmLogDets.xWhichScreen = 6

            ' Because of Option Compare Text, a code starting "upart" also takes this branch.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then   'part selected on part details tab as per current business rule

                If Trim$(cmbVrmLast.Text) <> String.Empty Then
                    frmLogDets.xRegN = Trim$(cmbVrmLast.Text)
                    frmLogDets.xUseVrm = True
                End If

                ' Joins PrtGrd fields 1, 3, 4 and 7 of the selected row with an empty second
                ' field, e.g. "A^^C^D^G**".
                strPartDetails = PrtGrd(GetRow(tdbParts), 1) & "^" & "" & "^" & PrtGrd(GetRow(tdbParts), 3) & "^" & PrtGrd(GetRow(tdbParts), 4) & "^" & PrtGrd(GetRow(tdbParts), 7) & "**"
                frmLogDets.xDataDetails = strPartDetails
                frmLogDets.Show()
            Else

                ' A blank first VrmDets cell means the vehicle details come from the combos
                ' instead of a registration; the sub-model part is added only when it is
                ' non-blank, giving "Make^Model^Engine^Year" or "Make^Model^Sub^Engine^Year".
                If Trim$(VrmDets(0, 0)) = String.Empty Then
                    strVehicleDetails = cmbMake.Text & "^" & cmbMod.Text

                    If Trim$(cmbSubMod.Text) <> String.Empty Then
                        strVehicleDetails = strVehicleDetails & "^" & Trim$(cmbSubMod.Text)
                    End If

                    strVehicleDetails = strVehicleDetails & "^" & Trim$(cmbEng.Text) & "^" & Trim$(cmbYear.Text)
                Else
                    ' With a registration, strVehicleDetails stays empty, so its slots in
                    ' strAllData are empty between the asterisks.
                    frmLogDets.xRegN = Trim$(cmbVrmLast.Text)
                    frmLogDets.xUseVrm = True
                End If

                Dim strFn As String = String.Empty
                'find by reading actual part data now
                lrow = PrsGAr.Find(0, 3, lblInfo.Text, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                ' A negative Find result, meaning no match in column 3, leaves strFn empty.
                If lrow >= 0 Then strFn = PrsGAr(lrow, 0)


                FD = 32   'default position of part model field
                ' FD selects column 37 instead of 32 when RunLarge is set.
                If RunLarge Then FD = 37

                'update the log file and display the log detail screen
                If FiltArray Then 'using the TmpGrd
                    ' A selected row past TmpGrd's upper bound skips the part fields, leaving
                    ' strAllData to start with an asterisk.
                    If GetRow(tdbParts) <= TmpGrd.UpperBound(1) Then
                        ' Seven caret fields: columns 1, 2, 3, 4, 7, FD and 8 of the filtered row.
                        strAllData = TmpGrd(GetRow(tdbParts), 1) & "^" & TmpGrd(GetRow(tdbParts), 2) & "^" & TmpGrd(GetRow(tdbParts), 3) & "^" & TmpGrd(GetRow(tdbParts), 4) & "^" & TmpGrd(GetRow(tdbParts), 7) & "^" & TmpGrd(GetRow(tdbParts), FD) & "^" & TmpGrd(GetRow(tdbParts), 8)
                    End If
                    strAllData = strAllData & "*" & strVehicleDetails & "*" & strFn & "*"
                    ' Column 56 is added only under the same bound check as the part fields.
                    If GetRow(tdbParts) <= TmpGrd.UpperBound(1) Then strAllData = strAllData & TmpGrd(GetRow(tdbParts), 56)
                Else
                    ' The unfiltered path reads six fields from PrtGrd with no bound check and
                    ' omits column 8.
                    strAllData = PrtGrd(GetRow(tdbParts), 1) & "^" & PrtGrd(GetRow(tdbParts), 2) & "^" & PrtGrd(GetRow(tdbParts), 3) & "^" & PrtGrd(GetRow(tdbParts), 4) & "^" & PrtGrd(GetRow(tdbParts), 7) & "^" & PrtGrd(GetRow(tdbParts), FD)
                    strAllData = strAllData & "*" & strVehicleDetails & "*" & strFn & "*" & PrtGrd(GetRow(tdbParts), 56)
                End If
                ' The result therefore has the form "parts*vehicle*group*col56*vehicle*group".
                strAllData = strAllData & "*" & strVehicleDetails & "*" & strFn
                frmLogDets.xDataDetails = strAllData

                ' Unlike strVehicleDetails, this always has five caret fields, with the sub-model
                ' slot blank when it is empty.
                frmLogDets.xVehDetails = cmbMake.Text & "^" & cmbMod.Text & "^" & cmbSubMod.Text & "^" & cmbEng.Text & "^" & cmbYear.Text

                frmLogDets.Show()
            End If
            'that then is that
            frmLogDets = Nothing

        Catch ex As Exception
            ' Exceptions go to E7000 with the module-qualified method name.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Needs a VRM, shows the fit-times dialog modally, then rebuilds the multi list from GenArtNos
    ''' and displays it.
    ''' </summary>
    Private Sub cmdFitTimes_Click(sender As System.Object, e As System.EventArgs) Handles cmdFitTimes.Click
        Try
            Dim SelectedArticleNumber As String
            Dim PartGroup As String
            Dim FoundGroupCount As Integer

            ' require VRM to use function
            If Trim$(cmbVrmLast.Text) = String.Empty Then
                MsgBox("Please select a valid VRM lookup     ", MsgBoxStyle.Information, "VRM")
                Exit Sub
            End If

            Dim frmFitTimes = New Dalnoren.frmFitTimes
            ' Hands the dialog a reference to this form.
            frmFitTimes._MainForm = Me

            ' process the fit times form function
            frmFitTimes.ShowDialog()

            ' select all the returned part numbers

            If Trim$(GenArtNos) <> String.Empty Then

                ' Both lists are cleared first, so only the returned articles end up in the multi
                ' selection.
                lstSubGrp.Items.Clear()
                lstMulti.Items.Clear()

                ' One pass per "~" record; each record's fourth "^" field is the article number,
                ' e.g. "a^b^c^123" gives 123.
                For recCount As Integer = 1 To Globals.field_max(GenArtNos, "~")
                    SelectedArticleNumber = String.Empty
                    PartGroup = String.Empty
                    field(field(GenArtNos, "~", CInt(Val(recCount))), "^", 3)
                    SelectedArticleNumber = field(field(GenArtNos, "~", CInt(Val(recCount))), "^", 4)
                    FoundGroupCount = -1                    ' clear the find count
                    ' Matches the article against column 3 of PrsGAr as a string; columns 0 and 2
                    ' of the found row hold the group and subgroup to select.
                    FoundGroupCount = PrsGAr.Find(0, 3, SelectedArticleNumber, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)

                    If FoundGroupCount >= 0 Then
                        SetCombo(lstPrgGrp, PrsGAr(FoundGroupCount, 0))
                        'wait for prt gr change to complete
                        System.Windows.Forms.Application.DoEvents()
                        SetCombo(lstSubGrp, PrsGAr(FoundGroupCount, 2))
                        ' Adds the current group/subgroup selection to the multi list by calling
                        ' the button handler directly.
                        Call cmdAddtoMulti_Click(cmdAddtoMulti, New EventArgs)
                    End If

                Next recCount

                ' Display runs once, after every record has been processed.
                Call Me.CmdDisplay_Click(Me.cmdDisplay, New EventArgs)
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "")
        End Try

    End Sub


    ''' <summary>
    ''' Sends the selected accessory-part row to ACLink after three guards: no grid, a single row
    ''' with an empty first cell, or an empty key cell.
    ''' </summary>
    Private Sub cmdFPS_Click(sender As System.Object, e As System.EventArgs) Handles cmdFPS.Click
        Try
            'the same PASSLINK code as in the APART tab grid DoubleClick
            'used for 'From Part System' button click event
            If ApartGrd Is Nothing Then Exit Sub   'jic passlinks forgotten !!
            If ApartGrd.UpperBound(1) = 0 AndAlso ("" & ApartGrd(0, 0)).Length = 0 Then Exit Sub   'jic passlinks forgotten !!
            If ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)) = String.Empty Then Exit Sub

            ' The message is the key column value, "~1~", the second column value, then a run of
            ' tildes ending in "1".
            ACLink.APPassPart(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0)) & "~1~" & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(1)) & "~~~~~~~~~~1")  'return for next search
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reverses the glass view: the parts grid is shown again, frmGlass is hidden and the selection
    ''' controls are re-enabled.
    ''' </summary>
    Private Sub cmdGcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGcancel.Click
        Try


            tdbParts.Visible = True
            frmGlass.Visible = False

            cmdQuit.Visible = True
            cmdCancel.Visible = True
            cmbVrmLast.Enabled = True
            cmbMake.Enabled = True
            cmbMod.Enabled = True
            cmbSubMod.Enabled = True
            cmbEng.Enabled = True
            cmbYear.Enabled = True
            lstPrgGrp.Enabled = True
            lstSubGrp.Enabled = True
            lstMulti.Enabled = True

            tdbAPartInfo.Enabled = True
            tdbParts.Enabled = True

            ' Re-enables all eight filter combos, indices 0 to 7.
            For i = 0 To 7
                cmbFilter(i).Enabled = True
            Next i

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try


    End Sub
    Private Sub cmdGlRepair_Click(ByVal Index As Integer)
        Try


            ' Reuses the mnuVRMq menu handler with a fresh EventArgs.
            mnuVRMq_Click(mnuVRMq, New EventArgs) 'F7

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes cmdHistory_Click by hiding the history grid and its close button and re-enabling the
    ''' controls that it disabled.
    ''' </summary>
    Private Sub cmdHclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHclose.Click
        Try

            cmdDisplay.Enabled = True
            cmdClearMulti.Enabled = True
            cmdCancel.Enabled = True
            GrdHistory.Visible = False
            cmdHclose.Visible = False
            cmbVrmLast.Enabled = True
            cmbMake.Enabled = True
            cmbMod.Enabled = True
            cmbSubMod.Enabled = True
            cmbEng.Enabled = True
            cmbYear.Enabled = True
            cmbPrgGrp.Enabled = True
            cmbSubGrp.Enabled = True
            lstSupplier.Enabled = True
            cmbVrmLast.Enabled = True
            cmdCancel.Visible = True
            cmdDisplay.Enabled = True
            cmdClearMulti.Enabled = True
            cmdCancel.Enabled = True
            lstPrgGrp.Enabled = True
            lstSubGrp.Enabled = True
            lstMulti.Enabled = True
            cmdAllSubGrps.Enabled = True
            cmdAddtoMulti.Enabled = True


        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    Private Sub ShowHelp()
        Try

            ' Only these two codes launch help, in a maximized browser window via ShellEx; any
            ' other code does nothing.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                ShellEx("iexplore", ProcessWindowStyle.Maximized, "http://203.0.113.26/cat_deve/epshelp/default.asp")
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Locks the selection controls and overlays the history grid on the parts area, aligned to
    ''' tdbParts' left edge and tdbAPartInfo's top.
    ''' </summary>
    Private Sub cmdHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistory.Click
        Try
            'disable selections
            cmbVrmLast.Enabled = False
            cmbMake.Enabled = False
            cmbMod.Enabled = False
            cmbSubMod.Enabled = False
            cmbEng.Enabled = False
            cmbYear.Enabled = False
            cmbPrgGrp.Enabled = False
            cmbSubGrp.Enabled = False
            lstSupplier.Enabled = False
            cmbVrmLast.Enabled = False
            cmdCancel.Visible = False
            cmdDisplay.Enabled = False
            cmdClearMulti.Enabled = False
            cmdCancel.Enabled = False

            lstPrgGrp.Enabled = False
            lstSubGrp.Enabled = False
            lstMulti.Enabled = False
            cmdAllSubGrps.Enabled = False
            cmdAddtoMulti.Enabled = False

            GrdHistory.Left = tdbParts.Left
            GrdHistory.Top = tdbAPartInfo.Top


            ' In large mode the grid matches the parts grid width with a fixed height of 416 and
            ' widens five columns; otherwise the designer sizes stay.
            If RunLarge Then
                GrdHistory.Width = tdbParts.Width
                GrdHistory.Height = 416

                GrdHistory.Cols(0).Width = 300  'supplier
                GrdHistory.Cols(5).Width = 180  'date from
                GrdHistory.Cols(6).Width = 170  'date to
                GrdHistory.Cols(7).Width = 100  'Region
                GrdHistory.Cols(10).Width = 106  'age
            End If

            ' make visible
            GrdHistory.Visible = True
            GrdHistory.BringToFront()
            ' The close button sits exactly over cmdHistory and is brought in front of the grid,
            ' so it is the control in that spot while history is shown.
            cmdHclose.Top = cmdHistory.Top
            cmdHclose.Left = cmdHistory.Left
            cmdHclose.Visible = True
            cmdHclose.BringToFront()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub
End Class
End Namespace
