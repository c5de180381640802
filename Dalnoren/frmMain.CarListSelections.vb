' Handles the vehicle picker on the main form: make, model, sub-model, engine and year boxes that
' cascade, plus a parts-grid refresh driven by them. Choosing a model, sub-model or engine clears
' every box below it and refills the next one. RePopulatePartsGrid copies the chosen values into
' the shared Cur* fields before it rebuilds the grid and panels. VRMPopulateCarListSelections runs
' the same cascade from code, setting each level in order because each fill reads the level above.
' Option Compare Text makes the string tests here, such as "(Unknown)" and the CurModel check,
' ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports bellaRix
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Text.RegularExpressions
Imports System.Reflection
Imports System.Threading.Thread

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Builds a new connection object and keeps its link in ACLink; any error goes to E7000 tagged
    ''' with this method's name.
    ''' </summary>
    Private Sub RunLink()
        Dim foo As Object
        Try
            ACConnect = New clsConnect
            ACLink = ACConnect.ACatLink
        Catch ex As Exception
            E7000(foo & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub DisplayPDF()

        Dim myRow As C1.Win.C1FlexGrid.Row = flxCatParts.Rows(flxCatParts.Row)
        Dim PdfLocation As String = String.Empty
        ' A position above zero means the current part row has a usable Xinfo column.
        Dim NoteXpos As Integer = ReturnPDFXinfoPostionLOCAL(myRow)
        Dim PDFImgUrl As String

        If NoteXpos > 0 Then
            ' Swaps "images" for "PDF" in PicUrl, ignoring case, and appends the Xinfo value cut
            ' at its last "." plus "/index.html". For example, Xinfo "ab12.pdf" gives
            ' ".../PDF/ab12/index.html".
            PDFImgUrl = Replace(PicUrl, "images", "PDF", 1, -1, vbTextCompare) & myRow("Xinfo" & NoteXpos).ToString.Remove(myRow("Xinfo" & NoteXpos).ToString.LastIndexOf(".")) & "/index.html"
            frmWhatsNew.xWhichScreen = 3
            frmWhatsNew.xNoteUrl = PDFImgUrl
            frmWhatsNew.ShowDialog()
        End If

    End Sub
    Private Sub DisplayHistory()

        Dim myCol As C1.Win.C1FlexGrid.Column = flxCatParts.Cols(flxCatParts.Col)
        ' The history dialog gets the whole dataset and the part number of the selected grid row,
        ' then opens modally over this form.
        frmHistory.ACHistoryPassThrough = ACDATASET
        frmHistory.LookupPartNo = flxCatParts.Rows(flxCatParts.Row)("Part Number")
        frmHistory.ShowDialog(Me)

    End Sub
    Private Sub flxCatParts_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles flxCatParts.AfterSort
        ' Sorting reorders the rows, so the tick boxes are rebuilt whenever a compare lookup is
        ' active.
        If (CompareLookup <> emVRMLookup_NONE) Then AddTickBox(flxCatParts)
    End Sub
    Private Sub ddCarList_DropDownClosed(sender As Object, e As C1.Win.C1Input.DropDownClosedEventArgs) Handles ddCarList.DropDownClosed
        ' A dropdown entry holding five "^"-separated parts is read as make, model, sub-model,
        ' engine and year, in that order. Any other text is left as typed.
        Dim xSplit() As String = Me.ddCarList.Text.Split("^")
        If xSplit.Count = 5 Then

            'Stop running facets on each change
            KeepRunning = False
            Me.lstSelMod.Text = xSplit(1)
            Me.lstSelSmod.Text = xSplit(2)
            Me.ddCarList.Text = xSplit(0)
            Me.lstSelEng.Text = xSplit(3)
            Me.lstSelYear.Text = xSplit(4)
            CurFuel = "" 'this is set as it can occur so quick when trying to refresh it's not ready and then is blank in the displaydets.
            NoPartsSec = ""
            ' KeepRunning is turned back on before the grid refresh so that the refresh runs
            ' normally.
            KeepRunning = True

            RePopulatePartsGrid()

            Me.lblMrkSeries.Text = String.Empty

        End If

    End Sub
    Private Sub lstSelMod_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelMod.DropDown
    End Sub
    Private Sub lstSelMod_Leave(sender As Object, e As System.EventArgs) Handles lstSelMod.Leave
        Console.WriteLine("Lstselmod-leave")
        Dim foo As Object = Nothing

        Try

            ' Dependents are cleared only when the model differs from the last one left. CurModel
            ' is then updated, so the next Leave compares against this value.
            If Me.lstSelMod.Text <> CurModel Then
                'clear the dependents
                Me.lstSelSmod.Items.Clear()
                Me.lstSelSmod.Text = ""
                PopulateCmbSModel(Me.lstSelSmod, Me.lstSelEng, Me.lstSelMod)
            End If
            CurModel = Me.lstSelMod.Text

        Catch ex As Exception
            E7000(foo & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub
    Private Sub lstSelMod_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSelMod.MouseClick

    End Sub
    Private Sub lstSelMod_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelMod.SelectedIndexChanged


        ' A new model makes every lower level stale, so sub-model, engine and year are emptied
        ' before the sub-models are reloaded.
        Me.lstSelSmod.Items.Clear()
        Me.lstSelEng.Items.Clear()
        Me.lstSelYear.Items.Clear()
        Me.lstSelSmod.Text = ""
        Me.lstSelEng.Text = ""
        Me.lstSelYear.Text = ""

        PopulateCmbSModel(Me.lstSelSmod, Me.lstSelEng, Me.lstSelMod)

    End Sub
    Private Sub lstSelSmod_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelSmod.DropDown
    End Sub
    Private Sub lstSelSmod_Leave(sender As Object, e As System.EventArgs) Handles lstSelSmod.Leave
        CurSMod = Me.lstSelSmod.Text
    End Sub
    Private Sub lstSelSmod_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelSmod.SelectedIndexChanged
        ' A new sub-model empties engine and year and reloads only the engines.
        Me.lstSelEng.Items.Clear()
        Me.lstSelYear.Items.Clear()
        Me.lstSelEng.Text = ""
        Me.lstSelYear.Text = ""
        PopulateCmbEng(Me.lstSelSmod, Me.lstSelEng, Me.lstSelMod)

    End Sub

    Private Sub lstSelEng_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelEng.DropDown
    End Sub
    Private Sub lstSelEng_Leave(sender As Object, e As System.EventArgs) Handles lstSelEng.Leave
        CurEng = Me.lstSelEng.Text
    End Sub

    Private Sub lstSelEng_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSelEng.MouseClick

    End Sub
    Private Sub lstSelEng_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelEng.SelectedIndexChanged

        ' "(Unknown)" engine skips the normal year lookup and fills a fixed year range instead.
        If Me.lstSelEng.Text = "(Unknown)" Then
            'No need for a fuel selection then!
            CurFuel = ""

            Me.lstSelYear.Items.Clear()
            ' this sets the minimum selectable year,
            Dim a = Format(Now, "yyyy", False)
            Dim b = "1980"
            ' With a current year 45 past 1980, c is 45 and the loop adds 46 years, newest first,
            ' down to 1980.
            Dim c = Val(a) - Val(b)
            Dim i As Object
            For i = 0 To c Step 1

                lstSelYear.Items.Add(a - i)
            Next i


            ' Leaving here stops PopulateCmbYear from replacing the fixed list.
            Exit Sub
        End If

        Me.lstSelYear.Items.Clear()
        Me.lstSelYear.Text = ""

        ' A known engine reloads the years for the chosen make, model, sub-model and engine.
        PopulateCmbYear(Me.lstSelSmod, Me.lstSelEng, Me.lstSelMod, Me.ddCarList.Text, Me.lstSelYear)

    End Sub

    Private Sub RePopulatePartsGrid()
        ' Nothing happens unless the parts panel is showing.
        If pnlCatParts.Visible = True Then
            WriteAClog("Displaydets start  - RePopulatePartsGrid")

            CurMake = Me.ddCarList.Text
            CurModel = Me.lstSelMod.Text
            CurSMod = Me.lstSelSmod.Text
            'If we select (unknown) on the engine no point in taking any actions as nothing will display.
            If Me.lstSelEng.Text = "(Unknown)" Then
                MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                ' CurMake, CurModel and CurSMod were already updated before this exit, but the
                ' grid is not rebuilt.
                Exit Sub
            Else
                CurEng = Me.lstSelEng.Text
            End If
            CurYear = Me.lstSelYear.Text

            OtherSec = ""

            ' The supplier lists and the shortcut flag are reset so that DisplayDetsNew2015 starts
            ' from a clean state.
            NonePreff1SuppliersDone.Clear()
            NonePreff1Suppliers.Clear()

            _ShortcutProdCodes = False
            DisplayDetsNew2015()

            If ACDATASET.Tables("CatParts").Rows.Count = 0 Then
                ' An empty result with suppliers listed in NonePreff1Suppliers is handled by
                ' marking every value in the Supplier filter as filtered and reapplying the
                ' filters. If no suppliers are listed, alternative suppliers are offered instead.
                If NonePreff1Suppliers.Count > 0 Then

                    ' Only an exact BrandFilterV2 filter is handled; a subclass or any other
                    ' filter type is skipped.
                    If flxCatParts.Cols("Supplier").Filter.GetType = GetType(BrandFilterV2) Then
                        Dim curColFilter As BrandFilterV2 = flxCatParts.Cols("Supplier").Filter
                        For Each xItem In curColFilter.FilterValues
                            curColFilter.Filtered.Add(xItem)
                        Next
                        flxCatParts.ApplyFilters()
                    End If

                Else
                    ShowAltSuppliers()

                End If

            End If

            If ShowPnlFacet = True Then
                PopulateFacetLists()
            End If

            ' These panels are refreshed after the grid is rebuilt, in this order, so that each
            ' one reads the new parts data.
            PopulateSinfo()
            DisplayPartImage()
            GetACPart()
            SelectAPGridPart()
            ResizePartImg()
            WriteAClog("Displaydets finish  - RePopulatePartsGrid")
        End If

    End Sub
    Private Sub lstSelYear_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelYear.DropDown
    End Sub
    Private Sub lstSelYear_Leave(sender As Object, e As System.EventArgs) Handles lstSelYear.Leave
        CurYear = Me.lstSelYear.Text
    End Sub
    Private Sub lstSelYear_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSelYear.MouseClick
    End Sub
    Private Sub lstSelYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelYear.SelectedIndexChanged
    End Sub

    Public Sub VRMPopulateCarListSelections(ByVal Make As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal Year As String)

        Try

            ' An engine size with no "." or "," is passed through Format with "0.0" to give it a
            ' decimal part. In RunEurope mode any comma separator becomes a dot.
            If EngS.Replace(",", ".").Contains(".") = False Then ' <--needs the decimal in an odd number of format sometimes!
                EngS = Format(EngS, "0.0", False)
                If RunEurope Then
                    EngS = EngS.Replace(",", ".")
                End If
            End If

            With Me
                .ddCarList.Text = Make

                ' Each level must be set before the next populate call, because each fill reads
                ' the boxes above it.
                PopulateModel(Make, .lstSelMod)

                .lstSelMod.Text = Model

                PopulateCmbSModel(.lstSelSmod, .lstSelEng, .lstSelMod)

                SModel = Capitalise(SModel)
                ' FindString matches by prefix. If the whole sub-model text has no match, each
                ' word is tried and the last matching word wins, since the loop does not stop
                ' early.
                If .lstSelSmod.FindString(SModel) > -1 Then
                    .lstSelSmod.Text = SModel
                Else
                    Dim xSplit() As String = SModel.Split(" ")
                    For Each word In xSplit
                        If .lstSelSmod.FindString(word) > -1 Then
                            .lstSelSmod.Text = word
                        End If
                    Next
                End If

                PopulateCmbEng(.lstSelSmod, .lstSelEng, .lstSelMod)

                .lstSelEng.Text = EngS

                ' Years are loaded only when an engine size is present.
                If EngS <> "" Then
                    PopulateCmbYear(.lstSelSmod, .lstSelEng, .lstSelMod, .ddCarList.Text, .lstSelYear)

                    If .lstSelYear.FindStringExact(Year) > -1 Then
                        .lstSelYear.Text = Year

                        'this is to catch the scenario of the start / end year marking the akm as being outside the range / index setup
                        'when the modelindex definitions have not been amended in years to come.
                    ElseIf Year < .lstSelYear.Items.Item(.lstSelYear.Items.Count - 1) AndAlso
                       ACDATASET.Tables("VRM").Rows.Count > 0 AndAlso
                        (ACDATASET.Tables("VRM").Rows(17)(0) <> "" And
                        Len(ACDATASET.Tables("VRM").Rows(17)(0))) AndAlso Strings.Right(ACDATASET.Tables("VRM").Rows(17)(0), 4) = .lstSelYear.Items.Item(.lstSelYear.Items.Count - 1) Then
                        .lstSelYear.Text = Strings.Right(ACDATASET.Tables("VRM").Rows(17)(0), 4)

                    ElseIf Trim(Year) = "" Then
                        MsgBox("Please select a valid Year for this vehicle, VRM Year Of Manufacture is blank.", MsgBoxStyle.Information)

                    ElseIf Trim(EngS) <> "" Then ' Overrides the yr clash mssg if there is no vehicle match on engine size - its only a lookup job really... found 25/10/2019
                        .lstSelYear.Text = Year

                        MsgBox("Please note the Year from the VRM lookup is outside the Model Index Year range for this vehicle, please select a valid year to display data. ", MsgBoxStyle.Information)

                    End If


                End If
            End With
        Catch ex As Exception
            ' Errors are reported to E7000 under this method's name, and any selections made
            ' before the error are kept.
            E7000(System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)


        End Try
    End Sub

End Class
End Namespace
