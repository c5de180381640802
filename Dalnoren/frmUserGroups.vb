' Lets the user edit which product groups, sub groups and product items make up their own
' grouping, and sends the result to a web service. On load, LoadPrg fills the local USERGRPS
' tables from the global ProdCodesDt and a remote group list, and UpdateFlxProdGrps puts a tick
' box on each group row. Selecting a group fills the sub group grid through GetSubGrps. Selecting
' a sub group fills the item grid and a grid of products not yet in it. The add, delete and
' reorder buttons change USERGRPS and the shared ProdCodesDt, ProdGrps and PrsGAr in place, and
' cmdUpdate_Click turns the ticked groups into a SOAP envelope. Option Compare Text makes the
' plain string = and <> comparisons in the file case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1List
Imports System.Data.SqlClient
Imports System.Xml
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Linq
Namespace Dalnoren
Public Class frmUserGroups
    ''' <summary>
    ''' Prefix for E7000 error reports; each handler appends its own method name to it.
    ''' </summary>
    Const ModuleName As String = "frmUserCatDetails.vb/"
    Dim UseFilterData As Boolean
    Dim NwDat As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
    Dim NwDatTMP As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Dim GettingData As Boolean
    ''' <summary>
    ''' Holds the remote group list only while LoadPrg reads it; LoadPrg sets it back to Nothing
    ''' afterwards.
    ''' </summary>
    Dim ObjXml As XmlDocument
    ''' <summary>
    ''' Group nodes of the remote reply; Sm holds the sub group nodes of the group currently being
    ''' read.
    ''' </summary>
    Dim List As XmlNodeList
    ''' <summary>
    ''' Local working tables ProdGrps, SubProdGrps, ProdItems and OtherProdItems, created by
    ''' CreateDataTables; the grids show these tables or filtered copies of them.
    ''' </summary>
    Dim USERGRPS As New DataSet
    ''' <summary>
    ''' HostedControl wrappers for the tick boxes, one per group grid data row; each rebuild of the
    ''' group grid replaces this list, and the Paint handler and cmdUpdate_Click read it.
    ''' </summary>
    Dim al As New ArrayList
    ''' <summary>
    ''' Main form group list handed to ProdGroup after a successful update.
    ''' </summary>
    Dim MainLstPrgGrp As ListBox
    Dim Sm As XmlNodeList

    Private Sub frmUserGroups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A new SYBEMEXFocusManager replaces whatever Globals.Fman held, and this form is
        ' registered with it.
        Globals.Fman = New SYBEMEXFocusManager
        Globals.Fman.AddForm(Me, "", "", "")
        ' CreateDataTables has to run first because LoadPrg adds rows to the ProdGrps and
        ' SubProdGrps tables it creates.
        CreateDataTables()
        LoadPrg()
        Globals.LoadAllPrg()
        LoadOtherGrps()
    End Sub

    ''' <summary>
    ''' Builds the group grid's rows. Every distinct Product in ProdCodesDt becomes a ticked group.
    ''' Each group in the remote GetAllPG list that is not already present is added unticked, and
    ''' its sub groups are copied into PrsGAr, SubProdGrps and, where missing, ProdCodesDt. Rows are
    ''' only appended, so CmdDefault clears the tables before calling it again. An exception is
    ''' reported through E7000 and skips the grid binding at the end.
    ''' </summary>
    Private Sub LoadPrg()
        Dim jj As Integer
        Dim kk As Integer
        Dim Dr As DataRow
        Dim BrandName As String = ""
        Dim MainReturn1 As String
        Dim CPTR As Integer
        Dim Combo As String = ""

        Try
            Dim DefaultCopy As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
            BrandName = String.Empty
            MainReturn1 = String.Empty

            Dim PrgGrp1 As String = ""
            Dim Combo1 As String = ""
            ' AllSG is replaced by a new array sized to one row of four columns; the first sub
            ' group read overwrites that row, and each later one adds a row.
            Globals.AllSG = Globals.xArrayCOM.newXArrayDB()
            Globals.AllSG.Clear()
            Globals.AllSG.ReDim(0, 0, 0, 3)

            Dim pv As New DataView(Globals.ProdCodesDt)
            ' ToTable(True, "Product") gives one row per distinct product name, so a product with
            ' several sub groups becomes a single group row. Dr is reused: it first holds the
            ' distinct row, then the new ProdGrps row.
            For Each Dr In pv.ToTable(True, "Product").Rows
                PrgGrp1 = Dr("Product")
                Dr = USERGRPS.Tables("ProdGrps").NewRow
                Dr("Product Group") = PrgGrp1
                Dr("SetChecked") = "1"
                USERGRPS.Tables("ProdGrps").Rows.Add(Dr)
            Next

            'Now get any groups which have extra items checked
            Combo1 = MainUrl & "GetAllPG"

            ObjXml = New XmlDocument
            ' The reply is parsed into ObjXml, and MainReturn1 is tested afterwards as a message
            ' from the call.
            GetRemoteXML(Combo1, ObjXml, MainReturn1, False)
            ' Groups are the children of the document's second top-level node. A message in
            ' MainReturn1 is shown only when that node has children; with none, nothing from the
            ' remote list is added.
            If ObjXml.ChildNodes(1).ChildNodes.Count > 0 Then
                If MainReturn1 <> "" Then
                    MsgBox(MainReturn1, MsgBoxStyle.Exclamation, Nothing)
                End If
                List = ObjXml.ChildNodes(1).ChildNodes
                ' CPTR counts sub group nodes across all groups and is the AllSG row for the
                ' current one.
                CPTR = -1
                For jj = 0 To List.Count - 1
                    Sm = List.Item(jj).ChildNodes
                    For kk = 0 To Sm.Count - 1
                        ' The group node's first attribute holds the group as ^ fields: field 1 is
                        ' the product code and field 2 the group name.
                        Combo = List.Item(jj).Attributes.Item(0).InnerText
                        Dr = USERGRPS.Tables("ProdGrps").Select("[Product Group] = '" + field(Combo, "^", 2) + "'").FirstOrDefault
                        ' A group not yet in ProdGrps is added unticked, and its code is recorded
                        ' in BrandName. This happens on its first sub group node. A group node
                        ' with no sub group nodes is never added, because the inner loop does not
                        ' run for it.
                        If Dr Is Nothing Then
                            Dr = USERGRPS.Tables("ProdGrps").NewRow
                            Dr("Product Group") = field(Combo, "^", 2)
                            Dr("SetChecked") = "0"
                            USERGRPS.Tables("ProdGrps").Rows.Add(Dr)
                            BrandName = BrandName + field(Combo, "^", 1) + "^"
                        End If
                        ' Wrapping both sides in ^ makes this a whole-field match: with BrandName
                        ' "05^12^", code 12 is found as "^12^" in "^05^12^", while code 2 is not.
                        ' As a result, only groups added from the remote list in this call get
                        ' their sub groups stored; sub groups of groups already in ProdCodesDt go
                        ' only to AllSG.
                        If InStr("^" & BrandName, "^" & field(Combo, "^", 1) & "^", CompareMethod.Text) > 0 Then
                            ' Grows PrsGAr by one row of five columns; columns 0 to 3 take group
                            ' name, group code, sub group name and sub group code, and column 4 is
                            ' not set here.
                            Dim PsPtr As Integer = PrsGAr.UpperBound(1) + 1
                            PrsGAr.ReDim(0, PsPtr, 0, 4)
                            PrsGAr(PsPtr, 0) = field(Combo, "^", 2)
                            PrsGAr(PsPtr, 1) = field(Combo, "^", 1)
                            PrsGAr(PsPtr, 2) = field(Sm.Item(kk).InnerText, "^", 2)
                            PrsGAr(PsPtr, 3) = field(Sm.Item(kk).InnerText, "^", 1)
                            Dr = USERGRPS.Tables("SubProdGrps").NewRow
                            Dr("Sub Group") = field(Sm.Item(kk).InnerText, "^", 2)
                            Dr("SubProdCode") = field(Sm.Item(kk).InnerText, "^", 1)
                            Dr("Product Group") = field(Combo, "^", 2)
                            USERGRPS.Tables("SubProdGrps").Rows.Add(Dr)
                            ' A ProdCodesDt row is added only when none has this product code and
                            ' sub group name, so a second LoadPrg run does not duplicate it; the
                            ' new row has an empty OtherProds.
                            Dr = ProdCodesDt.Select("ProdCode = '" + field(Combo, "^", 1) + "' and SubProduct = '" + field(Sm.Item(kk).InnerText, "^", 2) + "'").FirstOrDefault
                            If Dr Is Nothing Then
                                Dr = ProdCodesDt.NewRow
                                Dr("Product") = field(Combo, "^", 2)
                                Dr("ProdCode") = field(Combo, "^", 1)
                                Dr("SubProduct") = field(Sm.Item(kk).InnerText, "^", 2)
                                Dr("SubProdCode") = field(Sm.Item(kk).InnerText, "^", 1)
                                Dr("OtherProds") = ""
                                ProdCodesDt.Rows.Add(Dr)
                            End If
                        End If
                        ' Every sub group node is recorded in AllSG as name and code, whether or
                        ' not its group was new.
                        CPTR += 1
                        Globals.AllSG.ReDim(0, CPTR, 0, 3)
                        Globals.AllSG(CPTR, 0) = field(Sm.Item(kk).InnerText, "^", 2)
                        Globals.AllSG(CPTR, 1) = field(Sm.Item(kk).InnerText, "^", 1)
                    Next
                Next
            End If


            ' The grid is bound only after all rows are in, and UpdateFlxProdGrps then adds the
            ' tick box column beside the bound columns.
            flxProdGrps.DataSource = USERGRPS.Tables("ProdGrps")
            ObjXml = Nothing
            UpdateFlxProdGrps()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the tick box column and one tick box per data row. Each box is named after its
    ''' group and set from SetChecked, so StoreChecks must run first if the boxes hold unsaved
    ''' ticks. It appends to al without clearing it, so callers that rebuild clear
    ''' flxProdGrps.Controls and replace al first.
    ''' </summary>
    Private Sub UpdateFlxProdGrps()

        ' Column 0 is the grid's fixed column, and SetChecked is shown through the tick boxes
        ' instead.
        flxProdGrps.Cols(0).Visible = False
        flxProdGrps.Cols("SetChecked").Visible = False
        ' Removing an existing CheckBoxes column before inserting keeps a rebuild from adding a
        ' second one.
        If flxProdGrps.Cols(1).Name = "CheckBoxes" Then
            flxProdGrps.Cols.Remove(1)
        End If
        flxProdGrps.Cols.Insert(1)
        flxProdGrps.Cols(1).Width = 20
        flxProdGrps.Cols(1).Name = "CheckBoxes"
        flxProdGrps.Cols(1).AllowResizing = False
        flxProdGrps.ExtendLastCol = True
        ' Sorting is off so that grid row r keeps showing DataTable row r - 1, which the move
        ' buttons and the row-indexed hosted boxes depend on.
        flxProdGrps.AllowSorting = AllowSortingEnum.None
        Dim cb As CheckBox
        For Each r As Row In flxProdGrps.Rows
            ' Row 0 is the header row and gets no tick box.
            If r.Index > 0 Then
                cb = New CheckBox
                cb.Name = CStr(r("Product Group"))
                cb.Checked = CBool(r("SetChecked"))
                al.Add(New HostedControl(flxProdGrps, cb, r.Index, 1))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies each tick box's state into SetChecked as "1" or "0", matching rows by group name, so
    ''' a rebuild of the grid keeps the user's ticks. If two rows share a name, both end up with the
    ''' state of the last box of that name.
    ''' </summary>
    Private Sub StoreChecks()
        Dim Chk As CheckBox
        For Each hc As HostedControl In al
            Chk = CType(hc._ctl, CheckBox)
            For Each Dr As DataRow In USERGRPS.Tables("ProdGrps").Rows
                If CStr(Dr("Product Group")) = Chk.Name Then Dr("SetChecked") = If(Chk.Checked, "1", "0")
            Next
        Next
    End Sub
    ''' <summary>
    ''' Each paint asks every hosted box to update its position against the grid.
    ''' </summary>
    Private Sub flxProdGrps_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles flxProdGrps.Paint
        For Each hc As HostedControl In al
            hc.UpdatePosition()
        Next
    End Sub

    Private Sub frsmUserGroups_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Creates the four working tables only when they are missing, so a second call leaves existing
    ''' tables and rows alone. Columns are added without a type, so every value is stored as a
    ''' string.
    ''' </summary>
    Private Sub CreateDataTables()

        Dim dt As DataTable

        If USERGRPS.Tables("ProdGrps") Is Nothing Then
            dt = New DataTable("ProdGrps")
            dt.Columns.Add(New DataColumn("Product Group"))
            dt.Columns.Add(New DataColumn("SetChecked"))
            USERGRPS.Tables.Add(dt)
        End If

        If USERGRPS.Tables("SubProdGrps") Is Nothing Then
            dt = New DataTable("SubProdGrps")
            dt.Columns.Add(New DataColumn("Sub Group"))
            dt.Columns.Add(New DataColumn("Product Group"))
            dt.Columns.Add(New DataColumn("SubProdCode"))
            USERGRPS.Tables.Add(dt)
        End If

        If USERGRPS.Tables("ProdItems") Is Nothing Then
            dt = New DataTable("ProdItems")
            dt.Columns.Add(New DataColumn("Product Item"))
            dt.Columns.Add(New DataColumn("SubProdCode"))
            dt.Columns.Add(New DataColumn("Product Group"))
            USERGRPS.Tables.Add(dt)
        End If

        If USERGRPS.Tables("OtherProdItems") Is Nothing Then
            dt = New DataTable("OtherProdItems")
            dt.Columns.Add(New DataColumn("ProdItemCode"))
            dt.Columns.Add(New DataColumn("SubProd"))
            dt.Columns.Add(New DataColumn("Prod"))
            dt.Columns.Add(New DataColumn("ProdItemCount"))
            dt.Columns.Add(New DataColumn("FirstSubProdCode"))
            USERGRPS.Tables.Add(dt)
        End If

    End Sub
    ''' <summary>
    ''' Only a left click loads sub groups, and row &gt; 0 excludes the header row.
    ''' </summary>
    Private Sub flxProdGrps_MouseDown(sender As Object, e As MouseEventArgs) Handles flxProdGrps.MouseDown
        Dim ProdRow As Row
        Dim row As Integer = Me.flxProdGrps.MouseRow
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                If row > 0 Then
                    ProdRow = Me.flxProdGrps.Rows(row)
                    GetSubGrps(CStr(ProdRow("Product Group")))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shows the sub groups of the named group and empties the item grid, which GetPrgGrp fills
    ''' later. Sub groups come from the SubProdGrps cache. On the first visit to a group they come
    ''' from the global ProdGrps table instead and are stored in SubProdGrps, so later visits use
    ''' the cache. The grid is bound to a filtered copy, so adding or deleting rows must touch both
    ''' the copy and SubProdGrps.
    ''' </summary>
    Private Sub GetSubGrps(ProdCode As String)
        flxSubGrp.DataSource = Nothing
        flxProdItem.DataSource = Nothing
        ' Resetting the item grid to one header column keeps items of the previously chosen sub
        ' group from showing.
        flxProdItem.Rows.Count = 1
        flxProdItem.Cols.Count = 1
        flxProdItem.Cols(0).Caption = "Product Item"

        Dim Dr As DataRow
        Dim Sprod As String
        Dim SCode As String
        Dim FD As DataRow()
        Dim DT As DataTable = USERGRPS.Tables("SubProdGrps").Clone

        ' Single quotes are doubled so a name such as Men's Wear still matches in the filter
        ' expression.
        FD = USERGRPS.Tables("SubProdGrps").Select("[Product Group] = '" + ProdCode.Replace("'", "''") + "'")

        If FD.Count > 0 Then
            For Each Dr In FD
                DT.ImportRow(Dr)
            Next
        Else
            ' No cached rows sends the lookup to ProdGrps; a group found in neither table gets an
            ' empty sub group grid.
            FD = ProdGrps.Tables("ProdGrps").Select("PrdGrp = '" + ProdCode.Replace("'", "''") + "'")
            For Each Dr In FD
                Sprod = Dr("PrdSGrp")
                SCode = Dr("SProdCode")
                Dr = USERGRPS.Tables("SubProdGrps").NewRow
                Dr("Sub Group") = Sprod
                Dr("SubProdCode") = SCode
                Dr("Product Group") = ProdCode
                USERGRPS.Tables("SubProdGrps").Rows.Add(Dr)
                DT.ImportRow(Dr)
            Next
        End If

        flxSubGrp.DataSource = DT
        ' Only the Sub Group column stays visible; the code and group columns remain in the table
        ' for handlers that read the selected row.
        flxSubGrp.Cols(0).Visible = False
        flxSubGrp.Cols("SubProdCode").Visible = False
        flxSubGrp.Cols("Product Group").Visible = False
        flxSubGrp.ExtendLastCol = True

    End Sub

    ''' <summary>
    ''' Any key release reloads the sub groups for the current row, so arrow keys keep the sub group
    ''' grid in step with the selection.
    ''' </summary>
    Private Sub flxProdGrps_KeyUp(sender As Object, e As KeyEventArgs) Handles flxProdGrps.KeyUp
        Dim row As Integer = Me.flxProdGrps.Row
        Dim ProdRow As Row
        If row > 0 Then
            ProdRow = Me.flxProdGrps.Rows(row)
            GetSubGrps(CStr(ProdRow("Product Group")))
        End If
    End Sub

    ''' <summary>
    ''' The group comes from the current row of the group grid, not from the sub group row. A click
    ''' loads both the items and the missing products, while the keyboard handler below loads only
    ''' the items.
    ''' </summary>
    Private Sub flxSubGrp_MouseDown(sender As Object, e As MouseEventArgs) Handles flxSubGrp.MouseDown
        Dim ProdRow As Row
        Dim ProdRow2 As Row
        Dim row As Integer = Me.flxSubGrp.MouseRow
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                If row > 0 Then
                    ProdRow = Me.flxSubGrp.Rows(row)
                    ProdRow2 = Me.flxProdGrps.Rows(flxProdGrps.Row)
                    GetPrgGrp(CStr(ProdRow2("Product Group")), CStr(ProdRow("SubProdCode")), CStr(ProdRow("Sub Group")))
                    GetMissingPrgGrp(CStr(ProdRow("Sub Group")))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Lists products of the sub group that are not in its OtherProds list. It finds the
    ''' ProdCodesDt row for the selected group and this sub group name, and splits OtherProds on ^.
    ''' It then walks the AllPrg rows whose column 2 equals that row's SubProdCode, keeping those
    ''' whose column 1 is absent from the list. With no matching row, or an empty OtherProds, the
    ''' grid is bound to an empty table. Errors go to WriteAClog rather than E7000.
    ''' </summary>
    Private Sub GetMissingPrgGrp(SubGrpName As String)
        Try
            Dim FD As DataRow
            Dim sp() As String
            Dim iVal As Integer = -1
            Dim DT As DataTable = USERGRPS.Tables("ProdItems").Clone

            ' The lookup is by sub group name within the group selected in the group grid.
            FD = ProdCodesDt.Select("Product = '" + CStr(flxProdGrps.Rows(flxProdGrps.Row)("Product Group")) + "' and SubProduct = '" + SubGrpName + "'").FirstOrDefault

            If FD Is Nothing Then

            Else
                If FD("OtherProds").ToString <> String.Empty Then
                    sp = FD("OtherProds").ToString.Split("^")
                    'Get products for this group
                    iVal = AllPrg.Find(0, 2, FD("SubProdCode").ToString, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    ' The loop relies on Find returning a negative value when no further match
                    ' exists; restarting one past each hit visits each match once.
                    While iVal > -1
                        If sp.Contains(CStr(AllPrg(iVal, 1))) = False Then
                            'Create a row for each product not yet in the group
                            Dim dr = DT.NewRow
                            ' The Product Group column here holds AllPrg column 1, the value
                            ' compared with OtherProds, not a group name; btnAddMissingProd
                            ' appends it to the other-items list.
                            dr("Product Item") = AllPrg(iVal, 0)
                            dr("SubProdCode") = AllPrg(iVal, 2)
                            dr("Product Group") = AllPrg(iVal, 1)
                            DT.Rows.Add(dr)
                        End If
                        iVal += 1
                        iVal = AllPrg.Find(iVal, 2, FD("SubProdCode").ToString, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    End While
                End If
            End If

            flxMissingProds.DataSource = DT
            flxMissingProds.Cols(0).Visible = False
            flxMissingProds.Cols("SubProdCode").Visible = False
            flxMissingProds.Cols("Product Group").Visible = False
            flxMissingProds.ExtendLastCol = True

        Catch ex As Exception
            WriteAClog("GetMissingPrgGrp - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the item grid for one sub group. It needs the sub group name in PrsGAr column 2 and a
    ''' ProdCodesDt row with that SubProduct; otherwise the grid is bound to an empty table. If that
    ''' row belongs to another group, or PrsGAr column 4 is empty, the items are the AllPrg rows
    ''' whose column 2 equals the sub group code. Otherwise they are the AllPrg rows whose column 1
    ''' matches a ^ field of PrsGAr column 4. The grid shows copies in DT.
    ''' </summary>
    Private Sub GetPrgGrp(Product As String, SubGrpCode As String, SubGrpName As String)
        Try
            Dim OtherPrg As String
            Dim Pcount As Integer
            Dim iVal As Integer
            Dim FD As DataRow
            Dim DT As DataTable = USERGRPS.Tables("ProdItems").Clone

            FD = ProdCodesDt.Select("Product = '" + Product + "' and subprodcode = '" + SubGrpCode + "' and subproduct = '" + SubGrpName + "'").FirstOrDefault

            iVal = -1
            ' Only the first PrsGAr row with this sub group name is used, and the ProdCodesDt
            ' lookup below is by name alone, so two groups sharing a sub group name both resolve
            ' to the first one.
            iVal = PrsGAr.Find(0, 2, SubGrpName, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
            FD = ProdCodesDt.Select("SubProduct = '" + SubGrpName + "'").FirstOrDefault

            If FD IsNot Nothing And iVal >= 0 Then

                ' ToUpper and UCase make the group comparison case-insensitive.
                If FD("Product").ToString.ToUpper = UCase(Product) Then

                    OtherPrg = PrsGAr(iVal, 4)

                    If OtherPrg = String.Empty Then
                        'Get products for this group
                        iVal = AllPrg.Find(0, 2, SubGrpCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        If iVal >= 0 Then
                            While iVal >= 0
                                ' An item already in ProdItems under this code is reused, so
                                ' revisiting a sub group adds no duplicate and keeps that row's
                                ' values.
                                FD = USERGRPS.Tables("ProdItems").Select("[Product Item] = '" & AllPrg(iVal, 0) & "' and SubProdCode = '" & AllPrg(iVal, 2) & "'").FirstOrDefault
                                If FD Is Nothing Then
                                    FD = USERGRPS.Tables("ProdItems").NewRow
                                    FD("Product Item") = AllPrg(iVal, 0)
                                    FD("SubProdCode") = AllPrg(iVal, 2)
                                    FD("Product Group") = Product
                                    USERGRPS.Tables("ProdItems").Rows.Add(FD)
                                    DT.ImportRow(FD)
                                Else
                                    DT.ImportRow(FD)
                                End If
                                iVal += 1
                                ' Checking UpperBound first keeps Find from starting past the last
                                ' row; once past it, the loop ends.
                                If iVal <= AllPrg.UpperBound(1) Then
                                    iVal = AllPrg.Find(iVal, 2, SubGrpCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                                Else
                                    iVal = -1
                                End If
                            End While
                        End If

                    Else
                        'Original sub group items
                        Dim Maxi As Integer = field_max(OtherPrg, "^")
                        ' Each ^ field of OtherPrg is an item code looked up in AllPrg column 1,
                        ' taking fields 1 to field_max + 1.
                        For Pcount = 1 To Maxi + 1
                            iVal = -1
                            iVal = AllPrg.Find(0, 1, field(OtherPrg, "^", Pcount), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                            While iVal >= 0
                                ' Duplicates are checked against DT by item name only, so an item
                                ' listed under two codes appears once; ProdItems gets a copy of
                                ' each new row.
                                FD = DT.Select("[Product Item] = '" & AllPrg(iVal, 0) & "'").FirstOrDefault
                                If FD Is Nothing Then
                                    FD = DT.NewRow
                                    FD("Product Item") = AllPrg(iVal, 0)
                                    FD("SubProdCode") = AllPrg(iVal, 2)
                                    FD("Product Group") = Product
                                    DT.Rows.Add(FD)
                                    USERGRPS.Tables("ProdItems").ImportRow(FD)
                                End If
                                iVal += 1
                                If iVal <= AllPrg.UpperBound(1) Then
                                    iVal = AllPrg.Find(iVal, 1, field(OtherPrg, "^", Pcount), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                                Else
                                    iVal = -1
                                End If
                            End While
                        Next
                    End If

                Else
                    ' The sub group name belongs to another group in ProdCodesDt, so items are
                    ' listed by sub group code exactly as in the empty-list path above.
                    iVal = -1
                    iVal = AllPrg.Find(0, 2, SubGrpCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    If iVal >= 0 Then
                        While iVal >= 0
                            FD = USERGRPS.Tables("ProdItems").Select("[Product Item] = '" & AllPrg(iVal, 0) & "' and SubProdCode = '" & AllPrg(iVal, 2) & "'").FirstOrDefault
                            If FD Is Nothing Then
                                FD = USERGRPS.Tables("ProdItems").NewRow
                                FD("Product Item") = AllPrg(iVal, 0)
                                FD("SubProdCode") = AllPrg(iVal, 2)
                                FD("Product Group") = Product
                                USERGRPS.Tables("ProdItems").Rows.Add(FD)
                                DT.ImportRow(FD)
                            Else
                                DT.ImportRow(FD)
                            End If
                            iVal += 1
                            If iVal <= AllPrg.UpperBound(1) Then
                                iVal = AllPrg.Find(iVal, 2, SubGrpCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                            Else
                                iVal = -1
                            End If
                        End While
                    End If

                End If

            End If

            ' DT is bound even when empty, which clears the items of the previously chosen sub
            ' group.
            flxProdItem.DataSource = DT
            flxProdItem.Cols(0).Visible = False
            flxProdItem.Cols("SubProdCode").Visible = False
            flxProdItem.Cols("Product Group").Visible = False
            flxProdItem.ExtendLastCol = True

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard navigation reloads only the items; the missing-products grid keeps what the last
    ''' click loaded.
    ''' </summary>
    Private Sub flxSubGrp_KeyUp(sender As Object, e As KeyEventArgs) Handles flxSubGrp.KeyUp
        Dim ProdRow As Row
        Dim ProdRow2 As Row
        Dim row As Integer = Me.flxSubGrp.Row
        If row > 0 Then
            ProdRow = Me.flxSubGrp.Rows(row)
            ProdRow2 = Me.flxProdGrps.Rows(flxProdGrps.Row)
            GetPrgGrp(CStr(ProdRow2("Product Group")), CStr(ProdRow("SubProdCode")), CStr(ProdRow("Sub Group")))

        End If
    End Sub

    ''' <summary>
    ''' Sends the ticked groups to the web service, then refreshes local state. Each ProdCodesDt row
    ''' of a ticked group becomes one &lt;pg&gt; element: &lt;a&gt; holds the group code and name,
    ''' &lt;b&gt; holds the sub group code, name and other-item codes joined by ^, followed by
    ''' SYBEMEXCode and a sequence number in &lt;c&gt;. A delete request goes out first, then the
    ''' envelope is posted. Only on success are the main form list, the version file and ProdGrps
    ''' rebuilt.
    ''' </summary>
    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click

        Dim url1, s1, value As String
        Dim MainReturn1 As String
        Dim Reasons As String = String.Empty
        Dim ReturnValue As String = String.Empty
        Dim Counter As Integer = 0
        Dim Urls(3, 1), Combo2, Combo3, OtherProdItems, WebUrl As String
        Dim CheckSel As Boolean = False
        Dim ProdCode As String
        Dim Chk As CheckBox

        Try

            ' At least one tick is required; otherwise nothing is sent.
            For Each hc As HostedControl In al
                Chk = CType(hc._ctl, CheckBox)
                If Chk.Checked Then
                    CheckSel = True
                    Exit For
                End If
            Next

            If CheckSel = False Then
                MsgBox("You must select at least one product group to continue     ", MsgBoxStyle.Information, "Product group")
                Exit Sub
            End If

            cmdUpdate.Enabled = False

            ' DoingEvents is raised only around DoEvents, which lets pending messages such as the
            ' repaint of the disabled button run before the long work.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            WebUrl = MainUrl
            WebUrl = field(WebUrl, "//", 2)
            WebUrl = "https://" + field(WebUrl, "/", 2) + "/acweb/"

            s1 = "<?xml version=" + Chr(34) + "1.0" + Chr(34) + " encoding=" + Chr(34) + "utf-8" + Chr(34) + "?>" + vbCrLf _
                    + "<soap:Envelope xmlns:xsi=" + Chr(34) + "http://www.w3.org/2001/XMLSchema-instance" + Chr(34) + vbCrLf _
            + "xmlns:xsd =" + Chr(34) + "http://www.w3.org/2001/XMLSchema" + Chr(34) + vbCrLf _
            + "xmlns:soap=" + Chr(34) + "http://schemas.xmlsoap.org/soap/envelope/" + Chr(34) + ">" + vbCrLf _
            + "  <soap:Body>" + vbCrLf _
            + "    <ACUpPGUser xmlns=" + Chr(34) + "https://" + "www.partsservice.example/services/ACWeb/" + Chr(34) + ">" + vbCrLf _
            + "      <prfs>" + vbCrLf _
            + "        <pgs>" + vbCrLf


            For Each hc As HostedControl In al
                Chk = CType(hc._ctl, CheckBox)
                If Chk.Checked Then
                    value = String.Empty
                    Combo2 = String.Empty
                    Combo3 = String.Empty
                    MainReturn1 = String.Empty
                    OtherProdItems = String.Empty


                    Dim FDr As DataRow
                    Dim FDr2 As DataRow
                    Dim SubGroup As DataRow()

                    ' The box name is the group name, which is what ProdCodesDt is filtered on.
                    ProdCode = Chk.Name

                    'Get all sub groups for the selected group
                    SubGroup = ProdCodesDt.Select("[Product] = '" + ProdCode + "'")
                    ' FDr is the group's first row and supplies the ProdCode sent in <a> for all
                    ' of its sub groups.
                    FDr = ProdCodesDt.Select("Product ='" + ProdCode + "'").FirstOrDefault

                    For Each DR As DataRow In SubGroup
                        MainReturn1 = String.Empty
                        ' An OtherProdItems row, kept current by btnAddMissingProd, wins over the
                        ' OtherProds stored in ProdCodesDt. Its ProdItemCode ends in ^, which
                        ' Substring drops: "A1^B2^" is sent as "A1^B2".
                        FDr2 = USERGRPS.Tables("OtherProdItems").Select("Prod = '" + ProdCode + "' and FirstSubProdCode = '" & DR("SubProdCode") & "'").FirstOrDefault
                        If Not FDr2 Is Nothing Then 'Other prod available
                            Combo3 = FDr2("ProdItemCode").ToString.Substring(0, FDr2("ProdItemCode").ToString.Length - 1)
                            OtherProdItems = FDr2("FirstSubProdCode")
                        Else
                            ' A DBNull or empty OtherProds sends an empty other-items field.
                            If Not IsDBNull(DR("OtherProds")) Then
                                If DR("OtherProds") <> "" Then
                                    Combo3 = DR("OtherProds")
                                    OtherProdItems = DR("SubProdCode")
                                Else
                                    Combo3 = ""
                                    OtherProdItems = DR("SubProdCode")
                                End If
                            Else
                                Combo3 = ""
                                OtherProdItems = DR("SubProdCode")
                            End If
                        End If


                        ' A row with an empty SubProdCode, such as the placeholder
                        ' btnAddProdGrp_Click adds for a new group, stops the update before any
                        ' request is sent.
                        If OtherProdItems = "" Then
                            MsgBox("Product group " + ProdCode + " does not contain a valid sub group.", MsgBoxStyle.Exclamation, Nothing)
                            Exit Sub
                        End If
                        ' For group Tools with code 07 and sub group Drills with code 3 and no
                        ' other items, <a> is "07^Tools" and <b> is "3^Drills^".
                        value = FDr("ProdCode") & "^" & ProdCode
                        Combo2 = OtherProdItems + "^" & DR("SubProduct")
                        ' SecurityElement.Escape replaces XML special characters in each value, so
                        ' names containing & or < keep the envelope well formed.
                        s1 = s1 + "          " + "<pg>" + vbCrLf _
                            + "            " + "<a>" + System.Security.SecurityElement.Escape(value) + "</a>" + vbCrLf _
                            + "            " + "<b>" + System.Security.SecurityElement.Escape(Combo2 + "^" + Combo3) + "</b>" + vbCrLf _
                            + "            " + "<mamcode>" + System.Security.SecurityElement.Escape(SYBEMEXCode) + "</mamcode>" + vbCrLf _
                            + "            " + "<c>" + Format(Counter + 1, "000", False) + "</c>" + vbCrLf _
                            + "          " + "</pg>" + vbCrLf
                        ' Counter runs across all groups, so <c> numbers the <pg> elements from 1
                        ' in the order sent.
                        Counter += 1
                    Next
                End If
            Next

            ' OtherProdItems and ProdCode still hold the last ticked group's values. This catches
            ' that group having no ProdCodesDt rows at all, since its loop never ran and
            ' OtherProdItems stayed empty.
            If OtherProdItems = "" Then
                MsgBox("Product group " + ProdCode + " does not contain a valid sub group.", MsgBoxStyle.Exclamation, Nothing)
                Exit Sub
            End If

            s1 = s1 + "        " + "</pgs>" + vbCrLf _
                + "      " + "</prfs>" + vbCrLf _
                + "    " + "</ACUpPGUser>" + vbCrLf _
                + "  " + "</soap:Body>" + vbCrLf _
                + "</soap:Envelope>" + vbCrLf

            ' Each inserted value is escaped as it is written into the envelope; the envelope
            ' text itself needs none.

            Urls(0, 0) = "Host" : Urls(0, 1) = "www.partsservice.example"
            Urls(1, 0) = "Content-Type" : Urls(1, 1) = "text/xml; charset=utf-8"
            ' Content-Length is the character count of the envelope string.
            Urls(2, 0) = "Content-Length" : Urls(2, 1) = Len(s1)
            Urls(3, 0) = "SOAPAction" : Urls(3, 1) = "https://www.partsservice.example/services/ACWeb/ACUpPGUser"

            ' The delete request goes out only after the payload is built and checked, and its
            ' reply is not read.
            XmlUrl = MainUrl + "ACDelPGUser?SYBEMEXCode=" + SYBEMEXCode
            GetRemoteXML(XmlUrl, Nothing, "", False)
            url1 = "https://www.partsservice.example/ACWeb/acweb.asmx"
            ' On failure ReturnValue is appended to the support message shown to the user.
            If PostWS(s1, Urls, url1, "POST", Reasons, ReturnValue, Nothing) Then
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
                MainLstPrgGrp = My.Forms.frmMain.lstPrgGrp
                ProdGroup(MainLstPrgGrp)

                ' Local delete
                If File.Exists(ParPath & "\" & "prodVer") Then
                    File.Delete(ParPath & "\" & "prodVer" & SYBEMEXCode)
                End If

                ' Verr is a version stamp: today's date with slashes removed, a space, then the
                ' time of day with colons removed and cut at the first dot, so 14:05:09.1234567
                ' gives 140509. The same stamp is sent to the service and written to the prodVer
                ' file.
                Dim Verr As String = Replace(System.DateTime.Now.Date, "/", "", 1, -1, CompareMethod.Text) + " " + field(Replace(System.DateTime.Now.TimeOfDay.ToString, ":", "", 1, -1, CompareMethod.Text), ".", 1)
                ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode + "^" + Verr, 266)

                ' The file name ends in SYBEMEXCode, so each code gets its own version file
                ' holding only the stamp.
                Using outputFile As New StreamWriter(Application.StartupPath & "\" & "prodVer" & SYBEMEXCode)
                    outputFile.WriteLine(Verr)
                End Using
                CreateProdGrps(True, False)
                ' After ProdGrps is rebuilt, the main form list is bound to one row per distinct
                ' PrdGrp.
                Dim pv As New DataView(ProdGrps.Tables("ProdGrps"))
                Dim PrdGrps As DataTable = pv.ToTable(True, "PrdGrp")
                My.Forms.frmMain.lstPrgGrp.DisplayMember = "PrdGrp"
                My.Forms.frmMain.lstPrgGrp.DataSource = PrdGrps
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
                MsgBox("User groups have been updated.         ", MsgBoxStyle.Information, "Complete")
            Else
                MsgBox("Please contact Northwind Technical Support and quote : Supplier Preference Update. " & ReturnValue, MsgBoxStyle.OkOnly, Nothing)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' Finally re-enables the button on every path after it was disabled, including the
            ' Exit Sub returns inside the loop.
            cmdUpdate.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Moves the selected group one row up. Grid row r is DataTable row r - 1, so grid row 3 is
    ''' table index 2. That row is copied, removed and inserted at index 1, and the selection moves
    ''' to grid row 2. Row 1 is the top data row and cannot move.
    ''' </summary>
    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        If flxProdGrps.Row > 1 Then

            StoreChecks()
            Dim DT As DataTable = flxProdGrps.DataSource
            Dim rw As Integer = flxProdGrps.Row
            Dim DR1 As DataRow = DT.Rows(rw - 1)
            Dim DR2 As DataRow = DT.NewRow
            ' The values are copied into a new row because the original is removed before the
            ' insert.
            DR2.ItemArray = DT.Rows(rw - 1).ItemArray
            DT.Rows.Remove(DR1)
            DT.Rows.InsertAt(DR2, rw - 2)
            ' UpdateFlxProdGrps appends to al and adds new checkboxes, so the old hosted controls
            ' and list are discarded first. The rebuilt ticks come from SetChecked, which
            ' StoreChecks updates from the checkboxes first.
            flxProdGrps.Controls.Clear()
            al = New ArrayList
            UpdateFlxProdGrps()
            flxProdGrps.Row = rw - 1
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected group one row down and is refused on the last row. For grid row 2, the
    ''' table row at index 1 is removed, shifting later rows up, so inserting at index 2 places it
    ''' one below where it was; the selection follows to grid row 3.
    ''' </summary>
    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        If flxProdGrps.Row < flxProdGrps.Rows.Count - 1 Then
            StoreChecks()
            Dim DT As DataTable = flxProdGrps.DataSource
            Dim rw As Integer = flxProdGrps.Row
            Dim DR1 As DataRow = DT.Rows(rw - 1)
            Dim DR2 As DataRow = DT.NewRow
            DR2.ItemArray = DT.Rows(rw - 1).ItemArray
            DT.Rows.Remove(DR1)
            DT.Rows.InsertAt(DR2, rw)
            flxProdGrps.Controls.Clear()
            al = New ArrayList
            UpdateFlxProdGrps()
            flxProdGrps.Row = rw + 1
        End If
    End Sub

    ''' <summary>
    ''' Adds a new empty group everywhere it must appear. The main form list, ProdCodesDt and
    ''' ProdGrps each get a row with empty sub group fields, and the group grid gets a ticked row.
    ''' InputBox returns an empty string when cancelled, so cancelling shows the same message as an
    ''' empty entry. The name check is case-insensitive and looks only at ProdCodesDt.
    ''' </summary>
    Private Sub btnAddProdGrp_Click(sender As Object, e As EventArgs) Handles btnAddProdGrp.Click
        Dim UserPrompt As String = "Please enter a product group name"
        Dim title As String = "Product Group"
        Dim defaultValue As String = ""
        Dim value As String

        value = InputBox(UserPrompt, title, defaultValue)

        If value <> "" Then
            Dim Exists As Boolean = False
            Dim PrdG As DataTable = flxProdGrps.DataSource
            ' PrdGN is the main form list's bound table; Rows.Add(value) fills its first column.
            Dim PrdGN As DataTable = My.Forms.frmMain.lstPrgGrp.DataSource
            Dim Dr As DataRow
            Dim pv As New DataView(ProdCodesDt)
            Dim tdrCode As Integer = 0

            For Each ddr As DataRow In pv.ToTable(True, "Product", "ProdCode").Rows
                If value.ToUpper = CStr(ddr("Product").ToString.ToUpper) Then
                    Exists = True
                    Exit For
                Else
                    If IsNumeric(ddr("ProdCode")) Then
                        tdrCode = Math.Max(tdrCode, Int32.Parse(ddr("ProdCode")))
                    End If
                End If
            Next
            ' tdrCode is the highest numeric ProdCode met in the distinct view, plus one, written
            ' with at least two digits: 7 becomes "08" and 123 becomes "124". Non-numeric codes
            ' are skipped, so with none numeric the code is "01". When the name already exists the
            ' loop stops early and the code is unused.
            tdrCode += 1

            If Exists = False Then
                PrdGN.Rows.Add(value)
                Dr = ProdCodesDt.NewRow
                Dr("Product") = value
                Dr("ProdCode") = tdrCode.ToString("D2")
                Dr("SubProduct") = ""
                Dr("SubProdCode") = ""
                Dr("OtherProds") = ""
                ProdCodesDt.Rows.Add(Dr)
                Dr = ProdGrps.Tables("ProdGrps").NewRow
                Dr("PrdGrp") = value
                Dr("PrdSGrp") = ""
                Dr("Other") = ""
                Dr("SProdCode") = ""
                ProdGrps.Tables("ProdGrps").Rows.Add(Dr)
                Dr = PrdG.NewRow
                Dr("Product Group") = value
                Dr("SetChecked") = "1"
                ' Ticks are stored before the row is added and the grid rebuilt, so existing ticks
                ' survive, and the new row shows ticked through its SetChecked of "1".
                StoreChecks()
                PrdG.Rows.Add(Dr)
                flxProdGrps.Controls.Clear()
                al = New ArrayList
                UpdateFlxProdGrps()
            Else
                MsgBox("This product group already exists.", MsgBoxStyle.Information, Nothing)
            End If
        Else
            MsgBox("Please enter a valid product group.", MsgBoxStyle.Information, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Opens the sub group dialog on the displayed copy and the full SubProdGrps table; it does
    ''' nothing until GetSubGrps has bound the sub group grid.
    ''' </summary>
    Private Sub btnAddSubGrp_Click(sender As Object, e As EventArgs) Handles btnAddSubGrp.Click
        If Not flxSubGrp.DataSource Is Nothing Then
            My.Forms.frmUserSubGrps.SubProdDt = flxSubGrp.DataSource
            My.Forms.frmUserSubGrps.FrmUserDt = USERGRPS.Tables("SubProdGrps")
            My.Forms.frmUserSubGrps.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected sub group from ProdCodesDt and SubProdGrps, and from the displayed copy
    ''' only when SubProdGrps had it. If that was the group's last ProdCodesDt row, the group gets a
    ''' placeholder row with empty sub group fields and a newly numbered ProdCode. The numbering is
    ''' the same highest-plus-one rule as in btnAddProdGrp_Click. An empty SubProdGrps row is added
    ''' as well, and the sub group grid is reloaded.
    ''' </summary>
    Private Sub btnDelSGrp_Click(sender As Object, e As EventArgs) Handles btnDelSGrp.Click
        Dim SubProdDt As DataTable = flxSubGrp.DataSource
        If SubProdDt Is Nothing Then Exit Sub
        ' Grid row r maps to table row r - 1 because grid row 0 is the header.
        Dim DR As DataRow = SubProdDt.Rows(flxSubGrp.Row - 1)
        Dim ProdCode As String = DR("Product Group")
        Dim SubProd As String = DR("Sub Group")
        Dim Dr1 As DataRow = ProdCodesDt.Select("Product = '" + ProdCode + "' and SubProduct = '" + SubProd + "'").FirstOrDefault
        Dim Dr2 As DataRow = USERGRPS.Tables("SubProdGrps").Select("[Product Group] = '" + ProdCode + "'and [Sub Group] = '" + SubProd + "'").FirstOrDefault
        If Dr1 IsNot Nothing Then
            ProdCodesDt.Rows.Remove(Dr1)
        End If
        If Dr2 IsNot Nothing Then
            USERGRPS.Tables("SubProdGrps").Rows.Remove(Dr2)
            SubProdDt.Rows.Remove(DR)
        End If
        Dr1 = ProdCodesDt.Select("Product = '" + ProdCode + "'").FirstOrDefault
        If Dr1 Is Nothing Then
            Dim tdrCode As Integer
            Dim pv As DataView = New DataView(ProdCodesDt)
            For Each ddr As DataRow In pv.ToTable(True, "Product", "ProdCode").Rows
                If IsNumeric(ddr("ProdCode")) Then
                    tdrCode = Math.Max(tdrCode, Int32.Parse(ddr("ProdCode")))
                End If
            Next
            tdrCode += 1

            DR = ProdCodesDt.NewRow
            DR("Product") = ProdCode
            DR("ProdCode") = tdrCode.ToString("D2")
            DR("SubProduct") = ""
            DR("SubProdCode") = ""
            DR("OtherProds") = ""
            ProdCodesDt.Rows.Add(DR)
            DR = USERGRPS.Tables("SubProdGrps").NewRow
            DR("Sub Group") = ""
            DR("SubProdCode") = ""
            DR("Product Group") = ProdCode
            USERGRPS.Tables("SubProdGrps").Rows.Add(DR)
            SubProdDt.ImportRow(DR)
            GetSubGrps(ProdCode)
        End If
    End Sub

    ''' <summary>
    ''' Opens the item dialog for the selected sub group, which needs GetPrgGrp to have bound the
    ''' item grid. An empty item table first gets one blank row carrying the selected sub group's
    ''' code and group, so the table handed over holds them even when the sub group has no items
    ''' yet.
    ''' </summary>
    Private Sub btnAddProdItem_Click(sender As Object, e As EventArgs) Handles btnAddProdItem.Click
        Dim ProdItemDt As DataTable = flxProdItem.DataSource
        Dim SelProdItemDt As New List(Of String)

        If Not ProdItemDt Is Nothing Then
            If ProdItemDt.Rows.Count = 0 Then
                Dim Dr As DataRow
                Dr = ProdItemDt.NewRow
                Dr("Product Item") = ""
                Dr("SubProdCode") = flxSubGrp.Rows(flxSubGrp.Row)("SubProdCode")
                Dr("Product Group") = flxSubGrp.Rows(flxSubGrp.Row)("Product Group")
                ProdItemDt.Rows.Add(Dr)
            End If
            My.Forms.frmUserGrpsProds.ProdList = ProdItemDt
            My.Forms.frmUserGrpsProds.ProdItemsDt = USERGRPS.Tables("ProdItems")
            My.Forms.frmUserGrpsProds.OtherProdItemsDt = USERGRPS.Tables("OtherProdItems")
            My.Forms.frmUserGrpsProds.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Replaces the user's groups with the defaults after a confirmation whose default answer is
    ''' No. With the buttons disabled, it clears PrsGAr and the four working tables and rebuilds
    ''' ProdGrps through CreateProdGrps. It then drops each ProdGrps row whose group name and sub
    ''' group code have no matching ProdCodesDt row, and reloads in the same order as the form load.
    ''' </summary>
    Private Sub CmdDefault_Click(sender As Object, e As EventArgs) Handles CmdDefault.Click
        If MsgBox("Are you sure you want to load the default Product/Sub group information?   " + vbNewLine + vbNewLine + "Please note this will delete all current user group settings and restore the defaults.     ", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Default groups") = MsgBoxResult.No Then
            Exit Sub
        End If
        cmdQuit.Enabled = False
        cmdUpdate.Enabled = False
        CmdDefault.Enabled = False
        PrsGAr.Clear()
        USERGRPS.Tables("ProdGrps").Rows.Clear()
        USERGRPS.Tables("SubProdGrps").Rows.Clear()
        USERGRPS.Tables("ProdItems").Rows.Clear()
        USERGRPS.Tables("OtherProdItems").Rows.Clear()
        CreateProdGrps(True, True)

        Dim v As Boolean = False
        Dim ItemsToDelete As New List(Of DataRow)
        ' Rows to drop are collected first and removed after the loop, because removing rows from
        ' a DataRowCollection while For Each walks it throws.
        For Each pg As DataRow In ProdGrps.Tables(0).Rows
            v = False
            For Each pc As DataRow In ProdCodesDt.Rows
                ' A ProdGrps row is kept only when a single ProdCodesDt row matches both its group
                ' name and its sub group code.
                If pg("PrdGrp") = pc("Product") And pg("SProdCode") = pc("SubProdCode") Then
                    v = True
                    Exit For
                Else
                    v = False
                End If
            Next
            If v = False Then
                ItemsToDelete.Add(pg)
            End If
        Next
        For Each Itm As DataRow In ItemsToDelete
            ProdGrps.Tables(0).Rows.Remove(Itm)
        Next

        ' LoadPrg and LoadOtherGrps only append rows, which is why the tables were cleared above.
        LoadPrg()
        LoadAllPrg()
        LoadOtherGrps()
        ' LoadPrg has already added tick boxes to the old al, so the hosted controls and list are
        ' discarded and built once more against the reloaded rows.
        flxProdGrps.Controls.Clear()
        al = New ArrayList
        UpdateFlxProdGrps()
        cmdQuit.Enabled = True
        cmdUpdate.Enabled = True
        CmdDefault.Enabled = True

    End Sub

    ''' <summary>
    ''' F2 and F3 act through PerformClick, so they go through the same checks as the buttons and do
    ''' nothing while a button is disabled; Escape disposes the form like cmdQuit, and F1 is matched
    ''' but does nothing.
    ''' </summary>
    Private Sub frmUserGroups_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                cmdUpdate.PerformClick()
            Case Keys.F3
                CmdDefault.PerformClick()
            Case Keys.Escape
                Dispose()
            Case Keys.F1
        End Select

    End Sub

    ''' <summary>
    ''' Seeds OtherProdItems from each ProdCodesDt row with a non-empty OtherProds. A ^ is appended
    ''' so later codes can be added as code^: "A1^B2" is stored as "A1^B2^", btnAddMissingProd can
    ''' make it "A1^B2^C3^", and cmdUpdate_Click drops the last character before sending.
    ''' </summary>
    Private Sub LoadOtherGrps()

        Dim DR As DataRow
        Dim NewDr As DataRow

        For Each DR In ProdCodesDt.Select("OtherProds <> ''")
            NewDr = USERGRPS.Tables("OtherProdItems").NewRow
            NewDr("ProdItemCode") = DR("OtherProds") + "^"
            NewDr("Prod") = DR("Product")
            NewDr("FirstSubProdCode") = DR("SubProdCode")
            NewDr("SubProd") = DR("SubProduct")
            USERGRPS.Tables("OtherProdItems").Rows.Add(NewDr)
        Next

    End Sub

    ''' <summary>
    ''' Moves the selected missing product into the sub group. Its code, held in the Product Group
    ''' column, is appended with ^ to the OtherProdItems row for the sub group code. A ProdItems row
    ''' is added under that row's Prod, and the missing row is deleted. Without an OtherProdItems
    ''' row, reading Dr2 raises an error that is only logged, and nothing has been changed by then.
    ''' </summary>
    Private Sub btnAddMissingProd_Click(sender As Object, e As EventArgs) Handles btnAddMissingProd.Click
        Try
            Dim SubProdDt As DataTable = flxMissingProds.DataSource
            Dim SubGrpCode As String = flxMissingProds.Rows(flxMissingProds.Row)("SubProdCode")
            Dim ItemCode As String = flxMissingProds.Rows(flxMissingProds.Row)("Product Group")
            Dim Dr1 As DataRow = SubProdDt.Select("SubProdCode = '" + SubGrpCode + "' and [Product Group] = '" + ItemCode + "'").FirstOrDefault
            Dim Dr2 As DataRow = USERGRPS.Tables("OtherProdItems").Select("FirstSubProdCode = '" + SubGrpCode + "'").FirstOrDefault

            If Dr2 IsNot Nothing Then
                Dr2("ProdItemCode") &= Dr1("Product Group") & "^"
            End If
            Dim NewDr = USERGRPS.Tables("ProdItems").NewRow

            NewDr("Product Item") = Dr1("Product Item")
            NewDr("SubProdCode") = Dr1("SubProdCode")
            NewDr("Product Group") = Dr2("Prod")

            USERGRPS.Tables("ProdItems").Rows.Add(NewDr)
            ' The item grid is rebound to the whole ProdItems table, so it shows the items of
            ' every sub group visited, not just this one.
            flxProdItem.DataSource = USERGRPS.Tables("ProdItems")
            flxProdItem.Cols(0).Visible = False
            flxProdItem.Cols("SubProdCode").Visible = False
            flxProdItem.Cols("Product Group").Visible = False
            flxProdItem.ExtendLastCol = True
            ' Delete on a row that was added and never accepted removes it from its table at once,
            ' so it leaves the missing grid and cannot be added twice.
            Dr1.Delete()
        Catch ex As Exception
            WriteAClog("btnAddMissingProd_Click - " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
