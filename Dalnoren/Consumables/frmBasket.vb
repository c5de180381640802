' Shows the shared "Basket" table from ConsumableTables in a grid. Clicking a Qty cell is the only
' way to edit a quantity. Each edit or removal recomputes the line totals and the grand total
' label. Include passes every line to ACLink.APPassPart as "prefix+part~qty", clears the basket
' and closes the window. PrevQty is captured when an edit begins so that UpdateTotal can put back
' a quantity that is rejected.
Imports System.Text
Imports System.Collections.Generic
Namespace Dalnoren.Consumables
Public Class frmBasket
    ''' <summary>
    ''' Set by dgvBasket_CellBeginEdit and read by UpdateTotal to restore the quantity when the
    ''' entered value is 0 or less.
    ''' </summary>
    Dim PrevQty As Integer = 0

    Private Sub frmBasket_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' When ApartLink is False the Include button is hidden, and the F1 key in
        ' frmBasket_KeyDown checks the same flag.
        If Not ApartLink Then
            cmdInclude.Visible = False
        End If

        SetupBasket()
    End Sub

    Private Sub SetupBasket()
        Try

            ' The grid is bound straight to the shared table, so RemoveItem and UpdateGrandtotal
            ' change the same rows the grid shows.
            dgvBasket.DataSource = ConsumableTables.Tables("Basket")
            dgvBasket.RowHeadersVisible = False

            dgvBasket.AutoResizeColumns()
            dgvBasket.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            dgvBasket.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            dgvBasket.Columns("ProdDesc").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            dgvBasket.Columns("ProdDesc").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgvBasket.Columns("ProdDesc").Width = 300
            dgvBasket.Columns("ProdDesc").HeaderText = "Description"
            dgvBasket.Columns("Part Number").HeaderText = "Part No."
            dgvBasket.Columns("Picture").HeaderText = ""

            dgvBasket.Columns("Qty").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            dgvBasket.Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvBasket.Columns("Qty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgvBasket.Columns("Total").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            dgvBasket.Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgvBasket.Columns("Total").DefaultCellStyle.Format = "0.00#"
            dgvBasket.Columns("Total").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgvBasket.GridColor = Color.LightGray
            dgvBasket.AllowUserToAddRows = False
            dgvBasket.AllowUserToDeleteRows = False
            ' With EditProgrammatically, a cell only enters edit mode through the BeginEdit call
            ' in EditQty, so clicking makes only Qty cells editable.
            dgvBasket.EditMode = DataGridViewEditMode.EditProgrammatically
            dgvBasket.BackgroundColor = Color.White
            dgvBasket.Columns("Price").Visible = True
            dgvBasket.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            ' The label is reset before UpdateGrandtotal recomputes it from the table rows, so it
            ' still reads 0.00 if that method logs an error.
            lblSub2.Text = "0.00"
            UpdateGrandtotal()

        Catch excep As Exception
            WriteAClog("SetupBasket - " & excep.Message)
        End Try
    End Sub

    Private Sub cmdQuit_Click(sender As System.Object, e As System.EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

    Private Sub frmBasket_Closed(sender As Object, e As System.EventArgs) Handles MyBase.Closed
        Me.Dispose()
    End Sub

    Private Sub dgvBasket_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBasket.CellClick
        If dgvBasket.Columns("Qty").Index = e.ColumnIndex Then
            EditQty(e.RowIndex)
        End If
    End Sub

    Private Sub EditQty(ByVal RowIndex As Integer)
        Try
            dgvBasket.CurrentCell = dgvBasket(dgvBasket.Columns("Qty").Index, RowIndex)
            dgvBasket.BeginEdit(True)
        Catch excep As Exception
            WriteAClog("EditQty - " & excep.Message)
        End Try
    End Sub

    Private Sub cmdInclude_Click(sender As System.Object, e As System.EventArgs) Handles cmdInclude.Click
        APInclude()
    End Sub

    Private Sub APInclude()
        Dim Passed As New List(Of Data.DataRow)
        Try
            Dim ACQty As Integer
            Dim ACPartNo As String
            Dim sbPass As StringBuilder

            ' Committing a pending Qty edit here raises CellEndEdit first, so the table holds the
            ' latest quantities before the lines are read.
            dgvBasket.EndEdit()

            For Each dr As Data.DataRow In ConsumableTables.Tables("Basket").Rows
                ' For example, Prefix "AB", Part Number "123" and Qty 4 give the string "AB123~4".
                ACPartNo = CStr(dr.Item("Prefix") & dr.Item("Part Number"))
                ACQty = CInt(dr.Item("Qty"))

                sbPass = New StringBuilder
                sbPass.Append(ACPartNo)
                sbPass.Append("~")
                sbPass.Append(ACQty)

                ACLink.APPassPart(sbPass.ToString)
                ' A row is recorded only after APPassPart returns, so the catch block removes
                ' exactly the lines that were accepted.
                Passed.Add(dr)
            Next

            ' Reached only when every line was passed; if a pass throws, the lines already passed
            ' are taken out of the basket and the window stays open.
            ConsumableTables.Tables("Basket").Rows.Clear()
            Me.Close()
        Catch excep As Exception
            WriteAClog("APInclude - " & excep.Message)
            ' The loop walks the Passed list rather than the table's Rows, so removing rows here
            ' does not disturb the loop.
            For Each pr As Data.DataRow In Passed
                ConsumableTables.Tables("Basket").Rows.Remove(pr)
            Next
            UpdateGrandtotal()
            MsgBox("Not every part could be included. Parts already included have been removed from the basket.", MsgBoxStyle.Exclamation, "Consumables")
        End Try
    End Sub

    Private Sub dgvBasket_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBasket.CellEndEdit
        UpdateTotal(e.RowIndex)
        UpdateGrandtotal()
    End Sub

    Private Sub UpdateTotal(ByVal RowIndex As Integer)
        Try
            Dim Total As Double
            ' For example, Qty 3 and Price 2.499 give 7.497, which rounds to 7.5 and is shown as
            ' "7.50" by the column's "0.00#" format.
            Dim Qty As Integer = CInt(dgvBasket(dgvBasket.Columns("Qty").Index, RowIndex).Value)
            If Qty > 0 Then
                Dim Price As Double = CDbl(dgvBasket(dgvBasket.Columns("Price").Index, RowIndex).Value)
                Total = Math.Round(Qty * Price, 2)

                dgvBasket(dgvBasket.Columns("Total").Index, RowIndex).Value = Total
            Else
                MsgBox("Quantity must be greater than 0.", MsgBoxStyle.Information, "Consumables")
                ' A quantity of 0 or less is replaced by the value captured at the start of the
                ' edit.
                dgvBasket(dgvBasket.Columns("Qty").Index, RowIndex).Value = PrevQty
            End If
        Catch excep As Exception
            WriteAClog("UpdateTotal - " & excep.Message)
        End Try
    End Sub

    Private Sub frmBasket_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' Like the Include button, F1 acts only when ApartLink is set.
            Case Keys.F1
                If ApartLink Then APInclude()
                Exit Sub
            Case Keys.F2
                ' F2 matches the Remove button, removing the selected rows and then refreshing the
                ' totals.
                RemoveItem()
                UpdateGrandtotal()
                Exit Sub
            Case Keys.Escape
                Me.Close()
                Exit Sub
        End Select
    End Sub

    Private Sub cmdRemove_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemove.Click
        RemoveItem()
        UpdateGrandtotal()
    End Sub

    Private Sub RemoveItem()
        Try
            ' Because of FullRowSelect, each selected grid row maps through its DataRowView to one
            ' row of the Basket table.
            For Each r As DataGridViewRow In dgvBasket.SelectedRows
                ConsumableTables.Tables("Basket").Rows.Remove(CType(r.DataBoundItem, DataRowView).Row)
            Next

        Catch excep As Exception
            WriteAClog("RemoveItem - " & excep.Message)
        End Try
    End Sub

    Private Sub dgvBasket_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvBasket.CellBeginEdit
        ' This runs before the user changes the cell, so it stores the quantity that was there
        ' before the edit.
        PrevQty = CInt(dgvBasket(dgvBasket.Columns("Qty").Index, e.RowIndex).Value)
    End Sub

    Private Sub UpdateGrandtotal()
        Dim GrandTotal As Double = 0
        Dim Price As Double = 0
        Dim Qty As Integer = 0

        Try
            For Each r As Data.DataRow In ConsumableTables.Tables("Basket").Rows
                Price = CDbl(r.Item("Price"))
                Qty = CInt(r.Item("Qty"))
                ' Each line is rounded before it is added, so the grand total equals the sum of
                ' the shown line totals. For example, 2 × 1.25 = 2.50 and 3 × 0.333 = 0.999, which
                ' rounds to 1.00, give 3.50.
                GrandTotal = GrandTotal + Math.Round(Qty * Price, 2)
                ' Writing Total here rewrites every row, so the table stays consistent even for
                ' rows that UpdateTotal did not touch.
                r.Item("Total") = Math.Round(Qty * Price, 2)
            Next
            ' The label shows the sum with two decimal places.
            lblSub2.Text = Format(GrandTotal, "0.00", False)

        Catch excep As Exception
            WriteAClog("UpdateTotal - " & excep.Message)
        End Try
    End Sub
End Class
End Namespace
