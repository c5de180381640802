' Sets up and refreshes the catalogue parts grid on the main form, and adds alternative supplier
' sections to it. AlterCatPartCols hides internal columns, sizes columns by position and shows
' ad-hoc columns from the AdHocCols table. ShowAltSuppliers opens a config dialog and reads the
' comma list OtherSec afterwards; it adds a header for each new section, then rebuilds the grid,
' facets, history and part details in a fixed order. SetV7Lines colours each row by its Sec and v7
' values, and aMAMKEYOK tests a part key against the current vehicle key. Option Compare Text
' makes the = and <> string tests here case-insensitive.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Public Sub AlterCatPartCols()

        WriteAClog("AlterCatPartCols2 - Start")

        flxCatParts.Cols(0).Visible = False
        flxCatParts.Cols("Sec").Visible = False
        flxCatParts.Cols("ImgPath").Visible = False
        ' Positions 4 to 6 get names here so later code can use them by name; SetV7Lines puts the
        ' history tick image in column 6.
        flxCatParts.Cols(4).Name = "Icon"
        flxCatParts.Cols(5).Name = "EMark"
        flxCatParts.Cols(6).Name = "Tick"


        flxCatParts.Cols("SYBEMEXKey").Visible = False
        flxCatParts.Cols("SYBEMEXKeyV8").Visible = False
        flxCatParts.Cols("ProdCode").Visible = False
        flxCatParts.Cols("PrefOrder").Visible = False
        flxCatParts.Cols("EngCode").Visible = False
        flxCatParts.Cols("BHP").Visible = False

        flxCatParts.Cols("Note").Visible = False
        flxCatParts.Cols("v7").Visible = False

        flxCatParts.Cols("Prefix").Visible = False
        flxCatParts.Cols("custom1").Caption = ""
        flxCatParts.Cols("custom2").Caption = ""
        flxCatParts.Cols("Sort").Visible = False
        flxCatParts.Cols("Hist").Visible = False
        flxCatParts.Cols("Ranking").Visible = False
        flxCatParts.Cols("MainSort").Visible = False
        flxCatParts.Cols("GUID").Visible = False

        If DisplayEngNoCol Then
            flxCatParts.Cols("EngNo").Visible = True
        Else
            flxCatParts.Cols("EngNo").Visible = False
        End If


        ' Widths are set by position, not by name, so the grid needs at least 17 columns, or these
        ' lines throw.
        flxCatParts.Cols(1).Width = 200
        flxCatParts.Cols(2).Width = 70
        flxCatParts.Cols(3).Width = 80
        flxCatParts.Cols(4).Width = 20
        flxCatParts.Cols(5).Width = 20
        flxCatParts.Cols(6).Width = 20
        flxCatParts.Cols(7).Width = 80
        flxCatParts.Cols(8).Width = 80
        flxCatParts.Cols(9).Width = 40
        flxCatParts.Cols(10).Width = 40
        flxCatParts.Cols(11).Width = 60
        flxCatParts.Cols(12).Width = 40
        flxCatParts.Cols(13).Width = 40
        flxCatParts.Cols(14).Width = 40
        flxCatParts.Cols(15).Width = 40
        flxCatParts.Cols(16).Width = 40
        If showExtraCol1 = False Then
            flxCatParts.Cols("custom1").Visible = False
        End If
        If showExtraCol2 = False Then
            flxCatParts.Cols("custom2").Visible = False
        End If
        ' All five ad-hoc columns are hidden first, so only the ones backed by AdHocCols rows end
        ' up visible.
        For i As Object = 1 To 5
            Dim coln As Object = "adHoc" & i
            flxCatParts.Cols(coln).Visible = False
        Next

        Dim acr() As DataRow = ACDATASET.Tables("AdHocCols").Select()

        For i As Object = 0 To acr.Count() - 1
            ' & binds looser than +, so row 0 maps to "adHoc1" and row 2 to "adHoc3", each
            ' captioned from that row's Header value.
            Dim coln As Object = "adHoc" & i + 1
            flxCatParts.Cols(coln).Visible = True
            flxCatParts.Cols(coln).Caption = acr(i)("Header")
        Next

        For i As Object = 1 To 20
            flxCatParts.Cols("xinfo" & i).Visible = False
        Next

        flxCatParts.AllowFiltering = True
        flxCatParts.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
        flxCatParts.Styles.EmptyArea.BackColor = Color.WhiteSmoke
        flxCatParts.ScrollBars = ScrollBars.Both
        flxCatParts.FocusRect = FocusRectEnum.None
        WriteAClog("AlterCatPartCols2 - End")

        WriteAClog("FilterWebSites - Start")
        FilterWebSites()
        WriteAClog("FilterWebSites - End")

        ' The red-date check runs only when field(...) on the registration box text is non-blank
        ' after trimming.
        If Not Trim(field(cmbVrm.Text, "-", 1)) = "" Then
            WriteAClog("CheckRedDates - Start")
            CheckRedDates()
            WriteAClog("CheckRedDates - End")
        End If
    End Sub

    Public Sub ShowAltSuppliers()
        Try
            WriteAClog("ShowAltSuppliers - Start")

            Dim ia As Integer = -1
            Dim tDetails As String = String.Empty

            ' Both values are cleared before the dialog, so a value left by an earlier call can't
            ' be acted on here.
            OtherSupp = ""
            OtherSec = ""
            ' The product group text after "·" is looked up in PrsGAr; column 4 of the found entry
            ' becomes the section filter passed to the dialog.
            ia = PrsGAr.Find(0, 2, Trim(field(ddlProdGrp.Text, "·", 2)))
            If ia >= 0 Then
                tDetails = PrsGAr(ia, 4)
                If tDetails <> String.Empty Then tDetails &= "^" ' just to we use the <> in the find function
            End If

            Dim Fm As New frmConfig
            With Fm
                .xScr = False
                ' The dialog's xSgrp comes from the product group details or lblInfo in list mode.
                ' In tree mode it is the selected tree row's ProdCode, or lblInfo when no tree row
                ' is selected (index -1).
                If Not IsTreeView Then
                    If tDetails <> String.Empty Then
                        .xSgrp = tDetails
                    Else
                        .xSgrp = lblInfo.Text
                    End If
                Else
                    If ProductTreeIndex = -1 Then
                        .xSgrp = lblInfo.Text
                    Else
                        Dim pt As DataRow = ACDATASET.Tables("ProductTreeSelection").Rows(ProductTreeIndex)
                        .xSgrp = pt("ProdCode").ToString()
                    End If
                End If
                .xSOther = True 'only return the supplier information
            End With


            Fm.ShowDialog(Me)
            Fm.Dispose()

            If OtherSec <> "" Then
                ' Under Option Compare Text this test ignores case, so any casing of "(unknown)"
                ' stops the load.
                If lstSelEng.Text.ToUpper = "(Unknown)" Then
                    MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' The loop walks a copy of the split list, so OtherSec can be rewritten inside it.
                ' For example, "A,B" with B already in CatParts becomes "A". List.Remove drops
                ' only the first matching entry.
                Dim arr As String() = OtherSec.Split(","c)
                For Each s As String In arr

                    If ACDATASET.Tables("CatParts").Select("Sec = '" & s & "'").Length = 0 Then

                        ' A header is added only for a section that is in neither CatParts nor
                        ' SuppInfo, so a section is never added twice.
                        If SuppInfo.Find(0, 0, s) = -1 Then
                            AddDataHeader(s)
                        End If
                    Else
                        Dim secs As New List(Of String)(OtherSec.Split(","c))
                        secs.Remove(s)
                        OtherSec = String.Join(",", secs)
                    End If
                Next
                ' If every chosen section was already shown, nothing is rebuilt.
                If OtherSec = String.Empty Then Exit Sub
                ' VRM history is refreshed only outside history-lookup mode and only when a
                ' registration is entered.
                If Not usingHistLookup And Not Trim(field(cmbVrm.Text, "-", 1)) = "" Then
                    WriteVRMSubGroup(True, "")
                    GetVRMPartsHistory()
                    BindVRMHistoryGrid()
                End If

                ' Ad-hoc column rows are cleared before the grid is rebuilt, so none carry over
                ' unless they are filled again.
                ACDATASET.Tables("AdHocCols").Rows.Clear()

                DisplayDetsNew2015()

                WriteAClog("displaydets - 1 start")

                If ShowPnlFacet = True Then
                    WriteAClog("populatefacetlists start")
                    PopulateFacetLists()

                    WriteAClog("populatefacetlists finish")
                End If

                ' Row 0 is the header, so the first visible data row is selected. If there is
                ' none, the current row stays as it was, and the detail calls below work from it.
                For Each rRow As Row In flxCatParts.Rows
                    If rRow.Index > 0 And rRow.Visible = True Then
                        flxCatParts.Row = rRow.Index
                        Exit For
                    End If
                Next

                PopulateSinfo()
                DisplayPartImage()
                GetACPart()
                SelectAPGridPart()

            End If

            WriteAClog("ShowAltSuppliers - End")

        Catch ex As Exception
            WriteAClog("ShowAltSuppliers ERROR - " & ex.Message)
        End Try

    End Sub


    Private Function aMAMKEYOK(Details As String, EngCode As String, Optional IsV8 As Boolean = False) As Boolean

        ' Without V8, a match needs both a key match and an engine match; with V8, only the key
        ' list is checked.
        Dim rVal As Boolean = False
        Dim isSec As Boolean = False

        ' An empty engine code counts as matched. Otherwise EngCodeMached decides. When that fails
        ' and VRMEngCode is set, the code also matches if it appears inside VRMVinNo.
        If Not IsV8 Then
            If EngCode <> "" Then
                isSec = EngCodeMached(EngCode)
            Else
                isSec = True
            End If

            If Not VRMEngCode = "" And Not isSec Then
                If Not IsDBNull(VRMVinNo) And Not VRMVinNo Is Nothing Then
                    If VRMVinNo.Contains(EngCode) And Not EngCode = "" Then
                        isSec = True
                    End If
                End If
            End If

            If SYBEMEXKey <> "" Then
                If (SYBEMEXKey = Details) And (isSec) Then
                    rVal = True
                ElseIf Details.Length = 16 Then
                    If (Strings.Left(Details, 15) = SYBEMEXKey) And (isSec) Then rVal = True
                End If
            End If

        Else
            ' SYBEMEXKeyV8 is a "~"-separated list. The part matches if any non-empty entry
            ' equals Details exactly, and engine code is not checked.
            For Each m As String In SYBEMEXKeyV8.Split("~"c)
                If m = Details And Not m = "" Then rVal = True : Exit For
            Next
        End If

        Return rVal

    End Function

    Public Sub SetV7Lines()

        WriteAClog("setv7lines start")

        Dim lstRowus As New List(Of Row)
        Dim rRow As Row

        For Each rRow In flxCatParts.Rows
            If rRow.Index > 0 Then
                ' Every data row is reset to NormalLine first, so styles from an earlier run don't
                ' persist. Rows whose v7 is neither "A1" nor "A" keep this style.
                flxCatParts.Rows(rRow.Index).Style = ACColours.NormalLine
                Dim PartKey As String = If(IsDBNull(rRow("SYBEMEXKey")), "", rRow("SYBEMEXKey"))
                Dim EngCode As String = If(IsDBNull(rRow("EngCode")), "", rRow("EngCode"))
                If rRow("Sec") <> "OWN" Then
                    Select Case rRow("v7")
                        Case "A1"
                            flxCatParts.Rows(rRow.Index).Style = ACColours.NormalLine
                        Case "A"
                            ' BlueLine needs both the row's V8 key and the current SYBEMEXKeyV8 to
                            ' be non-empty; otherwise an "A" row is green.
                            If rRow("SYBEMEXKeyV8") <> "" And SYBEMEXKeyV8 <> "" Then
                                flxCatParts.Rows(rRow.Index).Style = ACColours.BlueLine
                            Else

                                flxCatParts.Rows(rRow.Index).Style = ACColours.GreenLine
                            End If

                            If Not Trim(field(cmbVrm.Text, "-", 1)) = "" Then

                                ' The history table is filtered on this row's part number and the
                                ' current registration; any hit puts the tick image in column 6.
                                Dim vw As New DataView(ACDATASET.Tables("ACHistory"))
                                vw.RowFilter = "[Catalogue Part] ='" & rRow("Part Number") & "' and Reg ='" & Trim(field(cmbVrm.Text, "-", 1)) & "'"

                                Dim dt As DataTable = vw.ToTable()

                                If dt.Rows.Count > 0 Then
                                    flxCatParts.SetCellImage(rRow.Index, flxCatParts.Cols(6).Index, My.Resources.tick3)
                                End If

                            End If
                    End Select

                ElseIf rRow("Sec") = "OWN" Then
                    ' Own-stock rows are purple whatever their v7 value.
                    flxCatParts.Rows(rRow.Index).Style = ACColours.PurpleLine
                End If
            End If

        Next

        WriteAClog("setv7lines end")

    End Sub


    Private Sub FlashyButton1_Click(sender As Object, e As EventArgs) Handles FlashyButton1.Click
        ' The dataset and mark series are set on frmHistory's default instance before it is shown
        ' modally, so the form can read them when it opens.
        frmHistory.ACHistoryPassThrough = ACDATASET
        frmHistory.MarkSeries = lblMrkSeries.Text
        frmHistory.ShowDialog(Me)

    End Sub

End Class
End Namespace
