' Lets the user find products by typing words into a filter on frmMain.dvSearch, then hands a
' chosen entry back to frmMain. Each KeyUp rebuilds the DataView's RowFilter so that every
' space-separated word must appear in at least one of five columns. Once the text exceeds two
' characters, PoplateSearchList turns the filtered rows into list strings. SearchItemSelect parses
' those strings back apart, so both methods must keep the same format. An italic "Product Search"
' placeholder is set on Leave and Deactivate and cleared on Click and Activated.
Option Compare Text

Namespace Dalnoren
Public Class frmProdSearch
    Private Sub frmProdSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtVehProdSearch.Text = ""
        ' Load starts with an empty box in regular style, so no italic placeholder carries over.
        txtVehProdSearch.Font = New System.Drawing.Font(txtVehProdSearch.Font.FontFamily, txtVehProdSearch.Font.Size, Drawing.FontStyle.Regular)
        txtVehProdSearch.Focus()
    End Sub

    Private Sub txtVehProdSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVehProdSearch.KeyUp
        Dim strVehProdSearch As String = ""
        Dim SearchItems() As String
        Dim objItem As String

        If CheckForInvalidCharacters(txtVehProdSearch.Text) Then
            lstSearch.Items.Clear()
            ' Two adjacent spaces yield an empty word, whose LIKE '%%' clause matches any non-null
            ' value and so does not narrow the filter.
            SearchItems = txtVehProdSearch.Text.Split(" ")
            For Each objItem In SearchItems
                ' Doubling single quotes keeps a word such as O'Brien inside its quoted filter
                ' literal.
                objItem = objItem.Replace("'", "''")
                If strVehProdSearch.Length = 0 Then
                    strVehProdSearch = "(Make LIKE '%" & objItem & "%' OR Model LIKE '%" & objItem & "%' OR Prod LIKE '%" & objItem & "%' OR SProd LIKE '%" & objItem & "%' OR Other LIKE '%" & objItem & "%')"
                Else
                    ' Later words are ANDed on, so "ford brake" keeps only rows where both words
                    ' occur, each in any of the five columns.
                    strVehProdSearch = strVehProdSearch & "AND (Make LIKE '%" & objItem & "%' OR Model LIKE '%" & objItem & "%' OR Prod LIKE '%" & objItem & "%' OR SProd LIKE '%" & objItem & "%' OR Other LIKE '%" & objItem & "%')"
                End If
            Next
            frmMain.dvSearch.Sort = "SProd ASC"
            frmMain.dvSearch.RowFilter = strVehProdSearch

            ' The filter is applied at any length, but the list is only refilled from three
            ' characters on; shorter text leaves the list cleared.
            If txtVehProdSearch.Text.Length > 2 Then
                PoplateSearchList()
            End If
        End If
    End Sub

    Private Sub PoplateSearchList()

        Dim dt As DataTable = frmMain.dvSearch.ToTable
        Dim strSearchItem As String = ""
        For Each row As DataRow In dt.Rows
            ' With row(0) = "Brakes" and row(1) = "Pads" the entry reads "Brakes · Pads". With
            ' row(1) empty it becomes row(0), nine tabs, then row(3) & "^" & row(4), and
            ' SearchItemSelect splits on that tab run and the '^'.
            strSearchItem = row(0)
            If row(1) <> "" Then
                strSearchItem += " · " + row(1)
            Else
                strSearchItem += vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + row(3) + "^" + row(4)
            End If
            ' Several rows can build the same text, such as one group pair shared by many
            ' products, so duplicates are skipped.
            If Not lstSearch.Items.Contains(strSearchItem) Then
                lstSearch.Items.Add(strSearchItem)
            End If
        Next
        lstSearch.Sorted = True

    End Sub

    Private Sub txtVehProdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehProdSearch.Click
        If txtVehProdSearch.Text = "Product Search" Then
            txtVehProdSearch.Text = ""
            txtVehProdSearch.Font = New System.Drawing.Font(txtVehProdSearch.Font.FontFamily, txtVehProdSearch.Font.Size, Drawing.FontStyle.Regular)
        End If
    End Sub

    Private Sub txtVehProdSearch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehProdSearch.Leave
        If txtVehProdSearch.Text = "" Then
            txtVehProdSearch.Text = "Product Search"
            txtVehProdSearch.Font = New System.Drawing.Font(txtVehProdSearch.Font.FontFamily, txtVehProdSearch.Font.Size, Drawing.FontStyle.Italic)
        End If
    End Sub

    Private Sub lstSearch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSearch.DoubleClick
        SearchItemSelect()
    End Sub

    Private Sub SearchItemSelect()
        Dim tempRow As DataRow
        Dim MMOC As String
        Dim SProd As String
        Try
            If lstSearch.SelectedIndex > -1 Then
                ' The number of " · " parts picks the action; any other count does nothing.
                Dim Categories() As String = lstSearch.Items(lstSearch.SelectedIndex).ToString.Split("·"c)
                ' Only the group lookup branch sets KeepRunning back to False afterwards; every
                ' other path leaves it True.
                KeepRunning = True

                ' "Brakes · Pads" gives two parts, trimmed to "Brakes" and "Pads"; a tab-padded
                ' product entry has no '·' and gives one part.
                Select Case Categories.Length
                    Case 1 'A loose product from the quick cat list was selected
                        ' Takes the text after the nine-tab run, then the piece after '^' for MMOC
                        ' and the piece before it for SProd, stripping leftover tabs, mirroring
                        ' how PoplateSearchList joined row(3) and row(4).
                        MMOC = Replace(Trim(field(field(CStr(lstSearch.Items(lstSearch.SelectedIndex)), vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), "^", 2)), vbTab, "")
                        SProd = Replace(Trim(field(field(CStr(lstSearch.Items(lstSearch.SelectedIndex)), vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), "^", 1)), vbTab, "")
                        frmMain.BuyXRefLookup(SProd, MMOC, False, "")
                    Case 2 'A Pgrp · Sgrp was selected
                        ' With the parts panel hidden, the pair is only written into frmMain's
                        ' group lists. Otherwise the matching ProdGrps row is looked up by its
                        ' SProdCode, and no match does nothing.
                        If frmMain.pnlCatParts.Visible = False Then
                            frmMain.lstPrgGrp.Text = Trim(Categories(0))
                            frmMain.lstSubGrp.Text = Trim(Categories(1))
                        Else
                            tempRow = ProdGrps.Tables("ProdGrps").Select("PrdGrp = '" & Trim(Categories(0)).Replace("'", "''") & "' and PrdSGrp = '" & Trim(Categories(1)).Replace("'", "''") & "'").FirstOrDefault
                            If tempRow IsNot Nothing Then
                                KeepRunning = True
                                frmMain.BuyXRefLookup(tempRow!SProdCode, "", False, "")
                                KeepRunning = False
                            End If
                        End If
                End Select
            End If
        Catch ex As Exception
            ' Any failure in parsing or lookup is shown to the user and swallowed, leaving the
            ' form open.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmProdSearch_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        If txtVehProdSearch.Text = "" Then
            txtVehProdSearch.Text = "Product Search"
            txtVehProdSearch.Font = New System.Drawing.Font(txtVehProdSearch.Font.FontFamily, txtVehProdSearch.Font.Size, Drawing.FontStyle.Italic)
        End If
    End Sub

    Private Sub frmProdSearch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        If txtVehProdSearch.Text = "Product Search" Then
            txtVehProdSearch.Text = ""
            txtVehProdSearch.Font = New System.Drawing.Font(txtVehProdSearch.Font.FontFamily, txtVehProdSearch.Font.Size, Drawing.FontStyle.Regular)
        End If

        ' Activating a minimized search window also restores it.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub frmProdSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape disposes the form, so a new instance is needed to show it again.
                Me.Dispose()
        End Select
    End Sub

    Private Sub lstSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on the list acts the same as a double-click.
                SearchItemSelect()
        End Select
    End Sub
End Class
End Namespace
