' Builds a cross-reference grid for a part number from a remote service, ordered so preferred
' suppliers come first, and drives an image preview, a part-info grid and image tooltips from the
' selected row. DisplayXrefGrid fills flxGrid and names it "XRef". The shared click, Up/Down and
' hover handlers switch on that name: a grid named "Buyers" loads part info through PopulateSinfo,
' while "XRef" copies the cross reference into the textbox or calls GetPart. DisplayPartImage
' writes a small HTML page for the embedded browser, and DocumentCompleted then fits the image to
' the browser using CalculateDisplaySize. MouseEnterCell replaces the shared ToolTip field and
' MouseLeaveCell disposes it. Under Option Compare Text, the = and <> string tests here ignore
' case.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Text
Imports XArrayDBObject.XCOMP
Imports XArrayDBObject.XTYPE
Imports XArrayDBObject.XORDER

Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " xref and partinfo subs "

    'Refreshes the data with every search
    Private Sub DisplayXrefGrid(ByVal PartNo As String)
        Try
            ' Any exception below is logged by the Catch, which skips the rest of the
            ' refresh and the End log line.
            WriteAClog("DisplayXrefGrid" & " - Start")

            ' EnableIncBtn runs only when ApartLink is True; otherwise the refresh leaves that
            ' button state as it was.
            If ApartLink = True Then
                EnableIncBtn()
            End If


            ' The table is rebuilt from scratch on every search, so old results never carry over.
            ' All ten columns are strings, and the grid layout that later code indexes by position
            ' (the inserted column 5, and column 5 in the hover handlers) follows from this column
            ' order.
            Dim dt As New DataTable
            Dim dcolImgPath As New DataColumn("Supplier Name", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("Cross Reference", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("Cross Reference Supplier Name", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("Product", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("ImgPath", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("Sec", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("PrefOrder", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("Prefix", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("SubProdCode", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            dcolImgPath = New DataColumn("ProdCode", Type.GetType("System.String"))
            dt.Columns.Add(dcolImgPath)
            Dim drow As DataRow
            Dim Prefix As String
            Dim PrefOrder As Object

            ' savedPartNo takes the textbox text, which is not necessarily the PartNo argument
            ' sent to the service.
            savedPartNo = txtBuyXref.Text
            Dim ds As DataSet

            ' RunBackupURL picks between two service proxies called with the same arguments. The
            ' password is passed through Enc.Encr in both cases.
            If RunBackupURL = False Then
                ds = ACwebV8DataRev1.GetCref(UserName, Enc.Encr(Password, False), PartNo)
            Else
                ds = AcwebBackupV8AllServiceRev1.GetCref(UserName, Enc.Encr(Password, False), PartNo)
            End If

            Dim sarr() As String = Nothing
            Dim drexists As DataRow
            ' An empty AC table leaves dt with no rows, and the grid is still rebound below, so an
            ' empty search clears the previous results.
            If ds.Tables("AC").Rows.Count > 0 Then
                For Each acRow As DataRow In ds.Tables("AC").Rows
                    drow = dt.NewRow
                    ' Each record is one ^-delimited string: supplier, cross reference,
                    ' cross-reference supplier, product, image path, sub-product code, then
                    ' optional Sec and ProdCode. At least six fields are needed. A shorter record
                    ' throws, and the Catch then logs it and abandons the whole refresh.
                    sarr = acRow(0).ToString.Split("^")
                    ' A record with an empty supplier field is skipped. Otherwise the filter looks
                    ' for an earlier row with the same cross reference, doubling single quotes for
                    ' the filter syntax (O'Neil becomes 'O''Neil'), so only the first occurrence
                    ' is kept. DataTable string matching is case-insensitive by default, so AB1
                    ' and ab1 count as duplicates.
                    If sarr(0) <> "" Then
                        drexists = dt.Select("[Cross Reference] = '" & sarr(1).Replace("'", "''") & "'").FirstOrDefault
                    End If
                    If sarr(0) <> "" And drexists Is Nothing Then
                        drow("Supplier Name") = Capitalise(sarr(0))
                        drow("Cross Reference") = sarr(1)
                        drow("Cross Reference Supplier Name") = sarr(2)
                        drow("Product") = sarr(3)
                        drow("ImgPath") = sarr(4)
                        drow("SubProdCode") = sarr(5)
                        ' These defaults are written only when a Sec field exists. A record with
                        ' exactly six fields leaves Prefix and PrefOrder as DBNull.
                        PrefOrder = ""
                        Prefix = ""
                        If sarr.Count > 6 Then
                            If sarr(6) <> "" Then
                                drow("Sec") = sarr(6)
                                Dim ArrPos As Integer
                                ' The lookup key joins Sec and the sub-product code: Sec "A" with
                                ' code "123" searches PrefAr2 for "A^123". Find returns a row
                                ' index, and any index of 0 or more counts as a preferred match.
                                ArrPos = PrefAr2.Find(0, 4, sarr(6) & "^" & sarr(5), XORDER_ASCEND, XCOMP_EQ, XTYPE_DEFAULT)
                                If ArrPos >= 0 Then
                                    ' The "X^" and "Z^" tags make preferred rows sort ahead of all
                                    ' others under the ascending PrefOrder sort, and the supplier
                                    ' name orders rows within each group. For example, "X^Beta"
                                    ' sorts before "Z^Alpha".
                                    PrefOrder = "X^" & sarr(2)
                                    ' The displayed prefix comes from column 3 of the matched
                                    ' PrefAr2 row.
                                    Prefix = PrefAr2(ArrPos, 3)
                                Else
                                    PrefOrder = "Z^" & sarr(2)
                                    Prefix = ""
                                End If
                                drow("Prefix") = Prefix
                                drow("PrefOrder") = PrefOrder
                            Else
                                ' An empty Sec is treated like an unmatched one: no prefix, and
                                ' ordering in the "Z^" group.
                                drow("Prefix") = ""
                                drow("PrefOrder") = "Z^" & sarr(2)
                            End If
                        End If
                        ' ProdCode is the optional eighth field and defaults to an empty string
                        ' when the record has no eighth field.
                        If sarr.Count > 7 Then
                            drow("ProdCode") = sarr(7)
                        Else
                            drow("ProdCode") = ""
                        End If
                        dt.Rows.Add(drow)
                    End If
                Next

            End If

            flxGrid.AllowFiltering = True
            ' The sort takes effect through ToTable, which binds a sorted copy, so the grid's row
            ' order is the preference order while dt itself stays in arrival order.
            Dim dv As DataView = New DataView(dt)
            dv.Sort = "PrefOrder ASC"
            flxGrid.DataSource = dv.ToTable
            ' The inserted unbound column at index 5 holds the picture marker set by
            ' SetImageCol(5). The bound columns stay reachable by name after the insert.
            flxGrid.Cols(0).Visible = False
            flxGrid.Cols.Insert(5) 'ImgCol
            flxGrid.Cols(5).Width = 20

            ' These columns are hidden but still hold values that other handlers read by name, for
            ' example ImgPath for images and tooltips.
            flxGrid.Cols("ImgPath").Visible = False
            flxGrid.Cols("Sec").Visible = False
            flxGrid.Cols("PrefOrder").Visible = False
            flxGrid.Cols("Prefix").Visible = False
            flxGrid.Cols("SubProdCode").Visible = False
            flxGrid.Cols("ProdCode").Visible = False
            flxGrid.AutoSizeCols()
            ' The name "XRef" switches the shared grid handlers away from their "Buyers"
            ' behaviour.
            flxGrid.Name = "XRef"
            lblPrefSupp.Visible = True

            HighlightMostPref()

            ' This must follow data binding, because SetImageCol reads ImgPath from every bound
            ' row.
            SetImageCol(5)

            ' The preview and GetPart both work from the currently selected row of the newly bound
            ' grid.
            Call DisplayPartImage()

            Call GetPart()

            ' The part-info grid belongs to the previous selection, so it is cleared after each
            ' new search.
            flxPartInfo.DataSource = Nothing
            ACSetHighlightedLine(flxGrid)
            WriteAClog("DisplayXrefGrid" & " - End")

        Catch ex As Exception
            ' Only the exception message is logged, and the grid is left in whatever state the
            ' failing step reached.
            WriteAClog("DisplayXrefGrid" & " - " & ex.Message)
        End Try

    End Sub

#End Region
    Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

#Region " Image code "

    ''' <summary>
    ''' Clears any style on the given column, then puts the GridPicture resource in that column for
    ''' each data row with a non-empty ImgPath. Row 0 is the header row and is skipped. Rows without
    ''' an image path stay blank.
    ''' </summary>
    Private Sub SetImageCol(ByVal ColNo As Integer)
        flxGrid.Cols(ColNo).Clear(ClearFlags.Style)
        For Each r As Row In flxGrid.Rows
            If r.Index > 0 Then
                If r("ImgPath") <> "" Then
                    flxGrid.SetCellImage(r.Index, flxGrid.Cols(ColNo).Index, My.Resources.GridPicture)
                End If
            End If
        Next

    End Sub

    Private Sub DisplayPartImage()
        Try
            Dim ImagePath As String
            Dim PartNo As String

            ' More than one row means at least one data row below the header. With no data source
            ' or no rows, the preview is blanked.
            If Not flxGrid.DataSource Is Nothing And flxGrid.Rows.Count > 1 Then
                ImagePath = flxGrid.Rows(flxGrid.Row).Item("ImgPath")
                PartNo = txtBuyXref.Text

                Dim fsw As StreamWriter = Nothing

                If ImagePath <> "" Then 'if image exists display
                    'check whether there's a multiple image file
                    If ImagePath.Contains("~") Then
                        ' A "~" marks a multiple-image entry, and the preview shows only the base
                        ' image before the first "~". For example, "p.jpg~b~c" becomes "p.jpg".
                        ImagePath = ImagePath.Remove(ImagePath.IndexOf("~"))
                    End If
                    ' The page name is built from the textbox text. If that text holds path parts
                    ' such as "..\" so that the file would resolve outside the Path & Pcn
                    ' directory, nothing is written and the preview is blanked.
                    If Not IsInBaseFolder(Path & Pcn, Path & Pcn & PartNo & "v.html") Then
                        webPartPic.Navigate("about:blank")
                        Exit Sub
                    End If
                    ' One page per part number, named PartNo followed by "v.html", is rewritten on
                    ' each selection and then loaded into the browser.
                    fsw = OpenWriter(Path & Pcn & PartNo & "v.html", False)
                    ' When ImageProp is 0, the page's body blocks the right-click menu.
                    If ImageProp = 0 Then
                        fsw.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    ' The image source is PicUrl joined directly to the relative image path.
                    fsw.WriteLine("    <img src=" & Chr(34) & PicUrl & ImagePath & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                    fsw.WriteLine("</body>")
                    CloseWriter(fsw, True)
                    'If it exists- display it normally
                    webPartPic.Navigate(Path & Pcn & PartNo & "v.html")

                Else
                    'If no image- blank.html
                    webPartPic.Navigate("about:blank")
                End If
            Else
                webPartPic.Navigate("about:blank")

            End If

        Catch ex As Exception
            WriteAClog("DisplayPartImage" & " - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Appends "v.html" to the base prefix so that both paths are resolved the same way, then
    ''' compares only their directory parts, ignoring case. For example, base "C:\Data\" with file
    ''' "C:\Data\AB12v.html" gives "C:\Data" for both and returns True, while part number "..\AB12"
    ''' resolves to "C:\" and returns False. GetFullPath throws on invalid path characters, and that
    ''' exception reaches the caller's Catch.
    ''' </summary>
    Private Function IsInBaseFolder(ByVal basePrefix As String, ByVal filePath As String) As Boolean
        Dim baseDir As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(basePrefix & "v.html"))
        Dim fileDir As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(filePath))
        Return String.Equals(baseDir, fileDir, StringComparison.OrdinalIgnoreCase)
    End Function

#End Region

#Region " xref mouse and keydown events "

    Private Sub flxGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles flxGrid.Click
        ' MouseRow is 0 on the header and negative outside the rows, so only clicks on data rows
        ' act. On the cross-reference grid, a click copies the row's cross reference into the
        ' textbox but does not run a new search.
        If flxGrid.MouseRow > 0 Then
            DisplayPartImage()
            If flxGrid.Name = "Buyers" Then
                PopulateSinfo()
            Else
                If flxGrid.Rows.Count > 1 And flxGrid.DataSource IsNot Nothing Then
                    txtBuyXref.Text = flxGrid.Rows(flxGrid.Row).Item("Cross Reference")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after every page load, including about:blank. It fits the image, then attaches a
    ''' MouseDown handler to the new document's body.
    ''' </summary>
    Private Sub webPartPic_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles webPartPic.DocumentCompleted
        ResizePartImg()
        AddHandler webPartPic.Document.Body.MouseDown, AddressOf webPartPic_MouseClick
    End Sub

    Private Sub webPartPic_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)
        ' A right press turns off the browser context menu when ImageProp is "0". Every press, of
        ' any button, then sends a Down keystroke to whatever has keyboard focus.
        If e.MouseButtonsPressed = System.Windows.Forms.MouseButtons.Right Then
            If ImageProp = "0" Then webPartPic.IsWebBrowserContextMenuEnabled = False
        End If
        SendKeys.Send("{Down}")
    End Sub

    Private Sub ResizePartImg()
        Dim browswidth As Integer
        Dim browsheight As Integer
        ' The 10 pixels taken off each dimension match the 5-pixel margins set on each side of the
        ' page below.
        browswidth = webPartPic.Width - 10
        browsheight = webPartPic.Height - 10
        Try

            ' A title containing "404" means the page could not be loaded, so the browser is sent
            ' to a blank page instead.
            If InStr(webPartPic.DocumentTitle, "404") <> 0 Then
                webPartPic.Navigate("about:blank")
            End If
            ' Checks if part exists, if not Stop
            If webPartPic.Url.AbsolutePath = "blank" Then Exit Sub

            ' This reads the first image's own width and height attributes. A page with no image,
            ' or an attribute that is not a number, throws here, and the empty Catch leaves the
            ' page as it is.
            Dim e As HtmlElement = webPartPic.Document.Images(0)
            Dim realwidth As Integer = CInt(e.GetAttribute("WIDTH"))
            Dim realheight As Integer = CInt(e.GetAttribute("HEIGHT"))


            Dim sizes() As Integer = CalculateDisplaySize(browswidth, browsheight, realwidth, realheight)
            Dim Newwidth As Integer = sizes(0)
            Dim Newheight As Integer = sizes(1)

            'set properties of the image
            webPartPic.Document.Body.SetAttribute("SCROLL", "NO") ' Disable scroll bars

            ' Sets the page margins to 5 pixels.
            webPartPic.Document.Body.SetAttribute("LEFTMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("RIGHTMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("TOPMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("BOTTOMMARGIN", "5")

            'Sets the width and height properties for the image
            e.SetAttribute("WIDTH", Newwidth)
            e.SetAttribute("HEIGHT", Newheight)
            e.SetAttribute("ALT", String.Format("Original size {0} x {1}, resized to {2} x {3}", realwidth, realheight, Newwidth, Newheight))

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Scales a w by h image to fit inside the browser box, keeping its aspect ratio and enlarging
    ''' or shrinking as needed, and returns width then height. For example, a 290 by 190 box with a
    ''' 400 by 300 image gives a scale of 0.75 and a height of 217, which exceeds 190, so the result
    ''' is 190 high and Floor(190 / 0.75) = 253 wide. If any step fails, the Catch returns the
    ''' original w and h.
    ''' </summary>
    Public Function CalculateDisplaySize(ByVal browserWidth As Integer, ByVal browserHeight As Integer, ByVal w As Integer, ByVal h As Integer) As Integer()
        Dim NewSizes(1) As Integer
        NewSizes(0) = w
        NewSizes(1) = h
        Dim NewHeight As Integer = h
        Dim Newwidth As Integer = w
        Dim scale As Double = 0
        Try
            ' Landscape or square images fit the width first, and portrait images fit the height
            ' first. The other dimension is refitted only if the first fit overflows the box.
            If w >= h Then
                Newwidth = browserWidth
                scale = CDbl(h / w)
                NewHeight = CInt(Math.Floor(browserWidth * scale))
                If NewHeight > browserHeight Then
                    ' Resize with height instead
                    NewHeight = browserHeight
                    Newwidth = CInt(Math.Floor(browserHeight / scale))
                End If
            Else
                NewHeight = browserHeight
                scale = CDbl(w / h)
                Newwidth = CInt(Math.Floor(browserHeight * scale))
                If Newwidth > browserWidth Then
                    ' Resize with width instead
                    Newwidth = browserWidth
                    NewHeight = CInt(Math.Floor(browserWidth / scale))
                End If
            End If
            NewSizes(0) = Newwidth
            NewSizes(1) = NewHeight
        Catch ex As Exception
        End Try

        Return NewSizes
    End Function

    ''' <summary>
    ''' Acts on key release, after the grid has already moved its selection, so each handler sees
    ''' the new row. DoEvents lets queued UI work, such as the browser navigation, run at once.
    ''' </summary>
    Private Sub flxGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flxGrid.KeyUp
        Select Case e.KeyCode
            Case Keys.Up, Keys.Down
                DisplayPartImage()
                If flxGrid.Name = "Buyers" Then
                    PopulateSinfo()
                Else
                    GetPart()
                End If

                ACSetHighlightedLine(flxGrid)
                Application.DoEvents()
        End Select
    End Sub
#End Region

#Region " Tooltip "

    Private Sub flxGrid_MouseEnterCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxGrid.MouseEnterCell
        Dim WebClient As WebClient = Nothing
        Try
            Dim imgpathCol As Integer

            If flxGrid.Name = "Buyers" Then
                ' Each grid keeps its picture marker in a different column: 6 on the buyers grid,
                ' and the inserted column 5 on the cross-reference grid.
                imgpathCol = 6
            Else
                imgpathCol = 5
            End If

            If (e.Col = imgpathCol) And (e.Row > 0) Then
                Dim drow As Row = flxGrid.Rows(e.Row)
                Dim ImagePath As String = drow("ImgPath")
                Dim ImgArr() As String = {}
                Dim MultiImg As Boolean = False
                ' Every time the cursor enters an image cell, each image is downloaded again, and
                ' a new tooltip object replaces the one in the shared ToolTip field.
                WebClient = New WebClient()
                Dim StrBuilder As StringBuilder
                Dim ImageData() As Byte
                Dim mstream As New MemoryStream
                Dim partImage As Image
                Dim FullImgPath As String
                If ImagePath <> "" Then
                    FullImgPath = PicUrl & drow("ImgPath")
                    If FullImgPath.Contains("~") Then
                        MultiImg = True
                        ' Each "~" suffix is inserted before the base name's last dot. For
                        ' example, "p.jpg~b~c" gives the names "p.jpg", "pb.jpg" and "pc.jpg",
                        ' because splitting "~b~c" produces a leading empty entry.
                        ImgArr = FullImgPath.Substring(FullImgPath.IndexOf("~")).Split("~")
                        FullImgPath = FullImgPath.Remove(FullImgPath.IndexOf("~"))
                        For i = 0 To ImgArr.Length - 1
                            ImgArr(i) = FullImgPath.Insert(FullImgPath.LastIndexOf("."), ImgArr(i))
                        Next
                    End If
                    If MultiImg = False Then
                        StrBuilder = New StringBuilder
                        ImageData = WebClient.DownloadData(ServerUrl(FullImgPath))
                        mstream = New MemoryStream(ImageData)
                        ' Copying into a new Bitmap makes the image independent of the source
                        ' stream, so the source image can be disposed at once.
                        Using srcImage As Image = Image.FromStream(mstream)
                            partImage = New Bitmap(srcImage)
                        End Using
                        ToolTip = New C1.Win.C1SuperTooltip.C1SuperTooltip
                        ToolTip.Images.Add("TempImg", partImage)
                        StrBuilder.Append("<html><body>")
                        StrBuilder.Append("<img src=" & Chr(34) & "TempImg" & Chr(34) & " />")
                        StrBuilder.Append("</body></html>")
                    Else
                        ToolTip = New C1.Win.C1SuperTooltip.C1SuperTooltip
                        StrBuilder = New StringBuilder
                        StrBuilder.Append("<html><body><table><tr>")
                        ' Images are registered as TempImg1, TempImg2 and so on, and each one is
                        ' shown in its own cell of a one-row table.
                        Dim i As Integer = 1
                        For Each Img As String In ImgArr
                            ImageData = WebClient.DownloadData(ServerUrl(Img))
                            mstream = New MemoryStream(ImageData)
                            Using srcImage As Image = Image.FromStream(mstream)
                                partImage = New Bitmap(srcImage)
                            End Using
                            Dim imgname As String = "TempImg" & i
                            ToolTip.Images.Add(imgname, partImage)
                            StrBuilder.Append("<td>")
                            StrBuilder.Append("<img src=" & imgname & " />")
                            StrBuilder.Append("</td>")
                            i += 1
                        Next Img

                        StrBuilder.Append("</tr></table></body></html>")
                    End If
                    ToolTip.IsBalloon = True
                    ToolTip.RoundedCorners = True
                    ToolTip.BackgroundGradient = C1.Win.C1SuperTooltip.BackgroundGradient.None
                    ToolTip.BackColor = Color.White
                    ' The tooltip is attached to the whole grid, not to one cell. It is removed
                    ' when the cursor leaves the cell.
                    ToolTip.SetToolTip(flxGrid, StrBuilder.ToString)

                    WebClient.Dispose()
                    mstream.Dispose()

                End If

            End If

        Catch ex As Exception
        Finally
            If WebClient IsNot Nothing Then
                WebClient.Dispose()
            End If
        End Try

    End Sub

    Private Sub flxGrid_MouseLeaveCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxGrid.MouseLeaveCell
        Try
            Dim imgpathCol As Integer

            If flxGrid.Name = "Buyers" Then
                imgpathCol = 6
            Else
                imgpathCol = 5
            End If

            ' The tooltip is disposed only when leaving an image cell whose ImgPath is non-empty,
            ' the same cases in which MouseEnterCell created one. The field keeps pointing at the
            ' disposed object until the next entry replaces it.
            If (e.Col = imgpathCol) And (e.Row > 0) And (flxGrid.DataSource IsNot Nothing) Then
                If CStr(flxGrid.Rows(e.Row).Item("ImgPath")) <> "" Then
                    If ToolTip IsNot Nothing Then
                        ToolTip.Dispose()
                    End If
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "population of the partinfo sub grid"

    Private Sub PopulateSinfo()
        Dim CustSql As String = String.Empty
        Dim ErrVal As String = String.Empty
        Dim SupDat As Object
        Dim xmldoc As XmlDocument
        Dim col As DataColumn

        Dim cCnt As Integer = 1
        Dim x As String = String.Empty
        Dim sarr() As String
        Dim z As Integer
        Dim ProductCode As String


        'Get customer's data if any
        If flxGrid.DataSource IsNot Nothing Then
            Dim drow As Row = flxGrid.Rows(flxGrid.Row)
            ' BuyersCatPart remembers the last row Id loaded, so repeated clicks or key presses on
            ' the same row skip the remote call and leave the part-info grid as it is.
            If drow("Id") <> BuyersCatPart Then
                flxPartInfo.Clear()
                flxPartInfo.DataSource = Nothing
                BuyersCatPart = drow("Id")
            Else
                Exit Sub
            End If

            ' The query sends the user name, the encrypted password and the row Id as URL
            ' parameters.
            CustSql = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & drow("Id") & "&V=64"

            CustSql = FormatUrl(CustSql)
            xmldoc = New XmlDocument
            GetRemoteXML(CustSql, xmldoc, ErrVal, 0)

            If xmldoc.GetElementsByTagName("AC").Count > 0 Then 'Record(s) have been returned
                ' Takes the first AC node's first child text. Field 0 is the product code, field 2
                ' is stored in the shared SubProduct, and the loop below reads fields 1 to 20, so
                ' the record needs at least 21 fields.
                sarr = (xmldoc.SelectSingleNode("//AC").FirstChild.InnerText).Split("^")
                SubProduct = sarr(2)
                ProductCode = sarr(0)
                ' The labels for a product code come from a SuppInfo row whose column 0 matches
                ' it. If none is found, AddDataHeader is called and the search repeated. If the
                ' result is still -1, an empty table is bound.
                z = SuppInfo.Find(0, 0, ProductCode, XORDER_ASCEND, XCOMP_EQ, XTYPE_DEFAULT)
                If z = -1 Then
                    AddDataHeader(ProductCode)
                    z = SuppInfo.Find(0, 0, ProductCode, XORDER_ASCEND, XCOMP_EQ, XTYPE_DEFAULT)
                End If
                ' x1 holds a field's label and x2 holds its value.
                SupDat = New DataTable("CatPartInfo")
                col = New DataColumn("x1", Type.GetType("System.String"))
                SupDat.Columns.Add(col)
                col = New DataColumn("x2", Type.GetType("System.String"))
                SupDat.Columns.Add(col)
                Dim infoRow As DataRow = SupDat.NewRow

                If z >= 0 Then
                    'fill the datarow with the number of columns
                    For i = 1 To 20

                        ' Empty fields are skipped. cCnt goes from 1 to 3 and is reset at once, so
                        ' each non-empty field becomes its own label/value row. For example,
                        ' non-empty fields 3 and 7 give two rows.
                        If sarr(i) <> "" Then
                            x = SuppInfo(z, i)
                            infoRow("x" & cCnt) = x
                            infoRow("x" & cCnt + 1) = sarr(i)
                            cCnt += 2
                            If cCnt > 2 Then
                                cCnt = 1
                                SupDat.Rows.Add(infoRow)
                                infoRow = SupDat.NewRow()
                            End If
                        End If
                    Next
                    If Not IsDBNull(infoRow(0)) Then
                        SupDat.Rows.Add(infoRow)
                    End If
                End If
                flxPartInfo.DataSource = SupDat


                ' With no fixed rows, the first label/value pair shows at the top. Column 1, the
                ' labels, is bold, and wrapping plus AutoSizeRows lets long values grow their
                ' rows.
                flxPartInfo.Cols(0).Visible = False
                flxPartInfo.ScrollBars = ScrollBars.Both
                flxPartInfo.VisualStyle = VisualStyle.Custom
                flxPartInfo.Rows.Fixed = 0
                flxPartInfo.Styles.EmptyArea.BackColor = Color.WhiteSmoke
                flxPartInfo.Cols(1).Style = FontBoldStyle
                flxPartInfo.ExtendLastCol = True
                flxPartInfo.Styles(CellStyleEnum.Normal).WordWrap = True
                flxPartInfo.AllowResizing = AllowResizingEnum.Rows
                flxPartInfo.AutoSizeRows()
            End If
        End If

    End Sub

#End Region

#Region " Buyers Xref Run Search"

    Private Sub txtBuyers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuyXref.KeyDown
        ' Enter runs the search through the Display button only when the textbox holds text; an
        ' empty textbox shows a prompt instead.
        If e.KeyCode = Keys.Enter Then
            If txtBuyXref.Text <> "" Then
                cmdDisplay.PerformClick()
            Else
                MsgBox("Please enter a part number in the textbox", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

#End Region
End Class
End Namespace
