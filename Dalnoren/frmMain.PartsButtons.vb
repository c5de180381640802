' Button, context-menu and grid handlers for the catalogue-parts screen of the main form: they
' choose an include routine, open the query, website, image and image-recognition dialogs, and
' turn the catalogue grid's column filters into a row filter. Several handlers share form-level
' state: the info-grid popup stores the clicked row and either a header or a text value, and the
' Add Header and Copy commands act on what it stored, so the popup must run before them.
' FilterWebSites and btnWebSites_Click share lstWSItems. Under Option Compare Text, every '=' test
' between strings here ignores case.
Option Compare Text

Imports System.Data.SqlClient
Imports System
Imports System.Math
Imports System.Drawing.Image
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.Mail
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports System.Reflection
Imports System.Drawing
Imports C1.Win.C1Ribbon
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Scans flxAutoPartDets for a column whose Index equals the argument and returns that column's
    ''' position, the last match if several match; with no match the argument comes back unchanged.
    ''' </summary>
    Private Function GetAPartGridCol(ByVal Index As Integer) As Integer
        Dim PGN As Object
        Dim xIndex As Integer = Index
        Try
            For mi As Integer = 0 To flxAutoPartDets.Cols.Count - 1
                If flxAutoPartDets.Cols(mi).Index = Index Then xIndex = mi
            Next
        Catch ex As Exception
            E7000(PGN & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' Set in Finally, so the caller still gets the last xIndex when the scan throws and
            ' the error has been reported.
            GetAPartGridCol = xIndex
        End Try
    End Function

    Private Sub btnInclude_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInclude.Click
        ' Only the first matching mode runs: ArnC, then QuickCo, then an "FPST" code prefix,
        ' else the standard include.
        If UseArnC Then
            ArnCInclude()
            Exit Sub
        End If
        If UseQuickCo Then
            QuickCoInclude()
            Exit Sub
        End If
        ' Strings.Left returns the whole code when it is shorter than four characters, so such
        ' codes never match, and the test ignores case.
        If Strings.Left(SYBEMEXCode, 4) = "FPST" Then
            FPSIncude()
            Exit Sub
        End If
        APInclude(False)
    End Sub

    Private Sub btnVRMDataQry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmDataQry.ShowDialog()
    End Sub

    Private Sub btnVRM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVRM.Click
        ' Any supplier other than "HPI", in any case, including an empty value, opens the query
        ' selector.
        If VrmSupplier = "HPI" Then frmDataQry.ShowDialog() Else frmQuerySel.ShowDialog()

    End Sub

    Private Sub Panel4_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles pnlCatParts.VisibleChanged

    End Sub

    ''' <summary>
    ''' Marks each auto-part row as an invoice or a credit from ACHistory. It runs only when
    ''' NewApCols is set, the catalogue grid has more than one row, and the auto-part grid is bound.
    ''' </summary>
    Private Sub SelectAPGridPart()
        If NewApCols = True Then
            If flxCatParts.Rows.Count > 1 Then
                flxAutoPartDets.Styles.Normal.BackColor = Color.White
                flxAutoPartDets.Styles.Normal.ForeColor = Color.Black
                If flxAutoPartDets.DataSource IsNot Nothing Then
                    Dim apart As String = flxCatParts.Rows(flxCatParts.Row)("Part Number")

                    Dim apDT As DataTable = BindAPDataTable(FilterACDataTable(ACDATASET.Tables("ACHistory"), Trim(field(cmbVrm.Text, "-", 1)), apart, True), Trim(field(cmbVrm.Text, "-", 1)), CurEngNumber)
                    Dim selectView As New DataView(apDT)
                    ' The distinct (Autopart Part, Credit) pairs stop a part from being marked
                    ' again for every history row that repeats the same values.
                    apDT = selectView.ToTable(True, "Autopart Part", "Credit")

                    ' Each history pair is compared with every grid row. When a part has both an
                    ' empty and a non-empty Credit, the pair that comes later in apDT decides its
                    ' Type.
                    For Each row As DataRow In apDT.Rows
                        For Each gridrow As Row In flxAutoPartDets.Rows
                            If row("Autopart Part") = gridrow("Part Number") Then
                                Select Case row("Credit")
                                    Case Is = "" : flxAutoPartDets.Rows(gridrow.Index)("Type") = "INV"
                                    Case Is <> "" : flxAutoPartDets.Rows(gridrow.Index)("Type") = "CRD"
                                End Select

                            End If
                        Next
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub btnWebSites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWebSites.Click
        ' The list is built only while it is empty, so a list left by FilterWebSites is shown as
        ' it is. Entries read "column 1    (column 0)", and rows with a blank column 0 are
        ' skipped.
        If lstWSItems.Count = 0 Then
            For mi As Integer = 0 To WebSadd.UpperBound(1)
                If Trim(CStr(WebSadd(mi, 0))) <> String.Empty Then lstWSItems.Add(WebSadd(mi, 1) & "    (" & WebSadd(mi, 0) & ")")
            Next
        End If
        frmWebSites.Show()
    End Sub

    ''' <summary>
    ''' Refills lstWSItems with the WebSadd rows whose column 0 matches a distinct CatParts
    ''' supplier. Each matching row for a supplier is added in table order, so a supplier appears in
    ''' the list as often as it matches.
    ''' </summary>
    Private Sub FilterWebSites()
        Dim b As Integer = 0
        Dim catViewSections As New DataView(ACDATASET.Tables("CatParts"))
        Dim suppDt As DataTable = catViewSections.ToTable(True, "Supplier")
        lstWSItems.Clear()

        For Each suppRow As DataRow In suppDt.Rows
            b = WebSadd.Find(0, 0, UCase(suppRow.Item(0)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
            ' Find returns a negative index when nothing matches. For example, with matches at
            ' rows 3 and 4, the loop adds row 3, searches from 4 and adds it, then gets -1 from
            ' the search that starts at 5.
            Do While b >= 0
                lstWSItems.Add(WebSadd(b, 1) & "    (" & WebSadd(b, 0) & ")")
                b = b + 1
                ' The loop stops here once b runs past the last row, with no search started beyond
                ' the end of the array.
                If b <= WebSadd.UpperBound(1) Then
                    b = WebSadd.Find(b, 0, UCase(suppRow.Item(0)), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                Else
                    b = -1
                End If
            Loop
        Next
        catViewSections.Dispose()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Adds the header captured by the popup as an ad hoc column, tagged with the section of the
    ''' current catalogue row. A header that already exists is not added again, but the grid is
    ''' still repopulated.
    ''' </summary>
    Private Sub cmdAddHeader_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdAddHeader.Click
        Dim sec As String = flxCatParts.Rows(flxCatParts.Row)("Sec")
        ' Single quotes are doubled so that a header containing an apostrophe stays a valid filter
        ' expression.
        Dim addHeaderRows() As DataRow = ACDATASET.Tables("AdHocCols").Select("Header = '" & Replace(partInfoHeader, "'", "''") & "'")

        If catSInfoRow < 0 Then Exit Sub

        ' Adding happens only while there are fewer than five rows, which caps the ad hoc columns
        ' at five.
        If ACDATASET.Tables("AdHocCols").Rows.Count < 5 Then

            If addHeaderRows.Count = 0 Then
                Dim newRow As DataRow = ACDATASET.Tables("AdHocCols").NewRow()
                newRow("Header") = partInfoHeader
                newRow("Sec") = sec
                ACDATASET.Tables("AdHocCols").Rows.Add(newRow)

            End If
            RePopulatePartsGrid()

            Return
        Else
            MsgBox("The maximum number of 5 ad hoc columns has been reached. Please re-display to reset the columns.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdCopy.Click
        If catSInfoRow < 0 Then Exit Sub
        CopyToClipboard(sinfoText)
    End Sub

    Private Sub C1ContextMenu1_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1ContextMenu1.Popup
        Dim col As Integer = flxPartInfo.MouseCol
        Dim row As Integer = flxPartInfo.MouseRow

        ' MouseRow and MouseCol are negative when the pointer is not over a cell, and then both
        ' commands are disabled.
        If row < 0 Or col < 0 Then

            cmdAddHeader.Enabled = False
            cmdCopy.Enabled = False

        Else
            ' Recorded even when the cell is null, so the commands see the last row clicked.
            catSInfoRow = flxPartInfo.MouseRow
            If Not IsDBNull(flxPartInfo.Rows(row)(col)) Then
                ' A cell in column 1 or 3 is used as a header for Add Header. Any other column
                ' holds text that Copy can place on the clipboard.
                If col <> 1 And col <> 3 Then
                    cmdAddHeader.Enabled = False
                    cmdCopy.Enabled = True
                    sinfoText = flxPartInfo.Rows(row)(col)
                Else
                    cmdAddHeader.Enabled = True
                    cmdCopy.Enabled = False
                    partInfoHeader = flxPartInfo.Rows(row)(col)
                End If
            Else
                cmdAddHeader.Enabled = False
                cmdCopy.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gathers image data from the filtered catalogue for frmIMGRecog. PicD holds unique
    ''' "image~part pos" items, and PicDAdd holds one description for each of them in the same
    ''' order. xdets holds supplier, description and position lists joined by '^', then the first
    ''' part number.
    ''' </summary>
    Private Sub btnImgCmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImgCmp.Click
        Dim PGN As Object
        Try
            Dim picItem As String = String.Empty
            Dim catno As String = String.Empty
            Dim partNo As String = String.Empty
            Dim xdets As String = String.Empty
            PicD = String.Empty
            PicDAdd = String.Empty
            catno = String.Empty
            partNo = String.Empty

            Dim filtCatPTv As New DataView(GetFilteredCatParts)
            Dim filtCatT As DataTable = filtCatPTv.ToTable(True, "ImgPath", "Part Number", "Pos", "Description", "Supplier", "Model Details")
            Dim imgfil() As DataRow = filtCatT.Select("ImgPath <> ''")
            ' With no filtered rows this throws, and the Catch reports the error without opening
            ' the dialog.
            catno = filtCatT.Rows(0)("Part Number")

            For Each r As DataRow In imgfil
                If r("ImgPath").ToString.Trim <> "" Then
                    ' When ImgPath contains '~', only one field of it is kept as the image part of
                    ' the item.
                    picItem = (If(r("ImgPath").ToString.Contains("~"), field(r("Imgpath"), "~", 1), r("Imgpath")) & "~" & r("Part Number") & " " & r("Pos"))
                    ' Entries are matched whole between commas, so only an item already in PicD
                    ' is treated as a duplicate.
                    If ("," & PicD).Contains("," & picItem & ",") = False Then
                        PicD += picItem & ","
                        PicDAdd += "Description - " & r("Supplier") & "~" & r("Model Details") & ","
                    End If
                End If
            Next
            xdets = "(All),"

            filtCatPTv = New DataView(filtCatT)
            For Each rw As DataRow In filtCatPTv.ToTable(True, "Supplier").Rows
                xdets += rw("Supplier") & ","
            Next
            ' Example: suppliers A and B, description D and position F give
            ' "(All),A,B,^(All),D,^(All),F,^" followed by the part number.
            xdets += "^"
            xdets += "(All),"

            For Each rw As DataRow In filtCatPTv.ToTable(True, "Description").Rows
                xdets += rw("Description") & ","
            Next
            xdets += "^"
            xdets += "(All),"
            For Each rw As DataRow In filtCatPTv.ToTable(True, "Pos").Rows
                xdets += rw("Pos") & ","
            Next
            xdets += "^" & catno

            Dim frm As New frmIMGRecog
            frm.FilteredDt = filtCatT
            frm.xDets = xdets
            frm.ShowDialog()

        Catch ex As Exception
            E7000(PGN & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a RowFilter such as "[Supplier] in ('a','b') AND [Pos] in ('F')" from the active grid
    ''' filters. It returns a copy of the grid data sorted by MainSort. If an error occurs, the
    ''' message is shown and the view is returned with whatever filter had been set by then.
    ''' </summary>
    Function GetFilteredCatParts() As DataTable
        Dim catPView As New DataView(flxCatParts.DataSource)
        Dim sFilter As New StringBuilder

        Try
            ' GetType.Equals needs exactly BrandFilterV2, so a filter of a derived type is skipped
            ' here.
            If (flxCatParts.Cols("Supplier").Filter).GetType.Equals(GetType(BrandFilterV2)) Then
                Dim f As BrandFilterV2 = flxCatParts.Cols("Supplier").Filter
                If f.Filtered.Count > 0 Then
                    sFilter.Append("[Supplier] in ('")
                    For Each sel As String In f.Filtered
                        sFilter.Append(Replace(sel, "'", "''") & "','")
                    Next
                    ' Removes the "," and "'" of the final "','" and keeps the closing quote, so
                    ' "('a','" becomes "('a'".
                    sFilter.Remove(sFilter.Length - 3, 2)
                    sFilter.Append(") AND ")
                End If
            End If

            For Each c As C1.Win.C1FlexGrid.Column In flxCatParts.Cols
                ' Columns whose caption is not also a column key, and captions containing
                ' "filter", are skipped. Each remaining active filter is cast to CustomFilter, and
                ' a cast that fails ends in the Catch.
                If c.Caption <> "Supplier" And flxCatParts.Cols.Contains(c.Caption) AndAlso (c.Filter.IsActive And Not c.Caption.Contains("filter")) Then
                    sFilter.Append("[" & c.Caption & "] in ('")
                    Dim cf As CustomFilter = c.Filter
                    For Each sel As String In cf.Filtered
                        sFilter.Append(Replace(sel, "'", "''") & "','")
                    Next
                    sFilter.Remove(sFilter.Length - 3, 2)
                    sFilter.Append(") AND ")
                End If
            Next

            ' Removes the word AND from the trailing ") AND ", which leaves only spaces after the
            ' last bracket.
            If sFilter.Length > 0 Then sFilter.Remove(sFilter.Length - 4, 3)

            catPView.RowFilter = sFilter.ToString
            catPView.Sort = "MainSort ASC"
            Return catPView.ToTable
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return catPView.ToTable
        End Try

    End Function

    Private Sub btnFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFull.Click
        FullImage()
    End Sub

    ''' <summary>
    ''' Shows the current catalogue row's image dialog. For the EPS and ECPLPL codes the dialog
    ''' opens at once, without loading the large image or setting its labels.
    ''' </summary>
    Private Sub FullImage()
        Dim PGN As Object

        Try
            Dim catno As String
            Dim xdets As String
            With flxCatParts.Rows(flxCatParts.Row)
                catno = .Item("Part Number")

                ' Six fields of the row joined by '^', in order: model, years, description, part,
                ' supplier, position.
                xdets = .Item("Model Details") & "^" & .Item("Years") & "^" & .Item("Description") & "^" & .Item("Part Number") & "^" & .Item("Supplier") & "^" & .Item("Pos")

                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    frmImage.ShowDialog()
                    Exit Sub
                End If

                LoadLargeImg(False, "", False)

                frmImage.Label1.Text = catno
                frmImage.Label2.Text = xdets
                frmImage.ShowDialog()
            End With
        Catch ex As Exception
            E7000(PGN & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub


End Class
End Namespace
