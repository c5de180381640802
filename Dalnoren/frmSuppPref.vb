' Lets a user view and edit supplier preference levels and prefix/suffix values for data sections,
' either for one product sub group or for one supplier, and posts the edits back to a web service.
' On load it fills two section lists, from cache files refreshed once per calendar day or from the
' service; these later tag each row as V8 or V7 for colouring. It also builds the two DataTables
' that back the grid. In product group mode btnDisplay_Click downloads one sub group's rows into
' dtProds, while in supplier mode ShowSupp downloads every supplier into dtSupps and ShowSuppDets
' binds a filtered copy for the chosen supplier. ProductCodeUpdate sends the grid's values, after
' which the shown data is fetched again. Option Compare Text makes the file's string comparisons
' ignore case.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Public Class frmSuppPref
    ''' <summary>
    ''' Section codes read by CheckVersion, one per row in column 0; a section found here, and not
    ''' in V8Arr, is tagged "V7" when rows are built.
    ''' </summary>
    Dim V7Arr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    ''' <summary>
    ''' Section codes read by CheckVersionV8; this list is searched before V7Arr, so a section found
    ''' in both is tagged "V8".
    ''' </summary>
    Dim V8Arr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    ''' <summary>
    ''' Node list shared by btnDisplay_Click, CheckVersion and ShowSupp; each call overwrites it, so
    ''' it holds only the last response parsed.
    ''' </summary>
    Dim List As Xml.XmlNodeList
    ''' <summary>
    ''' Rows for one product sub group, filled by btnDisplay_Click and bound directly to the grid,
    ''' so grid edits change this table itself.
    ''' </summary>
    Dim dtProds As DataTable
    ''' <summary>
    ''' Every section of every supplier, filled by ShowSupp; in supplier mode the grid shows a
    ''' filtered copy, so grid edits do not reach this table.
    ''' </summary>
    Dim dtSupps As DataTable
    ''' <summary>
    ''' Set when a key is released inside the cell editor and cleared on every path of
    ''' flxSuppPref_AfterEdit, so the apply-to-all question appears only after typing, not after
    ''' merely opening and leaving an editor.
    ''' </summary>
    Dim valChanged As Boolean

    Private Sub frmSuppPref_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me, "", "", "")
        Me.Text = "Supplier Preferences - " & SYBEMEXCode
        flxSuppPref.DataSource = Nothing
        SetupScreen()
        ' CheckVersion and CheckVersionV8 fill V7Arr and V8Arr here so that rows built later by
        ' btnDisplay_Click and ShowSupp can be tagged V8 or V7.
        CheckVersion()
        CheckVersionV8()
        CreateDataTable()
        ACSetHighlightedLine(flxSuppPref)
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Empties the grid and refills lstProdGrp for the current mode: distinct product group names
    ''' from PrsGAr column 0, or distinct supplier names from dtSupps. Column 0 is kept and hidden
    ''' while every other column is removed, so the next binding builds its columns from its own
    ''' DataTable.
    ''' </summary>
    Protected Sub SetupScreen()
        flxSuppPref.DataSource = Nothing
        flxSuppPref.Clear()
        flxSuppPref.Rows.Count = 0
        flxSuppPref.Cols.RemoveRange(1, flxSuppPref.Cols.Count - 1)
        flxSuppPref.Cols(0).Visible = False
        Dim rw
        If rbProdGrp.Checked Then
            lstProdGrp.Items.Clear()
            For rw = 0 To PrsGAr.UpperBound(1)
                ' FindStringExact skips a group already listed, so rows of one group need not be
                ' next to each other in PrsGAr.
                If lstProdGrp.FindStringExact(PrsGAr(rw, 0)) < 0 Then
                    lstProdGrp.Items.Add(PrsGAr(rw, 0))
                End If
            Next rw
            ' The sub group list stays empty until a product group is selected.
            lstSubGrp.Items.Clear()
        Else 'supplier
            ' When nothing has been downloaded yet, ShowSupp fills both dtSupps and the list, so
            ' the rest of this branch is not needed.
            If dtSupps.Rows.Count = 0 Then
                ShowSupp()
                Exit Sub
            End If
            Dim vw As DataView = New DataView(dtSupps)
            vw.Sort = "Supplier ASC"
            lstProdGrp.Items.Clear()
            ' ToTable(True, "Supplier") keeps one row per distinct supplier, in the view's sorted
            ' order.
            For Each dRow As DataRow In vw.ToTable(True, "Supplier").Rows
                lstProdGrp.Items.Add(dRow.Item(0))
            Next dRow
        End If
    End Sub

    Private Sub lstProdGrp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProdGrp.SelectedIndexChanged
        Dim DNm As Object
        ' Created is False until the form's handle exists, so list changes made while the form is
        ' being built are ignored.
        If Created Then
            Try
                If rbProdGrp.Checked Then
                    Dim PrevDesc As String = String.Empty
                    lstSubGrp.Items.Clear()
                    Dim ix As Integer
                    Dim LstFind As Boolean = False
                    ' Collects the sub group names (column 2) of every PrsGAr row whose column 0
                    ' equals the chosen group, searching again from the row after each hit. For
                    ' example, with hits at rows 4 and 7 the searches start at 0, 5 and 8, and the
                    ' third returns -1, which ends the loop.
                    ix = PrsGAr.Find(0, 0, lstProdGrp.Text)
                    If ix >= 0 Then
                        lstSubGrp.Items.Add(PrsGAr(ix, 2))
                        Do Until LstFind
                            ix = ix + 1
                            ' Past the last row there is nothing left to search, so the loop ends
                            ' here rather than calling Find with a start beyond the array.
                            If ix > PrsGAr.UpperBound(1) Then Exit Do
                            ix = PrsGAr.Find(ix, 0, lstProdGrp.Text)
                            If ix = -1 Then
                                LstFind = True
                            Else
                                lstSubGrp.Items.Add(PrsGAr(ix, 2))
                            End If
                        Loop
                    End If
                    lstSubGrp.Tag = lstSubGrp.Text
                    ' Selecting the first sub group lets the Display button be used straight away.
                    If lstSubGrp.Items.Count > 0 Then lstSubGrp.SelectedIndex = 0
                Else
                    ' In supplier mode no Display click is needed: the grid is cut back to its
                    ' header row and the chosen supplier's rows are shown at once.
                    flxSuppPref.DataSource = Nothing
                    flxSuppPref.Rows.Count = 1
                    flxSuppPref.Rows.Fixed = 1
                    ShowSuppDets()
                End If
            Catch ex As Exception
                E7000(DNm & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Downloads the rows for the selected sub group into dtProds and binds them to the grid. The
    ''' sub group code comes from PrsGAr column 3 and is sent with the customer code; each returned
    ''' record is split on '^' into the table's columns, with level 99 shown as X.
    ''' </summary>
    Private Sub btnDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplay.Click
        Dim DNm As Object, p, UseLocal
        Dim Fld0 As String
        Dim ix2 As Integer
        Dim PList
        Dim XmlDoc
        Dim Records As Integer
        Dim z As Integer
        Dim WebErr As String = String.Empty
        Try
            ' The grid is cut back to its header and dtProds emptied before the request, so a
            ' failed request leaves an empty grid instead of the previous sub group's rows.
            flxSuppPref.DataSource = Nothing
            flxSuppPref.Rows.Count = 1
            flxSuppPref.Rows.Fixed = 1
            dtProds.Rows.Clear()
            Dim Prev1Desc As String = String.Empty
            Dim ACCount As Integer
            Dim AppCt As Integer = 0
            lblRecFnd.Text = "Records found : 0"
            PList = String.Empty
            If RunLocal Then lblSecUsed.Visible = False
            lblSecUsed.Text = "Total sections used : 0"
            If lstSubGrp.Text = String.Empty Then
                MsgBox("Please select a valid sub group.", MsgBoxStyle.Information, "Sub group selection")
                lstProdGrp.Focus()
                Exit Sub
            End If
            Dim idx As String = String.Empty
            Dim sg As Integer = 0
            ' The first sub group of the chosen product group whose name matches gives the code
            ' sent to the service. Under Option Compare Text the match ignores case.
            For sg = 0 To PrsGAr.UpperBound(1)
                If PrsGAr(sg, 2) = lstSubGrp.Text And PrsGAr(sg, 0) = lstProdGrp.Text Then
                    idx = PrsGAr(sg, 3)
                    Debug.Print(PrsGAr(sg, 0))
                    Exit For
                End If
            Next sg
            ' An empty code means no PrsGAr row matched both the product group and the sub group
            ' names.
            If Trim(idx) = String.Empty Then
                MsgBox("Sub group not found.", MsgBoxStyle.Information, "Not found")
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Records = 0
            p = xArrayCOM.newXArrayDB()
            p.Clear()
            ' p starts with no rows and seven columns (0 to 6); it is resized to one more row for
            ' each record taken.
            p.ReDim(0, -1, 0, 6)
            If UseLocal Then

            Else
                XmlUrl = MainUrl & "ACGetSuppPref?SubGrp=" & idx & "&CustCode=" & SYBEMEXCode
                XmlDoc = New Xml.XmlDocument
                GetRemoteXML(XmlUrl, XmlDoc, WebErr, 0)
                sg = -1
                If WebErr = String.Empty Then
                    ' The records are the children of the first child of the document's second
                    ' top-level node.
                    List = XmlDoc.ChildNodes(1).ChildNodes
                    For z = 0 To List(0).ChildNodes.Count - 1
                        Dim dr As DataRow = dtProds.NewRow()
                        ' While UseLocal is false every record is taken; otherwise only records
                        ' whose fifth field is 99 are taken.
                        If Not CBool(UseLocal) OrElse field(List.Item(0).ChildNodes(z).InnerText, "^", 5) = "99" Then ' this is a orphan supplier and it must be blank
                            sg = sg + 1
                            p.ReDim(0, sg, 0, 6)
                            Fld0 = List.Item(0).ChildNodes(z).InnerText
                            ' Record fields, split on '^': 1 section, 2 description, 3 supplier, 4
                            ' date, 5 preference level, 6 an optional value split on '|', whose
                            ' first part is the prefix/suffix and whose second part is appended to
                            ' the level.
                            dr.Item("Section") = field(Fld0, "^", 1)
                            dr.Item("Section Description") = field(Fld0, "^", 2)
                            dr.Item("Supplier") = Capitalise(field(Fld0, "^", 3))
                            dr.Item("Pref") = field(Fld0, "^", 5)
                            ' Level 99 is shown as X and is not counted as used; its prefix/suffix
                            ' is still kept.
                            If field(Fld0, "^", 5) = "99" Then
                                dr.Item("Pref") = "X"
                                If field(Fld0, "^", 6) <> "" Then
                                    dr.Item("Prefix/Suffix") = (field(field(Fld0, "^", 6), "|", 1))
                                End If
                            Else
                                If field(Fld0, "^", 6) <> "" Then
                                    ' Example: level "1" with field 6 "B|a" gives Pref "1a" and
                                    ' Prefix/Suffix "B"; ProductCodeUpdate later splits "1a" back
                                    ' into level 1 and "B|a".
                                    dr.Item("Pref") = field(Fld0, "^", 5) & field(field(Fld0, "^", 6), "|", 2)
                                    dr.Item("Prefix/Suffix") = (field(field(Fld0, "^", 6), "|", 1))
                                Else
                                    dr.Item("Pref") = field(Fld0, "^", 5)
                                End If
                                ' PList gathers the used levels, and AppCt counts them for the
                                ' "sections used" label.
                                PList = PList & field(Fld0, "^", 5) & "^"
                                AppCt = AppCt + 1
                            End If
                            'if apartlink is being used
                            If ApartLink Then
                                ix2 = -1
                                ' PrefAr2 is searched in column 4 for the key
                                ' section^sub-group-code. On a hit its column 3 goes into p column
                                ' 4, and when p column 3 is "1" the PrefAr2 column 5 value is
                                ' appended unless it is "z".
                                ix2 = PrefAr2.Find(0, 4, dr.Item("Section") & "^" & idx)
                                If ix2 >= 0 Then
                                    p(sg, 4) = PrefAr2.Item(ix2, 3)
                                    If p(sg, 3) = "1" Then
                                        If PrefAr2.Item(ix2, 5) <> "z" Then
                                            p(sg, 3) = p(sg, 3) & PrefAr2.Item(ix2, 5)
                                        End If
                                    End If
                                End If
                            End If
                            dr.Item("Date Updated") = Format(field(Fld0, "^", 4), "dd MMMM yyyy", True)

                            ACCount = -1
                            ' V8Arr is searched first, so a section in both cached lists is tagged
                            ' V8; a section in neither leaves v7 empty and keeps the plain
                            ' colouring.
                            ACCount = V8Arr.Find(0, 0, dr.Item("Section"))
                            If ACCount >= 0 Then
                                dr.Item("v7") = "V8"
                            Else
                                ACCount = V7Arr.Find(0, 0, dr.Item("Section"))
                                If ACCount >= 0 Then
                                    dr.Item("v7") = "V7"
                                End If
                            End If

                            dtProds.Rows.Add(dr)
                        End If
                    Next z
                    ' Records counts every returned record, including any skipped by the test
                    ' above, while AppCt counts only levels other than 99.
                    Records = List.Item(0).ChildNodes.Count
                Else
                    VRMErr = "Parse error = " & WebErr
                End If
                XmlDoc = Nothing
            End If
            lblRecFnd.Text = "Records found : " & Records
            lblSecUsed.Text = "Total sections used : " & AppCt
            ' Binding places table columns 0 to 6 in grid columns 1 to 7, one place right, because
            ' grid column 0 is the hidden fixed column kept by SetupScreen; later code relies on
            ' Pref being grid column 4 and Prefix/Suffix column 5.
            flxSuppPref.DataSource = dtProds
            'format columns
            flxSuppPref.Cols(1).Width = 50
            flxSuppPref.Cols(2).Width = 150
            flxSuppPref.Cols(3).Width = 150
            flxSuppPref.Cols(4).Width = 70
            flxSuppPref.Cols(5).Width = 80
            ' Grid column 5, Prefix/Suffix, is shown only when ApartLink is set.
            If Not ApartLink Then flxSuppPref.Cols(5).Visible = False

            flxSuppPref.ExtendLastCol = True
            flxSuppPref.Cols(0).Visible = False
            flxSuppPref.Cols("v7").Visible = False
            ' Sorts on grid column 3, the supplier; sorting raises AfterSort, which recolours the
            ' rows.
            flxSuppPref.Sort(SortFlags.Ascending, 3)
            flxSuppPref.AllowFiltering = True

            ' Editing starts in the Pref column only when there is at least one data row below the
            ' header.
            If flxSuppPref.Rows.Count > 1 Then
                flxSuppPref.Col = 4
                flxSuppPref.StartEditing()
                flxSuppPref.Editor.Select()
            End If
            UpdateGridStyle()

        Catch ex As Exception
            E7000(DNm & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A click on a data row's Pref or Prefix/Suffix cell opens its editor at once; clicks on the
    ''' header row (MouseRow 0) or on other columns do nothing.
    ''' </summary>
    Private Sub flxSuppPref_Click(sender As Object, e As EventArgs) Handles flxSuppPref.Click
        If flxSuppPref.MouseRow > 0 Then
            Dim clNAme As String = flxSuppPref.Cols(flxSuppPref.MouseCol).Name
            If clNAme = "Pref" Or clNAme = "Prefix/Suffix" Then
                flxSuppPref.Col = flxSuppPref.MouseCol
                flxSuppPref.StartEditing()
                flxSuppPref.Editor.Select()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills V7Arr with section codes, using the cache file svs.dl when it was last written today
    ''' and otherwise downloading the list and rewriting the file. The day test compares the file's
    ''' write date and the current date as ddMMyyyy strings, so the first load after midnight
    ''' downloads again.
    ''' </summary>
    Private Sub CheckVersion()
        Dim i As Object
        Dim ln As String
        Dim s7 As IO.StreamReader = Nothing
        Dim wr As IO.StreamWriter = Nothing
        Try
            Dim WebErr As String = String.Empty
            Dim Load1 As Boolean = False
            Dim XmlData
            Dim ix As Integer
            Dim sCtr As Integer
            V7Arr.Clear()
            V7Arr.ReDim(0, 0, 0, 0)
            If IO.File.Exists(Path & "\svs.dl") Then
                If Format(FileDateTime(Path & "\svs.dl"), "ddMMyyyy", True) <> Format(Now(), "ddMMyyyy", True) Then
                    Load1 = True
                End If
            Else
                Load1 = True
            End If
            If Load1 Then
                XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=&Mfg=0&modl=0&Supp=&V=45&Lim=0"

                XmlData = New Xml.XmlDocument
                GetRemoteXML(XmlUrl, XmlData, WebErr, 0)
                If WebErr = String.Empty Then
                Else
                    VRMErr = "Parse error = " & WebErr
                End If

                ix = -1
                ' Each AC element's text in the reply becomes one row of V7Arr.
                List = XmlData.GetElementsByTagName("AC")
                ' When the request succeeds but no AC elements come back, the array is left with
                ' no rows and an empty file is written.
                V7Arr.ReDim(0, List.Count - 1, 0, 0)
                For sCtr = 0 To List.Count - 1
                    ix = ix + 1
                    V7Arr(ix, 0) = List.Item(sCtr).InnerText
                Next sCtr
                XmlData = Nothing

                're-create the file
                If WebErr = String.Empty Then
                    ' The file is rewritten only when the request reported no error, so after a
                    ' failed download the old file keeps its old date and the download is tried
                    ' again on the next load.
                    wr = OpenWriter(Path & "\svs.dl", False)
                    For ix = 0 To V7Arr.UpperBound(1)
                        wr.WriteLine(V7Arr(ix, 0))
                    Next ix
                    CloseWriter(wr, True)
                End If

            Else
                ix = -1
                ' There is room for 3001 lines at first, and the array grows when more are read.
                ' It is trimmed afterwards to the lines read, and an empty file leaves it with no rows.
                V7Arr.ReDim(0, 3000, 0, 0)
                s7 = OpenReader(Path & "\svs.dl")
                Do Until s7.EndOfStream
                    ln = s7.ReadLine
                    ix = ix + 1
                    If ix > V7Arr.UpperBound(1) Then V7Arr.ReDim(0, ix * 2, 0, 0)
                    V7Arr(ix, 0) = ln
                Loop
                CloseReader(s7, True)
                V7Arr.ReDim(0, ix, 0, 0)
            End If
        Catch ex As Exception
            E7000(i & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' The close calls in Finally run even when an exception stops a loop part way, so
            ' neither stream is left open.
            CloseWriter(wr, False)
            CloseReader(s7, False)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same daily cache scheme as CheckVersion, here for svsV8.dl and V8Arr, but downloads
    ''' through the CWREP service method with option 105 and keeps only the first '^' field of each
    ''' row's first column.
    ''' </summary>
    Private Sub CheckVersionV8()
        'This is where the app version 8 vrms are stored
        Dim i As Object
        Dim ln As String
        Dim s8 As IO.StreamReader = Nothing
        Dim wr As IO.StreamWriter = Nothing
        Try
            Dim Load1 As Boolean = False
            Dim Source As String = String.Empty
            Dim ix As Integer
            Dim sCtr As Integer
            V8Arr.Clear()
            V8Arr.ReDim(0, 0, 0, 0)
            If IO.File.Exists(Path & "\svsV8.dl") Then
                If Format(FileDateTime(Path & "\svsV8.dl"), "ddMMyyyy", True) <> Format(Now(), "ddMMyyyy", True) Then
                    Load1 = True
                End If
            Else
                Load1 = True
            End If
            If Load1 Then
                Dim ds As DataSet = ACwebPrimaryAllServices.CWREP(UserName, Enc.Encr(Password, False), SYBEMEXCode, "", "0", "0", "", 105, 0)
                ix = -1
                ' An empty result table gives an array with no rows and an empty cache file.
                V8Arr.ReDim(0, ds.Tables(0).Rows.Count - 1, 0, 0)
                For sCtr = 0 To ds.Tables(0).Rows.Count - 1
                    ix = ix + 1
                    V8Arr(ix, 0) = field(ds.Tables(0).Rows(sCtr)(0), "^", 1)
                Next sCtr

                're-create the file
                wr = OpenWriter(Path & "\svsV8.dl", False)
                ' Here the file is rewritten after any download that returns without an exception.
                For ix = 0 To V8Arr.UpperBound(1)
                    wr.WriteLine(V8Arr(ix, 0))
                Next ix
                CloseWriter(wr, True)
            Else
                ix = -1
                ' Room for 3001 lines is set before reading, and afterwards the array is cut to
                ' the lines read; an empty file leaves ix at -1 and the array with no rows.
                V8Arr.ReDim(0, 3000, 0, 0)
                s8 = OpenReader(Path & "\svsV8.dl")
                Do Until s8.EndOfStream
                    ln = s8.ReadLine
                    ix = ix + 1
                    V8Arr(ix, 0) = ln
                Loop
                CloseReader(s8, True)
                V8Arr.ReDim(0, ix, 0, 0)
            End If
        Catch ex As Exception
            E7000(i & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(wr, False)
            CloseReader(s8, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a grid style with the given colours, creating it on first use and reusing it
    ''' afterwards under a name built from both colour names; for example a LightGray back and Black
    ''' fore give "CustomStyleLightGrayBlack". On an exception it returns the grid's Normal style,
    ''' so the caller always has a style to assign.
    ''' </summary>
    Private Function GetCustomStyle(backColor As Color, foreColor As Color) As CellStyle
        Dim DNm As Object
        Try
            If Not flxSuppPref.Styles.Contains("CustomStyle" & backColor.Name & foreColor.Name) Then
                Dim cs As CellStyle = flxSuppPref.Styles.Add("CustomStyle" & backColor.Name & foreColor.Name)
                cs.BackColor = backColor
                cs.ForeColor = foreColor
            End If
            Return flxSuppPref.Styles("CustomStyle" & backColor.Name & foreColor.Name)

        Catch ex As Exception
            E7000(DNm & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Return flxSuppPref.Styles.Normal
        End Try
    End Function
    ''' <summary>
    ''' Recolours every data row. Rows whose level is not X get the grey line style and the others
    ''' the normal one; rows tagged V8 or V7 then keep that back colour with black text, while the
    ''' cell in grid column 3 turns blue for V8 or green for V7. The fixed header row has a
    ''' DataIndex below 0 and is skipped, and each data row is addressed at grid index DataIndex +
    ''' 1.
    ''' </summary>
    Private Sub UpdateGridStyle()

        ' Nothing is bound before the first display, and the loop below reads bound columns by
        ' name.
        If flxSuppPref.DataSource Is Nothing Then Exit Sub

        For Each gridRow As Row In flxSuppPref.Rows
            If gridRow.DataIndex >= 0 Then
                flxSuppPref.Rows(gridRow.DataIndex + 1).Style = ACColours.NormalLine
                flxSuppPref.SetCellStyle(gridRow.DataIndex + 1, 3, ACColours.NormalLine)
                ' Pref is compared in upper case, so a level typed as x counts as unused, the same
                ' as X.
                If gridRow.Item("Pref").ToString().ToUpper() <> "X" Then
                    flxSuppPref.Rows(gridRow.DataIndex + 1).Style = ACColours.GreyLine
                    flxSuppPref.SetCellStyle(gridRow.DataIndex + 1, 3, ACColours.GreyLine)
                End If
                If gridRow.Item("v7").ToString().ToUpper() = "V8" Then
                    ' The custom style reuses the back colour just set, grey or normal, so a V8 or
                    ' V7 tag changes only the row's text colour and the colour of column 3.
                    flxSuppPref.Rows(gridRow.DataIndex + 1).Style = GetCustomStyle((flxSuppPref.Rows(gridRow.DataIndex + 1).Style.BackColor), Color.Black)
                    flxSuppPref.SetCellStyle(gridRow.DataIndex + 1, 3, ACColours.BlueLine)
                ElseIf gridRow.Item("v7").ToString().ToUpper() = "V7" Then
                    flxSuppPref.Rows(gridRow.DataIndex + 1).Style = GetCustomStyle((flxSuppPref.Rows(gridRow.DataIndex + 1).Style.BackColor), Color.Black)
                    flxSuppPref.SetCellStyle(gridRow.DataIndex + 1, 3, ACColours.GreenLine)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sorting moves rows, so the colours are applied again.
    ''' </summary>
    Private Sub flxSuppPref_AfterSort(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles flxSuppPref.AfterSort
        UpdateGridStyle()
    End Sub
    Private Sub flxSuppPref_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flxSuppPref.DoubleClick
        ' A double-click always moves to the Pref column of the current row and opens its editor.
        flxSuppPref.Col = 4
        flxSuppPref.StartEditing()
        flxSuppPref.Editor.Select()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Dim sg As String, ss As String
        ' FinishEditing commits any open cell editor first, so the value being typed is included
        ' in what ProductCodeUpdate sends.
        flxSuppPref.FinishEditing()
        ProductCodeUpdate()
        If rbSupplier.Checked Then
            ' In supplier mode the grid edits only a copy of dtSupps, so dtSupps is cleared and
            ' downloaded again; the selected supplier name is kept in sg and set back on the list
            ' afterwards.
            dtSupps.Clear()
            sg = lstProdGrp.Text
            ShowSupp()
            ShowSuppDets()
            lstProdGrp.Text = sg
        Else
            sg = lstProdGrp.Text
            ss = lstSubGrp.Text
            ' In product group mode the Display handler runs again to reload dtProds from the
            ' service, and both list texts are set back afterwards.
            btnDisplay_Click(Nothing, Nothing)
            lstProdGrp.Text = sg
            lstSubGrp.Text = ss
        End If

    End Sub
    ''' <summary>
    ''' Sends every grid row's level and prefix/suffix to the UpdatePrefsNew SOAP operation as one
    ''' hand-built envelope, then reloads the shared preference data. Nothing is sent when no table
    ''' is bound or when RunLocal is set. Each row contributes its section (grid column 1), its
    ''' level as SPref with X sent as 99, its sub group code and its prefix/suffix.
    ''' </summary>
    Private Sub ProductCodeUpdate()
        Dim DNm As Object
        Dim I As String
        Dim Copt As String = String.Empty
        Dim COpt2n As String = String.Empty
        Dim CommandOpts2(3, 1) As String
        Dim Suff As String = ""
        Dim Targ As String = String.Empty
        Dim SQry As DataSet
        Dim Apart As String
        Dim x As String
        Dim rw As Integer
        Dim OkToChange As Boolean = False
        Dim DoneNotice As Boolean = False
        Dim OutParams As String

        Try
            If Not flxSuppPref.DataSource Is Nothing Then
                ' Query 252 on the customer's data: any non-empty first column in its AC table
                ' sets OkToChange, which only decides whether the FPS notice below can appear.
                SQry = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, 252)
                If SQry.Tables("AC").Rows.Count > 0 Then
                    For Each r As DataRow In SQry.Tables("AC").Rows
                        If r.Item(0) <> "" Then OkToChange = True 'we have data and so ok to proceed
                    Next
                End If
                Dim dt As DataTable = flxSuppPref.DataSource
                ' Like '1%' matches every level-1 entry, including ones with an appended letter
                ' such as "1a", so six such rows bring up the warning.
                Dim fn As String = "Pref Like '1%'"
                If dt.Select(fn).Count > 5 Then
                    MsgBox("You have exceeded more than 5 ""Most Preferred"" suppliers.  This may cause lookups to run slower than expected.", MsgBoxStyle.Information)
                End If
                Apart = MainUrl
                Apart = field(Apart, "//", 2)
                Apart = "https://" & field(Apart, "/", 2) & "/acweb/"
                Cursor = Cursors.WaitCursor
                OutParams = String.Empty
                ' In product group mode one sub group code, found the same way as in
                ' btnDisplay_Click, is sent for every row; in supplier mode the loop reads it per
                ' row from SGrpCode.
                If rbProdGrp.Checked Then
                    For rw = 0 To PrsGAr.UpperBound(1)
                        If PrsGAr(rw, 2) = lstSubGrp.Text And PrsGAr(rw, 0) = lstProdGrp.Text Then
                            OutParams = PrsGAr(rw, 3)
                            Exit For
                        End If
                    Next

                End If

                If Not RunLocal Then

                    x = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" _
                  & vbCrLf & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) _
                  & vbCrLf & "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) _
                  & vbCrLf & "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" _
                  & vbCrLf & "  <soap:Body>" _
                  & vbCrLf & "    <UpdatePrefsNew xmlns=" & Chr(34) & "https://www.partscatalogue.example/services/ACWeb/" & Chr(34) & ">" _
                      & vbCrLf & "      <prfs>" _
                        & vbCrLf & "        <CustomerID>" & SYBEMEXCode & "</CustomerID>" _
                        & vbCrLf & "        <Prefs>" & vbCrLf

                    ' Row 0 is the header, so data rows start at 1.
                    For rw = 1 To flxSuppPref.Rows.Count - 1
                        Suff = ""
                        If rbSupplier.Checked Then OutParams = flxSuppPref.Rows(rw)("SGrpCode")
                        I = 99
                        ' A numeric level is sent as it stands, with the prefix/suffix followed by
                        ' '|' when that cell is not DBNull; for example level 2 with prefix B
                        ' sends SPref 2 and PS "B|".
                        If IsNumeric(flxSuppPref.Rows(rw).Item(4)) Then
                            I = flxSuppPref.Rows(rw).Item(4)
                            ' Grid column 3 is the supplier in product group mode and the sub
                            ' group in supplier mode. The FPS notice appears at most once per
                            ' update, for the first level-1 row whose column 3 contains FPS, and
                            ' only when OkToChange is set.
                            If I = "1" And Not DoneNotice And OkToChange And flxSuppPref.Rows(rw).Item(3).ToString.ToUpper.Contains("FPS") Then
                                MsgBox("Please note you have the parameter ""Set all FPS data sections to Preference level 2"".  Should you want to change FPS section preferences then please un-set the FPS parameter.")
                                DoneNotice = True
                            End If
                            If Not IsDBNull(flxSuppPref.Rows(rw).Item(5)) Then Suff = flxSuppPref.Rows(rw).Item(5) & "|"
                        ElseIf flxSuppPref.Rows(rw).Item(4).ToString.ToUpper = "X" Then
                            If Not IsDBNull(flxSuppPref.Rows(rw).Item(5)) Then Suff = flxSuppPref.Rows(rw).Item(5) & "|"
                        ElseIf flxSuppPref.Rows(rw).Item(4).ToString.ToUpper <> "X" Then  'user has entered an alphanumeric value here
                            I = Strings.Left(flxSuppPref.Rows(rw).Item(4), 1)
                            Suff = flxSuppPref.Rows(rw).Item(5) & "|" & Strings.Right(flxSuppPref.Rows(rw).Item(4), 1)
                            If I = "1" And Not DoneNotice And OkToChange And flxSuppPref.Rows(rw).Item(3).ToString.ToUpper.Contains("FPS") Then
                                MsgBox("Please note you have the parameter ""Set all FPS data sections to Preference level 2"".  Should you want to change FPS section preferences then please un-set the FPS parameter.")
                                DoneNotice = True
                            End If
                        End If
                        ' PS is escaped with SecurityElement.Escape, so characters such as & or <
                        ' in a prefix/suffix keep the envelope well formed.
                        x = x & "          <SuppPrefs>" & vbCrLf _
                            & "           <SecCode>" & flxSuppPref.Rows(rw).Item(1) & "</SecCode>" & vbCrLf _
                            & "           <SPref>" & I & "</SPref>" & vbCrLf _
                            & "           <SubGp>" & OutParams & "</SubGp>" & vbCrLf _
                            & "           <PS>" & System.Security.SecurityElement.Escape(Suff) & "</PS>" & vbCrLf _
                            & "          </SuppPrefs>" & vbCrLf
                    Next rw

                    x = x & "        </Prefs>" & vbCrLf _
                        & "      </prfs>" & vbCrLf _
                        & "    </UpdatePrefsNew>" & vbCrLf _
                        & "  </soap:Body>" & vbCrLf _
                        & "</soap:Envelope>" & vbCrLf
                    ' Header name and value pairs passed to PostWS; Content-Length is the
                    ' character count of the envelope string.
                    CommandOpts2(0, 0) = "Host"
                    CommandOpts2(0, 1) = "www.partscatalogue.example"
                    CommandOpts2(1, 0) = "Content-Type"
                    CommandOpts2(1, 1) = "text/xml; charset=utf-8"
                    CommandOpts2(2, 0) = "Content-Length"
                    CommandOpts2(2, 1) = x.Length
                    CommandOpts2(3, 0) = "SOAPAction"
                    CommandOpts2(3, 1) = "https://www.partscatalogue.example/services/ACWeb/UpdatePrefsNew"
                    ' UsingDev selects the development endpoint instead of the live one.
                    If UsingDev Then
                        Targ = "https://www.partscatalogue.example/ACWebDev/acweb.asmx"
                    Else
                        Targ = "https://www.partscatalogue.example/ACWeb/acweb.asmx"
                    End If
                    ' On success the shared preference and supplier data are reloaded and the
                    ' cache file srf.dl is removed; DoingEvents is True only while DoEvents runs.
                    If PostWS(x, CommandOpts2, Targ, "POST", Copt, COpt2n, Nothing) Then
                        DoingEvents = True
                        Application.DoEvents()
                        DoingEvents = False
                        LoadPreference(True)
                        LoadSuppInfo()
                        If IO.File.Exists(Path & "srf.dl") Then IO.File.Delete(Path & "srf.dl")
                        MsgBox("Preference update complete.        ", MsgBoxStyle.Information, "Update")
                        Exit Sub
                    Else
                        ' On failure the message ends with COpt2n.
                        MsgBox("Please contact SYBEMEX Technical Support and quote : Supplier Preference Update. " & COpt2n)

                    End If
                End If
            End If
        Catch ex As Exception
            E7000(DNm & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Both radio handlers run on each switch, one for the button being cleared and one for the
    ''' button being set. Each decides from the current Checked state, so both leave the same
    ''' layout, and SetupScreen runs twice.
    ''' </summary>
    Private Sub rbSupplier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSupplier.CheckedChanged
        lstProdGrp.Text = ""
        lstSubGrp.Text = ""
        lblRecFnd.Text = "Records found : 0"
        lblSecUsed.Text = "Total sections used : 0"
        ' Supplier mode hides the sub group list and disables Display, because choosing a supplier
        ' shows its rows directly.
        If Not rbProdGrp.Checked Then
            lblSubGrp.Visible = False
            lstSubGrp.Visible = False
            lblProdGrp.Text = "Supplier"
            btnDisplay.Enabled = False
        Else
            lblSubGrp.Visible = True
            lstSubGrp.Visible = True
            lblProdGrp.Text = "Product Group"
            btnDisplay.Enabled = True
        End If
        SetupScreen()
    End Sub

    ''' <summary>
    ''' Mirrors rbSupplier_CheckedChanged, testing the other button.
    ''' </summary>
    Private Sub rbProdGrp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProdGrp.CheckedChanged
        lstProdGrp.Text = ""
        lstSubGrp.Text = ""
        lblRecFnd.Text = "Records found : 0"
        lblSecUsed.Text = "Total sections used : 0"
        If Not rbSupplier.Checked Then
            lblSubGrp.Visible = True
            lstSubGrp.Visible = True
            lblProdGrp.Text = "Product Group"
            btnDisplay.Enabled = True
        Else
            lblSubGrp.Visible = False
            lstSubGrp.Visible = False
            lblProdGrp.Text = "Supplier"
            btnDisplay.Enabled = False
        End If

        SetupScreen()
    End Sub

    ''' <summary>
    ''' Downloads every supplier's sections for the customer into dtSupps, one row per section, and
    ''' fills lstProdGrp with supplier names unless Exporting is set. Rows are only ever added here,
    ''' so callers clear dtSupps first when a fresh copy is needed.
    ''' </summary>
    Private Sub ShowSupp(Optional ByVal Exporting As Boolean = False)
        Dim sl, I
        Dim ix As Integer
        Dim Source As String = String.Empty
        Dim ix1 As Integer
        Dim ix4 As Integer, Gc As Integer, Suppl As String, ln As String
        Try
            lblRecFnd.Text = "Records found : 0"
            lblSecUsed.Text = "Total sections used : 0"
            If Not Exporting Then lstProdGrp.Items.Clear()
            Cursor = Cursors.WaitCursor
            If SYBEMEXCode = "FENMEDOR" Then 'These groups all inherit FENMEDOR preferences so we must user code EPS here to get the right prefs
                XmlUrl = MainUrl & "GetSPrefAll?SYBEMEXCode=EPS"
            Else
                XmlUrl = MainUrl & "GetSPrefAll?SYBEMEXCode=" & SYBEMEXCode
            End If
            sl = New Xml.XmlDocument
            GetRemoteXML(XmlUrl, sl, Source, 0)
            If Source = String.Empty Then
            Else
                VRMErr = "Parse error = " & Source
            End If
            ' Each child of the document's second top-level node is one supplier: its first
            ' attribute is the supplier name and each of its children is one section line.
            List = sl.ChildNodes(1).ChildNodes

            If List.Count > 0 Then
                Tg.Clear()
                ix4 = -1
                For Gc = 0 To List.Count - 1 'loop through all suppliers
                    Suppl = List.Item(Gc).Attributes(0).InnerText
                    For ix = 0 To List.Item(Gc).ChildNodes.Count - 1 'loop through all suppliers data sections
                        Dim dr As DataRow = dtSupps.NewRow 'add a new row this will be populated from all the 'set' product codes
                        ix4 = ix4 + 1
                        Tg.ReDim(0, ix4, 0, 9)
                        ' Section line fields, split on '^': 1 section, 2 level, 3 sub group code,
                        ' 4 prefix/suffix, optionally followed by '|' and a part appended to the
                        ' level, 5 date, 6 description.
                        ln = List.Item(Gc).ChildNodes(ix).InnerText
                        dr.Item("Date Updated") = Format(field(ln, "^", 5), "dd MMMM yyyy", True)
                        dr.Item("Section") = field(ln, "^", 1)
                        dr.Item("Section Description") = field(ln, "^", 6)
                        ix1 = -1
                        ' The sub group name is found by its code in PrsGAr column 3; with no
                        ' match the Sub Group cell stays empty.
                        ix1 = PrsGAr.Find(0, 3, field(ln, "^", 3))
                        If ix1 >= 0 Then
                            dr.Item("Sub Group") = PrsGAr(ix1, 2)
                        End If
                        ' Val turns the level into a number before the comparison, so "99" and
                        ' "099" both show as X.
                        If Val(field(ln, "^", 2)) = "99" Then
                            dr.Item("Pref") = "X"
                        Else
                            dr.Item("Pref") = field(ln, "^", 2)
                        End If
                        ' Example: level 3 with field 4 "P|b" gives Pref "3b" and Prefix/Suffix
                        ' "P"; without a '|' the whole of field 4 becomes the prefix/suffix.
                        If field(ln, "^", 4).Contains("|") Then
                            dr.Item("Pref") = dr.Item("Pref") & field(field(ln, "^", 4), "|", 2)
                            dr.Item("Prefix/Suffix") = field(field(ln, "^", 4), "|", 1)
                        Else
                            dr.Item("Prefix/Suffix") = field(ln, "^", 4)
                        End If
                        ' SGrpCode keeps the raw code so that ProductCodeUpdate can send it per
                        ' row in supplier mode.
                        dr.Item("SGrpCode") = field(ln, "^", 3)
                        dr.Item("Supplier") = Suppl
                        ' A supplier goes into the list once, on its first section.
                        If lstProdGrp.FindStringExact(Suppl) < 0 Then
                            If Not Exporting Then lstProdGrp.Items.Add(Suppl)
                        End If

                        Dim ACCount As Integer
                        ACCount = -1
                        ' Same V8-before-V7 tagging as in btnDisplay_Click.
                        ACCount = V8Arr.Find(0, 0, dr.Item("Section"))
                        If ACCount >= 0 Then
                            dr.Item("v7") = "V8"
                        Else
                            ACCount = V7Arr.Find(0, 0, dr.Item("Section"))
                            If ACCount >= 0 Then
                                dr.Item("v7") = "V7"
                            End If
                        End If
                        dtSupps.Rows.Add(dr)
                    Next ix
                Next Gc

                sl = Nothing
            End If
        Catch ex As Exception
            E7000(I & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Binds the selected supplier's rows from dtSupps to the grid and sets the record and
    ''' used-section counts. ToTable makes a separate table, so grid edits and the apply-to-all
    ''' changes in flxSuppPref_AfterEdit change this copy, not dtSupps.
    ''' </summary>
    Private Sub ShowSuppDets()
        Dim DNm As Object
        Try
            ' With no supplier chosen the grid is left as it is.
            If lstProdGrp.Text.Trim = String.Empty Then Exit Sub
            lblRecFnd.Text = "Records found : 0"
            lblSecUsed.Text = "Total sections used : 0"
            ' Quotes are doubled for the filter expression, so A'B Parts becomes 'A''B Parts'.
            Dim fn As String = "Supplier = '" & lstProdGrp.Text.Replace("'", "''") & "'"
            Dim st As String = "Supplier ASC"
            Dim view As DataView = New DataView(dtSupps)
            view.Sort = st
            view.RowFilter = fn
            Dim distinctVals As DataTable = view.ToTable()

            ' Used sections are rows whose Pref is not X; for example 10 rows with 3 at X give 7.
            Dim numRows As Integer = distinctVals.Select("Pref <> 'X'").Count
            flxSuppPref.AutoResize = True
            flxSuppPref.DataSource = distinctVals
            ' dtSupps columns also shift one place right when bound: Section at grid 1,
            ' Description 2, Sub Group 3, Pref 4, Prefix/Suffix 5.
            If Not ApartLink Then
                flxSuppPref.Cols(5).Visible = False
            End If


            flxSuppPref.Cols(0).Visible = False
            flxSuppPref.Cols("v7").Visible = False
            flxSuppPref.Cols("Supplier").Visible = False
            flxSuppPref.Cols("SGrpCode").Visible = False

            flxSuppPref.Cols(1).Width = 50
            flxSuppPref.Cols(2).Width = 150
            flxSuppPref.Cols(3).Width = 150
            flxSuppPref.Cols(4).Width = 70
            flxSuppPref.Cols(5).Width = 80
            flxSuppPref.ExtendLastCol = True
            ' Sorts on grid column 2, the section description.
            flxSuppPref.Sort(SortFlags.Ascending, 2)
            flxSuppPref.AllowFiltering = True
            flxSuppPref.Col = 4
            flxSuppPref.StartEditing()
            flxSuppPref.Editor.Select()
            UpdateGridStyle()
            lblRecFnd.Text = "Records found : " & distinctVals.Rows.Count
            lblSecUsed.Text = "Total sections used : " & numRows
        Catch ex As Exception
            E7000(DNm & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the two tables, all of whose columns hold strings. Both put Pref fourth and
    ''' Prefix/Suffix fifth, so those land in grid columns 4 and 5 in either mode, which the key,
    ''' click, edit and update code rely on; NewExport also reads the tables by position.
    ''' </summary>
    Protected Sub CreateDataTable()
        dtProds = New DataTable

        With dtProds
            .Columns.Add(New DataColumn("Section", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Section Description", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Supplier", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Pref", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Prefix/Suffix", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Date Updated", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("v7", System.Type.GetType("System.String")))
        End With
        dtSupps = New DataTable

        With dtSupps
            .Columns.Add(New DataColumn("Section", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Section Description", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Sub Group", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Pref", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Prefix/Suffix", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Date Updated", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("v7", System.Type.GetType("System.String")))
            ' Supplier and SGrpCode come last in dtSupps and are hidden in the grid; NewExport
            ' reads Supplier as column 7.
            .Columns.Add(New DataColumn("Supplier", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("SGrpCode", System.Type.GetType("System.String")))
        End With
    End Sub

    Private Sub frmSuppPref_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Function keys press the form's buttons, and Escape closes the form.
        Select Case e.KeyCode
            Case Keys.F2
                btnDisplay.PerformClick()
            Case Keys.F3
                btnUpdate.PerformClick()
            Case Keys.F4
                cmdClear.PerformClick()
            Case Keys.F5
                cmdExport.PerformClick()
            Case Keys.F6
                cmdExportAll.PerformClick()
            Case Keys.Escape
                Me.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Keeps keyboard input in an editable column: columns 4 and 5 open their own editor, a column
    ''' past 5 moves to 5, and any column before 4 moves to 4.
    ''' </summary>
    Private Sub flxSuppPref_KeyDown(sender As Object, e As KeyEventArgs) Handles flxSuppPref.KeyDown
        If flxSuppPref.Col = 4 Or flxSuppPref.Col = 5 Then
            flxSuppPref.StartEditing()
            flxSuppPref.Editor.Select()
        Else
            If flxSuppPref.Col > 5 Then
                flxSuppPref.Col = 5
                flxSuppPref.StartEditing()
                flxSuppPref.Editor.Select()

            Else
                flxSuppPref.Col = 4
                flxSuppPref.StartEditing()
                flxSuppPref.Editor.Select()

            End If
        End If

    End Sub

    Private Sub flxSuppPref_KeyUpEdit(sender As Object, e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles flxSuppPref.KeyUpEdit
        valChanged = True
    End Sub

    ''' <summary>
    ''' In supplier mode, after a typed change, offers to copy the new value to every row of the
    ''' bound table, which holds only the selected supplier's rows. Column 4 copies into Pref, and
    ''' any other column copies into Prefix/Suffix.
    ''' </summary>
    Private Sub flxSuppPref_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxSuppPref.AfterEdit
        Dim rw As Integer = flxSuppPref.Row
        If rbSupplier.Checked And valChanged Then
            Dim dt As DataTable = flxSuppPref.DataSource
            Dim col As Integer = flxSuppPref.Col
            Dim ed As String = flxSuppPref.Rows(rw)(col)
            ' An empty Pref shows a message and stops before the apply-to-all question.
            If ed = "" And col = 4 Then
                MsgBox("Please note you can only use Preference ordering on pregerence level 1.", MsgBoxStyle.Information)
                valChanged = False
                Exit Sub
            End If
            If col = 4 Then
                If MsgBoxResult.Yes = MsgBox("Do you want to apply preference level """ & ed & """ to all lines for this supplier?", MsgBoxStyle.YesNo) Then
                    ' This loop walks the table, so it changes every row, including rows hidden by
                    ' a grid filter.
                    For Each r As DataRow In dt.Rows
                        r("Pref") = ed
                    Next
                End If
                valChanged = False
                Exit Sub
            Else
                If MsgBoxResult.Yes = MsgBox("Do you want to apply the prefix/suffix """ & ed & """ to all lines for this supplier?", MsgBoxStyle.YesNo) Then
                    For Each r As DataRow In dt.Rows
                        r("Prefix/Suffix") = ed
                    Next
                End If
                valChanged = False
                Exit Sub
            End If

        End If
        valChanged = False
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        ' Sets every data row's Pref to X in the grid only; nothing is sent until Update, where X
        ' goes out as level 99. FinishEditing commits any open editor before the rows are
        ' overwritten.
        If MsgBoxResult.Yes = MsgBox("Do you want to clear all preferences?", MsgBoxStyle.YesNo) Then
            flxSuppPref.FinishEditing()
            For Each r As Row In flxSuppPref.Rows
                If r.Index > 0 Then
                    r.Item("Pref") = "X"
                End If
            Next
        End If
    End Sub

    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        ' Errors are caught and dropped here; NewExport logs its own.
        Try
            NewExport(False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes a tab-separated text file of preferences and then shows its path. Without ExportAll
    ''' it exports dtProds in product group mode or the selected supplier's rows of dtSupps; with
    ''' ExportAll it downloads every supplier again into dtSupps and exports them all.
    ''' FileMode.Create overwrites an existing file, and any exception goes to the log instead of a
    ''' message.
    ''' </summary>
    Private Sub NewExport(ByVal ExportAll As Boolean)
        Try
            Dim dvw As DataView = Nothing
            Dim heads As String = String.Empty
            Dim heads2 As String = String.Empty
            Dim rw As String = String.Empty
            Dim path1 As String = String.Empty

            If Not ExportAll Then
                If rbProdGrp.Checked Then
                    ' Exports all of dtProds, which is the last sub group displayed; because that
                    ' table is bound directly, grid edits made since then are included.
                    If Not dtProds Is Nothing AndAlso dtProds.Rows.Count > 0 Then
                        dvw = New DataView(dtProds)
                        If ApartLink Then
                            heads = "Section" & vbTab & "Section Desc" & vbTab & "Pref" & vbTab & "Prefix/Suffix" & vbTab & "Supplier"
                        Else
                            heads = "Section" & vbTab & "Section Desc" & vbTab & "Pref" & vbTab & "Supplier"
                        End If
                        path1 = Application.StartupPath & "\supppreff.txt"
                        If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then path1 = "H:\aconline\buyersguide.txt"
                    Else
                        MsgBox("Nothing to export.")
                        Exit Sub
                    End If
                Else
                    ' Supplier mode reads dtSupps, not the grid's copy, so edits not yet sent are
                    ' not in the file.
                    If Not dtSupps Is Nothing AndAlso dtSupps.Rows.Count > 0 AndAlso lstProdGrp.Text <> String.Empty Then
                        dvw = New DataView(dtSupps)
                        dvw.RowFilter = "Supplier = '" & lstProdGrp.Text.Replace("'", "''") & "'"
                        If ApartLink Then
                            heads = "Section" & vbTab & "Section Desc" & vbTab & "Subgroup" & vbTab & "Pref" & vbTab & "Prefix/Suffix" & vbTab & "Supplier"
                        Else
                            heads = "Section" & vbTab & "Section Desc" & vbTab & "Subgroup" & vbTab & "Pref" & vbTab & "Supplier"
                        End If
                        path1 = Application.StartupPath & "\supppreff.txt"
                        If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then path1 = "H:\aconline\buyersguide.txt"
                    Else
                        MsgBox("Nothing to export.")
                        Exit Sub
                    End If
                End If
            Else
                ' ShowSupp(True) reloads dtSupps without touching the supplier list, and
                ' afterwards dtSupps holds every supplier until its next reload.
                dtSupps.Clear()
                ShowSupp(True)
                dvw = New DataView(dtSupps)
                If ApartLink Then
                    heads = "Section" & vbTab & "Section Desc" & vbTab & "Subgroup" & vbTab & "Pref" & vbTab & "Prefix/Suffix" & vbTab & "Supplier"
                Else
                    heads = "Section" & vbTab & "Section Desc" & vbTab & "Subgroup" & vbTab & "Pref" & vbTab & "Supplier"
                End If
                path1 = Application.StartupPath & "\supppreffall.txt"
                If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then path1 = "H:\aconline\buyersguideall.txt"
            End If


            Using file1 As New IO.FileStream(path1, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Write)
                Using sw As New IO.StreamWriter(file1)
                    sw.WriteLine(heads)
                    For Each r As DataRow In dvw.ToTable.Rows
                        ' Column order follows the header: product group rows give Section,
                        ' Description, Pref, the optional Prefix/Suffix, then Supplier (table
                        ' columns 0, 1, 3, 4, 2); supplier rows add Sub Group from column 2 and
                        ' take Supplier from column 7.
                        If rbProdGrp.Checked And Not ExportAll Then
                            If ApartLink Then
                                rw = r(0) & vbTab & r(1) & vbTab & r(3) & vbTab & r(4) & vbTab & r(2)
                            Else
                                rw = r(0) & vbTab & r(1) & vbTab & r(3) & vbTab & r(2)
                            End If
                        Else
                            If ApartLink Then
                                rw = r(0) & vbTab & r(1) & vbTab & r(2) & vbTab & r(3) & vbTab & r(4) & vbTab & r(7)
                            Else
                                rw = r(0) & vbTab & r(1) & vbTab & r(2) & vbTab & r(3) & vbTab & r(7)
                            End If
                        End If
                        If rw <> "" Then
                            sw.WriteLine(rw)
                        End If
                    Next r
                End Using
            End Using
            MsgBox("File has been exported to -> " & path1)
        Catch ex As Exception
            WriteAClog("NewExport - " & ex.Message)
        End Try
    End Sub

    Private Sub flxSuppPref_MouseDown(sender As Object, e As MouseEventArgs) Handles flxSuppPref.MouseDown
        ' The highlighted line follows the current row after mouse and key movement.
        ACSetHighlightedLine(flxSuppPref)
    End Sub

    Private Sub flxSuppPref_KeyUp(sender As Object, e As KeyEventArgs) Handles flxSuppPref.KeyUp
        ACSetHighlightedLine(flxSuppPref)
    End Sub

    Private Sub cmdExportAll_Click(sender As Object, e As EventArgs) Handles cmdExportAll.Click
        NewExport(True)
    End Sub
End Class
End Namespace
