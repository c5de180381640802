' Reacts when the user filters the catalogue parts grid or leaves the registration box. After a
' filter it splits the grid's rows into visible and hidden copies of the CatParts table. It moves
' the selection to the first visible row and rebuilds each unused column filter's value list from
' the visible rows. It may reset filters and re-run them, and it passes newly chosen non-preferred
' suppliers to DisplayDetsNew2015. The applyFilter and settingupFilters fields decide whether a
' call does that full work or only refreshes the value lists. On leaving the registration box, a
' changed entry is looked up through the configured VRM supplier, with one retry on a backup
' address. Option Compare Text makes every = and <> string test below case-insensitive.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    Private Sub flxCatParts_AfterFilter_1(sender As Object, e As EventArgs) Handles flxCatParts.AfterFilter

        Dim dr As DataRow

        Dim OversizeCount = 0
        ' Clone copies only the schema, so both tables start empty and accept rows imported from
        ' the grid.
        Dim dtVisible As DataTable = ACDATASET.Tables("CatParts").Clone()
        Dim dtInvisible As DataTable = ACDATASET.Tables("CatParts").Clone()
        Dim dvAllParts As DataView = New DataView(ACDATASET.Tables("CatParts"))

        Dim secList As String = ""
        Dim tempSupplier As String = ""
        Dim counter As Integer = 0
        For Each r As Row In flxCatParts.Rows
            ' Index 0 is the header row and has no DataRowView behind it, so it is skipped.
            If r.Index > 0 And r.IsVisible Then
                dtVisible.ImportRow(DirectCast(r.DataSource, DataRowView).Row)
            ElseIf r.Index > 0 Then
                dtInvisible.ImportRow(DirectCast(r.DataSource, DataRowView).Row)
            End If
        Next


        Dim dvVisible As DataView = New DataView(dtVisible)
        Dim dvInvisible As DataView = New DataView(dtInvisible)

        ' The distinct Sec values of the hidden rows become a SQL-style list, e.g. A and B give
        ' "'A','B',", and then after the next steps "('A','B')".
        For Each secRow As DataRow In dvInvisible.ToTable(True, "Sec").Rows
            secList &= "'" & secRow(0) & "',"

        Next
        If secList <> "" Then
            secList = secList.Insert(0, "(")
            secList = secList.Remove(secList.Length - 1)
            secList += ")"
        End If
        ' The full pass runs only when neither the filter setup nor a re-apply is in progress.
        ' Otherwise the Else branch only refreshes the value lists.
        If Not settingupFilters And Not applyFilter Then
            If flxCatParts.Rows.Count > 1 Then
                For Each r As Row In flxCatParts.Rows
                    If r.Index > 0 AndAlso r.IsVisible Then
                        ' Only the first visible row is selected, and the detail panels below are
                        ' refreshed for it in this order.
                        flxCatParts.Row = r.Index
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
                        Exit For
                    End If
                Next
                ' When the filter hid every row, all filters are reset except Supplier. Supplier
                ' is kept, and a re-apply is flagged, only if the colIndex column's BrandFilterV2
                ' has chosen entries.
                If dtVisible.Rows.Count = 0 Then
                    If flxCatParts.Cols(colIndex).Filter.GetType Is GetType(BrandFilterV2) Then
                        OversizeCount = CType(flxCatParts.Cols(colIndex).Filter, BrandFilterV2).Filtered.Count
                    End If
                    For Each c As Column In flxCatParts.Cols
                        If c.Name = "Supplier" And OversizeCount > 0 Then
                            applyFilter = True
                        Else

                            c.Filter.Reset()
                        End If

                    Next
                    ' dvVisible is a view over dtVisible, so rows imported here are also seen by
                    ' the list rebuild below.
                    For Each r As Row In flxCatParts.Rows
                        If r.Index > 0 And r.IsVisible Then
                            dtVisible.ImportRow(DirectCast(r.DataSource, DataRowView).Row)
                        End If
                    Next
                End If
                For Each c As Column In flxCatParts.Cols
                    If c.Name <> "Sort" Then
                        ' Each named column without an active filter gets its choice list rebuilt
                        ' from the values in the visible rows.
                        If c.Name <> "Supplier" And c.Name <> "" And Not c.Filter.IsActive Then

                            If dvVisible.Table.Columns.Contains(c.Name) Then
                                ' RowFilter is replaced on each column, so only the current
                                ' column's empty strings are dropped. DBNull values are skipped in
                                ' the loop below.
                                dvVisible.RowFilter = "[" & c.Name & "] <> ''"

                                Dim values As Object = dvVisible.ToTable(True, c.Name)
                                Dim filter As CustomFilter = c.Filter
                                filter.FilterValues.Clear()
                                filter.ColName = c.Name
                                For Each d As DataRow In values.Rows
                                    If Not IsDBNull(d.Item(c.Name)) Then
                                        filter.FilterValues.Add(d.Item(c.Name))
                                    End If
                                Next
                                flxCatParts.Cols.Item(c.Name).Filter = filter
                            End If
                        ElseIf c.Name = "Supplier" And c.Filter.IsActive Then
                            For Each i As String In CType(c.Filter, BrandFilterV2).Filtered
                                If secList <> "" Then
                                    ' Doubling single quotes keeps a supplier name such as O'Neil
                                    ' valid inside the Select expression.
                                    dr = dtVisible.Select("Supplier = '" & Replace(i, "'", "''") & "' and sec in " & secList).FirstOrDefault()
                                Else
                                    dr = dtVisible.Select("Supplier = '" & Replace(i, "'", "''") & "'").FirstOrDefault()
                                End If
                                If dr Is Nothing Then

                                    dr = dtInvisible.Select("Supplier = '" & Replace(i, "'", "''") & "'").FirstOrDefault()
                                    If Not dr Is Nothing Then
                                        flxCatParts.Cols("PrefOrder").Filter.Reset()
                                        applyFilter = True
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
                If flxCatParts.Cols("Supplier").Filter.GetType Is GetType(BrandFilterV2) Then
                    Dim t1Filter As BrandFilterV2 = flxCatParts.Cols("Supplier").Filter
                    ' counter follows the position of s1, so NonePreff1Suppliers(counter) is the
                    ' entry being tested. The Done list stops one entry from being sent twice,
                    ' across calls as well.
                    For Each s As String In t1Filter.Filtered
                        counter = 0
                        For Each s1 As String In NonePreff1Suppliers
                            If s1.Contains(s) And NonePreff1SuppliersDone.Contains(s1) = False Then
                                TempSupplier &= field(NonePreff1Suppliers(counter), "^", 3) & ","
                                NonePreff1SuppliersDone.Add(NonePreff1Suppliers(counter))
                            End If
                            counter += 1
                        Next
                    Next
                    If Not TempSupplier = "" Then

                        ' With Option Compare Text, the upper-cased text still equals "(Unknown)".
                        ' Leaving here also skips HideRedDates at the end.
                        If lstSelEng.Text.ToUpper = "(Unknown)" Then
                            MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        ' Drops the trailing comma, so "X,Y," becomes "X,Y" before it is handed
                        ' over through OtherSec.
                        TempSupplier = TempSupplier.Remove(TempSupplier.Length - 1)
                        OtherSec = TempSupplier
                        DisplayDetsNew2015()
                    End If

                    flxCatParts.Cols("Supplier").Filter = t1Filter

                End If
                ' A single ApplyFilters call covers every case above that set the flag.
                If applyFilter Then
                    flxCatParts.ApplyFilters()
                End If
            Else
                ' With only the header row left, only the supplier hand-off runs. The flag set
                ' here is not acted on in this call, so the next AfterFilter takes the
                ' refresh-only branch.
                If flxCatParts.Cols("Supplier").Filter.GetType Is GetType(BrandFilterV2) Then
                    Dim t1Filter As BrandFilterV2 = flxCatParts.Cols("Supplier").Filter
                    For Each s As String In t1Filter.Filtered
                        counter = 0
                        For Each s1 As String In NonePreff1Suppliers
                            If s1.Contains(s) And NonePreff1SuppliersDone.Contains(s1) = False Then
                                TempSupplier &= field(NonePreff1Suppliers(counter), "^", 3) & ","
                                NonePreff1SuppliersDone.Add(NonePreff1Suppliers(counter))
                            End If
                            counter += 1
                        Next
                    Next
                    If Not TempSupplier = "" Then
                        If lstSelEng.Text.ToUpper = "(Unknown)" Then
                            MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        TempSupplier = TempSupplier.Remove(TempSupplier.Length - 1)
                        OtherSec = TempSupplier
                        DisplayDetsNew2015()
                        applyFilter = True
                    End If

                    flxCatParts.Cols("Supplier").Filter = t1Filter
                End If

            End If
        Else
            ' The flag stays True while the lists are rebuilt and ends False, so the next
            ' AfterFilter after this refresh takes the full path again.
            applyFilter = True
            For Each c As Column In flxCatParts.Cols
                ' Only columns that hold a CustomFilter are rebuilt here, unlike the list rebuild
                ' in the full pass.
                If c.Filter.GetType() Is GetType(CustomFilter) AndAlso (c.Name <> "Supplier" And c.Name <> "" And Not c.Filter.IsActive) Then
                    If dvVisible.Table.Columns.Contains(c.Name) Then
                        dvVisible.RowFilter = "[" & c.Name & "] <> ''"

                        Dim values As Object = dvVisible.ToTable(True, c.Name)
                        Dim filter As CustomFilter = c.Filter
                        filter.FilterValues.Clear()
                        filter.ColName = c.Name
                        For Each d As DataRow In values.Rows
                            If Not IsDBNull(d.Item(c.Name)) Then
                                filter.FilterValues.Add(d.Item(c.Name))
                            End If
                        Next
                        flxCatParts.Cols.Item(c.Name).Filter = filter
                    End If

                End If
            Next
            applyFilter = False
        End If

        ' This runs on every path that reaches the end, so hidden red-date rows stay hidden after
        ' filtering.
        If RedDatesHidden Then
            HideRedDates()
        End If

    End Sub

    ''' <summary>
    ''' Sends a lookup only when the first "-" part of the entry differs from the one stored in Tag,
    ''' so tabbing in and out without an edit does nothing.
    ''' </summary>
    Private Sub cmbVRM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVrm.Leave
        Dim VRMCall As String
        Dim VRMRunOK As Boolean
        ' ShownCarMsg skips exactly one Leave and is then cleared.
        If DoingVrm Then Exit Sub
        If ShownCarMsg = True Then
            ShownCarMsg = False
            Exit Sub
        End If

        ' An empty box clears both SYBEMEX keys and the vehicle. HP accounts then get the REG/VIN
        ' placeholder back.
        If Trim(Me.cmbVrm.Text) = "" Then
            SYBEMEXKeyV8 = ""
            SYBEMEXKey = ""
            ClearVRM()
            If VRMAcc = VRMAccountType.HP Then
                cmbVrm.Text = "REG/VIN"
                Exit Sub
            End If

        Else
            ' UCase and Trim make "ab12cde " and "AB12CDE" count as the same entry.
            If UCase(Trim(field(Me.cmbVrm.Text, "-", 1))) <> UCase(Trim(field(cmbVrm.Tag, "-", 1))) Then
                ' Tag is updated before the lookup, so a failed lookup is not repeated on the next
                ' Leave unless the text changes.
                cmbVrm.Tag = Me.cmbVrm.Text

                VRMCall = ""
                ' Once the backup has been used, later SYBEMEX lookups start from the backup
                ' address.
                If RunBackupVRMURL = True Then
                    If VrmSupplier = "SYBEMEX" And Not Trim(BackupVRMURL) = String.Empty Then
                        VrmUrlini = BackupVRMURL
                    End If
                End If

                If VrmSupplier = "SYBEMEX" Then
                    ' A 17-character entry on an HP account goes to the FindVIN endpoint with a
                    ' VIN parameter. Any other entry is sent as Vrm.
                    If field(Me.cmbVrm.Text, "-", 1).Length = 17 AndAlso VRMAcc = VRMAccountType.HP Then
                        VRMCall = VrmUrlini.Replace("Find?", "FindVIN?") & "Username=" & GlobalVRMUser & "&Password=" & VRMPword & "&VIN=" & Trim(field(Me.cmbVrm.Text, "-", 1))
                    Else
                        ' SYBEMEX calls send GlobalVRMUser as the username, while HPI and the
                        ' backup retry send VRMUserName.
                        VRMCall = VrmUrlini & "Username=" & GlobalVRMUser & "&Password=" & VRMPword & "&Vrm=" & Trim(field(Me.cmbVrm.Text, "-", 1))
                    End If
                End If
                If VrmSupplier = "HPI" Then
                    VRMCall = VrmUrlini & "Username=" & VRMUserName & "&Password=" & VRMPword & "&Vrm=" & Trim(field(Me.cmbVrm.Text, "-", 1))
                End If
                If VrmSupplier = "IRISHVRM" Then
                    VRMCall = VrmUrlini & "Vrm=" & Trim(field(Me.cmbVrm.Text, "-", 1)) & "&ProviderUn=" & VRMUserName & "&ProviderPw=" & VRMPword
                End If


                ' An unrecognised VrmSupplier leaves VRMCall empty, so no request is made.
                If Not VRMCall = "" Then
                    WriteAClog("getvrm start")
                    DoingVrm = True
                    VRMRunOK = GetVRM(VRMCall)
                    ' Only SYBEMEX gets a second attempt. RunBackupVRMURL also redirects every
                    ' later SYBEMEX lookup to the backup address.
                    If VRMRunOK = False Then
                        If VrmSupplier = "SYBEMEX" And Not Trim(BackupVRMURL) = "" Then
                            WriteAClog("Run VRM backup")
                            RunBackupVRMURL = True
                            VRMCall = BackupVRMURL & "Username=" & VRMUserName & "&Password=" & VRMPword & "&Vrm=" & Trim(field(Me.cmbVrm.Text, "-", 1))
                            GetVRM(VRMCall)
                        End If
                    End If
                    ' After a lookup error, focus goes back to the box so the user can correct the
                    ' entry.
                    If vrmError Then cmbVrm.Focus()
                    WriteAClog("getvrm finish")
                End If
            End If
            System.Console.WriteLine("leave")
        End If
    End Sub

End Class
End Namespace
