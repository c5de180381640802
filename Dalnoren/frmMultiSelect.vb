' A filter dialog for the parts grid. The user picks supplier (column 7), model (column 1) and
' description (column 3) values from the rows of the shared PrtGrd, and OK copies the matching
' rows into TmpGrd, which is then pushed into MainForm's tdbParts. The optSupp radio buttons
' choose which category lstSelect shows, and OptionChange rebuilds it. Ticking or unticking an
' entry runs SelectItem, which copies that choice into lstSupp, lstModel or lstDesc. Those lists
' keep the choices when the user switches category. Every handler sends exceptions to E7000,
' tagged with ModuleName plus the method name. Under Option Compare Text, string comparisons and
' InStr calls in this file ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Namespace Dalnoren
Public Class frmMultiSelect
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Prefix for error reports, so E7000 receives "frmMultiSelect/" followed by the failing
    ''' method's name.
    ''' </summary>
    Dim ModuleName As String = "frmMultiSelect/"
    ''' <summary>
    ''' Only the Space-key handler uses this, to hold lstSelect's current index while it toggles
    ''' that item.
    ''' </summary>
    Dim SelectedIndex As Integer
    ''' <summary>
    ''' Set in Load. It stays Nothing if no form named MainForm is found, and then cmdOk still
    ''' builds TmpGrd but skips every grid update.
    ''' </summary>
    Dim mform As MainForm

    Private Sub frmMultiSelect_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Centres the dialog first; the next step then overrides only the vertical position,
            ' aligning its top with the main form.
            CentreMe(Me)

            mform = FindFormByName("MainForm")
            If Not mform Is Nothing Then
                Me.Top = mform.Top
            End If

        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub frmMultiSelect_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Escape           'Esc
                    ' Esc, F2 and F3 act like the Quit, OK and Refresh buttons. SuppressKeyPress
                    ' stops the key from also reaching the focused control.
                    e.SuppressKeyPress = True
                    cmdQuit.PerformClick()
                Case Keys.F2
                    e.SuppressKeyPress = True
                    cmdOk.PerformClick()
                Case Keys.F3
                    e.SuppressKeyPress = True
                    cmdRefresh.PerformClick()
                ' Space toggles the current lstSelect item here. Suppressing the key keeps the
                ' CheckedListBox from toggling the same item a second time, and SelectItem then
                ' mirrors the new state into the category list.
                Case Keys.Space
                    If ActiveControl Is lstSelect Then
                        e.SuppressKeyPress = True
                        SelectedIndex = lstSelect.SelectedIndex
                        ' A SelectedIndex of -1 means no item is current, so there is nothing to
                        ' toggle.
                        If SelectedIndex >= 0 Then
                            lstSelect.SetItemChecked(SelectedIndex, Not lstSelect.GetItemChecked(SelectedIndex))
                            SelectItem()
                        End If
                    End If
            End Select
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Try
            ' Disposing closes the form without touching TmpGrd or the main grid, so the parts
            ' grid keeps its current rows.
            Dispose()        'Form destroys itself
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds TmpGrd from PrtGrd rows that fit the chosen values, shows it in MainForm's parts
    ''' grid, then disposes the form. A row fits when its value is in at least one non-empty choice
    ''' list, and it also appears in every other non-empty list.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim Order As String = String.Empty
        Dim i As Integer
        Dim z As Integer
        Dim tmpSupp As String = String.Empty
        Dim tmpDesc As String = String.Empty
        Dim tmpMod As String = String.Empty
        Dim LetIn As Boolean

        Try
            '----------- Check if there are selected supp,mod,desc.

            For i = 0 To lstSupp.Items.Count - 1
                ' Joins the non-blank choices, each followed by a comma. For example, the items A
                ' and B become "A,B,", the form that the InStr lookups below rely on.
                If Trim(lstSupp.Items(i)) <> String.Empty Then
                    tmpSupp = tmpSupp & lstSupp.Items(i) & ","
                End If
            Next
            For i = 0 To lstDesc.Items.Count - 1
                If Trim(lstDesc.Items(i)) <> String.Empty Then
                    tmpDesc = tmpDesc & lstDesc.Items(i) & ","
                End If
            Next
            For i = 0 To lstModel.Items.Count - 1
                If Trim(lstModel.Items(i)) <> String.Empty Then
                    tmpMod = tmpMod & lstModel.Items(i) & ","
                End If
            Next
            '----------- Check all records, allow them if match, and have selected supp,mod,desc.

            FiltArray = True
            ' TmpGrd is cleared and sized to PrtGrd's shape. AddData then grows it one row at a
            ' time, so the final row count equals the number of matches.
            TmpGrd.Clear()
            TmpGrd.ReDim(0, PrtGrd.UpperBound(1), 1, PrtGrd.UpperBound(2))
            ' z counts the rows copied so far. AddData writes the first match into row 1, so row 0
            ' is never filled with a part.
            z = 0
            For i = 0 To PrtGrd.UpperBound(1)
                ' Rows with a blank column 1 are skipped, whatever the choices are.
                If Trim(PrtGrd(i, 1)) <> String.Empty Then
                    LetIn = False
                    ' First pass is driven by suppliers: a row whose column 7 equals a chosen
                    ' supplier must also pass any description and model checks before it is
                    ' copied.
                    If Trim(tmpSupp) <> String.Empty Then
                        Dim n As Integer = field_max(tmpSupp, ",")   'n = total fields in Code stringsupp
                        Dim x As Integer
                        For x = 1 To n
                            ' Under Option Compare Text this equality ignores case. The checks on
                            ' the other lists use InStr on the joined string with the value
                            ' wrapped in commas, so only a whole field matches.
                            If field(tmpSupp, ",", x) = PrtGrd(i, 7) Then
                                LetIn = True
                                If Trim(tmpDesc) <> String.Empty Then
                                    ' Prefixing a comma makes the first field findable too. For
                                    ' example, tmpDesc "X,Y," becomes ",X,Y,", which contains
                                    ' ",X," and ",Y," but not ",XY,".
                                    If InStr("," & tmpDesc, "," & PrtGrd(i, 3) & ",") = 0 Then
                                        LetIn = False
                                    End If
                                End If
                                If Trim(tmpMod) <> String.Empty Then
                                    If InStr("," & tmpMod, "," & PrtGrd(i, 1) & ",") = 0 Then
                                        LetIn = False
                                    End If
                                End If
                                If LetIn = True Then
                                    AddData(z, i)
                                End If
                            End If
                        Next
                    End If
                    ' Runs only if the supplier pass did not copy the row, so a row is copied at
                    ' most once across the three passes. It repeats the test driven by models in
                    ' column 1.
                    If Not LetIn And Trim(tmpMod) <> String.Empty Then
                        Dim n As Integer = field_max(tmpMod, ",")  'n = total fields in Code stringmod
                        Dim x As Integer
                        For x = 1 To n
                            If field(tmpMod, ",", x) = PrtGrd(i, 1) Then
                                LetIn = True
                                If Trim(tmpDesc) <> String.Empty Then
                                    If InStr("," & tmpDesc, "," & PrtGrd(i, 3) & ",") = 0 Then
                                        LetIn = False
                                    End If
                                End If
                                If Trim(tmpSupp) <> String.Empty Then
                                    If InStr("," & tmpSupp, "," & PrtGrd(i, 7) & ",") = 0 Then
                                        LetIn = False
                                    End If
                                End If
                                If LetIn = True Then
                                    AddData(z, i)
                                End If
                            End If
                        Next
                    End If
                    ' Last pass, driven by descriptions in column 3. With only descriptions
                    ' chosen, this is the only pass that can copy a row.
                    If Not LetIn And Trim(tmpDesc) <> String.Empty Then
                        Dim n As Integer = field_max(tmpDesc, ",")  'n = total fields in Code stringdesc
                        Dim x As Integer
                        For x = 1 To n
                            If field(tmpDesc, ",", x) = PrtGrd(i, 3) Then
                                LetIn = True
                                If Trim(tmpSupp) <> String.Empty Then
                                    If InStr("," & tmpSupp, "," & PrtGrd(i, 7) & ",") = 0 Then
                                        LetIn = False
                                    End If
                                End If
                                If Trim(tmpMod) <> String.Empty Then
                                    If InStr("," & tmpMod, "," & PrtGrd(i, 1) & ",") = 0 Then
                                        LetIn = False
                                    End If
                                End If
                                If LetIn = True Then
                                    AddData(z, i)
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            ' With no matches, the row range becomes 0 to -1. That leaves TmpGrd with no rows
            ' instead of the single blank row 0.
            If z = 0 Then
                z = -1
            End If
            TmpGrd.ReDim(0, z, 1, PrtGrd.UpperBound(2))
            If mform IsNot Nothing Then
                ' The filtered rows replace the parts grid's contents, and the cursor moves to the
                ' first row.
                UpdateTdbGrid(mform.tdbParts, TmpGrd)

                SetRow(mform.tdbParts, 0)
                ' If only fixed header rows remain, the main form clears its detail fields;
                ' otherwise it loads the details of the first row as if it had been clicked.
                If mform.tdbParts.Rows.Count <= mform.tdbParts.Rows.Fixed Then
                    mform.ClearDataTDBPartsEmpty()
                Else
                    mform.Click_tdbParts()
                End If
            End If
            Dispose()

        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties every choice list and lstSelect, then rebuilds the supplier view.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click
        Try
            lstSupp.Items.Clear()
            lstModel.Items.Clear()
            lstDesc.Items.Clear()
            lstSelect.Items.Clear()
            ' Setting Checked to True on a button that is already checked raises no CheckedChanged
            ' event, so OptionChange is called directly in that case. Otherwise the event handler
            ' calls it.
            If optSupp0.Checked Then
                OptionChange(0)
            Else
                optSupp0.Checked = True
            End If
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub lstSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelect.SelectedIndexChanged
        Try
            ' Skips events raised while the form is still being built, when the lists are not
            ' ready.
            If Not Me.Created Then Exit Sub  'avoid form load events
            SelectItem()
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons. It fires for both the button being unchecked and
    ''' the one being checked, and only the newly checked one rebuilds the list.
    ''' </summary>
    Private Sub optSupp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSupp1.CheckedChanged, optSupp0.CheckedChanged, optSupp2.CheckedChanged
        Try
            If Not Me.Created Then Exit Sub  'avoid form load events
            With CType(eventSender, System.Windows.Forms.RadioButton)
                If .Checked Then
                    ' Takes the digits after the 7-character "optSupp" prefix, so optSupp2 gives
                    ' index 2.
                    Dim Index As Integer = CInt(Int(Val(Mid(eventSender.Name, 8))))
                    OptionChange(Index)
                End If
            End With
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' z is ByRef, so the caller's counter advances with each copied row. Row i of PrtGrd is copied
    ''' into the new row z, across all columns starting at 1.
    ''' </summary>
    Private Sub AddData(ByRef z As Integer, ByRef i As Integer)
        Try
            Dim x As Integer
            z = z + 1
            TmpGrd.ReDim(0, z, 1, PrtGrd.UpperBound(2))
            For x = 1 To PrtGrd.UpperBound(2)
                TmpGrd(z, x) = PrtGrd(i, x)
            Next
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Scans every PrtGrd row on each call and adds to lstSelect the distinct non-blank values of
    ''' the current category from rows that pass the choice lists. A choice list that is non-empty
    ''' rejects any row whose value is blank or not found in it.
    ''' </summary>
    Private Sub SeeIfAllowed(ByRef SuppDetails As String, ByRef ModDets As String, ByRef DescDets As String, ByRef LetIn As Boolean, ByRef UseSupp As Boolean, ByRef UseMod As Boolean, ByRef UseDesc As Boolean)
        Dim i As Integer
        Try
            '----------------- Checks all returned records (parts browser). If supp,mod,desc are matched in list of selected supp,mod,desc
            '------------------add item to lstSelect gtid if all selected criteria matched (may not be already in the list) 
            For i = 0 To PrtGrd.UpperBound(1)
                If Trim(SuppDetails) <> String.Empty Then
                    If Trim(PrtGrd(i, 7)) <> String.Empty Then
                        ' A plain substring test on the joined string, so a value also passes when
                        ' it is part of a longer chosen entry. This differs from the whole-field
                        ' match used in cmdOk.
                        If InStr(SuppDetails, PrtGrd(i, 7)) <> 0 Then
                            LetIn = True
                        Else
                            Continue For
                        End If
                    Else
                        Continue For
                    End If
                Else
                    If UseSupp Then
                        LetIn = True
                    End If
                End If

                If Trim(ModDets) <> String.Empty Then
                    If Trim(PrtGrd(i, 1)) <> String.Empty Then
                        If InStr(ModDets, PrtGrd(i, 1)) <> 0 Then
                            LetIn = True
                        Else
                            Continue For
                        End If
                    Else
                        Continue For
                    End If
                Else
                    If UseMod Then
                        LetIn = True
                    End If
                End If

                If Trim(DescDets) <> String.Empty Then
                    If Trim(PrtGrd(i, 3)) <> String.Empty Then
                        If InStr(DescDets, PrtGrd(i, 3)) <> 0 Then
                            LetIn = True
                        Else
                            Continue For
                        End If
                    Else
                        Continue For
                    End If
                Else
                    If UseDesc Then
                        LetIn = True
                    End If
                End If

                ' With no choices in any list, every row passes, and lstSelect lists all values
                ' from the last grid fill.
                If Not UseSupp And Not UseMod And Not UseDesc Then
                    LetIn = True
                End If
                If LetIn = True Then
                    With PrtGrd
                        ' The radio button decides which column supplies the value. InList keeps
                        ' each value from being added twice, and InList also stops repeated calls
                        ' from OptionChange from adding duplicates.
                        If optSupp0.Checked Then
                            If Not InList(lstSelect, .Item(i, 7)) Then
                                If Trim(PrtGrd(i, 7)) <> String.Empty Then
                                    lstSelect.Items.Add(PrtGrd(i, 7))
                                End If
                            End If
                        End If
                        If optSupp1.Checked Then
                            If Not InList(lstSelect, .Item(i, 1)) Then
                                If Trim(PrtGrd(i, 1)) <> String.Empty Then
                                    lstSelect.Items.Add(PrtGrd(i, 1))
                                End If
                            End If
                        End If
                        If optSupp2.Checked Then
                            If Not InList(lstSelect, .Item(i, 3)) Then
                                If Trim(PrtGrd(i, 2)) <> String.Empty Then
                                    lstSelect.Items.Add(PrtGrd(i, 2))
                                End If
                            End If
                        End If
                    End With
                Else
                    If Not UseSupp And Not UseMod And Not UseDesc Then
                        LetIn = True  '---------------- No criteria has been entered so we are using all items found in last Fill.
                    End If
                End If
            Next i

        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds lstSelect for category index (0 supplier, 1 model, 2 description) and ticks the
    ''' entries already in that category's choice list. The radio buttons are disabled while this
    ''' runs, so no second rebuild can start midway.
    ''' </summary>
    Private Sub OptionChange(ByVal index As Byte)
        Dim i As Integer
        Dim TmpData As String = String.Empty
        Dim tmpSupp As String = String.Empty
        Dim tmpDesc As String = String.Empty
        Dim tmpMod As String = String.Empty
        Dim LetIn As Boolean = False
        Dim UseSupp As Boolean = False
        Dim UseMod As Boolean = False
        Dim UseDesc As Boolean = False

        Try
            If Not Me.Created Then Exit Sub  'avoid form load events
            optSupp0.Enabled = False
            optSupp1.Enabled = False
            optSupp2.Enabled = False
            '--------------start aux list completely clean
            lstLeft.Items.Clear()
            '----------------keep tmpDetails for supp,mod,desc based on last ok'd selection
            '----------------pick up lstSupp,lstMod,lstDesc data--------------
            For i = 0 To lstSupp.Items.Count - 1
                ' Besides joining the entries, this records which lists hold any non-blank choice.
                ' SeeIfAllowed uses those flags to tell "no criteria at all" from "filtered".
                If Trim(lstSupp.Items(i)) <> String.Empty Then
                    tmpSupp = tmpSupp & lstSupp.Items(i) & ","
                    UseSupp = True
                End If
            Next i
            For i = 0 To lstModel.Items.Count - 1
                If Trim(lstModel.Items(i)) <> String.Empty Then
                    tmpMod = tmpMod & lstModel.Items(i) & ","
                    UseMod = True
                End If
            Next i
            For i = 0 To lstDesc.Items.Count - 1
                If Trim(lstDesc.Items(i)) <> String.Empty Then
                    tmpDesc = tmpDesc & lstDesc.Items(i) & ","
                    UseDesc = True
                End If
            Next i

            '----------------depending on index copy supp OR mod OR desc list to lstSelect ----------
            lstSelect.Items.Clear()

            If index = 0 Then
                For i = 0 To PrtGrd.UpperBound(1)
                    TmpData = PrtGrd(i, 7)
                    If Trim(TmpData) <> String.Empty Then
                        ' Called once for each row with a non-blank supplier, but each call scans
                        ' the whole grid itself. With no such rows, lstSelect stays empty.
                        SeeIfAllowed(tmpSupp, tmpMod, tmpDesc, LetIn, UseSupp, UseMod, UseDesc)
                    End If
                Next i
                For i = 0 To lstSelect.Items.Count - 1
                    If InList(lstSupp, lstSelect.Items(i)) Then
                        ' Ticks entries that are already chosen, so switching back to a category
                        ' shows the earlier choices. Under Option Strict Off, the 1 converts to
                        ' True.
                        lstSelect.SetItemChecked(i, 1)
                    End If
                Next i
            End If
            If index = 1 Then
                For i = 0 To PrtGrd.UpperBound(1)
                    TmpData = PrtGrd(i, 1)
                    If Trim(TmpData) <> String.Empty Then
                        SeeIfAllowed(tmpSupp, tmpMod, tmpDesc, LetIn, UseSupp, UseMod, UseDesc)
                    End If
                Next i
                For i = 0 To lstSelect.Items.Count - 1
                    If InList(lstModel, lstSelect.Items(i)) Then
                        lstSelect.SetItemChecked(i, 1)
                    End If
                Next i
            End If
            ' The description view lists every distinct non-blank column 3 value directly, without
            ' passing rows through SeeIfAllowed, so the supplier and model choices do not narrow
            ' it.
            If index = 2 Then
                For i = 0 To PrtGrd.UpperBound(1)
                    TmpData = PrtGrd(i, 3)
                    If Trim(TmpData) <> String.Empty Then
                        If Not InList(lstSelect, TmpData) Then
                            lstSelect.Items.Add(TmpData)
                        End If
                    End If
                Next i

                For i = 0 To lstSelect.Items.Count - 1
                    If InList(lstDesc, lstSelect.Items(i)) Then
                        lstSelect.SetItemChecked(i, 1)
                    End If
                Next i
            End If
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            ' Finally re-enables the radio buttons even after an error, so the dialog never stays
            ' locked.
            optSupp0.Enabled = True
            optSupp1.Enabled = True
            optSupp2.Enabled = True
            lstSelect.Focus()
            ' Selecting the first item raises SelectedIndexChanged, which runs SelectItem for that
            ' item with the tick state set just above.
            If lstSelect.Items.Count > 0 Then lstSelect.SelectedIndex = 0
        End Try


    End Sub
    ''' <summary>
    ''' Chooses the target list from the checked radio button, then makes it agree with the current
    ''' lstSelect item. A ticked item is added once, and an unticked item's first equal entry is
    ''' removed.
    ''' </summary>
    Private Sub SelectItem()
        ' used after a lstSelect click. Adds or removes the item in lstSupp etc
        Try
            Dim j As Integer
            Dim tmpItem As String = String.Empty
            Dim tmpList As ListBox = Nothing

            ' The SelectedIndex read here must be a valid index. Callers reach this only after the
            ' current item changes or after the Space handler has checked for -1.
            tmpItem = lstSelect.Items(lstSelect.SelectedIndex)
            If optSupp0.Checked Then tmpList = lstSupp
            If optSupp1.Checked Then tmpList = lstModel
            If optSupp2.Checked Then tmpList = lstDesc

            If lstSelect.GetItemChecked(lstSelect.SelectedIndex) Then
                If Not InList(tmpList, tmpItem) Then
                    tmpList.Items.Add(tmpItem)
                End If
            Else
                ' Exit For stops after the first equal entry. Because the add path refuses
                ' duplicates, one removal empties the list of that value.
                For j = 0 To tmpList.Items.Count - 1
                    If tmpList.Items(j) = tmpItem Then
                        tmpList.Items.RemoveAt(j)
                        Exit For
                    End If
                Next j
            End If
        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
End Class
End Namespace
