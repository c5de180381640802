' Button handlers for the group configuration form. They add product groups, sub groups and
' item-to-sub-group links, switch between the standard and advanced layouts, and reload the
' default groups. Each list entry holds a display name padded with 80 spaces, followed by
' '^'-separated hidden fields, and the handlers read those fields back through field(...) and
' Trim. Each addition goes both to a visible list and to a shared array: PrsGAr rows for sub-group
' links and PrgAr for product groups, so the lists and arrays grow together. Option Compare Text
' makes every plain = string comparison here case-insensitive, but Items.Contains is not affected
' by it.
Option Compare Text

Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Links the product item picked in lstAdvSub to the sub group picked in lstNewSGrp. With no
    ''' row selected in lstSubGrp it adds a new entry; otherwise it rewrites the selected entry and
    ''' then updates or appends the matching PrsGAr row.
    ''' </summary>
    Private Sub cmdADAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdADAdd.Click
        Try
            Dim I As Integer
            Dim SubGrp As String = String.Empty
            Dim PrdGrp As String = String.Empty
            Dim SubCode As String
            Dim SubDef As String
            Dim Sub_Prod_Ent As String
            Dim Gp As String

            ' STEP 1...Do we have a valid PG selected in new ADV Sub Grp
            ' =========================================================
            If lstNewSGrp.SelectedIndex < 0 Then
                MsgBox("Please select a valid product group      ", vbOKOnly + vbInformation, "Product group")
                lstNewSGrp.Focus()
                Exit Sub
            End If

            ' STEP 2...Do we have a valid PI selected in new ADV Sub Grp
            ' =========================================================
            If lstAdvSub.SelectedIndex < 0 Then
                MsgBox("Please select a valid Product Item      ", vbOKOnly + vbInformation, "Product Item")
                lstAdvSub.Focus()
                Exit Sub
            End If

            ' STEP 4...Does this Item already exist in the next grp options
            ' ================================================================
            Dim Exists As Boolean = False

            ' Only the trimmed first field is compared, so padding and hidden fields are ignored.
            ' If the item code is already in lstCurSubGrp, the handler ends without any message.
            For I = 0 To lstCurSubGrp.Items.Count - 1
                If Trim(field(lstCurSubGrp.Items(I), "^", 1)) = _
                Trim(field(lstAdvSub.Items(lstAdvSub.SelectedIndex), "^", 1)) Then
                    Exists = True
                    Exit For
                End If
            Next

            If Exists = False Then

                ' Inits
                Sub_Prod_Ent = field(lstProdGrp.Text, "^", 2)
                PrdGrp = Trim(field(lstProdGrp.Text, "^", 1))
                Gp = Trim(field(lstSubGrp.Text, "^", 1))
                SubCode = Trim(field(lstAdvSub.Text, "^", 1))
                SubDef = Trim(field(lstAdvSub.Text, "^", 2))
                SubGrp = Trim(field(lstNewSGrp.Text, "^", 2))

                ' STEP 5...All or just a single change
                ' =====================================

                If lstSubGrp.SelectedIndex < 0 Then    ' ADD A NEW ITEM INTO ALL

                    ' Have we assigned this sub grp to this item?
                    If Not lstSubGrp.Items.Contains(SubCode & Space(80) & "^" & Sub_Prod_Ent & "^" & SubGrp & "^" & SubDef) Then
                        ' Add group title to screen frame...
                        lstSubGrp.Items.Add(SubCode & Space(80) & "^" & _
                            Sub_Prod_Ent & "^" & SubGrp & "^" & SubDef)
                        ' Add to array...
                        I = PrsGAr.UpperBound(1) + 1
                        PrsGAr.ReDim(0, I, 0, 4)
                        PrsGAr(I, 0) = PrdGrp           ' Prod group..i.e "AGRI-CHEM"
                        PrsGAr(I, 1) = Sub_Prod_Ent     ' PGrp No..i.e "5"
                        PrsGAr(I, 2) = SubCode          ' Item code
                        PrsGAr(I, 3) = SubGrp           ' Old sub grp
                        PrsGAr(I, 4) = SubDef           ' Sub grp def
                    End If

                Else                                   ' JUST CHANGE THIS ONE ITEM

                    ' The marker sits in Tag only while the selected entry is replaced and is
                    ' cleared straight after, so code reading Tag during that replacement can tell
                    ' it apart from a user selection.
                    lstSubGrp.Tag = "Skip SelectedIndexChanged Event"
                    lstSubGrp.Items(lstSubGrp.SelectedIndex) = Trim(field(lstSubGrp.Text, "^", 1)) & _
                        Space(80) & "^" & SubCode & Sub_Prod_Ent & "^" & SubDef
                    lstSubGrp.Tag = String.Empty

                    ' add to complete list
                    lstCurSubGrp.Items.Add(SubCode & Space(80) & "^" & Gp & Sub_Prod_Ent & "^" & SubDef & "^" & SubGrp)

                    I = -1

                    ' Searches column 2 from row 0 for the selected entry's first field, which the
                    ' replacement above left unchanged. The I >= 0 test below treats a negative
                    ' result as no match.
                    I = PrsGAr.Find(0, 2, Trim(field(lstSubGrp.Items(lstSubGrp.SelectedIndex), "^", 1)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)

                    If I >= 0 Then
                        ' A hit counts only when column 0 also names the current product group.
                        ' Otherwise a fresh row is appended for this product group.
                        If UCase(PrsGAr(I, 0)) = Trim(field(UCase(lstProdGrp.Text), "^", 1)) Then
                            If Trim(PrsGAr(I, 4)) <> String.Empty Then
                                ' InStr is a substring test. With column 4 "Herbicide" and SubDef
                                ' "Herb" nothing is appended, while SubDef "Fungicide" gives
                                ' "Herbicide^Fungicide".
                                If InStr(PrsGAr(I, 4), SubDef, CompareMethod.Text) = 0 Then
                                    PrsGAr(I, 4) = PrsGAr(I, 4) & "^" & SubDef
                                End If
                            Else
                                ' A blank column 4 gets the separator plus SubDef, so "" becomes
                                ' "^Fungicide" and the value then starts with '^'.
                                PrsGAr(I, 4) = PrsGAr(I, 4) & "^" & SubDef
                            End If
                        Else
                            ' Here column 2 gets the selected entry's first field rather than
                            ' SubCode, unlike the new-entry branch above.
                            lstSubGrp.Text = Trim(field(lstSubGrp.Text, "^", 1)) & Space(80) & "^" & SubCode & Sub_Prod_Ent & "^" & SubDef

                            ' Add to array...
                            I = PrsGAr.UpperBound(1) + 1
                            PrsGAr.ReDim(0, I, 0, 4)
                            PrsGAr(I, 0) = PrdGrp                                ' Prod group..i.e "AGRI-CHEM"
                            PrsGAr(I, 1) = Sub_Prod_Ent                          ' PGrp No..i.e "5"
                            PrsGAr(I, 2) = Trim(field(lstSubGrp.Items(lstSubGrp.SelectedIndex), "^", 1))                 ' Item code
                            PrsGAr(I, 3) = SubGrp                                ' Old sub grp
                            PrsGAr(I, 4) = SubDef                                ' Sub grp def
                        End If
                    Else
                        ' Same append as the branch above, used when no row has that code in
                        ' column 2 at all.
                        lstSubGrp.Text = Trim(field(lstSubGrp.Text, "^", 1)) & Space(80) & "^" & SubCode & Sub_Prod_Ent & "^" & SubDef

                        ' Add to array...
                        I = PrsGAr.UpperBound(1) + 1
                        PrsGAr.ReDim(0, I, 0, 4)
                        PrsGAr(I, 0) = PrdGrp                                ' Prod group..i.e "AGRI-CHEM"
                        PrsGAr(I, 1) = Sub_Prod_Ent                          ' PGrp No..i.e "5"
                        PrsGAr(I, 2) = Trim(field(lstSubGrp.Items(lstSubGrp.SelectedIndex), "^", 1))                 ' Item code
                        PrsGAr(I, 3) = SubGrp                                ' Old sub grp
                        PrsGAr(I, 4) = SubDef                                ' Sub grp def
                    End If

                End If

            End If

        Catch ex As Exception
            ' Every handler in this file ends the same way: the exception goes to E7000, tagged
            ' with ModuleName plus the method name, and is then logged. Changes made before the
            ' failure are not undone.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, String.Empty, False)
            WriteAClog("cmdADAdd_Click ERROR - " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Adds the sub group picked in lstNewSGrp under the selected product group, at most once per
    ''' lstSubGrp list.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim I As Integer
            Dim PrdGrp As String
            Dim SubGrp As String
            Dim SubDef As String
            Dim SubCode As String
            Dim Sub_Prod_Ent As String

            ' STEP 0...Do we have a valid PG selected in lstProdGrp
            ' =======================================================
            If lstProdGrp.SelectedIndex < 0 Then
                MsgBox("Please select a valid product group      ", vbOKOnly + vbInformation, "Product group")
                lstProdGrp.Focus()
                Exit Sub
            End If

            ' STEP 1...Do we have a valid SG selected in lstNewSGrp
            ' ========================================================
            If lstNewSGrp.SelectedIndex < 0 Then
                MsgBox("Please select a valid sub group      ", vbOKOnly + vbInformation, "Sub group")
                lstNewSGrp.Focus()
                Exit Sub
            End If

            ' STEP 3...Does this Sub Grp already exist in the lst
            ' ======================================================
            Dim Exists As Boolean = False

            ' Duplicates are judged on the trimmed first field only, ignoring case under Option
            ' Compare Text. A duplicate is skipped without a message.
            For I = 0 To lstSubGrp.Items.Count - 1
                If Trim(field(lstSubGrp.Items(I), "^", 1)) = _
                Trim(field(lstNewSGrp.Items(lstNewSGrp.SelectedIndex), "^", 1)) Then
                    Exists = True
                    Exit For
                End If
            Next

            If Exists = False Then

                ' Inits
                Sub_Prod_Ent = field(lstProdGrp.Items(lstProdGrp.SelectedIndex), "^", 2)
                SubCode = field(lstNewSGrp.Items(lstNewSGrp.SelectedIndex), "^", 3)

                SubGrp = Trim(field(lstNewSGrp.Items(lstNewSGrp.SelectedIndex), "^", 1))
                SubDef = Trim(field(lstNewSGrp.Items(lstNewSGrp.SelectedIndex), "^", 2))
                PrdGrp = Trim(field(lstProdGrp.Items(lstProdGrp.SelectedIndex), "^", 1))

                ' Add this sub grp to the one selected in lstProdGrp
                lstSubGrp.Items.Add(SubGrp & Space(80) & "^" & Sub_Prod_Ent & "^" & SubDef)

                ' Add to array...
                I = PrsGAr.UpperBound(1) + 1
                ' Only columns 0 to 3 are filled here, with the sub group name in column 2 and its
                ' definition in column 3. This layout differs from the rows cmdADAdd appends, and
                ' column 4 is left as ReDim leaves it.
                PrsGAr.ReDim(0, I, 0, 4)
                PrsGAr(I, 0) = PrdGrp           ' Prod group..i.e "AGRI-CHEM"
                PrsGAr(I, 1) = Sub_Prod_Ent     ' PGrp No..i.e "5"
                PrsGAr(I, 2) = SubGrp           ' Old sub grp
                PrsGAr(I, 3) = SubDef           ' Sub grp def
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, String.Empty, False)
            WriteAClog("cmdAdd_Click ERROR - " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Creates a new product group whose number is one more than the highest numeric number already
    ''' listed.
    ''' </summary>
    Private Sub cmdAddG_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddG.Click
        Try
            If txtGroupNew.Text.Trim = String.Empty Then
                MsgBox("Please enter a valid Product Group.       ", vbOKOnly + vbInformation, "Product Group")
                txtGroupNew.Focus()
                Exit Sub
            End If

            ' Check that this product does not already exist in list
            Dim I As Integer
            Dim Prg As String
            Dim Exists As Boolean = False

            ' Prg is a String, so assigning 0 stores "0"; the comparisons below convert it back to
            ' a number.
            Prg = 0

            For I = 0 To lstProdGrp.Items.Count - 1
                If UCase(Trim(field(lstProdGrp.Items(I), "^", 1))) = UCase(Trim(txtGroupNew.Text)) Then
                    Exists = True
                    Exit For
                Else
                    ' Non-numeric numbers are skipped, so they cannot raise the maximum. The loop
                    ' stops at the first name match, which only matters when the group is rejected
                    ' as a duplicate.
                    If IsNumeric(field(lstProdGrp.Items(I), "^", 2)) Then
                        If Val(field(lstProdGrp.Items(I), "^", 2)) > Prg Then
                            Prg = field(lstProdGrp.Items(I), "^", 2)
                        End If
                    End If
                End If
            Next I

            ' Entries numbered "05" and "12" leave Prg as "12", giving 13. An empty list, or one
            ' with no numeric entries, gives 1.
            Prg = Val(Prg) + 1

            If Exists = True Then
                MsgBox("This product group already exists.     ", vbOKOnly + vbInformation, "Product group")
                txtGroupNew.Focus()
            Else
                ' The list entry is padded with 80 spaces before its number, while the PrgAr copy
                ' below has no padding.
                lstProdGrp.Items.Add(Capitalise(txtGroupNew.Text) & Space(80) & "^" & Format(Prg, "00", False))

                ' PrgAr grows by one element with its contents kept, so it stays in step with
                ' lstProdGrp.
                I = UBound(PrgAr) + 1
                ReDim Preserve PrgAr(I)
                PrgAr(I) = Capitalise(txtGroupNew.Text) & "^" & Format(Prg, "00", False)
                txtGroupNew.Text = String.Empty

                ' Selects the new group so that cmdAdd and cmdAddSG, which both require a product
                ' group selection, can act on it straight away.
                lstProdGrp.SelectedIndex = lstProdGrp.Items.Count - 1
                lstProdGrp.SetSelected(lstProdGrp.SelectedIndex, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, String.Empty, False)
            WriteAClog("cmdAddG_Click ERROR - " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Adds a typed sub group name to lstSubGrp as a plain string with no padding or '^' fields,
    ''' and adds no PrsGAr row.
    ''' </summary>
    Private Sub cmdAddSG_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddSG.Click
        Try
            If txtNewSubGrp.Text.Trim = String.Empty Then
                MsgBox("Please enter a valid Sub Group.       ", vbOKOnly + vbInformation, "Sub Group")
                txtNewSubGrp.Focus()
                Exit Sub
            End If

            ' STEP 1...Check that we have a valid PG selected
            ' ==================================================
            If lstProdGrp.SelectedIndex < 0 Then
                MsgBox("Please select a valid product group      ", vbOKOnly + vbInformation, "Product group")
                lstProdGrp.Focus()
                Exit Sub
            End If

            ' STEP 2...Add new item into list
            ' ==================================================
            Dim I As Integer
            Dim SubGrp As String

            SubGrp = Capitalise(txtNewSubGrp.Text)
            ' No duplicate check is made, so the same name can be listed more than once.
            lstSubGrp.Items.Add(SubGrp)

            ' STEP 3...Select new item
            ' ==================================================
            For I = 0 To lstSubGrp.Items.Count - 1
                ' Under Option Compare Text this finds the first entry equal to the name ignoring
                ' case, which may be an earlier entry rather than the one just added.
                If lstSubGrp.Items.Item(I) = SubGrp Then
                    lstSubGrp.SelectedIndex = I
                    Exit For
                End If
            Next I

            ' STEP 4...Reset box
            ' ==================================================
            txtNewSubGrp.Text = String.Empty

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, String.Empty, False)
            WriteAClog("cmdAddSG_Click ERROR - " & ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Switches between the standard and advanced layouts, using the button caption as the only
    ''' record of the current mode.
    ''' </summary>
    Private Sub cmdAdv_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdv.Click
        Try
            ' Are we in Advanced mode
            If cmdAdv.Text = "Advanced/4" Then
                cmdAdv.Text = "Standard/4"
                lblProdItem.Visible = True
                lstCurSubGrp.Visible = True
                cmdADAdd.Visible = True
                cmdAdd.Visible = False
                lstAdvSub.Visible = True

                lblNewSubGroup.Visible = True
                txtNewSubGrp.Visible = True
                cmdAddSG.Visible = True

                ' Load all the new sg into the drop down list
                Dim SName As String = String.Empty
                Dim I As Integer

                lstNewSGrp.Items.Clear()
                ' cmdAdd is hidden a few lines up and shown again here, so in advanced mode both
                ' add buttons are visible.
                cmdAdd.Visible = True

                ' Rebuilds the advanced sub group list from AllSG on every switch, skipping rows
                ' with a blank name and entries that InList already finds.
                For I = 0 To AllSG.UpperBound(1)
                    If Trim(AllSG(I, 0)) <> String.Empty Then
                        If Not InList(lstNewSGrp, AllSG(I, 0) & Space(80) & "^" & AllSG(I, 1), False) Then
                            lstNewSGrp.Items.Add(AllSG(I, 0) & Space(80) & "^" & AllSG(I, 1))
                        End If
                    End If
                Next

            Else
                ' Only this branch re-enables lstNewSGrp and cmdAdd; the advanced branch leaves
                ' their Enabled state unchanged.
                cmdAdv.Text = "Advanced/4"
                lblProdItem.Visible = False
                cmdADAdd.Visible = False
                lstNewSGrp.Enabled = True
                cmdAdd.Enabled = True
                lstAdvSub.Visible = False
                lstCurSubGrp.Visible = False
                lblNewSubGroup.Visible = False
                txtNewSubGrp.Visible = False
                cmdAddSG.Visible = False
                cmdAdd.Visible = False

            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, String.Empty, False)
            WriteAClog("cmdAdv_Click ERROR - " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Replaces all product and sub group settings with the defaults after confirmation, with No as
    ''' the default button.
    ''' </summary>
    Private Sub cmdDef_Click(sender As System.Object, e As System.EventArgs) Handles cmdDef.Click
        Try
            ' Confirm change
            If MsgBox("Are you sure you want to load the default Product/Sub group information?   " & vbNewLine & vbNewLine & _
             "Please note this will delete all current user group settings and restore the defaults.     ", _
             vbDefaultButton2 + vbQuestion + vbYesNo, "Default groups") = vbNo Then Exit Sub

            '' BITE THE BULLET AND RESET THE ENTIRE ARRAY
            cmdQuitG.Enabled = False
            cmdUpdateG.Enabled = False
            cmdDef.Enabled = False

            lstProdGrp.Visible = False

            ' PrsGAr is emptied before the list is refilled, so none of the earlier sub group
            ' links survive.
            PrsGAr.Clear()
            lstProdGrp.Items.Clear()

            ' Load the raw default data
            Dim I As Integer
            LoadDefPGrp(lstProdGrp)

            ' Every default group is checked.
            For I = 0 To lstProdGrp.Items.Count - 1
                lstProdGrp.SetItemChecked(I, True)
            Next I

            ' Index 0 needs LoadDefPGrp to have added at least one entry. With an empty list this
            ' assignment throws, the catch runs, and the buttons stay disabled and the list
            ' hidden.
            lstProdGrp.SelectedIndex = 0

            cmdQuitG.Enabled = True
            cmdUpdateG.Enabled = True
            cmdDef.Enabled = True

            lstProdGrp.Visible = True
            lstProdGrp.Focus()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, String.Empty, False)
            WriteAClog("cmdDef_Click ERROR - " & ex.Message)

        End Try

    End Sub

End Class
End Namespace
