' Drives the main form's parts grid: it saves the window layout to a per-user INI file, opens the
' buyers form, and steps forward or back through the sub-product list to reload the parts display.
' It also builds the column filters of flxCatParts and finishes the grid after each load. Stepping
' relies on shared form state: lstPos into lstSubProd, ProductTreeIndex into the
' ProductTreeSelection table, the ACDATASET tables and the NonePreff1Suppliers list.
' FinilizeCatPartsGrid must run its steps in a fixed order: bind sorted data, insert columns 4 to
' 6, alter the columns, build the filters, show preferred rows, then apply the filters once.
Option Compare Text

Imports System.ComponentModel.ComponentResourceManager
Imports System.Math
Imports Autocat.ClsMyAdo
Imports System.IO
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1Ribbon

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1RibbonForm

    ''' <summary>
    ''' Settings go to DataFiles\&lt;Pcn&gt;.ini under the start-up folder, which is created if
    ''' absent. When maximized, only Maximized=True is written, so the last saved normal size and
    ''' position are kept. When minimized, nothing is written.
    ''' </summary>
    Private Sub SaveUserSettings()
        If Directory.Exists(Application.StartupPath & "\DataFiles\") = False Then Directory.CreateDirectory(Application.StartupPath & "\DataFiles\")
        Dim AppINIFile = Application.StartupPath & "\DataFiles\" & Pcn & ".ini"
        If Me.WindowState = FormWindowState.Maximized Then
            WritePrivateProfileString("ScreenDetails", "Maximized", True, AppINIFile)
        ElseIf Me.WindowState = FormWindowState.Normal Then      'patch for opening on 2nd monitor after being maximised (or at least I hope it is)
            ' Size and position are written only if FormOnScreen accepts the current bounds, so a
            ' window that is off every screen does not overwrite good values.
            If FormOnScreen(Me) Then
                WritePrivateProfileString("ScreenDetails", "Maximized", False, AppINIFile)
                WritePrivateProfileString("ScreenDetails", "Width", Me.Width, AppINIFile)
                WritePrivateProfileString("ScreenDetails", "Height", Me.Height, AppINIFile)
                WritePrivateProfileString("ScreenDetails", "Top", Me.Top, AppINIFile)
                WritePrivateProfileString("ScreenDetails", "Left", Me.Left, AppINIFile)
            End If
        End If
    End Sub
    Private Sub btnBuyers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuyers.Click
        ' Shows the buyers form if it is hidden; otherwise it is activated and brought to the
        ' front, so only one copy is ever opened here.
        If frmBuyersXref.Visible = False Then
            frmBuyersXref.Show()
        Else
            frmBuyersXref.Activate()
            frmBuyersXref.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Both navigation buttons are disabled for the whole reload so a second click cannot start an
    ''' overlapping step. They are re-enabled on every exit path, including the engine-size prompt.
    ''' </summary>
    Private Sub btnFwd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFwd.Click
        WriteAClog("Displaydets start  - btnFwd_Click")
        btnFwd.Enabled = False
        btnBk.Enabled = False
        Dim TheseParts As String = ""
        Dim PartPosition As Integer = -1
        If lstPos = 0 Then
            PartPosition = -1
        End If
        ' Stepping happens only when there is more than one sub-product or more than one tree row;
        ' otherwise the handler just re-enables the buttons.
        If lstSubProd.Count > 1 OrElse ACDATASET.Tables("ProductTreeSelection").Rows.Count > 1 Then
            ' Option Compare Text makes this comparison case-insensitive, so the upper-cased text
            ' still equals "(Unknown)".
            If lstSelEng.Text.ToUpper = "(Unknown)" Then
                MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                btnFwd.Enabled = True
                btnBk.Enabled = True
                Exit Sub
            End If
            ' lstPos wraps around: with 3 entries, 2 moves to 3, which is past the end, so it
            ' becomes 0. ProductTreeIndex wraps the same way, but against the row count of its own
            ' table.
            lstPos += 1
            If lstPos > lstSubProd.Count - 1 Then lstPos = 0
            ' Each lstSubProd entry holds "^"-separated parts. Part 0, trimmed, is the code and
            ' part 1 is the text, so the dropdown shows "text · code". An entry without a "^"
            ' would fail at ppos(1).
            Dim ppos() As String = lstSubProd(lstPos).Split("^")
            Dim ProdGrp As String = ddlProdGrp.Text
            ddlProdGrp.Text = ppos(1) & " · " & ppos(0).Trim
            Dim idx As Integer
            Dim thsSec As String = ""
            ' On a match, column 3 of that PrsGAr row becomes the section shown in lblInfo. With
            ' no match the section stays empty.
            idx = PrsGAr.Find(0, 2, ppos(0).Trim)
            If idx >= 0 Then
                thsSec = PrsGAr(idx, 3)
            End If
            idx = PrefAr2.Find(0, 2, (thsSec))
            lblInfo.Text = thsSec
            ' Per-section state is cleared before DisplayDetsNew2015 so ad-hoc columns and
            ' supplier lists from the previous sub-product do not carry over.
            NoPartsSec = ""
            ACDATASET.Tables("AdHocCols").Rows.Clear()
            NonePreff1Suppliers.Clear()
            NonePreff1SuppliersDone.Clear()
            OtherSec = ""
            ProductTreeIndex += 1
            If ProductTreeIndex > ACDATASET.Tables("ProductTreeSelection").Rows.Count - 1 Then ProductTreeIndex = 0
            _ShortcutProdCodes = False
            Call DisplayDetsNew2015()
            ' When the reload yields no CatParts rows and non-preferred suppliers were collected,
            ' every supplier value is added to the brand filter's Filtered list and the filters
            ' are reapplied. Otherwise ShowAltSuppliers is called.
            If ACDATASET.Tables("CatParts").Rows.Count = 0 Then

                WriteAClog("showaltsupplier btnfwd start")
                If NonePreff1Suppliers.Count > 0 Then
                    If flxCatParts.Cols("Supplier").Filter.GetType Is GetType(BrandFilterV2) Then
                        Dim Bfi As BrandFilterV2 = CType(flxCatParts.Cols("Supplier").Filter, BrandFilterV2)
                        For Each sb As String In Bfi.FilterValues
                            Bfi.Filtered.Add(sb)
                        Next
                        flxCatParts.ApplyFilters()
                    End If
                Else
                    ShowAltSuppliers()
                End If
                WriteAClog("selectapgridpart btnfws finish")
            End If
            ' After the grid reload, the facet lists (when the facet panel is shown), the info
            ' panel, the part image, the current part and the grid selection are refreshed in that
            ' order.
            If ShowPnlFacet Then
                WriteAClog("populatefacetlists start")
                PopulateFacetLists()
                WriteAClog("populatefacetlists finish")
            End If

            WriteAClog("populatesinfo start")
            PopulateSinfo()
            WriteAClog("populatesinfo finish")
            WriteAClog("displaypartimage start")
            DisplayPartImage()
            WriteAClog("displaypartimage finish")
            WriteAClog("getacpart start")
            GetACPart()
            WriteAClog("getacpart finish")
            WriteAClog("selectapgridpart start")
            SelectAPGridPart()
            WriteAClog("selectapgridpart finish")
        End If
        btnFwd.Enabled = True
        btnBk.Enabled = True
        WriteAClog("Displaydets finish  - btnFwd_Click")
    End Sub

    ''' <summary>
    ''' Mirrors btnFwd_Click but steps backwards: with 3 entries, lstPos 0 becomes -1 and wraps to
    ''' 2, and ProductTreeIndex wraps to its table's last row.
    ''' </summary>
    Private Sub btnBk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBk.Click
        WriteAClog("Displaydets start  - btnBk_Click")
        btnFwd.Enabled = False
        btnBk.Enabled = False
        Dim TheseParts As String = ""
        Dim PartPosition As Integer = -1
        If lstPos = 0 Then
            PartPosition = -1
        End If
        If lstSubProd.Count > 1 OrElse ACDATASET.Tables("ProductTreeSelection").Rows.Count > 1 Then
            If lstSelEng.Text.ToUpper = "(Unknown)" Then
                MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                btnFwd.Enabled = True
                btnBk.Enabled = True
                Exit Sub
            End If
            lstPos -= 1
            If lstPos < 0 Then lstPos = lstSubProd.Count - 1
            Dim ppos() As String = lstSubProd(lstPos).Split("^")
            Dim ProdGrp As String = ddlProdGrp.Text
            ddlProdGrp.Text = ppos(1) & " · " & ppos(0).Trim
            Dim idx As Integer
            Dim thsSec As String = ""
            idx = PrsGAr.Find(0, 2, ppos(0).Trim)
            If idx >= 0 Then
                thsSec = PrsGAr(idx, 3)
            End If
            idx = PrefAr2.Find(0, 2, (thsSec))
            lblInfo.Text = thsSec
            NoPartsSec = ""
            ACDATASET.Tables("AdHocCols").Rows.Clear()
            NonePreff1Suppliers.Clear()
            NonePreff1SuppliersDone.Clear()
            OtherSec = ""
            ProductTreeIndex -= 1
            If ProductTreeIndex < 0 Then ProductTreeIndex = ACDATASET.Tables("ProductTreeSelection").Rows.Count - 1
            _ShortcutProdCodes = False
            Call DisplayDetsNew2015()
            If ACDATASET.Tables("CatParts").Rows.Count = 0 Then
                If NonePreff1Suppliers.Count > 0 Then
                    If flxCatParts.Cols("Supplier").Filter.GetType Is GetType(BrandFilterV2) Then
                        Dim Bfi As BrandFilterV2 = CType(flxCatParts.Cols("Supplier").Filter, BrandFilterV2)
                        For Each sb As String In Bfi.FilterValues
                            Bfi.Filtered.Add(sb)
                        Next
                        flxCatParts.ApplyFilters()
                    End If
                Else
                    ShowAltSuppliers()
                End If
            End If

            If ShowPnlFacet Then
                WriteAClog("populatefacetlists start")
                PopulateFacetLists()
                WriteAClog("populatefacetlists finish")
            End If
            WriteAClog("populatesinfo start")
            PopulateSinfo()
            WriteAClog("populatesinfo finish")
            WriteAClog("displaypartimage start")
            DisplayPartImage()
            WriteAClog("displaypartimage finish")
            WriteAClog("getacpart start")
            GetACPart()
            WriteAClog("getacpart finish")
            WriteAClog("selectapgrid start")
            SelectAPGridPart()
            WriteAClog("selectapgrid start")

        End If
        btnFwd.Enabled = True
        btnBk.Enabled = True
        WriteAClog("Displaydets finish  - btnBk_Click")
    End Sub

    Private Sub ddlProdGrp_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles ddlProdGrp.DropDownOpening
        ' In tree view, ProductSelection is created once as an empty copy of the
        ' ProductTreeSelection schema and is then reused.
        If IsTreeView Then
            If ProductSelection Is Nothing Then
                ProductSelection = ACDATASET.Tables("ProductTreeSelection").Clone
            End If
        End If
        ' The current dropdown text is recorded before the user picks a new entry, so later code
        ' can compare against it.
        savedSubProd = ddlProdGrp.Text
        SeletecedProduct = ddlProdGrp.Text
    End Sub

    Public Sub SetUpFilters(Optional FilteredValues As List(Of String) = Nothing)
        Dim DT As System.Data.DataTable
        Try
            ' Copies the rows currently visible in the grid into an empty clone of CatParts; Index
            ' > 0 skips the fixed header row. Each data row's DataSource is a DataRowView over the
            ' bound table.
            DT = ACDATASET.Tables("CatParts").Clone

            For Each thisrow As Row In flxCatParts.Rows
                If thisrow.Index > 0 And thisrow.IsVisible = True Then DT.ImportRow(CType(thisrow.DataSource, DataRowView).Row)
            Next

            ' dv1 covers only the visible rows and dv2 covers all of CatParts. As a result,
            ' ordinary column filters list only values that are still visible, while the Supplier
            ' filter lists every supplier.
            Dim dv1 As DataView = New DataView(DT)
            dv1.Sort = "Sort Asc"


            Dim dv2 As DataView = New DataView(ACDATASET.Tables("CatParts"))
            dv2.Sort = "Sort Asc"

            'lazy way but removes any old filters!
            flxCatParts.Cols(4).Filter = New CustomFilter
            ' Columns 4 to 6 are the ones FinilizeCatPartsGrid inserts. They receive a fresh empty
            ' filter, which the loop below replaces when their name is a CatParts column.
            flxCatParts.Cols(5).Filter = New CustomFilter
            flxCatParts.Cols(6).Filter = New CustomFilter

            For Each c As Column In flxCatParts.Cols
                ' The Sort column and unnamed columns get no filter; only Supplier gets a
                ' BrandFilterV2.
                If c.Name <> "Sort" Then
                    If c.Name <> "Supplier" And c.Name <> "" Then 'lazy way as above - remove all filters first
                        If dv1.Table.Columns.Contains(c.Name) Then
                            ' Empty strings are filtered out and ToTable(True, name) keeps
                            ' distinct values. For example, visible values "A", "A", "", "B" give
                            ' filter values "A" and "B". Nulls are skipped by the IsDBNull check.
                            dv1.RowFilter = "[" & c.Name & "] <> ''"
                            DT = dv1.ToTable(True, c.Name)
                            Dim cf As New CustomFilter
                            cf.ColName = c.Name
                            For Each r As System.Data.DataRow In DT.Rows
                                If Not IsDBNull(r.Item(c.Name)) Then
                                    cf.FilterValues.Add(r.Item(c.Name))
                                End If
                            Next
                            flxCatParts.Cols(c.Name).Filter = cf
                        End If
                    ElseIf c.Name <> "" Then
                        ' Supplier values come from the full table and are not stripped of empty
                        ' strings.
                        DT = dv2.ToTable(True, c.Name)
                        Dim bf As New BrandFilterV2
                        bf.ColName = c.Name
                        For Each r As System.Data.DataRow In DT.Rows
                            If Not IsDBNull(r.Item(c.Name)) Then
                                bf.FilterValues.Add(r.Item(c.Name))
                            End If
                        Next
                        ' Suppliers in otherSupps go straight into the brand filter's Filtered
                        ' list.
                        If otherSupps.Count > 0 Then
                            For Each S As String In otherSupps
                                bf.Filtered.Add(S)
                            Next
                        End If
                        ' Each NonePreff1Suppliers entry is "^"-separated. The value field returns
                        ' for position 2 is added to the brand filter only when it is missing, so
                        ' no value appears twice.
                        If NonePreff1Suppliers.Count > 0 Then
                            For Each N In NonePreff1Suppliers
                                If bf.FilterValues.Contains(field(N, "^", 2)) = False Then
                                    bf.FilterValues.Add(field(N, "^", 2))
                                End If
                            Next
                        End If
                        flxCatParts.Cols(c.Name).Filter = bf
                    End If
                End If
            Next
        Catch ex As Exception
            ' On any error the message is shown, and filters already assigned to earlier columns
            ' stay in place.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FinilizeCatPartsGrid()
        ' settingupFilters is held true while columns and filters are rebuilt and is cleared just
        ' before the single ApplyFilters call.
        settingupFilters = True
        WriteAClog("FinilizeCatPartsGrid - Start")
        WriteAClog("FinilizeCatPartsGrid - CompressData - Start")
        Dim DT As System.Data.DataTable = ACDATASET.Tables("CatParts")
        WriteAClog("FinilizeCatPartsGrid - CompressData - End")
        Dim D As New DataView(DT)
        D.Sort = "MainSort ASC"
        ' The grid is bound to a new table sorted by MainSort, not to the CatParts table itself.
        ' The old binding is cleared first.
        DT = D.ToTable
        flxCatParts.DataSource = Nothing
        flxCatParts.DataSource = DT
        ' Three blank columns are inserted at positions 4 to 6. They are inserted before
        ' AlterCatPartCols and SetUpFilters, which both work on the final column layout.
        flxCatParts.Cols.Insert(4)
        flxCatParts.Cols.Insert(5)
        flxCatParts.Cols.Insert(6)
        WriteAClog("AlterCatPartCols - Start")
        Call AlterCatPartCols()
        WriteAClog("AlterCatPartCols - End")
        WriteAClog("SetUpFilters - Start")
        Call SetUpFilters()
        WriteAClog("SetUpFilters - End")
        WriteAClog("ShowPrefOnes - Start")
        Call ShowPrefOnes()
        WriteAClog("ShowPrefOnes - End")

        settingupFilters = False

        flxCatParts.ApplyFilters()

        If DT.Rows.Count > 0 Then
            ' A first cell holding "Please Select Eng Size and Years" marks the placeholder row:
            ' the facet panel is disabled and all lines are shown. Otherwise ShowAlines decides.
            If DT.Rows(0).Item(0) = "Please Select Eng Size and Years" Then
                pnlFacet.Enabled = False
                ShowAll(True)
            Else
                If ShowAlines Then
                    ShowAll(True)
                Else
                    ShowAll(False)
                End If
            End If
        End If

        ' This only ever enables the facet button; nothing here disables it.
        If ApartLink Or Strings.Left(SYBEMEXCode, 4) = "APLL" Then btnFacet.Enabled = True

        'set cols widths & order
        D.Dispose()
        ' Saved column widths are applied only after binding and filtering, because those steps
        ' rebuild the columns.
        LoadGridColumnWidth(flxCatParts)
        ' MatchVRMFields runs only when the part of cmbVrm's text that field returns for position
        ' 1 is not blank.
        If Trim(field(cmbVrm.Text, "-", 1)) <> "" Then
            MatchVRMFields()
        End If

        '25/07/2013m make exhaust vrm charge
        If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
            If lblInfo.Text = "EXHT-EX" Then
                ShowExhaust()
            End If
        End If

        ' Any non-zero CompareLookup adds the tick-box column as the last step.
        If CompareLookup <> 0 Then
            AddTickBox(flxCatParts)
        End If

        WriteAClog("FinilizeCatPartsGrid - End")

    End Sub

#Region "direct from frmmain"

#End Region


End Class
End Namespace
