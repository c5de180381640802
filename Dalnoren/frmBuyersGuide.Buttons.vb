Option Compare Text

Imports System.IO
Imports System.Data.SqlClient
Imports System.IO.StringWriter
Imports XArrayDBObject


Namespace Dalnoren
Partial Public Class frmBuyersGuide
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the interchange grid: a click while it is visible hides it, otherwise it is laid
    ''' exactly over tdbBuyG and filled with a fixed table, so it covers the buyers guide grid
    ''' rather than sitting beside it.
    ''' </summary>
    Private Sub cmdInterchange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInterchange.Click
        Try
            If tdbInter.Visible Then
                tdbInter.Visible = False
            Else
                tdbInter.Left = tdbBuyG.Left
                tdbInter.Top = tdbBuyG.Top
                tdbInter.Width = tdbBuyG.Width
                tdbInter.Height = tdbBuyG.Height
                Dim xx As XArrayDB = Globals.xArrayCOM.newXArrayDB()
                xx.Clear()
                ' Bounds are inclusive, giving 4 rows by 4 columns; row 0 holds the supplier names
                ' used as headings, and rows 1 and 2 hold part numbers in the same column order.
                xx.ReDim(0, 3, 0, 3)
                xx(0, 0) = "Delphi" : xx(0, 1) = "Motaquip" : xx(0, 2) = "QH" : xx(0, 3) = "ADL Blueprint"
                xx(1, 0) = "LP565" : xx(1, 1) = "VXL394" : xx(1, 2) = "BP456" : xx(1, 3) = " - "
                ' Row 2 column 3 and all of row 3 are never assigned, so they keep whatever Clear
                ' and ReDim leave there.
                xx(2, 0) = "" : xx(2, 1) = "VXL257" : xx(2, 2) = "BP318"
                UpdateTdbGrid(tdbInter, xx)
                tdbInter.Visible = True
                tdbInter.BringToFront()
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdEPSDQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEPSDQ.Click
        Dim OWriter As StreamWriter = Nothing
        Try
            ' Nothing is exported unless the buyers guide grid is showing.
            If tdbBuyG.Visible = False Then Exit Sub
            Dim FileP As String
            ' Option Compare Text makes this and every other caption test in the file
            ' case-insensitive.
            If fraBuy.Text = "Cross Reference" Then
                FileP = Path & "crossreference.csv"
                ' A SYBEMEXCode starting "UPART" always writes to the fixed path instead of Path.
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then FileP = "q:\aconline\crossreference.csv"
            Else
                FileP = Path & "buyersguide.csv"
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then FileP = "q:\aconline\buyersguide.csv"
            End If
            Try
                ' Takes FileP up to and including its first backslash, so
                ' "q:\aconline\buyersguide.csv" sets the current directory to "q:\".
                Directory.SetCurrentDirectory(Mid(FileP, 1, FileP.IndexOf("\") + 1))
                OWriter = OpenWriter(FileP, False)
                Dim x As Integer
                ' Writes one CSV line per row of MForm._BuyG, each prefixed with the searched part
                ' number from txtBuyPrt.
                For x = 0 To MForm._BuyG.UpperBound(1)
                    If fraBuy.Text = "Cross Reference" Then
                        ' Columns 1 and 3 are wrapped in double quotes so commas inside them stay
                        ' in one field; cross reference rows carry four grid columns, buyers guide
                        ' rows six (columns 0 to 4 and 11).
                        OWriter.WriteLine(txtBuyPrt.Text & "," & MForm._BuyG(x, 0) & "," & Chr(34) & MForm._BuyG(x, 1) & Chr(34) & "," & MForm._BuyG(x, 2) & "," & Chr(34) & MForm._BuyG(x, 3) & Chr(34))
                    Else
                        OWriter.WriteLine(txtBuyPrt.Text & "," & MForm._BuyG(x, 0) & "," & Chr(34) & MForm._BuyG(x, 1) & Chr(34) & "," & MForm._BuyG(x, 2) & "," & Chr(34) & MForm._BuyG(x, 3) & Chr(34) & "," & MForm._BuyG(x, 4) & "," & MForm._BuyG(x, 11))
                    End If
                Next
                CloseWriter(OWriter, True)

                If fraBuy.Text = "Cross Reference" Then
                    MsgBox("File has been exported to -> " & FileP)
                Else
                    MsgBox("File has been exported to -> " & FileP)
                End If
            Catch Ex As Exception
                ' Errors while opening or writing the file are shown to the user here instead of
                ' going to E7000.
                MsgBox(Ex.Message, MsgBoxStyle.Critical)
            End Try
        Catch Ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, Ex, "", False)
        Finally
            ' Runs whether or not the export succeeded, so the writer is also passed to
            ' CloseWriter after an exception part way through.
            CloseWriter(OWriter, False)
        End Try
    End Sub

    Private Sub cmdDisc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDisc.Click
        Try
            ' Cleared first so the array lists only the buttons hidden by this click.
            buttons = Nothing
            Dim Cnt As Integer
            For Cnt = 0 To ToolStrip1.Items.Count - 1
                ' Only visible ToolStripButtons are collected, and cmdBuyClose is skipped so it
                ' stays usable while the disclaimer is shown.
                If (TypeOf ToolStrip1.Items(Cnt) Is ToolStripButton AndAlso ToolStrip1.Items(Cnt).Visible = True) And ToolStrip1.Items(Cnt).Name <> cmdBuyClose.Name Then
                    If buttons Is Nothing Then
                        ReDim buttons(0)
                    Else
                        ' The array grows by one slot per matching button, and the button goes
                        ' into that new last slot.
                        ReDim Preserve buttons(UBound(buttons) + 1)
                    End If
                    buttons(UBound(buttons)) = ToolStrip1.Items(Cnt)
                    ToolStrip1.Items(Cnt).Visible = False
                End If
            Next
            frmDiscl.Top = TwipIt(190)
            frmDiscl.Left = TwipIt(40)
            frmDiscl.Visible = True
            frmDiscl.BringToFront()
        Catch Ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, Ex, "", False)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim DocName As String = ""
            Dim prnDoc As New Printer
            Dim result As DialogResult
            ' Printing happens only in the two grid modes; any other caption does nothing.
            If fraBuy.Text = "Buyers Guide" Or fraBuy.Text = "Cross Reference" Then
                ' A row count equal to the fixed header rows means the grid has no data rows.
                If tdbBuyG.Rows.Count = tdbBuyG.Rows.Fixed Then
                    MsgBox("Nothing to Print        ", MsgBoxStyle.Information, "Print")
                    Exit Sub
                End If
                If SYBEMEXCode = "EPS" Or Strings.Left(SYBEMEXCode, 4) = "FPST" Or Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    result = prnDoc.ShowPrinter
                Else
                    ' With ApartLink set, APSetPrinter is used instead of the dialog; result then
                    ' keeps its default value, which is not Cancel, so printing goes ahead.
                    If ApartLink = True Then
                        ACLink.APSetPrinter(0, "PICTURE", 0)
                    Else
                        result = prnDoc.ShowPrinter
                    End If
                End If
                If result = DialogResult.Cancel Then Exit Sub
                prnDoc.Print("", False, 0, 0)
                prnDoc.Font = "Courier New"
                prnDoc.FontBold = True
                prnDoc.FontSize = 12
                If SYBEMEXCode = "EPS" Then
                    DocName = "EPS "
                ElseIf Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    DocName = "UNICAT "
                Else
                    DocName = "Autocat+ "
                End If
                prnDoc.Print(DocName & fraBuy.Text, False, 0, 0)
                prnDoc.Print("Part Number = " & txtBuyPrt.Text, False, 0, 0)
                prnDoc.Print("Date :- " & Format(Now, "dd MMM yyyy", False), False, 0, 0)
                prnDoc.Print("", False, 0, 0)

                prnDoc.FontSize = 8
                If fraBuy.Text = "Buyers Guide" Then
                    ' Each heading is padded with spaces and cut to a fixed width, for 125
                    ' characters in all; the data rows use the same widths so the monospaced
                    ' Courier New columns line up.
                    prnDoc.Print(Strings.Left("Make" & Space(15), 15) & Strings.Left("Model" & Space(40), 40) & Strings.Left("Reg Years" & Space(20), 20) & Strings.Left("Fitment" & Space(30), 30) & Strings.Left("Supplier" & Space(20), 20), False, 0, 0)
                End If
                If fraBuy.Text = "Cross Reference" Then
                    prnDoc.Print(Strings.Left("Supplier Name" & Space(20), 20) & Strings.Left("Cross Reference" & Space(20), 20) & Strings.Left("Cross Ref Supp Name" & Space(30), 30) & Strings.Left("Product" & Space(30), 30), False, 0, 0)
                End If
                prnDoc.FontBold = False
                Dim x As Integer
                For x = 0 To MForm._BuyG.UpperBound(1)
                    If fraBuy.Text = "Buyers Guide" Then
                        ' Values shorter than their width are padded, e.g. "Ford" becomes "Ford"
                        ' plus 11 spaces in the 15-character Make column, and longer values are
                        ' truncated.
                        prnDoc.Print(Strings.Left(MForm._BuyG(x, 0) & Space(15), 15) & Strings.Left(MForm._BuyG(x, 1) & Space(40), 40) & Strings.Left(MForm._BuyG(x, 2) & Space(20), 20) & Strings.Left(MForm._BuyG(x, 3) & Space(30), 30) & Strings.Left(MForm._BuyG(x, 4) & Space(20), 20), False, 0, 0)
                    End If
                    If fraBuy.Text = "Cross Reference" Then
                        ' Cross reference rows use widths 20, 20, 30 and 30, matching the heading
                        ' printed above.
                        prnDoc.Print(Strings.Left(MForm._BuyG(x, 0) & Space(20), 20) & Strings.Left(MForm._BuyG(x, 1) & Space(20), 20) & Strings.Left(MForm._BuyG(x, 2) & Space(30), 30) & Strings.Left(MForm._BuyG(x, 3) & Space(30), 30), False, 0, 0)
                    End If
                Next
                prnDoc.Print("", False, 0, 0)
                ' After a blank line the page ends with the text of lblBuyRFnd, then EndDoc
                ' finishes the job.
                prnDoc.Print(lblBuyRFnd.Text, False, 0, 0)
                prnDoc.EndDoc()
            End If
        Catch Ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, Ex, "", False)
        End Try
    End Sub

End Class
End Namespace
