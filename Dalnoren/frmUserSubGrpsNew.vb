' Lets the user manage the sub groups of one product, whose name and code are taken from
' MainProdDetails through [Field]. The shared ProdCodesDt table holds the data. flxGridSrc lists
' the sub groups the product already has, and flxGridSubGrpLst lists entries from AllSG that it
' does not have yet. Every add or remove edits ProdCodesDt and then reloads the grids. LoadSubGrps
' must run before LoadAllSubGrp, because the second method reads flxGridSrc.DataSource to decide
' what to leave out. A product with no sub groups is kept in ProdCodesDt as one placeholder row
' with Status "New" and an empty SubProdCode.
Option Compare Text
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports System.Net.Mail
Namespace Dalnoren
Public Class frmUserSubGrpsNew
    Public Property MainProdDetails As String

    Private Sub frmUserSubGrpsNew_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadSubGrps()
        LoadAllSubGrp()
    End Sub
    Private Sub LoadAllSubGrp()
        Try
            ' This is the table LoadSubGrps just bound, so it holds only the product's current sub
            ' groups.
            Dim oDT As DataTable = flxGridSrc.DataSource
            Dim SubGroupsTable As New DataTable

            With SubGroupsTable
                .Columns.Add(New DataColumn("Sub Product"))
                .Columns.Add(New DataColumn("Product"))
                .Columns.Add(New DataColumn("ProdCode"))
                .Columns.Add(New DataColumn("SubProdCode"))

                Dim oRow As DataRow
                Dim oDv As DataView

                ' Column 0 of AllSG is used as the sub group name and column 1 as its code.
                For p As Integer = 0 To AllSG.UpperBound(1) - 1
                    ' Single quotes are doubled so that a name containing an apostrophe does not
                    ' break the Select filter. A match means the product already has this sub
                    ' group, so it is not offered.
                    oRow = oDT.Select("[SubProduct] = '" & Replace(Trim(AllSG(p, 0)), "'", "''") & "'").FirstOrDefault

                    If oRow Is Nothing Then
                        oRow = SubGroupsTable.NewRow()
                        oRow("Sub Product") = Trim(AllSG(p, 0))
                        oRow("Product") = [Field](_MainProdDetails, "^", 1)
                        oRow("ProdCode") = [Field](_MainProdDetails, "^", 2)
                        oRow("SubProdCode") = Trim(AllSG(p, 1))
                        SubGroupsTable.Rows.Add(oRow)
                    End If
                Next
                ' Sorting the view and then calling ToTable copies the rows in sorted order into a
                ' new table, so the grid shows them alphabetically by Sub Product.
                oDv = New DataView(SubGroupsTable)
                oDv.Sort = "[Sub Product] ASC"

                flxGridSubGrpLst.DataSource = oDv.ToTable.DefaultView

                flxGridSubGrpLst.Cols(0).Visible = False
                flxGridSubGrpLst.Cols("Product").Visible = False
                flxGridSubGrpLst.Cols("ProdCode").Visible = False
                flxGridSubGrpLst.Cols("SubProdCode").Visible = False

                flxGridSubGrpLst.ExtendLastCol = True
            End With

        Catch ex As Exception
            WriteAClog("LoadAllSubGrp - " & ex.Message)
        End Try
    End Sub
    Private Sub LoadSubGrps()
        Try
            ' ToTable(True, ...) keeps only distinct combinations of the four columns. Rows
            ' already deleted from ProdCodesDt drop out, because a DataView shows only current
            ' rows by default.
            Dim oData As DataTable = (New DataView(ProdCodesDt) With {.RowFilter = "Product = '" & [Field](_MainProdDetails, "^", 1) & "'"}).ToTable(True, "SubProduct",
                                                                                                   "SubProdCode",
                                                                                                   "OtherProds",
                                                                                                   "ProdCode")
            flxGridSrc.DataSource = oData

            flxGridSrc.Cols(0).Visible = False
            flxGridSrc.Cols("SubProduct").Caption = "Sub Product"
            flxGridSrc.Cols("SubProdCode").Visible = False
            flxGridSrc.Cols("OtherProds").Visible = False
            flxGridSrc.Cols("ProdCode").Visible = False

            flxGridSrc.ExtendLastCol = True
        Catch ex As Exception
            WriteAClog("LoadSubGrps - " & ex.Message)
        End Try
    End Sub
    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

    Private Sub frmUserSubGrpsNew_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        Me.Dispose()
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        AddExistingSubGrp()
    End Sub
    Private Sub AddExistingSubGrp()
        Try
            Dim prodRow As DataRow

            ' Finds the placeholder row, if any, for this product code. It is removed because the
            ' product is about to get a real sub group.
            prodRow = ProdCodesDt.Select("ProdCode = '" & [Field](_MainProdDetails, "^", 2) & "' and Status = 'New' and SubProdCode = ''").FirstOrDefault

            If prodRow IsNot Nothing Then
                prodRow.Delete()
            End If

            ' Copies the row currently selected in the available list. The lookups by name work
            ' because the grid columns keep the names from LoadAllSubGrp.
            Dim rw1 As C1.Win.C1FlexGrid.Row = flxGridSubGrpLst.Rows(flxGridSubGrpLst.Row)
            Dim rw2 = ProdCodesDt.NewRow()

            rw2("Product") = rw1("Product")
            rw2("ProdCode") = rw1("ProdCode")
            rw2("SubProduct") = rw1("Sub Product")
            rw2("SubProdCode") = rw1("SubProdCode")
            rw2("OtherProds") = ""
            rw2("Status") = "New"

            ProdCodesDt.Rows.Add(rw2)

            ' Both grids are reloaded, so the added sub group moves out of the available list and
            ' into the current list.
            LoadSubGrps()
            LoadAllSubGrp()

        Catch ex As Exception
            WriteAClog("AddExistingSubGrp - " & ex.Message)
        End Try
    End Sub
    Private Sub btnRemove_Click(sender As System.Object, e As System.EventArgs) Handles btnRemove.Click
        RemoveSubGrp()
    End Sub
    Private Sub RemoveSubGrp()
        Try
            Dim grdsrc As DataTable = flxGridSrc.DataSource

            If grdsrc.Rows.Count > 0 Then
                ' An empty SubProdCode on the first row means the list holds only the placeholder
                ' row, so there is nothing to remove.
                If grdsrc.Rows(0)("SubProdCode").ToString <> String.Empty Then
                    Dim rw1 As C1.Win.C1FlexGrid.Row = flxGridSrc.Rows(flxGridSrc.Row)
                    Dim rwInp As DataRow

                    ' Looks up the selected sub group in ProdCodesDt by product code and sub group
                    ' code. A row added since the last AcceptChanges is removed outright by
                    ' Delete; any other row is only marked Deleted.
                    rwInp = ProdCodesDt.Select("ProdCode = '" & rw1("ProdCode") & "' and SubProdCode = '" & rw1("SubProdCode") & "'").FirstOrDefault

                    If rwInp IsNot Nothing Then
                        rwInp.Delete()
                    End If

                    ' grdsrc is still the table from before the delete, so a count of 1 means the
                    ' last sub group has just gone. A placeholder is added so the product stays in
                    ' ProdCodesDt.
                    If grdsrc.Rows.Count = 1 Then
                        AddNewProduct()
                    End If

                    LoadSubGrps()
                    LoadAllSubGrp()
                End If
            End If

        Catch ex As Exception
            WriteAClog("RemoveSubGrp - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the placeholder row that stands for a product with no sub groups: product name and
    ''' code filled, sub group fields empty.
    ''' </summary>
    Private Sub AddNewProduct()
        Try
            Dim row2 As DataRow

            row2 = ProdCodesDt.NewRow()
            row2("Product") = [Field](_MainProdDetails, "^", 1)
            row2("ProdCode") = [Field](_MainProdDetails, "^", 2)
            row2("SubProduct") = ""
            row2("SubProdCode") = ""
            row2("OtherProds") = ""
            row2("Status") = "New"

            ProdCodesDt.Rows.Add(row2)

        Catch ex As Exception
            WriteAClog("AddNewProduct - " & ex.Message)
        End Try
    End Sub
    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        AddCustomSubGrp()
    End Sub
    Private Sub AddCustomSubGrp()
        Try
            Dim prompt As String = "Please enter a sub group name"
            Dim title As String = "Sub Group"
            Dim defaultValue As String = ""
            Dim sGrpName = InputBox(prompt, title, defaultValue)
            Dim subidx As Integer = 0
            Dim subidx1 As Integer = 0
            Dim row2 As DataRow

            If sGrpName <> "" Then
                ' Checks for a duplicate by name within this product code before anything is
                ' changed.
                row2 = ProdCodesDt.Select("ProdCode = '" & [Field](_MainProdDetails, "^", 2) & "' and SubProduct = '" & Replace(sGrpName, "'", "''") & "'").FirstOrDefault

                If row2 Is Nothing Then
                    row2 = ProdCodesDt.Select("ProdCode = '" & [Field](_MainProdDetails, "^", 2) & "' and Status = 'New' and SubProdCode = ''").FirstOrDefault

                    If row2 IsNot Nothing Then
                        row2.Delete()
                    End If

                    ' Collects the distinct sub group codes across every row with this product
                    ' name, to find the next free number.
                    Dim oData As DataTable = (New DataView(ProdCodesDt) With {.RowFilter = "Product='" & [Field](_MainProdDetails, "^", 1) & "'"}).ToTable(True, "SubProdCode")

                    For Each dr As DataRow In oData.Rows
                        ' Codes that are not numeric, such as the placeholder's empty code, are
                        ' skipped. For example, codes "01", "03" and "" give a highest value of 3.
                        If Integer.TryParse(dr("SubProdCode"), subidx1) Then
                            If subidx1 > subidx Then
                                subidx = subidx1
                            End If
                        End If
                    Next

                    ' Following that example, the new code is 4, stored as "04". With no numeric
                    ' codes, the first code is "01". D2 sets only a minimum width, so a code after
                    ' 99 is "100".
                    subidx += 1

                    row2 = ProdCodesDt.NewRow()
                    row2("Product") = [Field](_MainProdDetails, "^", 1)
                    row2("ProdCode") = [Field](_MainProdDetails, "^", 2)
                    row2("SubProduct") = sGrpName
                    row2("SubProdCode") = subidx.ToString("D2")
                    row2("OtherProds") = ""
                    row2("Status") = "New"

                    ProdCodesDt.Rows.Add(row2)

                    ' Only the current list is reloaded here, since a custom name does not come
                    ' from AllSG.
                    LoadSubGrps()


                Else
                    MsgBox("This sub product name already exists.", MsgBoxStyle.Information)
                End If
            Else
                MsgBox("Please enter a valid sub product.", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            WriteAClog("AddCustomSubGrp - " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
