' Filters the catalogue parts grid between matched and all lines, rewrites host names in
' vrmpath.ini files once per Path, runs the vehicle registration lookup for the configured
' supplier, and ranks catalogue lines against the lookup result. The lookup handler builds a
' supplier-specific URL and passes it to GetVRM, retrying once on a backup address for SYBEMEX.
' NewSortOrder works on one row and CheckMatchedLines on a whole table. Both read the VRM table in
' ACDATASET, append match digits to Sort and set v7 to A1 or H, and ShowAll then filters
' flxCatParts on those v7 codes. Option Compare Text makes the string = and <> comparisons written
' here case-insensitive, including the button-caption checks.
Option Compare Text

#Region "Imports"

Imports System.IO
Imports System.Reflection


#End Region

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Variables"

#End Region

#Region "variable errrs"
#End Region
#Region "Autocat Plus call"


#End Region

#Region "St up filters"

    ''' <summary>
    ''' Clears and rebuilds the Filtered list of the v7 column filter. ShowAll True, an empty
    ''' cmbVrm, or a view with no v7 'A' line all give the set A, A1, H and B. A looked-up vehicle
    ''' that has A lines narrows the set to A and H, and leaves it empty when the filter offers
    ''' neither A nor H. Nothing happens unless the grid has more than one row.
    ''' </summary>
    Private Sub ShowAll(ByVal ShowAll As Boolean)
        '22 - 9262 thnk this is part of the VRM load routine

        WriteAClog("showall start")

        If flxCatParts.Rows.Count > 1 Then

            Dim cf As CustomFilter = flxCatParts.Cols("v7").Filter
            cf.Filtered.Clear()

            Dim dtPartCount As DataTable
            ' Takes the distinct Sec/v7 pairs of the rows the DataSource's default view currently
            ' shows. Only whether any pair has v7 'A' is used.
            dtPartCount = CType(flxCatParts.DataSource, DataTable).DefaultView.ToTable(True, "Sec", "v7")
            Dim drPartCount() As DataRow
            drPartCount = dtPartCount.Select("v7='A'")

            Dim AllAfound As Boolean
            AllAfound = False
            If drPartCount.Count > 0 Then AllAfound = True

            If Not ShowAll Then
                If cmbVrm.Text = "" Then
                    cf.Filtered.Add("A")
                    cf.Filtered.Add("A1")
                    cf.Filtered.Add("H")
                    cf.Filtered.Add("B")
                Else
                    If AllAfound Then
                        ' FilterValues is checked before anything is added, so on this branch
                        ' Filtered can stay empty after the Clear above.
                        If cf.FilterValues.Contains("A") OrElse cf.FilterValues.Contains("H") Then
                            cf.Filtered.Add("A")
                            cf.Filtered.Add("H")
                        End If
                    Else
                        cf.Filtered.Add("A")
                        cf.Filtered.Add("A1")
                        cf.Filtered.Add("H")
                        cf.Filtered.Add("B")
                    End If
                End If
            Else
                cf.Filtered.Add("A")
                cf.Filtered.Add("A1")
                cf.Filtered.Add("H")
                cf.Filtered.Add("B")
            End If

            ' Reached only inside the row check, so a grid with one row or fewer keeps its
            ' previous filter state.
            flxCatParts.ApplyFilters()

        End If

        WriteAClog("showall finish")

    End Sub

    ''' <summary>
    ''' The caption names the mode the next btnShowAll click switches to, so "Show All" is shown
    ''' while matched lines are displayed.
    ''' </summary>
    Private Sub cmdShowMatched_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdShowMatched.Click
        btnShowAll.Text = "Show All"
        ShowAll(False)
    End Sub

    ''' <summary>
    ''' Mirror of cmdShowMatched_Click: all codes are shown and the caption offers the way back to
    ''' matched lines.
    ''' </summary>
    Private Sub cmdShowA_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdShowA.Click
        btnShowAll.Text = "Show Matched"
        ShowAll(True)
    End Sub

#End Region

