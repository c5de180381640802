' Event handlers on the main form for the history grid, the part-info grid, several images and the
' registration label. Clicking a history row copies a comma-separated vehicle description from
' Harr into the make, model, submodel, engine and year combos in that order, then closes the
' history panel. The part-info handlers keep the cursor and the editor on editable columns and
' colour some cells by row type. Clicking the registration label builds a table from the
' caret-separated VrmAr records and fills two filter combos with distinct values. Every handler
' sends any exception to E7000 with the module and method name; with Option Compare Text, string
' comparisons here ignore case.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1List
Imports C1.Win.C1Command
Imports C1.Win.C1InputPanel
Imports C1.Win.C1SuperTooltip
Imports System.Reflection
Imports System.Drawing.Drawing2D

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region "Handles"

    ''' <summary>
    ''' Forces the window back to Normal when cmdDisplay is disabled, when a UPART code has
    ''' cmdInclude disabled, or for any of the three APLL codes, so the form cannot stay minimised
    ''' or maximised in those states; once Normal, focus goes to cmbVrmLast if it is enabled.
    ''' </summary>
    Private Sub MainForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            If cmdDisplay.Enabled = False Then
                Me.WindowState = FormWindowState.Normal
            End If

            ' Left returns the whole string when it is shorter than five characters, so shorter
            ' codes never match here.
            If Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "UPART" Then
                If cmdInclude.Enabled = False Then
                    Me.WindowState = FormWindowState.Normal
                End If
            End If

            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "APLLT" Then
                Me.WindowState = FormWindowState.Normal
            End If

            If Me.WindowState = FormWindowState.Normal Then
                If cmbVrmLast.Enabled = True Then
                    cmbVrmLast.Focus()
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking anywhere on the frmVinD panel hides it, the same as Image5.
    ''' </summary>
    Private Sub frmVinD_MouseClick(sender As Object, e As MouseEventArgs) Handles frmVinD.MouseClick
        Try
            frmVinD.Visible = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdHistory_MouseClick(sender As Object, e As MouseEventArgs) Handles GrdHistory.MouseClick
        Try

            GrdHistory_PostEvent(1)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Harr column 0 holds comma-separated pieces: piece 1 (its part after a hyphen) is the make,
    ''' then model, submodel, engine and year; column 1 holds a key into PrsGAr. The grid row number
    ''' is used directly as the Harr row.
    ''' </summary>
    Private Sub GrdHistory_PostEvent(MsgId As Integer)
        Try
            Dim I As Integer

            ' Only fixed rows means there is no history to apply.
            If GrdHistory.Rows.Count = GrdHistory.Rows.Fixed Then Exit Sub

            ' A selected row beyond the last Harr row has no data behind it, so nothing is
            ' changed.
            If Harr.UpperBound(1) < GetRow(GrdHistory) Then Exit Sub

            'MAKE
            SetCombo(cmbMake, Trim(field(field(Harr(GetRow(GrdHistory), 0), ",", 1), "-", 2)), False, False)

            ' The Get calls run between the SetCombo calls, so each runs only after the combo
            ' before it already holds the history value.
            GetModel()

            'MODEL
            SetCombo(cmbMod, Trim(field(Harr(GetRow(GrdHistory), 0), ",", 2)), False, False)

            GetSubModel()

            'SUBMODEL
            If Trim(Field(Harr(GetRow(GrdHistory), 0), ",", 3)) <> String.Empty Then
                If cmbSubMod.Items.Count >= 0 Then
                    ' The submodel is set only when it is already in the list; otherwise cmbSubMod
                    ' keeps whatever GetSubModel left.
                    If InList(cmbSubMod, Trim(Field(Harr(GetRow(GrdHistory), 0), ",", 3)), False) Then
                        cmbSubMod.Text = Trim(Field(Harr(GetRow(GrdHistory), 0), ",", 3))
                        SetCombo(cmbSubMod, Trim(Field(Harr(GetRow(GrdHistory), 0), ",", 3)), False, False)
                    End If
                End If
            End If
            ' The engine piece goes through Format with a 0.0 pattern before it is matched against
            ' cmbEng.
            GetEng()

            'ENGINE
            SetCombo(cmbEng, Format(Trim(Field(Harr(GetRow(GrdHistory), 0), ",", 4)), "0.0", False), False, False)

            'YEAR-Production date
            cmbYear.Text = Trim(Field(Harr(GetRow(GrdHistory), 0), ",", 5))
            'Group & SubGroup
            I = -1
            ' Searches PrsGAr column 3 for the Harr key; any negative result means no match, and
            ' group and subgroup are then left as they were.
            I = PrsGAr.Find(0, 3, Trim(Harr(GetRow(GrdHistory), 1)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If I >= 0 Then
                ' Column 0 of the matching row gives the program group and column 2 the subgroup.
                SetCombo(lstPrgGrp, PrsGAr(I, 0), False, False)
                SetCombo(lstSubGrp, PrsGAr(I, 2), False, False)
            End If

            ' Pending window messages are processed before the combos are read back.
            System.Windows.Forms.Application.DoEvents()

            ' The Cur values come from the combos, not from Harr, so they hold only what each
            ' combo actually accepted; CurFuel is cleared because history carries no fuel.
            CurMake = cmbMake.Text
            CurModel = cmbMod.Text
            CurSMod = cmbSubMod.Text
            CurEng = cmbEng.Text
            CurYear = cmbYear.Text
            CurFuel = String.Empty
            cmdHclose_Click(cmdHclose, New System.EventArgs())

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' When the target column is not editable, the column move is cancelled but the row still
    ''' moves, so the cursor steps between rows while staying in its current column.
    ''' </summary>
    Private Sub GrdPrtInfo_BeforeRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles GrdPrtInfo.BeforeRowColChange
        Try
            If GrdPrtInfo.Rows.Count <= GrdPrtInfo.Rows.Fixed Then Exit Sub
            'quantity only editable field 
            If GrdPrtInfo.Cols(e.NewRange.c1).AllowEditing = False Then
                GrdPrtInfo.Row = e.NewRange.r1
                e.Cancel = True
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdPrtInfo_RowColChange(sender As Object, e As EventArgs) Handles GrdPrtInfo.RowColChange
        Try
            If GrdPrtInfo.Rows.Count <= GrdPrtInfo.Rows.Fixed Then Exit Sub
            ' Any non-empty Tag suppresses the automatic edit; otherwise the editor opens on the
            ' current cell and takes focus so typing goes straight into it.
            If GrdPrtInfo.Tag <> String.Empty Then Exit Sub
            GrdPrtInfo.StartEditing()
            GrdPrtInfo.Editor.Select()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdPrtInfo_SetupEditor(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles GrdPrtInfo.SetupEditor
        Try
            ' The editor must be a TextBox; any other editor makes the cast fail and the error
            ' goes to E7000.
            CType(GrdPrtInfo.Editor, TextBox).ReadOnly = Not GrdPrtInfo.Cols(e.Col).AllowEditing
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Header row 0 is never restyled. For EPS and ECPL, a fixed label in column 0 colours column 1
    ''' blue, and the same label in column 2 colours column 3 red.
    ''' </summary>
    Private Sub GrdPrtInfo_FetchCellStyle(sender As Object, e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles GrdPrtInfo.OwnerDrawCell
        Try
            Dim Typ1$ = String.Empty
            Dim Typ2$ = String.Empty

            If e.Row = 0 Then Exit Sub

            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                If UCase(GrdPrtInfo(e.Row, 0)) = "VALLERO ASSOCIATE" And e.Col = 1 Then
                    e.Style = GetCustomStyle(GrdPrtInfo, Color.Blue, Color.White, False)
                End If
                If UCase(GrdPrtInfo(e.Row, 2)) = "VALLERO ASSOCIATE" And e.Col = 3 Then
                    e.Style = GetCustomStyle(GrdPrtInfo, Color.Red, Color.White, False)
                End If
            End If
            ' The row data comes from ResGrd when UseRes is set, from TmpGrd when FiltArray is
            ' set, otherwise from PrtGrd, with the grid row as the array row; leaving here keeps
            ' any style already set above.
            If UseRes = True Then
                If e.Row > ResGrd.UpperBound(1) Then Exit Sub
                If UCase(ResGrd(e.Row, 7)) <> "PRILERIA" Then Exit Sub

            ElseIf FiltArray = True Then
                If e.Row > TmpGrd.UpperBound(1) Then Exit Sub
                If UCase(TmpGrd(e.Row, 7)) <> "PRILERIA" Then Exit Sub

            Else
                If e.Row > PrtGrd.UpperBound(1) Then Exit Sub
                If UCase(PrtGrd(e.Row, 7)) <> "PRILERIA" Then Exit Sub
            End If

            ' Typ1 is filled only in column 1 and Typ2 only in column 3, so only those two columns
            ' can get the red popular-fitment style.
            Select Case e.Col
                Case Is = 1 : Typ1 = UCase(GrdPrtInfo(e.Row, 1))
                Case Is = 3 : Typ2 = UCase(GrdPrtInfo(e.Row, 3))
            End Select
            If Typ1 = "MOST POPULAR FITMENT" Or Typ2 = "MOST POPULAR FITMENT" Then e.Style = GetCustomStyle(GrdPrtInfo, Color.Red, Color.White, False)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdPrtInfo_MouseDown(sender As Object, e As MouseEventArgs) Handles GrdPrtInfo.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' MousePosition is in screen coordinates, so the menu opens at the cursor.
                mnuExit.Show(MousePosition.X, MousePosition.Y)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub Image1_Click(sender As Object, e As EventArgs) Handles Image1.Click
        Try
            cmdZoom_Click(cmdZoom, New System.EventArgs())
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub Image3_Click(sender As Object, e As EventArgs) Handles Image3.Click
        Try
            frmVIN.Visible = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub Image5_Click(sender As Object, e As EventArgs) Handles Image5.Click
        Try
            frmVinD.Visible = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Both images route to the same handler with cmdEPSDQ7 as the sender.
    ''' </summary>
    Private Sub imgSYBEMEX_Click(sender As Object, e As EventArgs) Handles imgSYBEMEX.Click
        Try
            cmdEPSDQ_Click(cmdEPSDQ7, New System.EventArgs())
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub imgUPART_Click(sender As Object, e As EventArgs) Handles imgUPART.Click
        Try
            cmdEPSDQ_Click(cmdEPSDQ7, New System.EventArgs())
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lblRegno_MouseClick(sender As Object, e As MouseEventArgs) Handles lblRegno.MouseClick
        Try
            ' ReDim with an upper bound of -1 leaves the history array with no rows and three
            ' columns.
            VRMHistAR.Clear()
            VRMHistAR.ReDim(0, -1, 0, 2)
            cmbVRMMod.Items.Clear()
            cmbVRMMod.Items.Add("(All)")
            ' Both filter combos sit just below the header row of tdbVRM, each matching the width
            ' of grid columns 1 and 2; the second starts where the first ends, overlapping it by
            ' one pixel.
            cmbVRMMod.Top = tdbVRM.Top + tdbVRM.Rows(0).HeightDisplay + 1
            cmbVRMMod.Width = tdbVRM.Cols(1).Width + 1
            cmbVRMMod2.Items.Clear()
            cmbVRMMod2.Items.Add("(All)")
            cmbVRMMod2.Top = tdbVRM.Top + tdbVRM.Rows(0).HeightDisplay + 1
            cmbVRMMod2.Left = cmbVRMMod.Left + cmbVRMMod.Width - 1
            cmbVRMMod2.Width = tdbVRM.Cols(2).Width + 1
            If RunLarge Then
                frmVIN.Left = lstPrgGrp.Left
                frmVIN.Top = 19
                frmVIN.Height = 628
                tdbVRM.Height = TwipIt(8900)
            Else
                frmVIN.Left = tdbParts.Left
                frmVIN.Top = 19
                frmVIN.Height = 462
                tdbVRM.Height = TwipIt(6390)
            End If
            frmVIN.Visible = True
            frmVIN.BringToFront()
            ' TmpX has one more row than VrmAr: row 0 stays blank and record A goes to row A+1, so
            ' three records (upper bound 2) fill rows 1 to 3. Pieces 1, 2 and 3 of each record go
            ' to columns 0, 1 and 2.
            TmpX.ReDim(0, UBound(VrmAr, 1) + 1, 0, 2)
            TmpX(0, 0) = String.Empty
            For A As Integer = 0 To UBound(VrmAr, 1)
                TmpX(A + 1, 0) = field(VrmAr(A), "^", 1)
                TmpX(A + 1, 1) = field(VrmAr(A), "^", 2)

                If Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "UPART" Then
                    ' For UPART own-data records, with piece 40 TRUE, the model column becomes the
                    ' first space-separated word of piece 24.
                    If RunPrileriaOwnData = True And field(UCase(VrmAr(A)), "^", 40) = "TRUE" Then
                        'this is own data, already have MODEL n SUBMODEL
                        TmpX(A + 1, 1) = field(field(VrmAr(A), "^", 24), " ", 1)
                    End If
                End If

                'MODEL
                If InList(cmbVRMMod, TmpX(A + 1, 1), False) = False Then
                    ' InList keeps each model and piece-3 value to one entry in its filter combo.
                    cmbVRMMod.Items.Add(TmpX(A + 1, 1))
                End If
                TmpX(A + 1, 2) = field(VrmAr(A), "^", 3)
                If InList(cmbVRMMod2, TmpX(A + 1, 2), False) = False Then
                    cmbVRMMod2.Items.Add(TmpX(A + 1, 2))
                End If
            Next A
            UpdateTdbGrid(tdbVRM, TmpX)
            ' Row 1 is selected only when there are at least two records; with a single record no
            ' row is selected.
            If UBound(VrmAr, 1) >= 1 Then
                SetRow(tdbVRM, 1, True, True)
            End If
            tdbVRM.Visible = True
            UpdateTdbGrid(tdbVRMhist, VRMHistAR)
            SetRow(tdbVRMhist, 0, False, False)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region

End Class
End Namespace
