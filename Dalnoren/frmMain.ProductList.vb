Option Compare Text

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Tables"
    ''' <summary>
    ''' The main screen's working tables in ACDATASET, with the columns the screens read and write.
    ''' </summary>
    Private Sub CreateDataTables()
        AddTable("VRMc", "Make|Model|Valves|Fuel|EngineSize|EngineModel|Ident1|Transmission|EngineNo|VIN|YearOfManufacture|BodyPlan|DateRegistered|Colour|Gear|BHP|KW|Co2Em|SYBEMEXMake|SYBEMEXModel|SybemexSModel|SybemexEngSize|MaMSModel|MSCode|CarwebKey|V8Keys|VRMType|Imported|Exported|Scrapped|Weight|Wheelplan|IndVal|BodyPlanCode|DriveType|DtpMakeCode|DtpModelCode|MvrisMakeCode|MvrisModelCode|RelatedMVRIS|TransmissionCode")
        AddTable("VRMHistory", "VRM|Make|Model|Sub Model|Engine Size|Year|Fuel|Transmission|Colour|BHP|KW|Valves|Exact CC|DateTime|Operator")
        AddTable("VRMPartsHistory", "VRM|ProdGrp|SubGrp|PC Name|Operator|Time|Date|Product Items|ProdCodes|ProdDesc")
        ' The grid shows the first thirteen; the rest drive matching, sorting, filters and images.
        AddTable("CatParts", "Model Details|Years|Description|Part Number|Supplier|Pos|FT|Body|CC|Cyl|Cam|Valve|Trans|EngNo|Sec|ImgPath|SYBEMEXKey|SYBEMEXKeyV8|ProdCode|PrefOrder|EngCode|BHP|Note|v7|Prefix|custom1|custom2|Hist|Ranking|MainSort|GUID|adHoc1|adHoc2|adHoc3|adHoc4|adHoc5|" & _
                 "xinfo1|xinfo2|xinfo3|xinfo4|xinfo5|xinfo6|xinfo7|xinfo8|xinfo9|xinfo10|xinfo11|xinfo12|xinfo13|xinfo14|xinfo15|xinfo16|xinfo17|xinfo18|xinfo19|xinfo20")
        ACDATASET.Tables("CatParts").Columns.Add("Sort", GetType(Double))
        AddTable("AutoPartParts", "Part Number|Description|Qty|Free|Cust1|Cust2|Cost Price|Order Qty|Product Information|Min|Max|Comp|Sort|CatPart|SaleStatus")
        AddTable("Included", "Part Number|Product Line|Qty|Unit Price|Ext Price|Branch")
        AddTable("ProductTreeSelection", "PodMainGrp|SubGrp|SubGrpCode|ProdCode|ProdDesc")
        AddTable("AdHocCols", "Header|Sec")
        AddTable("PredictiveSearch", "Make|Model|Prod|SProd|Other")
        AddTable("CatNotes", "Make|Model|Sub Model|Note|Year Range|Engine Size|Shared|Nid|Invoice")
        AddTable("ACHistory", "Catalogue Part|Autopart Part|Description|Date|Sub Group|ProdCode|SubProdCode|Reg|MKSeries|ACDone")
        AddTable("EngBHP", "Sec|PDF")
        ProductSelection = ACDATASET.Tables("ProductTreeSelection").Clone
    End Sub

    Private Sub AddTable(ByVal Name As String, ByVal Columns As String)
        Dim table As New DataTable(Name)
        For Each col As String In Columns.Split("|"c)
            table.Columns.Add(col, GetType(String)).DefaultValue = String.Empty
        Next
        ACDATASET.Tables.Add(table)
    End Sub
#End Region

#Region "Products"
    ''' <summary>
    ''' The account's product groups (ProdGrps, from CreateProdGrps) into the group list, the
    ''' sub-group table ProdCodesDt and the look-up array PrsGAr: 0 group, 1 group code, 2 sub
    ''' group, 3 sub group code, 4 other products.
    ''' </summary>
    Private Sub LoadProductList()
        Try
            ProdCodesDt = New DataTable("ProdCodes")
            For Each col As String In "Product|ProdCode|SubProduct|SubProdCode|OtherProds|Status".Split("|"c)
                ProdCodesDt.Columns.Add(col, GetType(String)).DefaultValue = String.Empty
            Next
            PrsGAr = xArrayCOM.newXArrayDB
            PrsGAr.ReDim(0, -1, 0, 4)
            lstPrgGrp.Items.Clear()
            For Each r As DataRow In ProdGrps.Tables("ProdGrps").Rows
                Dim Grp As String = r("PrdGrp") & "", SGrp As String = r("PrdSGrp") & ""
                If Not lstPrgGrp.Items.Contains(Grp) Then lstPrgGrp.Items.Add(Grp)
                If SGrp = "" Then Continue For
                ProdCodesDt.Rows.Add(Grp, r("ProdCode") & "", SGrp, r("SProdCode") & "", r("Other") & "", "")
                Dim n As Integer = PrsGAr.UpperBound(1) + 1
                PrsGAr.ReDim(0, n, 0, 4)
                PrsGAr(n, 0) = Grp
                PrsGAr(n, 1) = r("ProdCode") & ""
                PrsGAr(n, 2) = SGrp
                PrsGAr(n, 3) = r("SProdCode") & ""
                PrsGAr(n, 4) = r("Other") & ""
            Next
        Catch ex As Exception
            WriteAClog("LoadProductList - " & ex.Message)
        End Try
    End Sub

    Private Sub GetProdListVer()
        ' The server's stamp of the account's product list; CreateProdGrps reloads the list when it
        ' differs from the one kept with the cache.
        Try
            Dim ds As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, 266)
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then ProdVer = ds.Tables(0).Rows(0)(0) & ""
        Catch ex As Exception
            WriteAClog("GetProdListVer - " & ex.Message)
        End Try
    End Sub

    Private Sub LoadProductTree()
        ' The main groups of the product tree, one each, for the tree view's group list.
        Try
            Dim PrgGrpTable As DataTable = New DataView(MasterProdList.Tables(0)).ToTable(True, "ProdMainGrp")
            lstNewProds.DisplayMember = "ProdMainGrp"
            lstNewProds.DataSource = New DataView(PrgGrpTable) With {.Sort = "ProdMainGrp"}
        Catch ex As Exception
            WriteAClog("LoadProductTree - " & ex.Message)
        End Try
    End Sub

    Private Sub CheckParentTreeNode(ByVal ParentNode As TreeNode)
        ' A parent is ticked while any of its children is.
        Dim anyChildIsChecked As Boolean = False
        For Each childNode As TreeNode In ParentNode.Nodes
            If childNode.Checked Then
                anyChildIsChecked = True
                Exit For
            End If
        Next
        ParentNode.Checked = anyChildIsChecked
    End Sub

    ''' <summary>
    ''' Keeps ProductSelection in step with the ticks of the sub-group tree: one row per sub group,
    ''' ProdCode holding its ticked products as "code^code^".
    ''' </summary>
    Private Sub AddRemoveProductTreeItems(ByVal nodes As TreeNodeCollection, Optional ByVal SubGrp As String = "")
        Try
            For Each n As TreeNode In nodes
                Dim ids() As String = n.Name.Split("~"c)
                Select Case ids(1)
                    Case "SubGrpCode"
                        Dim Existing As DataRow = ProductSelection.Select("SubGrpCode='" & Replace(ids(0), "'", "''") & "'").FirstOrDefault
                        If Not n.Checked AndAlso Existing IsNot Nothing AndAlso Existing("ProdCode") = "" Then Existing.Delete()
                        AddRemoveProductTreeItems(n.Nodes, ids(0) & "^" & n.Text)
                    Case "TierLevel"
                        AddRemoveProductTreeItems(n.Nodes, SubGrp)
                    Case "ProdCode"
                        Dim Existing As DataRow = ProductSelection.Select("SubGrpCode='" & Replace(field(SubGrp, "^", 1), "'", "''") & "'").FirstOrDefault
                        If n.Checked Then
                            If Existing Is Nothing Then
                                Dim MainGrp As String = If(lstNewProds.SelectedItem Is Nothing, "", CType(lstNewProds.SelectedItem, DataRowView)("ProdMainGrp").ToString)
                                ProductSelection.Rows.Add(MainGrp, field(SubGrp, "^", 2), field(SubGrp, "^", 1), ids(0) & "^", "")
                            ElseIf Not Existing("ProdCode").ToString.Contains(ids(0) & "^") Then
                                Existing("ProdCode") &= ids(0) & "^"
                            End If
                        ElseIf Existing IsNot Nothing AndAlso Existing("ProdCode").ToString.Contains(ids(0) & "^") Then
                            Existing("ProdCode") = Existing("ProdCode").ToString.Replace(ids(0) & "^", "")
                            If Existing("ProdCode") = "" Then Existing.Delete()
                        End If
                End Select
            Next
            ProductSelection.AcceptChanges()
        Catch ex As Exception
            WriteAClog("AddRemoveProductTreeItems - " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Vehicle"
    Private Sub ClearVRM()
        ' Forgets the registration looked up and every value taken from it.
        cmbVrm.Text = ""
        cmbVrm.Tag = ""
        ACDATASET.Tables("VRM").Rows.Clear()
        ACDATASET.Tables("VRMc").Rows.Clear()
        al.Clear()
        grdVRMnew.Controls.Clear()
        CurVRM = ""
        CurVin = ""
        CurEngNumber = ""
        SYBEMEXKey = ""
        SYBEMEXKeyV8 = ""
        CarWebKey = ""
        VRMEngCode = ""
        VRMVinNo = ""
        lblMrkSeries.Text = ""
        btnMOT.Visible = False
        pnlIcon2.Visible = False
    End Sub

    Private Function EngCodeMached(ByVal PartEngCode As Object) As Boolean
        ' The part's engine codes ("+"-separated) against the looked-up engine code, row 4 of VRM.
        If IsDBNull(PartEngCode) OrElse Trim(PartEngCode) = "" Then Return False
        If ACDATASET.Tables("VRM").Rows.Count < 5 Then Return False
        Dim VehCode As String = Trim(ACDATASET.Tables("VRM").Rows(4)(0) & "")
        If VehCode = "" Then Return False
        For Each code As String In PartEngCode.ToString.Split("+"c)
            If Trim(code) <> "" AndAlso (Trim(code) = VehCode OrElse VehCode.StartsWith(Trim(code))) Then Return True
        Next
        Return False
    End Function

    Private Function MatchEngNo(ByVal Part As Object) As Boolean
        ' The part's engine numbers ("+"-separated prefixes) against the vehicle's engine number.
        Dim EngNo As String = Part("EngNo") & ""
        If Trim(EngNo) = "" OrElse Trim(CurEngNumber) = "" Then Return False
        For Each prefix As String In EngNo.Split("+"c)
            If Trim(prefix) <> "" AndAlso UCase(CurEngNumber).StartsWith(UCase(Trim(prefix))) Then Return True
        Next
        Return False
    End Function

    Private Function MatchEuroSpec(ByVal Part As Object) As Boolean
        ' The emission figure (row 25 of VRM) named in the part's model details, where it names one.
        If ACDATASET.Tables("VRM").Rows.Count < 26 Then Return False
        Dim Co2 As String = Trim(ACDATASET.Tables("VRM").Rows(25)(0) & "")
        Return Co2 <> "" AndAlso InStr(Part("Model Details") & "", Co2) > 0
    End Function
#End Region

#Region "Parts"
    ''' <summary>
    ''' Reads the parts of the chosen vehicle into CatParts and shows them in flxCatParts: for the
    ''' sub product in lblInfo, or the product codes of a shortcut or a tree selection, or, when
    ''' OtherSec is set, the further supplier sections added to the lines already shown.
    ''' </summary>
    Private Sub DisplayDetsNew2015()
        Try
            WriteAClog("DisplayDetsNew2015 - Start")
            Dim EngS As String = If(Trim(CurEng) = "" OrElse CurEng = "(Unknown)", "0", CurEng)
            Dim StYr As String = If(Trim(CurYear) = "" OrElse Trim(CurYear) = "*", "0", CurYear)
            Dim ProdCodes As String = String.Empty
            If _ShortcutProdCodes Then
                ProdCodes = lblInfo.Text
            ElseIf IsTreeView AndAlso ProductTreeIndex >= 0 AndAlso ProductTreeIndex < ACDATASET.Tables("ProductTreeSelection").Rows.Count Then
                ProdCodes = ACDATASET.Tables("ProductTreeSelection").Rows(ProductTreeIndex)("ProdCode") & ""
            End If
            Dim ds As DataSet
            If OtherSec <> "" Then
                ds = ACwebV8DataRev1.GetPartsSecLFTV8(UserName, Enc.Encr(Password, False), lblInfo.Text, CurMake, CurModel, CurSMod, Val(EngS), StYr, StYr, SYBEMEXCode, OtherSec, CurFuel, SYBEMEXKeyV8, "0")
            ElseIf ProdCodes <> "" Then
                ds = ACwebV8DataRev1.GetPartsDataLMultiPGV8(UserName, Enc.Encr(Password, False), ProdCodes, CurMake, CurModel, CurSMod, Val(EngS), StYr, StYr, SYBEMEXCode, CurFuel, SYBEMEXKeyV8)
            Else
                ds = ACwebV8DataRev1.GetPartsDataLV8KeyVer6(UserName, Enc.Encr(Password, False), SYBEMEXCode, lblInfo.Text, CurFuel, StYr, StYr, CurMake, CurModel, CurSMod, EngS, SYBEMEXKeyV8, "0")
            End If

            Dim CatParts As DataTable = ACDATASET.Tables("CatParts")
            If OtherSec = "" Then CatParts.Rows.Clear()
            ' Each AC line is "^"-joined: 0 model details, 1 years, 2 part number, 3 position, 4 image,
            ' 5 section, 6 sub product, 7 supplier, 8 description, 9 cc, 10 cylinders, 11 cam,
            ' 12 valves, 13 transmission, 14-33 the supplier information fields, 34 price, 35 fuel
            ' code, 36 body code, 37 note, 38 product code, 39 engine code, 40 BHP, 41 V7 key, 42 V8
            ' key, 43 the account's preference for the supplier (1 first).
            If ds.Tables.Contains("AC") Then
                For Each r As DataRow In ds.Tables("AC").Rows
                    Dim f() As String = (r(0) & "").Split("^"c)
                    If f.Length < 43 Then Continue For
                    Dim nr As DataRow = CatParts.NewRow
                    nr("Model Details") = f(0)
                    nr("Years") = f(1)
                    nr("Part Number") = f(2)
                    nr("Pos") = f(3)
                    nr("ImgPath") = f(4)
                    nr("Sec") = f(5)
                    nr("Supplier") = f(7)
                    nr("Description") = f(8)
                    nr("CC") = f(9)
                    nr("Cyl") = f(10)
                    nr("Cam") = f(11)
                    nr("Valve") = f(12)
                    nr("Trans") = f(13)
                    For x As Integer = 1 To 20
                        nr("xinfo" & x) = f(x + 13)
                    Next
                    nr("FT") = GetFuelTypeDesc(f(35))
                    nr("Body") = GetBodyStyleDesc(f(36))
                    nr("Note") = If(f(37) <> "", "1", "")
                    nr("ProdCode") = f(38)
                    nr("EngCode") = f(39)
                    nr("BHP") = f(40)
                    nr("SYBEMEXKey") = f(41)
                    nr("SYBEMEXKeyV8") = f(42)
                    ' The preference orders the lines: 1.5 for the first choice, 2.5 for the next.
                    Dim Pref As Integer = If(f.Length > 43 AndAlso Val(f(43)) > 0, CInt(Val(f(43))), 1)
                    nr("PrefOrder") = CStr(Pref)
                    nr("Sort") = Pref + 0.5
                    ' A line carrying the registration's own V8 key is an exact match.
                    nr("v7") = If(SYBEMEXKeyV8 <> "" AndAlso f(42) = SYBEMEXKeyV8, "A", "B")
                    CatParts.Rows.Add(nr)
                Next
            End If
            ' Ad hoc columns take the supplier-information field under the chosen header.
            Dim AdHoc() As DataRow = ACDATASET.Tables("AdHocCols").Select()
            For i As Integer = 0 To Math.Min(AdHoc.Length, 5) - 1
                Dim s As Integer = SuppInfo.Find(0, 0, AdHoc(i)("Sec"))
                If s < 0 Then Continue For
                For k As Integer = 1 To 20
                    If CStr(SuppInfo(s, k)) = AdHoc(i)("Header") Then
                        For Each r As DataRow In CatParts.Select("Sec = '" & Replace(AdHoc(i)("Sec"), "'", "''") & "'")
                            r("adHoc" & i + 1) = r("xinfo" & k)
                        Next
                        Exit For
                    End If
                Next
            Next

            If Trim(field(cmbVrm.Text, "-", 1)) <> "" Then CheckMatchedLines(CatParts)
            For Each r As DataRow In CatParts.Rows
                NewSortOrder(r)
            Next
            ' One row per section for the bulletin column positions, found on first use.
            ACDATASET.Tables("EngBHP").Rows.Clear()
            For Each r As DataRow In New DataView(CatParts).ToTable(True, "Sec").Rows
                ACDATASET.Tables("EngBHP").Rows.Add(r("Sec"), "-1")
            Next

            If CatParts.Rows.Count = 0 Then NoPartsSec = lblInfo.Text & "~" & lstMulti.Items.Count & "!"
            FinilizeCatPartsGrid()
            SetV7Lines()
            SetImageCol()
            If Trim(field(cmbVrm.Text, "-", 1)) <> "" Then GetLineLevelHistory()
            OtherSec = ""
            WriteAClog("DisplayDetsNew2015 - End")
        Catch ex As Exception
            OtherSec = ""
            E7000("frmMain/" & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

End Class
End Namespace
