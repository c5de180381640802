' Loads catalogue parts into a comparison grid, shows details for the chosen part and looks up a
' section code remotely for a typed part number. FillGrid copies the non-header rows of
' frmMain.flxCatParts into the eight-column FullPrt array, sorts it back into catalogue order and
' binds it to GrdComp. While it does so, GrdComp.Tag is set so the row-change handler does not
' post. cmdUse_Click reads the selected FullPrt row back, joins xinfo1 to xinfo20 of the source
' catalogue row with carets and hands that string to PopProdInfo. PopProdInfo labels each value
' from the SuppInfo row that matches Sec. GetExSec sets Sec, dt and CurImg from the server reply,
' so these fields and FullPrt are shared state across the methods.
Option Compare Text

Imports System.Xml

Namespace Dalnoren
Partial Public Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Copies the part number, image path and section of the selected comparison row into
    ''' txtExhaust, CurImg and Sec, then rebuilds the detail grid from the matching catalogue row.
    ''' It ends by running the compare and display actions in that order.
    ''' </summary>
    Private Sub cmdUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim Dets As String = String.Empty
            Dim myrow As C1.Win.C1FlexGrid.Row
            Dim lngRw As Integer
            txtExhaust.Text = FullPrt(GetRow(GrdComp), 3)
            CurImg = FullPrt(GetRow(GrdComp), 6)
            Sec = FullPrt(GetRow(GrdComp), 5)

            ' Both arrays are reset to zero rows, so UpperBound(1) is -1 and the check further
            ' down only refreshes GrdPrtInfo if Esupp1 has rows again by that point.
            Esupp1.Clear()
            Esupp1.ReDim(-1, -1, 0, 0)
            Esupp2.Clear()
            Esupp2.ReDim(-1, -1, 0, 0)
            ' Column 7 of FullPrt holds the catalogue row that each grid row came from.
            lngRw = CInt(FullPrt(GetRow(GrdComp), 7))
            myrow = frmMain.flxCatParts.Rows(lngRw)
            ' lngRw is reused as the counter once the source row is fetched. Every one of the 20
            ' values gets a trailing caret, even when empty (for example "A^^B^..."), so field
            ' position n always matches SuppInfo column n in PopProdInfo.
            For lngRw = 1 To 20
                Dets = Dets & myrow("xinfo" & lngRw) & "^"
            Next lngRw
            Call PopProdInfo(GrdPrtInfo, Dets)
            If Not Esupp1.UpperBound(1) < 0 Then
                UpdateTdbGrid(GrdPrtInfo, Esupp1)
            End If

            cmdComp.PerformClick()
            cmdDisplay.PerformClick()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Highlighting applies only under codes FPST2 and FPST3. A data row is highlighted when its
    ''' ApartGrd Primary cell is "Y" or when it is the current row. Fixed rows give a negative
    ''' lngRow and keep their default style.
    ''' </summary>
    Private Sub tdbAPartInfo_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles tdbAPartInfo.OwnerDrawCell
        Try
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                Dim lngRow As Integer
                lngRow = e.Row - Me.tdbAPartInfo.Rows.Fixed
                If lngRow >= 0 Then
                    If UCase(ApartGrd(lngRow, GetAPartCol(frmExhaust.APartCols.Primary))) = "Y" Or e.Row = tdbAPartInfo.Row Then
                        e.Style = tdbAPartInfo.Styles("Highlighted")
                    Else
                        e.Style = tdbAPartInfo.Styles("NotHighlighted")
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Unchanged text is left alone. Non-numeric text is refused, and the editor is put back to the
    ''' stored value. Numeric text is written to the InStock column of ApartGrd at the current data
    ''' row.
    ''' </summary>
    Private Sub tdbAPartInfo_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles tdbAPartInfo.ValidateEdit
        Try
            Dim newtext As String
            Dim oldtext As String
            Dim myrow As Integer

            newtext = Me.tdbAPartInfo.Editor.Text
            oldtext = ApartGrd(GetRow(Me.tdbAPartInfo), e.Col)
            If oldtext <> newtext Then
                If Not IsNumeric(newtext) Then
                    MsgBox("Invalid Entry", , Nothing)
                    e.Cancel = True
                    Me.tdbAPartInfo.Editor.Text = oldtext
                    Me.tdbAPartInfo.FinishEditing()
                Else
                    myrow = GetRow(Me.tdbAPartInfo)
                    ApartGrd(myrow, GetAPartCol(frmExhaust.APartCols.InStock)) = newtext
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Clicking the header row while costs are shown swaps which of columns 6 and 7 is visible, so
    ''' after each click exactly one of the two is shown.
    ''' </summary>
    Private Sub tdbAPartInfo_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbAPartInfo.MouseClick
        Try
            If Not ShwCost Then Exit Sub
            If tdbAPartInfo.MouseRow <> 0 Then Exit Sub
            If tdbAPartInfo.Cols(6).Visible Then
                tdbAPartInfo.Cols(6).Visible = False
                tdbAPartInfo.Cols(7).Visible = True
            Else
                tdbAPartInfo.Cols(6).Visible = True
                tdbAPartInfo.Cols(7).Visible = False
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Each listed button's neighbour at the next index in ToolStrip1 takes on the button's
    ''' visibility. If the sender were the last item, Items(myID + 1) would throw and the error
    ''' would go to E7000.
    ''' </summary>
    Private Sub ToolStripButtons_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    cmdDisplay.VisibleChanged, cmdComp.VisibleChanged, cmdStockMB.VisibleChanged, cmdFback.VisibleChanged, _
    cmdEmail.VisibleChanged, cmdQuit.VisibleChanged, cmdXref.VisibleChanged
        Try
            Dim myID As Integer
            myID = ToolStrip1.Items.IndexOf(sender)
            ToolStrip1.Items(myID + 1).Visible = ToolStrip1.Items(myID).Visible
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtExhaust_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExhaust.Enter
        Try
            Me.txtExhaust.BackColor = Tab_On
            Me.txtExhaust.SelectAll()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtExhaust_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExhaust.KeyPress
        Try
            ' Character 13 (Return) has its key character replaced, so the keystroke is not used
            ' as text, and the display action runs instead.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                cmdDisplay.PerformClick()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtExhaust_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExhaust.Leave
        Try
            Me.txtExhaust.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' doPost is true only when the row changes. Moving between columns within the same row does
    ''' not repost.
    ''' </summary>
    Private Sub GrdComp_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles GrdComp.BeforeRowColChange
        Try
            If e.NewRange.r1 = e.OldRange.r1 Then
                doPost = False
            Else
                doPost = True
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub GrdComp_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdComp.RowColChange
        ' A non-empty Tag, set by FillGrid while the grid is rebound, suppresses the post.
        If GrdComp.Tag = String.Empty Then
            If doPost Then
                Call grdComp_PostEvent(1)
            End If
        End If
    End Sub
    Private Sub GrdExh_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdExh.RowColChange
        Call GrdExh_PostEvent(1)
    End Sub
    Private Sub grid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrdComp.MouseMove, GrdPrtInfo.MouseMove, _
    tdbAPartInfo.MouseMove, GrdExh.MouseMove
    End Sub
    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown, WebBrowser2.PreviewKeyDown
        ' Keys from both browsers go to ProcessKeys. Setting IsInputKey lets the browser receive
        ' keys the form would otherwise use for navigation.
        ProcessKeys(e.KeyCode, False)
        e.IsInputKey = True
    End Sub
    ''' <summary>
    ''' Builds FullPrt from the catalogue grid and binds it to GrdComp, keeping the row-change post
    ''' switched off until binding and the initial row selection are complete.
    ''' </summary>
    Private Sub FillGrid()
        Dim lngrow As Integer
        Dim myrow As C1.Win.C1FlexGrid.Row
        Try
            lngrow = 0
            FullPrt.Clear()
            If FiltArray Then
                ' The array is first sized for every catalogue row and trimmed after filling.
                FullPrt.ReDim(0, frmMain.flxCatParts.Rows.Count - 1, 0, 7)
            Else
                FullPrt.ReDim(0, frmMain.flxCatParts.Rows.Count - 1, 0, 7)
            End If

            For Each myrow In frmMain.flxCatParts.Rows
                ' Rows whose Model Details cell reads "Model Details" are skipped; under Option
                ' Compare Text this match ignores case.
                If myrow("Model Details") <> "Model Details" Then
                    FullPrt(lngrow, 0) = myrow("Model Details")
                    FullPrt(lngrow, 1) = myrow("Years")
                    FullPrt(lngrow, 2) = myrow("Description")
                    FullPrt(lngrow, 3) = myrow("Part Number")
                    FullPrt(lngrow, 4) = myrow("Supplier")
                    FullPrt(lngrow, 5) = myrow("Sec")
                    FullPrt(lngrow, 6) = myrow("ImgPath")
                    ' The source index is zero-padded to the digit count of the row total so that
                    ' the string sort matches numeric order. With 250 rows, row 7 becomes "007"
                    ' and sorts before "120", whereas an unpadded "7" would sort after it.
                    FullPrt(lngrow, 7) = myrow.Index.ToString().PadLeft(frmMain.flxCatParts.Rows.Count.ToString().Length, "0"c)
                    lngrow += 1
                End If
            Next
            ' Trims the array to the rows actually filled. With no rows, the upper bound becomes
            ' -1 and the binding block below is skipped.
            FullPrt.ReDim(0, lngrow - 1, 0, 7)

            If FullPrt.UpperBound(1) >= 0 Then
                FullPrt.QuickSort(FullPrt.LowerBound(1), FullPrt.UpperBound(1), 7, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                ' Tag blocks GrdComp_RowColChange while rebinding and setting Row. The Finally
                ' block clears it if an exception leaves it set.
                GrdComp.Tag = "donotpost"
                UpdateTdbGrid(GrdComp, FullPrt)
                GrdComp.Row = 1
                GrdComp.Tag = String.Empty
            End If
            txtExsys1.Text = String.Empty
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            If GrdComp.Tag <> String.Empty Then
                GrdComp.Tag = String.Empty
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Asks the server for the section of the part typed in txtExhaust, using UPMSURL for UPART
    ''' codes when RunPrileriaOwnData is set and MainUrl otherwise. Each AC element's text is split
    ''' on "~" into section, dt and image, and with several elements the last one wins. On a failed
    ''' request, VRMErr receives the status and Sec stays empty.
    ''' </summary>
    Private Sub GetExSec()

        Try
            Call WriteAClog(" Get exhaust sec start   - " & Microsoft.VisualBasic.DateAndTime.Timer)
            If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData Then
                XmlUrl = UPMSURL & "GetExhaust?Prt=" & Uri.EscapeDataString(txtExhaust.Text)
            Else
                XmlUrl = MainUrl & "GetExhaust?Prt=" & Uri.EscapeDataString(txtExhaust.Text)
            End If
            ' Clearing Sec and dt first means a reply without AC elements leaves them empty rather
            ' than holding the previous part's values.
            dt = String.Empty
            Sec = String.Empty
            Dim _xmlDoc As XmlDocument = New XmlDocument()

            Dim xnodes As XmlNodeList
            Dim i As Integer
            Dim Status As String = String.Empty
            If GetRemoteXML(XmlUrl, _xmlDoc, Status, 0) Then
                If _xmlDoc.GetElementsByTagName("AC").Count > 0 Then
                    xnodes = _xmlDoc.GetElementsByTagName("AC")
                    For i = 0 To xnodes.Count - 1
                        Sec = field(xnodes.Item(i).InnerText, "~", 1)
                        dt = field(xnodes.Item(i).InnerText, "~", 2)
                        CurImg = field(xnodes.Item(i).InnerText, "~", 3)
                    Next
                End If
            Else
                VRMErr = "Parse error = " & Status
            End If

            _xmlDoc = Nothing
            Call WriteAClog(" txtprtfly end   - " & Microsoft.VisualBasic.DateAndTime.Timer)
            ' For these three sections the image name is reduced to a bare .gif file name. For
            ' example "BOS/abc" becomes "BOS/abc.gif", then, because it contains "BOS", its second
            ' "/" field "abc.gif". A value with a backslash such as "x\y" keeps only "y.gif".
            If UCase(Sec) = "BOS" Or UCase(Sec) = "TIO" Or UCase(Sec) = "GXE" Then
                If InStr(UCase(CurImg), ".GIF") = 0 Then CurImg = CurImg & ".gif"
                If InStr(CurImg, "\") > 0 Then CurImg = field(CurImg, "\", 2)
                If InStr(CurImg, Sec) > 0 Then CurImg = field(CurImg, "/", 2)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Finds Sec in column 0 of SuppInfo; if there is no match, nothing is bound. Each non-empty
    ''' caret field n is paired with the label SuppInfo(row, n), and two label/value pairs fill each
    ''' table row. With fields 1 and 3 set, one row reads label1, value1, label3, value3. The "col"
    ''' names resolve to "Col" columns because DataTable column lookup ignores case when there is no
    ''' exact match.
    ''' </summary>
    Private Sub PopProdInfo(ByVal grid As SYBEMEXFlexGrid, ByVal Dets As String)
        Dim newdr As System.Data.DataRow
        Dim dt As System.Data.DataTable
        Dim sfld, qual As String
        Dim nsecrow As Integer
        Dim FldVal As String
        Dim noflds As Integer
        Dim lngcol As Integer
        Dim lngtcol As Integer

        Try
            dt = New Data.DataTable
            With dt
                .Columns.Add(New Data.DataColumn("Col1", Type.GetType("System.String")))
                .Columns.Add(New Data.DataColumn("Col2", Type.GetType("System.String")))
                .Columns.Add(New Data.DataColumn("Col3", Type.GetType("System.String")))
                .Columns.Add(New Data.DataColumn("Col4", Type.GetType("System.String")))
            End With
            lngtcol = 1
            nsecrow = -1
            qual = String.Empty
            newdr = dt.NewRow
            nsecrow = SuppInfo.Find(0, 0, Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)

            If nsecrow >= 0 Then
                sfld = "^"
                noflds = field_max(Dets, sfld)
                For lngcol = 1 To noflds
                    If Trim(field(Dets, "^", lngcol)) <> String.Empty Then
                        FldVal = field(Dets, "^", lngcol)
                        sfld = SuppInfo(nsecrow, lngcol)
                        newdr(("col" & lngtcol)) = sfld
                        newdr(("col" & lngtcol + 1)) = FldVal
                        lngtcol = lngtcol + 2
                        ' Once both pairs are filled the row is added and a fresh one started, so
                        ' lngtcol cycles 1, 3, 1.
                        If lngtcol > 4 Then
                            lngtcol = 1
                            dt.Rows.Add(newdr)
                            newdr = dt.NewRow
                        End If
                    End If
                Next
                ' A half-filled last row is added only if its first cell was set. Pairs always
                ' fill Col1 first, so a DBNull first cell means the row is unused.
                If Not IsDBNull(newdr(0)) Then
                    dt.Rows.Add(newdr)
                End If
                grid.DataSource = dt
                ' Columns 0 and 2 hold the labels. Word wrap and row autosizing let long values
                ' show in full.
                grid.Cols(0).Style = Me.FontBoldStyle
                grid.Cols(2).Style = Me.FontBoldStyle
                grid.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Normal).WordWrap = True
                grid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
                grid.AutoSizeRows()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
End Class
End Namespace
