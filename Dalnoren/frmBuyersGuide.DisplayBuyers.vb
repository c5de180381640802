' Loads a part's buyer guide into the tdbBuyG grid and handles that grid's events. The display
' button either runs a cross-reference lookup or builds a web request for the part, reads AC, AC1
' and AC2 records from the returned XML into the shared MForm._BuyG array, then sorts it and binds
' it to the grid. The product combo builds a narrower copy in BuygTmp from that same array, so it
' only works after a display run has filled _BuyG. Grid clicks and key presses all go through
' tdbBuyG_PostEvent, with 1 for a selection move and 2 for a double click. Option Compare Text
' makes the string equality checks below, such as "CKT" and the site codes, ignore case.
Option Compare Text
Imports System.Data.SqlClient
Namespace Dalnoren
Partial Public Class frmBuyersGuide
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the buyer guide for the part typed in txtBuyPrt, or runs the cross-reference lookup
    ''' when the frame caption says "Cross Reference"; every row goes into MForm._BuyG before
    ''' anything is bound to tdbBuyG.
    ''' </summary>
    Private Sub cmdDisBuy_Click(sender As System.Object, e As System.EventArgs) Handles cmdDisBuy.Click
        'display and populate buy guide xref products grid
        Try
            ' A blank part number does nothing, and a disabled button means a run is already under
            ' way, so nothing is fetched twice.
            If Trim(txtBuyPrt.Text) = String.Empty Then Exit Sub
            If cmdDisBuy.Enabled = False Then Exit Sub
            Dim i As Integer
            Dim xCount As Integer
            Dim lastRow As Integer
            Dim xNewPrt As Boolean
            Dim xnodes As System.Xml.XmlNodeList
            If fraBuy.Text = "Cross Reference" Then
                ' Both buttons stay off while GetCrossRef runs so the user cannot start a second
                ' lookup or close the form mid-way.
                cmdDisBuy.Enabled = False
                cmdBuyClose.Enabled = False
                GetCrossRef()
                cmdDisBuy.Enabled = True
                cmdBuyClose.Enabled = True
            Else
                MForm.WebBrowser1.Navigate("about:blank")
                MForm.cmdFull.Enabled = False
                ' When a parts row is selected, its column 32 is read from TmpGrd if the list is
                ' filtered or from PrtGrd if not; the UpperBound check keeps the row index inside
                ' the array before it is read.
                If Globals.GetRow(MForm.tdbParts) >= 0 Then
                    If FiltArray = True Then
                        If TmpGrd.UpperBound(1) >= Globals.GetRow(MForm.tdbParts) Then
                            If TmpGrd(Globals.GetRow(MForm.tdbParts), 32) = "CKT" Then
                                ' For "CKT" parts only field 1 of the hyphen-delimited part number
                                ' is sent, and UseUniData is set to "3".
                                txtBuyPrt.Text = Globals.Field(txtBuyPrt.Text, "-", 1)
                                UseUniData = "3"
                            End If
                        End If
                    Else
                        If PrtGrd.UpperBound(1) >= GetRow(MForm.tdbParts) Then
                            If PrtGrd(GetRow(MForm.tdbParts), 32) = "CKT" Then
                                txtBuyPrt.Text = Globals.Field(txtBuyPrt.Text, "-", 1)
                                UseUniData = "3"
                            End If
                        End If
                    End If
                End If
                tdbBuyG.Visible = False
                txtBuyPrt.Focus()
                cmdDisBuy.Enabled = False
                ' ReDim(0, -1, 0, 11) leaves a fresh array with no rows and columns 0 to 11, so
                ' each AppendRows below adds one row and UpperBound(1) is the index of the row
                ' just added.
                MForm._BuyG = xArrayCOM.newXArrayDB 'empty Buy guide
                MForm._BuyG.ReDim(0, -1, 0, 11)
                xNewPrt = False
                ' Default widths; for the EPS, ECPL and ECPLPL sites they are changed again once
                ' the data is loaded.
                tdbBuyG.Cols(0).Width = Globals.TwipIt(1100)
                tdbBuyG.Cols(1).Width = Globals.TwipIt(2550)
                tdbBuyG.Cols(2).Width = Globals.TwipIt(1200)
                tdbBuyG.Cols(3).Width = Globals.TwipIt(1544.882)
                tdbBuyG.Cols(4).Width = Globals.TwipIt(1550)
                tdbBuyG.Cols(5).Width = Globals.TwipIt(345)
                tdbBuyG.Cols(11).Width = Globals.TwipIt(1400)
                tdbBuyG.Cols(6).Visible = False
                tdbBuyG.Cols(7).Visible = False
                tdbBuyG.Cols(8).Visible = False
                tdbBuyG.Cols(9).Visible = False
                tdbBuyG.Cols(10).Visible = False
                tdbBuyG.Cols(3).Caption = "Fitment"
                tdbBuyG.Cols(11).Caption = "Pos"
                xCount = 0
                lblBuyRFnd.Text = "Total parts found = 0"
                WriteAClog(" Buy guide start   - " & Timer)
                ' The Up value depends on the site code: 5 for EPS and ECPLPL, 8 for ECPL, 7 for
                ' APLL and APLL01, 0 from UPMSURL for UPART sites running their own data (which
                ' also hides Pos), and 4 for any other site.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                        XmlUrl = MainUrl & "GetBuyNew?Prt=" & txtBuyPrt.Text & "&Up=5"
                    End If
                    If SYBEMEXCode = "ECPL" Then
                        XmlUrl = MainUrl & "GetBuyNew?Prt=" & txtBuyPrt.Text & "&Up=8"
                    End If
                ElseIf SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Then
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" + txtBuyPrt.Text & "&Up=7"
                ElseIf RunPrileriaOwnData And Strings.Left(SYBEMEXCode, 5) = "UPART" Then 'run own data not autocat web 
                    tdbBuyG.Cols(11).Visible = False
                    XmlUrl = UPMSURL & "GetBuyNew?Prt=" + txtBuyPrt.Text & "&Up=0"
                Else
                    XmlUrl = MainUrl & "GetBuyNew?Prt=" + txtBuyPrt.Text & "&Up=4"
                End If
                XmlUrl = FormatUrl(XmlUrl)
                WriteAClog(" Buy guide end   - " & Timer)
                Dim xml As New System.Xml.XmlDocument()
                Dim xERR As String = String.Empty
                ' On failure the error text goes to VRMErr and the grid is still bound below, so
                ' the user sees an empty list with a count of 0.
                If GetRemoteXML(XmlUrl, xml, xERR, 0) Then
                    ' Each AC node's text is one caret-delimited record; fields 1 to 5 go to
                    ' columns 0 to 4, and field 15 goes to the Pos column 11.
                    If xml.GetElementsByTagName("AC").Count > 0 Then
                        xnodes = xml.GetElementsByTagName("AC")
                        For i = 0 To xnodes.Count - 1
                            xCount = xCount + 1
                            MForm._BuyG.AppendRows(1)
                            lastRow = MForm._BuyG.UpperBound(1)
                            MForm._BuyG(lastRow, 0) = Field(xnodes.Item(i).InnerText, "^", 1) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 1) = Field(xnodes.Item(i).InnerText, "^", 2) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 2) = Field(xnodes.Item(i).InnerText, "^", 3) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 3) = Field(xnodes.Item(i).InnerText, "^", 4) 'applications
                            MForm._BuyG(lastRow, 4) = Field(xnodes.Item(i).InnerText, "^", 5) 'sizes
                            ' The EPS, ECPL and ECPLPL sites take column 5 from field 12. For any
                            ' other site, column 5 is set to "1" and column 6 to field 6 only when
                            ' the application text has no "EXH" and field 6 is not blank.
                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                                MForm._BuyG(lastRow, 5) = Field(xnodes.Item(i).InnerText, "^", 12) 'Preferred
                            Else
                                If InStr(UCase(MForm._BuyG(lastRow, 3)), "EXH") = 0 Then
                                    If Trim(Field(xnodes.Item(i).InnerText, "^", 6)) <> String.Empty Then
                                        MForm._BuyG(lastRow, 5) = "1"  'ECP Nr Flag
                                        MForm._BuyG(lastRow, 6) = Field(xnodes.Item(i).InnerText, "^", 6) 'ECP Nr 
                                    End If
                                End If
                            End If
                            ' Column 7 joins fields 7 to 12 with carets, for example
                            ' "a^b^c^d^e^f"; EPS and ECPLPL sort on this column.
                            MForm._BuyG(lastRow, 7) = String.Concat(New String() {Field(xnodes.Item(i).InnerText, "^", 7), "^", Field(xnodes.Item(i).InnerText, "^", 8), "^", Field(xnodes.Item(i).InnerText, "^", 9), "^", Field(xnodes.Item(i).InnerText, "^", 10), "^", Field(xnodes.Item(i).InnerText, "^", 11), "^", Field(xnodes.Item(i).InnerText, "^", 12)})
                            ' Column 8 joins columns 0 to 2, and all other sites sort on it.
                            MForm._BuyG(lastRow, 8) = MForm._BuyG(lastRow, 0) & "^" & MForm._BuyG(lastRow, 1) & "^" & MForm._BuyG(lastRow, 2) 'xref search
                            MForm._BuyG(lastRow, 9) = Field(xnodes.Item(i).InnerText, "^", 13) 'PLSpecOrder
                            MForm._BuyG(lastRow, 10) = Field(xnodes.Item(i).InnerText, "^", 14) 'Brand Name
                            MForm._BuyG(lastRow, 11) = Field(xnodes.Item(i).InnerText, "^", 15)
                        Next
                    End If
                    ' AC1 records fill the same columns as AC except 5 and 11, and they mark the
                    ' result as new-part data so column 3 is captioned Description.
                    If xml.GetElementsByTagName("AC1").Count > 0 Then
                        xnodes = xml.GetElementsByTagName("AC1")
                        For i = 0 To xnodes.Count - 1
                            ' UPART sites drop AC1 rows whose field 5 is "GT EXHAUSTS"; skipped
                            ' rows are not counted.
                            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                                If UCase(Field(xnodes.Item(i).InnerText, "^", 5)) = "GT EXHAUSTS" Then
                                    Continue For
                                End If
                            End If
                            xCount = xCount + 1
                            MForm._BuyG.AppendRows(1)
                            lastRow = MForm._BuyG.UpperBound(1)
                            MForm._BuyG(lastRow, 0) = Field(xnodes.Item(i).InnerText, "^", 1) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 1) = Field(xnodes.Item(i).InnerText, "^", 2) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 2) = Field(xnodes.Item(i).InnerText, "^", 3) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 3) = Field(xnodes.Item(i).InnerText, "^", 4) 'applications
                            MForm._BuyG(lastRow, 4) = Field(xnodes.Item(i).InnerText, "^", 5) 'sizes
                            MForm._BuyG(lastRow, 7) = String.Concat(New String() {Field(xnodes.Item(i).InnerText, "^", 7), "^", Field(xnodes.Item(i).InnerText, "^", 8), "^", Field(xnodes.Item(i).InnerText, "^", 9), "^", Field(xnodes.Item(i).InnerText, "^", 10), "^", Field(xnodes.Item(i).InnerText, "^", 11), "^", Field(xnodes.Item(i).InnerText, "^", 12)})
                            MForm._BuyG(lastRow, 8) = MForm._BuyG(lastRow, 0) & "^" & MForm._BuyG(lastRow, 1) & "^" & MForm._BuyG(lastRow, 2) 'xref search
                            MForm._BuyG(lastRow, 9) = Field(xnodes.Item(i).InnerText, "^", 13) 'PLSpecOrder
                            MForm._BuyG(lastRow, 10) = Field(xnodes.Item(i).InnerText, "^", 14) 'Brand Name
                            ' EPS also shows the brand name in column 6, which that site captions
                            ' ECP Nr.
                            If SYBEMEXCode = "EPS" Then MForm._BuyG(lastRow, 6) = Field(xnodes.Item(i).InnerText, "^", 14) 'Brand Name
                            xNewPrt = True
                        Next
                    End If
                    ' AC2 records are handled like AC1 but without the brand name in column 10 and
                    ' without the exhaust filter.
                    If xml.GetElementsByTagName("AC2").Count > 0 Then
                        xnodes = xml.GetElementsByTagName("AC2")
                        For i = 0 To xnodes.Count - 1
                            xCount = xCount + 1
                            MForm._BuyG.AppendRows(1)
                            lastRow = MForm._BuyG.UpperBound(1)
                            MForm._BuyG(lastRow, 0) = Field(xnodes.Item(i).InnerText, "^", 1) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 1) = Field(xnodes.Item(i).InnerText, "^", 2) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 2) = Field(xnodes.Item(i).InnerText, "^", 3) 'A.ProdCode,PR.PrtNr,B.BrandCode
                            MForm._BuyG(lastRow, 3) = Field(xnodes.Item(i).InnerText, "^", 4) 'applications
                            MForm._BuyG(lastRow, 4) = Field(xnodes.Item(i).InnerText, "^", 5) 'sizes
                            MForm._BuyG(lastRow, 7) = String.Concat(New String() {Field(xnodes.Item(i).InnerText, "^", 7), "^", Field(xnodes.Item(i).InnerText, "^", 8), "^", Field(xnodes.Item(i).InnerText, "^", 9), "^", Field(xnodes.Item(i).InnerText, "^", 10), "^", Field(xnodes.Item(i).InnerText, "^", 11), "^", Field(xnodes.Item(i).InnerText, "^", 12)})
                            MForm._BuyG(lastRow, 8) = MForm._BuyG(lastRow, 0) & "^" & MForm._BuyG(lastRow, 1) & "^" & MForm._BuyG(lastRow, 2) 'xref search
                            MForm._BuyG(lastRow, 9) = Field(xnodes.Item(i).InnerText, "^", 13) 'PLSpecOrder
                            If SYBEMEXCode = "EPS" Then MForm._BuyG(lastRow, 6) = Field(xnodes.Item(i).InnerText, "^", 14) 'Brand Name
                            xNewPrt = True
                        Next
                    End If
                Else
                    VRMErr = "Parse error = " & xERR
                End If
                xnodes = Nothing
                xml = Nothing
                ' xCount goes up once for each appended row, so it equals the number of rows in
                ' _BuyG from all three record types.
                lblBuyRFnd.Text = "Total parts found = " & CStr(xCount)
                ' These sites show column 6 and use their own widths, applied after loading so
                ' they override the defaults set above.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                    tdbBuyG.Cols(6).Caption = "ECP Nr"
                    tdbBuyG.Cols(0).Width = Globals.TwipIt(1300)
                    tdbBuyG.Cols(1).Width = Globals.TwipIt(2200)
                    tdbBuyG.Cols(3).Width = Globals.TwipIt(1600)
                    tdbBuyG.Cols(4).Width = Globals.TwipIt(1600)
                    tdbBuyG.Cols(5).Width = Globals.TwipIt(500)
                    tdbBuyG.Cols(6).Width = Globals.TwipIt(1000)
                    tdbBuyG.Cols(6).Visible = True
                End If
                If xNewPrt Then tdbBuyG.Cols(3).Caption = "Description" 'for prileria web data
                tdbBuyG.Top = 42
                If RunLarge Then
                    tdbBuyG.Left = Globals.TwipIt(50)
                Else
                    tdbBuyG.Left = Globals.TwipIt(140)
                End If
                ' The sort is ascending on strings, so a key starting "10" comes before one
                ' starting "9". ECPL sorts on column 8 like the other sites, and only the
                ' non-EPS/ECPLPL branch shows tdbProdBuy.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    MForm._BuyG.QuickSort(MForm._BuyG.LowerBound(1), MForm._BuyG.UpperBound(1), 7, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                Else
                    MForm._BuyG.QuickSort(MForm._BuyG.LowerBound(1), MForm._BuyG.UpperBound(1), 8, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                    tdbProdBuy.Visible = True
                End If
                ' ProdInfoBuy is created on first use and then emptied along with tdbProdBuy, so
                ' no product details from the previous part stay on screen.
                If ProdInfoBuy Is Nothing Then
                    ProdInfoBuy = xArrayCOM.newXArrayDB
                End If
                ProdInfoBuy.ReDim(-1, -1, 0, 0) ' empty the grid
                tdbProdBuy.Rows.Count = tdbProdBuy.Rows.Fixed

                tdbBuyG.Visible = True

                ' After binding, row 0 is selected and the same SelectTopLine increment and
                ' PostEvent(1) as a mouse click are run, so the first row's details load at once.
                Globals.UpdateTdbGrid(tdbBuyG, MForm._BuyG)
                Globals.SetRow(tdbBuyG, 0, False, False)
                SelectTopLine = SelectTopLine + 1
                tdbBuyG_PostEvent(1)
                cmdDisBuy.Enabled = True
            End If
        Catch ex As Exception
            ' The button is turned back on first so that an error does not leave the form unable
            ' to search again; UseTrace is on only around the log write.
            cmdDisBuy.Enabled = True
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
            UseTrace = True
            WriteAClog("BuyGuide " & Err.Description & " - " & Err.Description)
            UseTrace = False
        End Try
    End Sub

    ''' <summary>
    ''' Colours the combo while it has focus.
    ''' </summary>
    Private Sub cmbXrefProd_Enter(sender As Object, e As EventArgs) Handles cmbXrefProd.Enter
        Try
            cmbXrefProd.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the loaded guide by product code: rows whose column 2 matches the combo text, or
    ''' every row for "(All)", are copied to BuygTmp, but only columns 0 to 2.
    ''' </summary>
    Private Sub cmbXrefProd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbXrefProd.SelectedIndexChanged
        'populate right grid with cmbXrefProd selection   
        Try
            ' Created is checked so that selection changes made before the form exists do nothing.
            If Not Created Then Exit Sub 'the first entry to Autocat bug 
            Dim xUpper As Integer = -1
            Dim i As Integer
            For i = 0 To MForm._BuyG.UpperBound(1)
                If MForm._BuyG(i, 2) = cmbXrefProd.Text Or cmbXrefProd.Text = "(All)" Then
                    xUpper += 1
                    ' BuygTmp grows by one row for each match, so xUpper ends at the last filled
                    ' row and xUpper + 1 is the count shown.
                    BuygTmp.ReDim(0, xUpper, 0, 4)
                    BuygTmp(xUpper, 0) = MForm._BuyG(i, 0)
                    BuygTmp(xUpper, 1) = MForm._BuyG(i, 1)
                    BuygTmp(xUpper, 2) = MForm._BuyG(i, 2)
                End If
            Next
            lblBuyRFnd.Text = "Total parts found = " & CStr(xUpper + 1)
            ' With no matches the grid is cut back to its fixed header rows rather than rebound.
            If xUpper > -1 Then
                Globals.UpdateTdbGrid(tdbBuyG, BuygTmp)
            Else
                tdbBuyG.Rows.Count = tdbBuyG.Rows.Fixed
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the frame caption to the window title, so switching to Cross Reference mode also
    ''' shows in the title bar.
    ''' </summary>
    Private Sub fraBuy_TextChanged(sender As Object, e As EventArgs) Handles fraBuy.TextChanged
        Try
            Me.Text = fraBuy.Text
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' A click raises SelectTopLine before posting 1, the same step the display button uses after
    ''' binding.
    ''' </summary>
    Private Sub tdbBuyG_MouseClick(sender As Object, e As MouseEventArgs) Handles tdbBuyG.MouseClick
        Try
            SelectTopLine = SelectTopLine + 1
            tdbBuyG_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' A double click posts 2, except for UPART sites running their own data, where it does
    ''' nothing.
    ''' </summary>
    Private Sub tdbBuyG_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles tdbBuyG.MouseDoubleClick
        'press enter on double click if left as part not found for new product
        Try
            If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData Then Exit Sub
            tdbBuyG_PostEvent(2)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Both KeyDown and KeyUp post 1, so one key press posts twice; neither one changes
    ''' SelectTopLine.
    ''' </summary>
    Private Sub tdbBuyG_KeyDown(sender As Object, e As KeyEventArgs) Handles tdbBuyG.KeyDown
        Try
            tdbBuyG_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbBuyG_KeyUp(sender As Object, e As KeyEventArgs) Handles tdbBuyG.KeyUp
        Try
            tdbBuyG_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
End Class
End Namespace
