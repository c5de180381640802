Option Compare Text

Namespace Dalnoren
Public Class frmCatNoteMtn
    ''' <summary>
    ''' Prefix for error reports. Each Catch passes it to E7000 together with the name of the
    ''' current method.
    ''' </summary>
    Private Const ModuleName As String = "frmCatNoteMtn.vb/"
    ''' <summary>
    ''' Backs the notes grid with 16 columns. 0-14 come from the service, and 12 holds the note text
    ''' shown in txtUComm. 15 is a change flag set to "1" on edit, and UpdateNoteMaint sends only
    ''' flagged rows.
    ''' </summary>
    Private NoteAr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Private TNoteAr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    ''' <summary>
    ''' Backs the shared notes grid tdbListNotes. Column 14 keeps the status value as loaded, so
    ''' UpdateSharedNoteMaint can spot rows whose column 7 was changed in the grid.
    ''' </summary>
    Private NwDatNotes As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()

    ''' <summary>
    ''' Fills the filter combos. "(All)" sits at index 0 of the status and subgroup lists and means
    ''' no filter; GetNotes tests for that exact text. Subgroups are the first caret-delimited field
    ''' of each PrgAr entry.
    ''' </summary>
    Private Sub frmCatNoteMtn_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me, String.Empty, String.Empty, String.Empty)

        cmbStat.Items.Add("(All)")
        cmbStat.Items.Add("0")
        cmbStat.Items.Add("1")
        cmbStat.Items.Add("2")
        cmbStat.SelectedIndex = 0

        cmbSubgrp.Items.Clear()
        cmbSubgrp.Items.Add("(All)")
        For xa As Integer = 0 To UBound(PrgAr)
            cmbSubgrp.Items.Add(field(PrgAr(xa), "^", 1))
        Next
        cmbSubgrp.SelectedIndex = 0
        ' Setting the index here raises cmbNType_SelectedIndexChanged, but that handler returns at
        ' once while the form is not yet created, so the enabled state of cmbSubgrp and cmdDelete
        ' is not changed by this line.
        cmbNType.SelectedIndex = 0
    End Sub
    Private Sub frmCatNoteMtn_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Panel3 is visible in the normal notes view and hidden in the shared view opened by
    ''' cmdShared, so the same button loads whichever grid is showing.
    ''' </summary>
    Private Sub cmdDisplay_Click(sender As Object, e As System.EventArgs) Handles cmdDisplay.Click
        If Panel3.Visible Then
            txtUComm.Enabled = True
            TdbNotes.Enabled = True
            GetNotes()
        Else
            GetShredNotes()
        End If
    End Sub

    ''' <summary>
    ''' Turns the three combos into a service query, fills NoteAr from the reply and shows it in
    ''' TdbNotes. Normal notes use nType 1-4 from the status and subgroup choices; for example
    ''' status "1" with subgroup "(All)" gives Src "1", nType 2. Other note types use 5, or 6 with a
    ''' status.
    ''' </summary>
    Private Sub GetNotes()
        Dim Doc As System.Xml.XmlDocument
        Dim List As System.Xml.XmlNodeList
        Dim ErrMsg As String
        Dim nType As Integer
        Dim Src As String
        Try
            ErrMsg = String.Empty
            Me.lblRecFnd.Text = "Notes found : 0"
            ' Resetting to zero rows (0 to -1) before fetching makes an empty or failed fetch show
            ' an empty grid instead of the previous results.
            NoteAr.Clear()
            NoteAr.ReDim(0, -1, 0, 15)
            ' "0" is sent as the status value whenever no single status is chosen.
            Src = "0"
            If UCase(cmbNType.Text) = "NORMAL" Then
                'Status flag has been selected only
                If cmbStat.Text <> "(All)" And cmbSubgrp.Text = "(All)" Then
                    Src = cmbStat.Text
                    nType = 2
                End If
                'Status flag and Product group have not been selected
                If cmbStat.Text = "(All)" And cmbSubgrp.Text = "(All)" Then
                    nType = 1
                End If
                'Status flag and a Product group have been selected
                If cmbStat.Text <> "(All)" And cmbSubgrp.Text <> "(All)" Then
                    nType = 3
                    Src = cmbStat.Text
                End If
                'Product group selected
                If cmbStat.Text = "(All)" And cmbSubgrp.Text <> "(All)" Then
                    nType = 4
                End If
            Else
                'All notes that are saved with the general Id.
                If cmbStat.Text = "(All)" Then
                    nType = 5
                Else
                    nType = 6
                    Src = cmbStat.Text
                End If
            End If

            ' With RunLocal set, no request is made and the emptied array is shown as it is.
            If RunLocal = False Then
                Dim PRef As String = String.Empty
                Dim PHwM As Integer = 0

                If UCase(cmbNType.Text) = "NORMAL" Then
                    ' Ampersands in the subgroup become underscores so they do not split the query
                    ' string; FillNotesArray turns underscores in column 6 back into ampersands.
                    XmlUrl = MainUrl & "GetNote?Mc=" & SYBEMEXCode & "&V=" & Src & "&St=" & nType & "&Pg=" & Replace(cmbSubgrp.Text, "&", "_")
                Else
                    XmlUrl = MainUrl & "GetNote?Mc=" & SYBEMEXCode & "&V=" & Src & "&St=" & nType & "&Pg="
                End If
                XmlUrl = FormatUrl(XmlUrl)

                Doc = New System.Xml.XmlDocument
                GetRemoteXML(XmlUrl, Doc, ErrMsg)
                ' A parse error is recorded in VRMErr. It is shown to the user only when the reply
                ' still holds AC elements.
                If ErrMsg <> String.Empty Then VRMErr = "Parse error = " & ErrMsg

                ' The reply can hold two sets of rows, AC and AC1 (tag names match exactly, so AC
                ' does not include AC1). AC fills rows from 0, and AC1 is appended after it. For
                ' example, 10 AC rows fill 0-9, then PHwM becomes 10 and 5 AC1 rows fill 10-14.
                If Doc.GetElementsByTagName("AC").Count > 0 Then
                    If ErrMsg <> String.Empty Then MsgBox(ErrMsg, MsgBoxStyle.Exclamation)
                    List = Doc.GetElementsByTagName("AC" & PRef)
                    If List.Count > 0 Then
                        FillNotesArray(List, PRef, PHwM)
                        If Doc.GetElementsByTagName("AC1").Count > 0 Then
                            PRef = "1"
                            PHwM = (NoteAr.UpperBound(1) + 1)
                            List = Doc.GetElementsByTagName("AC" & PRef)
                            If List.Count > 0 Then
                                FillNotesArray(List, PRef, PHwM)
                            End If
                        End If
                    End If
                End If
            End If
            ' Sorts every loaded row ascending by column 0 as text, across both sets.
            NoteAr.QuickSort(NoteAr.LowerBound(1), NoteAr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            TdbNotes.AllowFiltering = True
            UpdateTdbGrid(TdbNotes, NoteAr)
            TdbNotes.Refresh()
            ' No data return just refresh TDBGrid. needed to clear data in case previous fetch
            If TdbNotes.Rows.Count > TdbNotes.Rows.Fixed Then
                SetRow(TdbNotes, 0)
                tdbNotes_PostEvent(1)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Copies XML rows into NoteAr starting at row z. An empty PN sizes the array to the list. Any
    ''' other PN raises the row bound by List.Count so that rows z onward have room. Normal notes
    ''' read several child nodes per element; other types read only caret fields of child 0.
    ''' </summary>
    Private Sub FillNotesArray(ByRef List As System.Xml.XmlNodeList, ByVal PN As String, ByVal z As Integer)
        Try
            If PN = String.Empty Then
                NoteAr.ReDim(0, List.Count - 1, 0, 15)
            Else
                NoteAr.ReDim(0, NoteAr.UpperBound(1) + List.Count, 0, 15)
            End If
            ' Shows the count of the list being copied, not the running total.
            lblRecFnd.Text = "Notes found : " & List.Count()

            For xa As Integer = 0 To List.Count - 1
                If UCase(cmbNType.Text) = "NORMAL" Then
                    NoteAr(xa + z, 0) = field(List.Item(xa).ChildNodes(0).InnerXml, "^", 1)
                    NoteAr(xa + z, 1) = field(List.Item(xa).ChildNodes(0).InnerXml, "^", 2)
                    NoteAr(xa + z, 2) = field(List.Item(xa).ChildNodes(0).InnerXml, "^", 3)
                    ' Child 2 is read as a number and shown with one decimal, e.g. "12" becomes
                    ' "12.0". Text that is not numeric gives "0.0".
                    NoteAr(xa + z, 3) = Format(Val(List.Item(xa).ChildNodes(2).InnerXml), "0.0")
                    NoteAr(xa + z, 4) = List.Item(xa).ChildNodes(1).InnerXml
                    ' A year range whose second part is zero or missing is cut to its first part.
                    ' For example, "2001-0" becomes "2001", while "1998-2004" is kept.
                    If Val(field(NoteAr(xa + z, 4), "-", 2)) = 0 Then NoteAr(xa + z, 4) = field(NoteAr(xa + z, 4), "-", 1)
                    'The note - position 4 in the array
                    NoteAr(xa + z, 5) = field(List.Item(xa).ChildNodes(0).InnerXml, "^", 4)
                    ' Undoes the ampersand-to-underscore swap used in requests.
                    NoteAr(xa + z, 6) = Replace(field(List.Item(xa).ChildNodes(0).InnerXml, "^", 6), "_", "&")
                    NoteAr(xa + z, 7) = List.Item(xa).ChildNodes(3).InnerXml
                    ' The seventh caret field of child 0 is shown in day/month/year form.
                    NoteAr(xa + z, 8) = Format(field(List.Item(xa).ChildNodes(0).InnerXml, "^", 7), "dd/MM/yyyy", True)
                    NoteAr(xa + z, 9) = List.Item(xa).ChildNodes(5).InnerXml
                    NoteAr(xa + z, 10) = List.Item(xa).ChildNodes(7).InnerXml.Replace("&amp;", "&")
                    NoteAr(xa + z, 11) = field(List.Item(xa).ChildNodes(4).InnerXml, "^", 2)
                    ' The note text is the first caret field of child 4's plain text, with
                    ' character code 194 removed. tdbNotes_PostEvent shows this column and
                    ' txtUComm_TextChanged writes it back.
                    NoteAr(xa + z, 12) = Replace(field(List.Item(xa).ChildNodes(4).InnerText, "^", 1), Chr(194), String.Empty)
                    NoteAr(xa + z, 13) = List.Item(xa).ChildNodes(6).InnerXml
                    NoteAr(xa + z, 14) = field(List.Item(xa).ChildNodes(4).InnerXml, "^", 3)
                Else
                    NoteAr(xa, 0) = String.Empty
                    NoteAr(xa, 1) = String.Empty
                    NoteAr(xa, 2) = String.Empty
                    NoteAr(xa, 3) = String.Empty
                    NoteAr(xa, 4) = String.Empty
                    NoteAr(xa, 5) = field(List.Item(xa).ChildNodes(0).InnerXml, "^", 3)
                    NoteAr(xa, 6) = String.Empty
                    NoteAr(xa, 7) = field(List.Item(xa).ChildNodes(0).InnerXml, "^", 2)
                    NoteAr(xa, 8) = Format(field(List.Item(xa).ChildNodes(0).InnerXml, "^", 1), "dd/MM/yyyy", True)
                    NoteAr(xa, 9) = String.Empty
                    NoteAr(xa, 10) = field(List.Item(xa).ChildNodes(0).InnerXml, "^", 4)
                    NoteAr(xa, 12) = field(List.Item(xa).ChildNodes(0).InnerText, "^", 5)
                    NoteAr(xa, 11) = field(field(List.Item(xa).ChildNodes(0).InnerXml, "^", 6), "Â", 1)
                    ' The seventh field holds the note id, which UpdateNoteMaint sends as Nid.
                    NoteAr(xa, 13) = field(List.Item(xa).ChildNodes(0).InnerXml, "^", 7)
                    NoteAr(xa, 14) = field(field(List.Item(xa).ChildNodes(0).InnerXml, "^", 6), Chr(165), 2)

                End If
            Next
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the current row's note text in txtUComm. When the text differs, assigning it raises
    ''' txtUComm_TextChanged, which stores it back in column 12 and sets the row's change flag.
    ''' </summary>
    Private Sub tdbNotes_PostEvent(ByVal MsgId As Integer)

        Try
            txtUComm.Text = NoteAr(GetRow(TdbNotes), 12)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' When the cell moves onto column 7 (status) and the array has more than one row, the editor
    ''' opens at once so the user can type the flag directly.
    ''' </summary>
    Private Sub tdbNotes_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbNotes.RowColChange
        Try

            If TdbNotes.Row < TdbNotes.Rows.Fixed Then Exit Sub
            If NoteAr.UpperBound(1) > 0 Then
                If TdbNotes.Col = 7 Then
                    TdbNotes.StartEditing()
                    TdbNotes.Editor.Select()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A click on a data row, not a header row, refreshes the note text box for that row.
    ''' </summary>
    Private Sub tdbNotes_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TdbNotes.MouseClick
        Try
            If TdbNotes.MouseRow < TdbNotes.Rows.Fixed Then Exit Sub
            tdbNotes_PostEvent(1)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When a mouse click lands on a column that cannot be edited, the column change is cancelled
    ''' and the previous column restored. The new row is still applied, so the click selects the row
    ''' without leaving the cursor on a read-only cell.
    ''' </summary>
    Private Sub tdbNotes_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles TdbNotes.AfterRowColChange
        Dim Rng As C1.Win.C1FlexGrid.CellRange
        Try
            Rng = e.NewRange
            If Rng.TopRow <> TdbNotes.MouseRow Then Exit Sub
            If TdbNotes.Cols(TdbNotes.Col).AllowEditing = False Then
                e.Cancel = True
                Rng = e.OldRange
                TdbNotes.Col = Rng.LeftCol
                Rng = e.NewRange
                TdbNotes.Row = Rng.TopRow
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' On entering the grid, puts the cursor on column 7 of the clicked row, or of the first row,
    ''' and opens the editor. Rows and column are set inside BeginUpdate/EndUpdate so the grid
    ''' repaints once.
    ''' </summary>
    Private Sub tdbNotes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbNotes.Enter
        Try
            If TdbNotes.Rows.Count <= TdbNotes.Rows.Fixed Then Exit Sub
            If TdbNotes.Row < TdbNotes.Rows.Fixed Then SetRow(TdbNotes, 0)
            If NoteAr.UpperBound(1) <> 0 Then
                TdbNotes.BeginUpdate()
                TdbNotes.Col = 7
                If TdbNotes.MouseRow >= TdbNotes.Rows.Fixed Then TdbNotes.Row = TdbNotes.MouseRow
                TdbNotes.EndUpdate()
                TdbNotes.StartEditing()
                TdbNotes.Editor.Select()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Up and Down refresh the note text box. Enter is swallowed so the grid does not act on it,
    ''' and Escape closes the form.
    ''' </summary>
    Private Sub tdbNotes_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TdbNotes.KeyDown
        Try
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
                tdbNotes_PostEvent(1)
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Escape Then
                Me.Dispose()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Up and Down typed while a cell is being edited also refresh the note text box.
    ''' </summary>
    Private Sub TdbNotes_KeyDownEdit(sender As Object, e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles TdbNotes.KeyDownEdit
        Try
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
                tdbNotes_PostEvent(1)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Checks edits in three columns: 7 (status 0-2), 14 (print flag) and 4 (year range). A bad
    ''' value is replaced by the stored one. A changed value is copied into NoteAr and the row is
    ''' flagged in column 15. For example, typing "5" in column 7 is reverted, while changing "1" to
    ''' "2" stores "2" and flags the row.
    ''' </summary>
    Private Sub TdbNotes_ValidateEdit(sender As Object, e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles TdbNotes.ValidateEdit

        Try
            Dim Rw As Integer
            If e.Row < TdbNotes.Rows.Fixed Then Exit Sub
            Rw = GetRow(TdbNotes)
            If e.Col = 7 Then
                If Val(TdbNotes.Editor.Text) < 0 Or Val(TdbNotes.Editor.Text) > 2 Then
                    TdbNotes.Editor.Text = TdbNotes.GetData(e.Row, e.Col)
                End If
                ' Compares the numeric form with the stored cell, so re-entering the same value
                ' leaves the row unflagged and it is not sent on update.
                If CStr(Val(TdbNotes.Editor.Text)) = TdbNotes.GetData(e.Row, e.Col) Then Exit Sub
                NoteAr(Rw, 7) = TdbNotes.Editor.Text
                NoteAr(Rw, 15) = "1"
            End If
            ' A print-flag entry longer than one character must equal 1, otherwise the user is
            ' warned and the stored value restored. Single-character entries then face the same
            ' 0-2 range test as the status.
            If e.Col = 14 Then

                If Len(TdbNotes.Editor.Text) > 1 And Val(TdbNotes.Editor.Text) <> 1 Then
                    MsgBox("Please enter 1 to print this note on Invoice", MsgBoxStyle.Information, "Valid print flag")
                    TdbNotes.Editor.Text = TdbNotes.GetData(e.Row, e.Col)
                End If

                If Val(TdbNotes.Editor.Text) < 0 Or Val(TdbNotes.Editor.Text) > 2 Then
                    TdbNotes.Editor.Text = TdbNotes.GetData(e.Row, e.Col)
                End If
                If CStr(Val(TdbNotes.Editor.Text)) = TdbNotes.GetData(e.Row, e.Col) Then Exit Sub
                NoteAr(Rw, 14) = TdbNotes.Editor.Text
                NoteAr(Rw, 15) = "1"
            End If
            ' The year range is checked only when the text actually changed, and is stored only
            ' when InValidYearRange accepts it.
            If e.Col = 4 Then
                If TdbNotes.Editor.Text = TdbNotes.GetData(e.Row, e.Col) Then Exit Sub
                If InValidYearRange(Me.TdbNotes.Editor.Text) Then
                    MsgBox("Please enter a valid date range as yyyy-yyyy", MsgBoxStyle.Information, "Valid Date Range")
                    TdbNotes.Editor.Text = TdbNotes.GetData(e.Row, e.Col)
                Else
                    NoteAr(Rw, 4) = TdbNotes.Editor.Text
                    NoteAr(Rw, 15) = "1"
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True unless the editor text splits on "-" into two parts of exactly four characters
    ''' that also read as four-digit numbers. For example, "1998-2004" returns False; "98-2004" and
    ''' "199a-2004" return True, since Val("199a") is 199. The loop runs once, as a block that Exit
    ''' Do leaves early.
    ''' </summary>
    Private Function InValidYearRange(ByVal value As String) As Boolean
        Dim ReturnValue As Boolean = True

        Try
            Do While 2
                If Not Len(field(TdbNotes.Editor.Text, "-", 1)) = 4 Then Exit Do
                If Not Len(field(TdbNotes.Editor.Text, "-", 2)) = 4 Then Exit Do

                If Not CStr(Val(field(TdbNotes.Editor.Text, "-", 1))).Length = 4 Then Exit Do
                If Not CStr(Val(field(TdbNotes.Editor.Text, "-", 2))).Length = 4 Then Exit Do
                ReturnValue = False
                Exit Do
            Loop
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
        Return ReturnValue

    End Function
    ''' <summary>
    ''' The status column accepts one character only.
    ''' </summary>
    Private Sub TdbNotes_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles TdbNotes.SetupEditor
        Dim tb As TextBox
        Try
            If e.Col = 7 Then
                tb = CType(Me.TdbNotes.Editor, TextBox)
                tb.MaxLength = 1
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Other note types have no product subgroup, so the subgroup filter is turned off. The
    ''' obsolete-notes delete is also turned off for the "General" type. The Created check skips the
    ''' change while the form is still loading.
    ''' </summary>
    Private Sub cmbNType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNType.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            If cmbNType.Text = "General" Then
                cmbSubgrp.Enabled = False
                cmdDelete.Enabled = False
            Else
                cmbSubgrp.Enabled = True
                cmdDelete.Enabled = True
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' FinishEditing runs before the update so a pending cell edit passes through ValidateEdit and
    ''' reaches NoteAr. The update runs only when grid row 1, column 1 has a value. In the shared
    ''' view the shared grid is saved instead.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        If Panel3.Visible = True Then
            If TdbNotes.Rows(1)(1) IsNot Nothing Then
                TdbNotes.FinishEditing()
                UpdateNoteMaint()
                cmbStat.Focus()
            End If
        Else
            UpdateSharedNoteMaint()
        End If
    End Sub
    ''' <summary>
    ''' Builds a SOAP UpdateNote request by string concatenation and posts it through PostWS. Only
    ''' rows with column 15 set are included. Each note sends status (V), id (Nid) and a combined
    ''' Com string: "text^col11^col14~Per" for normal notes, or "GENERALNOTE~text^col11", the second
    ''' separator, then "col14~Per" for the general type.
    ''' </summary>
    Private Sub UpdateNoteMaint()
        Dim x As Integer
        Dim SXm As String
        Dim SNote As String
        Dim SPara(3, 1) As String
        Dim Rtn As String = String.Empty
        Dim ErrorsList As String = String.Empty
        Try
            ' Nothing is sent when no rows are loaded or the array has fewer than 14 columns.
            If NoteAr.UpperBound(1) < 0 Then Exit Sub
            If NoteAr.UpperBound(2) < 13 Then Exit Sub
            ' The button stays disabled while the request is built and posted, so it cannot be
            ' pressed twice.
            cmdUpdate.Enabled = False
            Dim Per As String = String.Empty
            If RunLocal = False Then
                SXm = "<?xml version" & "=" & """" & "1.0" & """" & " encoding=" & """" & "utf-8" & """" & "?>" & vbCrLf
                SXm = SXm & "<soap:Envelope xmlns:xsi=" & """" & "http://www.w3.org/2001/XMLSchema-instance" & """" & " xmlns:xsd=" & """" & "http://www.w3.org/2001/XMLSchema" & """" & " xmlns:soap=" & """" & "http://schemas.xmlsoap.org/soap/envelope/" & """" & ">" & vbCrLf
                SXm = SXm & "  <soap:Body>" & vbCrLf
                SXm = SXm & "    <UpdateNote xmlns=" & """" & "https://www.catalogue-service.example/services/ACWeb/" & """" & ">" & vbCrLf
                SXm = SXm & "      <prfs>" & vbCrLf
                SXm = SXm & "        <notes>" & vbCrLf

                For x = 0 To NoteAr.UpperBound(1)
                    If NoteAr(x, 15) <> String.Empty Then
                        ' Per is the end year of the range, or the start year when there is no
                        ' end. For example, "1998-2004" gives "2004" and "2001" gives "2001".
                        Per = field(NoteAr(x, 4), "-", 2)
                        If Val(Per) = 0 Then Per = field(NoteAr(x, 4), "-", 1)
                        SXm = SXm & "          <note>" & vbCrLf
                        SXm = SXm & "            <V>" & NoteAr(x, 7) & "</V>" & vbCrLf
                        SXm = SXm & "            <Nid>" & NoteAr(x, 13) & "</Nid>" & vbCrLf
                        ' The note text is escaped for XML because it is placed inside an element.
                        SNote = System.Security.SecurityElement.Escape(CStr(field(NoteAr(x, 12), "^", 1)))
                        If UCase(cmbNType.Text) = "GENERAL" Then
                            SNote = "GENERALNOTE~" & SNote
                            SXm = SXm & "            <Com>" & SNote & "^" & NoteAr(x, 11) & Chr(165) & NoteAr(x, 14) & "~" & Per & "</Com>" & vbCrLf
                        Else
                            SXm = SXm & "            <Com>" & SNote & "^" & NoteAr(x, 11) & "^" & NoteAr(x, 14) & "~" & Per & "</Com>" & vbCrLf
                        End If
                        SXm = SXm & "          </note>" & vbCrLf
                    End If
                Next

                SXm = SXm & "        </notes>" & vbCrLf
                SXm = SXm & "      </prfs>" & vbCrLf
                SXm = SXm & "    </UpdateNote>" & vbCrLf
                SXm = SXm & "  </soap:Body>" & vbCrLf

                SXm = SXm & "</soap:Envelope>"

                ' Name/value pairs of HTTP headers handed to PostWS. Content-Length is the
                ' character count of the envelope.
                SPara(0, 0) = "Host"
                SPara(0, 1) = "www.catalogue-service.example"
                SPara(1, 0) = "Content-Type"
                SPara(1, 1) = "text/xml; charset=utf-8"
                SPara(2, 0) = "Content-Length"
                SPara(2, 1) = Len(SXm)
                SPara(3, 0) = "SOAPAction"
                SPara(3, 1) = "https://www.catalogue-service.example/services/ACWeb/UpdateNote"
                If PostWS(SXm, SPara, "https://www.catalogue-service.example/ACWeb/acweb.asmx", "POST", Rtn, ErrorsList) = True Then
                    MsgBox("Catalogue notes complete.        ", MsgBoxStyle.Information, "Update")
                Else
                    MsgBox("Please contact Contoso Technical Support and quote : Notes update. " & ErrorsList)
                End If
            End If
            cmdUpdate.Enabled = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' After a confirmation that defaults to No, asks the service (V=7) to delete every obsolete
    ''' note, i.e. status 2. No reply document is read.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            'Confirm deletion of ageing notes - 7th november 2017
            If MsgBox("Are you sure you want to delete all notes that are marked as Obsolete?   (status flag = 2)   ", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Delete notes") = MsgBoxResult.No Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=7"
            GetRemoteXML(XmlUrl, Nothing, "")
            Me.Cursor = Cursors.Default
            MsgBox("All Obsolete Catalogue notes have been deleted.            ", MsgBoxStyle.Information, "Delete notes")

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' In the shared view, Quit returns to the normal view and restores the controls that cmdShared
    ''' hid; in the normal view it closes the form.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        If Panel4.Visible Then
            Panel3.Visible = True
            Panel4.Visible = False
            cmdDelete.Visible = True
            cmdShared.Visible = True
            Panel2.Visible = True
            Panel5.Visible = False
            cmdExport.Visible = True
        Else
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Switches to the shared view. cmdDisplay, cmdUpdate and the function keys check
    ''' Panel3.Visible to decide which grid they act on.
    ''' </summary>
    Private Sub cmdShared_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShared.Click
        Panel4.Visible = True
        Panel3.Visible = False

        cmdDelete.Visible = False
        cmdShared.Visible = False
        Panel2.Visible = False
        Panel5.Visible = True
        cmdExport.Visible = False

    End Sub
    ''' <summary>
    ''' Loads shared notes (V=123) into NwDatNotes and shows them in tdbListNotes. The grid is
    ''' hidden while loading and the wait cursor is reset in Finally, even on error.
    ''' </summary>
    Private Sub GetShredNotes()
        Dim x As Integer
        Dim List As System.Xml.XmlNodeList
        Dim ErrMsg As String

        Try
            ErrMsg = String.Empty
            Me.Cursor = Cursors.WaitCursor
            tdbListNotes.Visible = False
            NwDatNotes.Clear()
            NwDatNotes.ReDim(0, -1, 0, 0)

            ' DoingEvents is raised around DoEvents so the hidden grid and the wait cursor paint
            ' before the blocking request.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False

            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=123"
            VObjXml = New System.Xml.XmlDocument
            GetRemoteXML(XmlUrl, VObjXml, ErrMsg)
            If ErrMsg <> String.Empty Then VRMErr = "Parse error = " & ErrMsg

            ' Rows are read only when the reply's second top-level node has child elements;
            ' otherwise NwDatNotes stays empty.
            If VObjXml.ChildNodes(1).ChildNodes.Count <> 0 Then
                List = VObjXml.GetElementsByTagName("AC")
                NwDatNotes.ReDim(0, List.Count - 1, 0, 14)
                For x = 0 To List.Count - 1
                    NwDatNotes(x, 0) = field(List.Item(x).InnerText, "^", 1)
                    NwDatNotes(x, 1) = field(List.Item(x).InnerText, "^", 2)
                    NwDatNotes(x, 2) = field(List.Item(x).InnerText, "^", 3)
                    NwDatNotes(x, 3) = Format(Val(List.Item(x).ChildNodes(2).InnerText), "0.0")
                    NwDatNotes(x, 4) = List.Item(x).ChildNodes(1).InnerText
                    NwDatNotes(x, 5) = field(List.Item(x).InnerText, "^", 4)
                    NwDatNotes(x, 6) = field(List.Item(x).InnerText, "^", 6)
                    NwDatNotes(x, 7) = List.Item(x).ChildNodes(3).InnerText
                    NwDatNotes(x, 8) = Format(field(List.Item(x).ChildNodes(0).InnerXml, "^", 7), "dd/MM/yyyy", True)
                    NwDatNotes(x, 9) = List.Item(x).ChildNodes(5).InnerXml
                    NwDatNotes(x, 10) = List.Item(x).ChildNodes(7).InnerXml
                    NwDatNotes(x, 11) = field(List.Item(x).ChildNodes(4).InnerXml, "^", 2)
                    NwDatNotes(x, 12) = Replace(field(List.Item(x).ChildNodes(4).InnerXml, "^", 1), Chr(194), String.Empty)
                    NwDatNotes(x, 13) = List.Item(x).ChildNodes(6).InnerXml
                    ' Column 14 keeps a copy of the loaded status (child 3, like column 7).
                    ' UpdateSharedNoteMaint compares it with the grid to find changed rows.
                    NwDatNotes(x, 14) = List.Item(x).ChildNodes(3).InnerText
                Next
            End If
            VObjXml = Nothing

            tdbListNotes.Visible = True
            SetRow(tdbListNotes, 0)
            UpdateTdbGrid(tdbListNotes, NwDatNotes)
            tdbListNotes.Refresh()
            ' Scrolls so the first data row is at the top.
            tdbListNotes.TopRow = tdbListNotes.Rows.Fixed
            tdbListNotes.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Shared-note status must be 0 or 1. Any other value is rejected with a message, the edit is
    ''' cancelled and the stored cell value is put back.
    ''' </summary>
    Private Sub tdbListNotes_ValidateEdit(sender As Object, e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles tdbListNotes.ValidateEdit

        Try
            If Val(tdbListNotes.Editor.Text) < 0 Or Val(tdbListNotes.Editor.Text) > 1 Then
                tdbListNotes.Editor.Text = "0"
                MsgBox("Invalid value, please re-enter   ", MsgBoxStyle.Information, "Invalid")
                e.Cancel = True
                tdbListNotes.Editor.Text = tdbListNotes.GetData(e.Row, e.Col)
                tdbListNotes.FinishEditing()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' The status column accepts one character only.
    ''' </summary>
    Private Sub tdbListNotes_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles tdbListNotes.SetupEditor
        Dim tb As TextBox
        Try
            If e.Col = 7 Then
                tb = CType(Me.tdbListNotes.Editor, TextBox)
                tb.MaxLength = 1
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Saves changed statuses one row at a time, then reloads the shared list into SharedNotesINV.
    ''' For example, if grid row x shows "1" while column 14 holds "0", both columns become "1". A
    ''' V=124 request is then sent with the new value, the code and the note id joined by carets.
    ''' </summary>
    Private Sub UpdateSharedNoteMaint()
        Dim x As Integer
        Dim y As Integer
        Dim s As String
        Dim DocOut As System.Xml.XmlDocument
        Dim List As System.Xml.XmlNodeList
        Dim ErrMsg As String = String.Empty

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Commits any open cell edit so its value is read by GetData below.
            tdbListNotes.FinishEditing()
            tdbListNotes.Visible = False
            For x = 0 To NwDatNotes.UpperBound(1)
                ' Array row x sits at grid row x plus the number of fixed rows.
                s = CStr(tdbListNotes.GetData(x + tdbListNotes.Rows.Fixed, 7))
                If CStr(NwDatNotes(x, 14)) <> s Then
                    NwDatNotes(x, 14) = s
                    NwDatNotes(x, 7) = s
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & s & "^" & SYBEMEXCode & "^" & NwDatNotes(x, 13) & "&V=124"
                    GetRemoteXML(XmlUrl, Nothing, "")
                End If
            Next x


            ' SharedNotesINV is emptied first and refilled only when the reload has no error. Each
            ' entry holds the full text of one AC element.
            SharedNotesINV.Clear()
            SharedNotesINV.ReDim(0, -1, 0, 0)
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=123"
            DocOut = New System.Xml.XmlDocument
            Call GetRemoteXML(XmlUrl, DocOut, ErrMsg)
            If ErrMsg = String.Empty Then
                If DocOut.GetElementsByTagName("AC").Count > 0 Then
                    List = DocOut.GetElementsByTagName("AC")
                    SharedNotesINV.ReDim(0, List.Count - 1, 0, 0)
                    For y = 0 To List.Count - 1
                        SharedNotesINV(y, 0) = List.Item(y).InnerText
                    Next
                End If
            End If
            DocOut = Nothing
            MsgBox("Lines have been updated        ", MsgBoxStyle.Information, "Updated")

            UpdateTdbGrid(tdbListNotes, NwDatNotes)
            tdbListNotes.Visible = True
            SetRow(tdbListNotes, 0)
            tdbListNotes.Refresh()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the edited note text in column 12 of the current row and sets its change flag, so
    ''' UpdateNoteMaint sends it. The text is trimmed before storing, and nothing is stored when no
    ''' rows are loaded.
    ''' </summary>
    Private Sub txtUComm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUComm.TextChanged
        Dim Rw As Integer

        Try
            Rw = GetRow(TdbNotes)
            If NoteAr.UpperBound(1) < 0 Then Exit Sub
            NoteAr(Rw, 15) = "1"
            NoteAr(Rw, 12) = txtUComm.Text.Trim()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Form-level shortcuts: Esc quits, F2 updates, F3 displays. F4-F6 act only in the normal view,
    ''' since those buttons are hidden in the shared view. F1 does nothing.
    ''' </summary>
    Private Sub frmCatNoteMtn_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                cmdQuit.PerformClick()
            Case Keys.F1
            Case Keys.F2
                cmdUpdate.PerformClick()
            Case Keys.F3
                cmdDisplay.PerformClick()
            Case Keys.F4
                If Panel3.Visible Then
                    cmdDelete.PerformClick()
                End If
            Case Keys.F5
                If Panel3.Visible Then
                    cmdShared.PerformClick()
                End If
            Case Keys.F6
                If Panel3.Visible Then
                    cmdExport.PerformClick()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Writes the notes grid as comma-separated text to Notes.txt in the program folder. Errors go
    ''' to the log and are not shown to the user.
    ''' </summary>
    Private Sub cmdExport_Click(sender As Object, e As System.EventArgs) Handles cmdExport.Click
        Try
            TdbNotes.SaveGrid(Application.StartupPath & "\Notes.txt", C1.Win.C1FlexGrid.FileFormatEnum.TextComma)
            MsgBox("Notes exported to --> " & Application.StartupPath & "\Notes.txt", MsgBoxStyle.Information, "Catalogue Note Maintenance")
        Catch ex As Exception
            WriteAClog("cmdExport_Click - " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
