' Handles the preferred-supplier buttons on the configuration form: loading supplier preferences
' for a sub group or other section, exporting a list to CSV, opening a lost-sale log dialog,
' reordering checked priority items, and removing sub groups or groups. CmdDisplay_Click fills
' PrefAr from either a web service DataSet or a remote XML feed, cross-references PrefAr2, V8Arr
' and V7Arr, then pushes PrefAr into grdPref through UpdateTdbGrid. The handlers share form-level
' state such as PrsGAr, OtherSg, NewGrp and the iv/Ov/Os/Nv/Ns swap fields. Each handler catches
' its own exceptions and reports them through E7000 and WriteAClog.
Option Compare Text
Option Strict Off
Option Explicit On 

Imports Microsoft.Win32.Registry
Imports System.Xml
Imports System.Math
Imports System.IO
Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports System.Data
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Declarations"

#End Region

#Region "Prefered Supplier"

    ''' <summary>
    ''' Rebuilds PrefAr, seven columns per row (0 code, 3 preference number or "X", 4 value from
    ''' PrefAr2, 5 date, 6 V7/V8 tag), and shows it in grdPref.
    ''' </summary>
    Private Sub CmdDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDisplay.Click
        Try
            Dim SubGrp As String   'used for supp pref default
            Dim i As Integer
            Dim Indx As Integer
            Dim G As Integer
            Dim RecCnt As Integer
            Dim TmpStr As String
            Dim RetMsg As String = String.Empty
            Dim ds As New DataSet
            Dim ECPsup As String = String.Empty
            Dim pref As Boolean = False
            Dim LimtChr() As Char
            Dim Ind As Integer

            ' Labels and totals are reset before any early exit, so a failed lookup leaves the
            ' screen showing zeros.
            lblRecFnd.Text = "Records found : 0"        'total records   
            PrefStr = String.Empty                      'reset pref list back to empty string
            Indx = 0                                    'total number of current preference sections selected

            If RunLocal Then lblSecUsed.Visible = False

            lblSecUsed.Text = "Total sections used : 0" 'total sections used 

            ' Nothing is loaded when OtherSg is empty; the wait cursor is not set yet, and Finally
            ' restores the default anyway.
            If OtherSg = String.Empty Then Exit Sub
            LimtChr = OtherSg.ToCharArray()

            ' A caret anywhere in OtherSg sets pref, e.g. "A^B", which skips the sub group lookup
            ' below and leaves SubGrp unassigned and ECPsup empty.
            For Ind = 0 To LimtChr.Length - 1
                If LimtChr(Ind) = "^" Then
                    pref = True
                    Exit For
                End If
            Next Ind


            If pref = False Then
                SubGrp = String.Empty
                ' The first PrsGAr row whose column 2 equals the sub group name shown supplies the
                ' short code (column 3) and the ECPsup code (column 0).
                For G = 0 To PrsGAr.UpperBound(1)
                    If PrsGAr(G, 2) = cmbSubGroup.Text Then           'oth sec only 1 subgrp
                        SubGrp = PrsGAr(G, 3)                           'get sub group short code
                        ECPsup = PrsGAr(G, 0)                           'euro car parts code
                        Exit For
                    End If
                Next
                ' A match with a blank short code is treated the same as no match.
                If Trim(SubGrp) = String.Empty Then
                    MsgBox("Sub group not found.          ", MsgBoxStyle.Information, "Not found")  'may need a check for other sections
                    '                                                                              'i.e more than one sub group
                    Exit Sub
                End If


                ' Column 2 becomes editable only for this one sub group code; nothing in this
                ' method turns it back off.
                If SubGrp = "PLUG-FI" Then

                    grdPref.Cols(2).AllowEditing = True
                End If

            End If
            Me.Cursor = Cursors.WaitCursor
            RecCnt = 0

            ' PrefAr starts with zero rows (upper row bound -1) and columns 0 to 6; each accepted
            ' record extends it by one row, so G is always the last filled row index.
            PrefAr = xArrayCOM.newXArrayDB
            PrefAr.Clear()
            PrefAr.ReDim(0, -1, 0, 6)
            SetGrid(False)
            If SOther Then
                'use generic ac function to display pref for other sections

                TmpStr = CurEng
                ' CurYear is overwritten in the shared field, not just for this call, and is
                ' passed as both year bounds below.
                If CurYear = String.Empty Then CurYear = "0"
                ' The engine size is sent as a Double: empty becomes 0, and under RunEurope the
                ' dot is swapped for a comma so CDbl parses it under a comma-decimal culture, e.g.
                ' "1.6" becomes "1,6".
                If TmpStr = String.Empty Then
                    TmpStr = "0"
                Else
                    If RunEurope Then TmpStr = TmpStr.Replace(".", ",")
                End If

                ' Customer code "EPS" uses the ECP service with OtherProdCodes appended after a
                ' caret; otherwise a plain OtherSg uses GetSecOthFT and a caret-bearing one
                ' GetSecOthFTProdCode.
                If SYBEMEXCode = "EPS" Then

                    ds = ACwebPrimaryAllServices.GetSecOthFTECP(UserName, Encr(Password, False), SYBEMEXCode, OtherSg & "^" & OtherProdCodes, CurMake, CurModel, CurSMod, CDbl(TmpStr), CurYear, CurYear, CurFuel)
                Else

                    If pref = False Then
                        ds = ACwebPrimaryAllServices.GetSecOthFT(UserName, Encr(Password, False), SYBEMEXCode, OtherSg, CurMake, CurModel, CurSMod, CDbl(TmpStr), CurYear, CurYear, CurFuel)
                    Else
                        'pref::Other section::prefno  OtherSg passed here folloiwng active engine def change 
                        ds = ACwebV8DataRev1.GetSecOthFTProdCode(UserName, Encr(Password, False), SYBEMEXCode, OtherSg, CurMake, CurModel, CurSMod, CDbl(TmpStr), CurYear, CurYear, CurFuel)

                    End If

                End If


                ' G starts at -1 so the first kept row lands at index 0; rows with a blank first
                ' column are skipped without using an index.
                G = -1
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each dr As DataRow In ds.Tables(0).Rows
                        If Trim(dr(0)) <> String.Empty Then

                            G = G + 1

                            PrefAr.ReDim(0, G, 0, 6)

                            ' The first column is a caret-delimited record: field 1 goes to column
                            ' 0, field 2 to column 2 and field 3 to column 1; "X" in column 3 is
                            ' the same unranked marker the XML branch uses for preference 99.
                            TmpStr = dr(0).ToString
                            PrefAr(G, 0) = field(TmpStr, "^", 1)
                            PrefAr(G, 2) = field(TmpStr, "^", 2)
                            PrefAr(G, 1) = field(TmpStr, "^", 3)
                            PrefAr(G, 3) = "X"
                            If ApartLink Then
                                Ind = -1
                                ' PrefAr2 is searched on column 4 with the key code^SubGrp, e.g.
                                ' "ABC^PLUG"; on a hit its column 3 is copied into column 4.
                                Ind = PrefAr2.Find(0, 4, CStr(PrefAr(G, 0)) & "^" & SubGrp, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)   'this is only a subgrp but catch is prefa2 will need to cycle thru other prefs, like pref sections done in generic ac
                                If Ind >= 0 Then
                                    PrefAr(G, 4) = PrefAr2(Ind, 3)
                                End If
                            End If

                            ' V8Arr is tried before V7Arr, so a code present in both is tagged
                            ' "V8"; with RunBackupURL set column 6 stays empty.
                            If Not RunBackupURL Then  'probably not ok for seg 8 data
                                Ind = -1
                                Ind = V8Arr.Find(0, 0, PrefAr(G, 0), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                If Ind >= 0 Then
                                    PrefAr(G, 6) = "V8"
                                Else
                                    Ind = V7Arr.Find(0, 0, PrefAr(G, 0), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                    If Ind >= 0 Then
                                        PrefAr(G, 6) = "V7"
                                    End If
                                End If
                            End If

                        End If
                    Next dr
                End If

                ''add in eurocar parts to pref 1 list
                If SYBEMEXCode = "FOAS" And FoneECPAllowed Then
                    ' For FOAS with FoneECPAllowed, one fixed "ZZZ" row carrying ECPsup is
                    ' appended after the service rows; if none were kept, G goes from -1 to 0 and
                    ' it becomes the only row.
                    G = G + 1
                    PrefAr.ReDim(0, G, 0, 6)
                    PrefAr(G, 0) = "ZZZ"
                    PrefAr(G, 2) = "Euro Car Parts"
                    PrefAr(G, 3) = "X"
                    PrefAr(G, 1) = ECPsup
                End If

            Else

                ' The sub group path fetches preferences as XML, with SubGrp and the customer code
                ' in the query string; RetMsg comes back empty when the document was read and
                ' parsed.
                XmlUrl = MainUrl & "ACGetSuppPref?SubGrp=" & SubGrp & "&CustCode=" & SYBEMEXCode          'supp pref
                ObjXml = New XmlDocument

                Call GetRemoteXML(XmlUrl, ObjXml, RetMsg, 0)

                G = -1
                If RetMsg = String.Empty Then       'no parse error
                    ' The records are the children of the first child under the document's second
                    ' top-level node.
                    List = ObjXml.ChildNodes(1).ChildNodes

                    For i = 0 To List(0).ChildNodes.Count - 1

                        ' This branch only runs when SOther is False, so the condition holds and
                        ' every child node becomes a row.
                        If Not SOther OrElse field(List.Item(0).ChildNodes(i).InnerText, "^", 5) = "99" Then
                            G = G + 1

                            PrefAr.ReDim(0, G, 0, 6)

                            TmpStr = List.Item(0).ChildNodes(i).InnerText 'will already have removed invalid date and converted to 3 char

                            PrefAr(G, 0) = field(TmpStr, "^", 1)                 'supp code
                            PrefAr(G, 1) = Trim(ECPsup)                 'supp name
                            PrefAr(G, 2) = Capitalise(field(TmpStr, "^", 3))
                            ' Field 5 is the preference number: "99" shows as "X" and is not
                            ' counted, any other value is added to PrefStr with a trailing caret
                            ' and counted, e.g. 1, 99, 3 give PrefStr "1^3^" and Indx 2.
                            PrefAr(G, 3) = field(TmpStr, "^", 5)             'pref no: removed char display from here sinc ecp
                            If field(TmpStr, "^", 5) = "99" Then
                                PrefAr(G, 3) = "X"
                            Else
                                PrefAr(G, 3) = field(TmpStr, "^", 5)           'char display
                                PrefStr = PrefStr & field(TmpStr, "^", 5) & "^"
                                Indx += 1                                   'adding 1 to total sections count as a pref


                            End If
                            If ApartLink Then
                                Ind = -1
                                Ind = PrefAr2.Find(0, 4, CStr(PrefAr(G, 0)) & "^" & SubGrp, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                If Ind >= 0 Then
                                    PrefAr(G, 4) = PrefAr2(Ind, 3)
                                    ' A first preference gets PrefAr2's column 5 character
                                    ' appended unless it is "z", so "1" may become e.g. "1a".
                                    If PrefAr(G, 3) = "1" AndAlso PrefAr2(Ind, 5) <> "z" Then
                                        PrefAr(G, 3) = PrefAr(G, 3) & PrefAr2(Ind, 5)
                                    End If
                                End If
                            End If
                            ' Field 4 is the date, shown as day, full month name and year.
                            PrefAr(G, 5) = Format(field(TmpStr, "^", 4), "dd MMMM yyyy", True)

                            ' Only V7Arr is consulted in this branch, so column 6 is either "V7"
                            ' or empty.
                            Ind = -1
                            Ind = V7Arr.Find(0, 0, PrefAr(G, 0), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                            If Ind >= 0 Then
                                PrefAr(G, 6) = "V7"
                            End If

                        End If
                    Next i

                    ' RecCnt counts every child node, including those marked "99", so it can
                    ' exceed the sections-used total; the other-section branch leaves it at 0.
                    RecCnt = List(0).ChildNodes.Count  'total number of prefs found
                Else
                    ' On a read or parse failure PrefAr stays empty and only VRMErr records the
                    ' message; no dialog is shown.
                    VRMErr = "Parse error = " & RetMsg
                End If

                ObjXml = Nothing
            End If

            'tot number of records found
            lblRecFnd.Text = "Records found : " & RecCnt
            'tot number of current sections used
            lblSecUsed.Text = "Total sections used : " & Indx

            ' Tag reads "Updating" only while UpdateTdbGrid copies PrefAr into the grid and is
            ' cleared straight after.
            grdPref.Tag = "Updating"
            UpdateTdbGrid(grdPref, PrefAr)
            grdPref.Tag = String.Empty
            ' A chosen sort is reapplied by calling its change handler directly, since the refill
            ' loads rows in PrefAr order.
            If cmbSortBy.Text.Trim <> String.Empty Then
                cmbSortBy_SelectedIndexChanged(cmbSortBy, New System.EventArgs)
            End If
            grdPref.Focus()

            ' With at least one data row below the fixed rows, the first is selected and put into
            ' edit mode.
            If grdPref.Rows.Count > grdPref.Rows.Fixed Then
                SetRow(grdPref, 0, False, False)
                grdPref.StartEditing()
                grdPref.Editor.Select()
            End If

        Catch ex As Exception
            ' Exceptions are reported and logged, not rethrown; Finally then restores the cursor.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("CmdDisplay_Click ERROR - " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Writes each SuppAr row as one CSV line of four double-quoted values from the columns at
    ''' NewIndex(0), (1), (6) and (5), in that order, to Path &amp; "Preference.csv".
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click

        Dim sr As StreamWriter = Nothing
        Dim Cpy As Integer

        Try
            cmdExport.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            sr = OpenWriter(Path & "Preference.csv", False)
            ' UpperBound(1) is the last row index, so an empty SuppAr (bound -1) writes no lines.
            For Cpy = 0 To SuppAr.UpperBound(1)
                sr.WriteLine(Chr(34) & SuppAr(Cpy, NewIndex(0)) & Chr(34) & "," & Chr(34) & SuppAr(Cpy, NewIndex(1)) & Chr(34) & "," & Chr(34) & SuppAr(Cpy, NewIndex(6)) & Chr(34) & "," & Chr(34) & SuppAr(Cpy, NewIndex(5)) & Chr(34))
            Next Cpy
            CloseWriter(sr, True)

            MsgBox("Preference list exported - " & Path & "Preference.csv     ", MsgBoxStyle.Information, "Export Complete")

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("cmdExport_Click ERROR - " & ex.Message)
        Finally
            ' The button, disabled while writing, and the cursor are restored whether or not
            ' writing succeeded, and CloseWriter runs again after a failure.
            cmdExport.Enabled = True
            Me.Cursor = Cursors.Default
            CloseWriter(sr, False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens FrmLogDetails modally with screen number 5, the current parts-grid row, the vehicle
    ''' and the product group.
    ''' </summary>
    Private Sub cmdLostSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLostSale.Click
        Try

            Dim CheckingOrder As String = String.Empty
            Dim VDetails As String = String.Empty
            Dim index As Integer
            Dim ProdGrp As String = String.Empty
            Dim Frm As New FrmLogDetails
            Dim Inum As Integer

            ' ProdGrp is column 0 of the PrsGAr row whose column 3 equals OtherSubGrp; with no
            ' match it stays empty.
            index = PrsGAr.Find(0, 3, OtherSubGrp, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
            If index >= 0 Then ProdGrp = PrsGAr(index, 0)

            Frm.xWhichScreen = 5

            ' Without a registration in VrmDets the vehicle becomes make^model[^sub
            ' model]^engine^year, e.g. "Ford^Focus^1.6^2010" with a blank sub model; with one,
            ' only xRegN is set and CheckingOrder stays empty.
            If LTrim(VrmDets(0, 0)) = String.Empty Then
                CheckingOrder = CurMake & "^" & CurModel
                If Trim(CurSMod) <> String.Empty Then
                    CheckingOrder = CheckingOrder & "^" & Trim(CurSMod)
                End If
                CheckingOrder = CheckingOrder & "^" & Trim(CurEng)
                CheckingOrder = CheckingOrder & "^" & Trim(CurYear)
            Else
                Frm.xRegN = Trim(MainCmbVrmLast)

            End If

            ' The sixth part field comes from column 32, or 37 when RunLarge is set.
            Inum = 32
            If RunLarge Then
                Inum = 37
            End If

            ' With FiltArray the row comes from TmpGrd and is bounds-checked; past its end
            ' VDetails starts empty and the result begins with an asterisk.
            If FiltArray Then
                If MainTdbPartsCurrentRow <= TmpGrd.UpperBound(1) Then
                    VDetails = TmpGrd(MainTdbPartsCurrentRow, 1) & "^" & TmpGrd(MainTdbPartsCurrentRow, 2) & "^" & TmpGrd(MainTdbPartsCurrentRow, 3) & "^" & TmpGrd(MainTdbPartsCurrentRow, 4) & "^" & TmpGrd(MainTdbPartsCurrentRow, 7) & "^" & TmpGrd(MainTdbPartsCurrentRow, Inum)
                End If
                ' Three parts joined by asterisks: six caret-separated part fields, CheckingOrder,
                ' then ProdGrp, e.g. "P^..^..*Ford^Focus^1.6^2010*ABC".
                VDetails = VDetails & "*" & CheckingOrder & "*" & ProdGrp
                Frm.xDataDetails = VDetails          'part no price desc
            Else
                VDetails = PrtGrd(MainTdbPartsCurrentRow, 1) & "^" & PrtGrd(MainTdbPartsCurrentRow, 2) & "^" & PrtGrd(MainTdbPartsCurrentRow, 3) & "^" & PrtGrd(MainTdbPartsCurrentRow, 4) & "^" & PrtGrd(MainTdbPartsCurrentRow, 7) & "^" & PrtGrd(MainTdbPartsCurrentRow, Inum)
                VDetails = VDetails & "*" & CheckingOrder & "*" & ProdGrp
                Frm.xDataDetails = VDetails          'part no price desc
            End If


            Frm.xVehDetails = CurMake & "^" & CurModel & "^" & CurSMod & "^" & CurEng & "^" & CurYear          'used for form caption display, doubt it is displayed in fact

            Frm.ShowDialog()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("cmdLostSale_Click ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the selected item with the one above, moving checked states with the items; iv, Ov,
    ''' Os, Nv and Ns are shared form fields, not locals.
    ''' </summary>
    Private Sub cmdPriorityUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriorityUp.Click
        Try

            iv = lstProdGrp.SelectedIndex   'selected index

            ' Index 0 or no selection (-1) cannot move up, and an unchecked item is left where it
            ' is.
            If iv <= 0 Then Exit Sub    'cant move up the first item, disable in pref edit incase selected - cmdPriorityUp.Enabled = False
            If Not lstProdGrp.GetItemChecked(iv) Then Exit Sub 'current priority not used

            Ov = lstProdGrp.Items(iv - 1)         'current index -1, item above selected in list
            Os = lstProdGrp.GetItemChecked(iv - 1)
            Nv = lstProdGrp.Items(iv)           'current index, selected list item
            Ns = lstProdGrp.GetItemChecked(iv)

            'lets say we select the third item in the list, index = 2, so 
            lstProdGrp.Items(iv - 1) = Nv            'replace the one above the selected - with the selected
            lstProdGrp.SetItemChecked(iv - 1, Ns)

            lstProdGrp.Items(iv) = Ov            'replace the selected one with the one above it
            lstProdGrp.SetItemChecked(iv, Os)

            ' The selection follows the item, so repeated clicks move it up one place each.
            lstProdGrp.SelectedIndex = iv - 1

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("cmdPriorityUp_Click ERROR - " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Mirror of cmdPriorityUp_Click: swaps the selected checked item with the one below and moves
    ''' the selection with it.
    ''' </summary>
    Private Sub cmdPriorityDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriorityDown.Click
        Try
            iv = lstProdGrp.SelectedIndex

            If iv < 0 Then Exit Sub
            ' The last item has nothing below it, so it stays in place.
            If iv >= lstProdGrp.Items.Count - 1 Then Exit Sub
            If Not lstProdGrp.GetItemChecked(iv) Then Exit Sub

            Ov = lstProdGrp.Items(iv + 1)
            Os = lstProdGrp.GetItemChecked(iv + 1)
            Nv = lstProdGrp.Items(iv)
            Ns = lstProdGrp.GetItemChecked(iv)

            lstProdGrp.Items(iv + 1) = Nv
            lstProdGrp.SetItemChecked(iv + 1, Ns)

            lstProdGrp.Items(iv) = Ov
            lstProdGrp.SetItemChecked(iv, Os)
            lstProdGrp.SelectedIndex = iv + 1

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("cmdPriorityDown_Click ERROR - " & ex.Message)
        End Try
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click

        Try
            ' When cmdUse is shown and OtherSec is empty, OtherSupp and OtherSubGrp are cleared
            ' before closing, so neither stays set.
            If cmdUse.Visible AndAlso OtherSec = String.Empty Then
                OtherSupp = String.Empty
                OtherSubGrp = String.Empty
            End If
            Me.Close()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("cmdQuit_Click ERROR - " & ex.Message)
        End Try
    End Sub

    Private Sub cmdQuitG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuitG.Click
        Try
            Me.Close()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("cmdQuitG_Click ERROR - " & ex.Message)
        End Try
    End Sub

    Private Sub cmdRemAdvSG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemAdvSG.Click
        Try
            'remove selected sub group on advanced tab
            If lstCurSubGrp.SelectedIndex < 0 Then
                MsgBox("Please select a valid sub group to remove.    ", MsgBoxStyle.Information, "Sub group")
                lstCurSubGrp.Focus()
                Exit Sub
            End If

            ' The list text is split on the caret: field 2 is searched for in PrsGAr column 1, and
            ' trimmed field 1 must also match column 2.
            Dim RetF As String = field(lstCurSubGrp.Text, "^", 2)
            Dim RetI As String = Trim(field(lstCurSubGrp.Text, "^", 1))
            Dim index As Integer

            index = -1
            index = PrsGAr.Find(0, 1, RetF, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
            ' Walks the PrsGAr rows whose column 1 equals RetF, resuming one row after each miss;
            ' only the first row whose column 2 also equals RetI is deleted, with its list entry,
            ' and the loop then stops.
            While index >= 0
                If PrsGAr(index, 2) = RetI Then
                    PrsGAr.DeleteRows(index, 1)
                    lstCurSubGrp.Items.RemoveAt(lstCurSubGrp.SelectedIndex)
                    index = -1
                Else
                    index = index + 1
                    If index <= PrsGAr.UpperBound(1) Then
                        index = PrsGAr.Find(index, 1, RetF, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    Else
                        index = -1
                    End If
                End If
            End While

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("cmdRemAdvSG_Click ERROR - " & ex.Message)
        End Try
    End Sub

    Private Sub cmdRemG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemG.Click
        Try

            Dim GrpNo As String
            Dim index As Integer

            ' Nothing happens unless lstNewPgrp shows a selected text.
            If lstNewPgrp.Text <> String.Empty Then
                GrpNo = Trim(field(lstNewPgrp.Items(lstNewPgrp.SelectedIndex), "^", 1))
                index = -1
                index = NewGrp.Find(0, 1, GrpNo, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                ' The first Find only tests for a match; each pass searches again from row 0 and
                ' deletes the hit, so every NewGrp row whose column 1 equals GrpNo goes, e.g.
                ' three matches take three deletions and a fourth pass that finds none.
                While index > -1
                    index = NewGrp.Find(0, 1, GrpNo, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    If index >= 0 Then NewGrp.DeleteRows(index, 1)
                End While
                ' Once the rows are gone, the group entry is removed from lstNewPgrp and
                ' lstNewSGrp is emptied.
                lstNewPgrp.Items.RemoveAt(lstNewPgrp.SelectedIndex)
                lstNewSGrp.Items.Clear()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            WriteAClog("cmdRemG_Click ERROR - " & ex.Message)
        End Try
    End Sub

#End Region

End Class
End Namespace
