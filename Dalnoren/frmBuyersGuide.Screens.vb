' Sets up the Buyers Guide and Cross Reference panels of this form, sizes and places the form
' against MForm, reorders the print button on the tool strip, and styles the two grids. Both panel
' builders copy column 4 of the row selected in MForm.tdbParts into txtBuyPrt, and they show or
' hide controls according to SYBEMEXCode. CrossReference fills the shared SuppNames list either
' from the local srf.dl file or from GetLatest, which fetches the list remotely and rewrites that
' file. Option Compare Text makes every string comparison here case-insensitive, so "eps" matches
' "EPS" in the SYBEMEXCode tests.
Option Compare Text

Namespace Dalnoren
Partial Public Class frmBuyersGuide
    Inherits System.Windows.Forms.Form

    Private Sub BuyersGuide()
        Dim X As Int32

        Try
            cmdDisc.Visible = False
            tdbInter.Visible = False
            tdbBuyG.Visible = False
            fraBuy.Text = "Buyers Guide"
            cmbXrefProd.Visible = False
            cmbXrefSupp.Visible = False
            cmdBack.Visible = False
            lblECPxref.Visible = False
            Label96.Visible = False

            ' X is only a guard: a negative row skips the copy. The copy itself calls GetRow again
            ' for the index, and FiltArray decides whether TmpGrd or PrtGrd is read.
            X = GetRow(MForm.tdbParts)
            If (X >= 0) Then
                If (FiltArray = True) Then
                    ' The grid needs an upper row bound of at least 1, and the cell must be
                    ' non-empty; otherwise txtBuyPrt keeps whatever text it already had.
                    If (TmpGrd.UpperBound(1) >= 1) Then If (TmpGrd(GetRow(MForm.tdbParts), 4) <> vbNullString) Then txtBuyPrt.Text = TmpGrd(GetRow(MForm.tdbParts), 4)
                Else
                    If (PrtGrd.UpperBound(1) >= 1) Then If (PrtGrd(GetRow(MForm.tdbParts), 4) <> vbNullString) Then txtBuyPrt.Text = PrtGrd(GetRow(MForm.tdbParts), 4)
                End If
            End If

            ' Focus is requested only while the box is visible, unlike CrossReference, which calls
            ' Focus unconditionally.
            If (txtBuyPrt.Visible = True) Then txtBuyPrt.Focus()

            tdbBuyG.Cols(0).Caption = "Make"
            tdbBuyG.Cols(1).Caption = "Model"
            tdbBuyG.Cols(2).Caption = "Reg Years"
            tdbBuyG.Cols(3).Caption = "Fitment"
            tdbBuyG.Cols(4).Caption = "Supplier"
            tdbBuyG.Cols(5).Caption = vbNullString

            tdbBuyG.Cols(0).Width = TwipIt(1395.213)
            tdbBuyG.Cols(1).Width = TwipIt(2399.811)
            tdbBuyG.Cols(2).Width = TwipIt(1395.213)
            tdbBuyG.Cols(3).Width = TwipIt(2294.929)
            tdbBuyG.Cols(4).Width = TwipIt(1800)
            tdbBuyG.Cols(5).Width = TwipIt(345.2599)

            tdbProdBuy.Visible = False
            ' The print button moves from MForm to this form, so only one of the two is enabled at
            ' a time.
            If (SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL") Then
                cmdPrint.Visible = True
                cmdPrint.Enabled = True
                MForm.cmdPrint.Enabled = False
            End If
            If (Strings.Left(SYBEMEXCode, 4) <> "APLL") Then cmdEPSDQ.Visible = True
            cmdXbuy.Visible = False
        Catch ex As System.Exception
            E7000((ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name), ex, "", False)
        End Try
    End Sub

    Private Sub CrossReference()
        Dim tFile As System.IO.StreamReader = Nothing
        Dim X As String
        Dim i As Int32
        Dim RowNo As Int32

        Try
            cmdEPSDQ.Visible = False
            lblECPxref.Visible = False
            lblECPxref.Visible = False
            tdbProdBuy.Visible = False
            Label96.Visible = False
            lblXref.Text = vbNullString

            cmbXrefProd.Items.Clear()
            cmbXrefSupp.Items.Clear()

            ' Only for codes other than EPS and ECPL is the supplier list loaded and tdbBuyG
            ' reduced to a single full-width column; the EPS/ECPL path uses the two combo boxes
            ' instead.
            If (SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL") Then
                cmdXbuy.Visible = True
                cmdXbuy.Enabled = True
                cmdBack.Visible = False
                cmdXbuy.Enabled = False
                cmdDisBuy.Enabled = False
                lblBuyRFnd.Top = TwipIt(310)
                ' _BuyG is replaced with an empty array of zero rows (upper bound -1) and columns
                ' 0 to 10, and SuppNames is emptied to zero rows of one column before it is
                ' refilled.
                MForm._BuyG = xArrayCOM.newXArrayDB
                MForm._BuyG.ReDim(0, -1, 0, 10)
                SuppNames.Clear()
                SuppNames.ReDim(0, -1, 0, 0)
                If (System.IO.File.Exists(Path & "srf.dl") = True) Then
                    ' Both dates are formatted as ddMMyyyy, so this compares calendar days rather
                    ' than ages. For example, a file written at 23:59 counts as stale one minute
                    ' later, and GetLatest runs.
                    If (Format(FileDateTime(Path & "srf.dl"), "ddMMyyyy", False) <> Format(Now, "ddMMyyyy", False)) Then
                        GetLatest()
                    Else
                        ' i starts at -1, so the first line read becomes row 0; each line grows
                        ' SuppNames by one row and is passed through Enc.Decr, mirroring the
                        ' Enc.Encr used when GetLatest writes the file.
                        i = -1
                        tFile = OpenReader(Path & "srf.dl")
                        While (tFile.EndOfStream = False)
                            X = tFile.ReadLine
                            i = (i + 1)
                            SuppNames.ReDim(0, i, 0, 0)
                            SuppNames(i, 0) = Enc.Decr(X, True)
                        End While
                        CloseReader(tFile, True)
                    End If
                Else
                    GetLatest()
                End If
                cmdXbuy.Enabled = True
                cmdDisBuy.Enabled = True

                ' The list is sorted ascending on column 0 as strings, whichever source filled it.
                SuppNames.QuickSort(SuppNames.LowerBound(1), SuppNames.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                tdbBuyG.Cols(1).Visible = False
                tdbBuyG.Cols(2).Visible = False
                tdbBuyG.Cols(3).Visible = False
                tdbBuyG.Cols(4).Visible = False
                tdbBuyG.Cols(5).Visible = False
                tdbBuyG.Cols(0).Caption = vbNullString
                tdbBuyG.Cols(0).Width = tdbBuyG.Width
                tdbBuyG.Cols(0).Visible = True
            End If

            fraBuy.Text = "Cross Reference"
            cmdDisBuy.Visible = True
            lblECPxref.Left = TwipIt(4200)
            lblECPxref.Width = TwipIt(3585)
            lblECPxref.Text = "Highlighted lines show preferred Suppliers"
            lblECPxref.Visible = True

            If (SYBEMEXCode <> "NSN" And SYBEMEXCode <> "ECPLPL" And SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL") Then
                cmdDisc.Visible = True
                cmdDisBuy.Visible = True
                If (Strings.Left(SYBEMEXCode, 5) <> "UPART") Then Label96.Visible = True
            End If

            RowNo = GetRow(MForm.tdbParts)
            If (RowNo >= 0) Then
                If (FiltArray = True) Then
                    If (TmpGrd.UpperBound(1) >= 1) Then If (TmpGrd(GetRow(MForm.tdbParts), 4) <> vbNullString) Then txtBuyPrt.Text = TmpGrd(GetRow(MForm.tdbParts), 4)
                Else
                    If (PrtGrd.UpperBound(1) >= 1) Then If (PrtGrd(GetRow(MForm.tdbParts), 4) <> vbNullString) Then txtBuyPrt.Text = PrtGrd(GetRow(MForm.tdbParts), 4)
                End If
            End If

            txtBuyPrt.Focus()
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL") Then
                lblECPxref.Visible = True
                cmbXrefSupp.Visible = True
                cmbXrefSupp.Top = txtBuyPrt.Top - TwipIt(20)
                cmbXrefProd.Visible = True
                cmbXrefProd.Top = txtBuyPrt.Top - TwipIt(20)
                cmbXrefSupp.Left = TwipIt(3640)
                cmbXrefProd.Left = TwipIt(6300)
                tdbBuyG.Visible = False
            Else
                tdbBuyG.Visible = True
            End If

            tdbBuyG.ScrollBars = ScrollBars.Vertical
            SetRow(tdbBuyG, 0, False, False)
            If (SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE") Then cmdDisc.Visible = False
            If (SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL") Then
                ' XX is compared as text; "800" enables printing only for non-EPS/ECPL codes,
                ' while "1024" does so for every code.
                If (XX = "800") Then
                    cmdPrint.Visible = True
                    cmdPrint.Enabled = True
                    MForm.cmdPrint.Enabled = False
                End If
            End If
            If (XX = "1024") Then
                cmdPrint.Visible = True
                cmdPrint.Enabled = True
                MForm.cmdPrint.Enabled = False
            End If
            If (Strings.Left(SYBEMEXCode, 4) <> "APLL") Then cmdEPSDQ.Visible = True
            ' For codes not starting with UPART, a non-blank part number starts the lookup at once
            ' by clicking cmdDisBuy in code.
            If (Strings.Left(SYBEMEXCode, 5) <> "UPART" AndAlso Trim(txtBuyPrt.Text) <> vbNullString) Then cmdDisBuy.PerformClick()
        Catch ex As System.Exception
            E7000((ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name), ex, "", False)
        End Try
    End Sub

    Private Sub SetScreenSizeAndLocation()
        Try
            If Not RunLarge Then
                fraBuy.Width = 674
            Else
                fraBuy.Width = MForm.tdbParts.Width
            End If
            ' The form is 16 wider than the frame and starts 7 left of tdbParts, so the frame
            ' lines up with the parts grid.
            Width = fraBuy.Width + 16
            Left = MForm.Left + MForm.tdbParts.Left - 7
            ' The bottom edge of this form is aligned with the bottom edge of MForm; for example,
            ' with MForm.Top 100, MForm.Height 600 and Height 250, Top becomes 450 and both
            ' bottoms are at 700.
            Top = MForm.Top + MForm.Height - Height
        Catch ex As System.Exception
            E7000((ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name), ex, "", False)
        End Try
    End Sub

    Private Sub MovePrintButton()
        Dim i As Int32
        Try
            If (ScrType = 1) Then 'CX Scrn
                ' For ScrType 1 the move happens only when cmdPrint sits before cmdEPSDQ, so
                ' calling this again makes no further change.
                If (ToolStrip1.Items.IndexOf(cmdPrint) < ToolStrip1.Items.IndexOf(cmdEPSDQ)) Then
                    ToolStrip1.SuspendLayout()
                    ToolStrip1.Items.Remove(cmdPrint)
                    ToolStrip1.Items.Remove(tsscmdPrint)
                    ' The index is read after the removals; inserting the separator first and then
                    ' cmdPrint at the same index leaves cmdPrint directly before tsscmdPrint, just
                    ' after tsscmdEPSDQ.
                    i = ToolStrip1.Items.IndexOf(tsscmdEPSDQ)
                    ToolStrip1.Items.Insert((i + 1), tsscmdPrint)
                    ToolStrip1.Items.Insert((i + 1), cmdPrint)
                    ToolStrip1.ResumeLayout()
                    ToolStrip1.Refresh()
                End If
            ElseIf (ScrType = 2) Then 'BG
                ' For ScrType 2 the pair is always removed and reinserted directly before
                ' cmdEPSDQ; removing first keeps either item from appearing twice.
                ToolStrip1.SuspendLayout()
                ToolStrip1.Items.Remove(cmdPrint)
                ToolStrip1.Items.Remove(tsscmdPrint)
                i = ToolStrip1.Items.IndexOf(cmdEPSDQ)
                ToolStrip1.Items.Insert(i, tsscmdPrint)
                ToolStrip1.Items.Insert(i, cmdPrint)
                ToolStrip1.ResumeLayout()
                ToolStrip1.Refresh()
            End If
        Catch ex As System.Exception
            E7000((ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name), ex, "", False)
        End Try
    End Sub

    Private Sub GetLatest()
        Dim tFile As System.IO.StreamWriter = Nothing

        Try
            Dim XmlDoc As New System.Xml.XmlDocument
            Dim XmlNodes As System.Xml.XmlNodeList
            Dim E As String = vbNullString, T As Int32

            ' The request carries the user name, Enc.Encr of the password and SYBEMEXCode in the
            ' query string.
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=60"
            If (GetRemoteXML(XmlUrl, XmlDoc, E, 0) = True) Then
                ' When the reply's second child node has no children, SuppNames is left as it was.
                ' After CrossReference it is then empty, and an empty file is written.
                If (XmlDoc.ChildNodes(1).ChildNodes.Count > 0) Then
                    XmlNodes = XmlDoc.GetElementsByTagName("AC")
                    ' Each AC element becomes one row of column 0, in document order.
                    SuppNames.ReDim(0, XmlNodes.Count - 1, 0, 0)
                    For T = 0 To XmlNodes.Count - 1
                        SuppNames(T, 0) = XmlNodes.Item(T).InnerText
                    Next
                End If
            Else
                ' On a failed fetch, the error text is kept in VRMErr and srf.dl is not rewritten.
                ' SuppNames stays as it was, and an existing old file keeps its old date, so the
                ' next cross reference tries again.
                VRMErr = "Parse error = " & E
                Exit Sub
            End If
            XmlNodes = Nothing : XmlDoc = Nothing

            ' The file is rewritten only when the fetch succeeded, so its timestamp becomes today
            ' and CrossReference reads it instead of fetching again until the date changes.
            tFile = OpenWriter(Path & "srf.dl", False)
            For T = 0 To SuppNames.UpperBound(1)
                tFile.WriteLine(Enc.Encr(SuppNames(T, 0), True))
            Next
        Catch ex As System.Exception
            E7000((ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name), ex, "", False)
        Finally
            CloseWriter(tFile, False)
        End Try
    End Sub

    Private Sub SetupGrids()
        Dim i As Int32
        Try
            ' The Highlighted style draws cyan rows; it is only defined here, for use elsewhere.
            Dim S As C1.Win.C1FlexGrid.CellStyle = tdbBuyG.Styles.Add("Highlighted")
            S.ForeColor = Color.Black : S.BackColor = Color.Cyan : S.Border.Color = Color.Gray
            With tdbBuyG
                ' tdbBuyG gets 12 columns, although the panel builders only caption or size
                ' columns 0 to 5.
                .Cols.Count = 12
                .Rows.DefaultSize = 17
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
                .Styles.Focus.BackColor = SystemColors.Highlight
                .Styles.Focus.ForeColor = SystemColors.HighlightText
                .Styles.EmptyArea.BackColor = SystemColors.Control
                .Styles.Normal.Border.Color = Color.Gray
                .ScrollBars = ScrollBars.Vertical
                .ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                For i = 0 To .Cols.Count - 1
                    .Cols(i).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(i).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(i).AllowResizing = False
                Next
            End With

            With tdbProdBuy
                .Cols.Count = 5
                ' tdbProdBuy has no fixed header row or column and never highlights a selection,
                ' so every cell is drawn with the styles set below.
                .Rows.Fixed = 0
                .Cols.Fixed = 0
                .Rows.DefaultSize = 17
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
                .HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
                ' Column 4 is hidden, and ExtendLastCol stretches the last column to the grid's
                ' right edge.
                .Cols(4).Visible = False
                .ExtendLastCol = True
                .Styles.EmptyArea.BackColor = SystemColors.Control
                For i = 0 To .Cols.Count - 1
                    .Cols(i).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(i).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                Next
            End With

            Dim S1 As C1.Win.C1FlexGrid.CellStyle = tdbProdBuy.Styles.Add("Bold")
            S1.ForeColor = Color.Black : S1.BackColor = Color.Yellow : S1.Border.Color = Color.Gray : S1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
            ' Changing the Normal style gives every cell of tdbProdBuy a yellow background.
            Dim S2 As C1.Win.C1FlexGrid.CellStyle = tdbProdBuy.Styles.Normal
            S2.ForeColor = Color.Black : S2.BackColor = Color.Yellow : S2.Border.Color = Color.Gray
            For i = 0 To tdbProdBuy.Cols.Count - 1
                ' Even columns 0, 2 and 4 get the bold style; since column 4 is hidden, only 0 and
                ' 2 show bold, which alternates bold and plain columns.
                If (i Mod 2 = 0) Then tdbProdBuy.Cols(i).Style = tdbProdBuy.Styles("Bold")
            Next
        Catch ex As System.Exception
            E7000((ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name), ex, "", False)
        End Try
    End Sub

    Private Sub Click_cmdBuyGuide()
        Try
            ' The matching MForm button is clicked first, and the form's Load handler is then run
            ' again so this form rebuilds itself after that click.
            MForm.cmdBuyGuide.PerformClick()
            frmBuyersGuide_Load(Me, New System.EventArgs)
        Catch ex As System.Exception
            E7000((ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name), ex, "", False)
        End Try
    End Sub
    Private Sub Click_cmdXref()
        Try
            MForm.cmdXref.PerformClick()
            frmBuyersGuide_Load(Me, New System.EventArgs)
        Catch ex As System.Exception
            E7000((ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name), ex, "", False)
        End Try
    End Sub

End Class
End Namespace
