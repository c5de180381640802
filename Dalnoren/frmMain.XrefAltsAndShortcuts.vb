' Builds the product sub-group tree, runs shortcut catalogue lookups for the chosen vehicle,
' filters the auto-parts grid by stock, hides catalogue lines, and merges cross-reference
' alternatives into the auto-parts grid. Every shortcut handler sets ShortCutLookup and calls
' PerformShortCutLookup with a sub-group/product code and a description. That routine copies the
' selected vehicle into the Cur* fields, writes the code into lblInfo and fills flxCatParts and
' flxAutoPartDets through DisplayDetsNew2015 and the calls after it. DisplatXrefAlts reads lblInfo
' and the selected flxCatParts row, so a lookup must have populated them first. Option Compare
' Text makes the = and <> string comparisons here case-insensitive.
Option Compare Text
Option Explicit On

Imports AutoCatDB.order
Imports XArrayDBObject
Imports System.Data.SqlClient.SqlConnection
Imports System.Web.Mail
Imports C1.Win.C1Input
Imports Autocat.Globals
Imports Encryption
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports Microsoft.VisualBasic.CallType
Imports System.Math
Imports System.Text
Imports System.Collections.Generic
Imports System.Linq
Imports C1.Win.C1Ribbon
Imports C1.Win.C1SuperTooltip
Imports C1.Framework
Imports System.Drawing.Text

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Rebuilds tvSubGrp from the MasterProdList rows that share the given row's ProdMainGrp. Nodes
    ''' nest as sub-group, then tier level, then product when TierLevel is filled; otherwise
    ''' products sit directly under the sub-group. Keys are the value plus a "~SubGrpCode",
    ''' "~TierLevel" or "~ProdCode" suffix, so a sub-group code and a product code with the same
    ''' text never share a key.
    ''' </summary>
    Private Sub PopulateSubGrpTree(ByVal MainProd As DataRowView)
        Dim FirstSubGrp As TreeNode = Nothing
        Dim TierLevel As TreeNode = Nothing
        Try
            Dim SummaryInfoSQL As String = String.Empty

            Dim FirstLocat As Boolean = False
            ' The tree is cleared even when ProdMainGrp is empty, so an empty main group leaves an
            ' empty tree.
            tvSubGrp.Nodes.Clear()
            If MainProd("ProdMainGrp").ToString <> String.Empty Then
                tvSubGrp.BeginUpdate()
                ' Single quotes are doubled for the DataTable.Select filter, e.g. O'Brien becomes
                ' 'O''Brien', so the quote does not end the literal.
                Dim foundrows() As Data.DataRow = MasterProdList.Tables(0).Select("ProdMainGrp = '" & MainProd("ProdMainGrp").ToString.Replace("'", "''") & "'")
                If foundrows.Length > 0 Then
                    For Each subgrp As DataRow In foundrows
                        FirstLocat = False
                        Dim subGrpKey As New StringBuilder
                        subGrpKey.Append(subgrp("SubGrpCode"))
                        subGrpKey.Append("~SubGrpCode")
                        ' Searches only the top level (searchAllChildren False), so each sub-group
                        ' key is added once no matter how many product rows share it.
                        If tvSubGrp.Nodes.Find(subGrpKey.ToString, False).Length = 0 Then
                            tvSubGrp.Nodes.Add(subGrpKey.ToString, subgrp("SubGrp"))
                        End If
                        ' Indexing by key returns either the node just added or the existing one,
                        ' so later rows attach to the same sub-group.
                        FirstSubGrp = tvSubGrp.Nodes(subGrpKey.ToString)
                        If (subgrp("TierLevel").ToString <> String.Empty) Then
                            Dim tlKey As New StringBuilder
                            tlKey.Append(subgrp("TierLevel"))
                            tlKey.Append("~TierLevel")
                            ' This search is recursive under the sub-group, so an existing tier
                            ' node is reused rather than duplicated.
                            If FirstSubGrp.Nodes.Find(tlKey.ToString, True).Count = 0 Then
                                TierLevel = FirstSubGrp.Nodes.Add(tlKey.ToString, subgrp("TierLevel"))
                            Else
                                TierLevel = FirstSubGrp.Nodes(tlKey.ToString)

                            End If
                            Dim prodKey As New StringBuilder
                            prodKey.Append(subgrp("ProdCode"))
                            prodKey.Append("~ProdCode")
                            ' A product is added only if its key is not already anywhere under
                            ' this sub-group, including under another tier level. The exception is
                            ' a code whose upper-cased form is in TierLevelProducts, which may
                            ' appear under several tiers. For example, code P1 under tiers 1 and 2
                            ' shows twice only if "P1" is in that list.
                            If (FirstSubGrp.Nodes.Find(prodKey.ToString, True).Count = 0 OrElse TierLevelProducts.Contains(subgrp("ProdCode").ToString.ToUpper)) Then
                                TierLevel.Nodes.Add(prodKey.ToString, subgrp("Product"))
                            End If
                            ' Sort reorders the whole TreeView, not just this tier, and runs once
                            ' per row with a tier level.
                            TierLevel.TreeView.Sort()
                            FirstSubGrp.Expand()
                        Else
                            Dim prodKey As New StringBuilder
                            prodKey.Append(subgrp("ProdCode"))
                            prodKey.Append("~ProdCode")
                            If (FirstSubGrp.Nodes.Find(prodKey.ToString, True).Count = 0 OrElse TierLevelProducts.Contains(subgrp("ProdCode").ToString.ToUpper)) Then
                                TierLevel = FirstSubGrp.Nodes.Add(prodKey.ToString, subgrp("Product"))
                                If FirstLocat Then
                                    TierLevel.NodeFont = New System.Drawing.Font(tvSubGrp.Font, FontStyle.Bold)
                                End If
                            End If
                        End If
                    Next
                    ' FirstSubGrp is set on every loop pass, so it is non-null whenever foundrows
                    ' has rows.
                    FirstSubGrp.TreeView.Sort()
                End If
                tvSubGrp.EndUpdate()
            End If
        Catch ex As Exception
            WriteAClog("PopulateSubGrpTree - " & ex.Message)
            ' Called in the handler so that a failure after BeginUpdate does not leave the tree's
            ' redraw suspended.
            tvSubGrp.EndUpdate()
        End Try
    End Sub

#Region "ShortCuts"

    ''' <summary>
    ''' Each shortcut button sets ShortCutLookup before the lookup. PerformShortCutLookup resets it
    ''' to False on every exit path, including the early return and the catch.
    ''' </summary>
    Private Sub btnDiscs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("DISC-BR", "Discs", False)

    End Sub
    Private Sub btnExhausts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("EXHT-EX", "Exhaust", False)
    End Sub
    Private Sub btnFilters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("FILT-FI", "Filters", False)
    End Sub
    Private Sub btnOils_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("LUBO-LU", "Oils", False)
    End Sub
    Private Sub btnPads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("PADS-BR", "Pads", False)
    End Sub
    Private Sub btnPlugs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("PLUG-FI", "Plugs", False)
    End Sub
    Private Sub btnSprings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("SPRS-ST", "Springs", False)
    End Sub
    Private Sub btnSuspension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("SPRT-ST", "Steering & Susp. Components", False)
    End Sub
    Private Sub btnWipers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("WIPA-WI", "Wiper Arms, Blades", False)
    End Sub


    Private Sub btnBatteries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("BATS-EL", "Batteries", False)
    End Sub


    ''' <summary>
    ''' Runs a catalogue lookup for one product area against the currently selected make, model and
    ''' engine. SubGrpProdCode is shown in lblInfo, and ProductDesc becomes the product-group text
    ''' and _ShortcutText. ProdCodes marks the code as a list; only the alternators/starters
    ''' shortcut passes True.
    ''' </summary>
    Private Sub PerformShortCutLookup(ByVal SubGrpProdCode As String, ByVal ProductDesc As String, Optional ProdCodes As Boolean = False)
        Try
            ' PerformClick runs the clear button's handler synchronously, so earlier results are
            ' reset before this lookup starts.
            btnClear.PerformClick()
            ResloveShortcutButtons(False)
            EnableDisableMainBtns(False)
            ' Per-lookup state is reset so that supplier lists, tree position and OtherSec from a
            ' previous search do not carry over.
            NonePreff1Suppliers.Clear()
            NonePreff1SuppliersDone.Clear()
            ProductTreeIndex = -1
            lstPos = 0
            OtherSec = ""
            Dim SummaryInfoSQL As String = String.Empty
            Cursor = Cursors.WaitCursor
            ' Uses And rather than AndAlso, so all three texts are read. Make, model and engine
            ' must all be chosen; year and sub-model are not checked.
            If ddCarList.Text <> "" And lstSelMod.Text <> "" And lstSelEng.Text <> "" Then
                ' Under Option Compare Text this test matches "(Unknown)" whatever its case. The
                ' early return restores the cursor, the buttons and the flag itself.
                If lstSelEng.Text.ToUpper = "(Unknown)" Then
                    MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                    EnableDisableMainBtns(True)
                    Cursor = Cursors.Default
                    ShortCutLookup = False
                    Return
                End If
                _ShortcutText = ProductDesc
                ' Vehicle history is refreshed only when not already in a history lookup and the
                ' first "-" field of the registration combo, as returned by field, is non-blank.
                If Not usingHistLookup And Trim(field(cmbVrm.Text, "-", 1)) <> "" Then
                    WriteVRMSubGroup(True, "")
                    GetVRMPartsHistory()
                    BindVRMHistoryGrid()
                End If

                CurMake = ddCarList.Text
                CurModel = lstSelMod.Text
                CurSMod = lstSelSmod.Text
                If lstSelEng.Text = "(Unknown)" Then
                    CurEng = "0"
                Else : CurEng = lstSelEng.Text
                End If
                CurYear = lstSelYear.Text

                Me.ddlProdGrp.Value = ""
                _ShortcutProdCodes = ProdCodes
                ' With ProdCodes the label gets a trailing "^", e.g. "STAM^ALTR" becomes
                ' "STAM^ALTR^". DisplatXrefAlts later compares this exact label text with field 5
                ' of each cross-reference record.
                If ProdCodes Then
                    lblInfo.Text = (SubGrpProdCode) & "^"
                Else
                    lblInfo.Text = (SubGrpProdCode)
                End If


                ACDATASET.Tables("AdHocCols").Rows.Clear()
                pnlCatParts.Visible = True

                ddlProdGrp.Text = ProductDesc

                ' DoingEvents is True only while pending messages are pumped, so handlers
                ' triggered by those messages can tell they are running inside this pump.
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False

                DisplayDetsNew2015()
                ' With no catalogue rows, the code either reapplies the Supplier brand filter
                ' (when non-preferred suppliers were collected) or falls back to ShowAltSuppliers.
                If ACDATASET.Tables("CatParts").Rows.Count = 0 Then
                    OtherSec = ""
                    If NonePreff1Suppliers.Count > 0 Then
                        ' Only a BrandFilterV2 filter is touched. Each of its FilterValues is
                        ' added to Filtered, and ApplyFilters re-evaluates the grid.
                        If flxCatParts.Cols("Supplier").Filter.GetType Is GetType(BrandFilterV2) Then
                            Dim filter1 As BrandFilterV2 = flxCatParts.Cols("Supplier").Filter
                            For Each s In filter1.FilterValues
                                filter1.Filtered.Add(s)
                            Next
                            flxCatParts.ApplyFilters()
                        End If
                    Else
                        ShowAltSuppliers()
                    End If
                End If
                If ShowPnlFacet Then PopulateFacetLists()
                Dim bp As Bitmap
                ' These refresh the image, the auto-parts part and the auto-parts grid selection
                ' for the row that is now current in flxCatParts.
                DisplayPartImage()
                GetACPart()
                SelectAPGridPart()
                bp = New Bitmap(Panel1.Width, Panel1.Height)
                Me.Panel1.DrawToBitmap(bp, Panel1.ClientRectangle)
                bp.Dispose()
                pnlCatParts.BringToFront()
                flxCatParts.Focus()
            Else
                MsgBox("Please select a valid vehicle, model, engine size", MsgBoxStyle.OkOnly)
            End If

            ' The same restore runs in the handler below, so a failed lookup does not leave the
            ' cursor busy, the main buttons disabled or ShortCutLookup set.
            Cursor = Cursors.Default
            EnableDisableMainBtns(True)
            ShortCutLookup = False
            ResloveShortcutButtons(True)
        Catch ex As Exception
            WriteAClog("PerformShortCutLookup - " & ex.Message)
            Cursor = Cursors.Default
            EnableDisableMainBtns(True)
            ShortCutLookup = False
            ResloveShortcutButtons(True)
        End Try
    End Sub
#End Region

    Private Sub chkShowStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowStock.CheckedChanged
        ResolveAPStockList()
    End Sub

    ''' <summary>
    ''' Handlers with no Handles clause must be wired elsewhere. This is the only one passing
    ''' ProdCodes True, with a "^"-joined pair of codes.
    ''' </summary>
    Private Sub btnAltsStart_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("STAM^ALTR", "Alternators/Starter Motors", True)
    End Sub

    Private Sub btnBeltChain_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("BTCHI-EN", "Belts/Chains", False)
    End Sub

    Private Sub btnBulbs_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("BULB-LI", "Bulbs", False)
    End Sub

    Private Sub btnClutches_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("CLPT-CL", "Clutch Parts", False)
    End Sub

    Private Sub btnIgnition_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("IGNP-FI", "Igniton Parts", False)
    End Sub

    Private Sub btnMountings_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("BUMT-FM", "Mountings", False)
    End Sub

    Private Sub btnTStatCaps_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("RCTS-CO", "Thermostat/Caps", False)
    End Sub

    Private Sub btnWheelBrgs_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("WBKT-TR", "Wheel Bearings", False)
    End Sub

    Private Sub btnWtrPumps_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("WHOP-CO", "Water Pumps", False)
    End Sub


    Private Sub btnCVJoints_Click(sender As System.Object, e As System.EventArgs)
        ShortCutLookup = True
        PerformShortCutLookup("CVJD-TR", "CV Joints", False)
    End Sub

    Private Sub ResloveShortcutButtons(status As Boolean)
    End Sub


    ''' <summary>
    ''' When chkShowStock is checked, every auto-parts row is shown. When it is unchecked, a row
    ''' stays visible only if its comp column parses as an integer above zero, or it is the part
    ''' number selected in flxCatParts. For example, comp "3" is shown, "0" is hidden unless it is
    ''' the selected part, and "" is always hidden. Row 0 is the header and is skipped.
    ''' </summary>
    Private Sub ResolveAPStockList()
        Dim intrtr As Integer
        Dim tempInt As Integer
        Try

            For intrtr = 1 To flxAutoPartDets.Rows.Count - 1
                If Not chkShowStock.Checked Then
                    If Integer.TryParse(flxAutoPartDets.Rows(intrtr).Item("comp"), tempInt) Then
                        If tempInt > 0 Then
                            flxAutoPartDets.Rows(intrtr).Visible = True
                        Else
                            ' OrElse stops the flxCatParts.Rows(-1) access when nothing is
                            ' selected; in that case a zero-stock row is simply hidden.
                            If flxCatParts.Row < 0 OrElse flxAutoPartDets.Rows(intrtr).Item("Part Number") <> flxCatParts.Rows(flxCatParts.Row).Item("Part Number") Then flxAutoPartDets.Rows(intrtr).Visible = False
                        End If
                    Else
                        flxAutoPartDets.Rows(intrtr).Visible = False
                    End If

                Else
                    flxAutoPartDets.Rows(intrtr).Visible = True
                End If
            Next
        Catch ex As Exception
            ' Any failure ends the loop, leaving rows after the failing one with their previous
            ' visibility.
            WriteAClog("ResloveAPStockList - " & ex.Message)
        End Try
    End Sub
    Private Sub btnXrefAlts_Click(sender As System.Object, e As System.EventArgs) Handles btnXrefAlts.Click
        DisplatXrefAlts()
    End Sub

    Private Sub CmdRemove_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles CmdRemove.Click
        RemoveLine()
    End Sub
    ''' <summary>
    ''' Hides the catalogue row at partRow. If that row was selected, the selection moves to the
    ''' next visible data row, wrapping from the last row back to row 1. For example, with
    ''' Rows.Count 5 and partRow 4, the scan goes 1, 2, 3 and stops at the first visible one. If it
    ''' comes back to partRow, no other row is visible and the selection becomes -1. The loop always
    ''' ends, because it reaches either a visible row or partRow.
    ''' </summary>
    Private Sub RemoveLine()
        Dim rowIntr As Integer
        Try
            flxCatParts.Rows(partRow).Visible = False
            If flxCatParts.Row = partRow Then
                rowIntr = partRow
                rowIntr += 1
                If rowIntr > flxCatParts.Rows.Count - 1 Then rowIntr = 1
                Do While Not flxCatParts.Rows(rowIntr).Visible AndAlso rowIntr <> partRow
                    rowIntr += 1
                    If rowIntr > flxCatParts.Rows.Count - 1 Then rowIntr = 1
                Loop
                If partRow = rowIntr Then rowIntr = -1
                flxCatParts.Row = rowIntr
                ' The info, image and auto-parts views are reloaded for the new selection, or for
                ' no selection when Row is -1.
                PopulateSinfo()
                DisplayPartImage()
                GetACPart()
                SelectAPGridPart()

            End If
        Catch ex As Exception
            WriteAClog("RemoveLine - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Asks GetCref for cross-references of the selected catalogue part. Each record is a
    ''' "^"-separated string. Only records whose field 5 equals the lblInfo text and whose field 7
    ''' equals the row's ProdCode are used. Field 6 is looked up in column 0 of PrefAr2; the record
    ''' is skipped if the key is blank or absent, or if column 1 of the found row is "99".
    ''' APGetPrices then supplies a "^"-list of "~"-separated parts, and each new part is appended
    ''' to the DataTable behind flxAutoPartDets.
    ''' </summary>
    Private Sub DisplatXrefAlts()
        Dim bb As Object = Nothing
        Dim OrigSort As Object = Nothing
        Try
            ' Needs a selected catalogue row; with Row -1 the indexing throws and the error is
            ' only logged.
            Dim cr As Row = flxCatParts.Rows(flxCatParts.Row)
            Dim xPartNumber As String = cr.Item("Part Number")
            Dim xProdinfo As String = lblInfo.Text
            Dim xProdcode As String = cr.Item("ProdCode")
            WriteAClog("DisplatXrefAlts - " & xPartNumber)
            Dim xrefsDs As DataSet = ACwebV8DataRev1.GetCref(UserName, Enc.Encr(password, False), xPartNumber)

            Dim xrefar() As String = Nothing

            Dim gridTable As DataTable = CType(flxAutoPartDets.DataSource, DataTable)
            Dim FoundPartRow As Integer = -1
            Dim SystKey As String = String.Empty
            Dim PartListKey As String = String.Empty
            Dim PrefCust1 As String = String.Empty
            Dim Partnumber As String = String.Empty
            Dim nrow As DataRow = Nothing
            Dim SrchAr() As String = Nothing
            Dim OgLog As New System.Text.StringBuilder
            Dim AftLog As New StringBuilder

            OgLog.Append("Before")
            OgLog.Append(vbCrLf)
            AftLog.Append("After")
            AftLog.Append(vbCrLf)
            ' OgLog records every returned record and AftLog only the accepted ones; both are
            ' written to the log after the loop.
            For Each xrow As DataRow In xrefsDs.Tables(0).Rows
                'Check if the prodinfo and prodcode are the same - so we are only checking the current part being displayed in the auto parts dets grid
                OgLog.Append(xrow(0))
                OgLog.Append(vbCrLf)
                xrefar = xrow(0).ToString.Split("^")
                If xrefar(5) = xProdinfo And xrefar(7) = xProdcode Then
                    Partnumber = xrefar(1)
                    SystKey = xrefar(6)
                    ' Searches column 0 from row 0 for an exact match; a negative result means the
                    ' key is absent, which the next test rejects.
                    FoundPartRow = PrefAr2.Find(0, 0, SystKey, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)

                    If SystKey <> String.Empty AndAlso FoundPartRow >= 0 AndAlso PrefAr2(FoundPartRow, 1) <> "99" Then
                        AftLog.Append(xrow(0))
                        AftLog.Append(vbCrLf)
                        PrefCust1 = PrefAr2(FoundPartRow, 3)
                        WriteAClog("DisplatXrefAlts - Partnumber = " & Partnumber & " Cust1 = " & Cust1 & " Cust2 = " & Cust2 & " Partlist = " & PartListKey)

                        'populate partlistkey
                        ACLink.APGetPrices(Partnumber, PrefCust1, Cust1, Cust2, PartListKey)
                        WriteAClog("DisplatXrefAlts - Partlist = " & PartListKey)

                        ' RemoveEmptyEntries drops blanks from leading, trailing or doubled "^"
                        ' separators.
                        Dim prarr() As String = PartListKey.Split(New Char() {"^"c}, StringSplitOptions.RemoveEmptyEntries)
                        For Each par As String In prarr

                            ' Part fields: 0 part number, 1 description, 2 Cust1, 3 Cust2, 4 free
                            ' stock, 5 cost, 6 product information, 7 order quantity, 8 stock
                            ' breakdown, 12 Min, 13 Max. Fields 0 to 5 are read without a length
                            ' check.
                            SrchAr = par.Split("~")
                            ' The check runs against the live table, including rows added earlier
                            ' in this call, so a part returned by several records is added only
                            ' once.
                            If gridTable.Select("[Part Number] = '" & SrchAr(0).Replace("'", "''") & "'").Length = 0 Then
                                If SrchAr(0).Substring(0, 1) <> "*" Then
                                    nrow = gridTable.NewRow
                                    nrow.Item("Part Number") = SrchAr(0)
                                    nrow.Item("Description") = SrchAr(1)
                                    nrow.Item("Qty") = ""
                                    nrow.Item("Free") = SrchAr(4) ' freestk
                                    nrow.Item("Cust1") = SrchAr(2)
                                    nrow.Item("Cust2") = SrchAr(3)
                                    nrow.Item("Cost Price") = SrchAr(5)
                                    ' More than 7 fields guarantees index 7 exists; order quantity
                                    ' and product information are set only together.
                                    If SrchAr.Length > 7 Then
                                        nrow.Item("Order Qty") = SrchAr(7)
                                        nrow.Item("Product Information") = SrchAr(6)
                                    End If
                                    If MinMax Then
                                        ' Min and Max are read only when MinMax is on and the
                                        ' entry is long enough, e.g. 13 fields gives Min but not
                                        ' Max.
                                        If SrchAr.Count >= 13 Then nrow.Item("Min") = SrchAr(12)
                                        If SrchAr.Count >= 14 Then nrow.Item("Max") = SrchAr(13)
                                    End If
                                    Dim dispqty As Double = 0
                                    Dim origstk As String = ""
                                    ' Comp is the sum of the stock values taken from the "(T)" and
                                    ' "(TO)" sections of field 8. Sections 2 to field_max+1 are
                                    ' read; for each, the code takes its second "!" part, then
                                    ' that part's first "@" part. Without UseCompCol, or with 8 or
                                    ' fewer fields, Comp is 0.
                                    If UseCompCol Then
                                        If SrchAr.Count > 8 Then
                                            For bb = 2 To (SrchAr(8).field_max("(T)") + 1)
                                                origstk = SrchAr(8).field("(T)", bb).field("!", 2).field("@", 1)
                                                ' Val guards the parse: only values that Val reads
                                                ' as positive are parsed and added, so blanks and
                                                ' zeros contribute nothing.
                                                If Val(origstk) > 0 Then dispqty += Double.Parse(origstk)
                                            Next
                                            For bb = 2 To (SrchAr(8).field_max("(TO)") + 1)
                                                origstk = SrchAr(8).field("(TO)", bb).field("!", 2).field("@", 1)
                                                If Val(origstk) > 0 Then dispqty += Double.Parse(origstk)
                                            Next

                                        End If

                                    End If

                                    nrow.Item("Comp") = dispqty
                                    If OrigSort = "A" Then
                                        nrow.Item("Sort") = "A"
                                        OrigSort = ""

                                    Else : nrow.Item("Sort") = "B"
                                    End If

                                    ' Adding to the bound DataTable makes the row appear in
                                    ' flxAutoPartDets.
                                    gridTable.Rows.Add(nrow)


                                End If
                            End If
                        Next


                    End If
                End If
            Next

            WriteAClog(OgLog.ToString)
            WriteAClog(AftLog.ToString)
            flxAutoPartDets.Focus()
        Catch ex As Exception
            WriteAClog("DisplatXrefAlts - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the comma-separated VELDATIXStockCodes parameter into a list. If LoadParam throws, the
    ''' empty list assigned first is kept. Items are not trimmed, so "A, B" gives "A" and " B".
    ''' </summary>
    Private Sub GetVELDATIXStockCodes()
        Try
            VELDATIXStockCodes = New List(Of String)
            VELDATIXStockCodes = ACwebPrimaryAllServices.LoadParam(UserName, Enc.Encr(Password, False), "VELDATIXStockCodes").Split(",").ToList
        Catch ex As Exception
            WriteAClog("GetVELDATIXStockCodes - " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
