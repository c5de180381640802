' Handles the main form's buttons that bring the point-of-sale window forward, opens the buyers
' cross-reference form, and builds the auto-part price grid. A background worker calls GetAPPartBW
' with drPart, and its results go either into ApartGrd (read from PriceFileArr when UsePriceFA is
' set) or into dtAP (parsed from an ACLink.APGetPrices reply). The worker's completion handler, or
' tmrAP, then calls DisplayAPGrid to bind that data to flxAutoPartDets. The tree-view handlers at
' the end spread a check change down to child nodes and up to ancestors, then rebuild the product
' list. With Option Compare Text, string = and <> in this file ignore case, so tests such as
' "PLUG-FI" and "OWN" match any casing.
Option Compare Text
Imports C1.Win.C1FlexGrid
Imports System
Imports System.Text
Imports Autocat.Globals
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports XArrayDBObject
Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Brings the point-of-sale window forward in one of three ways. If POSHandle is blank, it
    ''' activates the window titled "Autopart". If POSHandle is set, it uses that as an exact window
    ''' title. If no window has that title, it falls back to searching the child windows of an
    ''' APart20 process. FocusTimerSet is reset to "Start" only when the exact-title match succeeds;
    ''' the other paths leave it at "POS". Any exception is logged with its message, inner message
    ''' and stack trace.
    ''' </summary>
    Private Sub btnMainPos_Click(sender As Object, e As EventArgs) Handles btnMainPos.Click
        Try
            Dim returnValue As Long
            Dim nextHandle As IntPtr
            Dim procNextHandle As IntPtr
            Dim nextProcess As Process
            Dim procNextBool As Boolean = False
            WriteAClog("btnPOS_Click Timer focus - " & FocusTimerSet)
            FocusTimerSet = "POS"
            Call VRMAPSet()
            cmbVrm.Focus()
            If POSHandle <> "" Then
                ' FindWindow is called with no class name and POSHandle as the title; a positive
                ' result is the window handle.
                returnValue = FindWindow(vbNullString, POSHandle)
                If returnValue > 0 Then
                    WriteAClog("btnPOS_Click forceforeground " & returnValue)
                    ForceForegroundWindow(returnValue)
                    FocusTimerSet = "Start"
                Else
                    ' Only the first process returned by name is searched, even if several are
                    ' running.
                    Dim processRunning As Process() = Process.GetProcessesByName("APart20")
                    If processRunning.Count > 0 Then
                        For Each process As IntPtr In GetChildWindows(processRunning(0).MainWindowHandle)
                            ' One is added to leave room for the terminating null, so a length
                            ' above 1 means the window has a non-empty title.
                            Dim length As Integer = GetWindowTextLength(process) + 1
                            If length > 1 Then
                                Dim title As New StringBuilder(length)
                                GetWindowText(process, title, length)
                                ' The "RETURN TO POINT OF SALE" exclusion must be tested first
                                ' because that title also contains "POINT OF SALE". For example,
                                ' "Return to Point of Sale" is skipped, while "Point of Sale -
                                ' Till 1" is chosen.
                                If Not title.ToString.ToUpper.Contains("RETURN TO POINT OF SALE") Then
                                    If title.ToString.ToUpper.Contains("POINT OF SALE") Then
                                        WriteAClog("Point of Sale - Process Id = " + process.ToString())
                                        nextHandle = process
                                        procNextBool = True
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If

                    ' If no child title matched, nothing is brought forward and nothing is logged.
                    If procNextBool Then
                        ForceForegroundWindow(nextHandle.ToInt32)
                    End If
                End If
            Else
                ' AppActivate throws when no window has this title; the Catch below logs that
                ' exception.
                AppActivate("Autopart")
            End If
        Catch ex As Exception
            WriteAClog("btnPOS_Click ERROR - " & ex.Message & ", Inner Exprction - " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "") & ", Stack Trace - " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Performs the same steps as btnMainPos_Click, and writes the same "btnPOS_Click" log text, so
    ''' log entries from the two buttons look identical.
    ''' </summary>
    Private Sub btnPartsPos_Click(sender As Object, e As EventArgs) Handles btnPartsPos.Click
        Try
            Dim returnValue As Long
            Dim nextHandle As IntPtr
            Dim procNextHandle As IntPtr
            Dim nextProcess As Process
            Dim procNextBool As Boolean = False
            WriteAClog("btnPOS_Click Timer focus - " & FocusTimerSet)
            FocusTimerSet = "POS"
            Call VRMAPSet()
            cmbVrm.Focus()
            If POSHandle <> "" Then
                returnValue = FindWindow(vbNullString, POSHandle)
                If returnValue > 0 Then
                    WriteAClog("btnPOS_Click forceforeground " & returnValue)
                    ForceForegroundWindow(returnValue)
                    FocusTimerSet = "Start"
                Else
                    Dim processRunning As Process() = Process.GetProcessesByName("APart20")
                    If processRunning.Count > 0 Then
                        For Each process As IntPtr In GetChildWindows(processRunning(0).MainWindowHandle)
                            Dim length As Integer = GetWindowTextLength(process) + 1
                            If length > 1 Then
                                Dim title As New StringBuilder(length)
                                GetWindowText(process, title, length)
                                If Not title.ToString.ToUpper.Contains("RETURN TO POINT OF SALE") Then
                                    If title.ToString.ToUpper.Contains("POINT OF SALE") Then
                                        WriteAClog("Point of Sale - Process Id = " + process.ToString())
                                        nextHandle = process
                                        procNextBool = True
                                        Exit For
                                    End If
                                End If


                            End If
                        Next
                    End If

                    If procNextBool Then
                        ForceForegroundWindow(nextHandle.ToInt32)
                    End If
                End If
            Else
                AppActivate("Autopart")
            End If
        Catch ex As Exception
            WriteAClog("btnPOS_Click ERROR - " & ex.Message & ", Inner Exprction - " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "") & ", Stack Trace - " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps one buyers cross-reference form: it creates a new one if none is open, otherwise it
    ''' reuses the open one. In both cases it switches that form to the Buyers view and puts focus
    ''' in its cross-reference box.
    ''' </summary>
    Private Sub btnMainBuyers_Click(sender As Object, e As EventArgs) Handles btnMainBuyers.Click
        Dim frm As frmBuyersXref
        If Not Application.OpenForms().OfType(Of frmBuyersXref).Any Then
            frm = New frmBuyersXref
            frm.WhichScreen = "Buyers"
            frm.rbBuyers.Checked = True
            frm.Show()
        Else
            ' The open check above matches by type, but this lookup is by form name, so it depends
            ' on the open form's Name being "frmBuyersXref".
            frm = Application.OpenForms("frmBuyersXref")
            frm.WhichScreen = "Buyers"
            frm.rbBuyers.Checked = True
            frm.Activate()
            frm.BringToFront()
        End If
        frm.txtBuyXref.Focus()
    End Sub
    ''' <summary>
    ''' Redraws the grid from whatever the worker left in ApartGrd or dtAP.
    ''' </summary>
    Private Sub BW_RunWorkerCompleted(ByVal sneder As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        WriteAClog("BW_RunWorkerCompleted - Start")
        DisplayAPGrid()
        WriteAClog("BW_RunWorkerCompleted - End")
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer: it draws the grid once and stops itself. DisplayAPGrid catches its
    ''' own errors, so the Stop call is reached after a failed draw too.
    ''' </summary>
    Private Sub tmrAP_Tick(sender As Object, e As EventArgs) Handles tmrAP.Tick
        Try
            WriteAClog("tmrAP_Tick - Start")
            DisplayAPGrid()
            tmrAP.Stop()
            WriteAClog("tmrAP_Tick - End")

        Catch ex As Exception
            WriteAClog("tmrAP_Tick ERROR - " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Clears flxAutoPartDets and rebuilds it from one of two sources. When UsePriceFA is set, it
    ''' copies ApartGrd and applies fixed captions and hidden columns. Otherwise it binds dtAP and
    ''' sets columns by name. If the chosen source is empty or Nothing, the grid stays cleared.
    ''' Exceptions are swallowed silently, so a missing named column stops the layout partway
    ''' through.
    ''' </summary>
    Private Sub DisplayAPGrid()
        Try
            WriteAClog("DisplayAPGrid - Start")
            Dim prevCostVis As Boolean = False
            ' Reads the Cost Price visibility before the grid is unbound and cleared, so a user's
            ' show/hide choice can be reapplied at the end. When nothing was bound before, it
            ' defaults to hidden.
            If flxAutoPartDets.DataSource IsNot Nothing AndAlso flxAutoPartDets.Cols.Contains("Cost Price") Then prevCostVis = flxAutoPartDets.Cols("Cost Price").Visible
            flxAutoPartDets.DataSource = Nothing
            flxAutoPartDets.Clear()
            If UsePriceFA Then
                WriteAClog("DisplayAPGrid - UsePriceFA = Start")
                ' Runs only when ApartGrd's first dimension has an upper bound of at least zero,
                ' meaning GetAPPartBW appended at least one row.
                If ApartGrd.UpperBound(1) >= 0 Then
                    Dim drcol As Integer = 4
                    Call UpdateTdbGrid(flxAutoPartDets, ApartGrd)
                    flxAutoPartDets.Row = 1
                    flxAutoPartDets.Cols(0).Width = 100
                    flxAutoPartDets.Cols(0).Caption = "Part Number"
                    flxAutoPartDets.Cols(1).Width = 250
                    flxAutoPartDets.Cols(1).Caption = "Description"
                    flxAutoPartDets.Cols(2).Caption = "Trade"
                    flxAutoPartDets.Cols(3).Caption = "Sell"
                    ' Indices 5 to 11 are hidden, so only columns 0 to 4 stay visible.
                    flxAutoPartDets.Cols(5).Visible = False
                    flxAutoPartDets.Cols(6).Visible = False
                    flxAutoPartDets.Cols(7).Visible = False
                    flxAutoPartDets.Cols(8).Visible = False
                    flxAutoPartDets.Cols(9).Visible = False
                    flxAutoPartDets.Cols(10).Visible = False
                    flxAutoPartDets.Cols(11).Visible = False
                    tmrAP.Stop()
                    WriteAClog("DisplayAPGrid - UsePriceFA = Stop")
                    ' Exit Sub here skips the closing "DisplayAPGrid - End" log line.
                    Exit Sub
                End If

            Else
                Dim CPVis As Boolean = False
                ' dtAP is Nothing when GetAPPartBW failed, because its Catch clears it. In that
                ' case the grid is left empty.
                If dtAP IsNot Nothing Then
                    WriteAClog("DisplayAPGrid - dtAP = Start")
                    CPVis = prevCostVis
                    flxAutoPartDets.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                    flxAutoPartDets.AllowFiltering = True
                    flxAutoPartDets.AllowEditing = False
                    flxAutoPartDets.AutoResize = True
                    flxAutoPartDets.DataSource = dtAP
                    flxAutoPartDets.ScrollBars = ScrollBars.Both
                    ' Sort, Min, Max and Comp are hidden only when the table has at least one row;
                    ' an empty result keeps them visible.
                    If dtAP.Rows.Count >= 1 Then
                        flxAutoPartDets.Cols(0).Visible = False
                        flxAutoPartDets.Cols("Sort").Visible = False
                        If MinMax = False Then
                            flxAutoPartDets.Cols("Min").Visible = False
                            flxAutoPartDets.Cols("Max").Visible = False
                        End If
                        If UseCompCol = False Then
                            flxAutoPartDets.Cols("Comp").Visible = False
                        End If
                    End If

                    flxAutoPartDets.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                    flxAutoPartDets.Styles.EmptyArea.BackColor = Color.WhiteSmoke

                    Dim drcol As Integer = 17

                    If NewApCols = False Then
                        If flxAutoPartDets.Cols.Contains("Type") Then flxAutoPartDets.Cols("Type").Visible = False
                    End If
                    ' A ProdInformation value of 1 moves the Product Information column to index
                    ' 2, with a narrower width under NewApCols.
                    If ProdInformation = 1 Then
                        flxAutoPartDets.Cols("Product Information").Move(2)
                        If NewApCols Then
                            flxAutoPartDets.Cols("Product Information").Width = 150
                        Else
                            flxAutoPartDets.Cols("Product Information").Width = 200
                        End If

                    End If
                    ' The customer price columns are captioned with the same Cust1 and Cust2
                    ' values that GetAPPartBW passes to APGetPrices.
                    flxAutoPartDets.Cols("Cust1").Caption = Cust1
                    flxAutoPartDets.Cols("Cust2").Caption = Cust2
                    flxAutoPartDets.Cols("SaleStatus").Visible = False
                    flxAutoPartDets.Cols("CatPart").Visible = False
                    flxAutoPartDets.Cols("Cost Price").Visible = CPVis
                    flxAutoPartDets.Row = 1
                    flxCatParts.Focus()
                    WriteAClog("DisplayAPGrid - dtAP = End")
                End If

            End If
            WriteAClog("DisplayAPGrid - End")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, which is why GetAPPartBW reads lblInfo through Invoke and only
    ''' stores results, leaving the drawing to the completion handler.
    ''' </summary>
    Private Sub bwAPPrices_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles bwAPPrices.DoWork
        ' Do the background process here...
        Call GetAPPartBW(drPart)
    End Sub
    Private Sub bwAPPrices_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles bwAPPrices.RunWorkerCompleted
        ' Do something when you return to the main (GUI) thread...
        WriteAClog("bwAPPrices_RunWorkerCompleted - Start")
        ' Draws the results that GetAPPartBW stored in ApartGrd or dtAP.
        DisplayAPGrid()
        WriteAClog("bwAPPrices_RunWorkerCompleted - End")
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer. GetACPart has no Try here, so if it throws, Stop is skipped and
    ''' the timer fires again.
    ''' </summary>
    Private Sub tmrRefreshGrid_Tick(sender As Object, e As EventArgs) Handles tmrRefreshGrid.Tick
        Call GetACPart()
        tmrRefreshGrid.Stop()
    End Sub

    ''' <summary>
    ''' Does the same work as bwAPPrices_DoWork, for the BW worker.
    ''' </summary>
    Private Sub BW_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Do the background process here...
        Call GetAPPartBW(drPart)
    End Sub
    ''' <summary>
    ''' Looks up prices for the part in PartDetails("Part Number"). With UsePriceFA, it appends the
    ''' matching PriceFileArr rows to ApartGrd, adding to whatever rows are already there.
    ''' Otherwise, it fetches prices through ACLink, caches them in the AutoPartParts table, and
    ''' sets dtAP to a sorted copy. A Nothing row does nothing and leaves the earlier results in
    ''' place.
    ''' </summary>
    Private Sub GetAPPartBW(ByVal PartDetails As C1.Win.C1FlexGrid.Row)
        Try
            If IsNothing(PartDetails) = False Then
                Dim APDetail As Row = PartDetails
                Dim APCATDESC As String = APDetail("Part Number")

                ' A blank or all-space part number skips the search, so no rows are added.
                If UsePriceFA Then
                    Dim c As Object = -1
                    Dim i As Object = -1
                    If Trim(APCATDESC) <> "" Then
                        c = PriceFileArr.Find(0, 0, APCATDESC, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        Do Until c < 0
                            ApartGrd.AppendRows(1)
                            i = ApartGrd.UpperBound(1)
                            ApartGrd(i, 0) = PriceFileArr(c, 0)
                            ApartGrd(i, 1) = PriceFileArr(c, 1)
                            ' The columns are swapped on copy: PriceFileArr column 2 goes to grid
                            ' column 3 (captioned Sell), and column 3 goes to column 2 (Trade).
                            ' The format gives two decimals, so 12.5 becomes "12.50".
                            ApartGrd(i, 3) = Format(PriceFileArr(c, 2), "0.00")
                            ApartGrd(i, 2) = Format(PriceFileArr(c, 3), "0.00")
                            ApartGrd(i, 4) = PriceFileArr(c, 4)
                            ' Each pass searches again from the row after the last match, so every
                            ' row equal to the part number is appended in turn. The loop ends when
                            ' Find returns a negative index or the next start would pass the
                            ' array's upper bound.
                            If c + 1 > PriceFileArr.UpperBound(1) Then
                                c = -1
                            Else
                                c = PriceFileArr.Find(c + 1, 0, APCATDESC, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                            End If
                        Loop
                    End If

                Else
                    ' Locking the shared table keeps the cache check, the clear, the refill and
                    ' the read-back below together as one step when both workers run.
                    Call PopAPCust()
                    SyncLock ACDATASET.Tables("AutoPartParts")

                        APCatPart = APCATDESC

                        Dim pstrPrice As String = String.Empty
                        Dim APPrefix As String = APDetail("Prefix")
                        Dim strAPSuffix As String = "A"
                        ' Apostrophes are doubled for the filter expression, so O'NEIL becomes
                        ' 'O''NEIL'. If rows for this part are already cached, the fetch below is
                        ' skipped.
                        Dim AProw As DataRow = ACDATASET.Tables("AutoPartParts").Select("CatPart = '" & Replace(APCATDESC, "'", "''") & "'").FirstOrDefault()

                        If AProw Is Nothing Then

                            ACLink.APGetPrices(APCATDESC, APPrefix, Cust1, Cust2, pstrPrice)

                            ' The table is cleared before it is refilled, so the cache holds only
                            ' the most recently fetched part. The lookup above hits only when the
                            ' same part is asked for again in a row.
                            ACDATASET.Tables("AutoPartParts").Clear()


                            If pstrPrice <> "" Then
                                ' Records are separated by "^" and fields by "~". The field order
                                ' is: 0 part number, 1 description, 2 Cust1, 3 Cust2, 4 Free, 5
                                ' cost, 6 product information, 7 order quantity, 8 component data,
                                ' 12 Min, 13 Max. For example, "P1~Brake pad~10~12~3~8" fills
                                ' fields 0 to 5 only. A record with fewer than six fields throws
                                ' inside the inner Try and is dropped silently.
                                Dim s1() As String = pstrPrice.Split("^")
                                ' lblInfo belongs to the UI thread, so its text is read once
                                ' through Invoke before the loop.
                                Dim infoText As String = CStr(lblInfo.Invoke(New Func(Of String)(Function() lblInfo.Text)))


                                For Each pstr As String In s1
                                    Dim strSplit() As String
                                    Try
                                        strSplit = pstr.Split("~")

                                        AProw = ACDATASET.Tables("AutoPartParts").NewRow
                                        AProw("CatPart") = APCATDESC
                                        AProw("Part Number") = strSplit(0)
                                        AProw("Description") = strSplit(1)

                                        If infoText = "PLUG-FI" Then
                                            ' For the row's supplier (not "OWN"), Qty is copied
                                            ' from the xinfo column whose number matches the first
                                            ' SuppInfo column containing "PLUG". For example, if
                                            ' column 3 holds "Plug qty", Qty takes
                                            ' APDetail("xinfo3"). If the supplier is not found,
                                            ' Qty is never assigned.
                                            If APDetail("SEC") <> "OWN" Then
                                                Dim supidx = SuppInfo.Find(0, 0, APDetail("Sec"), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                                                If supidx >= 0 Then
                                                    For i As Object = 1 To SuppInfo.UpperBound(2)
                                                        If SuppInfo(supidx, i) IsNot Nothing Then
                                                            If CStr(SuppInfo(supidx, i)).ToUpper.Contains("PLUG") = True Then
                                                                AProw("Qty") = APDetail("xinfo" & i)
                                                                Exit For
                                                            Else
                                                                AProw("Qty") = ""
                                                            End If
                                                        End If

                                                    Next
                                                End If


                                            Else
                                                AProw("Qty") = ""
                                            End If


                                        Else
                                            AProw("Qty") = ""
                                        End If

                                        AProw("Free") = strSplit(4)
                                        AProw("Cust1") = strSplit(2)
                                        AProw("Cust2") = strSplit(3)
                                        AProw("Cost Price") = strSplit(5)
                                        ' More than seven fields guarantees that index 7 exists,
                                        ' which is needed before reading order quantity and
                                        ' product information.
                                        If strSplit.Length > 7 Then
                                            AProw("Order Qty") = strSplit(7)
                                            AProw("Product Information") = strSplit(6)
                                        End If
                                        If MinMax = True Then
                                            ' The count checks guarantee that indices 12 and 13
                                            ' exist before Min and Max are read.
                                            If strSplit.Count >= 13 Then AProw("Min") = strSplit(12)
                                            If strSplit.Count >= 14 Then AProw("Max") = strSplit(13)
                                        End If

                                        Dim sProdComp As Double = 0
                                        Dim sCompVal As String = ""


                                        ' Comp is the total of positive quantities taken from
                                        ' field 8. The total covers each segment split on "(T)"
                                        ' (stock available) and each segment split on "(TO)"
                                        ' (draft locations). From each segment it uses the part
                                        ' after "!" and before "@". Without UseCompCol, or with
                                        ' fewer than nine fields, Comp stays 0.
                                        If UseCompCol = True Then
                                            If strSplit.Count > 8 Then
                                                ' Stock Available
                                                For i As Object = 2 To field_max(strSplit(8), "(T)") + 1
                                                    sCompVal = field(strSplit(8), "(T)", i)
                                                    sCompVal = field(sCompVal, "!", 2)
                                                    sCompVal = field(sCompVal, "@", 1)
                                                    If Val(sCompVal) > 0 Then
                                                        sProdComp = sProdComp + Double.Parse(sCompVal)
                                                    End If

                                                Next
                                                ' Draft Locations
                                                For i As Object = 2 To field_max(strSplit(8), "(TO)") + 1
                                                    sCompVal = field(strSplit(8), "(TO)", i)
                                                    sCompVal = field(sCompVal, "!", 2)
                                                    sCompVal = field(sCompVal, "@", 1)
                                                    If Val(sCompVal) > 0 Then
                                                        sProdComp = sProdComp + Double.Parse(sCompVal)
                                                    End If

                                                Next
                                            End If
                                        End If
                                        AProw("Comp") = sProdComp

                                        ' The first record that reaches this line gets Sort "A"
                                        ' and every later one gets "B", which keeps the supplier's
                                        ' first record at the top of the sort below. If the first
                                        ' record threw earlier, the next record that succeeds
                                        ' takes the "A".
                                        If strAPSuffix = "A" Then
                                            AProw("Sort") = "A"
                                            strAPSuffix = ""
                                        Else
                                            AProw("Sort") = "B"
                                        End If

                                        ACDATASET.Tables("AutoPartParts").Rows.Add(AProw)

                                    Catch
                                    End Try
                                Next
                            End If

                        End If
                        ' Filters to this part's rows and copies them into a new table. The grid
                        ' is then bound to a copy rather than the shared, locked table. Sort order
                        ' puts the "A" row first, then the "B" rows by Free, Min and Max, each
                        ' descending.
                        Dim DV As DataView = New DataView(ACDATASET.Tables("AutoPartParts"))
                        DV.Sort = "Sort ASC, Free DESC, Min DESC, Max DESC"
                        DV.RowFilter = "CatPart = '" & Replace(APCATDESC, "'", "''") & "'"
                        dtAP = DV.ToTable

                    End SyncLock
                End If

            End If
        Catch ex As Exception
            ' Clearing dtAP makes DisplayAPGrid leave the grid empty instead of showing the
            ' previous part's prices.
            WriteAClog("GetAPPartBW ERROR - " & ex.Message)
            dtAP = Nothing
        End Try

    End Sub

    'MinMax Section\\
    Private Sub tvSubGrp_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvSubGrp.AfterCheck
        ' Setting Checked in code raises AfterCheck again with an Unknown action. Skipping those
        ' events stops the cascade below from re-running once for every child node it changes.
        Try
            lstNewProds.BeginUpdate()
            Dim node As TreeNode = e.Node
            If e.Action <> TreeViewAction.Unknown Then
                Call SubGrpTreeNodeSelect(node)
            End If
            lstNewProds.Refresh()
            lstNewProds.EndUpdate()
        Catch ex As Exception
            WriteAClog(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' A node with children pushes its state down to all of its descendants, while a leaf updates
    ''' its ancestors. Either way, the product list is then rebuilt from the whole tree.
    ''' </summary>
    Private Sub SubGrpTreeNodeSelect(ByVal node As TreeNode)
        Try
            If node.Nodes.Count > 0 Then
                CheckAllChildNodes(node, node.Checked)
            Else
                ChildNodeChecked(node, node.Checked)
            End If
            Call AddRemoveProductTreeItems(tvSubGrp.Nodes, "")
        Catch ex As Exception
            WriteAClog("SubGrpTreeNodeSelect " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Walks upward one level per call. It re-evaluates the parent, then repeats for that parent
    ''' while a grandparent exists, so every ancestor up to the root is rechecked, nearest first.
    ''' </summary>
    Private Sub ChildNodeChecked(ByVal TreeNode As TreeNode, ByVal nodeChecked As Boolean)
        Try
            Dim parentNode As TreeNode
            parentNode = TreeNode.Parent
            If IsNothing(parentNode) = False Then
                Call CheckParentTreeNode(parentNode)
            End If

            Dim NodeName As String = TreeNode.Name

            If parentNode IsNot Nothing AndAlso parentNode.Parent IsNot Nothing Then
                ChildNodeChecked(parentNode, parentNode.Checked)

            End If

        Catch ex As Exception
            WriteAClog(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The parent is rechecked first, then every descendant is set to nodeChecked depth-first. Each
    ''' assignment raises AfterCheck with an Unknown action, which tvSubGrp_AfterCheck ignores.
    ''' </summary>
    Private Sub CheckAllChildNodes(ByVal TreeNode As TreeNode, ByVal nodeChecked As Boolean)

        Try
            Dim node As TreeNode
            If TreeNode.Parent IsNot Nothing Then
                CheckParentTreeNode(TreeNode.Parent)
            End If

            For Each node In TreeNode.Nodes
                node.Checked = nodeChecked
                If node.Nodes.Count > 0 Then
                    ' If the current node has child nodes, call the CheckAllChildsNodes method recursively.
                    Me.CheckAllChildNodes(node, node.Checked)
                End If


            Next

        Catch ex As Exception
            WriteAClog(ex.Message)
        End Try

    End Sub

End Class
End Namespace
