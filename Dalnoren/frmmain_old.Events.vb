Option Compare Text

Namespace Dalnoren
Partial Public Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub frmmain_old_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me, "", "", "")
        ' The VRM details grid draws its current line in this style (grdVRMnew_OwnerDrawCell).
        HighLightVRM = grdVRMnew.Styles.Add("H")
        HighLightVRM.BackColor = Color.SteelBlue
        HighLightVRM.ForeColor = Color.White
        lstMulti.Items.Clear()
    End Sub

    ' Display/F2: the parts of the chosen vehicle and product groups.
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        DisplayDets()
    End Sub

    ' Back: clears the parts shown and their picture.
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        flxCatParts.DataSource = Nothing
        webPartPic.Navigate("about:blank")
    End Sub

    ' A click on a label copies its text.
    Private Sub Label_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label2.Click, Label3.Click
        Dim text As String = CType(sender, Label).Text
        If Trim(text) <> String.Empty Then Clipboard.SetText(text)
    End Sub

    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Panel2.Paint
        ControlPaint.DrawBorder(e.Graphics, Panel2.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ' The browsers show once their page has loaded.
    Private Sub Browser_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted, webPartPic.DocumentCompleted
        CType(sender, WebBrowser).Visible = True
    End Sub

    Private Sub ddlProdGrp_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles ddlProdGrp.MouseHover
        ddlProdGrp.OpenDropDown()
    End Sub

    Private Sub grdVRMnew_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles grdVRMnew.OwnerDrawCell
        If HighLightVRM IsNot Nothing AndAlso e.Row = grdVRMnew.Row AndAlso e.Row >= grdVRMnew.Rows.Fixed Then e.Style = HighLightVRM
    End Sub

    ' A double-click on a sub-group adds it to the multi-product list; one on the list removes it.
    Private Sub lstSubGrp_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstSubGrp.DoubleClick
        If Trim(lstSubGrp.Text) <> String.Empty AndAlso Not lstMulti.Items.Contains(lstSubGrp.Text) Then lstMulti.Items.Add(lstSubGrp.Text)
    End Sub

    Private Sub lstMulti_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstMulti.DoubleClick
        If lstMulti.SelectedIndex >= 0 Then lstMulti.Items.RemoveAt(lstMulti.SelectedIndex)
    End Sub

End Class
End Namespace
