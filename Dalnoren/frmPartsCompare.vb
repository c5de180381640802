Option Compare Text
Option Explicit On

Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports System.Web
Imports System.IO
Imports XArrayDBObject
Namespace Dalnoren
Public Class frmPartsCompare    
    Dim al As New ArrayList
    Dim chkCount As Integer = 0
    Private FontBoldStyle As CellStyle
    Private _dtPartsList As DataTable
    ''' <summary>
    ''' Holds values of the GUID column; UpdateflxPartsList checks each row's GUID against this
    ''' list.
    ''' </summary>
    Private _CheckedList As List(Of String) 'Hold the DBGlobalIDs of the checked Parts

    Property DtPartsList() As DataTable
        Get
            Return _dtPartsList
        End Get

        Set(ByVal Value As DataTable)
            _dtPartsList = Value
        End Set

    End Property
    Property CheckedList() As List(Of String)
        Get
            Return _CheckedList
        End Get

        Set(ByVal Value As List(Of String))
            _CheckedList = Value
        End Set
    End Property

    Private Sub frmPartsCompare_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Allow a Compare list to be passed and put into the list
        ' already checked.

        SetupPartsListGrid()
        ' The grid setup must come first: it builds the hosted check boxes, pre-ticked from
        ' CheckedList, that the compare click below reads. CheckedList must be set whenever
        ' CompareLookup is non-zero, because its Count is read with no null check.
        ResetGridsAndPics()

        ' set the initial checked members from passed globals.
        If CompareLookup <> 0 AndAlso CheckedList.Count > 0 Then
            'Call the which will show the checked Parts in the list.
            cmdComp.PerformClick()
        End If

        'Set the members of the Focus Manager so the
        'SelectCurRow method can be used in the keypress events
        Fman = New SYBEMEXFocusManager()
        Fman.AddForm(Me, "", "", "")

        If Strings.Left(SYBEMEXCode, 8) = "DALVAREX" Then
            flxSInfo1.Styles.Normal.BackColor = Color.FromArgb(255, 250, 205)
            flxSInfo2.Styles.Normal.BackColor = Color.FromArgb(255, 250, 205)
            flxSInfo3.Styles.Normal.BackColor = Color.FromArgb(255, 250, 205)
            flxSInfo4.Styles.Normal.BackColor = Color.FromArgb(255, 250, 205)
            flxSInfo5.Styles.Normal.BackColor = Color.FromArgb(255, 250, 205)

            flxSInfo1.Styles.Normal.Border.Width = 1
            flxSInfo1.Styles.Normal.Border.Color = Color.Black
            flxSInfo1.Styles.Normal.Border.Style = BorderStyleEnum.Flat

            flxSInfo2.Styles.Normal.Border.Width = 1
            flxSInfo2.Styles.Normal.Border.Color = Color.Black
            flxSInfo2.Styles.Normal.Border.Style = BorderStyleEnum.Flat

            flxSInfo3.Styles.Normal.Border.Width = 1
            flxSInfo3.Styles.Normal.Border.Color = Color.Black
            flxSInfo3.Styles.Normal.Border.Style = BorderStyleEnum.Flat

            flxSInfo4.Styles.Normal.Border.Width = 1
            flxSInfo4.Styles.Normal.Border.Color = Color.Black
            flxSInfo4.Styles.Normal.Border.Style = BorderStyleEnum.Flat

            flxSInfo5.Styles.Normal.Border.Width = 1
            flxSInfo5.Styles.Normal.Border.Color = Color.Black
            flxSInfo5.Styles.Normal.Border.Style = BorderStyleEnum.Flat
        End If

        'set the appearance of the line pointed to 
        ACSetHighlightedLine(flxSInfo1)
        ACSetHighlightedLine(flxSInfo2)
        ACSetHighlightedLine(flxSInfo3)
        ACSetHighlightedLine(flxSInfo4)
        ACSetHighlightedLine(flxSInfo5)
    End Sub

    Private Sub SetupPartsListGrid()
        ' the Datatable has all been configured and populated with data with our
        ' required columns, so masking is not needed.
        ' It now needs rows added and checkboxes adding
        ' the data has already been added
        flxPartsList.DataSource = DtPartsList
        AlterCatPartCols()
        UpdateflxPartsList()

        ACSetHighlightedLine(flxPartsList)
    End Sub

    Sub AlterCatPartCols()
        ' Remove all the unwanted Columns and filter out
        ' items not needed in displaying the Parts List 

        flxPartsList.Cols(0).Visible = False 'SYBEMEXKey
        flxPartsList.Cols("Sec").Visible = False
        flxPartsList.Cols("ImgPath").Visible = False
        flxPartsList.Cols("SYBEMEXKey").Visible = False
        flxPartsList.Cols("PrefOrder").Visible = False
        flxPartsList.Cols("EngCode").Visible = False
        flxPartsList.Cols("BHP").Visible = False
        flxPartsList.Cols("Note").Visible = False
        flxPartsList.Cols("v7").Visible = False
        flxPartsList.Cols("custom1").Caption = ""
        flxPartsList.Cols("custom2").Caption = ""
        flxPartsList.Cols("custom1").Visible = False
        flxPartsList.Cols("custom2").Visible = False
        flxPartsList.Cols("ProdCode").Visible = False
        flxPartsList.Cols("Prefix").Visible = False
        flxPartsList.Cols("Sort").Visible = False
        flxPartsList.Cols("SYBEMEXKeyV8").Visible = False
        flxPartsList.Cols("Hist").Visible = False
        flxPartsList.Cols("Ranking").Visible = False
        flxPartsList.Cols("GUID").Visible = False
        flxPartsList.Cols("MainSort").Visible = False

        For i As Integer = 1 To 5
            Dim s As String = "adHoc" & i.ToString
            flxPartsList.Cols(s).Visible = False
        Next i

        ' found x2-x6 columns appearing so hide them
        For i As Integer = 1 To 20
            ' Hidden, not removed: PopulateSinfo still reads Xinfo1-20, and the other hidden
            ' columns (Sec, ImgPath, GUID) are read by this form too.
            flxPartsList.Cols("xinfo" & i).Visible = False
        Next i

        flxPartsList.AllowFiltering = True
        flxPartsList.AutoSizeCols()
        flxPartsList.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
        flxPartsList.Styles.EmptyArea.BackColor = Color.WhiteSmoke
        flxPartsList.ScrollBars = ScrollBars.Both
        flxPartsList.FocusRect = FocusRectEnum.None
    End Sub

    Private Sub frmPartsCompare_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Dispose()
    End Sub

    Private Sub UpdateflxPartsList()
        ' The flxPartsList is configured in many forms and contained and displayed on frmMain
        ' It has some special Col treatments and Col deletions.

        ' it has been set up in frmAutocat with the people preferred columns
        ' this procedure takes what is there and add checkboxes in the first column
        ' the first column will become the check boxes for selecting multiple ROWS
        ' any other column is removed

        ' if it does not exisit then add it.

        Dim checkBox1 As System.Windows.Forms.CheckBox
        'Clean up from last time - if it exists delete it
        'starting in the last column and looking back toward the first
        Dim lastColIndex As Integer = flxPartsList.Cols.Count - 1
        ' The name "CheckBoxes" is also how the column is found for clean-up.
        If flxPartsList.Cols(lastColIndex).Name = "CheckBoxes" Then
            flxPartsList.Cols.Remove(lastColIndex)
        End If

        'Insert a blank column in the first position
        flxPartsList.Cols.Insert(1)

        'Set the index to first position
        Dim colIndex As Integer = 1

        'Size it so it only covers the check box width
        flxPartsList.Cols(colIndex).Width = 20

        'Set the name so it gets cleaned up later and the retrieval of the checked status
        'is made easier.
        flxPartsList.Cols(colIndex).Name = "CheckBoxes"
        flxPartsList.Cols(colIndex).AllowResizing = False
        ' Set the column to fill up the space left by removing unwanted columns
        flxPartsList.ExtendLastCol = True
        ' Must stay off: each check box is tied to its row by row index.
        flxPartsList.AllowSorting = AllowSortingEnum.None
        'Cycle through non-fixed rows in the column(s) and insert a checkbox
        'Since this is C1FlexGrid the control are by default ownerdraw and
        'when a control "floats" over a cell it is not displayed until the grid is scrolled.
        'To make the checkboxes visible when tabbing or scrolling the grid the
        'Checkboxes are added to a HostedControls array and then updated when
        'the paint event is triggered
        For Each R As C1.Win.C1FlexGrid.Row In flxPartsList.Rows
            ' Row 0 is the header row and gets no box.
            If R.Index > 0 Then
                'set the name to the row number so we can put it into the 
                'hosted control array and then retrieve it from there should
                'the user click on the checkBox
                checkBox1 = New System.Windows.Forms.CheckBox
                ' The row index is stored as the box name and read back with CInt in Check_Checked
                ' and cmdComp_Click. Sorting is turned off above so that a row never moves away
                ' from its box.
                checkBox1.Name = CType(R.Index, String)

                AddHandler checkBox1.Click, AddressOf Check_Checked

                'if this has been placed into the checked global then
                'Call which will set the row to the checked colour and
                'check the check box.
                If CheckedList IsNot Nothing AndAlso CheckedList.Contains(CStr(R("GUID"))) Then
                    ' Pre-checked rows take the same grey style and count as the ones the user
                    ' ticks, so the limit of five in Check_Checked includes them.
                    checkBox1.Checked = True
                    R.Style = ACColours.GreyLine
                    ' chkCount must always equal the number of ticked boxes; Check_Checked
                    ' enforces the limit of five from this count, not by counting the boxes.
                    chkCount += 1
                Else
                    checkBox1.Checked = False
                End If

                ' al keeps the rows in list order, so cmdComp_Click fills the compare slots top to
                ' bottom in that order.
                al.Add(New HostedControl(flxPartsList, checkBox1, R.Index, colIndex))

            End If
        Next
    End Sub

    ''' <summary>
    ''' Hosted check boxes are separate controls over owner-drawn cells, so they are moved back over
    ''' their cells on every repaint and stay lined up after scrolling.
    ''' </summary>
    Private Sub flxPartsList_Paint(sender As Object, e As PaintEventArgs) Handles flxPartsList.Paint
        'On each paint event update the position of the CheckBoxes
        For Each obj As HostedControl In al
            obj.UpdatePosition()
        Next
    End Sub

    ''' <summary>
    ''' By the time Click is raised the box has already toggled, so chk.Checked is the new state.
    ''' Five is the limit because there are exactly five detail slots: flxSInfo1-5, webPartPic1-5
    ''' and lblPartNo1-5.
    ''' </summary>
    Private Sub Check_Checked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chk As System.Windows.Forms.CheckBox
        chk = CType(sender, System.Windows.Forms.CheckBox)

        ' check if it is being checked or unchecked.
        If chk.Checked Then
            If chkCount = 5 Then
                MsgBox("Check limit of 5 reached.", MsgBoxStyle.Information)
                ' Setting Checked in code raises no Click, so this untick does not come back in
                ' here and lower chkCount.
                chk.Checked = False
            Else
                chkCount += 1
                'Change back colour of grid line to grey to show its been chosen.
                flxPartsList.Rows(CInt(chk.Name)).Style = ACColours.GreyLine
            End If
        Else
            'Reset row colour
            flxPartsList.Rows(CInt(chk.Name)).Style = ACColours.NormalLine
            chkCount -= 1
        End If
        ' Repaints the highlight after a row style change so the cursor row stays distinct.
        ACSetHighlightedLine(flxPartsList)
    End Sub

    Private Sub cmdComp_Click(sender As Object, e As EventArgs) Handles cmdComp.Click
        Dim cb As CheckBox
        Dim i As Integer = 1
        ResetGridsAndPics()
        ' Only ticked boxes use up a slot, so i runs 1, 2, 3 and so on with no gaps whatever rows
        ' are ticked.
        For Each obj As HostedControl In al
            cb = CType(obj._ctl, CheckBox)
            If cb.Checked Then
                PopulateSinfo(i, CInt(cb.Name))
                DisplayPartImage(i, CInt(cb.Name))
                AddPartLabel(i, CInt(cb.Name))

                i += 1
            End If
        Next
    End Sub

    Private Sub AddPartLabel(count As Integer, row As Integer)
        ' Reads the "Part Number" column, which must exist in DtPartsList.
        DirectCast(C1Sizer1.Controls("lblPartNo" & count), Label).Text = flxPartsList.Rows(row)("Part Number")
    End Sub

    Private Sub PopulateSinfo(ByVal count As Integer, ByVal row As Integer)
        ' The control is found by its name plus the slot number, so renaming any of the five
        ' grids, pictures or labels breaks this lookup.
        Dim sFlex As C1FlexGrid = DirectCast(C1Sizer1.Controls("flxSInfo" & CStr(count)), C1FlexGrid)
        Dim sTitle As String = ""
        Dim sDetail As String = ""
        Dim r As Row = flxPartsList.Rows(row)
        Dim sHeader As String = r("Sec")
        FontBoldStyle = sFlex.Styles.Add("B")
        FontBoldStyle.Font = New Drawing.Font(FontBoldStyle.Font.Name, FontBoldStyle.Font.Size, FontStyle.Bold)

        'Check for supplementary info header for this section 
        If sHeader <> "" Then

            ' Find returns -1 when no header row for this section is loaded. AddDataHeader is then
            ' called and the search runs once more. If it is still -1, the grid is bound to an
            ' empty two-column table.
            Dim j As Integer = SuppInfo.Find(0, 0, sHeader, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ)
            If j = -1 Then
                AddDataHeader(sHeader)
                j = SuppInfo.Find(0, 0, sHeader, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ)
            End If

            Dim dt As New DataTable
            Dim dr As DataRow

            dt.Columns.Add()
            dt.Columns.Add()
            If j >= 0 Then
                For x As Integer = 1 To 20 'supp Info, label in data header
                    sDetail = r("Xinfo" & CStr(x))
                    If sDetail <> "" Then
                        ' is it in PMS section and is a pdf
                        ' the pdf are shown on another tab
                        If PMSSec.Contains(sHeader) And sDetail.Contains(".pdf") Then
                            ' skip this one as pdfs are listed 
                            ' in a separate tab on Main form
                        Else
                            dr = dt.NewRow
                            ' Column x of the header row holds the label for Xinfo x, so labels
                            ' and details pair up by the same index 1-20.
                            sTitle = SuppInfo(j, x)
                            dr(0) = sTitle 'add label to first column
                            dr(1) = sDetail 'add supp to second
                            dt.Rows.Add(dr)
                        End If

                    End If
                Next
            End If

            sFlex.DataSource = dt
            ' Column 0 is the grid's fixed column (ColumnInfo sets one), so the label and detail
            ' columns of the table come after it.
            sFlex.Cols(0).Visible = False
            sFlex.ScrollBars = ScrollBars.Both
            sFlex.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
            sFlex.Rows.Fixed = 0

            ' Set supp details to Bold 
            sFlex.Cols(1).Style = FontBoldStyle

            sFlex.Styles.EmptyArea.BackColor = Color.WhiteSmoke
            sFlex.Styles(CellStyleEnum.Normal).WordWrap = True
            sFlex.AllowResizing = AllowResizingEnum.Columns
            ' Runs after WordWrap is set so that wrapped text gets its full row height.
            sFlex.AutoSizeRows()
        End If

    End Sub

    Private Sub DisplayPartImage(ByVal count As Integer, ByVal row As Integer)
        'display image if there is one for this part
        Dim wBrowse As New WebBrowser
        wBrowse = DirectCast(C1Sizer1.Controls("webPartPic" & count), WebBrowser)
        wBrowse.Name = "webPartPic" & count

        Dim imgPath As String = flxPartsList.Rows(row)("ImgPath")
        Dim oWriter As StreamWriter = Nothing
        If imgPath <> "" Then
            ' strip out any spaces and trailing text 
            ' ~ onwards as that is just junk
            imgPath = If(imgPath.Contains("~"), imgPath.Remove(imgPath.IndexOf("~")), imgPath)

            ' imgPath now holds only the text before the first "~". For example, "p1.jpg~2" gives
            ' an image source of PicUrl & "p1.jpg". Each slot has its own page file (v1 to v5),
            ' which is rewritten on every compare.
            oWriter = OpenWriter(Path & Pcn & "v" & CStr(count) & ".html", False)
            If ImageProp = 0 Then
                ' The right-click menu is blocked only when ImageProp is 0.
                oWriter.WriteLine("<body oncontextmenu=" & DQ & "return false" & DQ & ">")
            End If
            oWriter.WriteLine("    <img src=" & DQ & PicUrl & imgPath & DQ & " hspace = " & DQ & "0" & DQ & DQ & "></font></tr></td>")
            oWriter.WriteLine("</body>")
            CloseWriter(oWriter, True)

            ' Navigation comes after CloseWriter so that the browser reads a finished file.
            wBrowse.Navigate(New System.Uri(Path & Pcn & "v" & CStr(count) & ".html"))
        Else
            wBrowse.Navigate("about:blank") 'Blank any previous image
        End If
    End Sub

    ''' <summary>
    ''' Clears all five slots, so any slot past the number of ticked parts stays blank after a
    ''' compare.
    ''' </summary>
    Private Sub ResetGridsAndPics()
        'Rebind Dataset to reset grid detail to default
        flxSInfo1.DataSource = Nothing
        flxSInfo2.DataSource = Nothing
        flxSInfo3.DataSource = Nothing
        flxSInfo4.DataSource = Nothing
        flxSInfo5.DataSource = Nothing

        'Set rows to 2 so whole table can be checked by user by dragging
        flxSInfo1.Rows.Count = 2
        flxSInfo2.Rows.Count = 2
        flxSInfo3.Rows.Count = 2
        flxSInfo4.Rows.Count = 2
        flxSInfo5.Rows.Count = 2

        flxSInfo1.Cols(0).Visible = False
        flxSInfo2.Cols(0).Visible = False
        flxSInfo3.Cols(0).Visible = False
        flxSInfo4.Cols(0).Visible = False
        flxSInfo5.Cols(0).Visible = False

        flxSInfo1.Rows(0).Visible = False
        flxSInfo2.Rows(0).Visible = False
        flxSInfo3.Rows(0).Visible = False
        flxSInfo4.Rows(0).Visible = False
        flxSInfo5.Rows(0).Visible = False


        webPartPic1.Navigate("about:blank") 'Blank any previous image
        webPartPic2.Navigate("about:blank") 'Blank any previous image
        webPartPic3.Navigate("about:blank") 'Blank any previous image
        webPartPic4.Navigate("about:blank") 'Blank any previous image
        webPartPic5.Navigate("about:blank") 'Blank any previous image
        
        lblPartNo1.Text = ""
        lblPartNo2.Text = ""
        lblPartNo3.Text = ""
        lblPartNo4.Text = ""
        lblPartNo5.Text = ""

    End Sub

    ''' <summary>
    ''' This also fires for about:blank pages. ResizePartImg leaves those alone.
    ''' </summary>
    Private Sub webPartPic_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles webPartPic5.DocumentCompleted, webPartPic4.DocumentCompleted, webPartPic3.DocumentCompleted, webPartPic2.DocumentCompleted, webPartPic1.DocumentCompleted
        'Display of part image on Parts Compare has completed so
        'now it can be resized to fit without it being obscured by
        'the fact that the web page containing the image will initially be the same
        'size as the browser control displaying it, but afterwards, when the user 
        'moves to the next page, the new page will be the size of the webpage.
        'The code thus gives a better appearance when using the compare screen
        'The part image code resizes only when the image size exceeds the size of the
        'browser control. Any images smaller in height and width are not enlarged as this
        'produces a pixelated poor quality image with could not be read on some screens.
        Dim docSender As WebBrowser = CType(sender, WebBrowser)
        ResizePartImg(docSender)
    End Sub

    Private Sub ResizePartImg(ByVal webPartPic As WebBrowser)
        'Code struggles to obtain the proper image width/height for the outer width/height of the webbrowser control.
        'Suggested work around was to subtract 10 from dimensions and this seems to work well.
        Dim w As Integer = webPartPic.Width - 10
        Dim h As Integer = webPartPic.Height - 10
        Try
            'When a small image is chosen code still comes here after loading and if the part image is small
            'the size is marginally less than w and h passed. This so far has to prevent a loop it's best to exit
            'before running the resize if the HTML file does not exist!
            If InStr(webPartPic.DocumentTitle, "404") <> 0 Then
                webPartPic.Navigate("about:blank")
            End If
            ' Stops the blank page from being resized, which would otherwise come back here again.
            If webPartPic.Url.AbsolutePath = "blank" Then 'IE sets URL = blank for "about:blank"
                Exit Try
            End If

            ' Get image. Assume first image in document is our image.
            Dim imgEle As HtmlElement = webPartPic.Document.Images(0)
            Dim oW As Integer = CInt(imgEle.GetAttribute("WIDTH"))
            Dim oH As Integer = CInt(imgEle.GetAttribute("HEIGHT"))

            ' Calculate new size.
            Dim newSize As Integer() = CalculateDisplaySize(w, h, oW, oH)
            Dim nW As Integer = newSize(0)
            Dim nH As Integer = newSize(1)

            'Get html document and disable scroll (so scroll bar does not show)
            webPartPic.Document.Body.SetAttribute("SCROLL", "NO")
            'Set other body attributes so FF borders show and margins give us usable image
            webPartPic.Document.Body.SetAttribute("LEFTMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("RIGHTMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("TOPMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("BOTTOMMARGIN", "5")

            ' Set new size.
            imgEle.SetAttribute("WIDTH", CStr(nW))
            imgEle.SetAttribute("HEIGHT", CStr(nH))
            ' The ALT text keeps both the original and the new dimensions, e.g. "Original size 400
            ' x 300, resized to 126 x 95".
            imgEle.SetAttribute("ALT", String.Format("Original size {0} x {1}, resized to {2} x {3}", oW, oH, nW, nH))

        Catch ex As Exception
            'JUST continue if the part image conversion fails - won't be an image in some cases.
        End Try      
    End Sub

    ''' <summary>
    ''' Returns {width, height}, scaled so that one side meets the box and the aspect ratio is kept.
    ''' Worked example for a 190 x 95 box: 400 x 300 gives a ratio of 0.75, and 190 x 0.75 = 142 is
    ''' over 95, so the result is 126 x 95. A portrait image of 100 x 200 gives 47 x 95. If anything
    ''' throws, the original w and h come back unchanged.
    ''' </summary>
    Public Function CalculateDisplaySize(ByVal browserWidth As Integer, ByVal browserHeight As Integer,
                                         ByVal w As Integer, ByVal h As Integer) As Integer()
        ' May have to change this so that the existing image is resized by a diifferent
        ' factor depending on the current display mode

        ' Dimension Object.
        Dim a(1) As Integer
        a(0) = w 'Width
        a(1) = h 'Height
        Dim curH As Integer = h
        Dim curW As Integer = w
        Dim ratio As Double = 0 '(H/W)
        Try
            ' Determine whether to scale horizontally or vertically

            If w >= h Then
                'Image is W x H scale to increase size to fill frame width
                curW = browserWidth
                ' VB "/" gives a Double, so this ratio is not truncated. With w = h = 0 the ratio
                ' is NaN, CInt throws, and the caught exception returns 0 x 0.
                ratio = h / w
                curH = CInt(Math.Floor(browserWidth * ratio))
                If curH > browserHeight Then
                    curH = browserHeight
                    curW = CInt(Math.Floor(browserHeight / ratio))
                End If

            Else
                'Image is H x W scale to increase size to fill frame height
                curH = browserHeight
                ratio = w / h
                curW = CInt(Math.Floor(browserHeight * ratio))
                If curW > browserWidth Then
                    curW = browserWidth
                    curH = CInt(Math.Floor(browserWidth / ratio))
                End If
            End If
            a(0) = curW
            a(1) = curH
        Catch ex As Exception
            'JUST continue if the part image conversion fails - won't be an image in some cases.
        End Try
        ' Both slots are written together only after the maths succeeds, so a failure never
        ' returns a mix of original and scaled values.
        Return a
    End Function

    ''' <summary>
    ''' The designer sets KeyPreview, so these keys reach the form even when a grid has focus.
    ''' </summary>
    Private Sub frmPartsCompare_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Dispose()

            Case Keys.F2 'shortcut key when search button is tied up by focusing on search field
                cmdComp.PerformClick()

        End Select
    End Sub

    Private Sub flxPartsList_MouseDown(sender As Object, e As MouseEventArgs) Handles flxPartsList.MouseDown
        ACSetHighlightedLine(flxPartsList)
    End Sub

    Private Sub flxPartsList_KeyUp(sender As Object, e As KeyEventArgs) Handles flxPartsList.KeyUp
        ACSetHighlightedLine(flxPartsList)
    End Sub

    Private Sub flxSInfo_MouseDown(sender As Object, e As MouseEventArgs) Handles flxSInfo1.MouseDown, flxSInfo2.MouseDown, flxSInfo3.MouseDown,
        flxSInfo4.MouseDown, flxSInfo5.MouseDown
        'Cast the object passed as the calling grid and use it to call method
        ACSetHighlightedLine(DirectCast(sender, C1FlexGrid))
    End Sub

    Private Sub flxSInfo_KeyUp(sender As Object, e As KeyEventArgs) Handles flxSInfo1.KeyUp, flxSInfo2.KeyUp, flxSInfo3.KeyUp, flxSInfo4.KeyUp, flxSInfo5.KeyUp
        'Cast the object passed as the calling grid and use it to call method
        ACSetHighlightedLine(DirectCast(sender, C1FlexGrid))
    End Sub

End Class
End Namespace