#Region "INI Files"

    ''' <summary>
    ''' Runs at most once per Path. It rewrites vrmpath.ini in Path and in each immediate subfolder,
    ''' then writes an inidone marker whose presence makes later calls return at once. SYBEMEX codes
    ''' APLL and APLLT skip the whole process.
    ''' </summary>
    Private Sub PutBackINI()

        Dim m As Object
        Dim sw As StreamWriter = Nothing

        Try

            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Then Exit Sub

            If File.Exists(Path & "inidone") Then
                'Do not change back if have already done it
                Exit Sub

            End If

            If File.Exists(Path & "\vrmpath.ini") Then
                PutBackIni_ModifyFile(Path)
            End If
            lstPrgGrp.Items.Clear()

            Dim sp As String()
            sp = Directory.GetDirectories(Path)

            Dim dirName As String
            For Each dirName In sp
                Dim fs As String()
                fs = Directory.GetFiles(dirName)
                ' Only the first vrmpath.ini found in a subfolder is handled (Exit For). The name
                ' test is case-insensitive through ToUpper, and System.IO.Path is spelled out
                ' because Path here is the folder variable.
                For Each f As String In fs

                    If System.IO.Path.GetFileName(f).ToUpper = "VRMPATH.INI" Then
                        Me.Text = f
                        ' DoingEvents is True only while DoEvents pumps messages, so the new
                        ' window title (the file being fixed) gets painted.
                        DoingEvents = True
                        System.Windows.Forms.Application.DoEvents()
                        DoingEvents = False
                        PutBackIni_ModifyFile(dirName)
                        Exit For
                    End If
                Next

            Next

            'Done ini fix Put small file in dir to show done
            sw = OpenWriter(Path & "inidone", False)
            ' The marker is written only after every file was rewritten. A failure in
            ' PutBackIni_ModifyFile rethrows into the Catch below, which skips the marker so the
            ' rewrite is tried again on the next call.
            CloseWriter(sw, True)

            Return

        Catch ex As Exception

            ' Shows the error to the user first, then logs it through E7000 with the method name.
            MsgBox("Redo INI - Err " & Err.Description & "   -  " & Err.ToString)

            E7000(m & MethodBase.GetCurrentMethod.Name, ex, "", True)

        Finally
            CloseWriter(sw, False)

        End Try

    End Sub

    ''' <summary>
    ''' Rewrites one folder's vrmpath.ini in place, using lstPrgGrp as the line buffer. The file is
    ''' read to the end and its reader closed before the same path is opened for writing. VRMURL and
    ''' MAINURL lines get their first old host replaced, other non-blank lines are kept unchanged,
    ''' and blank lines are dropped.
    ''' </summary>
    Private Sub PutBackIni_ModifyFile(ByVal filePath As String)

        Dim i As Integer
        Dim s As String
        Dim Line As String

        Dim sr As StreamReader = Nothing
        Dim sw As StreamWriter = Nothing

        Try

            lstPrgGrp.Items.Clear()

            'Read file
            If Strings.Right(filePath, 1) <> "\" Then filePath = filePath & "\"

            sr = OpenReader(filePath & "\vrmpath.ini")

            Do While sr.EndOfStream = False
                Line = sr.ReadLine
                s = Line

                If field(Line, "=", 1) = "VRMURL" Then
                    ' The count of 1 replaces only the first occurrence, ignoring case. Clearing s
                    ' afterwards stops the blank check below from adding the same line a second
                    ' time.
                    s = Replace(s, "vrm2.oldlookup.example", "vrm.lookup.example", 1, , CompareMethod.Text)
                    lstPrgGrp.Items.Add(s)
                    s = String.Empty
                End If

                If field(Line, "=", 1) = "MAINURL" Then
                    s = Replace(s, "ac2.oldcatalogue.example", "www.catalogue.example", 1, , CompareMethod.Text)
                    lstPrgGrp.Items.Add(s)
                    s = String.Empty
                End If

                If Trim(s) = String.Empty Then
                Else
                    lstPrgGrp.Items.Add(s)
                End If
            Loop
            CloseReader(sr, True)

            'Write file

            sw = OpenWriter(filePath & "\vrmpath.ini", False)

            For i = 0 To lstPrgGrp.Items.Count - 1
                sw.WriteLine(lstPrgGrp.Items(i))
            Next
            CloseWriter(sw, True)
            Return

        Catch ex As Exception
            E7000("Redo INI - Err " & MethodBase.GetCurrentMethod.Name, ex, "", False)
            ' Rethrows after logging so that PutBackINI does not write its done marker.
            Throw
        Finally
            CloseReader(sr, False)
            CloseWriter(sw, False)
        End Try

    End Sub

#End Region

#Region "New VRM process"

    ''' <summary>
    ''' Ignored while DoingVrm is set. The query string depends on the supplier: SYBEMEX uses
    ''' GlobalVRMUser, HPI uses VRMUserName, and IRISHVRM puts the value first and the credentials
    ''' in ProviderUn/ProviderPw. The value sent is the trimmed field(cmbVrm.Text, "-", 1).
    ''' </summary>
    Private Sub cmbVrm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVrm.SelectedIndexChanged

        If DoingVrm = True Then Exit Sub


        Dim MAMURL As String = ""
        ' Once RunBackupVRMURL is set, VrmUrlini is overwritten with the backup address, so later
        ' SYBEMEX lookups go straight to it.
        If RunBackupVRMURL And VrmSupplier = "SYBEMEX" And Trim(BackupVRMURL) <> String.Empty Then VrmUrlini = BackupVRMURL


        If VrmSupplier = "SYBEMEX" Then
            ' A 17-character value on an HP account is treated as a VIN: Find? in the base URL
            ' becomes FindVIN? and the value goes in a VIN parameter instead of Vrm. The length is
            ' measured before Trim, so surrounding spaces count toward the 17.
            If field(cmbVrm.Text, "-", 1).Length = 17 AndAlso VRMAcc = VRMAccountType.HP Then
                MAMURL = VrmUrlini.Replace("Find?", "FindVIN?") + _
              "Username=" & GlobalVRMUser & "&Password=" & VRMPword & "&VIN=" & Trim(field(cmbVrm.Text, "-", 1))
            Else
                MAMURL = VrmUrlini + _
                      "Username=" & GlobalVRMUser & "&Password=" & VRMPword & "&Vrm=" & Trim(field(cmbVrm.Text, "-", 1))
            End If
        End If

        If VrmSupplier = "HPI" Then
            MAMURL = VrmUrlini + _
                        "Username=" & VRMUserName & "&Password=" & VRMPword & "&Vrm=" & Trim(field(cmbVrm.Text, "-", 1))
        End If

        If VrmSupplier = "IRISHVRM" Then
            MAMURL = VrmUrlini + _
                    "Vrm=" + _
                       Trim(field(cmbVrm.Text, "-", 1)) & "&ProviderUn=" + VRMUserName + "&ProviderPw=" + VRMPword
        End If

        WriteAClog("getvrm cmbvrmselectedindexchanged start")


        ' Only SYBEMEX gets a retry on the backup, and the retry's result is not checked. A
        ' supplier not listed above leaves MAMURL empty.
        If GetVRM(MAMURL) = False Then
            If VrmSupplier = "SYBEMEX" And Trim(BackupVRMURL) <> "" Then
                WriteAClog("Run VRM backup")
                RunBackupVRMURL = True
                ' The retry repeats the same VIN/Vrm choice, this time against BackupVRMURL.
                If field(cmbVrm.Text, "-", 1).Length = 17 AndAlso VRMAcc = VRMAccountType.HP Then
                    MAMURL = BackupVRMURL.Replace("Find?", "FindVIN?") + _
                            "Username=" & GlobalVRMUser & "&Password=" & VRMPword & "&VIN=" & Trim(field(cmbVrm.Text, "-", 1))
                Else
                    MAMURL = BackupVRMURL + _
                            "Username=" & GlobalVRMUser & "&Password=" & VRMPword & "&Vrm=" & Trim(field(cmbVrm.Text, "-", 1))
                End If
                GetVRM(MAMURL)

            End If
        End If
        WriteAClog("getvrm cmbvrmselectedindexchanged finish")

        ' vrmError, as left after the lookup, decides the focus: the result grid after a success,
        ' otherwise the combo box so the entry can be corrected.
        If vrmError = False Then
            grdVRMnew.Focus()
        Else
            cmbVrm.Focus()
        End If


    End Sub

