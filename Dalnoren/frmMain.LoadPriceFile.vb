' Loads part price files into two shared arrays and sets up the parts grid for them, and holds a
' set of unrelated form handlers. LoadPriceFile reads every ".dl" file in the "pricefiles" folder
' under Path into PriceFileArr, overriding two price columns from "pra.dl" through
' PriceFilePrices. The other handlers filter or rebind the VRM history tables in ACDATASET, print
' VRM details, colour parts grid cells, open child forms or web pages, and report server
' reachability through service calls. With Option Compare Text, string comparisons with "=" and
' "<>", such as those against "APLL", "Free" and "FPS", ignore case.
Option Compare Text

Imports System.IO
Imports System.Net

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Reads the price files in two passes over the same files. The first pass only counts lines,
    ''' so PriceFileArr is sized once. The second pass fills it, and where "pra.dl" lists the same
    ''' part key, that file's two prices replace columns 2 and 3. The form is disabled and retitled
    ''' during the load, and the Finally block undoes both on every path out.
    ''' </summary>
    Private Sub LoadPriceFile()
        'enter with the as you go through read if the cell data then moves to the next column its part name if not then blank so to place the data in the correct columns
        Dim tmpForm As String = Me.Text
        ' Declared outside the Try so the Finally block can still close a reader left open by an
        ' exception partway through a file.
        Dim fs As StreamReader = Nothing

        Try
            WriteAClog("LoadPriceFile - Start")

            ' Both arrays are cut back to a single row first, so a missing folder or no ".dl"
            ' files leaves one row in each instead of data from an earlier load.
            PriceFileArr.ReDim(LBound1:=0, UBound1:=0, LBound2:=0, UBound2:=5)
            PriceFilePrices.ReDim(LBound1:=0, UBound1:=0, LBound2:=0, UBound2:=2)

            WriteAClog("LoadPriceFile - 1")

            ' Exit Try still runs Finally, which restores the title already saved in tmpForm.
            If Not Directory.Exists(Path & "pricefiles\") Then
                Exit Try
            End If

            Me.Enabled = False
            tmpForm = Me.Text
            Me.Text = "     PLEASE WAIT....    LOADING PRICE INFORMATION"
            ' Lets the new title and the disabled state paint before the blocking file reads
            ' start.
            Application.DoEvents()

            Dim tmpCntr As Integer
            Dim tmpString As String

            Dim x As Integer
            Dim tmpFiles As String = String.Empty

            WriteAClog("LoadPriceFile - 2")
            For Each tFile As String In Directory.GetFiles(Path & "pricefiles\")
                ' The extension test is case-insensitive and matches ".dl" only as the final
                ' extension.
                If String.Compare(System.IO.Path.GetExtension(tFile), ".dl", True) = 0 Then
                    ' The name without its extension is kept, and the file is reopened later
                    ' as that stem plus ".dl". Names collect as e.g. "ford^vw^".
                    tmpFiles &= System.IO.Path.GetFileNameWithoutExtension(tFile) & "^"
                End If
            Next

            WriteAClog("LoadPriceFile - 3")
            ' Starts at -1 so the first line of "pra.dl" is stored in row 0.
            Dim TmpSearch As Integer = -1

            If File.Exists(Path & "pra.dl") Then
                fs = OpenReader(Path & "pra.dl")

                While Not (fs.EndOfStream)
                    tmpString = fs.ReadLine()
                    TmpSearch = TmpSearch + 1
                    ' Resized on every line so the index just incremented is in range. Each row
                    ' holds a part key in column 0 and two prices in columns 1 and 2.
                    PriceFilePrices.ReDim(LBound1:=0, UBound1:=TmpSearch, LBound2:=0, UBound2:=2)

                    PriceFilePrices(TmpSearch, 0) = field$(tmpString, "^", 1)
                    PriceFilePrices(TmpSearch, 1) = field$(tmpString, "^", 2)
                    PriceFilePrices(TmpSearch, 2) = field$(tmpString, "^", 3)
                End While
                CloseReader(fs, True)
            End If

            WriteAClog("LoadPriceFile - 4")

            ' An empty list means no ".dl" files were found, so the grid layout below is left as
            ' it was.
            If Trim(tmpFiles) <> String.Empty Then

                tmpCntr = 0
                ' First pass: lines are only counted here, so the array can be sized once before
                ' any data is stored.
                For x = 1 To field_max(tmpFiles, "^")
                    fs = OpenReader(Path & "pricefiles\" & field$(tmpFiles, "^", Val(x)) & ".dl")

                    While Not (fs.EndOfStream)
                        tmpString = fs.ReadLine()
                        tmpCntr = tmpCntr + 1
                    End While
                    CloseReader(fs, True)
                Next

                WriteAClog("LoadPriceFile - 5")

                ' Rows run 0 to tmpCntr. For example, files of 10 and 5 lines give 15, so rows 0
                ' to 15, and the fill pass writes rows 0 to 14.
                PriceFileArr.ReDim(LBound1:=0, UBound1:=tmpCntr, LBound2:=0, UBound2:=5)

                WriteAClog("LoadPriceFile - 6")
                ' Reset to -1 because the counter is incremented before use, so the first line
                ' again goes to row 0.
                tmpCntr = -1
                For x = 1 To field_max(tmpFiles, "^")
                    fs = OpenReader(Path & "pricefiles\" & field$(tmpFiles, "^", Val(x)) & ".dl")

                    While Not (fs.EndOfStream)
                        tmpString = fs.ReadLine()
                        tmpCntr = tmpCntr + 1

                        ' Columns 0 to 4 take the first five "^" fields of the line. Column 5 is
                        ' not written here.
                        PriceFileArr(tmpCntr, 0) = field$(tmpString, "^", 1)
                        PriceFileArr(tmpCntr, 1) = field$(tmpString, "^", 2)
                        PriceFileArr(tmpCntr, 2) = field$(tmpString, "^", 3)
                        PriceFileArr(tmpCntr, 3) = field$(tmpString, "^", 4)
                        PriceFileArr(tmpCntr, 4) = field$(tmpString, "^", 5)

                        'Update costs but only uploaded to Autocat, not to Web.
                        TmpSearch = -1
                        ' Looks for an exact string match of this row's part key in column 0 of
                        ' PriceFilePrices. A negative result means the key is absent, and the
                        ' file's own prices are kept.
                        TmpSearch = PriceFilePrices.Find(0, 0, PriceFileArr(tmpCntr, 0), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

                        If TmpSearch >= 0 Then
                            ' The column 1 and 2 prices from "pra.dl" overwrite the two prices
                            ' just read from the price file.
                            PriceFileArr(tmpCntr, 2) = PriceFilePrices(TmpSearch, 1)
                            PriceFileArr(tmpCntr, 3) = PriceFilePrices(TmpSearch, 2)
                        End If
                    End While
                    CloseReader(fs, True)
                Next

                WriteAClog("LoadPriceFile - 7")

                ' Base layout while price data is present. Logical columns 2 to 4 are captioned
                ' Sell, Trade and Cost, and 5 to 8 are hidden. Real columns are found through
                ' GetAPartGridCol.
                flxAutoPartDets.Cols(GetAPartGridCol(1)).Width = 400
                flxAutoPartDets.Cols(GetAPartGridCol(2)).Width = 100
                flxAutoPartDets.Cols(GetAPartGridCol(2)).Caption = "Sell"
                flxAutoPartDets.Cols(GetAPartGridCol(3)).Width = 100
                flxAutoPartDets.Cols(GetAPartGridCol(3)).Caption = "Trade"
                flxAutoPartDets.Cols(GetAPartGridCol(4)).Width = 100
                flxAutoPartDets.Cols(GetAPartGridCol(4)).Caption = "Cost"
                flxAutoPartDets.ExtendLastCol = False
                flxAutoPartDets.Cols(GetAPartGridCol(4)).Visible = True
                flxAutoPartDets.Cols(GetAPartGridCol(5)).Visible = False
                flxAutoPartDets.Cols(GetAPartGridCol(6)).Visible = False
                flxAutoPartDets.Cols(GetAPartGridCol(7)).Visible = False
                flxAutoPartDets.Cols(GetAPartGridCol(8)).Visible = False
                flxAutoPartDets.Cols(GetAPartGridCol(0)).Width = 355

                btnInclude.Visible = False

                WriteAClog("LoadPriceFile - 8")

                'Additional widths and captions are only for the 1024 screen to avoid a horizontal scroll bar (may need to change if H or V scroll bars get added).

                If XX = "1024" Then
                    ' At these widths, logical columns 2 and 3 swap captions to Trade then Sell,
                    ' and the first column is narrowed.
                    flxAutoPartDets.Cols(GetAPartGridCol(0)).Width = 230

                    flxAutoPartDets.Cols(GetAPartGridCol(2)).Width = 100
                    flxAutoPartDets.Cols(GetAPartGridCol(2)).Caption = "Trade"
                    flxAutoPartDets.Cols(GetAPartGridCol(3)).Width = 100
                    flxAutoPartDets.Cols(GetAPartGridCol(3)).Caption = "Sell"
                End If

                If XX >= "1152" Then
                    flxAutoPartDets.Cols(GetAPartGridCol(2)).Width = 100
                    flxAutoPartDets.Cols(GetAPartGridCol(2)).Caption = "Trade"
                    flxAutoPartDets.Cols(GetAPartGridCol(3)).Width = 100
                    flxAutoPartDets.Cols(GetAPartGridCol(3)).Caption = "Sell"
                End If

                WriteAClog("LoadPriceFile - 9")

                If XX = "800" Then
                    ' The 800 layout also narrows columns 0 and 1 and uses the same Trade then
                    ' Sell captions.
                    flxAutoPartDets.Cols(GetAPartGridCol(0)).Width = 130

                    flxAutoPartDets.Cols(GetAPartGridCol(1)).Width = 279

                    flxAutoPartDets.Cols(GetAPartGridCol(2)).Width = 100
                    flxAutoPartDets.Cols(GetAPartGridCol(2)).Caption = "Trade"
                    flxAutoPartDets.Cols(GetAPartGridCol(3)).Width = 100
                    flxAutoPartDets.Cols(GetAPartGridCol(3)).Caption = "Sell"
                End If

            End If 'have a price file

            WriteAClog("LoadPriceFile - End")

        Catch ex As Exception
            ' The error is shown to the user, then passed with this method's name to E7000. The
            ' Finally block still re-enables the form.
            MsgBox("Problem loading Price file - " & Err.Description & "," & Err.ToString, MsgBoxStyle.Information, "Problem")
            E7000(Reflection.MethodBase.GetCurrentMethod().Name & "", ex, "True", False)
        Finally
            ' Runs on success, on Exit Try and on error, so the title saved at the start is always
            ' put back and the form is always re-enabled.
            CloseReader(fs, False)
            Me.Text = tmpForm
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' ResetAll is True while every column filter is cleared and SetupHistroyFilters rebuilds them,
    ''' and it is set back to False after that.
    ''' </summary>
    Private Sub cmdReset_Click(sender As System.Object, e As C1.Win.C1Command.ClickEventArgs) Handles cmdReset.Click

        'reset all the filters on the grid to none
        ResetAll = True

        For Each tmpCol As Column In flxLookHistory.Cols
            tmpCol.Filter.Reset()
        Next

        SetupHistroyFilters()

        ResetAll = False


    End Sub

    ''' <summary>
    ''' Enter in the search list acts as choosing the current item. Other keys pass through
    ''' untouched.
    ''' </summary>
    Private Sub lstSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                SearchItemSelect()
        End Select
    End Sub

    ''' <summary>
    ''' Printing goes ahead for any dialog result other than Cancel, and only when the VRM box holds
    ''' non-blank text and the user confirms.
    ''' </summary>
    Private Sub btnPrintVRM_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintVRM.Click

        Dim tmpPrn As New Printer
        Dim tmpRV As DialogResult

        tmpRV = tmpPrn.ShowPrinter()

        If tmpRV <> Windows.Forms.DialogResult.Cancel Then
            If Trim(cmbVrm.Text) <> "" Then
                If MsgBox("Do you want to print the VRM details to the default Printer?   ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Print VRM Details") = MsgBoxResult.Yes Then

                    tmpPrn.Print("", False, 0, 0)
                    tmpPrn.Font = "Courier New"
                    tmpPrn.FontBold = True
                    tmpPrn.FontSize = 14

                    ' The heading is centred by taking half of a measure of a run of "W"
                    ' characters as long as the heading text.
                    tmpPrn.CurrentX = tmpPrn.ScaleWidth / 2 - tmpPrn(StrDup(Len("Autocat+ VRM Details"), "W")) / 2

                    tmpPrn.Print("Autocat " & AutocatVer & " VRM Details", False, 0, 0)
                    tmpPrn.Print("", False, 0, 0)
                    tmpPrn.CurrentX = 0

                    tmpPrn.Print("  Registration Number : " & CurVRM, False, 0, 0)
                    tmpPrn.Print("", False, 0, 0)
                    tmpPrn.FontSize = 12

                    tmpPrn.Print("                 Make : " & CurMake, False, 0, 0)
                    tmpPrn.Print("                Model : " & CurModel, False, 0, 0)
                    tmpPrn.Print("            Sub Model : " & CurSMod, False, 0, 0)
                    tmpPrn.Print("          Engine Size : " & CurEng, False, 0, 0)
                    tmpPrn.Print("                 Year : " & CurYear, False, 0, 0)
                    ' Values come from odd-numbered rows 7 to 25 of the VRM table, column 0, so
                    ' that table must hold at least 26 rows.
                    tmpPrn.Print("         Transmission : " & ACDATASET.Tables("VRM").Rows(7).Item(0), False, 0, 0)
                    tmpPrn.Print("        Engine Number : " & ACDATASET.Tables("VRM").Rows(9).Item(0), False, 0, 0)
                    tmpPrn.Print("           VIN Number : " & ACDATASET.Tables("VRM").Rows(11).Item(0), False, 0, 0)
                    tmpPrn.Print("  Year of Manufacture : " & ACDATASET.Tables("VRM").Rows(13).Item(0), False, 0, 0)
                    tmpPrn.Print("            Door Plan : " & ACDATASET.Tables("VRM").Rows(15).Item(0), False, 0, 0)
                    tmpPrn.Print("Date First Registered : " & ACDATASET.Tables("VRM").Rows(17).Item(0), False, 0, 0)
                    tmpPrn.Print("               Colour : " & ACDATASET.Tables("VRM").Rows(19).Item(0), False, 0, 0)
                    tmpPrn.Print("      Number of Gears : " & ACDATASET.Tables("VRM").Rows(21).Item(0), False, 0, 0)
                    tmpPrn.Print("               BHP/KW : " & ACDATASET.Tables("VRM").Rows(23).Item(0), False, 0, 0)
                    tmpPrn.Print("        Co2 Emissions : " & ACDATASET.Tables("VRM").Rows(25).Item(0), False, 0, 0)

                    tmpPrn.Print("", False, 0, 0)
                    tmpPrn.Print("", False, 0, 0)
                    tmpPrn.Print("", False, 0, 0)
                    tmpPrn.Print("Date Printed : " & Format(Now(), "dd/mm/yyyy", False), False, 0, 0)

                    tmpPrn.EndDoc()

                End If
            End If
        End If 'not cancel

    End Sub

    Private Sub btnPrintVRM_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintVRM.MouseHover
        Me.C1SuperTooltip1.SetToolTip(Me.btnPrintVRM, "Print VRM details")

    End Sub

    ''' <summary>
    ''' Reapplies the operator filter whenever this option changes.
    ''' </summary>
    Private Sub rbOperator_CheckedChanged(sender As System.Object, e As System.EventArgs)

        BindOperatorVRMHistory()

    End Sub

    ''' <summary>
    ''' Cuts the history tables down to the current operator's rows. VRMHistory keeps only rows
    ''' whose Operator equals Oper, and VRMPartsHistory keeps only rows for those VRMs. Rows are
    ''' only removed here, so restoring them needs the reload in rbAll_CheckedChanged. The grid is
    ''' rebound even when the option is unchecked.
    ''' </summary>
    Private Sub BindOperatorVRMHistory()

        Dim tmpVRM As String = ""

        If rbOperator.Checked Then

            Dim tmpDT = ACDATASET.Tables("VRMHistory").Copy
            ' The copy is taken before clearing because the Select below runs against it. Without
            ' the copy, the rows would be gone.
            ACDATASET.Tables("VRMHistory").Rows.Clear()

            ' Single quotes are doubled so an operator name containing an apostrophe stays a valid
            ' DataTable filter literal.
            Dim RowsForOperator() As DataRow = tmpDT.Select("Operator = '" & Replace(Oper, "'", "''") & "'")

            For Each histRow As DataRow In RowsForOperator
                ACDATASET.Tables("VRMHistory").ImportRow(histRow)
                tmpVRM &= "'" & Replace(histRow("VRM").ToString, "'", "''") & "',"
            Next

            If tmpVRM = "" Then
                'Just in case there is not a whole lot of data to dig from
                'no history to base it off
            Else
                ' Drops the trailing comma, giving a list such as "'AB12CDE','XY34ZZZ'" for the IN
                ' filter. When the operator has no history, the parts table is left unfiltered.
                tmpVRM = tmpVRM.Remove(tmpVRM.Length - 1)

                Dim tmpDT2 = ACDATASET.Tables("VRMPartsHistory").Copy
                ACDATASET.Tables("VRMPartsHistory").Rows.Clear()

                'only add data for rows that are there for the operator
                Dim RowsForOperator2() As DataRow = tmpDT2.Select("VRM IN (" & tmpVRM & ")")

                For Each partRow As DataRow In RowsForOperator2
                    ACDATASET.Tables("VRMPartsHistory").ImportRow(partRow)
                Next
            End If
        End If


        'all done fill flex grid
        BindVRMHistoryGrid()

    End Sub

    ''' <summary>
    ''' Reloads the full history and parts history, since the operator filter removed rows from both
    ''' tables, then rebinds the grid.
    ''' </summary>
    Private Sub rbAll_CheckedChanged(sender As System.Object, e As System.EventArgs)

        If Me.rbSelectAll.Checked Then
            LoadVRMHistory(False)
            GetVRMPartsHistory()
            'bind the grid 
            BindVRMHistoryGrid()
        End If

    End Sub

    ''' <summary>
    ''' Service request 276 returns one cell of "^"-separated section names. Each non-blank piece is
    ''' trimmed and appended to APSec, which is not cleared first.
    ''' </summary>
    Private Sub LoadAPSections()
        Dim tDs As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), "", 276)

        If Not tDs.Tables(0) Is Nothing Then
            If tDs.Tables(0).Rows.Count > 0 Then
                Dim tmpStr() As String = tDs.Tables(0).Rows(0).Item(0).ToString.Split("^")

                For Each it As String In tmpStr
                    If Trim(it) <> "" Then
                        APSec.Add(Trim(it))
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub flxCatParts_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flxCatParts.MouseMove
        ' DisableCellTips turns off both tips for this grid only. grdVRMnew below always shows
        ' them.
        If Not DisableCellTips Then
            SetToolTip(CType(sender, C1.Win.C1FlexGrid.C1FlexGrid), ToolTip1)
            SetToolTipCopied(CType(sender, C1.Win.C1FlexGrid.C1FlexGrid), copiedToolTip)
        End If
    End Sub

    Private Sub grdVRMnew_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdVRMnew.MouseMove
        SetToolTip(CType(sender, SYBEMEXFlexGrid), ToolTip1)
        SetToolTipCopied(CType(sender, SYBEMEXFlexGrid), copiedToolTip)
    End Sub


    ''' <summary>
    ''' Sets SuppressBtn before ShowDialog so the browser form opens modally already configured.
    ''' </summary>
    Private Sub btnAPNews_Click(sender As System.Object, e As System.EventArgs) Handles btnAPNews.Click
        frmWebBrowser.Url = "https://www.partsvendor.example/download/productnews.htm"
        frmWebBrowser.SuppressBtn = True
        frmWebBrowser.ShowDialog()

    End Sub

    Private Sub btnMisc_Click(sender As System.Object, e As System.EventArgs) Handles btnMisc.Click
        frmWebBrowser.Url = "https://www.partsvendor.example/download/misc%20parts.htm"
        frmWebBrowser.SuppressBtn = True
        frmWebBrowser.ShowDialog()

    End Sub

    Private Sub btnCons_Click(sender As System.Object, e As System.EventArgs) Handles btnCons.Click

        ShowConsumables()

    End Sub

    ''' <summary>
    ''' Consumables are refused while the backup server is in use. Code "APLL" gets the modal
    ''' frmCons. Any other code gets the modeless frmConsumables, which is brought forward if
    ''' already open instead of opened twice.
    ''' </summary>
    Public Sub ShowConsumables()

        If RunBackupURL Then
            MsgBox("Consumables data is not available when connected to the Backup server.  Please try again when the Primary connection has been restored.", MsgBoxStyle.Information, "Consumables")
        Else
            If SYBEMEXCode <> "APLL" Then
                If Application.OpenForms().OfType(Of Consumables.frmConsumables)().Any Then
                    My.Forms.frmConsumables.BringToFront()
                Else
                    My.Forms.frmConsumables.Show()
                End If
            Else
                frmCons.ShowDialog()
            End If
        End If

    End Sub

    Private Sub cmdRefresh_Click(sender As System.Object, e As C1.Win.C1Command.ClickEventArgs) Handles cmdRefresh.Click
        ' Reuses the refresh button's own click handler, so both entry points run the same code.
        Me.btnRefreah.PerformClick()
    End Sub

    Private Sub flxCatParts_AfterResizeColumn(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxCatParts.AfterResizeColumn
        ' Stores the new width under the grid name and column name after the user resizes a
        ' column.
        SaveGridColumnWidth(flxCatParts.Name, flxCatParts.Cols(e.Col).Name, flxCatParts.Cols(e.Col).Width)
    End Sub

    ''' <summary>
    ''' Gets a server address from service request 282 and sends a request to it with a 5 second
    ''' timeout. Request 283 then reports "Yes" or "No" along with SYBEMEXCode and Pcn. A failure of
    ''' the "Yes" report call also lands in the inner Catch and sends "No". The outer Catch swallows
    ''' failures of the address lookup and of the "No" report.
    ''' </summary>
    Private Sub CheckConnection()

        Try
            Dim tReq As WebRequest = WebRequest.Create(ServerUrl(ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), "", 282).Tables(0).Rows(0).Item(0)))

            Try
                tReq.Timeout = 5000
                ' GetResponse throws on timeout or on an error status, which sends control to the
                ' "No" branch. Close releases the response.
                tReq.GetResponse.Close()

                tReq = Nothing

                ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode & "^" & Pcn & "^Yes", 283)

            Catch ex As Exception

                ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode & "^" & Pcn & "^No", 283)

                tReq = Nothing

            End Try

        Catch ex As Exception

        End Try


    End Sub

    Private Sub cmbVrm_Click(sender As System.Object, e As System.EventArgs) Handles cmbVrm.Click
        ' Static keeps the time across calls. It is first set on the first click, so that click
        ' also counts as a quick repeat.
        Static dictLastChange As DateTime = DateTime.Now
        ' Two clicks within 300 ms select all the text. For example, clicks at 0 s and 0.2 s
        ' select it, but a third click at 0.6 s does not.
        If DateTime.Now.AddMilliseconds(-300) < dictLastChange Then
            cmbVrm.SelectionStart = 0 'Select All
            cmbVrm.SelectionLength = cmbVrm.Text.Length
        End If
        dictLastChange = DateTime.Now
    End Sub

    Private Sub flxAutoPartDets_OwnerDrawCell(sender As Object, e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles flxAutoPartDets.OwnerDrawCell
        ' Nothing is coloured until the grid is bound.
        If flxAutoPartDets.DataSource Is Nothing Then
            Return
        End If

        Dim freeStock As Integer = 0

        Dim gridRow As Row = flxAutoPartDets.Rows(e.Row)
        Dim currentRowIsSelected As Boolean = (e.Row = flxAutoPartDets.Row)

        If currentRowIsSelected Then
            ' Highlight is a grid-wide style, so the border set here applies to every highlighted
            ' cell, not only this one.
            flxAutoPartDets.Styles.Highlight.Border.Width = 1
            flxAutoPartDets.Styles.Highlight.Border.Color = Color.Black
            flxAutoPartDets.Styles.Highlight.Border.Style = BorderStyleEnum.Double
            flxAutoPartDets.Styles.Highlight.Border.Direction = BorderDirEnum.Vertical
        Else
            flxAutoPartDets.Styles.Highlight.Border.Width = 0
        End If


        ' The DBNull check comes first so a null CatPart is never compared. Rows with CatPart
        ' "FPS" get a teal back colour, darker when selected, and keep their fore colour.
        If gridRow IsNot Nothing AndAlso Not IsDBNull(gridRow("CatPart")) AndAlso gridRow("CatPart") = "FPS" Then
            If currentRowIsSelected Then
                e.Style.BackColor = System.Drawing.Color.FromArgb(0, 142, 123)
            Else
                e.Style.BackColor = System.Drawing.Color.FromArgb(0, 204, 179)
            End If
        ElseIf currentRowIsSelected Then
            e.Style.BackColor = System.Drawing.Color.FromArgb(150, 150, 150)
            e.Style.ForeColor = System.Drawing.Color.White
        Else
            e.Style.BackColor = System.Drawing.Color.White
            e.Style.ForeColor = System.Drawing.Color.Black
        End If

        ' A "Free" cell whose text parses to a positive integer, such as "3", gets the whole
        ' DarkGreen style. Blank or non-numeric text fails TryParse and keeps the colours set
        ' above.
        If flxAutoPartDets.Cols(e.Col).Caption = "Free" AndAlso flxAutoPartDets.DataSource IsNot Nothing AndAlso Integer.TryParse(flxAutoPartDets.Rows(e.Row).Item(e.Col).ToString(), freeStock) AndAlso freeStock > 0 Then
            e.Style = ACColours.DarkGreen
        End If

    End Sub

    Private Sub btnMainXref_Click(sender As System.Object, e As System.EventArgs) Handles btnMainXref.Click

        Dim tfrmBuyxRef As frmBuyersXref

        ' An open frmBuyersXref is reused instead of opening a second one. Both paths switch it to
        ' the cross-reference screen before it is shown or activated.
        If Not Application.OpenForms().OfType(Of Dalnoren.frmBuyersXref)().Any Then
            tfrmBuyxRef = New Dalnoren.frmBuyersXref
            tfrmBuyxRef.WhichScreen = "XRef"
            tfrmBuyxRef.rbXRef.Checked = True
            tfrmBuyxRef.Show()
        Else
            ' The lookup is by form name, so the open instance must be named "frmBuyersXref".
            tfrmBuyxRef = Application.OpenForms("frmBuyersXref")
            tfrmBuyxRef.WhichScreen = "XRef"
            tfrmBuyxRef.rbXRef.Checked = True
            tfrmBuyxRef.Activate()
            tfrmBuyxRef.BringToFront()
        End If

        ' The cursor is placed in the cross-reference box on both paths.
        tfrmBuyxRef.txtBuyXref.Focus()

    End Sub


End Class


End Namespace
