' Sets the main form's control positions, sizes, captions and visibility from a "width x height"
' text and the SYBEMEXCode setting, in one pass of property assignments with no layout engine.
' Under Option Compare Text every string test below, such as SYBEMEXCode = "EPS" or the prefix
' checks, ignores letter case. Later assignments overwrite earlier ones, so the final value of a
' control property is whichever block ran last for the current width, flags (UseAPGrid,
' RunDingBro, FPSOn, UseCompCol, ApartLink) and code. Many values are taken from other controls
' after those controls are placed, so moving a block changes the result.
Option Compare Text

Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Math
Imports C1.Win.C1Command
Imports C1.Win.C1SuperTooltip
Imports System.Drawing.Drawing2D
Imports System.Data.Sql
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports System.Security.Permissions

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the main window for the screen size in ScRes and then for the configuration in
    ''' SYBEMEXCode. ScRes is read as width and height separated by "x": the first field is tested
    ''' against 1024 and 1152, the second against 800 and 768. The configuration blocks run after
    ''' the size blocks, so their values win where both set the same property.
    ''' </summary>
    Private Sub SetLargeScreen(ByVal ScRes As String)

        ' The whole layout runs in one Try, so an exception partway leaves every control assigned
        ' up to that point as it is and skips the rest, including CalculateToolStripWidth.
        Try
            Dim Tempstr As String
            Dim YY As String
            ' XX keeps the width text for the blocks further down, which test it as a string
            ' against "1024" and "800", and by its numeric value against 1152.
            Tempstr = Field(ScRes, "x", 1)
            YY = Field(ScRes, "x", 2)
            XX = Tempstr
            ' Val reads the leading digits of the width field, so "1280x1024" gives 1280 and takes
            ' the wide branch, "1024x768" gives 1024 and takes the narrower one, and a field with
            ' no leading digits gives 0 and also takes the narrower one.
            If Val(Field(ScRes, "x", 1)) >= 1152 Then
                Top = 0
                Height = 840
                Width = 1165
                Frame1.Width = 617
                GrdPrtInfo.Width = TwipIt(9100)
                tdbAPartInfo.Width = 960
                tdbParts.Width = 1019
                cmdInclude.Left = 1090

                cmdInclude.Top = 352
                cmdDisplay.Left = 760
                ' With the extra part grid, tdbParts sits below it: tdbAPartInfo.Top is set to 287
                ' further down, and 287 + 130 = 417, so tdbParts at 419 leaves a two-unit gap.
                ' Without it, tdbParts moves up to 290 and cmdInclude joins the cmdDisplay column.
                If UseAPGrid = True Then
                    tdbAPartInfo.Height = 130
                    tdbParts.Top = 419
                Else
                    tdbParts.Height = 412
                    tdbParts.Top = 290
                    cmdInclude.Left = cmdDisplay.Left
                    cmdInclude.Top = 233
                    cmdInclude.Visible = True
                End If
                ' The height test compares text, so "1280x800" and "1366x768" match but "1152x864"
                ' does not. A match gives a shorter tdbParts, 419 + 192 = 611, and replaces the
                ' form Height of 840 set above.
                If Field(ScRes, "x", 2) = "800" Or Field(ScRes, "x", 2) = "768" Then
                    If UseAPGrid = True Then
                        tdbParts.Height = 192
                    End If
                    GrdPrtInfo.Top = 210
                    Height = TwipIt(11105)
                Else
                    If UseAPGrid = True Then
                        tdbParts.Height = 280
                    End If
                End If
                cmdWS.Top = 233
                cmdWS.Left = cmdDisplay.Left
                txtWebS.Text = ""
            Else
                ' Narrower branch, taken whenever the width is below 1152, which includes widths
                ' of 1024 and 800.
                Width = 1040
                Height = 742
                Frame1.Width = 500
                GrdPrtInfo.Width = TwipIt(7255)
                cmdDisplay.Left = 721
                If RunDingBro = True Then
                    ' RunDingBro overrides the Width, Height and GrdPrtInfo size just set, so for
                    ' those settings the 1040 and 742 above never last.
                    Width = TwipIt(15255) 'big-res
                    Height = TwipIt(10875) 'big-res
                    GrdPrtInfo.Width = TwipIt(7210) 'big-res
                    GrdPrtInfo.Top = 380 'big-res
                    GrdPrtInfo.Height = TwipIt(1290) 'big-res
                End If
                ' Same stacking as the wide branch: 287 + 92 = 379, so tdbParts starts two units
                ' below tdbAPartInfo.
                If UseAPGrid = True Then
                    tdbAPartInfo.Width = 834
                    tdbAPartInfo.Height = 92
                    tdbParts.Top = 381
                    tdbParts.Width = 893
                    tdbParts.Height = 230
                    cmdInclude.Left = 960
                    cmdInclude.Top = 324
                Else
                    tdbParts.Top = 290
                    tdbParts.Height = 320
                    tdbParts.Width = 893
                    cmdInclude.Left = cmdDisplay.Left
                    cmdInclude.Top = 233
                    cmdInclude.Visible = True
                End If
                ' Runs after the UseAPGrid choice so that these values replace what either arm of
                ' that choice set.
                If RunDingBro = True Then 'big-res
                    tdbParts.Width = 890 'big-res
                    cmdInclude.Left = 959 'big-res
                    tdbParts.Height = 210 'big-res
                End If 'big-res
                cmdWS.Top = 233
                cmdWS.Left = cmdDisplay.Left
                txtWebS.Text = ""
            End If
            ' The web browser box is placed from the form Width set above. For example, with the
            ' wide branch Width of 1165 the else arm gives Left = 1165 - 328 = 837, while the
            ' three listed codes at width "1024" use a fixed Left of 710.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL" Then
                If Field(ScRes, "x", 1) = "1024" Then
                    WebBrowser1.Top = 51
                    WebBrowser1.Left = 710
                    WebBrowser1.Height = 234
                    WebBrowser1.Width = 310
                Else
                    WebBrowser1.Top = 51
                    WebBrowser1.Height = 234
                    WebBrowser1.Left = Width - 328
                    WebBrowser1.Width = 320
                End If
            Else
                ' For other codes at width "1024" the box is smaller and lower. With the narrower
                ' branch Width of 1040, Left = 1040 - 244 = 796.
                If Field(ScRes, "x", 1) = "1024" Then
                    WebBrowser1.Top = 130
                    WebBrowser1.Width = 225
                    WebBrowser1.Height = 155
                    WebBrowser1.Left = Width - 244
                Else
                    WebBrowser1.Top = 51
                    WebBrowser1.Height = 234
                    WebBrowser1.Left = Width - 328
                    WebBrowser1.Width = 320
                End If
            End If
            If Field(ScRes, "x", 1) = "1024" Then
                Top = 0
                Left = 0
            End If
            ' Anchors the tool strip to the final form Height. With Height 742 its Top is 654,
            ' which in turn puts Frame1 at 742 - 140 = 602 and lblTotRec at 634.
            ToolStrip1.Top = Height - 88
            If FPSOn Then
                cmdFPS.Visible = True
                cmdFPS.Left = cmdDisplay.Left
                cmdFPS.Top = 76
                cmdFPS.Width = cmdDisplay.Width
            End If
            Label11.Top = 20
            Label19.Top = 20
            lstPrgGrp.Top = 34
            lstSubGrp.Top = 34
            lstMulti.Top = 34
            lstPrgGrp.Height = 260
            lstSubGrp.Height = 260
            lstMulti.Height = 260
            ' Copies the width lstSubGrp has at this point; the NSN/EPS/ECPL/ECPLPL block below
            ' may later set both lists to 160.
            lstMulti.Width = lstSubGrp.Width
            tdbAPartInfo.Top = 287
            tdbParts.Left = lstPrgGrp.Left
            Frame1.Top = Height - 140
            Frame1.Left = 530

            GrdPrtInfo.Cols(0).Width = TwipIt(1118)
            GrdPrtInfo.Cols(1).Width = TwipIt(2450)
            GrdPrtInfo.Cols(2).Width = TwipIt(1118)
            GrdPrtInfo.Cols(3).Width = TwipIt(2200)
            ' Raised in the z-order because cmdFull is later placed inside the bottom-left corner
            ' of WebBrowser1 and would otherwise be hidden under it.
            cmdFull.BringToFront()
            cmdIMGRec.BringToFront()
            cmdAllSubGrps.Top = 34
            cmdAddtoMulti.Top = 61
            cmdClearMulti.Top = 181
            cmdClearMulti.Left = cmdDisplay.Left
            cmdDisplay.Top = 129
            lblTotRec.Top = ToolStrip1.Top - 20
            lblTotRec.Left = tdbParts.Left
            ' NSN joins the three codes tested at the browser block. The grid changes address
            ' columns through GetAPartGridCol, so each numbered entry below is a logical column,
            ' not necessarily a physical grid index.
            If SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                cmdCancel.Text = "Refresh/4"
                cmdCancel.Width = 55
                cmdQuit.Width = 42
                cmdClearMulti.Text = "Clear/3"
                cmdInclude.Text = "Add/11"
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Caption = "Part Nr"
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Width = 100
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Caption = "Qty"
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Width = 40
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Caption = "Brand"
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Width = 100
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Caption = "Description"
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Width = 160
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Caption = "W/Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Caption = "L/Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Caption = "W/PO"
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Caption = "RRP(ex VAT)"
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Width = 75
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Caption = "Net 1"
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Caption = "Sur RRP"
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Caption = "Terms"
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Caption = "B/Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Caption = "Sur Trade"
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Width = 60
                cmdWS.Text = "Inside ECP"
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(2)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(3)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(4)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(5)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(6)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(7)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(8)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(9)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(10)).TextAlign = TextAlignEnum.LeftTop
                ' None of the four codes that reach this point begins with "APLL", so here
                ' visibility rests on UseAPGrid alone.
                If UseAPGrid Then
                    If Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                        tdbAPartInfo.Visible = True
                    End If
                End If
                ' The width text is compared with a number, so it is converted to a number first.
                ' This test is strictly greater, unlike the >= 1152 at the top: "1152x864" takes
                ' the wide size branch but still gets the narrowed 160-wide lists of the else arm.
                If Field(ScRes, "x", 1) > 1152 Then
                    cmdDisplay.Left = 748
                    cmdClearMulti.Left = 748
                    cmdWS.Left = cmdDisplay.Left
                Else
                    lstMulti.Width = 160
                    lstSubGrp.Width = 160
                    lstPrgGrp.Width = 160
                    lstSubGrp.Left = 286
                    lstMulti.Left = 472
                    cmdAddtoMulti.Left = 448
                    cmdAllSubGrps.Left = 448
                    cmdDisplay.Left = 639
                    cmdClearMulti.Left = 639
                End If
                cmdXref.Visible = True
                ' Several properties set here are set again a few lines down (Label112.Top 27 then
                ' 1, Left 155 then 127, txtECPSC0.Top 27 then lblMsg.Top, lstPrgGrp Top and
                ' Height); only the second values take effect.
                Label11.Top = 42
                lstPrgGrp.Top = 60
                lstPrgGrp.Height = 230
                txtECPSC0.Visible = True
                txtECPSC0.Top = 27
                Label112.Top = 27
                Label112.Visible = True
                Label112.Left = 155
                Label112.Text = "Search"
                txtECPSC0.Left = 195
                lblECPCust.Left = 1
                lblECPCust.Top = ToolStrip1.Top - 15
                ' Nothing in this method enables cmdExhaust again, so for these four codes it
                ' stays disabled after this call.
                cmdExhaust.Enabled = False
                txtPrtFly.Top = 30
                txtPrtFly.Visible = True
                txtPrtFly.Left = 950
                Label125.Visible = True
                Label125.Left = 840
                Label125.Top = 30
                cmdDisplay.Visible = True
                cmdClearMulti.Visible = True
                cmdWS.BringToFront()
                lblMsg.Top = 0
                Label112.Top = 1
                txtECPSC0.Top = lblMsg.Top
                lstPrgGrp.Height = lstSubGrp.Height
                lstPrgGrp.Top = lstSubGrp.Top
                Label112.Left = 127
                txtECPSC0.Left = 180
            End If
            ' Placed after the configuration block so it follows cmdDisplay.Left once that block
            ' has moved it to 639 or 748.
            cmdSprod.Top = 34
            cmdSprod.Left = cmdDisplay.Left
            cmdSprod.Visible = True
            ' cmdFull sits flush with the bottom of the browser box. For a box at Top 51 and
            ' Height 234 the bottom is 285, so cmdFull.Top is 285 minus its own height.
            cmdFull.Left = WebBrowser1.Left + 1
            cmdFull.Top = WebBrowser1.Top + WebBrowser1.Height - cmdFull.Height
            ' For every code outside these four, the search label and box are placed just above
            ' the browser. With the browser at Top 130 that puts Label125 at 110 and txtPrtFly at
            ' 106, with txtPrtFly 105 units right of the label.
            If SYBEMEXCode <> "ECPLPL" And SYBEMEXCode <> "NSN" And SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" Then
                Label125.Visible = True
                Label125.Top = WebBrowser1.Top - 20
                Label125.Left = WebBrowser1.Left
                txtPrtFly.Visible = True
                txtPrtFly.Top = WebBrowser1.Top - 24
                txtPrtFly.Left = Label125.Left + 105
            End If

            ' Shows logical column 11 in place of 10 and moves it to grid position 4. This runs
            ' after the code blocks above, so it applies on top of whichever captions they set.
            If UseCompCol = True Then
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Move(4)
            End If

            ' cmdXref is shown for every code here, then hidden only for the exact code ECPLPLXXXX
            ' in the next block.
            cmdXref.Visible = True
            ' ECPLPLXXXX is not one of the codes in the block above, so it gets the same captions,
            ' widths and alignment here, and also has its add and stock buttons hidden.
            If SYBEMEXCode = "ECPLPLXXXX" Then
                cmdStockMB.Visible = False
                cmdInclude.Visible = False
                cmdIncParts.Visible = False
                cmdXref.Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Caption = "Part Nr"
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Width = 100
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Caption = "Qty"
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Width = 40
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Caption = "Brand"
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Width = 100
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Caption = "Description"
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Width = 160
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Caption = "W/Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Caption = "L/Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Caption = "W/PO"
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Caption = "RRP(ex VAT)"
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Width = 75
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Caption = "Net 1"
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Caption = "Sur RRP"
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Caption = "Terms"
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Caption = "B/Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Caption = "Sur Trade"
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(2)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(3)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(4)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(5)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(6)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(7)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(8)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(9)).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(10)).TextAlign = TextAlignEnum.LeftTop
            End If
            ' FPST2 and FPST3 use their own column order, with Brand before Qty. Columns 10 to 12
            ' are emptied and hidden, and logical column 9 is moved to position 11 after its
            ' caption is set.
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Caption = "Part Nr"
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Width = 100
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Caption = "Brand"
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Width = 120
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Caption = "Qty"
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Width = 40
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Caption = "Description"
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Width = 230
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Caption = "Nett"
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(4)).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Caption = "GM%"
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Width = 50
                tdbAPartInfo.Cols(GetAPartGridCol(5)).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Caption = "Surcharge"
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Width = 90
                tdbAPartInfo.Cols(GetAPartGridCol(6)).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Caption = "Branch Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Width = 90
                tdbAPartInfo.Cols(GetAPartGridCol(7)).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Caption = "Buddy Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Width = 90
                tdbAPartInfo.Cols(GetAPartGridCol(8)).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Caption = "Sheffield Stock"
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Caption = ""
                tdbAPartInfo.Cols(GetAPartGridCol(10)).Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Caption = ""
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Caption = ""
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(9)).Move(11)
                lblECPCust.Left = 1
                lblECPCust.Top = ToolStrip1.Top - 15
                lblECPCust.Visible = True
                lblECPCust.Text = ""
                picFPS.Visible = True
                picFPS.Left = 984
                picFPS.Top = 1
                ' At width "1024" picFPS shifts left and down from its 984, 1 default.
                If Field(ScRes, "x", 1) = "1024" Then
                    picFPS.Left = 858
                    picFPS.Top = 22
                End If
            End If
            ' The print button is pinned 25 units above the tool strip at the left edge. For these
            ' codes cmdIncParts is hidden as well, which FLEF below does not do.
            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Or SYBEMEXCode = "APLL01" Then
                cmdPrintVRM.Visible = True
                cmdPrintVRM.Top = ToolStrip1.Top - 25
                cmdPrintVRM.Left = 5
                cmdIncParts.Visible = False
            End If
            If SYBEMEXCode = "FLEF" Then
                cmdPrintVRM.Visible = True
                cmdPrintVRM.Top = ToolStrip1.Top - 25
                cmdPrintVRM.Left = 5
            End If
            ' Set again here because the configuration block may have moved cmdDisplay after cmdWS
            ' was first aligned with it.
            cmdWS.Left = cmdDisplay.Left

            ' lstProdCodeLevel takes the top of the lstMulti column, from 34 to 164, and lstMulti
            ' moves down to 177 through 297, with Label19 at 160 between them. cmdEPSDQ1 is
            ' stacked 52 units above cmdInclude.
            If SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                lstMulti.Height = 120
                lstMulti.Top = 177
                lstProdCodeLevel.Left = lstMulti.Left
                lstProdCodeLevel.Visible = True
                lstProdCodeLevel.Top = lstSubGrp.Top
                lstProdCodeLevel.Width = lstMulti.Width
                lstProdCodeLevel.Height = 130
                Label19.Top = 160
                Label11.Text = "Main Group"
                cmdEPSDQ1.Visible = True
                cmdEPSDQ1.Left = cmdInclude.Left
                cmdEPSDQ1.Top = cmdInclude.Top - 52
                cmdInclude.Visible = True
                cmdInclude.BringToFront()
                ' At width "1024" both buttons are set to height 48 and cmdEPSDQ1 ends at 331 - 47
                ' = 284.
                If XX = "1024" Then
                    cmdInclude.Height = 48
                    cmdInclude.Top = 331
                    cmdEPSDQ1.Height = 48
                    cmdEPSDQ1.Top = cmdInclude.Top - 47
                End If
                If XX = "800" Then
                    picWhatsn1.Visible = False
                End If
            End If
            ' AndAlso skips the code tests when ApartLink is False. The Strings.Left test excludes
            ' every code that starts with "UPART", not one exact value.
            If ApartLink = True AndAlso (SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" And SYBEMEXCode <> "ECPLPL" And Strings.Left(SYBEMEXCode, 5) <> "UPART" And SYBEMEXCode <> "APLL" And SYBEMEXCode <> "APLL1" And SYBEMEXCode <> "APLL01" And SYBEMEXCode <> "APLLT") Then
                cmdPOS0.Visible = True : cmdPOS0.BringToFront()
                cmdPOS0.Top = ToolStrip1.Top - 20
                cmdPOS0.Left = 2
            End If
            picWhatsn1.Top = ToolStrip1.Top - 130
            picWhatsn1.Left = 1
            ' The three blocks here are exclusive: "1024" and "800" are both below 1152, so at
            ' most one of them runs. Each one replaces the Label11 text, for example "Main Group"
            ' set for the EPS codes, and places the cross-reference box lower on the form for
            ' wider screens.
            If Val(XX) >= 1152 Then
                Label11.Text = "Cross Reference"
                Label11.Visible = True
                Label11.Top = 625
                Label11.Left = 1
                txtECPSC0.Left = 1
                txtECPSC0.Top = 640
                txtECPSC0.Width = 122
                txtECPSC0.Visible = True
                txtECPSC0.BringToFront()
            End If
            ' Width "1024" also stacks the vehicle selection combos 22 units apart from 35 down to
            ' 123, with VRMGrid below them.
            If XX = "1024" Then
                cmbMake.Top = 35
                cmbMod.Top = 57
                cmbSubMod.Top = 79
                cmbEng.Top = 101
                cmbYear.Top = 123
                Label13.Top = 144
                VRMGrid.Top = 157
                Label11.Text = "Cross Reference"
                Label11.Visible = True
                Label11.Top = 563
                Label11.Left = 1
                txtECPSC0.Left = 1
                txtECPSC0.Top = 575
                txtECPSC0.Width = 122
                txtECPSC0.Visible = True
                txtECPSC0.BringToFront()
            End If
            If XX = "800" Then
                cmbMake.Top = 35
                cmbMod.Top = 57
                cmbSubMod.Top = 79
                cmbEng.Top = 101
                cmbYear.Top = 123
                Label13.Top = 144
                VRMGrid.Top = 157
                Label11.Text = "Cross Reference"
                Label11.Visible = True
                Label11.Top = 449
                Label11.Left = 1
                txtECPSC0.Left = 1
                txtECPSC0.Top = 461
                txtECPSC0.Width = 122
                txtECPSC0.Visible = True
                txtECPSC0.BringToFront()
            End If
            ' Runs after the height blocks so that the combos moved above line up under cmbMake.
            cmbMod.Left = cmbMake.Left
            cmbSubMod.Left = cmbMake.Left
            cmbEng.Left = cmbMake.Left
            cmbYear.Left = cmbMake.Left
            ' Called last, after every size and position above has its final value.
            CalculateToolStripWidth()

        Catch ex As Exception
            ' The name passed is the module name joined to this method's name. The last argument
            ' is False, as in the other error reports.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
