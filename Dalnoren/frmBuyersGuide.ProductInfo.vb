' Handles events for the buyer's guide form: grid drawing, clipboard copy, tooltips, focus
' colours, toolbar separators, the embedded browser panel and building product-info rows. Grid
' rows are read from the shared MForm._BuyG array, or from the filtered copy BuygTmp once a
' cross-reference combo holds text. The supplier combo rebuilds BuygTmp and pushes it to tdbBuyG,
' and the right-click handler reads that array back. PopProdInfo turns a "^"-delimited detail
' string into paired label/value rows, using SuppInfo for the labels.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Printing

Namespace Dalnoren
Partial Public Class frmBuyersGuide
    Inherits System.Windows.Forms.Form

#Region "Globals"
#End Region

#Region "TDB grid"
    Private Sub tdbBuyG_OwnerDrawCell(sender As Object, e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles tdbBuyG.OwnerDrawCell
        Try
            ' The header row has no data; each later grid row maps to array row e.Row minus the
            ' fixed-row count.
            If e.Row = 0 Then Exit Sub
            ' Rows past the end of the data array are left with their default drawing.
            If e.Row - tdbBuyG.Rows.Fixed > MForm._BuyG.UpperBound(1) Then Exit Sub
            ' A row is highlighted when the first "^"-field of column 9, upper-cased, is "X". The
            ' current cell keeps its normal style so the cursor stays visible, and the selection
            ' mode is switched to single cell.
            If field(UCase(MForm._BuyG(e.Row - tdbBuyG.Rows.Fixed, 9)), "^", 1) = "X" Then
                tdbBuyG.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
                If Not (e.Col = tdbBuyG.Col And e.Row = tdbBuyG.Row) Then
                    e.Style = tdbBuyG.Styles("Highlighted")
                End If
            End If
            If e.Col = 5 _
            AndAlso tdbBuyG.Cols(5).Visible Then
                ' A value of 1 in column 5 draws a picture in place of the number, but only while
                ' that column is shown.
                If MForm._BuyG(e.Row - tdbBuyG.Rows.Fixed, 5) = 1 Then
                    e.Image = My.Resources.Resources.GridPicture
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbBuyG_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbBuyG.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' The clipboard is cleared first, so a click below the last data row leaves it
                ' empty.
                Windows.Forms.Clipboard.Clear()
                If MForm._BuyG.UpperBound(1) < GetRow(tdbBuyG) Then Exit Sub
                ' With both cross-reference combos blank the grid shows MForm._BuyG; otherwise it
                ' shows the filtered BuygTmp, so the value is copied from whichever array is on
                ' screen.
                If Trim(cmbXrefProd.Text) = String.Empty And Trim(cmbXrefSupp.Text) = String.Empty Then
                    Windows.Forms.Clipboard.SetText(CStr(MForm._BuyG(GetRow(tdbBuyG), tdbBuyG.Col)))
                Else
                    Windows.Forms.Clipboard.SetText(CStr(BuygTmp(GetRow(tdbBuyG), tdbBuyG.Col)))
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdb_MouseMove(sender As C1.Win.C1FlexGrid.C1FlexGrid, e As System.Windows.Forms.MouseEventArgs) Handles tdbBuyG.MouseMove, tdbInter.MouseMove, tdbProdBuy.MouseMove
        Try
            ' Shared by three grids, so each of them gets its tooltip from the same helper.
            SetToolTip(sender, ToolTipGrid)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

#Region "Focus Colors"
    Private Sub cmbXrefProd_DropDown(sender As Object, e As System.EventArgs) Handles cmbXrefProd.DropDown
        Try
            ' Colour is set on DropDown rather than Enter, so tabbing into this combo does not
            ' colour it.
            cmbXrefProd.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmbXrefProd_Leave(sender As Object, e As System.EventArgs) Handles cmbXrefProd.Leave
        Try
            cmbXrefProd.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmbXrefSupp_Enter(sender As Object, e As System.EventArgs) Handles cmbXrefSupp.Enter
        Try
            cmbXrefSupp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbXrefSupp_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbXrefSupp.SelectedIndexChanged
        Try
            ' Skips firing while the form is still being built.
            If Not Created Then Exit Sub
            Dim ix As Integer = -1
            ' An upper bound of -1 leaves BuygTmp with no rows before the filter runs.
            BuygTmp.ReDim(0, -1, 0, 4)
            For cnt As Integer = 0 To MForm._BuyG.UpperBound(1)
                ' With Option Compare Text this match ignores case; "(All)" copies every row. Only
                ' columns 0 to 2 are carried over.
                If MForm._BuyG(cnt, 1) = cmbXrefSupp.Text _
                   Or cmbXrefSupp.Text = "(All)" Then
                    ix += 1
                    ' BuygTmp is grown to one more row to hold the match just found.
                    BuygTmp.ReDim(0, ix, 0, 4)
                    BuygTmp(ix, 0) = MForm._BuyG(cnt, 0)
                    BuygTmp(ix, 1) = MForm._BuyG(cnt, 1)
                    BuygTmp(ix, 2) = MForm._BuyG(cnt, 2)
                End If
            Next

            ' ix is the last filled index, so three matches give ix = 2 and the label shows 3; no
            ' matches gives 0.
            lblBuyRFnd.Text = "Total parts found = " & ix + 1
            UpdateTdbGrid(tdbBuyG, BuygTmp)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbXrefSupp_DropDown(sender As Object, e As System.EventArgs) Handles cmbXrefSupp.DropDown
        Try
            cmbXrefSupp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmbXrefSupp_Leave(sender As Object, e As System.EventArgs) Handles cmbXrefSupp.Leave
        Try
            cmbXrefSupp.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub


    Private Sub txtBuyPrt_Enter(sender As Object, e As System.EventArgs) Handles txtBuyPrt.Enter
        Try
            txtBuyPrt.BackColor = Tab_On
            ' These two codes get white text while the box has focus, and the Leave handler sets
            ' it back to black.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                txtBuyPrt.ForeColor = Color.White
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtBuyPrt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuyPrt.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then ' Return key.
                ' Return resets SelectTopLine before running the same search as the display
                ' button.
                SelectTopLine = -1
                cmdDisBuy.PerformClick()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtBuyPrt_Leave(sender As Object, e As System.EventArgs) Handles txtBuyPrt.Leave
        Try
            txtBuyPrt.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                txtBuyPrt.ForeColor = Color.Black
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

#Region "Ribbon Code"

    Private Sub Cmd_VisibleChanged(sender As System.Windows.Forms.ToolStripButton, ByVal e As System.EventArgs) Handles cmdDisBuy.VisibleChanged, cmdXbuy.VisibleChanged, cmdBack.VisibleChanged, cmdEPSDQ.VisibleChanged, cmdInterchange.VisibleChanged, cmdDisc.VisibleChanged, cmdPrint.VisibleChanged
        Try
            ' Treats the toolbar item right after each button as that button's separator and gives
            ' it the button's visibility. A button placed last has no following item, and the
            ' failure goes to the error handler.
            Dim SepIndex As Integer = ToolStrip1.Items.IndexOf(sender) + 1
            ToolStrip1.Items(SepIndex).Visible = ToolStrip1.Items(ToolStrip1.Items.IndexOf(sender)).Visible
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

#Region "Buttons"

    Private Sub picCross_Click(sender As Object, e As System.EventArgs) Handles picCross.Click
        Try
            ' Blanks the page before hiding the browser, so the old content does not stay loaded.
            WebBrowser1.Navigate("about:blank")
            WebBrowser1.Visible = False
            cmdFull.Visible = False
            picCross.Visible = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdFull_Click(sender As Object, e As System.EventArgs) Handles cmdFull.Click
        Try
            ' The full-view request is passed on to the main form's own handler.
            MForm.cmdFull_Click(MForm.cmdFull, New System.EventArgs)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

#Region "Subss"

    ''' <summary>
    ''' Field 1 of Dets is the supplier key and fields 2 onward are values; blank fields are
    ''' skipped. Each value is followed by its label, taken from column pos-1 of the SuppInfo row
    ''' whose column 0 matches the key, or by "info" when there is no match.
    ''' </summary>
    Private Sub PopProdInfo(ByRef Arn As XArrayDBObject.XArrayDB, ByVal Dets As String)
        Try
            'Load any found information.
            Dim ProductInfo As String = String.Empty
            Dim Chk As String = String.Empty
            Dim pos2 As Integer = 0
            Dim Position As String = -1
            For pos As Integer = 2 To field_max(Dets, "^")
                If Trim(field(Dets, "^", pos)) <> String.Empty Then
                    pos2 += 1
                    ProductInfo = ProductInfo & field(Dets, "^", pos) & "^"
                    Chk = -1
                    Chk = SuppInfo.Find(0, 0, field(Dets, "^", 1))
                    If Chk >= 0 Then
                        ProductInfo = ProductInfo & SuppInfo(Chk, pos - 1) & "^"
                    Else
                        ProductInfo = ProductInfo & "info^"
                    End If
                    ' Each two non-blank values make one row: ProductInfo holds v1^l1^v2^l2,
                    ' stored as label, value, label, value in columns 0 to 3. For Dets "S^A^^B^C",
                    ' A and B form row 0 with their labels from SuppInfo columns 1 and 3.
                    If pos2 = 2 Then
                        Position += 1
                        Arn.ReDim(0, Position, 0, 4)
                        Arn(Position, 0) = field(ProductInfo, "^", 2)
                        Arn(Position, 1) = field(ProductInfo, "^", 1)
                        Arn(Position, 2) = field(ProductInfo, "^", 4)
                        Arn(Position, 3) = field(ProductInfo, "^", 3)
                        ProductInfo = String.Empty
                        pos2 = 0
                    End If
                End If
            Next
            ' An odd value left over, such as C in that example, gets a row of its own with only
            ' columns 0 and 1 filled.
            If pos2 = 1 And Trim(ProductInfo) <> String.Empty Then
                Position += 1
                Arn.ReDim(0, Position, 0, 4)
                Arn(Position, 0) = field(ProductInfo, "^", 2)
                Arn(Position, 1) = field(ProductInfo, "^", 1)
                ProductInfo = String.Empty
                pos2 = 0
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

End Class
End Namespace
