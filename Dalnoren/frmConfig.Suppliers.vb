' Shows supplier preferences in grdPref. ShowSupp loads every supplier's records once from a
' remote XML service into Tg and fills the supplier pickers. ShowSuppDets copies the rows of the
' chosen supplier into SuppAr and binds them to the grid. SortGrid re-sorts the bound array when a
' header is clicked. SetGrid can move grid column 6 to position 2, and GridColMoved records that
' move; NewIndex relies on that flag to put data in the right columns. Option Compare Text makes
' the string tests here, such as "EPS" and "Supp", ignore case.
Option Compare Text

Imports System.Math

Namespace Dalnoren
Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Switches the grid between the supplier layout (Supp True: column 6 shown and moved to
    ''' position 2, column 2 hidden) and the normal layout.
    ''' </summary>
    Private Sub SetGrid(ByVal Supp As Boolean)
        Try
            If Supp = True Then
                grdPref.Cols(6).Visible = True
                grdPref.Cols(2).Visible = False

                grdPref.Cols(0).Width = TwipIt(764) 'Index
                grdPref.Cols(1).Width = TwipIt(2160)  '"Product Group"
                grdPref.Cols(3).Width = TwipIt(840)  '"Age"
                grdPref.Cols(4).Width = TwipIt(1500)  '"Products Used"
                grdPref.Cols(5).Width = TwipIt(1800)  '"Last Printed"
                grdPref.Cols(6).Width = TwipIt(3000)  '"Section"

                ' The widths above use the column positions before the move. GridColMoved makes
                ' sure repeated calls move the column only once.
                If GridColMoved = False Then
                    grdPref.Cols(6).Move(2)
                    GridColMoved = True
                End If
            Else
                ' The column is moved back first, so that Cols(2) and Cols(6) below again mean the
                ' original columns.
                If GridColMoved = True Then
                    grdPref.Cols(2).Move(6)
                    GridColMoved = False
                End If
                grdPref.Cols(6).Visible = False
                grdPref.Cols(2).Visible = True

                grdPref.Cols(0).Width = TwipIt(764) 'Index
                grdPref.Cols(1).Width = TwipIt(3270)  '"Product Group"
                ' When ApartLink is set, Supplier and Last Printed get narrower widths.
                If ApartLink Then
                    grdPref.Cols(2).Width = TwipIt(2700)  '"Supplier"
                    grdPref.Cols(5).Width = TwipIt(1800)  '"Last Printed"
                Else
                    grdPref.Cols(2).Width = TwipIt(3090)  '"Supplier"
                    grdPref.Cols(5).Width = TwipIt(2300)  '"Last Printed"
                End If
                grdPref.Cols(3).Width = TwipIt(540)    '"Age"
                grdPref.Cols(4).Width = TwipIt(1000)   '"Products Used"
            End If
        Catch excep As Exception
            ' Errors are reported and logged, and the method returns early. The grid may then be
            ' only partly set up.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep, "", False)
            WriteAClog("SetGrid ERROR - " & excep.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub ShowDets()
        Try
            ' SortGrid reads the "Supp" prefix of this caption to choose its supplier sort path.
            Me.Text = "Supplier Preferences - " & SYBEMEXCode & ", " & VRMUserName
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep, "", False)
            WriteAClog("ShowDets ERROR - " & excep.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Disables the commands and hides the product-group controls during the load. It then puts the
    ''' grid in supplier layout before filling or reusing Tg.
    ''' </summary>
    Private Sub ShowSupp()
        Try
            Dim Sect As String = String.Empty
            cmdQuit.Enabled = False
            CmdDisplay.Enabled = False
            cmdUpdate.Enabled = False
            cmdUserGroups.Enabled = False
            lblRecFnd.Text = "Records found : 0"
            lblSecUsed.Text = "Total sections used : 0"
            lblProductGroup.Visible = False
            cmbPrgGrp.Visible = False
            lblSubGroup.Visible = False
            cmbSubGroup.Visible = False
            cmbSortBy.Visible = False
            lblSortby.Left = TwipIt(3000)
            lblSortby.Text = "Select Supplier"
            lblSortby.Top = lblSortby.Top - 2
            lblSortby.Visible = False
            cmbSupp.Left = TwipIt(4290)
            cmbSupp.Top = TwipIt(30)
            grdPref.Visible = False
            cmbSupp.SelectedIndex = -1
            Cursor = Cursors.WaitCursor
            SetGrid(True)

            Dim I As Integer
            Dim J As Integer
            Dim Temp As String
            Dim Tmp As String
            Dim MyInd As Integer
            ' GotSupp caches the load: only the first call queries the service, and later calls
            ' reuse Tg and the existing combo items.
            If GotSupp = False Then
                cmbSupp.Items.Clear()
                ' ECPL is queried as EPS. Any other code is passed through unchanged.
                If SYBEMEXCode = "ECPL" Then
                    XmlUrl = MainUrl & "GetSPrefAll?SYBEMEXCode=EPS"
                Else
                    XmlUrl = MainUrl & "GetSPrefAll?SYBEMEXCode=" & SYBEMEXCode
                End If
                ObjXml = New Xml.XmlDocument
                GetRemoteXML(XmlUrl, ObjXml, Sect, 0)
                ' A parse error is only recorded in VRMErr; processing continues with whatever was
                ' loaded.
                If Sect <> String.Empty Then
                    VRMErr = "Parse error = " & Sect
                End If

                ' Each child of the root element is one supplier: its first attribute is the
                ' supplier name, and its children are caret-delimited records.
                List = ObjXml.ChildNodes(1).ChildNodes
                If List.Count > 0 Then
                    Tg.Clear()
                    ' MyInd counts across all suppliers, so Tg gets one row per record. Tg is
                    ' grown by one row for each record.
                    MyInd = -1
                    For I = 0 To List.Count - 1
                        Temp = List.Item(I).Attributes(0).InnerText
                        For J = 0 To List.Item(I).ChildNodes.Count - 1
                            MyInd += 1
                            Tg.ReDim(0, MyInd, 0, 9)
                            Tmp = List.Item(I).ChildNodes(J).InnerText

                            '  [0] - CatalogCode
                            '  [1] - Index
                            '  [2] - GroupID
                            '  [3] - Volume
                            '  [4] - Description
                            '  [5] - Supplier
                            '  [6] - CatCode + GroupID
                            '  [7] - Datestamp
                            '  [8] - Code
                            '  [9] - List

                            Tg(MyInd, 0) = [Field](Tmp, "^", 1)
                            Tg(MyInd, 1) = [Field](Tmp, "^", 6)
                            Dim prloop As Integer = -1
                            ' Looks up the record's group ID (field 3) in column 0 of PrsGAr. If
                            ' there is no match, columns 8 and 9 stay unset.
                            prloop = PrsGAr.Find(0, 3, [Field](Tmp, "^", 3), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If prloop >= 0 Then
                                Tg(MyInd, 8) = PrsGAr(prloop, 1)     '  Code
                                Tg(MyInd, 9) = PrsGAr(prloop, 2)     '  List
                            End If
                            Tg(MyInd, 2) = [Field](Tmp, "^", 3)    'GroupId
                            ' Any volume that Val reads as 99, such as "99" or "099", is stored as
                            ' "X". ShowSuppDets leaves these rows out of the section count.
                            If [Val]([Field](Tmp, "^", 2)) = "99" Then
                                Tg(MyInd, 3) = "X"     'Volume
                            Else
                                Tg(MyInd, 3) = [Field](Tmp, "^", 2)     'Volume
                            End If
                            Tg(MyInd, 4) = [Field](Tmp, "^", 4)     'Desc
                            Tg(MyInd, 5) = Temp     'Supplier
                            ' InList keeps duplicate names out of cmbSupp, and lstSupp gets the
                            ' same additions.
                            If InList(cmbSupp, Temp, False) = False Then
                                cmbSupp.Items.Add(Temp)
                                lstSupp.Items.Add(Temp)
                            End If
                            ' Column 6 joins catalogue code and group ID, e.g. "C1" and "42" give
                            ' "C1^42".
                            Tg(MyInd, 6) = Tg(MyInd, 0) & "^" & Tg(MyInd, 2)     'Cat / Id
                            Tg(MyInd, 7) = [Field](Tmp, "^", 5)     'Datestamp
                        Next
                    Next
                    ObjXml = Nothing
                End If
                ' Set even when the root has no children, so an empty result is not fetched again.
                GotSupp = True
            End If

            cmdQuit.Enabled = True
            cmdUpdate.Enabled = True
            cmdUserGroups.Enabled = True

            ' Places lstSupp exactly over cmbSupp.
            lstSupp.Top = cmbSupp.Top
            lstSupp.Left = cmbSupp.Left
            txtSupp.Text = String.Empty
            txtSupp.Visible = True
            txtSupp.Top = TwipIt(30)
            txtSupp.Left = TwipIt(4500)
            txtSupp.Height = TwipIt(185)
            lblSortby.Visible = True
            grdPref.Visible = True
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep, "", False)
            WriteAClog("ShowSupp ERROR - " & excep.Message)
            Exit Sub
        Finally
            ' Restores the cursor on both success and error.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills SuppAr with the Tg rows whose supplier equals cmbSupp.Text, binds them to the grid,
    ''' and updates the record and section counts.
    ''' </summary>
    Private Sub ShowSuppDets()
        Try
            Dim MyString As String
            Dim Found As Integer
            Dim I As Integer
            Dim J As Integer
            Dim CntI As Integer = 0

            ' A blank selection leaves the grid and labels as they were.
            If cmbSupp.Text.Trim = String.Empty Then
                Exit Sub
            End If
            lblRecFnd.Text = "Records found : 0"
            lblSecUsed.Text = "Total sections used : 0"

            ' Sorting Tg by supplier makes all rows of one supplier sit together, as the ascending
            ' Find calls below expect.
            Tg.QuickSort(Tg.LowerBound(1), Tg.UpperBound(1), 5, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            SuppAr.Clear()
            SuppAr.ReDim(0, 0, 0, 9)

            J = -1
            I = -1
            ' First matching row, or a negative value when the supplier has none.
            I = Tg.Find(0, 5, cmbSupp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)

            '  [0] - CatalogCode
            '  [1] - Index
            '  [2] - GroupID
            '  [3] - Volume
            '  [4] - Description
            '  [5] - Supplier
            '  [6] - CatCode + GroupID
            '  [7] - Datestamp
            '  [8] - Code
            '  [9] - List

            If I >= 0 Then
                Do While I >= 0
                    J += 1
                    '  [0] - CatalogCode
                    SuppAr.ReDim(0, J, 0, 9)
                    ' NewIndex places each value in its moved grid column. With the supplier
                    ' option checked and the column moved, sections (6) go to column 2 and columns
                    ' 2–5 shift to 3–6.
                    SuppAr(J, NewIndex(0)) = CStr(Tg(I, 0))   'catalogue
                    '  [1] - Index
                    SuppAr(J, NewIndex(1)) = CStr(Tg(I, 1))   'index
                    '  [2] - Product Group
                    SuppAr(J, NewIndex(2)) = CStr(Tg(I, 8))   'product group
                    '  [3] - Age                (Volume code)
                    SuppAr(J, NewIndex(3)) = CStr(Tg(I, 3)) & [Field](Tg(I, 4), "|", 2)
                    '  [4] - Products items 
                    SuppAr(J, NewIndex(4)) = [Field](Tg(I, 4), "|", 1)
                    '  [5] - Last printed
                    SuppAr(J, NewIndex(5)) = Format(Tg(I, 7), "dd MMMM yyyy", True)
                    '  [6] - Sections
                    SuppAr(J, NewIndex(6)) = CStr(Tg(I, 9))  'Group Long Name
                    '  [7] - Id
                    SuppAr(J, NewIndex(7)) = CStr(Tg(I, 2))  ' GroupId
                    '  [8] - CatCode + Index
                    SuppAr(J, NewIndex(8)) = CStr(Tg(I, 0)) & CStr(Tg(I, 1))
                    '  [9] - potential V7
                    If CStr(Tg(I, 3)) <> "X" Then
                        ' Only rows whose volume is "X" are skipped. Age is the volume
                        ' followed by the second |-field of the description, so a volume of 3 with
                        ' description "45|M" gives Age "3M" and Products "45".
                        CntI += 1
                    End If
                    ' Marks the row "V7" when its catalogue code appears in column 0 of V7Arr.
                    If V7Arr.Find(0, 0, SuppAr(J, NewIndex(0)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT) >= 0 Then
                        SuppAr(J, NewIndex(9)) = "V7"
                    End If

                    ' The next search starts after the current row. A negative result, or passing
                    ' the last row, ends the loop.
                    I = I + 1
                    If (I <= Tg.UpperBound(1)) Then
                        I = Tg.Find(I, 5, cmbSupp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    Else
                        I = -1
                    End If
                Loop
            End If
            ' For EPS, rows are ordered by catalogue code plus index; otherwise by product group.
            If SYBEMEXCode = "EPS" Then
                SuppAr.QuickSort(SuppAr.LowerBound(1), SuppAr.UpperBound(1), NewIndex(8), SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            Else
                SuppAr.QuickSort(SuppAr.LowerBound(1), SuppAr.UpperBound(1), NewIndex(2), SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            End If
            ' Tag holds "Updating" only while the grid is rebound from SuppAr.
            grdPref.Tag = "Updating"
            UpdateTdbGrid(grdPref, SuppAr)
            grdPref.Tag = String.Empty
            SetRow(grdPref, 0, False, False)
            grdPref.Focus()
            ' The count is the array's upper bound plus one, because rows start at 0.
            lblRecFnd.Text = "Records found : " & SuppAr.UpperBound(1) + 1
            lblSecUsed.Text = "Total sections used : " & CntI
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep, "", False)
            WriteAClog("ShowSuppDets ERROR - " & excep.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Xord toggles on each call, so repeated header clicks alternate between ascending and
    ''' descending, starting from the current Xord.
    ''' </summary>
    Private Sub SortGrid(ByVal ColIndex)
        Try
            Dim DType As DataType = DataType.XTYPE_STRING
            Dim Order As SortOrder
            If Xord = True Then
                Order = SortOrder.XORDER_ASCEND
            Else
                Order = SortOrder.XORDER_DESCEND
            End If
            Xord = Not Xord

            ' The caption set by ShowDets starts with "Supp", which selects this branch. The test
            ' ignores case.
            If Strings.Left(Me.Text, Len("Supp")) = "Supp" Then
                HeadClick = True
                ' Last Printed holds "dd MMMM yyyy" text, so it is sorted as a date rather than as
                ' a string. NewIndex finds where that column sits in the current layout.
                If ColIndex = NewIndex(5) Then
                    DType = DataType.XTYPE_DATE
                End If
                ' optSupp decides which array is bound to the grid, and so which one is sorted.
                If optSupp.Checked = True Then
                    SuppAr.QuickSort(SuppAr.LowerBound(1), SuppAr.UpperBound(1), ColIndex, Order, DType)
                    UpdateTdbGrid(grdPref, SuppAr)
                Else
                    PrefAr.QuickSort(PrefAr.LowerBound(1), PrefAr.UpperBound(1), ColIndex, Order, DType)
                    UpdateTdbGrid(grdPref, PrefAr)
                End If
                SetRow(grdPref, 0, False, False)
                grdPref.Refresh()
            Else
                HeadClick = True
                ' Outside the supplier view, PrefAr is sorted as integers for EPS and as strings
                ' otherwise.
                If SYBEMEXCode = "EPS" Then
                    PrefAr.QuickSort(PrefAr.LowerBound(1), PrefAr.UpperBound(1), ColIndex, Order, DataType.XTYPE_INTEGER)
                Else
                    PrefAr.QuickSort(PrefAr.LowerBound(1), PrefAr.UpperBound(1), ColIndex, Order, DataType.XTYPE_STRING)
                End If
                UpdateTdbGrid(grdPref, PrefAr)
                SetRow(grdPref, 0, False, False)
                grdPref.Refresh()
            End If
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep, "", False)
            WriteAClog("SortGrid ERROR - " & excep.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Copies state from the main form when MForm is set: the part of cmbVrm's text before the
    ''' first hyphen (trimmed), the current parts row, and its product-group list.
    ''' </summary>
    Private Sub GetInfoFromMainForm()
        Try
            If MForm Is Nothing = False Then
                MainCmbVrmLast = Trim$([Field](MForm.cmbVrm.Text, "-", 1))
                MainTdbPartsCurrentRow = GetRow(MForm.flxCatParts)
                MainLstPrgGrp = MForm.lstPrgGrp
            End If
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep, "", False)
            WriteAClog("GetInfoFromMainForm ERROR - " & excep.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a column number to its position in the moved supplier layout. For example, 6 becomes 2
    ''' and 3 becomes 4, while 0, 1 and 7–9 stay the same. Without the move, or when the supplier
    ''' option is off, numbers are returned unchanged, and also after an error.
    ''' </summary>
    Private Function NewIndex(ByVal Index As Integer) As Integer
        Dim RetInd As Integer = Index
        Try
            If optSupp.Checked = True And GridColMoved = True Then
                If Index = 6 Then
                    RetInd = 2
                ElseIf Index >= 2 And Index < 6 Then
                    RetInd = Index + 1
                Else
                    RetInd = Index
                End If
            Else
                RetInd = Index
            End If
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep, "", False)
            WriteAClog("NewIndex ERROR - " & excep.Message)
        End Try
        Return RetInd
    End Function

    ''' <summary>
    ''' Receives VisibleChanged from the command buttons and does nothing with it.
    ''' </summary>
    Private Sub Cmd_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmdQuit.VisibleChanged, CmdDisplay.VisibleChanged, cmdUpdate.VisibleChanged, cmdUserGroups.VisibleChanged, cmdLostSale.VisibleChanged, cmdUse.VisibleChanged, cmdExport.VisibleChanged, cmdQuitG.VisibleChanged, cmdUpdateG.VisibleChanged, cmdDef.VisibleChanged
    End Sub

End Class
End Namespace
