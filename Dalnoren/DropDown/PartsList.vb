' Builds a drop-down picker with one tab per distinct product group in ProdGrps, each tab holding
' a list of that group's subgroups, plus a separate lstProds list filled from lstSubProd each time
' it opens. A click or Enter on any list, or a selection in lstProds, goes through ReturnValue,
' which writes the choice to OwnerControl's text box and closes the drop-down. Load and Activated
' both preselect the tab and list entry that match SeletecedProduct. Option Compare Text makes
' those string comparisons case-insensitive.
Option Compare Text

Imports C1.Win.C1Command
Imports System.Text

Namespace Dalnoren.DropDown
Public Class PartsList

    Private Sub PartsList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        PrtsCatList.SelectedIndex = -1

        For Each pageProd As C1DockingTabPage In PrtsCatList.TabPages
            ' Tab text stores "&" doubled, so it is undone before comparing with the first "·"
            ' piece of SeletecedProduct; the list is then found by the "lst" plus page name rule
            ' set in Load.
            If (Replace(pageProd.Text, "&&", "&", , , CompareMethod.Text)) = (Trim(field(SeletecedProduct, "·", 1))) Then
                PrtsCatList.SelectedTab = pageProd
                CType(pageProd.Controls("lst" + pageProd.Name), ListBox).Text = Trim(field(SeletecedProduct, "·", 2))
            End If

        Next

    End Sub

    Private Sub PartsList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dv = New DataView(ProdGrps.Tables("ProdGrps"))
        ' Keeps only distinct PrdGrp values, so each group gets one tab however many rows it has.
        Dim PrdPrt As DataTable = dv.ToTable(True, "PrdGrp")
        PrtsCatList.SelectedIndex = -1
        For Each Row As DataRow In PrdPrt.Rows
            Dim filter As StringBuilder = New StringBuilder
            'Docking tab page
            Dim newpage As New C1DockingTabPage
            'add the ampersand to the displaytext for the tab
            Dim displaytext As String = Row.Item(0).Replace("&", "&&")
            'remove the ampersand from newpage.Name so the control name is legal
            Dim pagename As String = displaytext.Replace(" ", "")
            ' For "Nuts & Bolts" the tab text becomes "Nuts && Bolts" and the name "NutsBolts", so
            ' its list is "lstNutsBolts".
            pagename = pagename.Replace("&", "")
            'set the properties of the new tabpage
            newpage.Text = displaytext
            newpage.Name = pagename

            Dim newlst As New ListBox
            newlst.Name = "lst" + pagename
            newlst.Dock = DockStyle.Fill
            ' The list is on its page, and the page on the tabs, before it gets its data: Mono binds a
            ' list to its data only when it can already reach the form.
            PrtsCatList.TabPages.Add(newpage)
            newpage.Controls.Add(newlst)
            Dim s As StringBuilder = filter
            s.Append("PrdGrp = '")
            ' Single quotes are doubled to stay inside the filter literal: "O'Ring" gives PrdGrp =
            ' 'O''Ring'.
            s.Append(Replace(Row.Item(0), "'", "''", , , CompareMethod.Text))
            s.Append("'")

            Dim sDv = New DataView(ProdGrps.Tables("ProdGrps"))
            sDv.RowFilter = filter.ToString
            ' The copy keeps all columns and is only named PrdSGrp; DisplayMember then picks the
            ' PrdSGrp column to show.
            Dim subPrd As DataTable = (sDv.ToTable("PrdSGrp"))
            newlst.DisplayMember = "PrdSGrp"
            newlst.DataSource = subPrd
            newlst.Sorted = True

            AddHandler newlst.Click, AddressOf ListBox_Click
            AddHandler newlst.KeyDown, AddressOf ListBox_KeyPress

            If Replace(newpage.Text, "&&", "&", , , CompareMethod.Text) = Trim(field(SeletecedProduct, "·", 1)) Then
                PrtsCatList.SelectedTab = newpage
                newlst.Text = Trim(field(SeletecedProduct, "·", 2))
            End If

        Next

        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me, "", "", "")

        'Protipo de cambio

        If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
            ' The form and lstProds grow by the same amount, so the extra height goes to that
            ' list.
            Me.Height += 250
            lstProds.Height += 250
        End If


    End Sub

    Private Sub ListBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        ReturnValue(sender)
    End Sub

    Private Sub ListBox_KeyPress(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ReturnValue(sender)
        End If
    End Sub

    Private Sub ReturnValue(ByVal sender As Object)
        Dim lstproduct As New ListBox
        lstproduct = sender
        Dim PageProduct As Control = lstproduct.Parent

        ' A pick in lstProds wins over the clicked list; otherwise the value is "group · subgroup"
        ' with doubled ampersands undone.
        If lstProds.SelectedItem IsNot Nothing Then
            CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value = lstProds.SelectedItem
        Else
            CType(OwnerControl, C1.Win.C1Input.C1TextBox).Value = Replace(PageProduct.Text, "&&", "&", , , CompareMethod.Text) + " · " + Replace(lstproduct.Text, "&&", "&", , , CompareMethod.Text)
        End If
        OwnerControl.CloseDropDown()
    End Sub

    Private Sub lstProds_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProds.SelectedIndexChanged
        If lstProds.SelectedItem Is Nothing Then Return
        ReturnValue(sender)
    End Sub

    Private Sub PartsList_Open(sender As Object, e As EventArgs) Handles MyBase.Open
        'Add Parts selected to selection Box
        lstProds.Items.Clear()
        For Each prt In lstSubProd
            lstProds.Items.Add(field(prt, "^", 2) + " · " + field(prt, "^", 1))
        Next
    End Sub
End Class
End Namespace
