' Lays out the supplier-preference form for its modes, keeps the V7 and V8 supplier lists cached
' in local files, and fills the product-group and subgroup list boxes. PrsGAr, filled by LoadPrg,
' is the shared table the other routines read: column 0 holds the group name, 1 the group code, 2
' the subgroup name and 3 the subgroup code. SetupScreen relies on PrsGAr already holding rows for
' its combo boxes. CheckVersion and CheckVersionV8 reuse a cache file only when it was written
' today and otherwise rebuild it from the service. Option Compare Text makes every string "=",
' "<>" and InStr test here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Xml
Imports C1.Win.C1FlexGrid
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Every mode shares the defaults set at the top; the alternative-supplier layout or the
    ''' standard size follows, and the user-groups mode is applied last so its title and size win.
    ''' </summary>
    Private Sub SetupScreen()

        Try

            grdPref.Rows.DefaultSize = 17
            ' Option Compare Text makes this test match "eps" or "Ecpl" as well.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                cmdDef.Enabled = False
            End If
            frmGroup.Visible = False


            ' The order of these items fixes the indexes used below, so 2 is "Supplier";
            ' "Prefix/Suffix", added further down, can only take index 4.
            cmbSortBy.Items.Clear()
            cmbSortBy.Items.Add("Section")
            cmbSortBy.Items.Add("Section Description")
            cmbSortBy.Items.Add("Supplier")
            cmbSortBy.Items.Add("Pref")

            cmbPrgGrp.Items.Clear()
            For I = 0 To PrsGAr.UpperBound(1)
                ' The InList test keeps each group name once, even though PrsGAr holds one row per
                ' subgroup.
                If Not InList(cmbPrgGrp, PrsGAr(I, 0), False) = True Then
                    cmbPrgGrp.Items.Add(PrsGAr(I, 0))
                End If
            Next I

            cmbSupp.Items.Clear()
            ' Column 4 and the extra sort item depend on ApartLink, and SetGrid runs only in this
            ' standard branch.
            If SOther = False Then
                If ApartLink Then
                    cmbSortBy.Items.Add("Prefix/Suffix")
                    grdPref.Cols(4).Visible = True
                Else
                    grdPref.Cols(4).Visible = False
                End If
                SetGrid(False)
            End If
            grdPref.DrawMode = DrawModeEnum.OwnerDraw

            ' A non-blank OtherSg selects this reduced layout even when SOther is False, in which
            ' case SetGrid has already run.
            If SOther = True Or Trim(OtherSg) <> String.Empty Then
                frmGroup.Visible = False

                Me.Text = "Alternative Suppliers"

                lblSubGroup.Visible = False
                lblPref1.Visible = False
                lblPref2.Visible = False
                lblPref3.Visible = False
                lblSortby.Visible = False
                lblRecFnd.Visible = True
                lblPref0.Visible = False

                lblRecFnd.Left = TwipIt(5120) - 10
                lblRecFnd.Top = TwipIt(100)

                cmbSubGroup.Visible = False
                cmbSortBy.Visible = False

                grdPref.Cols(0).Visible = False
                grdPref.Cols(1).Visible = True
                grdPref.Cols(5).Visible = False
                grdPref.Cols(3).Visible = False
                grdPref.Cols(4).Visible = False
                cmdUpdate.Visible = False
                CmdDisplay.Visible = False
                cmdUse.Visible = True
                lblProductGroup.Visible = False
                cmbPrgGrp.Visible = False
                optProd.Visible = False
                optSupp.Visible = False
                cmdUserGroups.Visible = False

                grdPref.Width = TwipIt(6900) - 2
                Me.Width = TwipIt(7000) + 10

                ' The first PrsGAr row whose subgroup code (column 3) equals OtherSg supplies the
                ' group name from column 0 and the subgroup name from column 2; if no row matches,
                ' neither combo is set.
                For I = 0 To PrsGAr.UpperBound(1)
                    If PrsGAr(I, 3) = OtherSg Then
                        SetCombo(cmbPrgGrp, PrsGAr(I, 0), False, False)
                        DoingEvents = True
                        DoingEvents = True
                        ' DoEvents lets the messages raised by the product-group change be
                        ' processed before the subgroup combo is set; DoingEvents is raised around
                        ' that call and cleared afterwards.
                        Application.DoEvents()
                        DoingEvents = False
                        DoingEvents = False
                        SetCombo(cmbSubGroup, PrsGAr(I, 2), False, False)
                        Exit For
                    End If
                Next I
                ' Index 2 is "Supplier", so the display built by CmdDisplay_Click is sorted by
                ' supplier.
                cmbSortBy.SelectedIndex = 2
                CmdDisplay_Click(CmdDisplay, Nothing)


                lblInfoSelection.Text = "Blue lines show V8 Compliant Suppliers" + vbCrLf + "Green lines show V7 Compliant Suppliers" + vbCrLf + "You can select upto Four suppliers by holding CTRL key when selecting"
                lblInfoSelection.Left = TwipIt(2500) + 9
                lblInfoSelection.Top = TwipIt(7100)
                lblInfoSelection.Width = TwipIt(4100) - 18
                lblInfoSelection.Height = 250
                lblInfoSelection.TextAlign = ContentAlignment.TopCenter
                lblInfoSelection.Visible = True
                lblInfoSelection.BringToFront()

                If SYBEMEXCode = "EPS" Then SortGrid(NewIndex(5))
            Else
                ' This size is used only for the standard layout; the alternative layout keeps the
                ' narrower width set above.
                Me.Height = TwipIt(8310) + 5
                Me.Width = TwipIt(11830) + 10
            End If
            ' Every mode, this one included, leaves the sort box on "Supplier" after setup.
            cmbSortBy.SelectedIndex = 2

            ' ScrT overrides the title and size chosen above and opens the user-group panel
            ' borderless and in front.
            If ScrT Then
                Me.Text = "User Groups"
                Me.Height = TwipIt(8310)
                Me.Width = TwipIt(11830) + 10
                cmdUserGroups_Click(cmdUserGroups, Nothing)
                frmGroup.BorderStyle = BorderStyle.None
                frmGroup.BringToFront()
            End If

        Catch ex As Exception
            ' The error is reported and logged but not rethrown, so the form stays in whatever
            ' partial layout existed when it failed.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("SetupScreen ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills V7Arr with one supplier entry per row in column 0, from svs.dl when that file is
    ''' usable and from the remote feed otherwise.
    ''' </summary>
    Private Sub CheckVersion()
        Dim objReader As StreamReader = Nothing, objWriter As StreamWriter = Nothing
        Try
            Dim Majorversion As Integer, I As Integer

            Dim FileDate As String
            Dim fBad As Boolean = False
            Dim tmpXml As String = String.Empty

            V7Arr.Clear()
            V7Arr.ReDim(0, 0, 0, 0)
            'Get New Version File
            'Check File Date
            If File.Exists(Path & "\svs.dl") Then
                ' FileDateTime gives the last-write time, so a file written yesterday formats as a
                ' different ddMMyyyy string from today's and forces a refresh.
                FileDate = Format(FileDateTime(Path & "\svs.dl"), "ddMMyyyy", True)
                If FileDate <> Format(Now, "ddMMyyyy", True) Then  'If not todays file
                    fBad = True
                End If
                ' A zero-length file is treated like a stale one, so an empty cache never stands
                ' in for the real list.
                If My.Computer.FileSystem.GetFileInfo(Path & "\svs.dl").Length = 0 Then
                    fBad = True
                End If

            Else  'File does not exist
                fBad = True
            End If
            If fBad Then
                ' The V=45 request returns the V7 list; the fixed empty and zero parameters leave
                ' it unfiltered by section, maker, model or supplier.
                XmlUrl = MainUrl & _
               "CWREP?UserName=" & UserName & _
               "&Password=" & Enc.Encr(Password, False) & _
               "&Mamc=" & SYBEMEXCode & _
               "&Sg=" & _
               "&Mfg=0" & _
               "&modl=0" & _
               "&Supp=" & _
               "&V=45" & _
               "&Lim=0"

                ObjXml = New XmlDocument
                GetRemoteXML(XmlUrl, ObjXml, tmpXml, 0)
                ' A parse problem is stored in VRMErr, and processing continues with whatever the
                ' document holds.
                If tmpXml <> String.Empty Then VRMErr = "Parse error = " & tmpXml
                Majorversion = -1

                ' Row i gets the inner text of the i-th AC element; Majorversion rises in step
                ' with I, so both index the same row.
                List = ObjXml.GetElementsByTagName("AC")
                V7Arr.ReDim(0, List.Count - 1, 0, 0)
                For I = 0 To List.Count - 1
                    Majorversion = Majorversion + 1
                    V7Arr(Majorversion, 0) = List.Item(I).InnerText

                Next I
                ObjXml = Nothing

                ' Rewriting the file also resets its date to today, so later calls on the same day
                ' read the cache instead of the service.
                objWriter = OpenWriter(Path & "\svs.dl", False)

                For Majorversion = 0 To V7Arr.UpperBound(1)
                    objWriter.WriteLine(V7Arr(Majorversion, 0))
                Next Majorversion
                CloseWriter(objWriter, True)

            Else
                Majorversion = -1
                ' The buffer holds rows 0 to 5000, one line of the file per row, and is cut down
                ' to the lines actually read once the loop ends.
                V7Arr.ReDim(0, 5000, 0, 0)


                objReader = OpenReader(Path & "\svs.dl")

                Do While objReader.EndOfStream = False
                    Dim s As String
                    s = objReader.ReadLine()
                    Majorversion = Majorversion + 1
                    V7Arr(Majorversion, 0) = s
                Loop
                CloseReader(objReader, True)

                ' After n lines Majorversion is n - 1, so the array keeps exactly rows 0 to n - 1.
                V7Arr.ReDim(0, Majorversion, 0, 0)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("CheckVersion ERROR - " & ex.Message)
        Finally
            ' The Finally block hands both handles to the close helpers again, so a failure
            ' between open and close still reaches them.
            CloseWriter(objWriter, False)
            CloseReader(objReader, False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds V8Arr in the same way as CheckVersion but from svsV8.dl and the CWREP web method,
    ''' which returns a DataSet instead of XML.
    ''' </summary>
    Private Sub CheckVersionV8()
        Dim objReader As StreamReader = Nothing, objWriter As StreamWriter = Nothing
        Try
            Dim Majorversion As Integer, I As Integer

            Dim FileDate As String
            Dim fBad As Boolean = False
            Dim tmpXml As String = String.Empty

            V8Arr.Clear()
            V8Arr.ReDim(0, 0, 0, 0)
            ' Only the file date is tested here; whether the file is empty does not matter.
            If File.Exists(Path & "\svsV8.dl") Then
                FileDate = Format(FileDateTime(Path & "\svsV8.dl"), "ddMMyyyy", True)
                If FileDate <> Format(Now, "ddMMyyyy", True) Then  'If not todays file
                    fBad = True
                End If

            Else  'File does not exist
                fBad = True
            End If
            If fBad Then
                Dim MyDataSet As DataSet
                ' The numeric argument 105 selects the V8 list; the other arguments match those of
                ' the V7 request.
                MyDataSet = ACwebPrimaryAllServices.CWREP(UserName, Enc.Encr(Password, False), SYBEMEXCode, "", "0", "0", "", 105, 0)

                ' With no table returned, V8Arr stays a single empty row and the cache file is not
                ' rewritten.
                If MyDataSet.Tables.Count > 0 Then
                    Majorversion = -1
                    V8Arr.ReDim(0, MyDataSet.Tables(0).Rows.Count - 1, 0, 0)
                    For I = 0 To MyDataSet.Tables(0).Rows.Count - 1
                        Majorversion = Majorversion + 1
                        ' Only the first caret field of each row's first column is kept and later
                        ' written to the cache.
                        V8Arr(Majorversion, 0) = field(MyDataSet.Tables(0).Rows(I)(0), "^", 1)

                    Next I
                    ObjXml = Nothing

                    objWriter = OpenWriter(Path & "\svsV8.dl", False)

                    For Majorversion = 0 To V8Arr.UpperBound(1)
                        objWriter.WriteLine(V8Arr(Majorversion, 0))
                    Next Majorversion
                    CloseWriter(objWriter, True)
                End If

            Else
                Majorversion = -1
                V8Arr.ReDim(0, 5000, 0, 0)
                objReader = OpenReader(Path & "\svsV8.dl")

                Do While objReader.EndOfStream = False
                    Dim s As String
                    s = objReader.ReadLine()
                    Majorversion = Majorversion + 1
                    V8Arr(Majorversion, 0) = s
                Loop
                CloseReader(objReader, True)
                V8Arr.ReDim(0, Majorversion, 0, 0)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("CheckVersionV8 ERROR - " & ex.Message)
        Finally
            CloseWriter(objWriter, False)
            CloseReader(objReader, False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills lstCurSubGrp with the subgroups linked to the selected subgroup, but only while cmdAdv
    ''' shows "Standard/4".
    ''' </summary>
    Private Sub GetPrgGrp()

        Try

            If cmdAdv.Text = "Standard/4" Then
                Dim PG As String, I As Integer, X As Integer

                lstCurSubGrp.Items.Clear()

                PG = field(lstSubGrp.Text, "^", 3)

                ' lstSubGrp items are built as "name<padding>^code^subgroup code" by LoadSubGrp,
                ' so this reads the subgroup name back out.
                Dim MPG As String = Trim(field(lstSubGrp.Items(lstSubGrp.SelectedIndex), "^", 1))

                X = -1
                ' Only the first PrsGAr row with this subgroup name is used, and it counts only if
                ' its group name matches the selected product group.
                X = PrsGAr.Find(0, 2, MPG, , XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                If X >= 0 Then
                    If UCase(PrsGAr(X, 0)) = Trim(field(UCase(lstProdGrp.Items(lstProdGrp.SelectedIndex)), "^", 1)) Then
                        PG = PrsGAr(X, 4)

                        ' Column 4 holds a caret-separated list of codes, each looked up in column
                        ' 1 of AllPrg; rows already listed are skipped by InList.
                        For I = 1 To field_max(PG, "^") + 1
                            Dim y As Integer = -1
                            y = AllPrg.Find(0, 1, field(PG, "^", I), , XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)


                            If y >= 0 Then
                                If Not Trim(AllPrg(y, 0)) = String.Empty Then
                                    If Not InList(lstCurSubGrp, AllPrg(y, 0) & Space(80) & "^" & AllPrg(y, 2) & "^" & AllPrg(y, 1), False) = True Then
                                        lstCurSubGrp.Items.Add(AllPrg(y, 0) & Space(80) & "^" & AllPrg(y, 2) & "^" & AllPrg(y, 1))
                                    End If
                                Else  ' All Subgroups
                                    ' A blank name in AllPrg means all subgroups: every AllPrg row
                                    ' whose column 2 equals the selected subgroup code is added
                                    ' instead.
                                    PG = field(lstSubGrp.Text, "^", 3)
                                    y = AllPrg.Find(0, 2, PG, , XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                                    ' A match on any row, row 0 included, is expanded here.
                                    If y >= 0 Then
                                        Do Until y < 0
                                            If Not InList(lstCurSubGrp, AllPrg(y, 0) & Space(80) & "^" & AllPrg(y, 2) & "^" & AllPrg(y, 1), False) = True Then
                                                lstCurSubGrp.Items.Add(AllPrg(y, 0) & Space(80) & "^" & AllPrg(y, 2) & "^" & AllPrg(y, 1))
                                            End If
                                            ' The search resumes one row past the last hit, and
                                            ' the bound check stops it before Find is asked to
                                            ' start past the last row.
                                            y = y + 1
                                            If y <= AllPrg.UpperBound(1) Then
                                                y = AllPrg.Find(y, 2, PG, , XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                                            Else
                                                y = -1
                                            End If
                                        Loop
                                    End If

                                End If

                            End If
                        Next

                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("GetPrgGrp ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds each distinct non-blank subgroup name in PrsGAr, in array order, to lstNewPgrp without
    ''' clearing it first.
    ''' </summary>
    Private Sub LoadAllSubGrp()

        Try
            For I = 0 To PrsGAr.UpperBound(1)
                If Not Trim(PrsGAr(I, 2)) = String.Empty Then
                    If Not InList(lstNewPgrp, PrsGAr(I, 2)) Then
                        lstNewPgrp.Items.Add(PrsGAr(I, 2))
                    End If
                End If
            Next I
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("LoadAllSubGrp ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Refills lstSubGrp with every PrsGAr row whose group code matches the selected product group,
    ''' in array order.
    ''' </summary>
    Private Sub LoadSubGrp()

        Try
            Dim G As String, Ind As Integer
            lstSubGrp.Items.Clear()
            lstCurSubGrp.Items.Clear()
            ' Both lists are cleared before this check, so with no selection they stay empty.
            If lstProdGrp.SelectedIndex < 0 Then Exit Sub
            ' Product-group items end in "^code", so this picks the code that is compared with
            ' column 1 of PrsGAr.
            G = field(lstProdGrp.Items(lstProdGrp.SelectedIndex), "^", 2)

            Ind = -1
            Ind = PrsGAr.Find(0, 1, G, , XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
            If Ind >= 0 Then
                Do Until Ind < 0

                    ' Space(80) pushes the caret-separated keys 80 characters right of the visible
                    ' name, so GetPrgGrp can read the keys back from the item text.
                    lstSubGrp.Items.Add(PrsGAr(Ind, 2) & Space(80) & "^" & PrsGAr(Ind, 1) & "^" & PrsGAr(Ind, 3))
                    Ind = Ind + 1
                    ' As in GetPrgGrp, stepping past the last row ends the loop with -1 instead of
                    ' searching from an out-of-range start.
                    If Ind <= PrsGAr.UpperBound(1) Then
                        Ind = PrsGAr.Find(Ind, 1, G, , XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    Else
                        Ind = -1
                    End If
                Loop
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("LoadSubGrp ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds lstProdGrp from PrgAr and from the remote group list, appends new group and
    ''' subgroup rows to PrsGAr, and rebuilds AllSG; ldef True discards PrgAr.
    ''' </summary>
    Private Sub LoadPrg(ByVal ldef As Boolean)

        Try
            Dim I As Integer, J As Integer, II As Integer

            Dim TSG As XArrayDB = xArrayCOM.newXArrayDB
            Dim PG As Integer, tmppg As String, tPrgLst As String = String.Empty
            Dim tmpXml As String = String.Empty

            lstProdGrp.Items.Clear()
            lstSubGrp.Items.Clear()
            ' AllSG starts as one empty row; II starts at -1, so the first subgroup read
            ' overwrites row 0.
            AllSG = xArrayCOM.newXArrayDB
            AllSG.Clear()
            AllSG.ReDim(0, 0, 0, 3)
            'Check DEFAULT BOX 
            If DefPgrp = True Then
                'All Under Default
                For I = 0 To UBound(PrgAr, 1)
                    lstProdGrp.Items.Add(field(PrgAr(I), "^", 1) & Space(80) & "^" & field(PrgAr(I), "^", 2))
                    lstProdGrp.SetItemChecked(I, True)
                Next I
                ' Clearing the flag here means the block below always runs, even right after the
                ' default fill.
                DefPgrp = False
            End If

            If DefPgrp = False Then
                If Not ldef Then
                    lstProdGrp.Items.Clear()
                    For I = 0 To UBound(PrgAr, 1)
                        lstProdGrp.Items.Add(field(PrgAr(I), "^", 1) & Space(80) & "^" & field(PrgAr(I), "^", 2))
                        lstProdGrp.SetItemChecked(I, True)
                    Next I
                Else 'Change of checked boxes
                    ' After a change of checked boxes PrgAr is dropped, so the list is rebuilt
                    ' only from the service data below.
                    PrgAr = Nothing
                End If

                PG = -1
                tmppg = String.Empty

                TSG.Clear()
                TSG.ReDim(0, 0, 0, 3)

                ' Option Compare Text makes this choice of endpoint case-insensitive as well.
                If SYBEMEXCode = "EPS" Then
                    XmlUrl = MainUrl & _
                    "GetAllPGECP"
                Else
                    XmlUrl = MainUrl & _
                    "GetAllPG"
                End If

                ObjXml = New XmlDocument()

                GetRemoteXML(XmlUrl, ObjXml, tmpXml, 0)
                If tmpXml <> String.Empty Then VRMErr = "Parse error = " & tmpXml

                'Check we have some form of XML being returned (May Not Have Sections)
                If Not ObjXml.ChildNodes(1).ChildNodes.Count = 0 Then
                    If tmpXml <> String.Empty Then MsgBox(tmpXml, MsgBoxStyle.Exclamation)
                    ' Each child node is one product group whose first attribute holds
                    ' "code^name", and each of its own children is one subgroup holding
                    ' "code^name".
                    List = ObjXml.ChildNodes(1).ChildNodes

                    II = -1
                    For I = 0 To List.Count - 1
                        Sm = List.Item(I).ChildNodes
                        'Loop through list of more than one product groups 		                    
                        For J = 0 To Sm.Count - 1

                            ' The group is read inside the subgroup loop, so a group node with no
                            ' children adds nothing to any list.
                            tmppg = List.Item(I).Attributes.Item(0).InnerText 'PG
                            If Not InList(lstProdGrp, field(tmppg, "^", 2) & Space(80) & "^" & field(tmppg, "^", 1), False) = True Then
                                lstProdGrp.Items.Add(field(tmppg, "^", 2) & Space(80) & "^" & field(tmppg, "^", 1))
                                tPrgLst = tPrgLst & field(tmppg, "^", 1) & "^"
                            End If

                            ' Wrapping both sides in carets stops partial matches: code "1" is not
                            ' found in "^12^". Only groups first added in this call get PrsGAr
                            ' rows; groups already listed from PrgAr do not.
                            If InStr("^" & tPrgLst, "^" & field(tmppg, "^", 1) & "^") > 0 Then
                                ' PrsGAr is not cleared here, so each new subgroup row is added
                                ' after the current last row: an upper bound of 9 puts the new row
                                ' at 10.
                                PG = PrsGAr.UpperBound(1) + 1
                                PrsGAr.ReDim(0, PG, 0, 4)
                                PrsGAr(PG, 0) = field(tmppg, "^", 2)
                                PrsGAr(PG, 1) = field(tmppg, "^", 1)
                                PrsGAr(PG, 2) = field(Sm.Item(J).InnerText, "^", 2)
                                PrsGAr(PG, 3) = field(Sm.Item(J).InnerText, "^", 1)
                            End If
                            ' AllSG gets a row for every subgroup node, whether or not PrsGAr did,
                            ' and only columns 0 and 1 are filled.
                            II = II + 1
                            AllSG.ReDim(0, II, 0, 3)
                            AllSG(II, 0) = field(Sm.Item(J).InnerText, "^", 2)
                            AllSG(II, 1) = field(Sm.Item(J).InnerText, "^", 1)
                        Next J
                    Next
                End If
                ObjXml = Nothing
            End If

            ' Selecting the first group comes after the new-group lists are cleared and PrsGAr is
            ' up to date.
            lstNewPgrp.Items.Clear()
            lstNewSGrp.Items.Clear()
            lstProdGrp.SelectedIndex = 0
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            WriteAClog("LoadPrg ERROR - " & ex.Message)
        End Try
    End Sub

End Class

End Namespace
