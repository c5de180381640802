Option Compare Text

Imports System.IO
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid.Util
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Ribbon
Imports C1.Win.C1InputPanel
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports C1.Win.C1Command
Imports C1.Win.C1Input

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub PerformTreeListLookup() 'following changes in selection in the treelist, perform lookup
        Dim DispH As String()

        Dim NodeFound As Boolean

        Try
            ' A lookup started while the form is being reset is dropped, so clearing controls
            ' cannot trigger a partial refresh.
            If resetting = True Then Exit Sub

            ' With no product rows the tree is cleared and no grid, history or picture is
            ' refreshed.
            If Globals.ProductSelection.Rows.Count = 0 Then
                ClearProductTree()
                Exit Sub
            End If


            If ddlProdGrp.Text <> "" Then
                'un-tick all subgroups
                For Each parentnode As TreeNode In tvSubGrp.Nodes
                    parentnode.Checked = False
                    CheckAllChildNodes(parentnode, False)
                Next

                ' Option Compare Text makes this comparison case-insensitive, so the ToUpper does
                ' not affect the match.
                If lstSelEng.Text.ToUpper = "(Unknown)" Then
                    MsgBox("Please select a valid engine size.", MsgBoxStyle.Information, Nothing)
                    Exit Sub
                End If

                SuspendLayout()

                NoPartsSec = "" 'reste this flag each new run

                'clear out the ad hoc columns table
                ACDATASET.Tables("AdHocCols").Rows.Clear()

                ' Both supplier lists are rebuilt during this run, and the Count test on
                ' NonePreff1Suppliers further down relies on them starting empty.
                Globals.NonePreff1Suppliers.Clear()
                Globals.NonePreff1SuppliersDone.Clear()

                Globals.WriteAClog("PerformTreeListLookup start")

                'v4 BELOW
                'deal with history lookup
                If usingHistLookup = False And Trim(Globals.field(cmbVrm.Text, "-", 1)) <> "" Then
                    'get removals sub group id
                    'WriteVRMSubGroup fails if parent part number change delete is not done BEFORE the vrm subgroup delete
                    WriteVRMSubGroup(True, "")

                    ' History is reloaded only when history lookup is off and the registration
                    ' field (second "-" field of cmbVrm) is not blank.
                    GetVRMPartsHistory()

                    BindVRMHistoryGrid()
                End If


                Globals.OtherSec = "" 'reset other sections value

                If btnListSwitch.Text.ToLower = "standard" Then
                    'enter his section if the Tree view selection is showing
                    'there it is being over written with the selections hence requires some protection
                    ACDATASET.Tables.Remove(ACDATASET.Tables("ProductTreeSelection"))

                    ' The added table has to carry the name ProductTreeSelection, because
                    ' ProductTreeIndex below reads it back by that name. A DataTable can belong to
                    ' only one DataSet at a time.
                    ACDATASET.Tables.Add(Globals.ProductSelection)

                    For Each parentnode As TreeNode In tvSubGrp.Nodes
                        parentnode.Checked = False
                    Next

                    'source nodes may have changed so rewrite them
                    tvProdSel.Nodes.Clear()

                    ' Nodes are cloned because a TreeNode can sit in only one tree. Adding the
                    ' stored nodes themselves would tie ProdNodeCollection to tvProdSel.
                    For Each parentnode As TreeNode In Globals.ProdNodeCollection
                        'Call Product check here to reselect/check the tree nodes

                        tvProdSel.Nodes.Add(parentnode.Clone)

                    Next

                    CheckProductTree()

                    'force currentrowsprodtree to reset to last row added so that the delete works on deletes
                    'this variable isused to navigate a selected treeview node to the corresponding row when a tree node is clicked
                    Globals.ProductTreeIndex = (ACDATASET.Tables("ProductTreeSelection").Rows.Count - 1)

                End If


                'reset the shortcut lookup flag
                _ShortcutProdCodes = False


                'do the display highlighting within each section grid
                DisplayDetsNew2015()

                'v5 following condition added following changes for DCE supplier support

                If ACDATASET.Tables("CatParts").Rows.Count = 0 Then
                    Globals.OtherSec = ""

                    ' With no catalogue parts and non-preferred suppliers recorded, every supplier
                    ' value is marked as filtered. Otherwise alternative suppliers are offered.
                    If Globals.NonePreff1Suppliers.Count > 0 Then
                        'apply the filter in flxcatparts
                        If flxCatParts.Cols("Supplier").Filter.GetType() Is GetType(BrandFilterV2) Then 'should alaways be a brandfilter2 since a preference is set up
                            Dim usedfilter As BrandFilterV2

                            usedfilter = CType(flxCatParts.Cols("Supplier").Filter, BrandFilterV2)

                            ' Copying every FilterValues entry into Filtered before ApplyFilters
                            ' applies the whole supplier list at once.
                            For Each gridFilter As String In usedfilter.FilterValues
                                usedfilter.Filtered.Add(gridFilter)
                            Next

                            flxCatParts.ApplyFilters()

                        End If

                    Else
                        ShowAltSuppliers()
                    End If

                End If

                If ShowPnlFacet = True Then PopulateFacetLists()


                'populate SINFO grid
                PopulateSinfo()

                DisplayPartImage()

                GetACPart()

                SelectAPGridPart()

                ' The group text is split on "·" and its second part is used below, so the text
                ' must contain that separator.
                DispH = ddlProdGrp.Text.Split("·")

                NodeFound = False

                For Each Line As String In Globals.lstSubProd
                    ' Entries are stored as "second part^first part" and matched on the first
                    ' field, so each group is added to lstSubProd and lstMulti only once.
                    If Line.Split("^")(0).Trim = DispH(1).Trim Then
                        NodeFound = True
                    End If
                Next

                If NodeFound = False Then
                    Globals.lstSubProd.Add(DispH(1).Trim & "^" & DispH(0).Trim)
                    lstPos = Globals.lstSubProd.Count - 1

                    lstMulti.Items.Add(DispH(1).Trim)
                End If
            Else
                ' An empty group box is put back to the last saved group instead of running a
                ' lookup.
                ddlProdGrp.Text = savedSubProd '1>[17/05/17 make sure it does not become empty
            End If

            'here sett the first row in the grid selected so that the convering line highlight in sinfo
            If flxCatParts.Rows.Count > 1 Then
                ' Row 0 is the header, so row 1 is the first part.
                flxCatParts.RowSel = 1
            ElseIf Globals.ApartLink = True Then
                flxAutoPartDets.DataSource = Nothing
            End If

            ResumeLayout()

            Globals.WriteAClog("PerformTreeListLookup end")

        Catch ex As Exception
            Globals.WriteAClog("PerformTreeListLookup - " & ex.Message)
            ResumeLayout()
        End Try
    End Sub

    Private Sub PopulateSinfo()
        Dim SinfoSec As String

        Dim CatPartInfo As DataTable
        Dim NewinfoRow As DataRow

        Dim x As Object

        Dim XposField As String
        Dim info As String
        Dim ii As Integer

        Dim lastxCol As Integer

        'v9 added following 0 width var
        Dim XinfoNotProved As String

        'populate SINFO grid

        'v5 code moved to before if statement below...
        flxPartInfo.Clear()
        flxPartInfo.DataSource = Nothing


        Dim FirstColW As Integer

        Dim othAppw As Integer

        If flxCatParts.DataSource IsNot Nothing And flxCatParts.Row > 0 Then
            'v5 NOT IN GRID DATA SOURCE EXISTS

            Dim currentRow As Row
            Dim Sec As String

            currentRow = flxCatParts.Rows(flxCatParts.Row)

            'v9 reset value for each row to be added
            XinfoNotProved = ""

            Sec = currentRow("Sec")
            '0.1.1+
            SinfoSec = ""
            Dim XposStr As String = String.Empty


            info = ""
            XposField = ""

            ii = 1

            lastxCol = 1

            If Sec <> "" Then

                ' FPS sections take the section name from Xinfo20 when it is filled. That name is
                ' then used for the SuppInfo lookup instead of the row's own Sec.
                If Globals.FPSSec.Contains(Sec) Then
                    'FPS whn the grid is showing SYBEMEX SINFO promotional info
                    'Xinfo20 is a fiddle which is populated with the correct sinfo name for the SYBEMEX ctrl it refers
                    XposStr = currentRow("Xinfo20")
                    If XposStr <> String.Empty Then

                        Sec = XposStr
                    End If
                End If

                Dim pos As Integer
                pos = Globals.SuppInfo.Find(0, 0, Sec)

                ' If the section is not found it is added and looked up again. A result still at
                ' -1 falls back to the "info" label below.
                If pos = -1 Then

                    Globals.AddDataHeader(Sec)

                    pos = Globals.SuppInfo.Find(0, 0, Sec)
                End If

                'set up the table
                If ACDATASET.Tables("CatPartInfo") Is Nothing Then
                    CatPartInfo = New DataTable("CatPartInfo")
                    'from the native data entity

                    Dim Col1 As DataColumn = New DataColumn("x1", System.Type.GetType("System.String"))
                    Call CatPartInfo.Columns.Add(Col1)
                    Col1 = New DataColumn("x2", System.Type.GetType("System.String"))
                    Call CatPartInfo.Columns.Add(Col1)
                    Col1 = New DataColumn("x3", System.Type.GetType("System.String"))
                    Call CatPartInfo.Columns.Add(Col1)
                    Col1 = New DataColumn("x4", System.Type.GetType("System.String"))
                    Call CatPartInfo.Columns.Add(Col1)

                    Call ACDATASET.Tables.Add(CatPartInfo)
                End If

                ACDATASET.Tables("CatPartInfo").Rows.Clear()
                NewinfoRow = ACDATASET.Tables("CatPartInfo").NewRow

                If currentRow("Part Number") = "SYBEMEX" Then
                    ' A SYBEMEX placeholder row shows a single notice almost as wide as the
                    ' sizer.
                    FirstColW = C1Sizer4.Width - 10

                    NewinfoRow("x1") = "Please verify parts, mapped Supplier data is not available"
                    NewinfoRow("x2") = " "

                    Call ACDATASET.Tables("CatPartInfo").Rows.Add(NewinfoRow)
                ElseIf Sec <> "OWN" Then

                    ' Four columns share the sizer width, e.g. a width of 800 gives 800 / 4 - 5 =
                    ' 195 for each column.
                    othAppw = C1Sizer4.Width / 4 - 5
                    FirstColW = othAppw

                    '0.1.1+
                    For ii = 1 To 20 'Accessories info may go with each part
                        '0.1.1 changes for accessories
                        info = currentRow("Xinfo" & ii)

                        ' Blank values are skipped, and so is the Xinfo20 section name on FPS
                        ' rows. PMS sections also skip values that name a pdf.
                        If info <> XposStr AndAlso info <> "" AndAlso Not (Globals.PMSSec.Contains(Sec) And info.Contains(".pdf")) Then
                            'v5 added following IF condition
                            If pos > -1 Then
                                ' The label for value ii comes from column ii of the section's
                                ' SuppInfo row. A missing label becomes an empty string, and
                                ' labels containing "Bulletin" are not shown.
                                XinfoNotProved = Globals.SuppInfo(pos, ii)

                                'v8>[18/09/17 added following IF condition
                                If Not XinfoNotProved Is Nothing Then
                                    If XinfoNotProved.Contains("Bulletin") Then
                                        Continue For
                                    End If
                                Else
                                    XinfoNotProved = ""
                                End If
                            Else
                                XinfoNotProved = "info"
                            End If

                            'End v5 change
                            'this loop adds the xinfo 1 - 20 contents for each section
                            '0.1.2 some of the info may not be for every MAP code being added
                            'commented out all reference to Xinfo...0 throughout this procedure

                            'v9 added the Not proved collumn flag
                            NewinfoRow("x" & lastxCol.ToString) = XinfoNotProved

                            NewinfoRow("x" & (lastxCol + 1).ToString) = info.ToString '0.1.1 '0.0.2 (-1 to ignore extra status addded by rest)

                            ' Each table row holds two label/value pairs (x1/x2 and x3/x4). For
                            ' example, five values give three rows, and the third row has only
                            ' x1/x2 filled.
                            lastxCol += 2

                            'v9
                            If lastxCol > 4 Then
                                ' When both pairs are filled the row is stored and a fresh row is
                                ' started. The partial last row is added after the loop only if x1
                                ' was set.
                                lastxCol = 1

                                'create a new row to add to the table
                                Call ACDATASET.Tables("CatPartInfo").Rows.Add(NewinfoRow)

                                NewinfoRow = ACDATASET.Tables("CatPartInfo").NewRow
                            End If

                        End If

                    Next

                    'add the last line 0 if it is not db null
                    If Not IsDBNull(NewinfoRow(0)) Then Call ACDATASET.Tables("CatPartInfo").Rows.Add(NewinfoRow)
                ElseIf Sec = "OWN" Then

                    othAppw = C1Sizer4.Width / 4 - 5
                    FirstColW = othAppw

                    '0.1.1+
                    For ii = 1 To 3 'own brand info may go with each part
                        info = currentRow("Xinfo" & ii)

                        If info <> "" Then
                            'this loop adds the xinfo 1 - 20 contents for each section
                            '0.1.2 some of the info may not be for every MAP code being added
                            'commented out all reference to Xinfo...0 throughout this procedure

                            SinfoSec = "info"

                            ' Own-brand rows read only Xinfo1 to Xinfo3, and every value gets the
                            ' fixed "info" label.
                            NewinfoRow("x" & lastxCol.ToString) = SinfoSec

                            NewinfoRow("x" & (lastxCol + 1).ToString) = info.ToString '0.1.1 '0.0.2 (-1 to ignore extra status addded by rest)

                            lastxCol += 2

                            'v9
                            If lastxCol > 4 Then
                                lastxCol = 1

                                'create a new row to add to the table
                                Call ACDATASET.Tables("CatPartInfo").Rows.Add(NewinfoRow)

                                NewinfoRow = ACDATASET.Tables("CatPartInfo").NewRow
                            End If

                        End If

                    Next

                    'add the last line 0 if it is not db null
                    If Not IsDBNull(NewinfoRow(0)) Then Call ACDATASET.Tables("CatPartInfo").Rows.Add(NewinfoRow)
                End If

                flxPartInfo.DataSource = ACDATASET.Tables("CatPartInfo")
                flxPartInfo.Cols(1).Width = FirstColW
                flxPartInfo.Cols(2).Width = othAppw
                flxPartInfo.Cols(3).Width = othAppw
                flxPartInfo.Cols(4).Width = othAppw

                ' Column 0 is the row header column, and hiding it leaves x1 to x4 as the visible
                ' layout.
                flxPartInfo.Cols(0).Visible = False
                flxPartInfo.ScrollBars = ScrollBars.Both


                'FINALLY display all this in  1 - 4 laid out cols of pairs pairs of info first is type and descrption second is value on the same line


                flxPartInfo.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom


                ' No row is kept fixed, so the first pair of values is not shown as a header.
                flxPartInfo.Rows.Fixed = 0

                flxPartInfo.Styles.EmptyArea.BackColor = Color.WhiteSmoke

                'now for SINFO ctrl add bold styles to relevant cells
                flxPartInfo.Cols(1).Style = FontBoldStyle
                flxPartInfo.Cols(3).Style = FontBoldStyle

                'information po sitively huge to be shwon and printed
                flxPartInfo.Styles(CellStyleEnum.Normal).WordWrap = True
                flxPartInfo.AllowResizing = AllowResizingEnum.Rows

                flxPartInfo.AutoSizeRows()


                flxPartInfo.SelectionMode = SelectionModeEnum.Cell
                ' Row -1 leaves no cell selected until the highlight is applied.
                flxPartInfo.Row = -1

                Call Globals.ACSetHighlightedLine(flxPartInfo) 'v3 '0.1

            End If

        End If

    End Sub

    Private Sub DisplayPartImage()

        Dim currentRow As Row

        If flxCatParts.DataSource IsNot Nothing And flxCatParts.Row > 0 Then
            currentRow = flxCatParts.Rows(flxCatParts.Row)


            Dim remImagePath As String

            remImagePath = currentRow("ImgPath")

            Dim Partno As String

            Partno = currentRow("Part Number")

            Dim VFILE As StreamWriter = Nothing

            If remImagePath <> "" Then


                '0.1.2 handle imgpath with the netsuki code ie remove it
                If remImagePath.Contains("~") Then remImagePath = remImagePath.Remove(remImagePath.IndexOf("~"))

                ' Text after "/" is cut off because the part number becomes part of a file name,
                ' where "/" would act as a path separator.
                If Partno.Contains("/") Then Partno = Partno.Remove(Partno.IndexOf("/"))

                ' A page is written per part under Path and Pcn and then loaded in the browser.
                ' Rewriting it each time replaces any earlier page for that part.
                VFILE = Globals.OpenWriter(Globals.Path & Globals.Pcn & Partno & "v.html", False)

                ' With ImageProp at 0 the page blocks the browser's right-click menu.
                If Globals.ImageProp = 0 Then VFILE.WriteLine("<body oncontextmenu=" & """" & "return false" & """" & ">")
                VFILE.WriteLine("    <img src=" & """" & Globals.PicUrl & remImagePath & """" & " hspace = " & """" & "0" & """" & """" & "></font></tr></td>")

                VFILE.WriteLine("</body>")

                Globals.CloseWriter(VFILE, True)

                webPartPic.Navigate(Globals.Path & Globals.Pcn & Partno & "v.html")
            Else
                ' The browser is blanked whenever there is no image or no selected part, so an
                ' earlier part's picture never stays on screen.
                webPartPic.Navigate("about:blank")
            End If
        Else
            webPartPic.Navigate("about:blank")
        End If

    End Sub

    Private Sub flxCatParts_DataBindingComplete(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Row As C1.Win.C1FlexGrid.Row '1> declare before the loop
        For Each Row In flxCatParts.Rows 'v5 variable editted following change in torrador detail access
            'adding alt supp button during load
            'it is setting the cell image for ALL the cells in this column
            'loop through the array to add picture cells to default in the  column {4}

            If Row.Index >= flxCatParts.Rows.Fixed Then flxCatParts.SetCellImage(Row.Index, 4, My.Resources.GridPicture)
        Next
    End Sub

    Private Sub SetImageCol() 'v5 made this a global to be updated when other sec data provides a supplier not in the original cat parts query (Globals.UpdateRowWOther() )

        Dim image1 As Image

        Dim Row As C1.Win.C1FlexGrid.Row

        'clear cols before start
        flxCatParts.Cols(4).Clear(C1.Win.C1FlexGrid.ClearFlags.Style)
        flxCatParts.Cols(5).Clear(C1.Win.C1FlexGrid.ClearFlags.Style)
        flxCatParts.Cols(6).Clear(C1.Win.C1FlexGrid.ClearFlags.Style)

        For Each Row In flxCatParts.Rows 'v5 variable editted following change in torrador detail access
            ' Row 0 is the header row and gets no icon.
            If Row.Index > 0 Then 'disable for filtering

                ' A pdf document takes precedence over a plain picture in column 4. PMS sections
                ' get no pdf icon at all.
                If ReturnPDFXinfoPostionLOCAL(Row) > 0 Then
                    If Not Globals.PMSSec.Contains(CStr(Row("Sec"))) Then
                        image1 = My.Resources.GridPicture2
                        image1.Tag = "PDF"

                        flxCatParts.SetCellImage(Row.Index, flxCatParts.Cols(4).Index, image1)
                    End If
                ElseIf Row("ImgPath") <> "" Then
                    image1 = My.Resources.GridPicture
                    image1.Tag = "Standard"
                    flxCatParts.SetCellImage(Row.Index, flxCatParts.Cols(4).Index, image1)
                End If

                'test for Vavle notes

                If Not IsDBNull(Row("Note")) Then
                    If Row("Note") = "1" Then

                        image1 = My.Resources.GridPictureCol5
                        image1.Tag = "Note"
                        flxCatParts.SetCellImage(Row.Index, flxCatParts.Cols(5).Index, image1)
                    End If
                End If

                'history ticker
                If Row("v7") = "A" Then
                    If Trim(Globals.field(cmbVrm.Text, "-", 1)) <> "" Then
                        Dim ACDV As New DataView(ACDATASET.Tables("ACHistory"))

                        ACDV.RowFilter = "[Catalogue Part] ='" & Row("Part Number") & "' and Reg ='" & Trim(Globals.field(cmbVrm.Text, "-", 1)) & "'"

                        If ACDV.ToTable.Rows.Count > 0 Then
                            flxCatParts.SetCellImage(Row.Index, flxCatParts.Cols(6).Index, My.Resources.tick3)
                        End If
                    End If
                    'NOW CHECKPart history DVA table has at lest onw record with this regno for this partnumber add he tick3
                End If

            End If
        Next
    End Sub

    Private Sub flxCatParts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flxCatParts.KeyUp
        If (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Down) Then
            ' When APTickCount is above 0, GetACPart is left to tmrRefreshGrid after that many
            ' milliseconds instead of running on every arrow key release.
            If Globals.APTickCount > 0 Then
                tmrRefreshGrid.Interval = Globals.APTickCount
                tmrRefreshGrid.Start()
            Else
                GetACPart()
            End If

            KeyPressMove()

        End If

    End Sub

End Class
End Namespace
