' Drives the grids on the exhaust form: GridSetup lays out four flex grids, and the PostEvent
' handlers react to the selected row. GrdExh_PostEvent resolves a supplier code and passes it with
' a part number to GetApartPrices. grdComp_PostEvent writes an html page holding the selected
' row's picture and points WebBrowser2 at it. It also fills GrdPrtInfo1 from the xinfo fields of a
' frmMain.flxCatParts row. CompareInfo calls it with MsgId 1, and ProcessKeys maps function keys
' to buttons. Option Compare Text makes every string test here case-insensitive, so "eps" matches
' "EPS".
Option Compare Text

Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports XArrayDBObject
Imports System.IO
Imports System.Reflection
Imports C1.Win.C1Chart
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Drawing

Namespace Dalnoren
Partial Public Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Variable Declarations "
#End Region

#Region " Methods "
    'Grid events for populating Exhaust information
    Private Sub GrdExh_PostEvent(ByVal MsgId As Integer)
        ' ThisRow indexes ExhArr through the exhaust grid, while ThisRow1 is the selected row of
        ' the catalogue parts grid.
        Dim ThisRow As Integer
        Dim ThisRow1 As Integer
        Dim SupCode As String
        Dim sPos As Integer = Nothing
        Try
            ' Nothing is priced unless ApartLink is set.
            If ApartLink Then
                ThisRow = GetRow(GrdExh)
                ThisRow1 = MForm.flxCatParts.Row
                ' A row outside ExhArr's first dimension, such as a negative row or any row when
                ' ExhArr is empty, leaves the handler without pricing.
                If ThisRow < 0 OrElse ThisRow > ExhArr.UpperBound(1) Then Exit Sub
                If ExhArr.UpperBound(1) >= 0 Then
                    SupCode = String.Empty
                    sPos = -1
                    ' The lookup key is the catalogue row's Sec value, a caret, and the lblInfo
                    ' text, matched exactly against column 4 of PrefAr2. A negative result means
                    ' no match.
                    sPos = PrefAr2.Find(0, 4, frmMain.flxCatParts.Rows(ThisRow1).Item("Sec") & "^" & frmMain.lblInfo.Text, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                End If
                ' A matching PrefAr2 row supplies the supplier code from its column 3. Without a
                ' match, the catalogue row's Prefix is used instead.
                If sPos >= 0 Then
                    SupCode = CStr(PrefAr2(sPos, 3))
                Else
                    SupCode = frmMain.flxCatParts.Rows(ThisRow1).Item("Prefix")
                End If
                ' For these two codes the resolved SupCode is ignored and the supplier comes from
                ' the exhaust row itself. The ECP part number is priced when it has any non-blank
                ' text, otherwise the plain part number.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    If Trim(ExhArr(ThisRow, GetExhCol(ExhaustCols.ECPPart))) = String.Empty Then
                        GetApartPrices((ExhArr(ThisRow, GetExhCol(ExhaustCols.PartNum))), ExhArr(ThisRow, GetExhCol(ExhaustCols.Supplier)))
                    Else
                        GetApartPrices((ExhArr(ThisRow, GetExhCol(ExhaustCols.ECPPart))), ExhArr(ThisRow, GetExhCol(ExhaustCols.Supplier)))
                    End If
                Else
                    GetApartPrices((ExhArr(ThisRow, GetExhCol(ExhaustCols.PartNum))), SupCode)
                End If
            End If
        Catch ex As Exception
            ' Errors go to E7000 under the module and method name and are not rethrown, so a
            ' failed lookup just leaves prices unchanged.
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub grdComp_PostEvent(ByVal MsgId As Integer)
        Dim sw As StreamWriter = Nothing
        Dim NewStr As String, Str As String
        Dim ThisRow1 As Integer
        Dim rw As C1.Win.C1FlexGrid.Row
        Dim ImgFile As String
        Try

            ' Any MsgId other than 1 leaves the handler without doing anything.
            If MsgId <> 1 Then Exit Sub
            'build html from model file
            ImgFile = FullPrt(GetRow(GrdComp), 5)
            Str = FullPrt(GetRow(GrdComp), 6)
            'Lookup and replace supplier codes.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                ' For these codes an EJM type is treated as TIO and the path is rebuilt from the
                ' part in column 3. For example, part X1 gives "TIO/X1.gif", shown from PicUrl &
                ' "/TIO/X1.gif".
                If ImgFile = "EJM" Then ImgFile = "TIO"
                Str = "TIO/" & FullPrt(GetRow(GrdComp), 3) & ".gif"
            End If
            ' The same file is loaded into WebBrowser2 further down, so each selection overwrites
            ' the previous page.
            sw = OpenWriter(Path & Pcn & "ec.html", False)
            ' Rows whose picture type is TIO get a "/" between PicUrl and the path. Other paths are
            ' appended to PicUrl directly, so one of them must carry the separator.
            If ImgFile = "TIO" Then
                ' With ImageProp 0 the image sits inside a body that blocks the right-click menu.
                ' Other values write only the img line.
                If ImageProp = 0 Then sw.WriteLine("<body oncontextmenu=" & """" & "return false" & """" & ">")
                sw.WriteLine("    <img src=" & """" & PicUrl & "/" & Str & """" & "></font></tr></td>")
                If ImageProp = 0 Then sw.WriteLine("</body>")
            Else
                If ImageProp = 0 Then sw.WriteLine("<body oncontextmenu=" & """" & "return false" & """" & ">")
                sw.WriteLine("    <img src=" & """" & PicUrl & Str & """" & "></font></tr></td>")
                If ImageProp = 0 Then sw.WriteLine("</body>")
            End If
            ' The page is closed here, before the browser is told to load it.
            CloseWriter(sw, True)
            NewStr = String.Empty
            ' A comparison row of 0 reads catalogue row 1 instead. Any other row number is used
            ' unchanged as a catalogue row.
            If GetRow(GrdComp) = 0 Then
                ThisRow1 = 1
            Else
                ThisRow1 = GetRow(GrdComp)
            End If
            rw = frmMain.flxCatParts.Rows(ThisRow1)
            ' The 20 xinfo cells are joined with a caret after each one, so empty cells still
            ' leave their caret, e.g. "a^^^…".
            For CC = 1 To 20
                NewStr = NewStr & rw("xinfo" & CC) & "^"
            Next
            ' Esupp2 is emptied first, so the grid below is refreshed only when rows were added to
            ' it after this reset.
            Esupp2.ReDim(-1, -1, 0, 0)
            If Trim(NewStr) <> String.Empty Then PopProdInfo(Me.GrdPrtInfo1, NewStr)
            If Esupp2.UpperBound(1) >= 0 Then UpdateTdbGrid(Me.GrdPrtInfo1, Esupp2)
            ' DoingEvents is true only while queued window messages are processed.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            WebBrowser2.Navigate(Path & Pcn & "ec.html")
            ' The text box shows the part (column 3) of the selected comparison row.
            txtExsys1.Text = FullPrt(GetRow(GrdComp), 3)
            GrdComp.Focus()
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(sw, False)
        End Try
    End Sub

    Private Sub CompareInfo()
        Try
            ' Rows past FullPrt's upper bound are ignored.
            If GetRow(GrdComp) > FullPrt.UpperBound(1) Then Exit Sub
            grdComp_PostEvent(1)
            GrdPrtInfo1.Visible = True
            GrdPrtInfo1.BringToFront()
            cmdExhaust.Visible = True
            cmdExhaust.BringToFront()
            ' The caption names F7, the key ProcessKeys routes to cmdExhaust_LinkClicked.
            cmdExhaust.Text = "Exhaust/7"
        Catch ex As Exception
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub ProcessKeys(ByVal fKey As Keys, Optional ByVal SuppressKey As Boolean = False)
        Try
            Select Case fKey
                Case Keys.Escape
                    SuppressKey = True
                    ' Escape disposes the whole form.
                    Dispose()
                Case Keys.F2
                    SuppressKey = True
                    cmdDisplay.PerformClick()
                Case Keys.F3
                    SuppressKey = True
                    cmdComp.PerformClick()
                Case Keys.F4
                    SuppressKey = True
                    cmdStockMB.PerformClick()
                Case Keys.F5
                    SuppressKey = True
                    ' F5 and F11 split on the same five codes. F5 serves the other codes and only
                    ' while cmdInclude is visible, committing any pending edit in tdbAPartInfo
                    ' before the click.
                    If Not (SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And cmdInclude.Visible Then
                        tdbAPartInfo.FinishEditing()
                        tdbAPartInfo.Update()
                        cmdInclude.PerformClick()
                    End If
                Case Keys.F6
                    SuppressKey = True
                    ' F6 acts only while Panel2 is shown.
                    If Panel2.Visible = True Then cmdUse_LinkClicked(Nothing, Nothing)
                Case Keys.F7
                    SuppressKey = True
                    cmdExhaust_LinkClicked(Nothing, Nothing)
                Case Keys.F8
                    SuppressKey = True
                    cmdEmail.PerformClick()
                Case Keys.F9
                    SuppressKey = True
                    cmdXref.PerformClick()
                Case Keys.F11
                    SuppressKey = True
                    ' F11 clicks cmdInclude for the five listed codes without checking its
                    ' visibility or committing grid edits. F10 is caught but does nothing.
                    If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then cmdInclude.PerformClick()
                Case Keys.F10
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Each width is a twip figure converted by TwipIt, and every row is 17 high.
    ''' </summary>
    Private Sub GridSetup()

        tdbAPartInfo.Rows.DefaultSize = 17
        tdbAPartInfo.Cols.Count = 12
        tdbAPartInfo.Cols(0).Caption = "Part"
        tdbAPartInfo.Cols(1).Caption = "Description"
        tdbAPartInfo.Cols(2).Caption = "Qty"
        tdbAPartInfo.Cols(3).Caption = "Free"
        tdbAPartInfo.Cols(4).Caption = "Sell Price"
        tdbAPartInfo.Cols(5).Caption = "Trade Price"
        tdbAPartInfo.Cols(6).Caption = "Cost Price"
        tdbAPartInfo.Cols(7).Caption = "Order Qty"
        tdbAPartInfo.Cols(8).Caption = "Product Information"
        ' Column 9 gets no caption and is hidden below along with Cost Price, Min and Max.
        tdbAPartInfo.Cols(10).Caption = "Min"
        tdbAPartInfo.Cols(11).Caption = "Max"
        tdbAPartInfo.Cols(0).Width = TwipIt(1725.165)
        tdbAPartInfo.Cols(1).Width = TwipIt(2055.118)
        tdbAPartInfo.Cols(2).Width = TwipIt(450.1418)
        tdbAPartInfo.Cols(3).Width = TwipIt(450.1418)
        tdbAPartInfo.Cols(4).Width = TwipIt(975.1182)
        tdbAPartInfo.Cols(5).Width = TwipIt(975.1182)
        tdbAPartInfo.Cols(6).Width = TwipIt(975.1182)
        tdbAPartInfo.Cols(7).Width = TwipIt(860)
        tdbAPartInfo.Cols(8).Width = TwipIt(2910.047)
        tdbAPartInfo.Cols(9).Width = TwipIt(74.83465)
        tdbAPartInfo.Cols(10).Width = TwipIt(494.9292)
        tdbAPartInfo.Cols(11).Width = TwipIt(494.9292)

        tdbAPartInfo.Cols(6).Visible = False
        tdbAPartInfo.Cols(9).Visible = False
        tdbAPartInfo.Cols(10).Visible = False
        tdbAPartInfo.Cols(11).Visible = False
        ' All columns are first made read-only, fixed-width and top-left aligned. Then Qty becomes
        ' the only editable column and the two visible price columns are right-aligned.
        For C = 0 To tdbAPartInfo.Cols.Count - 1
            tdbAPartInfo.Cols(C).TextAlign = TextAlignEnum.LeftTop
            tdbAPartInfo.Cols(C).TextAlignFixed = TextAlignEnum.LeftTop
            tdbAPartInfo.Cols(C).AllowEditing = False
            tdbAPartInfo.Cols(C).AllowResizing = False
        Next
        tdbAPartInfo.Cols(2).AllowEditing = True
        tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.RightTop
        tdbAPartInfo.Cols(4).TextAlignFixed = TextAlignEnum.RightTop
        tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.RightTop
        tdbAPartInfo.Cols(5).TextAlignFixed = TextAlignEnum.RightTop

        ' Whole-row selection with no focus rectangle means clicks highlight a row rather than a
        ' cell.
        tdbAPartInfo.SelectionMode = SelectionModeEnum.Row
        tdbAPartInfo.FocusRect = FocusRectEnum.None

        ' The info grid has four uncaptioned columns, and its last column stretches to the grid's
        ' width.
        Me.GrdPrtInfo1.Cols.Count = 4
        GrdPrtInfo1.Rows.DefaultSize = 17

        GrdPrtInfo1.Cols(0).Width = TwipIt(1395.213)
        GrdPrtInfo1.Cols(1).Width = TwipIt(1544.882)
        GrdPrtInfo1.Cols(2).Width = TwipIt(1544.882)
        GrdPrtInfo1.Cols(3).Width = TwipIt(1844.787)

        GrdPrtInfo1.Cols(0).TextAlign = TextAlignEnum.LeftTop
        GrdPrtInfo1.Cols(1).TextAlign = TextAlignEnum.LeftTop
        GrdPrtInfo1.Cols(2).TextAlign = TextAlignEnum.LeftTop
        GrdPrtInfo1.Cols(3).TextAlign = TextAlignEnum.LeftTop
        GrdPrtInfo1.ExtendLastCol = True

        'Setup ExhaustGrid for editing this sets up the Exhaust Grid for searching...
        GrdExh.Cols.Count = 9
        GrdExh.Rows.DefaultSize = 17
        GrdExh.Cols(0).Caption = "Part Number" : GrdExh.Cols(1).Caption = "Product Line"
        GrdExh.Cols(2).Caption = "Supplier" : GrdExh.Cols(3).Caption = "Price"
        GrdExh.Cols(4).Caption = "Free" : GrdExh.Cols(5).Caption = "Comp Free"
        GrdExh.Cols(6).Caption = "Qty" : GrdExh.Cols(7).Caption = "Inc"
        GrdExh.Cols(8).Caption = "ECP Part Number"

        GrdExh.Cols(0).Width = TwipIt(3089.764)
        GrdExh.Cols(1).Width = TwipIt(4334.74)
        GrdExh.Cols(2).Width = TwipIt(2729.764)
        GrdExh.Cols(3).Width = TwipIt(1904.882)
        GrdExh.Cols(4).Width = TwipIt(720.0001)
        GrdExh.Cols(5).Width = TwipIt(1035.213)
        GrdExh.Cols(6).Width = TwipIt(524.9764)
        GrdExh.Cols(7).Width = TwipIt(540.2835)
        GrdExh.Cols(8).Width = TwipIt(1544.882)
        GrdExh.Cols(3).Visible = False
        GrdExh.Cols(4).Visible = False
        GrdExh.Cols(5).Visible = False
        GrdExh.Cols(7).Visible = False
        GrdExh.Cols(8).Visible = False
        GrdExh.Styles.Normal.Border.Color = Color.Gray
        ' Only alignment is set per column here, and GrdExh's row selection is set further down.
        For C = 0 To GrdExh.Cols.Count - 1
            GrdExh.Cols(C).TextAlign = TextAlignEnum.LeftTop
        Next
        'Comp Models grid INFO
        GrdComp.AllowEditing = False
        GrdComp.Rows.DefaultSize = 17
        ' Column 4 gets no width and is stretched by ExtendLastCol instead.
        GrdComp.Cols.Count = 5
        GrdComp.Cols(0).Caption = "Model details" : GrdComp.Cols(1).Caption = "Years"
        GrdComp.Cols(2).Caption = "Description" : GrdComp.Cols(3).Caption = "Part"
        GrdComp.Cols(4).Caption = "Supplier"
        GrdComp.Cols(0).Width = TwipIt(3644.788) : GrdComp.Cols(1).Width = TwipIt(1184.882)
        GrdComp.Cols(2).Width = TwipIt(1874.835) : GrdComp.Cols(3).Width = TwipIt(2190.047)
        GrdComp.Cols(0).TextAlign = TextAlignEnum.LeftTop : GrdComp.Cols(1).TextAlign = TextAlignEnum.LeftTop
        GrdComp.Cols(2).TextAlign = TextAlignEnum.LeftTop : GrdComp.Cols(3).TextAlign = TextAlignEnum.LeftTop
        GrdComp.Cols(4).TextAlign = TextAlignEnum.LeftTop : GrdComp.ExtendLastCol = True
        GrdExh.FocusRect = FocusRectEnum.None : GrdExh.SelectionMode = SelectionModeEnum.Row
        ' GrdPrtInfo receives only these two settings here, matching GrdPrtInfo1 so neither info
        ' grid ever highlights a cell.
        GrdPrtInfo.FocusRect = FocusRectEnum.None : GrdPrtInfo.HighLight = HighLightEnum.Never
        GrdPrtInfo1.FocusRect = FocusRectEnum.None : GrdPrtInfo1.HighLight = HighLightEnum.Never
        GrdComp.FocusRect = FocusRectEnum.None : GrdComp.SelectionMode = SelectionModeEnum.Row

    End Sub

#End Region
End Class
End Namespace
