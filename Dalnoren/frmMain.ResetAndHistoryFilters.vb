' Vehicle lookup, reset and lookup-history handling for the main form, sharing the form's
' ACDATASET tables and fields such as CurVRM, LastUsed and the history arrays. The reset path
' clears the current lookup, rebuilds the VRMHistory and VRMPartsHistory tables from the VrmAr and
' AllHist string arrays, binds a parent/child copy of them to flxLookHistory, and then calls
' SetupHistroyFilters to rebuild that grid's column filter lists. HPILineMatch tests a catalogue
' row against the looked-up vehicle, CreateSortKey turns mixed keys into numbers, and the timer
' scrolls the news line and closes the form after inactivity. With Option Compare Text, string "="
' and "<>" comparisons here ignore case.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Function HPILineMatch(ByRef dr As DataRow) As Boolean
        ' A row can only match when a VRM is entered and vehicle data is loaded. The row must then
        ' pass the valve, CC, engine-code and body tests in turn, and the first one that fails
        ' returns False.
        If cmbVrm.Text <> "" And ACDATASET.Tables("VRM").Rows.Count > 0 Then
            Dim tmp
            Dim VehRow As DataTable
            VehRow = ACDATASET.Tables("VRM")
            Dim tstval As String = ""
            Dim Dt As String
            Dt = ACDATASET.Tables("VRM").Rows(17).Item(0)
            Dim partVal As String
            Dim Fnd As Boolean = False

            tmp = field(dr.Item("Years"), "-", 1)

            If Trim(Dt) <> "" Then
                Dt = Mid(Dt, 4, 2) & "/" & Strings.Right(Dt, 2)

            End If

            ' Row 1 of the VRM table holds valves, e.g. "16V" becomes "16". It matches when it
            ' equals any "+"-separated entry in the row's Valve column, e.g. "8+16".
            tstval = VehRow.Rows(1).Item(0).ToString.ToLower.Replace("v", "")

            For Each partVal In dr.Item("Valve").ToString.Split("+")
                If tstval = partVal Then
                    Fnd = True
                End If
            Next

            If Fnd = False Then
                Return False
            End If

            Fnd = False

            ' Row 3 holds the engine size, e.g. "1598cc" becomes "1598", which is then checked
            ' against the "+"-separated CC list in the same way.
            tstval = Trim(VehRow.Rows(3).Item(0).ToString.ToLower.Replace("cc", ""))
            For Each partVal In dr.Item("CC").ToString.Split("+")
                If tstval = partVal Then
                    Fnd = True
                End If
            Next

            If Fnd = False Then
                Return False
            End If

            Fnd = False

            If EngCodeMached(dr.Item("EngCode")) = False Then
                Return False
            End If

            ' Row 15 holds the body type, and any bracketed suffix is cut off, so "HATCHBACK (5
            ' DOOR)" becomes "HATCHBACK". The part's Body must appear inside it, and a null Body
            ' rejects the row.
            tstval = UCase(VehRow.Rows(15).Item(0).ToString)
            If tstval.IndexOf("(") >= 0 Then
                tstval = tstval.Remove(tstval.IndexOf("(")).Trim
            End If

            If IsDBNull(dr.Item("Body")) = False Then
                If tstval.ToUpper.Contains(dr.Item("Body").ToString.ToUpper) Then
                Else

                    Return False

                End If
            Else
                Return False
            End If

            tmp = field(dr.Item("Years"), "-", 1)

            If tmp.Length < 5 Then
                tmp = "01/" & tmp
            End If


            Return True

        End If
        Return False
    End Function

    '#################################################################################################

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim i As Integer
        Dim j As Integer
        Dim myDataSet1 As DataSet
        Dim NewRow As DataRow

        ' DoingVrm stays True for the whole rebuild and is only cleared at the end.
        DoingVrm = True

        cmbVrm.Enabled = False

        If bwAPPrices.IsBusy Then
            ' CancelAsync only requests cancellation, so the price worker may still be running
            ' while the reset continues.
            bwAPPrices.CancelAsync()
        End If

        BtnBack()

        btnCancel.PerformClick()

        ACDATASET.Tables("Included").Rows.Clear()

        cmbVrm.Enabled = True
        cmbVrm.Focus()
        resetting = False


        LoadLastVrm(False)
        ACDATASET.Tables("VRMHistory").Rows.Clear()
        ' Each non-empty VrmAr entry is a caret-separated record, and each column is taken from a
        ' fixed position in it, e.g. position 1 for the VRM and position 22 for the year.
        For i = 0 To UBound(VrmAr)
            If VrmAr(i) <> Nothing Then
                NewRow = ACDATASET.Tables("VRMHistory").NewRow
                NewRow.Item("VRM") = field(VrmAr(i), "^", 1)
                NewRow.Item("Make") = field(VrmAr(i), "^", 2)
                NewRow.Item("Model") = field(VrmAr(i), "^", 3)
                NewRow.Item("Sub Model") = field(VrmAr(i), "^", 26)
                NewRow.Item("Engine Size") = field(VrmAr(i), "^", 5)
                NewRow.Item("Year") = field(VrmAr(i), "^", 22)
                NewRow.Item("Fuel") = Capitalise(field(VrmAr(i), "^", 4))
                NewRow.Item("Transmission") = field(VrmAr(i), "^", 6)
                NewRow.Item("Colour") = field(VrmAr(i), "^", 15)
                NewRow.Item("BHP") = field(VrmAr(i), "^", 31)
                NewRow.Item("KW") = field(VrmAr(i), "^", 32)
                NewRow.Item("Valves") = field(VrmAr(i), "^", 36)

                NewRow.Item("Exact CC") = field(VrmAr(i), "^", 25)
                NewRow.Item("DateTime") = field(VrmAr(i), "^", 41)
                NewRow.Item("Operator") = field(VrmAr(i), "^", 44)


                ' A "VRM - Model" entry is added to the drop-down only while the list holds no
                ' more than LVRM items. FindString does a case-insensitive prefix search, so
                ' entries already present are not added again.
                If cmbVrm.Items.Count <= LVRM And cmbVrm.FindString(NewRow.Item("VRM") & " - " & NewRow.Item("Model")) < 0 Then
                    cmbVrm.Items.Add(NewRow.Item("VRM") & " - " & NewRow.Item("Model"))
                End If

                ACDATASET.Tables("VRMHistory").Rows.Add(NewRow)
            End If
        Next

        WriteAClog("GetVRMPartsHistory - Start")

        ACDATASET.Tables("VRMPartsHistory").Rows.Clear()


        Dim vrmx As String
        ' Each AllHist entry holds the VRM in its first "¦" field and one parts-lookup record in
        ' each later field. Entries whose VRM has no VRMHistory row are skipped, and single quotes
        ' are doubled so the Select expression stays valid.
        For i = 0 To UBound(AllHist)
            vrmx = Trim(field(AllHist(i), "¦", 1))
            Dim row = ACDATASET.Tables("VRMHistory").Select("VRM = '" & Replace(vrmx, "'", "''") & "'").FirstOrDefault
            If Not row Is Nothing Then
                For j = 2 To field_max(AllHist(i), "¦") + 1
                    If Trim(field(AllHist(i), "¦", j)) <> String.Empty Then
                        NewRow = ACDATASET.Tables("VRMPartsHistory").NewRow
                        NewRow.Item("VRM") = row.Item("VRM")
                        ' The parts record is "~"-separated in this order: product group, sub
                        ' group, PC name, operator, time, date, product codes and product
                        ' description.
                        NewRow.Item("ProdGrp") = field(field(AllHist(i), "¦", j), "~", 1)
                        NewRow.Item("SubGrp") = field(field(AllHist(i), "¦", j), "~", 2)
                        NewRow.Item("PC Name") = field(field(AllHist(i), "¦", j), "~", 3)
                        NewRow.Item("Operator") = field(field(AllHist(i), "¦", j), "~", 4)
                        NewRow.Item("Time") = field(field(AllHist(i), "¦", j), "~", 5)
                        NewRow.Item("Date") = field(field(AllHist(i), "¦", j), "~", 6)

                        ' When there are no product codes the row is flagged "N" and both product
                        ' columns get "N/A". When there are codes but no description, only the
                        ' description becomes "N/A".
                        If field(field(AllHist(i), "¦", j), "~", 7) <> String.Empty Then
                            NewRow.Item("Product Items") = "Y"
                            NewRow.Item("ProdCodes") = field(field(AllHist(i), "¦", j), "~", 7)

                            If field(field(AllHist(i), "¦", j), "~", 8) <> String.Empty Then
                                NewRow.Item("ProdDesc") = field(field(AllHist(i), "¦", j), "~", 8)
                            Else

                                NewRow.Item("ProdDesc") = "N/A"

                            End If
                        Else
                            NewRow.Item("Product Items") = "N"
                            NewRow.Item("ProdCodes") = "N/A"
                            NewRow.Item("ProdDesc") = "N/A"
                        End If

                        ACDATASET.Tables("VRMPartsHistory").Rows.Add(NewRow)
                    End If
                Next
            End If
        Next

        WriteAClog("GetVRMPartsHistory - End")

        WriteAClog("BindVRMHistoryGrid - Start")

        myDataSet1 = New DataSet

        ' The grid is unbound before the new DataSet is built, so a reset with no history leaves
        ' it empty.
        flxLookHistory.DataSource = Nothing

        If ACDATASET.Tables("VRMHistory").Rows.Count > 0 Then
            ' The grid is bound to copies in a separate DataSet, so the VRM_Parts relation shows
            ' each VRM's parts lookups as child rows. Adding the relation needs every child VRM to
            ' have a parent, which the filter in the parts loop ensures.
            myDataSet1.Tables.Add(ACDATASET.Tables("VRMHistory").Copy)
            myDataSet1.Tables.Add(ACDATASET.Tables("VRMPartsHistory").Copy)
            myDataSet1.Relations.Add("VRM_Parts", myDataSet1.Tables("VRMHistory").Columns("VRM"), myDataSet1.Tables("VRMPartsHistory").Columns("VRM"))
            myDataSet1.Tables("VRMPartsHistory").ExtendedProperties.Add("ShowColumns", New String() {"VRM", "ProdGrp, Product Group", "SubGrp, Sub Group", "PC Name", "Operator", "Time", "Date"})
            flxLookHistory.SetDataBinding(myDataSet1, "VRMHistory")

            flxLookHistory.Cols.Item("DateTime").Visible = False


        End If

        WriteAClog("BindVRMHistoryGrid - End")

        pnlCatParts.Visible = False
        pnlCatParts.SendToBack()

        RedDatesHidden = False

        SetupHistroyFilters()

        ' A VRM held in VrmResetVal becomes the current VRM once and is then cleared, so later
        ' resets do not restore it again.
        If VrmResetVal <> "" Then
            CurVRM = VrmResetVal
            VrmResetVal = ""
        End If

        ACDATASET.Tables("AdHocCols").Rows.Clear()

        DoingVrm = False

        pnlCatNote.Visible = False

        CheckedList.Clear()
        chkCount = 0

    End Sub

    Private Sub lstSubGrp_Click(sender As System.Object, e As System.EventArgs) Handles lstSubGrp.Click
        ' Sub-group clicks only add to the multi-selection list when OneClick is non-zero.
        If OneClick <> 0 Then
            AddtoMultiList()
        End If
    End Sub

    Private Sub cmdShowCatNote_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdShowCatNote.Click
        Try
            ' The notes dialog opens only when a part row is selected. The vehicle is passed as
            ' make, model, sub model, engine and year joined by carets.
            If partRow > 0 Then
                frmCatNotes.PartRow = partRow
                frmCatNotes.xVehDetails = ddCarList.Text & "^" & lstSelMod.Text & "^" & lstSelSmod.Text & "^" & lstSelEng.Text & "^" & lstSelYear.Text
                frmCatNotes.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ShowPrefOnes()
        Dim PrefFilt As CustomFilter
        Dim catView As DataView
        Dim sortTable As DataTable
        Dim sortRow As DataRow

        PrefFilt = flxCatParts.Cols("PrefOrder").Filter

        ' Populate filter with values above 1.0 i.e all diagrams and prefered empties
        catView = New DataView(ACDATASET.Tables("CatParts"))
        ' Only distinct Sort/PrefOrder pairs are read. The PrefOrder value of each pair whose Sort
        ' lies from 1 to 1.99 is added to the column's filter, and the filter is then reassigned
        ' and applied.
        sortTable = catView.ToTable(True, "Sort", "PrefOrder")

        For Each sortRow In sortTable.Rows
            If sortRow(0) >= 1 And sortRow(0) <= 1.99 Then
                PrefFilt.Filtered.Add(sortRow(1))
            End If
        Next

        flxCatParts.Cols("PrefOrder").Filter = PrefFilt
        flxCatParts.ApplyFilters()

    End Sub

    Private Sub btnLegend_Click(sender As System.Object, e As System.EventArgs) Handles btnLegend.Click
        frmLegend.ShowDialog()

    End Sub

    ''' <summary>
    ''' Digits are kept as the integer part and each other character becomes a two-digit fraction
    ''' code: its lower-case character code minus 64. For example "12a" gives 97-64=33, so the
    ''' result is 12.33, and "5aa" gives 5.3333. An empty key returns 0.
    ''' </summary>
    Private Function CreateSortKey(ByRef key As String) As Double
        Try
            Dim tmpVal As Double = 0
            Dim EmpVal As String = ""
            Dim tmpKey As String = key
            Select Case tmpKey
                Case ""
                Case Else
                    For Each ch As Char In key.ToCharArray
                        If Not IsNumeric(ch) Then
                            EmpVal = EmpVal & (Asc(ch.ToString.ToLower) - 64).ToString("00")
                            tmpKey = tmpKey.Replace(ch, "")
                        End If
                    Next

                    ' If the combined text will not parse, only the digits are parsed. An
                    ' exception from that parse, or from anywhere else in the method, returns 0.
                    If Double.TryParse(tmpKey & "." & EmpVal, tmpVal) = False Then
                        tmpVal = Double.Parse(tmpKey)
                    End If
            End Select

            Return tmpVal

        Catch ex As Exception
            Return 0
        End Try

    End Function


    Private Sub Timer5_Tick(sender As System.Object, e As System.EventArgs) Handles Timer5.Tick
        ' When CtrMsgS is 1 the label text is rotated one character left, so "ABC" becomes "BCA".
        ' Otherwise the next message from msgLstRSS is shown, and the index wraps to 0 after the
        ' last one.
        If CtrMsgS = 1 Then
            TmpMsg = lblRSS.Text
            TmpMsg = Mid(TmpMsg, 2, Len(TmpMsg)) & Strings.Left(TmpMsg, 1)
            lblRSS.Text = TmpMsg
        Else
            If msgLstRSS.Count > 0 Then
                msgCntRSS += 1
                If msgCntRSS = msgLstRSS.Count Then msgCntRSS = 0
                lblRSS.Text = msgLstRSS(msgCntRSS)
            End If
        End If

        ' LastUsed is refreshed by mouse movement, and the form is disposed once three or more
        ' hours have passed since then.
        If Trim(LastUsed) <> String.Empty Then
            If DateDiff("h", LastUsed, Now) >= 3 Then
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub btnProdSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnProdSearch.Click
        frmProdSearch.Show()
        frmProdSearch.BringToFront()
    End Sub

    Public Sub SetupHistroyFilters()
        Dim FilterList As String
        Dim HGview As DataView
        Try
            WriteAClog("SetupHistroyFilters - Start")

            FilterList = ""

            ' Active column filters are turned into a Select expression such as "[Make] in
            ' ('FORD','VW') AND [Fuel] in ('Diesel')". The trailing comma is trimmed after each
            ' list, and the final " AND " is trimmed after the loop.
            For Each Fcol As Column In flxLookHistory.Cols
                Dim Proc As CustomFilterVrm
                If Fcol.Filter.IsActive Then
                    Proc = Fcol.Filter
                    FilterList = FilterList & "[" & Proc.ColName & "] in ("
                    For Each vrm As String In Proc.Filtered
                        FilterList = FilterList & "'" & Replace(vrm, "'", "''") & "',"
                    Next
                    FilterList = FilterList.Remove(FilterList.LastIndexOf(","))
                    FilterList = FilterList & ") AND "
                End If
            Next

            If FilterList <> "" Then
                FilterList = FilterList.Remove(FilterList.LastIndexOf("AND") - 1)
            End If


            Dim aFilter As DataTable
            Dim DtRows As DataRow()
            Dim row As DataRow
            Dim aView

            ' Only rows that pass the active filters are copied into a clone table. The value
            ' lists built next therefore show only values that still occur under the other
            ' filters.
            If FilterList <> "" Then
                aFilter = ACDATASET.Tables("VRMHistory").Clone
                DtRows = ACDATASET.Tables("VRMHistory").Select(FilterList)
                For Each dtRow In DtRows
                    aFilter.ImportRow(dtRow)
                Next
                HGview = New DataView(aFilter)
            Else
                HGview = New DataView(ACDATASET.Tables("VRMHistory"))
            End If


            For Each fCtrl As Column In flxLookHistory.Cols

                ' Active filters keep their current filter object. Every other named column that
                ' exists in the table gets a new CustomFilterVrm holding that column's distinct
                ' non-empty, non-null values.
                If fCtrl.Name <> "" And fCtrl.Filter.IsActive = False Then

                    If HGview.Table.Columns.Contains(fCtrl.Name) = True Then
                        ' RowFilter is reassigned for each column instead of combined, so each
                        ' column's blank test applies on its own.
                        HGview.RowFilter = "[" & fCtrl.Name & "] <> ''"

                        aView = HGview.ToTable(True, fCtrl.Name)

                        Dim NewProc As New CustomFilterVrm
                        NewProc.ColName = fCtrl.Name

                        For Each row In aView.Rows
                            If IsDBNull(row.Item(fCtrl.Name)) = False Then
                                NewProc.FilterValues.Add(row.Item(fCtrl.Name))
                            End If
                        Next

                        flxLookHistory.Cols(fCtrl.Name).Filter = NewProc
                    End If
                End If

            Next

            flxLookHistory.ApplyFilters()

            WriteAClog("SetupHistroyFilters - End")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub lblMrkSeries_MouseHover(sender As Object, e As System.EventArgs) Handles lblMrkSeries.MouseHover
        ' The tooltip repeats the label text, which may be cut off on screen. An empty label
        ' clears the tooltip.
        If lblMrkSeries.Text <> "" Then
            C1SuperTooltip1.SetToolTip(lblMrkSeries, lblMrkSeries.Text)
        Else
            C1SuperTooltip1.SetToolTip(lblMrkSeries, "")

        End If

    End Sub

    Private Sub frmMain_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, C1Sizer1.MouseMove
        LastUsed = Now
    End Sub

    Private Sub cmbVrm_DropDown(sender As Object, e As System.EventArgs) Handles cmbVrm.DropDown
        ' The saved VRM list is reloaded each time the drop-down opens.
        LoadLastVrm(False)
    End Sub

    Private Sub RebindVRMHistGrid()
        Console.WriteLine("RebindVRMHistGrid - start")
        ' The steps run in this order: load the saved VRMs, then the history, then the parts
        ' history, before binding. The grid is bound in the operator layout when rbOperator is
        ' checked, and in the standard layout otherwise.
        LoadLastVrm(False)
        LoadVRMHistory(True)
        GetVRMPartsHistory()

        If rbOperator.Checked Then
            BindOperatorVRMHistory()
        Else
            BindVRMHistoryGrid()
        End If
        Console.WriteLine("RebindVRMHistGrid - end")
    End Sub

End Class
End Namespace
