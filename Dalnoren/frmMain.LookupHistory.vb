' Restores vehicle and product-group selections from the lookup history control into the main
' form, and runs the predictive product search box. A VRM history row is matched against the
' caret-delimited records in Globals.VrmAr. The match fills the VRM table shown in grdVRMnew, sets
' the current make, model, engine and key globals, and passes them to
' VRMPopulateCarListSelections. A part history row first switches the list mode to fit the row,
' then replays it through the product tree or a shortcut button, then runs DisplayDetsNew2015 and
' the follow-on part panels. PopeulateSearch builds dvSearch, which must exist before
' txtVehProdSearch key-ups filter it and PoplateSearchList lists the results; Option Compare Text
' makes every = and <> on strings here case-insensitive.
Option Compare Text
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Handles a vehicle row picked in the history list. The registration is field 1 of vrmParam
    ''' split on "-", so a value like "VRM - model" yields the part before the dash; cmbVrm.Tag
    ''' keeps the whole vrmParam.
    ''' </summary>
    Private Sub flxLookHistory_GetRowInfo(ByVal vrmParam As String) Handles flxLookHistory.GetRowInfo

        ' Blank or whitespace-only input returns before anything is cleared, so the grid, lists
        ' and globals keep their previous contents.
        If Trim(vrmParam) = "" Then Exit Sub


        '----------DESCRIPTION----------'
        'there is a possibility VRM no longer exists (due to import upatae removing the vrm)
        '-------------------------------'

        grdVRMnew.Visible = False

        ' Any exception is logged and DoingVrm is reset; the grid is shown again and layout
        ' resumed after the Try on both paths.
        Try
            Dim drNewRow As DataRow

            Dim Vmake As String = String.Empty
            Dim Vmodel As String = String.Empty
            Dim smodel As String = String.Empty
            Dim Veng As String = String.Empty
            Dim VehAPI As String = String.Empty


            ' Per-lookup state is reset before the search, so selections from the previous vehicle
            ' do not carry over even when no record matches.
            lstMulti.Items.Clear()
            If Globals.IsTreeView = True Then
                ClearProductTree()
            End If

            Globals.lstSubProd.Clear()

            Globals.ShownCarMsg = False

            ' CurVRM is stored trimmed and upper-cased; the match below compares upper-cased
            ' values as well.
            Globals.CurVRM = UCase(Trim(Globals.field(vrmParam, "-", 1)))
            Me.SuspendLayout()

            Console.WriteLine("flxlookhistory getrowinfo start")
            ' The table is emptied before the scan, so if no record matches, the grid is bound to
            ' an empty table and Vmake, Vmodel, smodel, Veng and VehAPI stay empty.
            ACDATASET.Tables("VRM").Rows.Clear()
            ' Linear scan of VrmAr. Entries whose first "^" field is blank are skipped, and the
            ' first entry whose first field equals the registration wins, because both exits below
            ' leave the loop.
            For vr As Integer = 0 To UBound(Globals.VrmAr)
                If Trim(Globals.field(Globals.VrmAr(vr), "^", 1)) <> "" Then
                    If UCase(Globals.field(Globals.VrmAr(vr), "^", 1)) = UCase(Trim(Globals.field(vrmParam, "-", 1))) Then
                        Vmake = Globals.field(Globals.VrmAr(vr), "^", 2)
                        Vmodel = Globals.field(Globals.VrmAr(vr), "^", 3)
                        smodel = Globals.field(Globals.VrmAr(vr), "^", 26)
                        Veng = Globals.field(Globals.VrmAr(vr), "^", 5)
                        VehAPI = Globals.field(Globals.VrmAr(vr), "^", 22)
                        Globals.CurMake = Vmake
                        Globals.CurModel = Vmodel
                        Globals.CurSMod = smodel
                        Globals.CurEng = Veng
                        Globals.CurYear = VehAPI

                        ' The first six rows added are plain value lines with no heading. Each
                        ' later block is a pair: a heading row with l2 = "1", then a value row;
                        ' only heading rows set l2.
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 24)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 36)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 4)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        ' "cc" is appended unconditionally, so an empty field 25 still produces
                        ' the row "cc".
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 25) & "cc"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 29)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        ' The value is shown with the literal prefix "Mod/S=", so an empty field
                        ' 35 gives just "Mod/S=".
                        drNewRow.Item("l1") = "Mod/S=" & Globals.field(Globals.VrmAr(vr), "^", 35)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "Transmission"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 6)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "Engine No"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 8)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "VIN"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 7)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "Year of Manufacture"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 22)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "Door Plan"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 23)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "Date First Registered"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 9)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "Colour"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 15)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "Number of Gears"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 30)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "BHP/KW"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        ' Two fields are joined with "/"; for example, fields 31 = "120" and 32 =
                        ' "88" give "120/88".
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 31) & "/" & Globals.field(Globals.VrmAr(vr), "^", 32)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l2") = "1"
                        drNewRow.Item("l1") = "Co2 Emission"
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)
                        drNewRow = ACDATASET.Tables("VRM").NewRow
                        drNewRow.Item("l1") = Globals.field(Globals.VrmAr(vr), "^", 34)
                        ACDATASET.Tables("VRM").Rows.Add(drNewRow)

                        ' Keys kept in Globals for later lookups. SYBEMEXKey is field 37 with "1"
                        ' in front, so a field value of "ABC" becomes "1ABC".
                        Globals.SYBEMEXKeyV8 = Globals.field(Globals.VrmAr(vr), "^", 42)
                        Globals.CarWebKey = Globals.field(Globals.VrmAr(vr), "^", 43)
                        Globals.SYBEMEXKey = "1" & Globals.field(Globals.VrmAr(vr), "^", 37)
                        Globals.CurEngNumber = Globals.field(Globals.VrmAr(vr), "^", 8)
                        Globals.VRMEngCode = Globals.field(Globals.VrmAr(vr), "^", 29)
                        Globals.VRMVinNo = Globals.field(Globals.VrmAr(vr), "^", 7)
                        ' CurFuel is cleared first, so a fuel text matched by no Case (Case Else)
                        ' leaves it empty. Several texts share a code; for example, "CNG" and
                        ' "COMPRESSED NATURAL GAS" both give "1".
                        Globals.CurFuel = String.Empty
                        Select Case UCase(Globals.field(Globals.VrmAr(vr), "^", 4))
                            Case "PETROL"
                                Globals.CurFuel = "4"
                            Case "DIESEL"
                                Globals.CurFuel = "2"
                            Case "CNG"
                                Globals.CurFuel = "1"
                            Case "ELECTRIC"
                                Globals.CurFuel = "3"
                            Case "PETROL/ALCOHOL"
                                Globals.CurFuel = "8"
                            Case "PETROL/CNG"
                                Globals.CurFuel = "5"
                            Case "PETROL/ELECTRIC"
                                Globals.CurFuel = "6"
                            Case "PETROL/LPG"
                                Globals.CurFuel = "7"
                            Case "COMPRESSED NATURAL GAS"
                                Globals.CurFuel = "1"
                            Case "DIESEL/CNG"
                                Globals.CurFuel = 2
                            Case "DIESEL/ELECTRIC"
                                Globals.CurFuel = 9
                            Case "LPG"
                                Globals.CurFuel = 7
                            Case "PETROL/ETHANOL"
                                Globals.CurFuel = 8
                            Case Else
                        End Select

                        ' When MOTHistory is 0, the loop ends here and btnMOT and pnlIcon2 keep
                        ' whatever visibility they already had.
                        If MOTHistory = 0 Then Exit For
                        ' The account type decides whether the MOT button shows and flashes. For
                        ' Dual accounts, field 45 decides: "IE" hides it, "UK" shows it, and any
                        ' other value leaves both controls unchanged.
                        Select Case VRMAcc
                            Case VRMAccountType.Dual
                                Select Case Globals.field(Globals.VrmAr(vr), "^", 45).ToUpper
                                    Case "IE"
                                        btnMOT.Visible = False
                                        pnlIcon2.Visible = False
                                    Case "UK"
                                        pnlIcon2.Visible = True
                                        btnMOT.Visible = True
                                        btnMOT.FlasStart()
                                End Select
                            Case VRMAccountType.HP
                                pnlIcon2.Visible = True
                                btnMOT.Visible = True
                                btnMOT.FlasStart()
                            Case VRMAccountType.Irish
                                btnMOT.Visible = False
                                pnlIcon2.Visible = False
                        End Select
                        ' Ends the scan after the first matching record, so a duplicate
                        ' registration later in VrmAr is never read.
                        Exit For

                    End If
                End If
            Next

            ' The grid is bound after the scan whether or not a record matched. Columns 0 and 2
            ' are hidden, no rows are fixed, and the view is reset to the top row.
            grdVRMnew.DataSource = ACDATASET.Tables("VRM")
            grdVRMnew.Cols(2).Visible = False
            grdVRMnew.Cols(0).Visible = False
            grdVRMnew.Rows.Fixed = 0
            grdVRMnew.ExtendLastCol = True
            grdVRMnew.ScrollBars = ScrollBars.None
            grdVRMnew.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
            grdVRMnew.TopRow = 0
            grdVRMnew.DrawMode = DrawModeEnum.OwnerDraw

            ' DoingVrm stays True while the combo and list texts are set and
            ' VRMPopulateCarListSelections runs; it is set False again on both the normal and the
            ' exception path.
            DoingVrm = True
            cmbVrm.Text = Trim(Globals.field(vrmParam, "-", 1)) & " - " & Vmodel
            cmbVrm.Tag = vrmParam
            ddCarList.Text = Vmake


            ' The texts are set before GetVRMHistory and SetVinButton run, and the items are
            ' cleared afterwards. The repopulation call then reads from the Globals, not from
            ' these controls.
            lstSelMod.Text = Vmodel
            lstSelSmod.Text = smodel
            lstSelEng.Text = Veng
            lstSelYear.Text = VehAPI
            GetVRMHistory()
            SetVinButton()

            lstSelMod.Items.Clear()
            lstSelSmod.Items.Clear()
            lstSelEng.Items.Clear()
            lstSelYear.Items.Clear()

            ' The Cur* globals are only assigned inside a match. With no match, this call gets the
            ' previous vehicle's values while the combo and list texts above were set from empty
            ' strings.
            Call VRMPopulateCarListSelections(Globals.CurMake, Globals.CurModel, Globals.CurSMod, Globals.CurEng, Globals.CurYear)

            DoingVrm = False
            Globals.ShownCarMsg = False

        Catch ex As Exception
            DoingVrm = False
            WriteAClog("flxLookHistory_GetRowInfo - " & ex.Message)
        End Try

        ' Outside the Try, so the grid always reappears and the SuspendLayout call above is
        ' balanced, even after an error.
        grdVRMnew.Visible = True
        Me.ResumeLayout()

    End Sub
    ''' <summary>
    ''' Handles a part history row. RowValue is read as "Group^SubGroup~SubGroupCodes~ProdCodes",
    ''' and a shortcut row starts "Shortcut^Name". RowValue must contain at least one "~"; the Split
    ''' below has no Try around it.
    ''' </summary>
    Private Sub flxLookHistory_DisplayPartDets(ByVal RowNo As Integer) Handles flxLookHistory.DisplayPartDets
        Console.WriteLine("flxLookHistory_DisplayPartDets Start")
        Globals.WriteAClog("Displaydets start  - flxLookHistory_DisplayPartDets")
        Dim GrpTitle As String = String.Empty
        Dim PrsGAr() As String
        Dim SubgrpVal As String = ""
        ' An empty RowValue skips all work and only writes the start and finish log lines.
        If flxLookHistory.RowValue <> "" Then
            ' An empty or "N/A" second field means the row has no subgroup codes. The list switch
            ' button is clicked only when its caption says the switch is needed: "standard" for
            ' such rows, "tree view" otherwise.
            SubgrpVal = Trim(flxLookHistory.RowValue.Split("~")(1))
            If SubgrpVal = String.Empty OrElse SubgrpVal = "N/A" Then

                If btnListSwitch.Text.ToLower = "standard" Then
                    btnListSwitch.PerformClick()
                End If
            Else
                If btnListSwitch.Text.ToLower = "tree view" Then
                    btnListSwitch.PerformClick()
                End If
            End If

            ' IsTreeView is read after the possible click above, so the branch taken follows the
            ' mode just chosen.
            If IsTreeView Then
                If (HistoryTreeSearch(flxLookHistory.RowValue)) Then
                    ' The tree search found the row, but no product ended up in
                    ' ProductTreeSelection, so the user must pick one before parts are shown.
                    If ACDATASET.Tables("ProductTreeSelection").Rows.Count = 0 Then
                        MsgBox("Please make a selection from the product tree list.", vbInformation)
                        Exit Sub
                    End If

                Else
                    MsgBox("History selection not available in the product tree list.", vbInformation)
                    Exit Sub
                End If
            Else
                ' In standard mode, shortcut rows are handed to HistoryShortcut with the name
                ' taken from the second "^" piece of the first "~" part, and no part details are
                ' loaded here.
                If flxLookHistory.RowValue.Split("^")(0) = "Shortcut" Then
                    HistoryShortcut(flxLookHistory.RowValue.Split("~")(0).Split("^")(1))
                    Exit Sub
                End If
            End If

            ' Under Option Compare Text this match ignores case, so any casing of "(unknown)" in
            ' the engine box stops the lookup.
            If lstSelEng.Text.ToUpper = "(Unknown)" Then
                MsgBox("Please select a valid engine size.", vbInformation)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' The first "~" part must hold a "^": element 0 is the product group, element 1 the
            ' subgroup.
            PrsGAr = flxLookHistory.RowValue.Split("~")(0).Split("^")
            lstPrgGrp.Text = PrsGAr(0)
            lstSubGrp.Text = PrsGAr(1)

            ' Stored in reverse order as "SubGroup^Group"; GetRowInfo clears this list when a
            ' vehicle is picked.
            Globals.lstSubProd.Add(PrsGAr(1) & "^" & PrsGAr(0))


            GrpTitle = PrsGAr(0) & " · " & PrsGAr(1)
            Dim ACInfo As String = ""
            Dim r As Integer
            ' Globals.PrsGAr is a shared array, separate from the local PrsGAr above. A negative r
            ' means the subgroup was not found, which leaves lblInfo empty; otherwise column 3 of
            ' the found row becomes the info text.
            r = Globals.PrsGAr.Find(0, 2, lstSubGrp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If r >= 0 Then
                ACInfo = Globals.PrsGAr(r, 3)
            End If
            lblInfo.Text = ACInfo
            NoPartsSec = ""
            ACDATASET.Tables("AdHocCols").Clear()
            ' DoingEvents is True only while pending window messages are pumped, so code that
            ' checks it can tell it is running inside this DoEvents.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            ProductTreeIndex = 0
            pnlCatParts.Visible = True
            _ShortcutProdCodes = False
            ' The CatParts row count is checked right after this call to decide whether a fallback
            ' is needed.
            DisplayDetsNew2015()

            ' No parts were found. If there are non-preferred suppliers and the Supplier column
            ' uses a BrandFilterV2, every filter value is added to Filtered and the filters are
            ' reapplied. If there are no such suppliers, ShowAltSuppliers runs. If suppliers exist
            ' but the filter is another type, nothing is done.
            If ACDATASET.Tables("CatParts").Rows.Count = 0 Then
                'No parts returned even with non-preff supplier.  SHOW NON-PREFF 1
                If Globals.NonePreff1Suppliers.Count > 0 Then
                    If flxCatParts.Cols("Supplier").Filter.GetType() Is GetType(BrandFilterV2) Then
                        Dim brandfilter As BrandFilterV2 = CType(flxCatParts.Cols("Supplier").Filter, BrandFilterV2)
                        For Each sup As String In brandfilter.FilterValues
                            brandfilter.Filtered.Add(sup)
                        Next
                        flxCatParts.ApplyFilters()
                    End If
                Else
                    ShowAltSuppliers()
                End If


            End If

            ' The follow-on panels run in this order after the parts load: facets if enabled, then
            ' the group title, supplier info, part image, AC part, and the AP grid selection.
            If ShowPnlFacet = True Then PopulateFacetLists()

            ddlProdGrp.Text = GrpTitle

            PopulateSinfo()


            DisplayPartImage()

            GetACPart()
            SelectAPGridPart()


            Me.pnlCatParts.BringToFront()
            Me.Cursor = Cursors.Default
        End If
        Globals.WriteAClog("flxLookHistory_DisplayPartDets finish")
        Console.WriteLine("end")
    End Sub

    ''' <summary>
    ''' Finds the first shortcut control whose name, up to its first "~", equals HistoryValue, and
    ''' replays it as a click. For example, a control named "Brakes~2" matches "Brakes". A matched
    ''' control that is not a Button throws in CType, and the error is logged.
    ''' </summary>
    Private Sub HistoryShortcut(ByVal HistoryValue As String)
        Try
            For Each ShortcutControl As Control In Me.tlpShortcuts.Controls
                If ShortcutControl.Name.Split("~")(0) = HistoryValue Then
                    Dim ShortcutButton As Button = CType(ShortcutControl, Button)
                    PerformShortCutLookup(ShortcutButton, Nothing)
                    Exit For
                End If
            Next
        Catch ex As Exception
            WriteAClog("HistoryShortcut - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replays a history row into the tree view. It selects the main group in lstNewProds, opens
    ''' the subgroup node, then checks the product nodes. Returns True once at least one subgroup
    ''' code is found; a RowValue with fewer than three "~" parts throws, is logged, and returns
    ''' False.
    ''' </summary>
    Private Function HistoryTreeSearch(ByVal HistoryValue As String) As Boolean
        Dim returnbool As Boolean = False
        Try
            Dim Prog = HistoryValue.Split("~")(0).Split("^")(0)
            Dim SubGrp = HistoryValue.Split("~")(0).Split("^")(1)
            Dim SubGrps = HistoryValue.Split("~")(1)
            Dim ProdCodes As String = HistoryValue.Split("~")(2)
            ' Both the group and the subgroup name are required to look up the master row.
            If Prog = "" Or SubGrp = "" Then
                Return False
            End If

            'find and select subgrp that matches the value passed through - prodgrp select will trigger the list change.
            Dim MatchedRow As Object = MasterProdList.Tables(0).Select("SubGrp = '" & SubGrp.Replace("'", "''") & "' and prodmaingrp = '" & Prog.Replace("'", "''") & "'").FirstOrDefault()
            ' The Select above doubles single quotes, so names such as "Driver's" still match. If
            ' no master row has this subgroup and main group, the search returns False.
            If MatchedRow Is Nothing Then
                Return False
            End If

            ' ListBox.FindString returns the first item that starts with the text, ignoring case.
            ' A group name that is a prefix of another can therefore pick whichever appears first.
            Dim row As Integer = lstNewProds.FindString(MatchedRow("ProdMainGrp"))
            If row > -1 Then
                lstNewProds.SelectedIndex = row
            Else
                Return False
            End If

            Dim treenode As TreeNode
            ' Only top-level nodes are searched for the key "<SubGrpCode>~SubGrpCode". Collapsing
            ' first makes Expand open the node again even when it was already open.
            treenode = tvSubGrp.Nodes.Find(MatchedRow("SubGrpCode") & "~SubGrpCode", False).FirstOrDefault()
            If treenode IsNot Nothing Then
                treenode.Collapse()
                treenode.Expand()
            Else
                Return False
            End If

            For Each AssignedSubGrps As String In SubGrps.Split("^")
                ' Each "^"-separated code is looked up at every tree depth under the key
                ' "<code>~ProdCode".
                Dim FoundSubGrp() As TreeNode = tvSubGrp.Nodes.Find(AssignedSubGrps & "~ProdCode", True)
                If FoundSubGrp.Length > 0 Then
                    If ProdCodes <> String.Empty AndAlso ProdCodes <> "N/A" Then
                        'select branded products in the treenode list
                        For Each BProdCode As TreeNode In FoundSubGrp
                            ' Enumerable.Contains compares exactly, so only lower-case product
                            ' codes in the history value can match the lower-cased node text;
                            ' Option Compare Text does not apply here.
                            If ProdCodes.Split("^").Contains(BProdCode.Text.ToLower) Then
                                'FOUND PRODUCT CODE
                                BProdCode.Checked = True
                                SubGrpTreeNodeSelect(BProdCode)
                            End If
                        Next
                    Else
                        'select first subgroup in treenode list
                        FoundSubGrp(0).Collapse()
                        FoundSubGrp(0).Expand()
                        FoundSubGrp(0).Checked = True
                        SubGrpTreeNodeSelect(FoundSubGrp(0))
                    End If
                    ' Set as soon as any listed subgroup code has a node, even if no product code
                    ' inside it matched.
                    returnbool = True
                End If
            Next

        Catch ex As Exception
            WriteAClog("HistoryTreeSearch")
        End Try

        Return returnbool
    End Function

    ''' <summary>
    ''' Rebuilds PredictiveSearch from scratch. Group rows come from ProdGrps in standard mode or
    ''' from MasterProdList in tree mode, and sub-item rows are always added from ProdGrps. dvSearch
    ''' is then replaced with a fresh view over the table.
    ''' </summary>
    Private Sub PopeulateSearch()
        WriteAClog("popeulatesearch start")
        Try
            ACDATASET.Tables("PredictiveSearch").Rows.Clear()
            If IsTreeView = False Then
                For Each ProdRow As DataRow In ProdGrps.Tables("ProdGrps").Rows
                    Dim SearchRow As DataRow = ACDATASET.Tables("PredictiveSearch").NewRow
                    SearchRow("Make") = ProdRow(0)
                    SearchRow("Model") = ProdRow(1)
                    SearchRow("Prod") = ""
                    SearchRow("SProd") = ""
                    ACDATASET.Tables("PredictiveSearch").Rows.Add(SearchRow)
                Next
            Else
                For Each ProdRow As DataRow In MasterProdList.Tables(0).Rows
                    Dim SearchRow As DataRow = ACDATASET.Tables("PredictiveSearch").NewRow
                    SearchRow("Make") = ProdRow("ProdMainGrp")
                    SearchRow("Model") = ProdRow("SubGrp")
                    SearchRow("Prod") = ""
                    SearchRow("SProd") = ""
                    ACDATASET.Tables("PredictiveSearch").Rows.Add(SearchRow)
                Next
            End If

            ' Column 2 of each group row holds "~"-separated items of the form "name·other". Each
            ' item becomes a row with Make = name, Other = other and SProd = column 3; for
            ' example, "Pads·F1" gives Make "Pads" and Other "F1".
            For Each ProdRow As DataRow In ProdGrps.Tables("ProdGrps").Rows
                For Each SubItem As String In ProdRow(2).ToString.Split("~")
                    Dim SearchRow As DataRow = ACDATASET.Tables("PredictiveSearch").NewRow
                    SearchRow("Make") = Globals.field(SubItem, "·", 1)
                    SearchRow("Model") = ""
                    SearchRow("Prod") = ""
                    SearchRow("SProd") = ProdRow(3)
                    SearchRow("Other") = Globals.field(SubItem, "·", 2)
                    ACDATASET.Tables("PredictiveSearch").Rows.Add(SearchRow)
                Next
            Next

            dvSearch = New DataView(ACDATASET.Tables("PredictiveSearch"))
            WriteAClog("popeulatesearch finish")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each space-separated word must appear in Make, Model or Prod; words are ANDed. For example,
    ''' "brake pad" gives two bracketed clauses joined by AND, and a double space adds an empty term
    ''' that matches every row.
    ''' </summary>
    Private Sub txtVehProdSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles txtVehProdSearch.KeyUp
        If (CheckForInvalidCharacters(txtVehProdSearch.Text) = False) Then Exit Sub

        lstSearch.Items.Clear()

        Dim strSearch As String = ""
        For Each s As String In txtVehProdSearch.Text.Split(" "c)
            Dim Term As String = EscapeFilterLike(s)
            If strSearch.Length = 0 Then
                strSearch = "(Make LIKE '%" & Term & "%' OR Model LIKE '%" & Term & "%' OR Prod LIKE '%" & Term & "%')"
            Else
                strSearch = strSearch & "AND " & "(Make LIKE '%" & Term & "%' OR Model LIKE '%" & Term & "%' OR Prod LIKE '%" & Term & "%')"
            End If
        Next

        ' The filter is refreshed on every key, but lstSearch is cleared above and only refilled
        ' once the text is longer than 2 characters.
        dvSearch.Sort = "SProd ASC"
        dvSearch.RowFilter = strSearch
        If txtVehProdSearch.Text.Length > 2 Then
            WriteAClog("poplatesearchlist start")
            PoplateSearchList()
            WriteAClog("poplatesearchlist finish")
        End If

    End Sub

    ''' <summary>
    ''' Makes a word safe to embed in a quoted LIKE pattern. [, ], * and % are wrapped in brackets
    ''' so they match literally, and a single quote is doubled. For example, "50%" becomes "50[%]"
    ''' and "O'Neil" becomes "O''Neil".
    ''' </summary>
    Private Function EscapeFilterLike(ByVal Value As String) As String
        Dim Result As New StringBuilder
        For Each ch As Char In Value
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    Result.Append("[").Append(ch).Append("]")
                Case "'"c
                    Result.Append("''")
                Case Else
                    Result.Append(ch)
            End Select
        Next
        Return Result.ToString
    End Function

    ''' <summary>
    ''' Copies the filtered, sorted view into list text. Rows with a Model show "Make · Model";
    ''' other rows show Make, a run of tab characters, then "SProd^Other".
    ''' </summary>
    Private Sub PoplateSearchList()
        Dim dt = dvSearch.ToTable
        Dim SearchText As String = ""
        For Each row As DataRow In dt.Rows
            ' Columns are read by position: 0 Make, 1 Model, 3 SProd, 4 Other. "&amp;" is turned
            ' back into "&" regardless of case.
            SearchText = Replace(row(0), "&amp;", "&", , , vbTextCompare)
            If row(1) <> "" Then
                SearchText += " · " + row(1)
            Else
                SearchText += "																				" + row(3) + "^" + row(4)
            End If
            ' Identical display strings from different rows are added only once.
            If lstSearch.Items.Contains(SearchText) = False Then
                lstSearch.Items.Add(SearchText)
            End If

        Next
        ' Turning on Sorted reorders the list alphabetically, replacing the SProd order set on the
        ' view.
        lstSearch.Sorted = True


    End Sub

End Class
End Namespace
