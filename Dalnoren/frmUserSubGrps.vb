' Lets the user manage the sub groups of one product group, kept in four parallel tables:
' SubProdDt, FrmUserDt, ProdCodesDt and the ProdGrps table. flxGridSrc shows the group's current
' sub groups, and flxGridSubGrpLst shows a sorted, de-duplicated list built from AllSG. Adding,
' creating and removing each write matching rows into every table. A placeholder row with an empty
' SubProdCode keeps a product group present when it has no sub groups, and ClearBlankRows drops it
' once a real one exists. Option Compare Text makes the string tests against "" ignore case.
Option Compare Text
Namespace Dalnoren
Public Class frmUserSubGrps
    Private _subProdDt, _frmUserDt As DataTable
    Public Property SubProdDt As DataTable
        Set(value As DataTable)
            _subProdDt = value
        End Set
        Get
            Return _subProdDt
        End Get
    End Property
    Public Property FrmUserDt As DataTable
        Set(value As DataTable)
            _frmUserDt = value
        End Set
        Get
            Return _frmUserDt
        End Get
    End Property
    Private Sub frmUserSubGrps_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetupGridSrc()
        LoadAllSubGrp()
    End Sub
    ''' <summary>
    ''' Row 0 and column 0 of the grid are hidden fixed parts, so grid row n shows table row n - 1,
    ''' which the click handlers rely on.
    ''' </summary>
    Private Sub SetupGridSrc()
        flxGridSrc.DataSource = SubProdDt
        flxGridSrc.Cols(0).Visible = False
        flxGridSrc.Cols("Product Group").Visible = False
        flxGridSrc.Cols("SubProdCode").Visible = False
        flxGridSrc.Rows(0).Visible = False


        flxGridSrc.ExtendLastCol = True
    End Sub
    Private Sub LoadAllSubGrp()
        Dim allSGsdt As DataTable = SubProdDt.Clone
        Dim allSGsRow As DataRow
        ' Takes the product group from the first row, so SubProdDt must never be empty;
        ' AddBlankRow keeps a placeholder row there for this reason.
        Dim Prod As String = SubProdDt.Rows(0)("Product Group")
        For i2 = 0 To AllSG.UpperBound(1) - 1
            ' Searches the table being built, so a repeated sub group name is added only once and
            ' its first code is kept.
            allSGsRow = allSGsdt.Select("[Sub Group] = '" & Trim(AllSG(i2, 0)) & "'").FirstOrDefault
            If allSGsRow Is Nothing Then
                allSGsRow = allSGsdt.NewRow
                allSGsRow("Sub Group") = Trim(AllSG(i2, 0))
                allSGsRow("Product Group") = Prod
                allSGsRow("SubProdCode") = Trim(AllSG(i2, 1))
                allSGsdt.Rows.Add(allSGsRow)
            End If
        Next
        Dim dv1 As New DataView(allSGsdt)
        dv1.Sort = "[Sub Group] ASC"
        ' ToTable gives the grid a sorted copy, so the rows read back in btnAdd follow the sorted
        ' grid order.
        flxGridSubGrpLst.DataSource = dv1.ToTable
        flxGridSubGrpLst.Cols(0).Visible = False
        flxGridSubGrpLst.Cols("Product Group").Visible = False
        flxGridSubGrpLst.Cols("SubProdCode").Visible = False
        flxGridSubGrpLst.Rows(0).Visible = False
        flxGridSubGrpLst.ExtendLastCol = True
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Dispose()
    End Sub


    Private Sub frmUserSubGrps_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' Row 0 is the header, so nothing happens unless a data row is selected.
        If flxGridSubGrpLst.Row > 0 Then
            Dim dt As DataTable = flxGridSubGrpLst.DataSource
            Dim subProdRow, frmUsrRow, ProdCodeRow, prdRow As DataRow
            subProdRow = SubProdDt.NewRow
            frmUsrRow = FrmUserDt.NewRow
            ProdCodeRow = ProdCodesDt.NewRow
            prdRow = ProdGrps.Tables("ProdGrps").NewRow
            Dim tempRow As DataRow = dt.Rows(flxGridSubGrpLst.Row - 1)
            ' Finds this product's ProdCodesDt row to supply the ProdCode written into the new
            ' ProdCodesDt and ProdGrps rows.
            Dim tempProdCodeRow As DataRow = ProdCodesDt.Select("Product ='" & SubProdDt.Rows(0)("Product Group") & "'").FirstOrDefault
            Dim dispRow As Integer = flxGridSubGrpLst.Row
            subProdRow.ItemArray = tempRow.ItemArray
            subProdRow("Product Group") = SubProdDt.Rows(0)("Product Group")
            frmUsrRow.ItemArray = tempRow.ItemArray
            frmUsrRow("Product Group") = SubProdDt.Rows(0)("Product Group")
            ProdCodeRow("Product") = tempProdCodeRow("Product")
            ProdCodeRow("ProdCode") = tempProdCodeRow("ProdCode")
            ProdCodeRow("SubProduct") = tempRow("Sub Group")
            ProdCodeRow("SubProdCode") = tempRow("SubProdCode")
            prdRow("PrdGrp") = tempProdCodeRow("Product")
            prdRow("Other") = ""
            prdRow("PrdSGrp") = tempRow("Sub Group")
            prdRow("SProdCode") = tempRow("SubProdCode")
            ProdGrps.Tables("ProdGrps").Rows.Add(prdRow)
            ProdCodesDt.Rows.Add(ProdCodeRow)
            FrmUserDt.Rows.Add(frmUsrRow)
            SubProdDt.Rows.Add(subProdRow)
            ' Now that a real sub group exists, the product's placeholder rows can go.
            ClearBlankRows(tempProdCodeRow("ProdCode"), tempProdCodeRow("Product"))
            LoadAllSubGrp()
            ' LoadAllSubGrp rebinds the list, so the selection is put back on the same row number.
            flxGridSubGrpLst.Row = dispRow
        End If
    End Sub
    ''' <summary>
    ''' Deletes placeholder rows (empty SubProdCode): every such row in the source grid's table,
    ''' those for Product in FrmUserDt, and those for ProdCode in ProdCodesDt.
    ''' </summary>
    Private Sub ClearBlankRows(ByVal ProdCode As String, Optional ByVal Product As String = "")
        Dim dt As DataTable = flxGridSrc.DataSource
        Dim dr() As DataRow = dt.Select("[SubProdCode] = ''")
        For Each ro As DataRow In dr
            dt.Rows.Remove(ro)
        Next

        Dim dr2() As DataRow = FrmUserDt.Select("[Product Group] = '" + Product + "' and SubProdCode = ''")
        For Each ro As DataRow In dr2
            FrmUserDt.Rows.Remove(ro)
        Next
        Dim dr3() As DataRow = ProdCodesDt.Select("[SubProdCode] = '' and ProdCode = '" + ProdCode + "'")
        For Each ro As DataRow In dr3
            ProdCodesDt.Rows.Remove(ro)
        Next

    End Sub
    ''' <summary>
    ''' Called before a sub group is removed, so a count of 1 means the row about to go is the last
    ''' one. A blank row with the same product group is then added, which keeps the row
    ''' LoadAllSubGrp reads at index 0.
    ''' </summary>
    Private Sub AddBlankRow(ByVal Prod As String, ByVal SubProd As String)

        Dim dt As DataTable = flxGridSrc.DataSource
        Dim dr() As DataRow = ProdCodesDt.Select("[SubProdCode] = '" + SubProd + "' and ProdCode = '" + Prod + "'")
        Dim ro As DataRow

        If dt.Rows.Count = 1 Then
            ro = dt.NewRow
            ro("Sub Group") = ""
            ro("SubProdCode") = ""
            ro("Product Group") = dt.Rows(0)("Product Group")
            dt.Rows.Add(ro)
        End If
        ' Adds a blank ProdCodesDt row only when exactly one row matches both filters.
        If dr.Count = 1 Then
            ro = ProdCodesDt.NewRow
            ro("Product") = dr(0)("Product")
            ro("ProdCode") = dr(0)("ProdCode")
            ro("PSubroduct") = ""
            ro("SubProdCode") = ""
            ProdCodesDt.Rows.Add(ro)
        End If

    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click

        Dim msg As String = "Please enter a sub group name"
        Dim Title As String = "Sub Group"
        Dim defaultValue As String = ""

        Dim stp As Integer = -1
        Dim stn As Integer = -1
        Dim userInput As String

        ' Display message, title, and default value.
        userInput = InputBox(msg, Title, defaultValue, stp, stn)

        ' InputBox returns "" when cancelled or left empty, and either case shows the message
        ' below.
        If userInput <> "" Then
            Dim dt As DataTable = flxGridSrc.DataSource
            Dim subProdRow, frmUsrRow, ProdCodeRow As DataRow
            subProdRow = dt.NewRow
            SubProdDt.NewRow()
            FrmUserDt.NewRow()
            ProdGrps.Tables("ProdGrps").NewRow()
            frmUsrRow = FrmUserDt.NewRow
            Dim Prod As String = flxGridSrc.Rows(flxGridSrc.Row)("Product Group")
            Dim dvSub As New DataView(dt)
            Dim Prodid As Integer = 0
            ' Needs a ProdCodesDt row for the product; FirstOrDefault returns Nothing otherwise,
            ' and .Item would then throw.
            Dim tempText As String = ProdCodesDt.Select("Product ='" + Prod + "'").FirstOrDefault.Item("ProdCode")
            ' Prodid ends as the last numeric SubProdCode in row order, and the non-numeric blank
            ' code is skipped. Example: codes "", "01", "02" give 2, so the new code is "03". With
            ' no numeric codes the new code is "01".
            For Each row As DataRow In dvSub.ToTable(False, "SubProdCode").Rows
                If IsNumeric(row(0)) Then
                    Prodid = Integer.Parse(row(0))
                End If

            Next
            Prodid = Prodid + 1
            subProdRow("Sub Group") = userInput
            subProdRow("Product Group") = Prod
            ' D2 pads to two digits, so 3 becomes "03" while 100 stays "100".
            subProdRow("SubProdCode") = Prodid.ToString("D2")

            ' ItemArray copies by position, so FrmUserDt must have the same column order as the
            ' grid table.
            frmUsrRow.ItemArray = subProdRow.ItemArray

            FrmUserDt.Rows.Add(frmUsrRow)
            dt.Rows.Add(subProdRow)

            ProdCodeRow = ProdCodesDt.NewRow
            ProdCodeRow("Product") = Prod
            ProdCodeRow("ProdCode") = tempText
            ProdCodeRow("SubProduct") = userInput
            ProdCodeRow("SubProdCode") = Prodid.ToString("D2")
            ProdCodesDt.Rows.Add(ProdCodeRow)
            ClearBlankRows(tempText, Prod)
        Else
            MsgBox("Please enter a valid product group.", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        ' Skips the header row and any row whose column 1 is blank, such as the placeholder.
        If flxGridSrc.Row > 0 And flxGridSrc.Rows(flxGridSrc.Row)(1) <> "" Then
            Dim dt As DataTable = flxGridSrc.DataSource
            Dim tempSgRow As DataRow = dt.Rows(flxGridSrc.Row - 1)
            Dim tsbRow As DataRow = FrmUserDt.Select("[Sub Group] = '" & tempSgRow("Sub Group") & "' and [Product Group] = '" & tempSgRow("Product Group") & "'").FirstOrDefault
            Dim tempPCrow As DataRow = ProdCodesDt.Select("SubProduct = '" & tempSgRow("Sub Group") & "' and Product = '" & tempSgRow("Product Group") & "'").FirstOrDefault
            Dim tempPGrow As DataRow = ProdGrps.Tables("ProdGrps").Select("PrdSGrp = '" & tempSgRow("Sub Group") & "' and PrdGrp = '" & tempSgRow("Product Group") & "'").FirstOrDefault

            Dim tempPGrdtSubProdRow As DataRow = ProdCodesDt.Select("SubProduct = '" & tempSgRow("Sub Group") & "' and Product = '" & tempSgRow("Product Group") & "'").FirstOrDefault
            ' Runs before any removal, so AddBlankRow still counts the row being removed.
            AddBlankRow(tempSgRow("Product Group"), tempSgRow("Sub Group"))
            FrmUserDt.Rows.Remove(tsbRow)
            ' IndexOf returns -1 when the lookup found nothing, which skips the update.
            If ProdCodesDt.Rows.IndexOf(tempPGrdtSubProdRow) >= 0 Then
                ' If the product has other ProdCodesDt rows, this one is deleted. If it is the
                ' only one, its sub-product fields are blanked instead so the product keeps a row.
                If ProdCodesDt.Select("Product = '" & tempSgRow("Product Group") & "'").Count > 1 Then
                    ProdCodesDt.Rows.Remove(tempPGrdtSubProdRow)

                Else
                    tempPGrdtSubProdRow("SubProduct") = ""
                    tempPGrdtSubProdRow("SubProdCode") = ""

                End If

            End If
            If ProdGrps.Tables("ProdGrps").Rows.IndexOf(tempPGrow) >= 0 Then ProdGrps.Tables("ProdGrps").Rows.Remove(tempPGrow)
            ' Removes by grid position (grid row minus one), the same row read into tempSgRow.
            dt.Rows.RemoveAt(flxGridSrc.Row - 1)
            LoadAllSubGrp()
        End If
    End Sub

End Class
End Namespace
