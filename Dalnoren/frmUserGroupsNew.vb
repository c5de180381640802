Option Compare Text
Imports System.Web.Services.Protocols
Imports System.IO
Imports C1.Win.C1FlexGrid
Namespace Dalnoren
Public Class frmUserGroupsNew

    ''' <summary>
    ''' One HostedControl per product group row; the Paint handler repositions them and
    ''' UpdateUserGroups reads their check boxes, so it is rebuilt whenever the grid's rows change.
    ''' </summary>
    Dim al As New ArrayList
    Dim ObjXml As System.Xml.XmlDocument
    Dim List As System.Xml.XmlNodeList
    ''' <summary>
    ''' Deep copy of Globals.ProdCodesDt taken after loading; closing with unsaved changes swaps it
    ''' back in.
    ''' </summary>
    Dim ProdCodeDtBackup As DataTable 'var to store back a back up of the prodcode dt

    Private Sub frmUserGroupsNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Globals.Fman = New SYBEMEXFocusManager
        Globals.Fman.AddForm(Me, "", "", "")

        LoadMainProducts()

        'Load PRG file from DB
        LoadPrg()

        'Get a backup of the ProdCode dt in case user cancels the screen
        BackupProdCodes()

    End Sub

    Private Sub BackupProdCodes()

        Try

            ProdCodeDtBackup = Globals.ProdCodesDt.Copy

        Catch ex As Exception
            Globals.WriteAClog("BackupProdCodes - " & ex.Message)
        End Try

    End Sub

