' Handles the parts grid and the cascading make, model, sub-model, engine and year selectors that
' drive it. Changing a selector or picking a car from ddCarList leads to RePopulatePartsGrid,
' which copies the selections into the Cur fields and reloads details. It then refreshes Sinfo,
' the part image and the AutoPart grid through GetACPart, the same three calls that keyboard moves
' in flxCatParts make. The shared KeepRunning flag stops one programmatic combo change from
' cascading into the others, and lstSelYear's handler is what turns it back on. Option Compare
' Text makes the = and <> string tests here case-insensitive.
Option Compare Text

Namespace Dalnoren
Partial Public Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Keyboard moves change the current row, so the side panels are refreshed in the same order
    ''' RePopulatePartsGrid uses.
    ''' </summary>
    Private Sub flxCatParts_KeyUp(sender As Object, e As KeyEventArgs) Handles flxCatParts.KeyUp
        PopulateSinfo()
        DisplayPartImage()
        GetACPart()
    End Sub

    Private Sub flxCatParts_MouseEnterCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxCatParts.MouseEnterCell

        ' A failed download or unreadable image raises an exception that the outer Catch absorbs,
        ' so the handler ends without setting the tooltip.
        Try

            ' Only column 4 shows image tooltips, and row 0 is the header row, so it is skipped.
            If e.Col = 4 And e.Row > 0 Then
                Dim RowItem As C1.Win.C1FlexGrid.Row = flxCatParts.Rows(e.Row)

                Dim curImgPath As String = RowItem("ImgPath")
                Dim imgArray As String() = New String(-1) {}
                Dim multiImage As Boolean = False
                Dim wbClient As New Net.WebClient
                Dim memStream As New IO.MemoryStream
                Dim tooltipText As System.Text.StringBuilder

                Try
                If curImgPath <> "" Then
                    Dim imgPath As String = PicUrl & RowItem("ImgPath")
                    ' A "~" list names extra images that share the base file name: PicUrl plus
                    ' abc.jpg~1~2 yields abc.jpg, abc1.jpg and abc2.jpg, in that order.
                    If imgPath.Contains("~") Then
                        multiImage = True
                        ' Taking the substring from the first "~" leaves an empty first element,
                        ' which keeps the base image in the list. Inserting before the last dot
                        ' puts each suffix ahead of the extension.
                        imgArray = imgPath.Substring(imgPath.IndexOf("~")).Split("~")
                        imgPath = imgPath.Remove(imgPath.IndexOf("~"))
                        Dim intVar As Integer
                        For intVar = 0 To imgArray.Length - 1
                            imgArray(intVar) = imgPath.Insert(imgPath.LastIndexOf("."), imgArray(intVar))
                        Next
                    End If

                    ' One image is added as TempImg. Several are laid out in one table row as
                    ' TempImg1, TempImg2 and so on. Each is downloaded synchronously inside this
                    ' mouse event.
                    If Not multiImage Then
                        tooltipText = New System.Text.StringBuilder
                        Dim imgBuffer As Byte() = wbClient.DownloadData(imgPath)
                        memStream = New IO.MemoryStream(imgBuffer)
                        Dim imgTag As System.Drawing.Image = Image.FromStream(memStream)
                        ' A new tooltip object replaces the form's ToolTip field on every hover,
                        ' and MouseLeaveCell disposes it.
                        ToolTip = New C1.Win.C1SuperTooltip.C1SuperTooltip
                        ToolTip.Images.Add("TempImg", imgTag)
                        tooltipText.Append("<html><body>")
                        tooltipText.Append("<img src=""TempImg"" />")
                        tooltipText.Append("</body></html>")
                    Else
                        ToolTip = New C1.Win.C1SuperTooltip.C1SuperTooltip
                        tooltipText = New System.Text.StringBuilder
                        tooltipText.Append("<html><body><table><tr>")
                        Dim i As Integer = 1
                        For Each img As String In imgArray
                            Dim imgBuffer As Byte() = wbClient.DownloadData(img)
                            memStream = New IO.MemoryStream(imgBuffer)
                            Dim imgTag As System.Drawing.Image = Image.FromStream(memStream)
                            Dim imgIdentifier As String = "TempImg" & i
                            ToolTip.Images.Add(imgIdentifier, imgTag)
                            tooltipText.Append("<td>")
                            tooltipText.Append("<img src=" & imgIdentifier & " />")
                            tooltipText.Append("</td>")
                            i += 1
                        Next
                        tooltipText.Append("</tr></table></body></html>")
                    End If
                    ToolTip.IsBalloon = True
                    ToolTip.RoundedCorners = True
                    ToolTip.BackgroundGradient = C1.Win.C1SuperTooltip.BackgroundGradient.None
                    ToolTip.BackColor = Color.White
                    ToolTip.SetToolTip(flxCatParts, tooltipText.ToString)
                End If
                Finally
                    wbClient.Dispose()
                    memStream.Dispose()
                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub flxCatParts_MouseLeaveCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxCatParts.MouseLeaveCell

        ' The DataSource test skips leave events while the grid is unbound. The ToolTip test
        ' covers a leave before any hover has created one.
        If e.Col = 4 And e.Row > 0 And flxCatParts.DataSource IsNot Nothing Then
            Dim RowItem As C1.Win.C1FlexGrid.Row = flxCatParts.Rows(e.Row)

            Dim curImgPath As String = RowItem("ImgPath")
            If curImgPath <> "" AndAlso ToolTip IsNot Nothing Then
                ToolTip.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Looks up the current flxCatParts part through ACLink.APGetPrices and loads the reply into
    ''' the AutoPartParts table shown by flxAutoPartDets. If the parts grid is unbound, the details
    ''' grid is left cleared.
    ''' </summary>
    Private Sub GetACPart()

        flxAutoPartDets.DataSource = Nothing
        flxAutoPartDets.Clear()

        'get info from autopart for display and use in customer orders
        If flxCatParts.DataSource IsNot Nothing Then
            'clear previous info
            PopAPCust()
            Dim Part As String = flxCatParts.Rows(flxCatParts.Row)("Part Number")
            Dim xAns As String = String.Empty
            Dim xLabRate As String = String.Empty

            flxAutoPartDets.DataSource = Nothing

            ' xAns holds records separated by "^" with fields separated by "~". The table is
            ' emptied first, so an empty reply leaves no stale rows.
            ACLink.APGetPrices(Part, xLabRate, Cust1, Cust2, xAns)
            ACDATASET.Tables("AutoPartParts").Clear()
            If xAns <> "" Then
                Dim APPartArr As String() = xAns.Split("^")
                For Each Pchunk As String In APPartArr
                    ' Each record needs at least five fields, because index 4 is read
                    ' unconditionally. Fields 0, 1, 2, 4, 6, 7 and 14 map to part, description,
                    ' Cust1, Free, product information, order quantity and Cust2. For example,
                    ' P1~Pad~9.99~x~3 fills only the first four of these.
                    Dim APPartDets As String() = Pchunk.Split("~")
                    Dim drAP As DataRow
                    drAP = ACDATASET.Tables("AutoPartParts").NewRow
                    drAP("Part Number") = APPartDets(0)
                    drAP("Description") = APPartDets(1)
                    drAP("Qty") = ""
                    drAP("Free") = APPartDets(4)
                    drAP("Cust1") = APPartDets(2)

                    If APPartDets.Length > 6 Then
                        If APPartDets.Length > 7 Then drAP("Order Qty") = APPartDets(7)
                        drAP("Product Information") = APPartDets(6)
                    End If
                    If APPartDets.Length > 14 Then
                        drAP("Cust2") = APPartDets(14)
                    End If
                    ACDATASET.Tables("AutoPartParts").Rows.Add(drAP)
                Next
                flxAutoPartDets.AutoResize = True
                flxAutoPartDets.DataSource = ACDATASET.Tables("AutoPartParts")
                ' The Cust1 caption comes from ACLink, while the Cust2 caption comes from the
                ' Cust2 passed to APGetPrices.
                flxAutoPartDets.Cols("Cust1").Caption = ACLink.Cust1
                flxAutoPartDets.Cols("Cust2").Caption = Cust2
            End If
            ' These display settings are applied whether or not the reply was empty.
            flxAutoPartDets.ScrollBars = ScrollBars.Both
            flxAutoPartDets.Cols(0).Visible = False
            flxAutoPartDets.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
            flxAutoPartDets.Styles.EmptyArea.BackColor = Color.WhiteSmoke

        End If

    End Sub
    Private Sub RunLink()

        Try
            ACConnect = New bellaRix.clsConnect
            ACLink = ACConnect.ACatLink
        Catch ex As Exception
            ' Concatenating Nothing yields an empty string, so only this method's name reaches
            ' E7000.
            E7000(Nothing & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try

    End Sub
    Private Sub DisplayPDF()
        ' Only column 4 links to a PDF. ReturnPDFXinfoPostion picks which XinfoN field holds it,
        ' and 0 means none.
        If Me.flxCatParts.Cols(Me.flxCatParts.Col).Index = 4 Then
            Dim RowItem As C1.Win.C1FlexGrid.Row = flxCatParts.Rows(flxCatParts.Row)
            Dim xinfo As Integer = 0
            Dim xURL As String = String.Empty

            xinfo = ReturnPDFXinfoPostion(RowItem)
            If xinfo > 0 Then
                ' With PicUrl ending in images/ and Xinfo2 of ab12.pdf, xURL ends in
                ' PDF/ab12/index.html. The Xinfo value must contain a dot, since the extension is
                ' cut at its last dot.
                xURL = Replace(PicUrl, "images", "PDF") & RowItem("Xinfo" & xinfo).ToString.Remove(RowItem("Xinfo" & xinfo).ToString.LastIndexOf(".")) & "/index.html"
                frmWhatsNew.xWhichScreen = 3
                frmWhatsNew.xNoteUrl = xURL
                frmWhatsNew.ShowDialog()

            End If
        End If
    End Sub
    Private Sub flxCatParts_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles flxCatParts.AfterSort
        SetImageCol()
    End Sub

    Private Sub ddCarList_DropDownClosed(sender As Object, e As C1.Win.C1Input.DropDownClosedEventArgs) Handles ddCarList.DropDownClosed

        ' Only a five-part "Make^Model^Sub-model^Engine^Year" entry is applied; any other text is
        ' ignored. The guard is held off while the combos are assigned, since when KeepRunning is
        ' set each combo's TextChanged handler clears the levels below it.
        Dim xCar() As String = ddCarList.Text.Split("^")
        If xCar.Count = 5 Then
            Dim xKeep As Boolean = KeepRunning
            KeepRunning = False
            lstSelMod.Text = xCar(1)
            lstSelSmod.Text = xCar(2)
            lstSelEng.Text = xCar(3)
            ' Year is assigned last. With the guard off, lstSelYear's handler sets KeepRunning
            ' back on when the year text changes, so the restore below only matters if the year
            ' did not change.
            lstSelYear.Text = xCar(4)
            If xKeep Then KeepRunning = True
            ' The make replaces the combined entry in ddCarList, and NoPartsSec is cleared before
            ' the single reload.
            ddCarList.Text = xCar(0)
            NoPartsSec = ""
            RePopulatePartsGrid()
        End If
    End Sub

    ''' <summary>
    ''' A new model invalidates sub-model, engine and year, so their lists and text are cleared
    ''' before one reload. The guard stays off so those combos' handlers do not reload as well.
    ''' </summary>
    Private Sub lstSelMod_TextChanged(sender As Object, e As EventArgs) Handles lstSelMod.TextChanged
        If KeepRunning Then
            KeepRunning = False
            lstSelSmod.ClearItems()
            lstSelEng.ClearItems()
            lstSelYear.ClearItems()

            lstSelSmod.Text = ""
            lstSelEng.Text = ""
            lstSelYear.Text = ""
            RePopulatePartsGrid()
        End If
    End Sub

    ''' <summary>
    ''' Same cascade one level down: engine and year are cleared before the reload.
    ''' </summary>
    Private Sub lstSelSmod_TextChanged(sender As Object, e As EventArgs) Handles lstSelSmod.TextChanged
        If KeepRunning Then
            KeepRunning = False
            lstSelEng.ClearItems()
            lstSelYear.ClearItems()
            lstSelEng.Text = ""
            lstSelYear.Text = ""
            RePopulatePartsGrid()
        End If
    End Sub

    Private Sub lstSelEng_TextChanged(sender As Object, e As EventArgs) Handles lstSelEng.TextChanged
        If KeepRunning Then
            KeepRunning = False
            ' An unknown engine offers every year from the current year down to 1980. For a
            ' current year Y, the loop runs 0 to Y-1980 and adds Y-1979 items. The year text is
            ' kept here, while a known engine clears it.
            If lstSelEng.Text = "(Unknown)" Then
                lstSelYear.ClearItems()
                'populate year combo with every year back to 1980
                Dim xYear As Object = Format(Now(), "yyyy", False)
                Dim xYearStart As Object = "1980"
                Dim xTotal As Object = Val(xYear) - Val(xYearStart)
                For intI As Integer = 0 To xTotal
                    lstSelYear.AddItem(xYear - intI)
                Next
            Else
                lstSelYear.ClearItems()
                lstSelYear.Text = ""
            End If
            RePopulatePartsGrid()
        End If

    End Sub
    ''' <summary>
    ''' Reloads only while Panel1 is visible. The "(Unknown)" engine is passed on as CurEng "0".
    ''' </summary>
    Private Sub RePopulatePartsGrid()

        If Panel1.Visible Then
            CurMake = ddCarList.Text
            CurModel = lstSelMod.Text
            CurSMod = lstSelSmod.Text
            If lstSelEng.Text = "(Unknown)" Then
                CurEng = "0"
            Else
                CurEng = lstSelEng.Text
            End If
            CurYear = lstSelYear.Text
            DisplayDets()

            ' When NoPartsSec is set and NoEngSec is empty, frmConfig is shown modally with
            ' lblInfo's text and the details are reloaded after it closes. Otherwise NoEngSec is
            ' reset for the next pass.
            If NoPartsSec <> "" And NoEngSec = "" Then
                With frmConfig
                    .xScr = False
                    .xSgrp = lblInfo.Text
                    .xSOther = True
                    frmConfig.ShowDialog()
                End With
                DisplayDets()
            Else
                NoEngSec = ""
            End If

            PopulateSinfo()
            DisplayPartImage()
            GetACPart()

        End If

    End Sub

    ''' <summary>
    ''' A year change while KeepRunning is off only sets the guard back on. A year change while it
    ''' is on reloads the grid.
    ''' </summary>
    Private Sub lstSelYear_TextChanged(sender As Object, e As EventArgs) Handles lstSelYear.TextChanged
        If KeepRunning Then
            RePopulatePartsGrid()
        Else
            KeepRunning = True
        End If

    End Sub


    ''' <summary>
    ''' Fills the selectors from separate make, model, sub-model, engine and year strings. The guard
    ''' is turned off only when Panel1 is visible, which stops each assignment from triggering a
    ''' reload.
    ''' </summary>
    Private Sub VRMPopulateCarListSelections(Make As String, Model As String, SModel As String, EngS As String, Year As String)

        If Panel1.Visible Then
            KeepRunning = False
        End If
        ' Hyphens in the make and model become spaces before display.
        Make = Capitalise(Make)
        ddCarList.Text = Capitalise(Make.Replace("-", " "))
        Model = Capitalise(Model.Replace("-", " "))
        lstSelMod.Text = Model
        SModel = Capitalise(SModel)
        ' The sub-model is matched word by word against lstSelSmod's items. Each word that
        ' FindString locates overwrites the text, so the last match wins, and with no match the
        ' text is unchanged.
        Dim words As String() = SModel.Split(New Char() {" "c})
        For Each item As String In words
            If lstSelSmod.FindString(item) > -1 Then

                lstSelSmod.Text = item
            End If
        Next

        ' Setting the year last lets lstSelYear's handler re-arm the guard when the year text
        ' changes.
        lstSelEng.Text = EngS
        lstSelYear.Text = Year
    End Sub

End Class
End Namespace
