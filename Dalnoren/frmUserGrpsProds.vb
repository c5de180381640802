' Lets the user pick a sub-product group, list the distinct products that AllPrg holds under it,
' and move products into or out of the ProdList table shown in flxSource. Loading prepares the
' grids and working tables, fills the sub-group combo, then builds the product list, which is
' rebuilt after every selection change, add and remove. Each add or remove also updates the
' matching row in ProdItemsDt and a per-group tally of item codes in OtherProdItemsDt, so all
' three tables must be assigned before the form loads. Row 0 of each grid is hidden, so grid row
' numbers are reduced by one to reach table rows.
Option Compare Text

Namespace Dalnoren
Public Class frmUserGrpsProds

#Region "Dim"
  ''' <summary>
  ''' Distinct sub-products gathered from ProdCodesDt; a sorted copy becomes the source of
  ''' cmbSubGrps.
  ''' </summary>
  Private SubProdDt As DataTable
  ''' <summary>
  ''' Emptied and refilled by every LoadProducts call, and always starts with an "(All)" row whose
  ''' SubProdCode is empty.
  ''' </summary>
  Private ProdDt As DataTable

  Dim List As Xml.XmlNodeList

#End Region

#Region "Properties"
  ''' <summary>
  ''' Bound to flxSource. Its first row supplies the Product Group and SubProdCode for every added
  ''' row, so it must keep at least one row; AddBlankRow puts in a placeholder when the last real
  ''' row is removed.
  ''' </summary>
  Public Property ProdList As DataTable
  Public Property ProdItemsDt As DataTable 'Selected Prod items
  Public Property OtherProdItemsDt As DataTable 'Unselected Prod Items in Stores.
#End Region

#Region "Form Load"
  ''' <summary>
  ''' Order matters: SetupGridSrc creates the tables the other two fill, and LoadProducts reads
  ''' cmbSubGrps.SelectedValue, which LoadAllSubGrp binds.
  ''' </summary>
  Private Sub frmUserGrpsProds_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    SetupGridSrc()
    LoadAllSubGrp()
    LoadProducts()
  End Sub

  Private Sub frmUserGrpsProds_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    Dispose()
  End Sub

  Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdQuit.Click
    Dispose()
  End Sub

  Private Sub SetupGridSrc()

    flxSource.DataSource = ProdList
    With flxSource
      .Cols(0).Visible = False
      .Cols("Product Group").Visible = False
      .Cols("SubProdCode").Visible = False
      ' The hidden row 0 is why the button handlers subtract one from the grid's Row to index the
      ' table.
      .Rows(0).Visible = False
      .ExtendLastCol = True
    End With

    SubProdDt = New DataTable
    With SubProdDt
      .Columns.Add(New DataColumn("SubProd"))
      .Columns.Add(New DataColumn("SubProdCode"))
    End With

    ProdDt = New DataTable
    With ProdDt
      .Columns.Add(New DataColumn("Product"))
      .Columns.Add(New DataColumn("SubProdCode"))
    End With

  End Sub

  Private Sub LoadAllSubGrp()
    'Get the Product Group sub products and load them into a combobox.
    Dim drNew As DataRow
    Dim dv As DataView

    For Each dr As DataRow In ProdCodesDt.Rows
      ' ComboBox2 serves as the list of sub-products already seen, so each sub-product is taken
      ' once, and only when its ProdCode is not numeric.
      If InList(ComboBox2, dr.Item("SubProduct"), False) = False AndAlso Not IsNumeric(dr.Item("ProdCode")) Then
        drNew = SubProdDt.NewRow
        drNew.Item("SubProd") = dr.Item("SubProduct")
        drNew.Item("SubProdCode") = dr.Item("SubProdCode")
        ComboBox2.Items.Add(dr.Item("SubProduct"))
        SubProdDt.Rows.Add(drNew)
      End If
    Next
    dv = New DataView(SubProdDt)
    dv.Sort = "SubProd asc"

    ' ToTable makes a sorted copy, so the combo lists sub-groups alphabetically.
    cmbSubGrps.DataSource = dv.ToTable
    cmbSubGrps.ValueMember = "SubProdCode"
    cmbSubGrps.DisplayMember = "SubProd"
  End Sub

  Private Sub LoadProducts()

    Dim ndx As Int32
    Dim SubProdCode As String = cmbSubGrps.SelectedValue
    Dim drx As DataRow
    Dim SrcDt As DataTable = flxSource.DataSource

    flxProdItems.DataSource = Nothing
    ProdDt.Rows.Clear()

    drx = ProdDt.NewRow
    drx("Product") = "(All)"
    drx("SubProdCode") = ""
    ProdDt.Rows.Add(drx)

    ' Searches column 2 of AllPrg for the selected sub-product code from index 0; a negative
    ' result means no match and leaves only the "(All)" row.
    ndx = AllPrg.Find(0, 2, SubProdCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
    If ndx >= 0 Then
      Do While ndx >= 0

        ' One product name can sit on several AllPrg rows, so this lookup keeps each name once;
        ' quotes are doubled to keep the filter expression valid.
        drx = ProdDt.Select("[Product] = '" & Replace(AllPrg(ndx, 0) & "", "'", "''") & "'").FirstOrDefault
        If (drx Is Nothing) Then

          drx = ProdDt.NewRow
          drx("Product") = AllPrg(ndx, 0)
          drx("SubProdCode") = AllPrg(ndx, 2)
          ProdDt.Rows.Add(drx)
        End If

        ndx = ndx + 1
        ' Stops the search from starting past the last row; otherwise the next Find resumes just
        ' after the previous match.
        If ndx <= AllPrg.UpperBound(1) Then
          ndx = AllPrg.Find(ndx, 2, SubProdCode, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
        Else
          ndx = -1
        End If
      Loop
    End If

    Dim dv As DataView = New DataView(ProdDt)
    dv.Sort = "Product ASC"
    flxProdItems.DataSource = dv.ToTable
    flxProdItems.Rows(0).Visible = False
    flxProdItems.Cols(0).Visible = False
    flxProdItems.Cols("SubProdCode").Visible = False
    flxProdItems.ExtendLastCol = True
  End Sub

  Private Sub cmbSubGrps_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSubGrps.Click
  End Sub

  Private Sub cmbSubGrps_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSubGrps.SelectedIndexChanged
    ' While the combo is being bound, SelectedValue can still be a DataRowView rather than a code,
    ' and that case is skipped.
    If cmbSubGrps.SelectedValue.ToString.Contains("DataRowView") = False Then
      LoadProducts()
    End If
  End Sub

  Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
    Dim row As Int32
    Try

      row = flxProdItems.Row - 1
      Dim ItemsDt As DataTable = flxProdItems.DataSource
      Dim SourceDt As DataTable = flxSource.DataSource
      Dim dr As DataRow 'SubProds Row
      Dim drx As DataRow 'Product Items Table to be added row.
      Dim dri As DataRow
      ' Group and code come from the first source row, which is why that table must never be
      ' empty.
      Dim pgrp As String = SourceDt.Rows(0)("Product Group")
      Dim spc As String = SourceDt.Rows(0)("SubProdCode")
      If row >= 0 Then
        dr = ItemsDt.Rows(row)
        Dim ndx As Int32
        ' Choosing "(All)" adds every listed product rather than just the selected one.
        If dr("Product") = "(All)" Then

          For Each drItem As DataRow In ItemsDt.Rows
            If Not drItem("Product") = "(All)" Then
              drx = SourceDt.NewRow
              drx("Product Group") = pgrp
              drx("Product Item") = drItem("Product")
              drx("SubProdCode") = spc
              SourceDt.Rows.Add(drx)
              ProdItemsDt.ImportRow(drx)
              ndx = AllPrg.Find(0, 0, drItem("Product"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
              Do While ndx >= 0
                ' One tally row exists per Product Group and SubProd pair, holding the item codes
                ' of all added products for that pair.
                dri = OtherProdItemsDt.Select("Prod = '" & Replace(pgrp, "'", "''") & "' and SubProd = '" & Replace(spc, "'", "''") & "'").FirstOrDefault
                If (dri Is Nothing) Then
                  dri = OtherProdItemsDt.NewRow
                  ' First code for a pair, e.g. code A1, gives ProdItemCode "A1^" and
                  ' ProdItemCount "A1=1^".
                  dri("ProdItemCode") = AllPrg(ndx, 1) & "^"
                  dri("SubProd") = spc
                  dri("Prod") = pgrp
                  dri("ProdItemCount") = AllPrg(ndx, 1) & "=" & 1 & "^"
                  dri("FirstSubProdCode") = cmbSubGrps.SelectedValue
                  OtherProdItemsDt.Rows.Add(dri)
                ElseIf Not ("^" & dri("ProdItemCode").ToString).Contains("^" & AllPrg(ndx, 1) & "^") Then
                  dri("ProdItemCode") = dri("ProdItemCode") & AllPrg(ndx, 1) & "^"
                  dri("ProdItemCount") = dri("ProdItemCount") & AllPrg(ndx, 1) & "=" & 1 & "^"
                Else
                  Dim str As String() = dri("ProdItemCount").ToString.Split("^")
                  For Each s As String In str
                    If s.StartsWith(AllPrg(ndx, 1) & "=") Then
                      ' A code already present has its count raised instead, so "A1=1^B2=1^"
                      ' becomes "A1=2^B2=1^"; the added leading "^" is removed again by
                      ' Substring(1).
                      dri("ProdItemCount") = ("^" & dri("ProdItemCount").ToString).Replace("^" & s & "^", "^" & field(s, "=", 1) & "=" & (CDbl(field(s, "=", 2)) + 1).ToString & "^").Substring(1)
                      Exit For
                    End If
                  Next
                End If
                ' Moves to the next AllPrg row with the same product name, so each such row adds
                ' its column 1 code to the tally.
                ndx = AllPrg.Find(ndx + 1, 0, drItem("Product"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
              Loop
            End If
          Next
        Else
          ' A single product follows the same steps as each item of the "(All)" branch.
          drx = SourceDt.NewRow
          drx("Product Group") = pgrp
          drx("Product Item") = dr("Product")
          drx("SubProdCode") = spc
          SourceDt.Rows.Add(drx)
          ProdItemsDt.ImportRow(drx)
          ndx = AllPrg.Find(0, 0, dr("Product"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
          Do While ndx >= 0
            dri = OtherProdItemsDt.Select("Prod = '" & Replace(pgrp, "'", "''") & "' and SubProd = '" & Replace(spc, "'", "''") & "'").FirstOrDefault
            If (dri Is Nothing) Then
              dri = OtherProdItemsDt.NewRow
              dri("ProdItemCode") = AllPrg(ndx, 1) & "^"
              dri("SubProd") = spc
              dri("Prod") = pgrp
              dri("ProdItemCount") = AllPrg(ndx, 1) & "=" & 1 & "^"
              dri("FirstSubProdCode") = cmbSubGrps.SelectedValue
              OtherProdItemsDt.Rows.Add(dri)
            ElseIf Not ("^" & dri("ProdItemCode").ToString).Contains("^" & AllPrg(ndx, 1) & "^") Then
              dri("ProdItemCode") = dri("ProdItemCode") & AllPrg(ndx, 1) & "^"
              dri("ProdItemCount") = dri("ProdItemCount") & AllPrg(ndx, 1) & "=" & 1 & "^"
            Else
              Dim str As String() = dri("ProdItemCount").ToString.Split("^")
              For Each s As String In str
                If s.StartsWith(AllPrg(ndx, 1) & "=") Then

                  dri("ProdItemCount") = ("^" & dri("ProdItemCount").ToString).Replace("^" & s & "^", "^" & field(s, "=", 1) & "=" & (CDbl(field(s, "=", 2)) + 1).ToString & "^").Substring(1)

                  Exit For
                End If
              Next
            End If

            ndx = AllPrg.Find(ndx + 1, 0, dr("Product"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
          Loop

        End If

      End If

      ' The placeholder row is dropped once real rows exist, the product list is rebuilt, and the
      ' previous selection position is restored.
      ClearBlankRows()
      LoadProducts()
      flxProdItems.Row = row + 1
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub
  Private Sub ClearBlankRows()
    Dim SourceDt As DataTable = flxSource.DataSource
    ' With only one row left, even a blank one stays, so group and code can still be read.
    If SourceDt.Rows.Count > 1 Then
      For Each dr As DataRow In SourceDt.Select("[Product Item] = ''")
        SourceDt.Rows.Remove(dr)
      Next
    End If
  End Sub
  Private Sub AddBlankRow()
    Dim SourceDt As DataTable = flxSource.DataSource
    ' Runs before the selected row is removed, so when that row is the last one the placeholder
    ' copies its group and code.
    If SourceDt.Rows.Count = 1 Then
      Dim dr As DataRow
      dr = SourceDt.NewRow
      dr("Product Item") = ""
      dr("SubProdCode") = SourceDt.Rows(0)("SubProdCode")
      dr("Product Group") = SourceDt.Rows(0)("Product Group")
      SourceDt.Rows.Add(dr)
    End If
  End Sub
  Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemove.Click
    Dim row As Int32 = flxSource.Row - 1
    Dim SourceDt As DataTable = flxSource.DataSource
    Dim dra As DataRow
    Dim drx As DataRow
    Dim dry As DataRow
    Dim ndx As Int32
    If row >= 0 Then
      dra = SourceDt.Rows(row)
      ' drx is the tally row for this group and sub-product, and dry is the matching row in
      ' ProdItemsDt.
      drx = OtherProdItemsDt.Select("SubProd = '" & Replace(dra("SubProdCode") & "", "'", "''") & "' and Prod = '" & Replace(dra("Product Group") & "", "'", "''") & "'").FirstOrDefault
      dry = ProdItemsDt.Select("SubProdCode = '" & Replace(dra("SubProdCode") & "", "'", "''") & "' and [Product Item] = '" & Replace(dra("Product Item") & "", "'", "''") & "'").FirstOrDefault
      ndx = AllPrg.Find(0, 0, dra("Product Item"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

      If ndx >= 0 Then
        Do While ndx >= 0
        If Not drx Is Nothing Then

          Dim str As String() = drx("ProdItemCount").ToString.Split("^")
          ' Splitting a tally such as "A1=1^" gives two parts, the second empty; a single part
          ' means an empty tally with nothing to adjust.
          If str.Count > 1 Then
            For Each s As String In str
              If s.StartsWith(AllPrg(ndx, 1) & "=") Then

                ' A count of 1 removes the code from both strings, e.g. "A1=1^B2=1^" becomes
                ' "B2=1^" and "A1^B2^" becomes "B2^"; larger counts drop by one.
                If field(s, "=", 2) = "1" Then
                  'need to remove from Prodcode and Prod Item Count string
                  drx("ProdItemCount") = ("^" & drx("ProdItemCount").ToString).Replace("^" & s & "^", "^").Substring(1)
                  drx("ProdItemCode") = ("^" & drx("ProdItemCode").ToString).Replace("^" & AllPrg(ndx, 1).ToString & "^", "^").Substring(1)
                Else
                  'Need to decrement count string
                  drx("ProdItemCount") = ("^" & drx("ProdItemCount").ToString).Replace("^" & s & "^", "^" & field(s, "=", 1) & "=" & (CDbl(field(s, "=", 2)) - 1).ToString & "^").Substring(1)
                End If
              End If

            Next

          End If

        End If
        ndx = AllPrg.Find(ndx + 1, 0, dra("Product Item"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
        Loop

      Else
        ' A product with no AllPrg rows removes the whole tally row for its pair.
        If Not drx Is Nothing Then OtherProdItemsDt.Rows.Remove(drx)

      End If
      AddBlankRow()

      SourceDt.Rows.Remove(dra)
      If Not dry Is Nothing Then
        ProdItemsDt.Rows.Remove(dry)  'SubProd removed from products table.
      End If
    End If
    ' The product list is rebuilt even when no source row was selected.
    LoadProducts()
  End Sub

#End Region

End Class
End Namespace