#Region "Load Products"
    ''' <summary>
    ''' One row per distinct Product and ProdCode pair, in the order they first appear in
    ''' Globals.ProdCodesDt; column 0 is the fixed column.
    ''' </summary>
    Private Sub LoadMainProducts()

        Try

            'Get the main products from the PRG file      
            Dim ProdView As New DataView(Globals.ProdCodesDt)
            ' ToTable returns a new table, so the grid holds its own copy; edits that must persist
            ' are made on Globals.ProdCodesDt and the bound row separately.
            Dim MainProdTable As DataTable = ProdView.ToTable(True, "Product", "ProdCode")
            flxProdGrps.DataSource = MainProdTable
            flxProdGrps.Cols(0).Visible = False
            flxProdGrps.Cols("ProdCode").Visible = False
            flxProdGrps.ExtendLastCol = True

            'Update the flxProdGrps with a vheck boxes etc.
            UpdateFlxProdGrps()

        Catch ex As Exception
            Globals.WriteAClog("LoadMainProducts - " & ex.Message)
        End Try

    End Sub

    Private Sub LoadSubGrps()

        Try

            'Load the sub groups where the main product matches the product in the flxProdGrps
            Dim ProdCode As String = CType(flxProdGrps.Rows(flxProdGrps.Row)("Product"), String)

            Dim ProdView As New DataView(Globals.ProdCodesDt)
            ' The filter matches on the Product name read into ProdCode, not on the ProdCode
            ' column.
            ProdView.RowFilter = "Product = '" & ProdCode & "'"

            ' Distinct SubProduct, SubProdCode and OtherProds triples; a group just added by
            ' AddNewProduct has one row with all three blank, so it shows one empty sub group.
            Dim SubProdTable As DataTable = ProdView.ToTable(True, "SubProduct", "SubProdCode", "OtherProds")
            flxSubGrp.DataSource = SubProdTable

            flxSubGrp.Cols(0).Visible = False
            flxSubGrp.Cols("SubProduct").Caption = "Sub Product"
            flxSubGrp.Cols("SubProdCode").Visible = False
            flxSubGrp.Cols("OtherProds").Visible = False
            flxSubGrp.ExtendLastCol = True

        Catch ex As Exception
            Globals.WriteAClog("LoadSubGrps - " & ex.Message)
        End Try

    End Sub

    Private Sub LoadProducts()

        Try

            Dim SubGrpCode As String = CType(flxSubGrp.Rows(flxSubGrp.Row)("SubProdCode"), String) 'Get the product description for the sub grp
            Dim ProdCode As String = CType(flxSubGrp.Rows(flxSubGrp.Row)("OtherProds"), String) 'Get the product code for the sub grp

            ' A non-empty OtherProds is a custom '^'-separated item list; otherwise the items are
            ' the Globals.AllPrg rows whose column 2 equals the sub group code.
            If ProdCode <> String.Empty Then
                LoadCustomProducts(ProdCode)
            Else
                LoadExistingProducts(SubGrpCode)
            End If

        Catch ex As Exception
            Globals.WriteAClog("flxSubGrp_RowColChange - " & ex.Message)
        End Try

    End Sub

    'Load products for the flxprodItem grid where the OtherProds field in empty
    Private Sub LoadExistingProducts(ByVal SubGrpCode As String)

        Try

            Dim Dt As New DataTable
            Dim Columns As DataColumnCollection = Dt.Columns
            Columns.Add(New DataColumn("Product Item"))
            Columns.Add(New DataColumn("ProdCode"))

            Dim Row As DataRow

            Dim ArrayPos As Integer = -1

            'Find the position of the SubGrpCode in the AllPrg array
            ArrayPos = Globals.AllPrg.Find(0, 2, SubGrpCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

            ' Find returns -1 when there is no further match; each search resumes one past the
            ' last hit, so every matching row is listed once.
            Do While ArrayPos > -1

                Row = Dt.NewRow
                Row.Item("Product Item") = Globals.AllPrg(ArrayPos, 0)
                Row.Item("ProdCode") = Globals.AllPrg(ArrayPos, 1)
                Dt.Rows.Add(Row)

                ArrayPos += 1
                ArrayPos = Globals.AllPrg.Find(ArrayPos, 2, SubGrpCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

            Loop

            'Display the sub group products in the flxProdItem
            flxProdItem.DataSource = Dt
            flxProdItem.Cols(0).Visible = False
            flxProdItem.Cols("ProdCode").Visible = False
            flxProdItem.ExtendLastCol = True

        Catch ex As Exception
            Globals.WriteAClog("LoadSubGrpProducts - " & ex.Message)
        End Try

    End Sub

    'Display custom products in the flxProdItem
    Private Sub LoadCustomProducts(ByVal ProdCode As String)

        Try

            Dim AllProductsDt As New DataTable 'Table to hold the custom products
            Dim Columns As DataColumnCollection = AllProductsDt.Columns
            Columns.Add(New DataColumn("Product"))
            Columns.Add(New DataColumn("ProdCode"))

            Dim Prod As String
            Dim ArrayPos As Integer = 0

            Dim NewRow As DataRow
            Dim ProdView As DataView

            If ProdCode <> String.Empty Then

                ' OtherProds keeps a trailing '^', e.g. "12^15^" splits to "12", "15" and "", and
                ' the empty last entry is skipped below.
                Dim ProdCodes As String() = ProdCode.ToString().Split("^"c)

                For Each Prod In ProdCodes

                    If Prod <> String.Empty Then

                        ArrayPos = Globals.AllPrg.Find(0, 1, Prod, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

                        Do Until ArrayPos < 0


                            ' One code can match several Globals.AllPrg rows; this check keeps a
                            ' single row per item name and code pair.
                            If AllProductsDt.Select("Product = '" & Globals.AllPrg(ArrayPos, 0) & "' and ProdCode = '" & Prod & "'").FirstOrDefault Is Nothing Then
                                NewRow = AllProductsDt.NewRow
                                NewRow.Item("Product") = Globals.AllPrg(ArrayPos, 0)
                                NewRow.Item("ProdCode") = Prod
                                AllProductsDt.Rows.Add(NewRow)
                            End If

                            ArrayPos = Globals.AllPrg.Find(ArrayPos + 1, 1, Prod, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

                        Loop

                    End If

                Next

            End If

            ProdView = New DataView(AllProductsDt)
            ProdView.Sort = "Product"

            'Display the products
            flxProdItem.DataSource = ProdView.ToTable()

            'Hide the columns
            flxProdItem.Cols(0).Visible = False
            flxProdItem.Cols("ProdCode").Visible = False

            flxProdItem.ExtendLastCol = True

        Catch ex As Exception
            Globals.WriteAClog("LoadProducts - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Lists the sub group's default items (Globals.AllPrg column 2 equal to SubProdCode) whose
    ''' codes are not in its custom list. With no custom list the grid is bound to an empty table.
    ''' </summary>
    Private Sub DisplayMissingProducts()

        Try

            Dim MissingProdsDt As New DataTable 'Table to hold the custom products
            Dim Columns As DataColumnCollection = MissingProdsDt.Columns
            Columns.Add(New DataColumn("Product"))
            Columns.Add(New DataColumn("ProdCode"))

            Dim SubGrpCode As String
            Dim NewRow As DataRow
            Dim ProdView As DataView
            Dim ArrayPos As Integer = 0

            Dim CustomProds As String = CStr(flxSubGrp.Rows(flxSubGrp.Row)("OtherProds"))

            'Only run if customproducts exists
            If CustomProds <> String.Empty Then

                Dim CustomProdsList As List(Of String) = CustomProds.ToString().Split("^"c).ToList

                SubGrpCode = CStr(flxSubGrp.Rows(flxSubGrp.Row)("SubProdCode"))

                ArrayPos = Globals.AllPrg.Find(0, 2, SubGrpCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

                Do Until ArrayPos < 0
                    ' List.Contains compares exactly, so Option Compare Text does not apply and
                    ' codes differing only in case count as missing.
                    If Not CustomProdsList.Contains(CStr(Globals.AllPrg(ArrayPos, 1))) Then
                        NewRow = MissingProdsDt.NewRow
                        NewRow.Item("Product") = Globals.AllPrg(ArrayPos, 0)
                        NewRow.Item("ProdCode") = Globals.AllPrg(ArrayPos, 1)
                        MissingProdsDt.Rows.Add(NewRow)
                    End If
                    ArrayPos += 1
                    ArrayPos = Globals.AllPrg.Find(ArrayPos, 2, SubGrpCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                Loop


            End If

            ProdView = New DataView(MissingProdsDt)
            ProdView.Sort = "Product"

            'Display the products
            flxMissingProds.DataSource = ProdView.ToTable()

            'Hide the columns
            flxMissingProds.Cols(0).Visible = False
            flxMissingProds.Cols("ProdCode").Visible = False

            flxMissingProds.ExtendLastCol = True

        Catch ex As Exception
            Globals.WriteAClog("DisplayMissingProducts - " & ex.Message)
        End Try

    End Sub
#End Region

#Region "Events"
    Private Sub flxProdGrps_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles flxProdGrps.Paint

        ' The check boxes are separate child controls; repositioning them on each paint keeps them
        ' aligned with their rows after the grid redraws.
        Dim hc As HostedControl
        For Each hc In al
            hc.UpdatePosition()
        Next

    End Sub

    Private Sub flxProdGrps_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles flxProdGrps.RowColChange

        Try

            'Load the sub groups associated with the main products
            LoadSubGrps()

        Catch ex As Exception
            Globals.WriteAClog("flxProdGrps_RowColChange - " & ex.Message)
        End Try

    End Sub

    Private Sub flxSubGrp_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles flxSubGrp.RowColChange

        'Load the products associated with the sub groups
        LoadProducts()

    End Sub

    Private Sub btnAddProdGrp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddProdGrp.Click

        Try

            'Add a new product group
            AddNewProduct()

        Catch ex As Exception
            Globals.WriteAClog("btnAddProdGrp_Click - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A new group gets the highest numeric ProdCode plus one, padded to two digits: codes "01" to
    ''' "10" give "11"; with no numeric code the first is "01". Non-numeric codes are ignored, and
    ''' values past 99 print with three digits.
    ''' </summary>
    Private Sub AddNewProduct()

        Try

            Dim msg As String = "Please enter a product group name"
            Dim title As String = "Product Group"

            Dim defDefault As String = ""

            Dim newProdGrp As String = Trim(InputBox(msg, title, defDefault))

            If newProdGrp <> "" Then

                'Check if the product already exists
                If Globals.ProdCodesDt.Select("Product = '" & Replace(newProdGrp, "'", "''") & "'").FirstOrDefault Is Nothing Then

                    'Get the latest product code
                    Dim ProdCode As Integer = 0
                    Dim ProdView As New DataView(Globals.ProdCodesDt)
                    Dim MainProdTable As DataTable = ProdView.ToTable(True, "ProdCode")
                    Dim Cnt As Integer = 0

                    For Each dr As DataRow In MainProdTable.Rows
                        If Integer.TryParse(CStr(dr("ProdCode")), Cnt) Then
                            If Cnt > ProdCode Then
                                ProdCode = Cnt
                            End If
                        End If
                    Next

                    'Increase the products by one if you are going to add a new product
                    'i.e. if the last product was 10 then increase to 11 - this value is now the end product
                    ProdCode += 1

                    'Add the new product to the ProdCodesDt
                    Dim NewProdRow As DataRow = Globals.ProdCodesDt.NewRow()
                    NewProdRow.Item("Product") = newProdGrp
                    NewProdRow.Item("ProdCode") = ProdCode.ToString("D2")
                    ' The blank sub group stops UpdateUserGroups from uploading until a sub group
                    ' is added through the Edit button.
                    NewProdRow.Item("SubProduct") = ""
                    NewProdRow.Item("SubProdCode") = ""
                    NewProdRow.Item("OtherProds") = ""
                    ' "New" makes the row count as an alteration for the discard prompt on closing
                    ' and for the upload checks.
                    NewProdRow.Item("Status") = "New"
                    Globals.ProdCodesDt.Rows.Add(NewProdRow)

                    'Reload the Product groups grid
                    LoadMainProducts()

                    'Update the flxProdGrps with a vheck boxes etc.
                    UpdateFlxProdGrps()
                Else
                    MsgBox("This product group already exists.", MsgBoxStyle.Information, Nothing)
                End If

            Else
                MsgBox("Please enter a valid product group.", MsgBoxStyle.Information, Nothing)
            End If

        Catch ex As Exception
            Globals.WriteAClog("AddNewProduct - " & ex.Message)
        End Try

    End Sub

    Private Sub btnAddSubGrp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSubGrp.Click

        Try

            'Display the form that shows the products assigned to the sub groups i.e. Brand is assigned to the Vehicle grp
            Dim FrmSubGrps As New frmUserSubGrpsNew
            ' frmUserSubGrpsNew receives the group as "Product^ProdCode".
            FrmSubGrps.MainProdDetails = CStr(flxProdGrps.Rows(flxProdGrps.Row)("Product") & "^" & flxProdGrps.Rows(flxProdGrps.Row)("ProdCode"))
            FrmSubGrps.ShowDialog()

            'Reload the subgroup products
            LoadSubGrps()

        Catch ex As Exception
            Globals.WriteAClog("btnAddSubGrp_Click - " & ex.Message)
        End Try

    End Sub

    Private Sub btnAddProdItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddProdItem.Click

        'Display the screen that shows the products that can be assigned to the sub groups
        DisplayProducts()

        'Refresh the grid to show any missing products
        DisplayMissingProducts()

    End Sub

    Private Sub btnAddMissingProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMissingProd.Click

        'Add a missing product to the system
        AddMissingProduct()

        'Refresh the products grid
        LoadProducts()

        'Refresh the grid to show any missing products
        DisplayMissingProducts()

    End Sub

    ''' <summary>
    ''' Appends the chosen code with a trailing '^' to OtherProds in both Globals.ProdCodesDt and
    ''' the bound grid row, which is a separate copy, so the split in LoadCustomProducts still
    ''' works.
    ''' </summary>
    Private Sub AddMissingProduct()

        Try

            Dim ProdCode As String = CStr(flxMissingProds.Rows(flxMissingProds.Row)("ProdCode"))


            'Get the Prod Code dt for the selected product group and sub group
            Dim SearchCriteria As New Text.StringBuilder
            SearchCriteria.Append("Product = '")
            SearchCriteria.Append(flxProdGrps.Rows(flxProdGrps.Row)("Product"))
            SearchCriteria.Append("' and ProdCode = '")
            SearchCriteria.Append(flxProdGrps.Rows(flxProdGrps.Row)("ProdCode"))
            SearchCriteria.Append("' and SubProduct = '")
            SearchCriteria.Append(flxSubGrp.Rows(flxSubGrp.Row)("SubProduct"))
            SearchCriteria.Append("' and SubProdCode = '")
            SearchCriteria.Append(flxSubGrp.Rows(flxSubGrp.Row)("SubProdCode"))
            SearchCriteria.Append("'")

            ' The row is found by all four name and code fields of the selected group and sub
            ' group; if none matches, Dr is Nothing and the exception is logged.
            Dim Dr As DataRow = Globals.ProdCodesDt.Select(SearchCriteria.ToString).FirstOrDefault

            Dr("OtherProds") &= ProdCode & "^"

            If Dr.Item("Status") = String.Empty Then
                Dr.Item("Status") = "Amended"
            End If

            flxSubGrp.Rows(flxSubGrp.Row)("OtherProds") &= ProdCode & "^"


        Catch ex As Exception
            Globals.WriteAClog("AddMissingProduct - " & ex.Message)
        End Try

    End Sub
#End Region


#Region "Move Groups up and down"

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        MoveRowUp(flxProdGrps)
    End Sub

    ''' <summary>
    ''' Row 0 is the header, so grid row N is data row N - 1 and row 1 cannot move up. A copy of the
    ''' row's values is inserted one place earlier: grid row 3 (data 2) becomes data 1, shown as
    ''' grid row 2.
    ''' </summary>
    Private Sub MoveRowUp(ByVal Grid As C1FlexGrid)

        Try

            If Grid.Row > 1 Then
                Dim Dt As DataTable = Grid.DataSource
                Dim CurrentRow As Integer = Grid.Row
                Dim RowToMoveDown As DataRow = Dt.Rows(CurrentRow - 1)
                Dim RowToMoveUp As DataRow = Dt.NewRow
                RowToMoveUp.ItemArray = Dt.Rows(CurrentRow - 1).ItemArray
                Dt.Rows.Remove(RowToMoveDown)
                Dt.Rows.InsertAt(RowToMoveUp, CurrentRow - 2)

                ' Rebinding shifts rows, so the hosted check boxes are discarded and recreated;
                ' every rebuild creates them ticked, so earlier unticks do not survive a move.
                Grid.Controls.Clear()
                al = New System.Collections.ArrayList

                UpdateFlxProdGrps()

                Grid.Row = CurrentRow - 1
            End If

        Catch ex As Exception
            Globals.WriteAClog("MoveRowUp - " & ex.Message)
        End Try

    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        MoveRowDown(flxProdGrps)
    End Sub

    Private Sub MoveRowDown(ByVal Grid As C1FlexGrid)

        Try

            If Grid.Row < Grid.Rows.Count - 1 Then
                Dim Dt As DataTable = Grid.DataSource
                Dim CurrentRow As Integer = Grid.Row
                Dim RowToMoveDown As DataRow = Dt.Rows(CurrentRow - 1)
                Dim RowToMoveUp As DataRow = Dt.NewRow
                RowToMoveUp.ItemArray = Dt.Rows(CurrentRow - 1).ItemArray
                Dt.Rows.Remove(RowToMoveDown)
                ' After data row N - 1 is removed, inserting at N places the copy after the row
                ' that followed it: grid row 3 (data 2) becomes data 3, shown as grid row 4. The
                ' Rows.Count - 1 test keeps the last row in place.
                Dt.Rows.InsertAt(RowToMoveUp, CurrentRow - 0)

                Grid.Controls.Clear()
                al = New System.Collections.ArrayList

                UpdateFlxProdGrps()

                Grid.Row = CurrentRow + 1
            End If

        Catch ex As Exception
            Globals.WriteAClog("MoveRowDown - " & ex.Message)
        End Try

    End Sub

#End Region

#Region "Toolstip commands"

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

    Private Sub frmUserGroupsNew_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Me.Dispose()
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        'Set a variable as a check to ensure products are listed for reloading
        Globals.ReloadProductList = True

        'Update the user groups
        UpdateUserGroups()

        'Reload the main products to reflect any changes made when gthe user updates
        'the user groups
        LoadMainProducts()

    End Sub

    Private Sub CmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDefault.Click

        Try

            Dim msg As String = "Are you sure you want to load the default Product/Sub group information?   " & vbCrLf & vbCrLf & "Please note this will delete all current user group settings and restore the defaults.     "
            Dim title As String = "Default groups"
            ' DefaultButton2 makes No the default, so pressing Enter does not replace the groups.
            Dim Ans As MsgBoxResult = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, title)

            If Ans = MsgBoxResult.Yes Then
                'Restore the user groups back to their original state
                RestoreDefaultUserGroups()
            End If

        Catch ex As Exception
            Globals.WriteAClog("CmdDefault_Click - " & ex.Message)
        End Try

    End Sub

#End Region

#Region "Private Functions"

    'Get All Product Groups from Server
    Private Sub LoadPrg()

        Try

            Dim iCount As Integer 'UsrKey Position 
            Dim ICount1 As Integer 'ProdGrp[] Key Positon
            Dim Key As String = String.Empty
            Dim Key1 As String = String.Empty
            Dim TempString As String = ""
            Dim SmCount As Integer
            Dim SmCount1 As Integer
            Dim LocUsrPrg As String = ""

            Globals.xArrayCOM.newXArrayDB()

            Globals.AllSG = Globals.xArrayCOM.newXArrayDB
            Globals.AllSG.Clear()
            Globals.AllSG.ReDim(0, 0, 0, 3)

            Dim ProdView As DataView
            ProdView = New DataView(Globals.ProdCodesDt)

            TempString = Globals.MainUrl & "GetAllPG"
            ObjXml = New Xml.XmlDocument()

            Globals.GetRemoteXML(TempString, ObjXml, Key1, 0)


            If ObjXml.ChildNodes(1).ChildNodes.Count > 0 Then 'If there is any data available

                If Key1 <> "" Then

                    ' Key1 is filled by GetRemoteXML; a non-empty value is shown as a warning, but
                    ' the returned data is still loaded.
                    MsgBox(Key1, MsgBoxStyle.Exclamation, Nothing)

                End If

                List = ObjXml.ChildNodes(1).ChildNodes

                ' Globals.AllSG gets one row per child node of every entry; starting at -1 puts
                ' the first at index 0.
                iCount = -1

                For SmCount = 0 To List.Count - 1
                    Globals.Sm = List.Item(SmCount).ChildNodes
                    For SmCount1 = 0 To Globals.Sm.Count - 1

                        LocUsrPrg = List.Item(SmCount).Attributes.Item(0).InnerText

                        If InStr(Key, Globals.Field(LocUsrPrg, "^", 1)) > 0 Then
                            ICount1 = Globals.PrsGAr.UpperBound(1) + 1
                            Globals.PrsGAr.ReDim(0, ICount1, 0, 4)
                            Globals.PrsGAr(ICount1, 0) = Globals.Field(LocUsrPrg, "^", 2)
                            Globals.PrsGAr(ICount1, 1) = Globals.Field(LocUsrPrg, "^", 1)
                            Globals.PrsGAr(ICount1, 2) = Globals.Field(Globals.Sm.Item(SmCount1).InnerText, "^", 2)
                            Globals.PrsGAr(ICount1, 3) = Globals.Field(Globals.Sm.Item(SmCount1).InnerText, "^", 1)
                        End If


                        iCount += 1
                        Globals.AllSG.ReDim(0, iCount, 0, 3)
                        Globals.AllSG(iCount, 0) = Globals.Field(Globals.Sm.Item(SmCount1).InnerText, "^", 2) 'Prod Grp Name
                        Globals.AllSG(iCount, 1) = Globals.Field(Globals.Sm.Item(SmCount1).InnerText, "^", 1) 'Prod Code

                    Next
                Next

            End If

            ObjXml = Nothing

            UpdateFlxProdGrps()

        Catch ex As Exception
            Globals.WriteAClog("LoadPrg - " & ex.Message)
        End Try

    End Sub

    Private Sub DisplayProducts()

        Try

            Dim OriginalCustomProds As String = String.Empty
            Dim FrmProds As New frmUserGrpsProdsNew

            Dim Dr As DataRow
            Dim sb As New System.Text.StringBuilder
            sb.Append("Product = '")
            sb.Append(flxProdGrps.Rows(flxProdGrps.Row).Item("Product"))
            sb.Append("' and ProdCode = '")
            sb.Append(flxProdGrps.Rows(flxProdGrps.Row).Item("ProdCode"))
            sb.Append("' and SubProduct = '")
            sb.Append(flxSubGrp.Rows(flxSubGrp.Row).Item("SubProduct"))
            sb.Append("' and SubProdCode = '")
            sb.Append(flxSubGrp.Rows(flxSubGrp.Row).Item("SubProdCode"))
            sb.Append("'")

            'Get the corresponding record from the prodcodedt
            Dr = Globals.ProdCodesDt.Select(sb.ToString).FirstOrDefault

            'Set the form properties
            FrmProds.Product = Dr

            ' The before and after comparison relies on frmUserGrpsProdsNew changing Dr itself,
            ' since nothing is read back from the form after ShowDialog.
            OriginalCustomProds = CStr(Dr.Item("OtherProds"))

            'Disolay the products form for allocating user group products
            FrmProds.ShowDialog()

            'If there are any changes to the custom products list then update the status
            If Dr.Item("Status") = String.Empty AndAlso OriginalCustomProds <> Dr.Item("OtherProds") Then
                ' Only rows with an empty Status become Amended, so a New row stays New.
                Dr.Item("Status") = "Amended"
            End If

            'Update the flxsubGrp grid
            flxSubGrp.Rows(flxSubGrp.Row).Item("OtherProds") = Dr.Item("OtherProds")

            'Update the flxProdItem in case the custom products have been changed
            LoadProducts()


        Catch ex As Exception
            Globals.WriteAClog("DisplayProducts - " & ex.Message)
        End Try

    End Sub

    Private Sub RestoreDefaultUserGroups()

        Try

            'Disable the buttons (XP problem)
            cmdQuit.Enabled = False
            cmdUpdate.Enabled = False
            CmdDefault.Enabled = False

            'Create the Prod Groups
            CreateProdGrps(False, True)

            ' Marking every row New sends the restored groups through the upload checks and makes
            ' closing ask before they are discarded.
            For Each ProdGrp As DataRow In Globals.ProdCodesDt.Rows
                ProdGrp.Item("Status") = "New"
            Next

            'Reload the main products to show the restored groups
            LoadMainProducts()

            'Enable the buttons again
            cmdQuit.Enabled = True
            cmdUpdate.Enabled = True
            CmdDefault.Enabled = True

        Catch ex As Exception
            Globals.WriteAClog("RestoreDefaultUserGroups - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Order: validate, upload the ticked groups, then delete unticked groups locally, clear
    ''' Status, record a product version and rebuild the groups. Each validation message exits
    ''' before cmdUpdate is disabled.
    ''' </summary>
    Private Sub UpdateUserGroups()

        Try

            Dim chk As CheckBox
            Dim Checked As Boolean = False

            Dim ObjProdGrp As New ACwebPrimaryAll.clsProdGrp
            Dim IncludedProds As New Generic.List(Of String)
            Dim ExcludedProds As New Generic.List(Of String)
            Dim ProdName As String = String.Empty
            Dim ProdListing As New Generic.List(Of ACwebPrimaryAll.pg)
            Dim ObjPg As ACwebPrimaryAll.pg
            Dim Drs() As DataRow
            Dim Dr As DataRow
            Dim Count As Integer = 0

            'Check for any Subgroups that are blank
            Drs = Globals.ProdCodesDt.Select("(Status = 'Amended' or Status = 'New') and (SubProduct = '')")

            ' Any New or Amended row with a blank SubProduct blocks the upload, including a group
            ' just added with no sub group yet.
            If Drs.Count > 0 Then
                MsgBox("One or more products contain a blank sub group.", MsgBoxStyle.Information, "User Groups")
                Exit Sub
            End If

            'Only run if contains records
            Drs = Globals.ProdCodesDt.Select("(Status = 'Amended' or Status = 'New') and SubProduct <> ''")
            If Drs.Count > 0 Then

                'Check for any blank OtherProds where subgroups have numeric values - will have to display a message as we cannot have blanks here
                For Each Dr In Drs
                    ' Rows whose SubProdCode is numeric must carry a custom item list before they
                    ' can be uploaded.
                    If IsNumeric(Dr.Item("SubProdCode")) AndAlso Dr.Item("OtherProds") = String.Empty Then
                        MsgBox("One or more sub products contain a blank product item.", MsgBoxStyle.Information, "User Groups")
                        Exit Sub
                    End If
                Next

            End If


            'Loop through the flxProdGrp for checked checkboxes
            For Each hc As HostedControl In al

                ' al is filled in grid row order, so the order shown after any moves sets the
                ' order groups are uploaded and numbered. The check box Name is the group's
                ' Product, used to select its rows below.
                chk = CType(hc._ctl, CheckBox)

                If chk.Checked = True Then
                    Checked = True
                    IncludedProds.Add(chk.Name)
                Else
                    ExcludedProds.Add(chk.Name)
                End If

            Next

            If Checked = False Then
                MsgBox("You must select at least one product group to continue.", MsgBoxStyle.Information, "User Groups")
                Exit Sub
            End If

            cmdUpdate.Enabled = False

            'Loop through the checked groups from the flxProd grid
            For Each ProdName In IncludedProds

                'Loop through all codes
                Drs = Globals.ProdCodesDt.Select("Product = '" & ProdName & "'")

                For Each Dr In Drs

                    ObjPg = New ACwebPrimaryAll.pg

                    ' a is "ProdCode^Product" and b is "SubProdCode^SubProduct^OtherProds", with
                    ' OtherProds keeping its trailing '^'.
                    ObjPg.a = Dr("ProdCode") & "^" & Dr("Product")
                    ObjPg.b = Dr("SubProdCode") & "^" & Dr("SubProduct") & "^" & Dr("OtherProds")
                    ObjPg.mamcode = Globals.SYBEMEXCode
                    ' c is one running three-digit sequence across all uploaded rows, "001", "002"
                    ' and so on, not restarted per group.
                    ObjPg.c = Globals.Format(Count + 1, "000", False)
                    ProdListing.Add(ObjPg)

                    Count = Count + 1

                Next

            Next

            'Assign all of the lines to Prg
            ObjProdGrp.pgs = ProdListing.ToArray()

            'Delete AcProdPG file from server
            Globals.ACwebPrimaryAllServices.ACDelPGUser(Globals.SYBEMEXCode)

            'Upload AcProdPG file to server
            Globals.ACwebPrimaryAllServices.ACUpPGUser(ObjProdGrp)

            cmdUpdate.Enabled = True
            MsgBox("User groups have been updated.", MsgBoxStyle.Information, "Complete")


            'Remove those that were unselected - including sub group products codes
            For Each ProdName In ExcludedProds

                ' Unticked groups are removed from Globals.ProdCodesDt only after both service
                ' calls return, so an exception during upload leaves them in place.
                Drs = Globals.ProdCodesDt.Select("Product = '" & ProdName & "'")

                For Each Dr In Drs

                    'Delete the product
                    Dr.Delete()

                Next

            Next

            'Set the status of all to nothing as they have been updated
            For Each ProdCode As DataRow In Globals.ProdCodesDt.Rows
                ' Clearing Status means closing no longer prompts about the changes just uploaded.
                ProdCode.Item("Status") = ""
            Next

            ' PrVer is the date text with "/" removed, a space, then the time with ":" removed and
            ' its fraction dropped, e.g. 14:05:09.1234567 gives "140509". It goes to the server
            ' and into the local prodVer file.
            Dim PrVer As String
            'Delete productver file

            If System.IO.File.Exists(Globals.ParPath + "\prodVer" + Globals.SYBEMEXCode) = True Then
                System.IO.File.Delete(Globals.ParPath + "\prodVer" + Globals.SYBEMEXCode)
            End If

            'Create file with current date + time
            PrVer = Replace(CStr(Date.Now.Date), "/", "", , , vbTextCompare) & " " & Globals.Field(Replace(Date.Now.TimeOfDay.ToString, ":", "", , , vbTextCompare), ".", 1)

            'Update server with new date + time
            Globals.ACwebPrimaryAllServices.GetCustDatQ(Globals.UserName, Enc.Encr(Globals.Password, False), Globals.SYBEMEXCode & "^" & PrVer, CStr(266))

            'Create local file
            Using mywriter As StreamWriter = New StreamWriter(Application.StartupPath & "\prodVer" + Globals.SYBEMEXCode)
                mywriter.WriteLine(PrVer)
            End Using

            'Create product groups
            CreateProdGrps(True, False)

            'Take a fresh backup so a later discard keeps the uploaded groups
            BackupProdCodes()

        Catch ex As Exception
            Globals.WriteAClog("UpdateUserGroups - " & ex.Message)
            cmdUpdate.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Any earlier "CheckBoxes" column is removed before a new one is inserted at index 1, so
    ''' repeated calls do not stack columns. Then one ticked check box named by its Product is
    ''' hosted on each data row.
    ''' </summary>
    Private Sub UpdateFlxProdGrps()

        Try

            flxProdGrps.Controls.Clear()
            al = New System.Collections.ArrayList

            flxProdGrps.Cols(0).Visible = False

            If flxProdGrps.Cols(1).Name = "CheckBoxes" Then
                flxProdGrps.Cols.Remove(1)
            End If

            flxProdGrps.Cols.Insert(1)
            flxProdGrps.Cols(1).Width = 20
            flxProdGrps.Cols(1).Name = "CheckBoxes"
            flxProdGrps.Cols(1).AllowResizing = False

            flxProdGrps.ExtendLastCol = True
            flxProdGrps.AllowSorting = AllowSortingEnum.None

            For Each row As Row In flxProdGrps.Rows

                If row.Index > 0 Then
                    Dim cb1 As New CheckBox()
                    cb1.Name = CStr(row.Item("Product"))
                    cb1.Checked = True
                    Dim hc As New HostedControl(flxProdGrps, cb1, row.Index, 1)

                    al.Add(hc)
                End If

            Next

        Catch ex As Exception
            Globals.WriteAClog("UpdateFlxProdGrps - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so these keys reach it even while a grid has focus; F2 to F4
    ''' match the "/2", "/3" and "/4" in the toolbar captions. Escape goes through the closing
    ''' prompt like Quit.
    ''' </summary>
    Private Sub frmUserGroupsNew_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F2
                cmdUpdate.PerformClick()
            Case Keys.F3
                CmdDefault.PerformClick()
            Case Keys.F4
                cmdHelp.PerformClick()
            Case Keys.Escape
                Me.Close()
        End Select

    End Sub

#End Region

    'Help file
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click

        frmWebBrowser.Url = "https://help.example/acWeb/download/v8UserGroupsHelp/index.html"
        frmWebBrowser.ShowDialog()

    End Sub

    ''' <summary>
    ''' Yes restores the backup and lets the form close; No cancels the close; Ignore, returned when
    ''' nothing is New or Amended, closes without a prompt.
    ''' </summary>
    Private Sub frmUserGroupsNew_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        'If there aare any alterations to the grps and the prods then warn the user
        'If the user continues then the alterations will be ignored - the original values will be kept.
        Select Case CheckProductCodeDataTable()
            Case MsgBoxResult.Yes
                ' Clear empties the current table object itself; the global then points at a new
                ' copy, so the backup stays unchanged for a later close.
                Globals.ProdCodesDt.Clear()
                Globals.ProdCodesDt = ProdCodeDtBackup.Copy
            Case MsgBoxResult.No
                e.Cancel = True 'Do Not let the form close
            Case Else

        End Select


    End Sub

    Private Function CheckProductCodeDataTable() As MsgBoxResult

        ' Ignore stands for "no alterations" and is also returned if the check throws.
        Dim Ans As MsgBoxResult = MsgBoxResult.Ignore

        Try

            'Check for alterations to the PRG records
            If Globals.ProdCodesDt.Select("Status = 'New' or Status = 'Amended'").Length > 0 Then
                Ans = MsgBox("Alterations have been made to the user groups.  Leaving this screen will cause any amended changes to be lost.  Are you aure you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "User Groups")
            End If


        Catch ex As Exception
            Globals.WriteAClog("CheckProductCodeDataTable - " & ex.Message)
        End Try

        Return Ans

    End Function

End Class
End Namespace
