' Runs one Display request for the chosen vehicle and product sub group. It resets grids, filters
' and per-search flags, and checks that a make and model were chosen. It then either steps through
' every entry of the multi-supplier list and exits, or runs DisplayDets and RefreshGrid for the
' single selected sub group. While the network is up and the click did not come from the multi
' list, the supplier entries left in NoPartsSec are matched against PrsGAr, and each match prompts
' the user to view alternative suppliers; a Yes selects the Other filter and re-runs
' cmdRefresh_Click. It then remaps the vehicle detail codes, adds catalogue-specific extras, and
' re-highlights any part held in CatPartH in whichever of ResGrd, TmpGrd or PrtGrd is active.
' Option Compare Text makes the string equality tests here case-insensitive, so codes such as
' "UPART" or "EXHT-EX" match in any case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports WindowsApplication1.frmPrintData
Imports WindowsApplication1.clsRW
Imports XArrayDBObject


Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub CmdDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click

        Try

            Dim Prt As String = String.Empty
            Dim Vin As String = String.Empty
            Dim Desc As String = String.Empty
            Dim Exsupplier As String = String.Empty
            Dim XSupp As String = String.Empty
            Dim XRw As Integer
            Dim XColumn As Integer

            ' An open history window blocks a new display entirely; the check comes before any
            ' state is reset, so nothing on screen changes.
            If FindFormByName("frmHistory") IsNot Nothing Then
                Exit Sub
            End If

            ' With ApartLink set, PriceArr is emptied and redimensioned to row bounds 1 to 1 and
            ' column bounds 0 to 2 before the new search.
            If (ApartLink) Then
                PriceArr.Clear()
                PriceArr.ReDim(1, 1, 0, 2)
            End If

            PicD = String.Empty
            PicDAdd = String.Empty
            XSupp = String.Empty
            txtPrtFly.Text = String.Empty
            txtWebS.Text = String.Empty

            Dim FormOpen As Form
            FormOpen = FindFormByName("frmBuyersGuide")
            If Not FormOpen Is Nothing Then
                FormOpen.Close()
            End If

            ' ECPLDisplay is True for the whole run and is set back to False near the end; any
            ' Exit Sub or exception before that point leaves it True.
            ECPLDisplay = True

            ' clear search criteria
            If Trim(cmbVrmLast.Text) = String.Empty Then VrmC.Clear()
            RunDistinct = False
            'This function checks if the network is available
            If NetDown = True Then TestNet(False)
            ' A first column captioned "Section" means the parts grid holds another layout; its
            ' data rows are cleared and, unless this is a UPART catalogue on its own data, the
            ' captions and widths are set for vehicle results. When RunLarge is False, columns 0
            ' to 7 get their own width set; for example, column 0 becomes 230 rather than 193.
            If tdbParts.Cols(0).Caption = "Section" Then
                tdbParts.Rows.Count = tdbParts.Rows.Fixed
                If Not (VB.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData) Then
                    tdbParts.Cols(0).Width = Val("193")
                    tdbParts.Cols(0).Caption = "Model details"
                    tdbParts.Cols(1).Width = Val("80")
                    tdbParts.Cols(1).Caption = "Years"
                    tdbParts.Cols(2).Width = Val("90")
                    tdbParts.Cols(2).Caption = "Description"
                    If Not RunLarge Then
                        tdbParts.Cols(0).Width = Val("230")
                        tdbParts.Cols(1).Width = Val("80")
                        tdbParts.Cols(2).Width = Val("90")
                        tdbParts.Cols(3).Width = Val("82")
                        tdbParts.Cols(4).Width = Val("20")
                        tdbParts.Cols(5).Width = Val("20")
                        tdbParts.Cols(6).Width = Val("93")
                        tdbParts.Cols(7).Width = Val("36")
                    End If
                End If
            End If

            WebBrowser1.Navigate("about:blank")

            ' check vehicle has been entered
            If cmbMake.Text = String.Empty Then
                ' A UPART catalogue with RunPrileriaOwnData may display without a make or model;
                ' every other catalogue stops here with a prompt.
                If (SYBEMEXCode = "UPART") And (RunPrileriaOwnData = True) Then
                Else
                    MsgBox("Please select a vehicle.      ", MsgBoxStyle.Information, "Vehicle details")
                    Exit Sub
                End If
            Else
                If cmbMod.Text = String.Empty Then
                    If (SYBEMEXCode = "UPART") And (RunPrileriaOwnData = True) Then
                    Else
                        MsgBox("Please select a valid model.      ", MsgBoxStyle.Information, "Vehicle details")
                        Exit Sub
                    End If
                End If
            End If

            ' Resets per-search state: the supplier list, both detail grids, the filter flag and
            ' the solid/vented buttons. When cmdPrint is hidden, cmdFull_Click runs first, as if
            ' the Full button had been pressed.
            lstSupplier.Items.Clear()
            MouseDN = False
            ShowCarDets()
            GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed
            tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
            WebBrowser1.Navigate("about:blank")
            FiltArray = False
            cmdSolid.Visible = False
            cmdVented.Visible = False
            ShowAllData = False
            If Not cmdPrint.Visible Then cmdFull_Click(cmdFull, New System.EventArgs())

            ' For a click not coming from the multi list, PrtGrd is replaced by a new XArrayDB
            ' with rows 0 to 1 and columns 1 to 61. Each filter combo is reduced to a single
            ' "(All)" entry: combos 0 to 5 always, and 6 to 15 only when RunLarge is set.
            If MultiListClick = False Then
                cmbBrSup.Items.Clear()
                ShowBrHy = True
                ShowMBut = False
                PrtGrd = xArrayCOM.newXArrayDB
                PrtGrd.Clear()
                PrtGrd.ReDim(0, 1, 1, 61)
                ' EPS also gets ApartGrd created if needed and redimensioned to row bounds 1 to 0
                ' and columns 0 to 15.
                If SYBEMEXCode = "EPS" Then
                    lblECPCust.Text = String.Empty
                    If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB
                    ApartGrd.ReDim(1, 0, 0, 15)
                    tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
                End If
                Prw = 0
                ItemNo = String.Empty
                For RwCount As Integer = 0 To 5
                    cmbFilter(RwCount).Items.Clear()
                    cmbFilter(RwCount).Items.Add("(All)")
                Next
                If RunLarge Then
                    For RwCount As Integer = 6 To 15
                        cmbFilter(RwCount).Items.Clear()
                        cmbFilter(RwCount).Items.Add("(All)")
                    Next
                End If

            End If

            ' For a click not coming from the multi list, ShowBrHy ends True here only when the
            ' multi list has entries, and Br and Oe are cleared.
            If MultiListClick = False Then
                ShowBrHy = False
                Br = False : Oe = False
                ShowMBut = False
                If lstMulti.Items.Count > 0 Then
                    ShowBrHy = True
                End If
            End If

            If NetDown = False And MultiListClick = False Then

                NoPartsSec = String.Empty

                ' Multi-list path: every entry is selected in turn, and the block ends with Exit
                ' Sub, so DisplayDets below does not run for it.
                If lstMulti.Items.Count > 0 Then

                    SingleItemClick = False
                    ' Resetting to -1 first makes selecting index 0 a real change of selection.
                    lstMulti.SelectedIndex = -1
                    Dim RwCount As Integer

                    ' Each pass sets ItemNo to a letter from the index (0 gives "A", 2 gives "C")
                    ' before changing SelectedIndex, so code that reacts to the selection change
                    ' sees the matching letter.
                    For RwCount = 0 To lstMulti.Items.Count - 1
                        ItemNo = Chr(65 + (RwCount))
                        lstMulti.SelectedIndex = RwCount
                    Next

                    ShowBrHy = False
                    ' A non-empty NoPartsSec after the selections means some entry returned no
                    ' parts. With one list entry, Other is only added to cmbFilter4. With several
                    ' entries, each entry is resolved to a supplier text and offered to the user.
                    If Trim(NoPartsSec) <> String.Empty And RemoveOther = False Then
                        If lstMulti.Items.Count <= 1 Then
                            If Not InList(cmbFilter4, "Other") Then cmbFilter4.Items.Add("Other")
                        Else
                            ' The loop count is the number of "~" fields. Each pass reads two
                            ' values: the second "~" part of the RwCount-th "^" entry, and the
                            ' RwCount-th "!" item of the whole string's second "~" part.
                            Dim posM As Integer = field_max(NoPartsSec, "~")
                            For RwCount = 1 To posM
                                Exsupplier = String.Empty
                                XRw = -1
                                If Trim(field(field(NoPartsSec, "^", val(RwCount)), "~", 2)) <> String.Empty Then
                                    ' Find searches column 4 of PrsGAr from row 0 for an exact
                                    ' match and returns the row, or -1 when there is none; column
                                    ' 2 of a hit is the text shown in the prompt.
                                    XRw = PrsGAr.Find(0, 4, field(field(NoPartsSec, "^", val(RwCount)), "~", 2), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                    XSupp = String.Empty
                                    If XRw >= 0 Then XSupp = PrsGAr(XRw, 2)
                                End If
                                ' Fallbacks when the first lookup gave nothing: the "!" item is
                                ' tried against column 4, then column 3, then as a substring of
                                ' any column-4 value. The first hit sets XSupp, and Exsupplier
                                ' becomes the first "~" part of the RwCount-th "^" entry.
                                If Trim(XSupp) = String.Empty Then
                                    If field(field(NoPartsSec, "~", 2), "!", val(RwCount)) <> String.Empty Then
                                        XRw = -1
                                        XRw = PrsGAr.Find(0, 4, field(field(NoPartsSec, "~", 2), "!", val(RwCount)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                        If XRw >= 0 Then
                                            XSupp = PrsGAr(XRw, 2)
                                            Exsupplier = field(field(NoPartsSec, "^", val(RwCount)), "~", 1)
                                        End If
                                        If Trim(XSupp) = String.Empty Then
                                            XRw = -1
                                            XRw = PrsGAr.Find(0, 3, field(field(NoPartsSec, "~", 2), "!", val(RwCount)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                            If XRw >= 0 Then
                                                XSupp = PrsGAr(XRw, 2)
                                                Exsupplier = field(field(NoPartsSec, "^", val(RwCount)), "~", 1)
                                            End If
                                        End If
                                        If Trim(XSupp) = String.Empty Then
                                            Exsupplier = field(field(NoPartsSec, "~", 2), "!", val(RwCount))
                                            ' XColumn walks PrsGAr rows 0 to UpperBound(1) here,
                                            ' testing column 4 case-insensitively and stopping at
                                            ' the first containing row.
                                            For XColumn = 0 To PrsGAr.UpperBound(1)
                                                If InStr(PrsGAr(XColumn, 4), Exsupplier, CompareMethod.Text) <> 0 Then
                                                    XSupp = PrsGAr(XColumn, 2)
                                                    Exsupplier = field(field(NoPartsSec, "^", val(RwCount)), "~", 1)
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    Else
                                        ' With no "!" item for this position, the first "~" part
                                        ' of the entry is looked up in column 3 instead.
                                        Exsupplier = field(field(NoPartsSec, "^", val(RwCount)), "~", 1)
                                        If Trim(XSupp) = String.Empty Then
                                            XRw = -1
                                            XRw = PrsGAr.Find(0, 3, Exsupplier, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                            If XRw >= 0 Then
                                                XSupp = PrsGAr(XRw, 2)
                                            End If
                                        End If
                                    End If
                                End If

                                ' DoEvents lets pending window messages run before the modal
                                ' prompt. A Yes puts Exsupplier into lblInfo, selects the
                                ' multi-list entry whose second "^" part equals the "!" item, sets
                                ' the Other filter and re-runs cmdRefresh_Click. ShowBrHy is True
                                ' during that refresh only for EPS or ECPL.
                                If Trim(XSupp) <> String.Empty Then
                                    System.Windows.Forms.Application.DoEvents()
                                    If MsgBox("No parts were found for " & XSupp & ", do you want to view alternative suppliers?   ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Alternative Supplier") = MsgBoxResult.Yes Then
                                        lblInfo.Text = Exsupplier
                                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                                            ShowBrHy = True
                                        End If
                                        For XColumn = 0 To lstMulti.Items.Count - 1
                                            If field(lstMulti.Items(XColumn), "^", 2) = field(field(NoPartsSec, "~", 2), "!", val(RwCount)) Then
                                                lstMulti.SelectedIndex = XColumn
                                            End If
                                        Next
                                        If Not InList(cmbFilter4, "Other") Then cmbFilter4.Items.Add("Other")
                                        SetCombo(cmbFilter4, "Other")
                                        cmdRefresh_Click(cmdRefresh, New System.EventArgs())
                                        XSupp = String.Empty
                                        ShowBrHy = False
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' Row 1 of the parts grid is selected and focused. SingleItemClick returns to
                    ' True here, after being False during the selections above.
                    If Not tdbParts.Enabled Then tdbParts.Enabled = True
                    If tdbParts.Rows.Count >= 1 Then
                        SetRow(tdbParts, 1, True, True)
                    End If
                    tdbParts.Focus()
                    SingleItemClick = True
                    Exit Sub
                End If
            End If
            cmdPrint.Enabled = False
            ' Filters are cleared again only when the code above left ShowBrHy False.
            If Not ShowBrHy Then
                For RwCount As Integer = 0 To 5
                    cmbFilter(RwCount).Items.Clear()
                    cmbFilter(RwCount).Items.Add("(All)")
                Next
                If RunLarge Then
                    For RwCount As Integer = 6 To 15
                        cmbFilter(RwCount).Items.Clear()
                        cmbFilter(RwCount).Items.Add("(All)")
                    Next
                End If
            End If

            BrSolid = False : BrVented = False
            cmdSolid.BackColor = System.Drawing.SystemColors.Control
            cmdVented.BackColor = System.Drawing.SystemColors.Control
            ' A lone sub group is selected automatically; an empty selection falls through to the
            ' prompt in the Else branch.
            If lstSubGrp.Items.Count = 1 Then lstSubGrp.SelectedIndex = 0
            If Trim(lstSubGrp.Text) <> String.Empty Then
                ' cmdDisplay is disabled during DisplayDets and RefreshGrid, then re-enabled
                ' together with cmdPrint.
                cmdDisplay.Enabled = False
                Dim AA As Integer
                Exsupplier = String.Empty
                ' An exact match on column 2 of PrsGAr puts that row's column 3 into lblInfo
                ' before DisplayDets runs; without a match lblInfo is set empty.
                AA = PrsGAr.Find(0, 2, lstSubGrp.Text, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                If AA >= 0 Then Exsupplier = PrsGAr(AA, 3)
                lblInfo.Text = Exsupplier
                WriteAClog("displaydets - cmddisplay start")
                DisplayDets()
                WriteAClog("displaydets - cmddisplay end")
                WriteAClog("displaydets - refreshgrid start")
                Call RefreshGrid()
                WriteAClog("displaydets - refreshgrid end")
                cmdDisplay.Enabled = True
                cmdPrint.Enabled = True
                WriteAClog("displaydets - 1 start")
                If NetDown = False Then

                    If MultiListClick = False Then

                        If Trim(NoPartsSec) <> String.Empty Then

                            ' With zero or one multi entry, Other is selected directly and no
                            ' prompt is shown.
                            If lstMulti.Items.Count = 0 Or lstMulti.Items.Count = 1 Then
                                If RemoveOther = False Then
                                    If Not InList(cmbFilter4, "Other") Then
                                        cmbFilter4.Items.Add("Other")
                                    End If
                                    SetCombo(cmbFilter4, "Other")
                                End If
                            Else

                                ' This pass splits NoPartsSec on "^" only and looks up each whole
                                ' entry in column 3. A Yes puts that entry itself into lblInfo
                                ' before the refresh.
                                Dim posM As Integer = field_max(NoPartsSec, "^")
                                For RwCount As Integer = 1 To posM
                                    XRw = -1
                                    XRw = PrsGAr.Find(0, 3, field(NoPartsSec, "^", val(RwCount)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                    XSupp = String.Empty
                                    If XRw >= 0 Then XSupp = PrsGAr(XRw, 2)
                                    If Trim(XSupp) <> String.Empty Then
                                        System.Windows.Forms.Application.DoEvents()
                                        If MsgBox("No parts were found for " & XSupp & ", do you want to view alternative suppliers?   ", MsgBoxStyle.YesNo, "Alternative Supplier") = MsgBoxResult.Yes Then
                                            lblInfo.Text = field(NoPartsSec, "^", val(RwCount))
                                            If Not InList(cmbFilter4, "Other") Then cmbFilter4.Items.Add("Other")
                                            SetCombo(cmbFilter4, "Other")
                                            cmdRefresh_Click(cmdRefresh, New System.EventArgs())
                                        End If

                                    End If
                                Next
                            End If
                        End If
                    End If
                    WriteAClog("displaydets - 1 end")
                    WriteAClog("displaydets - 2 start")

                    ' Other is added with a blank item in front of it. With fewer than two list
                    ' entries, Other is selected only when it was newly added and TmpGrd's upper
                    ' row bound is 0. With two or more, it is selected when TmpGrd and PrtGrd both
                    ' have an upper row bound of 0 and SingleItemClick is set.
                    If lstMulti.Items.Count < 2 Then
                        If RemoveOther = False Then
                            If Not InList(cmbFilter4, String.Empty) Then
                                cmbFilter4.Items.Add(String.Empty)
                            End If
                            If Not InList(cmbFilter4, "Other") Then
                                cmbFilter4.Items.Add("Other")
                                If TmpGrd.UpperBound(1) = 0 Then
                                    SetCombo(cmbFilter4, "Other")
                                End If
                            End If
                        End If
                    Else
                        If RemoveOther = False Then
                            If Not InList(cmbFilter4, "Other") Then
                                cmbFilter4.Items.Add(String.Empty)
                                cmbFilter4.Items.Add("Other")
                            End If
                            'accessing multi.txt screen select other
                            If TmpGrd.UpperBound(1) = 0 And PrtGrd.UpperBound(1) = 0 And SingleItemClick Then
                                SetCombo(cmbFilter4, "Other")
                            End If
                        End If
                    End If
                End If

                WriteAClog("displaydets - 2 end")
                WriteAClog("displaydets - 3 start")
                If Not tdbParts.Enabled Then tdbParts.Enabled = True
                ' Puts the grid cursor on column 0, row 1 before focusing, so the first data row
                ' is current.
                If tdbParts.Rows.Count >= 1 Then
                    tdbParts.Col = 0
                    SetRow(tdbParts, 1, True, True)
                End If
                WriteAClog("displaydets - 3 end")
                tdbParts.Focus()
            Else
                MsgBox("Please select a valid Product Group/Sub Group.     ", MsgBoxStyle.Information, "Select Product Group")
                lstPrgGrp.Focus()
            End If
            WriteAClog("displaydets - 4 start")

            ' trucks
            For XColumn = 0 To VrmDets.UpperBound(1)
                If XColumn < 7 Then
                    ' Rows 0 to 6 change code "4" to "0", and later rows change it to "2". For
                    ' example, row 3 holding "4" becomes "0", while row 9 holding "4" becomes "2".
                    ' VRMGrid is then redrawn from VrmDets.
                    If VrmDets(XColumn, 1) = "4" Then VrmDets(XColumn, 1) = "0"
                Else
                    If VrmDets(XColumn, 1) = "4" Then VrmDets(XColumn, 1) = "2"
                End If
            Next
            WriteAClog("displaydets - 4 end")
            UpdateTdbGrid(VRMGrid, VrmDets)
            WriteAClog("displaydets - 5 start")
            cmdIndval()
            WriteAClog("displaydets - 5 end")
            If ApartLink Then
                ' The APart column found through GetAPartGridCol(6) is hidden whenever ApartLink
                ' is set.
                If tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible Then
                    tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible = False
                End If
            End If
            ' For FOAS with FoneECPAllowed, the extra filter option is added once; InList prevents
            ' duplicates on later runs.
            If (SYBEMEXCode = "FOAS") And (FoneECPAllowed = True) Then
                If Not InList(cmbFilter4, "Euro Car Parts") Then
                    cmbFilter4.Items.Add("Euro Car Parts")
                End If
            End If

            ECPLDisplay = False

            ' The image button is laid over the browser's top-left corner, 2 pixels in, and
            ' brought in front of it.
            cmdIMGRec.Top = WebBrowser1.Top + 2
            cmdIMGRec.Left = WebBrowser1.Left + 2
            cmdIMGRec.Enabled = True
            cmdIMGRec.BringToFront()
            If XX = "800" Then
                cmdIMGRec.Visible = False
            Else
                cmdIMGRec.Visible = True

            End If
            'The exhaust screen needs to pop up for this catalogue.
            If VB.Left(SYBEMEXCode, 4) = "APLL" Then
                ' The exhaust dialog opens only if the grid in use holds rows: ResGrd when UseRes
                ' is set, otherwise TmpGrd when FiltArray is set, otherwise PrtGrd. An upper row
                ' bound of 0 counts as no parts. cmbFilter4 is moved to its first item before the
                ' dialog is shown.
                If lblInfo.Text = "EXHT-EX" Then
                    Dim DoShow As Boolean = True
                    '-- Check that parts parts exist
                    If UseRes Then
                        If ResGrd.UpperBound(1) = 0 Then 'They did a look up to get ResGrd
                            DoShow = False
                        End If
                    Else
                        If FiltArray Then
                            If TmpGrd.UpperBound(1) = 0 Then 'No parts found
                                DoShow = False
                            End If
                        Else
                            If PrtGrd.UpperBound(1) = 0 Then 'No parts found
                                DoShow = False
                            End If
                        End If
                    End If
                    If DoShow Then
                        cmbFilter4.SelectedIndex = 0
                        Dim oNE As New frmNewExhaust
                        oNE.ShowDialog()
                    End If
                End If
                ' The selected sub group is upper-cased, or taken as empty when nothing is
                ' selected. The kits screen opens only with a debugger attached and the make
                ' "Audi".
                Select Case If(lstSubGrp.SelectedIndex >= 0, UCase(lstSubGrp.Items(lstSubGrp.SelectedIndex)), String.Empty)
                    Case "BRAKE KIT"
                        If System.Diagnostics.Debugger.IsAttached AndAlso cmbMake.Text = "Audi" Then
                            Dim frmMainSetupKits As New frmKitsScreen
                            With frmMainSetupKits
                                ._MainForm = Me
                                .xWhichScreen = "BRAKE KIT"
                            End With
                            frmMainSetupKits.ShowDialog()
                        End If
                End Select
            End If

            WriteAClog("displaydets - 6 start")
            ' The first row in the active grid whose column 4 equals CatPartH is selected through
            ' SetRow with both flags False. CatPartH is then cleared, so the highlight applies to
            ' this display only.
            If Trim(CatPartH) <> String.Empty Then
                If UseRes Then
                    For RwCount As Integer = 0 To ResGrd.UpperBound(1)
                        If ResGrd(RwCount, 4) = CatPartH Then
                            SetRow(tdbParts, RwCount, False, False)
                            Exit For
                        End If
                    Next
                ElseIf FiltArray Then
                    For RwCount As Integer = 0 To TmpGrd.UpperBound(1)
                        If TmpGrd(RwCount, 4) = CatPartH Then
                            SetRow(tdbParts, RwCount, False, False)
                            Exit For
                        End If
                    Next
                Else
                    For RwCount As Integer = 0 To PrtGrd.UpperBound(1)
                        If PrtGrd(RwCount, 4) = CatPartH Then
                            SetRow(tdbParts, RwCount, False, False)
                            Exit For
                        End If
                    Next
                End If
                CatPartH = String.Empty
            End If
            WriteAClog("displaydets - 6 end")
            WriteAClog("displaydets - 7 start")
            ' With UseResGrd, the grid scrolls so its top row is ResGrd's upper row bound, and
            ' then row 1 is selected.
            If UseResGrd Then
                tdbParts.TopRow = ResGrd.UpperBound(1)
                If tdbParts.Rows.Count >= 1 Then
                    SetRow(tdbParts, 1, True, True)
                End If
            End If
            WriteAClog("displaydets - 7 end")
            ' For UPART on its own data, the parts grid click handling runs at once, because that
            ' catalogue can display without a chosen vehicle.
            If VB.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData Then Click_tdbParts()
        Catch ex As Exception
            ' The method name passed on is "CmdDisplay_Click", prefixed with ModuleName, together
            ' with the caught exception.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
End Class
End Namespace
