' Loads part prices from caret-delimited .dl files into in-memory arrays and lays out the main
' form's controls for a given screen resolution. LoadPriceFile reads override prices from pra.dl
' into PriceFilePrices first. It then fills PriceFileArr from every file in the pricefiles folder,
' so the overrides can be applied row by row, and sets up the part info grid's columns.
' NewScreenLayout places controls by resolution, customer code and option flags, and ends by
' calling ArrangeToolStripItems, which rebuilds the tool strip and sizes it from the button widths
' already set. Option Compare Text makes the "=" and ">=" string tests below case-insensitive text
' comparisons rather than numeric ones.
Option Compare Text
#Region " References "
Imports System.IO
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1TrueDBGrid
Imports System.Threading.Thread
#End Region

Namespace Dalnoren
Partial Public Class MainForm

#Region " Declares "
    Inherits System.Windows.Forms.Form

#End Region

#Region " Methods "

#Region " Pricing "

    ''' <summary>
    ''' Reading happens in two passes: the first pass counts the lines in every price file so
    ''' PriceFileArr is sized once, and the second pass fills it. The form is disabled and its
    ''' caption replaced while loading. The Finally block restores both, including on the early exit
    ''' when the folder is missing.
    ''' </summary>
    Private Sub LoadPriceFile()
        Dim fName As String = Me.Text, PriceFileRS As StreamReader = Nothing
        Try
            ' Both arrays are reset to a single row first, so stale prices from an earlier load
            ' are gone even when no price folder exists. PriceFileArr has six columns, but only
            ' columns 0 to 4 are filled below.
            PriceFileArr.[ReDim](0, 0, 0, 5)
            PriceFilePrices.[ReDim](0, 0, 0, 2)
            ' Exit if no price folder.
            If Not Directory.Exists(Path & "pricefiles\") Then Exit Sub
            With Me
                .Enabled = False
                fName = .Text
                .Text = "     PLEASE WAIT....    LOADING PRICE INFORMATION"
                ' DoEvents lets the new caption paint before the blocking file reads start.
                Application.DoEvents()
            End With
            '******************************************************************
            'Put the names of all *.dl files in the pricefiles folder into one
            '"^"-delimited string.
            '******************************************************************
            Dim sBuf As String, FileCount, intX, ndx As Integer
            Dim ListOfPriceFiles As String = String.Empty
            For Each FullName As String In Directory.GetFiles(Path & "pricefiles\")
                ' InStr with a text compare matches ".dl" anywhere in the name, in any case. For
                ' example, "ABC.DL" is accepted and stored as "ABC^", the text before the first
                ' dot followed by a caret.
                If InStr(System.IO.Path.GetFileName(FullName), ".dl", CompareMethod.Text) Then
                    ListOfPriceFiles &= field(System.IO.Path.GetFileName(FullName), ".", 1) & "^"
                End If
            Next
            '*******************************************************************
            'Read the *.dl files and load them into a string array.
            'The string array contains every column in the *.dl file.
            'The special prices in pra.dl are loaded first so that they can
            'override the prices in the price files.
            '*******************************************************************
            ndx = -1
            ' pra.dl is read from the application path itself, not from the pricefiles folder.
            ' Each line is expected as PartNo^Sell^Trade.
            If File.Exists(Path & "pra.dl") Then
                PriceFileRS = OpenReader(Path & "pra.dl")
                Do While Not (PriceFileRS.EndOfStream)
                    sBuf = PriceFileRS.ReadLine()
                    ndx += 1
                    ' The array grows by one row per line. Since ndx starts at -1, the first line
                    ' lands in row 0 and the upper bound always equals the last filled row.
                    PriceFilePrices.[ReDim](0, ndx, 0, 2)
                    PriceFilePrices(ndx, 0) = field(sBuf, "^", 1)
                    PriceFilePrices(ndx, 1) = field(sBuf, "^", 2)
                    PriceFilePrices(ndx, 2) = field(sBuf, "^", 3)
                Loop
                Call CloseReader(PriceFileRS, True)
            End If
            If Trim(ListOfPriceFiles) <> String.Empty Then
                FileCount = 0
                For intX = 1 To field_max(ListOfPriceFiles, "^")
                    PriceFileRS = OpenReader(Path & "pricefiles\" & field(ListOfPriceFiles, "^", Val(intX)) & ".dl")
                    Do While Not (PriceFileRS.EndOfStream)
                        sBuf = PriceFileRS.ReadLine()
                        FileCount += 1
                    Loop
                    Call CloseReader(PriceFileRS, True)
                Next intX
                PriceFileArr.[ReDim](0, FileCount, 0, 5)
                ' Starting at -1 makes the first stored line row 0. With the 3 and 4 line example,
                ' rows 0 to 6 are filled and row 7 stays as created by the ReDim.
                FileCount = -1
                For intX = 1 To field_max(ListOfPriceFiles, "^")
                    PriceFileRS = OpenReader(Path & "pricefiles\" & field(ListOfPriceFiles, "^", Val(intX)) & ".dl")
                    ' *******************************************************************
                    ' Reads in all of the Price Files for all companies.
                    ' *******************************************************************
                    Do While Not (PriceFileRS.EndOfStream)
                        sBuf = PriceFileRS.ReadLine()
                        FileCount += 1
                        'Cols are 0:Part No, 1:Desc, 2:Sell, 3:Trade, 4:Cost.
                        PriceFileArr(FileCount, 0) = field(sBuf, "^", 1)
                        PriceFileArr(FileCount, 1) = field(sBuf, "^", 2)
                        'Column 2 and 3 will be overridden by PraPrices if 
                        ' there are entries for any part number in the pra.dl file.
                        PriceFileArr(FileCount, 2) = field(sBuf, "^", 3)
                        PriceFileArr(FileCount, 3) = field(sBuf, "^", 4)
                        PriceFileArr(FileCount, 4) = field(sBuf, "^", 5)
                        ndx = -1
                        'NOTE:  This is keyed on the PartNo always. If no 
                        'special sell prices, continue using the file 
                        'sell price and trade price.
                        ndx = PriceFilePrices.Find(0, 0, PriceFileArr(FileCount, 0), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        If ndx >= 0 Then
                            ' Override sell (pra column 1) goes into column 2 and override trade
                            ' (pra column 2) into column 3. Cost in column 4 always comes from the
                            ' price file.
                            PriceFileArr(FileCount, 2) = PriceFilePrices(ndx, 1)
                            PriceFileArr(FileCount, 3) = PriceFilePrices(ndx, 2)
                        End If
                    Loop
                    Call CloseReader(PriceFileRS, True)
                Next intX
                ' Grid columns are configured only when at least one .dl file was found. Columns
                ' are addressed by logical number through GetAPartGridCol.
                With tdbAPartInfo
                    .Cols(GetAPartGridCol(1)).Width = 400
                    .Cols(GetAPartGridCol(2)).Width = 100
                    .Cols(GetAPartGridCol(2)).Caption = "Sell"
                    .Cols(GetAPartGridCol(3)).Width = 100
                    .Cols(GetAPartGridCol(3)).Caption = "Trade"
                    .Cols(GetAPartGridCol(4)).Width = 100
                    .Cols(GetAPartGridCol(4)).Caption = "Cost"

                    .ExtendLastCol = False
                    .Cols(GetAPartGridCol(4)).Visible = True  'Cost
                    .Cols(GetAPartGridCol(5)).Visible = False 'CostRevD
                    .Cols(GetAPartGridCol(6)).Visible = False 'MAME
                    .Cols(GetAPartGridCol(7)).Visible = False 'Prov
                    .Cols(GetAPartGridCol(8)).Visible = False 'M/U
                    .Cols(GetAPartGridCol(0)).Width = 355    'Part #
                    cmdInclude.Visible = False
                    ' XX is compared as text, so these blocks run in order and a later matching
                    ' block overrides widths and captions set by an earlier one.
                    If XX = "1024" Then
                        .Cols(GetAPartGridCol(0)).Width = 230
                        .Cols(GetAPartGridCol(2)).Width = 100
                        .Cols(GetAPartGridCol(2)).Caption = "Trade"
                        .Cols(GetAPartGridCol(3)).Width = 100
                        .Cols(GetAPartGridCol(3)).Caption = "Sell"
                    End If
                    ' This is a text comparison: "1280" passes because "2" sorts after "1". As
                    ' text, "800" also passes, so for "800" both this block and the next one run.
                    If XX >= "1152" Then
                        .Cols(GetAPartGridCol(2)).Width = 100
                        .Cols(GetAPartGridCol(2)).Caption = "Trade"
                        .Cols(GetAPartGridCol(3)).Width = 100
                        .Cols(GetAPartGridCol(3)).Caption = "Sell"
                    End If
                    If XX = "800" Then
                        .Cols(GetAPartGridCol(0)).Width = 130
                        .Cols(GetAPartGridCol(1)).Width = 279
                        .Cols(GetAPartGridCol(2)).Width = 100
                        .Cols(GetAPartGridCol(2)).Caption = "Trade"
                        .Cols(GetAPartGridCol(3)).Width = 100
                        .Cols(GetAPartGridCol(3)).Caption = "Sell"
                    End If
                End With 'tdbAPartInfo
            End If
        Catch ex As Exception
            ' The user is told first, then the error is passed to E7000 with the module and method
            ' name.
            MsgBox("Problem loading Price file - " & Err.Description & "," & Err.ToString, MsgBoxStyle.Information, "Problem")
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, True, False)
        Finally
            ' Closes any reader left open when an exception interrupts a read loop. The normal
            ' paths close each reader right after use.
            Call CloseReader(PriceFileRS, False)
            Me.Text = fName
            Me.Enabled = True
        End Try
    End Sub

    'Keep the separator after each tool bar button visible in step with the button.
    Private Sub cmdComp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.VisibleChanged, cmdCancel.VisibleChanged, cmdBuyGuide.VisibleChanged, cmdGen.VisibleChanged, cmdExhaust.VisibleChanged, cmdIncParts.VisibleChanged, cmdStockMB.VisibleChanged, cmdXref.VisibleChanged, cmdPrint.VisibleChanged, cmdComp.VisibleChanged, cmdWsT.VisibleChanged
        ' Skipped until the form is created, so visibility changes during construction do not
        ' touch the strip. The code relies on each button being followed directly by its
        ' separator, as ArrangeToolStripItems adds them. For example, cmdPrint at index 1 drives
        ' tsscmdPrint at index 2.
        If Me.Created Then
            Dim ts As Windows.Forms.ToolStrip = sender.GetCurrentParent
            Dim ndx As Integer = ts.Items.IndexOf(sender)
            ts.Items(ndx + 1).Visible = ts.Items(ndx).Visible
        End If
    End Sub

    ''' <summary>
    ''' Sets the strip width to the sum of its visible items' widths plus one pixel. Hidden buttons
    ''' and their hidden separators therefore take no space.
    ''' </summary>
    Private Sub CalculateToolStripWidth()
        Try
            Dim width As Double = 0
            Dim i As Integer
            For i = 0 To ToolStrip1.Items.Count - 1
                If ToolStrip1.Items(i).Visible Then width += ToolStrip1.Items(i).Width
            Next
            ToolStrip1.Width = width + 1
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' For "800" the existing item order is kept and only the width is recomputed. Any other value
    ''' clears the strip and re-adds the items in a fixed order: a leading separator, five buttons
    ''' each followed by its separator, a second-line separator, then five more button and separator
    ''' pairs.
    ''' </summary>
    Private Sub ArrangeToolStripItems(ByVal ScRes As String)
        Try
            ToolStrip1.SuspendLayout()

            If ScRes = "800" Then
                CalculateToolStripWidth()
            Else
                With ToolStrip1.Items
                    .Clear()
                    .Add(ToolStripSeparator0)
                    .Add(cmdPrint)
                    .Add(tsscmdPrint)
                    .Add(cmdComp)
                    .Add(tsscmdComp)
                    .Add(cmdExhaust)
                    .Add(tsscmdExhaust)
                    .Add(cmdBuyGuide)
                    .Add(tsscmdBuyGuide)
                    .Add(cmdXref)
                    .Add(tsscmdXRef)
                    .Add(ToolStripSecondLineSeparator0)
                    ToolStripSecondLineSeparator0.Visible = True
                    .Add(cmdQuit)
                    .Add(tsscmdQuit)
                    .Add(cmdCancel)
                    .Add(tsscmdCancel)
                    .Add(cmdGen)
                    .Add(tsscmdGen)
                    .Add(cmdIncParts)
                    .Add(tsscmdIncParts)
                    .Add(cmdStockMB)
                    .Add(tsscmdStockMB)
                    ' The width covers only the first group: five buttons plus six separators, the
                    ' leading one and the five that follow the buttons. This assumes every
                    ' separator is as wide as ToolStripSeparator0.
                    ToolStrip1.Width = cmdPrint.Width + cmdComp.Width + cmdExhaust.Width + cmdBuyGuide.Width + cmdXref.Width + 6 * ToolStripSeparator0.Width + 1
                End With
            End If
            ToolStrip1.ResumeLayout()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' "800" selects a compact layout with a fixed 835 x 575 form. Any other value starts from the
    ''' layout for 1024 and wider screens. That layout is then adjusted by the "x"-separated parts
    ''' of ScRes, the SYBEMEXCode prefix, ApartLink and UseAPGrid. Many properties are assigned more
    ''' than once, and the last assignment reached is the one in effect.
    ''' </summary>
    Private Sub NewScreenLayout(ByVal ScRes As String)
        Dim xCtr As Integer
        Try
            'Set the locations of various components on the screen
            'for the screen resolution in ScRes.
            If ScRes = "800" Then
                ToolStrip1.Top = 482

                ArrangeToolStripItems(ScRes)

                ToolStrip1.Width += cmdWsT.Width + tsscmdWsT.Width
                WebBrowser1.Top = 386
                WebBrowser1.Left = 577
                cmdDisplay.Top = 33
                cmdDisplay.Left = 690
                cmdClearMulti.Top = 33
                cmdClearMulti.Left = cmdDisplay.Left + cmdDisplay.Width - 1
                cmdInclude.Top = 91
                cmdInclude.Left = cmdClearMulti.Left
                cmdInclude.Width = cmdClearMulti.Width
                tdbAPartInfo.Width = 625
                tdbParts.Top = 163
                tdbParts.Left = 124
                tdbParts.Width = 682

                cmdFull.Visible = True
                cmdFull.Left = WebBrowser1.Left
                cmdFull.BringToFront()

                Frame1.Text = String.Empty
                cmdPOS0.Visible = False
                ' Chains the seven position buttons left to right, each overlapping the previous
                ' one by one pixel. For example, cmdPOS1 at 123 with width 60 puts cmdPOS2 at 182.
                ' The chain relies on cmdPOS(1) being the same control that is positioned as
                ' cmdPOS1.
                For xCtr = 1 To 7
                    cmdPOS(xCtr).Top = 365
                    cmdPOS(xCtr).Visible = True
                    If xCtr = 1 Then
                        cmdPOS1.Left = 123
                    Else
                        cmdPOS(xCtr).Left = cmdPOS(xCtr - 1).Left + cmdPOS(xCtr - 1).Width - 1
                    End If
                Next
                ' cmdPOS7 takes cmdPOS6's slot and cmdPOS6 moves one pixel left, so the two stack.
                ' The BringToFront calls decide which buttons are drawn on top.
                cmdPOS7.Left = cmdPOS6.Left
                cmdPOS6.Left = cmdPOS7.Left - 1
                cmdPOS5.BringToFront()
                cmdPOS7.BringToFront()
                lblTotRec.Visible = False
                cmdSolid.Left = 525
                cmdSolid.Top = 485
                cmdSolid.Width = 45

                cmdVented.Top = 505
                cmdVented.Left = 525
                cmdVented.Width = 45
                cmdSprod.Top = 513
                ' Depends on the tool strip width computed above, placing cmdSprod flush against
                ' the strip's right edge.
                cmdSprod.Left = ToolStrip1.Left + ToolStrip1.Width
                cmdSprod.Width = 35
                cmdSprod.Height = 22
                cmdSprod.Visible = True
                Me.Height = 575
                Me.Width = 835
            Else
                'Times for Screens of 1024 and greater.
                cmdGen.Width = 60
                lblMsg.Left = 127
                lstPrgGrp.Top = 22
                lstSubGrp.Top = 22
                lstMulti.Top = 22
                ' cmdFitTimes is only hidden here, never shown, so its visibility otherwise stays
                ' as it was.
                If UseFitTimes = 0 Then
                    cmdFitTimes.Visible = False
                End If

                cmdAllSubGrps.Visible = False
                cmdAddtoMulti.Visible = False
                lstMulti.Left = 506
                cmdSprod.Left = 900
                cmdDisplay.Top = 22
                cmdDisplay.Left = 694
                cmdClearMulti.Top = 74
                cmdClearMulti.Left = cmdDisplay.Left
                cmdWS.Top = 126
                cmdWS.Left = cmdDisplay.Left
                cmdSprod.Top = 22 - 22
                cmdSprod.Left = 820 + 134
                Label125.Top = 24
                Label125.Text = "Image"
                txtPrtFly.Top = 22
                txtPrtFly.Left = 820
                WebBrowser1.Top = 43
                cmdFull.Top = 179

                lstMulti.Height = 180
                tdbAPartInfo.Top = 277
                tdbParts.Top = 371
                cmdInclude.Top = 317

                Frame1.Top = 585
                Frame1.Left = 310
                Frame1.Width = 780
                Frame1.Height = 130

                lblTotRec.Visible = False
                tdbParts.Height = 224
                ToolStrip1.Top = 598
                cmdBuyGuide.Width = cmdCancel.Width
                cmdXref.Width = cmdQuit.Width
                cmdXref.Visible = True
                Frame1.Width = 780
                Frame1.Left = 390

                cmdComp.Width = cmdExhaust.Width
                cmdIncParts.Width = cmdGen.Width
                cmdStockMB.Width = cmdIncParts.Width
                cmdPrint.Width = cmdQuit.Width

                cmdFPS.Left = cmdInclude.Left
                cmdFPS.Width = cmdInclude.Width
                cmdFPS.Top = 264
                ' Frame1.Left is set three times in this branch (310, 390, 259), and this value is
                ' the one kept. Frame1.Top is changed again by the resolution and code checks
                ' below.
                Frame1.Left = 259
                Frame1.Width = 780
                cmdPOS0.Left = 126
                cmdPOS0.Top = 576

                cmdStockMB.Width = cmdPrint.Width
                cmdExhaust.Visible = True
                cmdBuyGuide.Visible = True
                cmdXref.Visible = True

                cmdQuit.Visible = True
                cmdCancel.Visible = True
                cmdGen.Visible = True
                cmdIncParts.Visible = True
                cmdStockMB.Visible = True

                cmdComp.Width = cmdCancel.Width
                cmdExhaust.Width = cmdGen.Width
                cmdBuyGuide.Width = cmdIncParts.Width

                cmdXref.Width = cmdStockMB.Width

                tdbParts.Height = 200
                cmdShowAll.Left = 169
                cmdShowAll.Height = 17
                cmdShowAll.Width = 89

                GrdPrtInfo.Height = TwipIt(1600)
                GrdPrtInfo.Width = TwipIt(11340)
                GrdPrtInfo.Cols(0).Width = TwipIt(1400)
                GrdPrtInfo.Cols(2).Width = TwipIt(1400)
                GrdPrtInfo.Cols(1).Width = TwipIt(4000)
                GrdPrtInfo.Cols(3).Width = TwipIt(4000)

                For xCtr = 1 To 7
                    cmdPOS(xCtr).Visible = True
                    cmdPOS(xCtr).Top = cmdPOS0.Top
                Next
                ' The cart grid is shown only when the customer code does not start with "APLL"
                ' and ApartLink is set. The APLL block below also hides it explicitly.
                If Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                    If ApartLink Then
                        tdbCart.Visible = True
                        tdbCart.Left = 505
                        tdbCart.Top = 199
                        tdbCart.Width = 452
                        tdbCart.Height = 78
                        tdbCart.BringToFront()
                        tdbCart.Cols(4).Visible = False
                    End If
                End If

                ' Replaces the cmdSprod positions set earlier in this branch. The button sits
                ' right after cmdPOS6, one pixel above the position buttons' row.
                cmdSprod.Left = cmdPOS6.Left + cmdPOS6.Width
                cmdSprod.Height = 22
                cmdSprod.Top = cmdPOS1.Top - 1

                lblMsg.Left = 126
                lblMsg.Width = 625
                Label125.Top = 0 + 1
                txtPrtFly.Top = 0 + 1
                WebBrowser1.Top = 22
                WebBrowser1.Left = 755
                WebBrowser1.Height = 174
                WebBrowser1.Width = 265
                cmdFull.Left = WebBrowser1.Left

                ' The second "x"-separated part of ScRes is tested here. For example, "1280x800"
                ' gives "800" and sets the form height.
                If field(ScRes, "x", 2) = "800" Then
                    If UseAPGrid Then
                        tdbParts.Height = 192
                    End If
                    GrdPrtInfo.Top = 210
                    Me.Height = TwipIt(11105)
                End If
                ' The first part is compared as text. For example, "1280x1024" gives "1280", which
                ' is greater than "1024", so the wider layout applies.
                If field(ScRes, "x", 1) > "1024" Then
                    ToolStrip1.Top = 695
                    Frame1.Top = 680
                    Frame1.Width = 890
                    cmdPOS0.Top = 670
                    For xCtr = 1 To 7
                        cmdPOS(xCtr).Top = 670
                    Next
                    cmdSprod.Top = 669
                    tdbParts.Top = 410
                    tdbParts.Height = 251
                    GrdPrtInfo.Width = TwipIt(13260)
                    tdbCart.Width = 578
                    WebBrowser1.Left = 880
                    Label125.Left = 881
                    txtPrtFly.Left = 940
                    lblMsg.Width = 740
                    cmdFull.Left = WebBrowser1.Left
                    cmdDisplay.Left = 770
                    cmdClearMulti.Left = 770
                    cmdWS.Left = 770
                    lstMulti.Width = 220
                    If ApartLink = False Then
                        tdbParts.Top = 294
                        tdbParts.Height = 370
                        lstMulti.Height = lstPrgGrp.Height
                        WebBrowser1.Height = lstPrgGrp.Height
                        cmdFull.Top = 252
                    End If
                End If
                ' Also a text comparison: "1152" and "1280" both pass.
                If field(ScRes, "x", 1) >= "1152" Then
                    cmdFPS.Top = 200
                End If
                ' For a first part of exactly "1024", the position buttons are re-chained from 224
                ' using the same one-pixel overlap as the 800 layout, and cmdSprod follows
                ' cmdPOS7.
                If field(ScRes, "x", 1) = "1024" Then
                    If ApartLink = False Then
                        tdbParts.Top = 294
                        tdbParts.Height = 275
                        lstMulti.Height = lstPrgGrp.Height
                        WebBrowser1.Height = lstPrgGrp.Height
                        cmdFull.Top = 252
                    End If
                    tdbCart.Cols(0).Width = 140
                    tdbCart.Cols(1).Width = 220
                    For xCtr = 1 To 7
                        If xCtr = 1 Then
                            cmdPOS1.Left = 224
                        Else
                            cmdPOS(xCtr).Left = cmdPOS(xCtr - 1).Left + cmdPOS(xCtr - 1).Width - 1
                        End If
                    Next
                    cmdSprod.Left = cmdPOS7.Left + cmdPOS7.Width
                End If
                ' Runs after every resolution adjustment, so cmdShowAll ends up aligned with the
                ' final row of position buttons.
                cmdShowAll.Top = cmdPOS1.Top

                ' Because of Option Compare Text, a code starting "apll" in any case also matches.
                ' This block hides the cart and part info grids and places the three EPSDQ buttons
                ' in a row at top 210.
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    cmdFback.Visible = True
                    cmdFback.Visible = True
                    cmdFback.Height = cmdGen.Height
                    cmdFback.Width = cmdBuyGuide.Width
                    cmdStockMB.Visible = False
                    cmdPrintVRM.Top = 574
                    cmdPrintVRM.Left = 127
                    tdbCart.Visible = False
                    cmdEPSDQ0.Visible = True
                    cmdEPSDQ2.Visible = True
                    cmdEPSDQ4.Visible = True

                    cmdEPSDQ0.Top = 210
                    cmdEPSDQ0.Left = 760

                    cmdEPSDQ2.Top = 210
                    cmdEPSDQ2.Left = 820
                    cmdEPSDQ2.BringToFront()

                    cmdEPSDQ4.Top = 210
                    cmdEPSDQ4.Left = 879
                    cmdEPSDQ4.BringToFront()

                    lstMulti.Height = 250
                    tdbAPartInfo.Visible = False
                    ' The include button is aligned to the row of EPSDQ buttons set just above.
                    cmdInclude.Top = cmdEPSDQ2.Top
                    tdbParts.Top = 290
                    tdbParts.Height = 272
                    tdbParts.Width = 893

                End If
                If SYBEMEXCode = "FLEF" Then
                    ' cmdPrintVRM is positioned relative to the tool strip's final top and
                    ' cmdQuit's offset inside it, so it follows any earlier change to
                    ' ToolStrip1.Top.
                    cmdPrintVRM.Top = ToolStrip1.Top + cmdQuit.Bounds.Top - 80
                    cmdPrintVRM.Left = 5
                End If
                ' Only the exact codes "DIDA" and "DIDA2" match. The taller buttons and lower
                ' strip here take effect before the strip is rebuilt below.
                If SYBEMEXCode = "DIDA" Or SYBEMEXCode = "DIDA2" Then
                    ToolStrip1.Top = 645
                    WebBrowser1.Width = 258
                    cmdQuit.Height = 47
                    cmdCancel.Height = 47
                    cmdGen.Height = 47
                    cmdIncParts.Height = 47
                    cmdComp.Height = 47
                    cmdExhaust.Height = 47
                    cmdBuyGuide.Height = 47
                    cmdXref.Height = 47
                    Frame1.Top = 572
                    Frame1.Height = 118
                    GrdPrtInfo.Width = TwipIt(11200)
                    GrdPrtInfo.Height = TwipIt(1500)
                End If
                ' Prefix test, so any code beginning "UPART" shortens the multi list to make room
                ' for the image placed under it.
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    lstMulti.Height = 130
                    imgUPART.Left = lstMulti.Left + 2
                    imgUPART.Top = 150
                    imgUPART.Visible = True
                End If
                ' Runs last so the strip width computed in ArrangeToolStripItems uses the final
                ' button widths set above.
                ArrangeToolStripItems(ScRes)
            End If
        Catch ex As Exception
            ' An exception skips the remaining layout steps, including the tool strip rebuild, and
            ' is reported through E7000.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region

#End Region


End Class
End Namespace