#End Region

#Region "Filtering list"

    ''' <summary>
    ''' Returns without setting e.Cancel, so it never stops a filter from being applied.
    ''' </summary>
    Private Sub flxCatParts_BeforeFilter(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles flxCatParts.BeforeFilter

        Exit Sub

    End Sub

    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        Dim SA As Boolean = False
        If btnShowAll.Text = "Show All" Then
            SA = True
            btnShowAll.Text = "Show Matched"
        Else
            SA = False
            btnShowAll.Text = "Show All"
        End If

        ShowAll(SA)
    End Sub

#End Region

#Region "Sub rou for line matching called from get VRM"

    ''' <summary>
    ''' Builds the row's MainSort key. When VRM data exists, it also appends one digit per vehicle
    ''' check to Sort and then marks in-range rows A1 or H. MainSort starts from Sort before those
    ''' digits are added, so Sort 1.5 gives "0001.500"; the zero padding keeps the text key in
    ''' numeric order for Sort values below 10000.
    ''' </summary>
    Private Sub NewSortOrder(ByRef dr As DataRow)

        Dim VRMDT As DataTable
        VRMDT = ACDATASET.Tables("VRM")
        Dim ValveID As String = ""
        Dim FoundValve As Boolean = False
        Dim v As Object

        'dr(0) 4500.3430
        dr("MainSort") = String.Format("{0:0000.000}", dr("Sort"))

        If Not VRMDT Is Nothing AndAlso VRMDT.Rows.Count > 0 Then

            ' Rows already marked A, and rows outside 1 to 1.99, keep their Sort. Each check
            ' appends 1 on a match and 9 on a miss, so rows that match more checks sort lower.
            ' Example: 1.5 becomes 1.95, then an engine code match gives 1.951, a valve miss
            ' 1.9519, a BHP match 1.95191 and a CC match 1.951911.
            If dr("Sort") >= 1 And dr("Sort") <= 1.99 AndAlso dr("v7") <> "A" Then

                '***** Change Sort values to take account of Valve, BHP and Cubes
                'Set Sort to match format of VRM return value
                Dim sortText As String = dr("Sort").ToString()
                ' A whole value such as 1 has no point, so one is added first; "1." then becomes
                ' 1.9.
                If sortText.IndexOf(".") < 0 Then sortText &= "."
                dr("Sort") = Double.Parse(sortText.Insert(sortText.LastIndexOf(".") + 1, "9"))

                'If both Cubes and Valves match then reduce return value
                'If only 1 matches Then increase it

                'Power
                If Not EngCodeMached(dr("EngCode")) Then
                    dr("Sort") = Double.Parse(dr("Sort") & "9")

                Else
                    dr("Sort") = Double.Parse(dr("Sort") & "1")
                End If


                ' The VRM row 1 value is lower-cased and every v removed, so "16V" becomes "16"
                ' and matches a Valve of "8+16".
                ValveID = VRMDT.Rows(1).Item(0).ToString.ToLower.Replace("v", "")
                For Each v In dr("Valve").ToString.Split("+")
                    If ValveID = v Then
                        FoundValve = True
                    End If
                Next

                If FoundValve = False Then
                    dr("Sort") = Double.Parse(dr("Sort") & "9")
                Else
                    dr("Sort") = Double.Parse(dr("Sort") & "1")
                End If
                FoundValve = False

                Dim BHP As Double
                Dim SecondBHP As Double
                Dim tol As Double

                ' A DBNull BHP appends no digit at all, while an empty BHP appends 9, so rows can
                ' end with different numbers of digits.
                If Not IsDBNull(dr("BHP")) Then
                    If dr("BHP") <> "" Then

                        For Each v In dr("BHP").ToString.Split(",")

                            ' Each comma-separated BHP matches when it is above the VRM row 23 BHP
                            ' (the field before '/') minus 3% and no more than Format of that BHP
                            ' plus 3%. For a VRM BHP of 100, that means above 97 and up to
                            ' Format(103, 0, False).
                            If Double.TryParse(field(VRMDT.Rows(23).Item(0), "/", 1), BHP) And Double.TryParse(v, SecondBHP) Then
                                tol = 3 * BHP / 100
                                If SecondBHP > BHP - tol And _
                                    SecondBHP <= Format(BHP + (3 * BHP / 100), 0, False) Then
                                    FoundValve = True
                                End If
                            End If
                        Next

                        If FoundValve = False Then
                            dr("Sort") = Double.Parse(dr("Sort") & "9")
                        Else
                            dr("Sort") = Double.Parse(dr("Sort") & "1")
                        End If

                    Else
                        dr("Sort") = Double.Parse(dr("Sort") & "9")
                    End If
                End If
                FoundValve = False

                'CC
                ValveID = VRMDT.Rows(3).Item(0).ToString.ToLower.Replace("cc", "")
                ' The VRM row 3 value, with cc removed, is compared with each '+'-separated CC
                ' value in the same way as the valves.
                For Each v In dr("CC").ToString.Split("+")

                    If ValveID = v Then
                        FoundValve = True
                    End If
                Next

                If FoundValve = False Then
                    dr("Sort") = Double.Parse(dr("Sort") & "9")
                Else
                    dr("Sort") = Double.Parse(dr("Sort") & "1")
                End If


            End If

        End If

        'Power New


        If dr("Sort") >= 1 And dr("Sort") <= 1.99 AndAlso dr("v7") <> "A" Then

            ' Non-HPI suppliers mark every row still in range and not already A as A1. HPI marks H
            ' only when HPILineMatch accepts the row and otherwise leaves v7 unchanged.
            If VrmSupplier <> "HPI" Then
                dr("v7") = "A1"
            Else

                If HPILineMatch(dr) Then

                    dr("v7") = "H"
                End If
            End If

        End If

        ' The remaining segments are joined with underscores in priority order: v7, supplier,
        ' SYBEMEXKeyV8, optional Ranking, Description, Pos, engine-number flag, part number and
        ' product code. Example: "0001.500_A1_...". As text, "A" sorts before "A1" and "A1" before
        ' "H".
        dr("MainSort") = dr("MainSort") & "_" & dr("v7")

        dr("MainSort") = dr("MainSort") & "_" & dr("Supplier")


        ' Lines without SYBEMEXKeyV8 use 99999999, so they sort after keyed lines with the same
        ' Sort, v7 and supplier.
        If dr("SYBEMEXKeyV8") <> "" Then
            dr("MainSort") = dr("MainSort") & "_" & dr("SYBEMEXKeyV8")

        Else

            dr("MainSort") = dr("MainSort") & "_99999999"
        End If


        ' Ranking is compared as text, so an unpadded 10 sorts before 9.
        If sortByRanking Then
            dr("MainSort") = dr("MainSort") & "_" & dr("Ranking")
        End If

        dr("MainSort") = dr("MainSort") & "_" & dr("Description")

        dr("MainSort") = dr("MainSort") & "_" & dr("Pos")

        ' MatchEngNo decides only this segment; _1 puts rows with a matching engine number ahead
        ' of otherwise equal keys.
        If MatchEngNo(dr) Then
            dr("MainSort") = dr("MainSort") & "_1"

        Else

            dr("MainSort") = dr("MainSort") & "_2"
        End If

        dr("MainSort") = dr("MainSort") & "_" & dr("Part Number")


        dr("MainSort") = dr("MainSort") & "_" & dr("ProdCode")

    End Sub

    ''' <summary>
    ''' Works one Sec value at a time across the whole table. The first pass marks every in-range
    ''' line (Sort 1 to 1.99) of a section with no in-range A line as A1, or as H through
    ''' HPILineMatch for HPI. The second pass, run only when VRM data exists, appends match digits
    ''' to Sort in sections still without an in-range A or A1. After the first pass, only sections
    ''' of an HPI lookup can meet that condition.
    ''' </summary>
    Private Sub CheckMatchedLines(ByVal dt As DataTable)
        '22 - 9276
        Dim dv As New DataView(dt)
        Dim dtSec As DataTable = dv.ToTable(True, "Sec")

        Dim VRMDT As DataTable
        VRMDT = ACDATASET.Tables("VRM")
        Dim BHPDT As DataTable
        BHPDT = ACDATASET.Tables("EngBHP")

        Dim ValveID As String = ""
        Dim FoundValve As Boolean = False
        Dim v As Object

        For Each dr As DataRow In dtSec.Rows

            ' A section that already has an in-range A line is left untouched by this pass.
            If dt.Select("sec = '" & dr("Sec") & "'" & " and v7 ='A' and sort >= 1 and sort <= 1.99").Count = 0 Then

                Dim dra() As DataRow = dt.Select("sec = '" & dr("Sec") & "'" & " and sort >= 1 and sort <= 1.99")


                For Each dri As DataRow In dra

                    If VrmSupplier <> "HPI" Then
                        dri("v7") = "A1"
                    Else
                        If HPILineMatch(dri) Then
                            dri("v7") = "H"
                        End If
                    End If

                Next

            End If

        Next

        If Not VRMDT Is Nothing AndAlso VRMDT.Rows.Count > 0 Then

            For Each dr As DataRow In dtSec.Rows

                If dt.Select("sec = '" & dr("Sec") & "'" & " and v7 in ('A','A1') and sort >= 1 and sort <= 1.99").Count = 0 Then

                    Dim dra() As DataRow = dt.Select("sec = '" & dr("Sec") & "'" & " and sort >= 1 and sort <= 1.99")

                    For Each dri As DataRow In dra

                        '***** Change Sort values to take account of Valve, BHP and Cubes
                        'Set Sort to match format of VRM return value
                        dri("Sort") = Double.Parse(dri("Sort").ToString().Insert(dri("Sort").ToString().LastIndexOf(".") + 1, "9"))

                        'If both Cubes and Valves match then reduce return value
                        'If only 1 matches Then increase it

                        'Power
                        If Not EngCodeMached(dri("EngCode")) Then
                            ' The digits are appended in the same order as NewSortOrder (engine
                            ' code, valves, BHP, CC), so Sort values from the two methods compare
                            ' alike.
                            dri("Sort") = Double.Parse(dri("Sort") & "9")

                        Else
                            dri("Sort") = Double.Parse(dri("Sort") & "1")
                        End If


                        ValveID = VRMDT.Rows(1).Item(0).ToString.ToLower.Replace("v", "")
                        For Each v In dri("Valve").ToString.Split("+")
                            If ValveID = v Then
                                FoundValve = True
                            End If
                        Next

                        If FoundValve = False Then
                            dri("Sort") = Double.Parse(dri("Sort") & "9")
                        Else
                            dri("Sort") = Double.Parse(dri("Sort") & "1")
                        End If
                        FoundValve = False

                        Dim BHP As Double
                        Dim SecondBHP As Double
                        Dim tol As Double

                        If Not IsDBNull(dri("BHP")) Then
                            If dri("BHP") <> "" Then

                                For Each v In dri("BHP").ToString.Split(",")

                                    If Double.TryParse(field(VRMDT.Rows(23).Item(0), "/", 1), BHP) And Double.TryParse(v, SecondBHP) Then
                                        tol = 3 * BHP / 100
                                        If SecondBHP > BHP - tol And _
                                            SecondBHP <= Format(BHP + (3 * BHP / 100), 0, False) Then
                                            FoundValve = True
                                        End If
                                    End If
                                Next

                                If FoundValve = False Then
                                    dri("Sort") = Double.Parse(dri("Sort") & "9")
                                Else
                                    dri("Sort") = Double.Parse(dri("Sort") & "1")
                                End If

                            Else
                                dri("Sort") = Double.Parse(dri("Sort") & "9")
                            End If
                        End If
                        FoundValve = False

                        'CC
                        ValveID = VRMDT.Rows(3).Item(0).ToString.ToLower.Replace("cc", "")
                        For Each v In dri("CC").ToString.Split("+")
                            If ValveID = v Then
                                FoundValve = True
                            End If
                        Next

                        If FoundValve = False Then
                            dri("Sort") = Double.Parse(dri("Sort") & "9")
                        Else
                            dri("Sort") = Double.Parse(dri("Sort") & "1")
                        End If
                        FoundValve = False


                    Next



                End If

            Next

        End If

        ' ShowAlines is set True when the table has no A line below Sort 2; this method never sets
        ' it back to False.
        If dt.Select("v7 = 'A' and Sort < 2").Count = 0 Then

            ShowAlines = True
        End If

    End Sub

    ''' <summary>
    ''' The body is empty, so a call leaves dr unchanged.
    ''' </summary>
    Private Sub BlueLineMatch(ByRef dr As DataRow)


    End Sub


#End Region


End Class
End Namespace
