' Lets the user edit the product's "OtherProds" field, a caret-separated list of product codes. On
' load it fills the left grid (flxSource) with the products already listed. It builds a table
' pairing each sub-group with its products, and binds a combo of those sub-groups. Choosing a
' sub-group fills the right grid (flxProdItems) with that sub-group's products that are not yet
' listed. Add and Remove edit the string in place, then rebuild both grids so each product moves
' from one grid to the other.
Option Compare Text

Namespace Dalnoren
Public Class frmUserGrpsProdsNew

    ''' <summary>
    ''' Row being edited; it must be set before the form loads, because every loader reads its
    ''' "OtherProds" and "SubProduct" fields.
    ''' </summary>
    Private _Product As DataRow
    ''' <summary>
    ''' Holds one row per sub-group and product pair; its columns are added in Load, before
    ''' LoadAllSubGrp fills it.
    ''' </summary>
    Private _AllSubGrpProducts As New DataTable

    Public Property Product() As DataRow
        Get
            Return _Product
        End Get
        Set(ByVal value As DataRow)
            _Product = value
        End Set
    End Property

    Private Sub frmUserGrpsProdsNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            LoadCurrentProducts()

            With _AllSubGrpProducts
                .Columns.Add(New DataColumn("SubProduct"))
                .Columns.Add(New DataColumn("Product"))
                .Columns.Add(New DataColumn("ProdCode"))
                .Columns.Add(New DataColumn("SubProdCode"))
            End With
            ' The table must be filled before the combo is bound, and the combo must be bound
            ' before a sub-group can be preselected.
            LoadAllSubGrp()
            LoadSubGrpList()
            SelectSubProductFromList()

        Catch ex As Exception
            WriteAClog("frmUserGrpsProdsNew_Load - " & ex.Message)

        End Try
    End Sub

    Private Sub SelectSubProductFromList()
        Try
            ' FindString matches the start of an item's text, so the first sub-group whose name
            ' begins with the product's SubProduct is chosen. A result of 0 or -1 leaves the
            ' current selection as it is.
            Dim Ind As Integer = cmbSubGrps.FindString(_Product("SubProduct"))
            If Ind > 0 Then
                cmbSubGrps.SelectedIndex = Ind

            End If

        Catch ex As Exception
            WriteAClog("SelectSubProductFromList - " & ex.Message)

        End Try
    End Sub

    Private Sub LoadCurrentProducts()
        Try
            Dim Products As New DataTable
            Dim ProdCode As String
            Dim Ind As Integer = 0
            With Products
                .Columns.Add(New DataColumn("Product"))
                .Columns.Add(New DataColumn("ProdCode"))
            End With

            ' Option Compare Text makes this comparison case-insensitive.
            If _Product("OtherProds") <> String.Empty Then


                ' A trailing caret yields an empty last element, which the check below skips; for
                ' example "A1^B2^" gives "A1", "B2" and "".
                For Each ProdCode In _Product("OtherProds").ToString.Split("^")
                    If ProdCode <> String.Empty Then
                        ' Walks every AllPrg row whose column 1 equals the code, resuming the
                        ' search one past each match.
                        Ind = AllPrg.Find(0, 1, ProdCode)
                        While Ind >= 0
                            Dim SrchProducts = From st As DataRow In Products.Select("Product = '" & AllPrg(Ind, 0) & "' and ProdCode = '" & ProdCode & "'") _
                                                        Select st

                            ' Skips a name and code pair already added, so a code listed twice in
                            ' OtherProds appears only once.
                            If SrchProducts.FirstOrDefault Is Nothing Then

                                Dim dr As DataRow = Products.NewRow
                                dr("Product") = AllPrg(Ind, 0)
                                dr("ProdCode") = ProdCode
                                Products.Rows.Add(dr)

                            End If

                            Ind = AllPrg.Find(Ind + 1, 1, ProdCode)

                        End While

                    End If
                Next
            End If
            Dim dvProducts As New DataView(Products)
            dvProducts.Sort = "Product"
            flxSource.DataSource = dvProducts.ToTable
            ' Both column 0 and the code column are hidden; RemoveProduct still reads ProdCode
            ' from the bound row.
            flxSource.Cols(0).Visible = False
            flxSource.Cols("ProdCode").Visible = False
            flxSource.ExtendLastCol = True
        Catch ex As Exception
            WriteAClog("LoadCurrentProducts - " & ex.Message)

        End Try
    End Sub

    Private Sub LoadAllSubGrp()
        Try
            Dim dr As DataRow
            Dim Ind As Integer = 0
            ' Looks up the code in AllPrg's column 2 and stores one row per matching product, each
            ' under that sub-group.
            For I As Integer = 0 To AllSG.UpperBound(1) - 1
                Dim SrchProducts = From st As DataRow In _AllSubGrpProducts.Select("[SubProdCode] = '" & Trim(AllSG(I, 1)) & "'") _
                                                  Select st
                ' A sub-group code met again in AllSG is not added twice.
                If SrchProducts.FirstOrDefault Is Nothing Then
                    Ind = AllPrg.Find(0, 2, AllSG(I, 1))
                    While Ind > -1
                        dr = _AllSubGrpProducts.NewRow
                        dr("SubProduct") = Trim(AllSG(I, 0))
                        dr("SubProdCode") = Trim(AllSG(I, 1))
                        dr("Product") = AllPrg(Ind, 0)
                        dr("ProdCode") = AllPrg(Ind, 1)
                        _AllSubGrpProducts.Rows.Add(dr)
                        Ind += 1
                        Ind = AllPrg.Find(Ind, 2, AllSG(I, 1))
                    End While
                End If
            Next

        Catch ex As Exception
            WriteAClog("LoadAllSubGrp - " & ex.Message)

        End Try
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Close()

    End Sub

    Private Sub frmUserGrpsProdsNew_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dispose()

    End Sub

    Private Sub LoadSubGrpList()
        Try
            Dim dvAllSubGrpProducts As New DataView(_AllSubGrpProducts)
            dvAllSubGrpProducts.Sort = "SubProduct ASC"
            ' ToTable with distinct set to true removes the repeated per-product rows, leaving one
            ' combo entry per sub-group.
            Dim tblUniq As DataTable = dvAllSubGrpProducts.ToTable(True, New String() {"SubProduct", "SubProdCode"})
            cmbSubGrps.DataSource = tblUniq
            cmbSubGrps.ValueMember = "SubProdCode"
            cmbSubGrps.DisplayMember = "SubProduct"

        Catch ex As Exception
            WriteAClog("LoadSubGrpList - " & ex.Message)

        End Try
    End Sub

    Private Sub cmbSubGrps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSubGrps.SelectedIndexChanged
        LoadSubGrpProucts()
    End Sub

    Private Sub LoadSubGrpProucts()
        Try
            Dim dvAllSubGrpProducts As New DataView(_AllSubGrpProducts)
            Dim sbRowFil As New Text.StringBuilder
            sbRowFil.Append("SubProdCode = '")
            sbRowFil.Append(cmbSubGrps.SelectedValue)
            sbRowFil.Append("' and ProdCode not in ('")
            ' Turns the list into SQL-style literals: "A1^B2^" becomes "not in ('A1','B2','')",
            ' because the trailing caret adds an empty entry. An empty list gives "not in ('')",
            ' which excludes nothing.
            sbRowFil.Append(_Product("OtherProds").ToString().Replace("^", "','"))
            sbRowFil.Append("')")
            dvAllSubGrpProducts.Sort = "Product ASC"
            dvAllSubGrpProducts.RowFilter = sbRowFil.ToString
            ' Keeps one row per product, even if the filter matched the same product more than
            ' once.
            Dim tblUniq As DataTable = dvAllSubGrpProducts.ToTable(True, New String() {"Product", "ProdCode"})
            flxProdItems.DataSource = tblUniq

            flxProdItems.Cols(0).Visible = False
            flxProdItems.Cols("ProdCode").Visible = False
            flxProdItems.ExtendLastCol = True
        Catch ex As Exception
            WriteAClog("LoadSubGrpProucts - " & ex.Message)
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddProduct()
    End Sub

    Private Sub AddProduct()
        Try
            Dim sPostCode As String = flxProdItems.Rows(flxProdItems.Row)("ProdCode")
            ' Appending the code with its own trailing caret keeps the list in the "code^" format
            ' that RemoveProduct and the split expect.
            _Product("OtherProds") &= sPostCode & "^"
            LoadCurrentProducts()
            LoadSubGrpProucts()

        Catch ex As Exception
            WriteAClog("AddProduct - " & ex.Message)

        End Try
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        RemoveProduct()

    End Sub

    Private Sub RemoveProduct()
        Try
            Dim sPostCode As String = flxSource.Rows(flxSource.Row)("ProdCode")
            ' Deletes the text "code^" wherever it occurs in the string, then both grids are
            ' reloaded so the product shows as available again.
            _Product("OtherProds") = _Product("OtherProds").replace(sPostCode & "^", "")
            LoadCurrentProducts()
            LoadSubGrpProucts()

        Catch ex As Exception
            WriteAClog("RemoveProduct - " & ex.Message)

        End Try
    End Sub

End Class
End Namespace
