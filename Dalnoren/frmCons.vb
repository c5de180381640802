' Browses consumables through three cascading lists (subgroup, product line, product) and, for the
' chosen product, shows a grid of parts with stock and price columns plus an image in an embedded
' browser, drawn from HTML files the form writes itself. Behaviour branches on SYBEMEXCode (GTBL,
' an APLL prefix, EPS or ECPL, or anything else) and on whether robincons.txt exists under Path,
' and SetScreen lays the form out to match. Load empties the part grid and GTCons, then
' GetCons("Subgroup") fills the first list; each list's SelectedIndexChanged clears the lists
' below it and calls GetCons for the next level. Choosing a product fills ApartGrd through
' GetPriceECP or GetData, UpdateTdbGrid copies it into tdbAPartInfo, and grid clicks run
' tdbAPartInfo_PostEvent to show the row's image. cmdInclude and cmdAPInc hand the selection to
' ACLink.APPassPart.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.IO
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmCons
    Inherits C1.Win.C1Ribbon.C1RibbonForm
    ''' <summary>
    ''' Prefix joined to the current method name in every E7000 call, so an error report names both
    ''' this form and the handler that failed.
    ''' </summary>
    Const ModuleName As String = "frmCons.vb/"

    ''' <summary>
    ''' Backing array for tdbAPartInfo: one row per part, with column 0 the part number, column 2
    ''' the count or the "Sold" marker, column 4 a computed total in GetData and column 14 the image
    ''' file name. The code treats UpperBound(1) = -1 as "no rows", which is the state ReDim(0, -1,
    ''' ...) leaves. Every change must be followed by UpdateTdbGrid before it shows on screen.
    ''' </summary>
    Dim ApartGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB

    ''' <summary>
    ''' Main form reference, only passed on to frmImage in cmdFull_Click; it stays Nothing unless a
    ''' caller sets _MainForm.
    ''' </summary>
    Dim MForm As frmMain

    ''' <summary>
    ''' Write-only, so the form can receive its owner but nothing here exposes it back; set it
    ''' before the user can press cmdFull.
    ''' </summary>
    Friend WriteOnly Property _MainForm() As frmMain
        Set(ByVal value As frmMain)
            MForm = value
        End Set
    End Property

    ''' <summary>
    ''' Setup order matters: the grid is emptied and GTCons is reset to zero rows before SetScreen
    ''' and GetCons run, because the GTBL branch of GetCons only reloads from its cache files when
    ''' GTCons has no rows.
    ''' </summary>
    Private Sub frmCons_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' Registers this form with a new focus manager held in the shared Fman variable.
            Fman = New SYBEMEXFocusManager
            Fman.AddForm(Me, "", "", "")
            CentreMe(CType(Me, Form))

            tdbAPartInfo.Rows.DefaultSize = 17
            ' Zero rows and columns 0 to 14, so the first UpdateTdbGrid shows an empty grid with
            ' its column layout in place.
            ApartGrd.ReDim(0, -1, 0, 14)
            UpdateTdbGrid(tdbAPartInfo, ApartGrd)
            tdbAPartInfo.Refresh()

            ' Clearing and resizing to 18 columns (0 to 17) drops anything left in the shared
            ' GTCons from an earlier visit, which forces GetCons to fetch or reread it.
            GTCons.Clear()
            GTCons.ReDim(0, -1, 0, 17)
            ' Captions, widths and visibility must be set for the active mode before the first
            ' list is filled, since GetCons reads control text such as lstSubGroup.Text.
            SetScreen()

            GetCons("Subgroup")
            Unipartise(CType(Me, Form))
            ' Marks the current grid line once the data and layout are in place.
            ACSetHighlightedLine(tdbAPartInfo)
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Escape always quits; F11 prefers cmdInclude and only falls back to cmdAPInc when cmdInclude
    ''' is hidden or disabled, so at most one of the two fires.
    ''' </summary>
    Private Sub frmCons_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try

            Select Case e.KeyCode
                Case Keys.Escape
                    Me.cmdQuit.PerformClick()
                Case Keys.F11
                    If Me.cmdInclude.Visible = True And Me.cmdInclude.Enabled = True Then
                        Me.cmdInclude.PerformClick()
                    ElseIf Me.cmdAPInc.Visible = True And Me.cmdAPInc.Enabled = True Then
                        Me.cmdAPInc.PerformClick()
                    End If
            End Select

            Exit Sub

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Quantity edits are only checked in GTBL mode; in other modes the edit is accepted without
    ''' reaching ApartGrd.
    ''' </summary>
    Private Sub tdbAPartInfo_ValidateEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles tdbAPartInfo.ValidateEdit
        Try
            Dim NQty As String

            ' Option Compare Text makes every string = and <> in this file ignore case, so a code
            ' of "gtbl" or "Apll..." matches these tests too.
            If SYBEMEXCode = "GTBL" Then
                ' An edit that leaves the cell text as it was ends here, so ApartGrd is not
                ' rewritten.
                If tdbAPartInfo.Editor.Text = tdbAPartInfo.GetData(e.Row, e.Col) Then Exit Sub
                NQty = tdbAPartInfo.Editor.Text
                ' IsNumeric rejects blank and non-number text; the edit is cancelled and the
                ' editor is given back the cell's old value so the grid and ApartGrd keep
                ' agreeing.
                If IsNumeric(NQty) = False Then
                    MsgBox("Invalid Entry")
                    e.Cancel = True
                    tdbAPartInfo.Editor.Text = tdbAPartInfo.GetData(e.Row, e.Col)
                    tdbAPartInfo.FinishEditing()
                    Exit Sub
                End If
                ' The accepted text goes to column 2 of the grid's current row, which
                ' cmdInclude_Click later reads as the count to pass on.
                ApartGrd(GetRow(tdbAPartInfo), 2) = NQty
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbAPartInfo.MouseClick
        Try
            ' A click refreshes the image for the newly selected row; the argument 1 is not read
            ' by tdbAPartInfo_PostEvent.
            Call tdbAPartInfo_PostEvent(1)
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbAPartInfo.MouseMove
        Try
            SetToolTip(tdbAPartInfo, ToolTip1)
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Each of these buttons is followed in its ToolStrip by another item whose Visible is kept
    ''' equal to the button's, so hiding a button also hides its neighbour. The Created test skips
    ''' calls made while the form is still being built; a button with no item after it raises an
    ''' error that goes to E7000.
    ''' </summary>
    Private Sub Cmd_VisibleChanged(ByVal sender As System.Windows.Forms.ToolStripButton, ByVal e As System.EventArgs) Handles cmdInclude.VisibleChanged, cmdAPInc.VisibleChanged, cmdQuit.VisibleChanged, cmdSearch.VisibleChanged
        Try
            If Not Created Then Exit Sub

            Dim index As Integer

            With sender.GetCurrentParent()
                index = .Items.IndexOf(sender)
                .Items(index + 1).Visible = .Items(index).Visible
            End With

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub cmdAPInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAPInc.Click
        Try
            ' Only APLL-prefixed codes pass a product on; for other codes the button does nothing.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                '- An option still needs adding on the card form
                ACLink.APPassPart("0@" & Trim$(field(lstProd.Text, "^", 2)) & "~" & "1" & "~Consumables")
            End If
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub cmdFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFull.Click
        Try
            ' Shows the image viewer modally with the main form reference, then puts focus back on
            ' the first list.
            Dim NewForm As New frmImage
            NewForm._MainForm() = Me.MForm
            NewForm.ShowDialog()
            lstSubGroup.Focus()
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub cmdInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInclude.Click
        Dim StartLine As Integer
        Try

            Dim APLine As String
            Dim APCnt As String = String.Empty
            ' A negative row means no grid line is selected, and nothing is sent.
            StartLine = GetRow(tdbAPartInfo)
            If StartLine < 0 Then Exit Sub
            ' Committing any open edit first lets tdbAPartInfo_ValidateEdit write the typed count
            ' into column 2 before it is read below.
            tdbAPartInfo.FinishEditing()

            If ApartGrd.UpperBound(1) >= StartLine Then
                APLine = ApartGrd(StartLine, 0)
                APCnt = ApartGrd(StartLine, 2)
            End If
            ' Val gives 0 for blank, "Sold" or non-numeric text, so the count falls back to 1; a
            ' column 2 of "3" instead gives a count of 3 through the assignment a few lines down.
            If Val(APCnt) = 0 Then APCnt = 1

            ' A row already marked Sold, or one whose column 1 holds "0", is not passed again; the
            ' button is left enabled for the next row.
            If ApartGrd(StartLine, 2) = "Sold" Then
                cmdInclude.Enabled = True
                Exit Sub
            End If

            If ApartGrd(StartLine, 1) = "0" Then
                cmdInclude.Enabled = True
                Exit Sub
            End If
            ' The button stays disabled while the row is marked and redrawn, then is re-enabled
            ' before the pass so a failure cannot leave it greyed out.
            cmdInclude.Enabled = False
            If Val(ApartGrd(StartLine, 2)) <> 0 Then APCnt = ApartGrd(StartLine, 2)

            ' The row is marked Sold and redrawn before APPassPart. When the pass fails, the
            ' previous value is put back.
            Dim PrevQty As String = ApartGrd(StartLine, 2)
            ' Marking the row first shows the user at once that it has been taken, before the
            ' external call returns.
            ApartGrd(StartLine, 2) = "Sold"
            UpdateTdbGrid(tdbAPartInfo, ApartGrd)
            tdbAPartInfo.Refresh()

            cmdInclude.Enabled = True
            Try
                ' The message is part number, "~", count and a trailing "~", for example
                ' "AB100~2~".
                ACLink.APPassPart(ApartGrd(StartLine, 0) & "~" & APCnt & "~")
            Catch ex As Exception
                ' Only error number 462 gets a second try, and only when RestartACLink reports
                ' success. Other errors put the row back and go on to E7000.
                Dim Retried As Boolean = False
                ' Only error 462 is retried, once, after RestartACLink returns True; a failure
                ' during the retry is not caught here and goes to the outer handler without the
                ' row being put back.
                If Err.Number = 462 Then
                    If RestartACLink() Then
                        ACLink.APPassPart(ApartGrd(StartLine, 0) & "~" & APCnt & "~")
                        Retried = True
                    End If
                End If
                ' When no retry happened, column 2 gets its earlier text back and the grid is
                ' redrawn, then the error is rethrown so E7000 records it.
                If Not Retried Then
                    ApartGrd(StartLine, 2) = PrevQty
                    UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    tdbAPartInfo.Refresh()
                    Throw
                End If
            End Try
            ' DoingEvents is True only while DoEvents pumps pending messages, letting the redrawn
            ' grid paint before the handler ends.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
            ' A second report adds the row number that was being passed.
            E7000("frmCons_CmdInclude - (" & StartLine & ")", Err, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' lstSg items come from Search as "desc&lt;spaces&gt;^p1^p2~p3^^p6". Piece 2 on "^" (p1)
    ''' selects the subgroup, the first "~" part of piece 3 (p2) selects the product line, and the
    ''' product is rebuilt as "desc&lt;spaces&gt;^" plus everything after the first "~", giving
    ''' "desc&lt;spaces&gt;^p3^^p6", the shape GetCons gives lstProd items.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Try
            Dim a As String
            ' Gives back the buttons that cmdSearch_Click disabled while the search panel was
            ' open.
            cmdSearch.Enabled = True
            cmdAPInc.Enabled = True
            cmdQuit.Enabled = True

            a = lstSg.Text
            SetCombo(lstSubGroup, field(a, "^", 2), False, False)
            ' Setting a list fires its SelectedIndexChanged, which refills the next list through
            ' GetCons; pumping messages here lets that finish before the next SetCombo looks for
            ' its item.
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            SetCombo(lstProdLine, field(field(a, "^", 3), "~", 1), False, False)
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            a = field(lstSg.Text, "^", 1) & "^" & field(a, "~", 2)
            SetCombo(lstProd, a, False, False)
            frmGrpS.Visible = False

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Try
            ' Closes the form and disposes it at once, so the instance cannot be shown again.
            Me.Close()
            Me.Dispose()
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves the search panel without choosing, re-enabling what cmdSearch_Click disabled.
    ''' </summary>
    Private Sub cmdSclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSclose.Click
        Try
            cmdSearch.Enabled = True
            cmdAPInc.Enabled = True
            cmdQuit.Enabled = True
            frmGrpS.Visible = False

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            ' While the panel is open the search, include and quit buttons are disabled, so the
            ' user must leave through cmdOk or cmdSclose, which both re-enable them.
            frmGrpS.Visible = True
            cmdSearch.Enabled = False
            cmdAPInc.Enabled = False
            cmdQuit.Enabled = False
            txtSearch.Focus()
            frmGrpS.BringToFront()
            ' Each open starts with an empty search box and result list.
            txtSearch.Text = ""
            lstSg.Items.Clear()
            ' Panel position is given in the same units the rest of the layout passes through
            ' TwipIt.
            frmGrpS.Left = TwipIt(30)
            frmGrpS.Top = TwipIt(1530)
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' sender is Object and Option Strict is Off, so BackColor is set by late binding on whichever
    ''' list raised the event.
    ''' </summary>
    Private Sub lst_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSg.Enter, lstSubGroup.Enter, lstProdLine.Enter, lstProd.Enter
        Try
            sender.BackColor = Tab_On
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub lst_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSg.Leave, lstSubGroup.Leave, lstProdLine.Leave, lstProd.Leave
        Try
            sender.BackColor = Tab_Off
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on an empty part of the list leaves SelectedIndex at -1 and does nothing;
    ''' otherwise it acts as pressing OK.
    ''' </summary>
    Private Sub lstSg_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSg.MouseDoubleClick
        Try
            If lstSg.SelectedIndex < 0 Then Exit Sub
            Me.cmdOk.PerformClick()

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Items come from GetCons as "display text + 100 spaces + ^ + key"; the spaces push the key
    ''' out of sight. The trimmed first "^" piece is looked up in column 2 of GTConsLIST to fill the
    ''' labels, text and image for the chosen entry.
    ''' </summary>
    Private Sub lstCons_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCons.SelectedIndexChanged
        If Not Created Then Exit Sub
        If lstCons.SelectedIndex < 0 Then Exit Sub
        Dim SGLInt As Integer
        Dim TextFile As StreamWriter = Nothing
        Try
            Dim ConsCode As String
            Dim PartSub As Integer
            Dim FileNm As String
            Dim FitMult As Integer

            ' Empty defaults mean a missing GTConsLIST row still runs GetData with an empty code
            ' and writes an image tag for ".jpg".
            ConsCode = String.Empty
            FitMult = 1

            lblBrand.Text = String.Empty
            lblContents.Text = String.Empty
            lblNote1.Text = String.Empty
            lblNote2.Text = String.Empty
            lblIndicator.Text = String.Empty
            txtInfo.Text = String.Empty

            WebBrowser1.Navigate("about:blank")
            FileNm = String.Empty
            PartSub = -1

            ' Find starts at row 0 and searches column 2; it gives -1 when nothing matches, and
            ' only the first matching row is used.
            PartSub = GTConsLIST.Find(0, 2, Trim$(field(lstCons.Items.Item(lstCons.SelectedIndex), "^", 1)))

            If PartSub >= 0 Then
                lblBrand.Text = GTConsLIST(PartSub, 3) ' AND TRANSLATE THESE THREE LINES
                lblContents.Text = Capitalise(GTConsLIST(PartSub, 4))
                txtInfo.Text = String.Empty
                ' Column 8 holds "~"-separated notes; pieces 1 to field_max + 1 are each followed
                ' by a blank line, then every double quote is removed from the result.
                FitMult = field_max(GTConsLIST(PartSub, 8), "~")
                For SGLInt = 1 To FitMult + 1
                    txtInfo.Text = txtInfo.Text & field(GTConsLIST(PartSub, 8), "~", SGLInt) & vbNewLine & vbNewLine
                Next SGLInt
                txtInfo.Text = Replace(txtInfo.Text, Chr(34), "")
                lblNote1.Text = GTConsLIST(PartSub, 5)
                lblNote2.Text = GTConsLIST(PartSub, 6)
                lblIndicator.Text = GTConsLIST(PartSub, 7)

                ConsCode = GTConsLIST(PartSub, 1) ' CONSTYPE AND TRANSLATE
                FileNm = GTConsLIST(PartSub, 9)
            End If
            ' Fills the price grid for the code in column 1 of the chosen row; GetData returns
            ' early when ApartLink is False.
            GetData(ConsCode) 'CONSTYPE

            ' The browser is moved off the old page before cons.html is overwritten, then DoEvents
            ' lets that settle before it navigates to the new file.
            WebBrowser1.Navigate("about:blank")
            TextFile = OpenWriter(Path & Pcn & "cons.html", False)
            TextFile.WriteLine("<center>")
            ' The image URL is HTML-encoded so characters in the stored file name cannot break the
            ' quoted src attribute.
            TextFile.WriteLine("    <img src=" & Chr(34) & System.Net.WebUtility.HtmlEncode(PicUrl & "gtbl/cons/" & FileNm & ".jpg") & Chr(34) & ">")
            TextFile.WriteLine("</center>")
            CloseWriter(TextFile, True)

            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False

            WebBrowser1.Navigate(Path & Pcn & "cons.html")
            ' ImageUsing keeps the same picture address for other code that reads it.
            ImageUsing = PicUrl & "gtbl/cons/" & FileNm & ".jpg"
            WebBrowser1.Visible = True
            WebBrowser1.BringToFront()
            cmdFull.Enabled = True
            cmdFull.BringToFront()


            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        Finally
            ' Closes the writer if an error left it open; after a normal run CloseWriter has
            ' already closed it with True.
            CloseWriter(TextFile, False)
        End Try
    End Sub

    ''' <summary>
    ''' Three paths by mode: GTBL lists the consumables for the product, robincons shows the product
    ''' and its prices, and every other code reads part number, supplier and text straight from the
    ''' "^" pieces of the selected item.
    ''' </summary>
    Private Sub lstProd_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstProd.SelectedIndexChanged
        If Not Created Then Exit Sub

        Try
            If lstProd.SelectedIndex < 0 Then Exit Sub

            ' In GTBL mode the old details are cleared first, then GetCons("parts") fills lstCons;
            ' the grid is filled later when a consumable is picked.
            If SYBEMEXCode = "GTBL" Then
                lblBrand.Text = String.Empty
                lblContents.Text = String.Empty
                lblNote1.Text = String.Empty
                lblNote2.Text = String.Empty
                lblIndicator.Text = String.Empty
                txtInfo.Text = String.Empty

                WebBrowser1.Navigate("about:blank")
                GetCons("parts")
                Exit Sub
            End If


            If File.Exists(Path & "robincons.txt") Then
                GetCons("parts")
                ' GetCons("parts") has just set lblECPnumber from GTCons column 11 in robincons
                ' mode, and that part number drives GetData.
                GetData(lblECPnumber.Text)
                Exit Sub
            End If


            ' The grid is emptied and widened to columns 0 to 15 before GetPriceECP appends rows,
            ' because GetPriceECP adds to whatever is already there.
            ApartGrd.Clear()
            ApartGrd.ReDim(0, -1, 0, 15)
            UpdateTdbGrid(tdbAPartInfo, ApartGrd)

            ' Items built by GetCons("Products") hold the part number as piece 2, the supplier as
            ' piece 3 and a text as piece 4.
            lblECPnumber.Text = field(lstProd.Text, "^", 2)
            lblSupp.Text = field(lstProd.Text, "^", 3)
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then txtInfo.Text = field(lstProd.Text, "^", 4)
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                lblECPnumber1.Text = "Part Number = " & field(lstProd.Text, "^", 2)
            End If
            ' Prices are only looked up when there is a part number; tdbAPartInfo_PostEvent then
            ' shows the image for the grid's current row.
            If Not lblECPnumber.Text.Trim = String.Empty Then GetPriceECP()
            tdbAPartInfo_PostEvent(1)
            WebBrowser1.Visible = True
            WebBrowser1.BringToFront()

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub lstProdLine_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstProdLine.SelectedIndexChanged
        If Not Created Then Exit Sub

        Try
            If lstProdLine.SelectedIndex < 0 Then Exit Sub '-Ignore if -1

            ' The product and consumable lists and the labels belong to the previous product line,
            ' so they are cleared before the new products are loaded.
            lstProd.Items.Clear()
            lstCons.Items.Clear()
            ClearLabels()

            WebBrowser1.Navigate("about:blank")
            Call GetCons("Products")
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub lstSubGroup_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSubGroup.SelectedIndexChanged
        If Not Created Then Exit Sub
        Try

            If lstSubGroup.SelectedIndex < 0 Then Exit Sub '-Ignore if -1

            WebBrowser1.Navigate("about:blank")
            ' Changing subgroup clears both lower lists so no product line or product from the
            ' previous subgroup stays selectable.
            ClearLabels()

            lstProdLine.Items.Clear()
            lstProd.Items.Clear()

            GetCons("Prodline")
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub txtSearch_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.Enter
        Try
            txtSearch.BackColor = Tab_On
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter is swallowed by setting KeyChar to Chr(0), so the text box does not act on it,
            ' and the search runs instead.
            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Return Then
                e.KeyChar = Chr(0)
                Search()
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    Private Sub txtSearch_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.Leave
        Try
            txtSearch.BackColor = Tab_Off
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every detail label; for APLL codes or robincons mode the part label keeps its "Part
    ''' Number = " prefix.
    ''' </summary>
    Private Sub ClearLabels()
        Try

            lblBrand.Text = String.Empty
            lblContents.Text = String.Empty
            lblNote1.Text = String.Empty
            lblNote2.Text = String.Empty
            lblIndicator.Text = String.Empty
            txtInfo.Text = String.Empty
            lblECPnumber.Text = String.Empty
            lblSupp.Text = String.Empty

            If Strings.Left(SYBEMEXCode, 4) = "APLL" Or File.Exists(Path & "robincons.txt") Then
                lblECPnumber1.Text = "Part Number = "
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills ApartGrd from ACLink.APGetPrices for one part or code. The grid is cleared, the two
    ''' customer names are fetched and used as captions, then the reply string APrd is split into
    ''' "^" records and each "~" piece goes to a set column, with columns 8 and 4 derived.
    ''' </summary>
    Private Sub GetData(ByVal CatPart As String)
        Try
            Dim LocLine As Integer
            Dim Fgfo As Integer
            Dim AccVal As String
            Dim AolVal As String
            Dim APrd As String
            Dim AcnF As String
            Dim APriceT As Integer

            ' Without ApartLink nothing is touched, so the grid keeps its previous rows.
            If ApartLink = False Then Exit Sub
            AccVal = String.Empty
            APrd = String.Empty
            ApartGrd.Clear()
            ApartGrd.ReDim(0, -1, 0, 15)
            UpdateTdbGrid(tdbAPartInfo, ApartGrd)

            PopAPCust()
            ' Each "/" in a customer name starts a new caption line, so "North/Main" shows as
            ' "North" over "/Main".
            tdbAPartInfo.Cols(5).Caption = Replace(Cust1, "/", vbCrLf & "/")
            tdbAPartInfo.Cols(6).Caption = Replace(Cust2, "/", vbCrLf & "/")

            ' APrd, empty before the call, is read afterwards as the reply; AccVal is passed
            ' empty.
            ACLink.APGetPrices(CatPart, AccVal, Cust1, Cust2, APrd)


            If Trim(APrd) <> "" Then

                ' TrimField is relied on to take the next "^" record off the front of APrd, since
                ' the loop only ends when APrd becomes empty.
                Do While APrd <> ""
                    APriceT = 0
                    AolVal = TrimField(APrd, "^")
                    ApartGrd.AppendRows()
                    LocLine = ApartGrd.UpperBound(1)

                    ' Record pieces do not map in order: piece 1 goes to column 0, 2 to 1, 3 to 5,
                    ' 4 to 6, 5 to 3, 6 to 7, 7 to 11, 8 to 8, 13 to 9 and 14 to 10.
                    ApartGrd(LocLine, 0) = field(AolVal, "~", 1)
                    ApartGrd(LocLine, 1) = field(AolVal, "~", 2)
                    ApartGrd(LocLine, 5) = field(AolVal, "~", 3)
                    ApartGrd(LocLine, 6) = field(AolVal, "~", 4)
                    ApartGrd(LocLine, 3) = field(AolVal, "~", 5)
                    ApartGrd(LocLine, 7) = field(AolVal, "~", 6)
                    ' A blank piece 8 is stored as "0" so column 8 always holds text that Val can
                    ' read.
                    If field(AolVal, "~", 8) = "" Then
                        ApartGrd(LocLine, 8) = "0"
                    Else
                        ApartGrd(LocLine, 8) = field(AolVal, "~", 8)
                    End If

                    ApartGrd(LocLine, 11) = field(AolVal, "~", 7)
                    ApartGrd(LocLine, 9) = field(AolVal, "~", 13)
                    ApartGrd(LocLine, 10) = field(AolVal, "~", 14)

                    ' Sums the amount in every "(T)" section after the first: the text after the
                    ' first "!" and before the next "@", so "x!5@y" gives 5. Zero or non-numeric
                    ' amounts add nothing; the "(TO)" loop does the same for "(TO)" sections.
                    For Fgfo = 2 To field_max(AolVal, "(T)") + 1
                        AcnF = field(AolVal, "(T)", Fgfo)
                        AcnF = field(AcnF, "!", 2)
                        AcnF = field(AcnF, "@", 1)
                        ' APriceT is an Integer, so each Val sum is rounded on assignment: 2.5
                        ' becomes 2 and 3.5 becomes 4 under banker's rounding.
                        If Val(AcnF) > 0 Then APriceT = APriceT + Val(AcnF)
                    Next Fgfo
                    For Fgfo = 2 To field_max(AolVal, "(TO)") + 1
                        AcnF = field(AolVal, "(TO)", Fgfo)
                        AcnF = field(AcnF, "!", 2)
                        AcnF = field(AcnF, "@", 1)
                        If Val(AcnF) > 0 Then APriceT = APriceT + Val(AcnF)
                    Next Fgfo
                    ' Column 4 shows the combined total of both section types.
                    ApartGrd(LocLine, 4) = CStr(APriceT)

                Loop
            End If
            UpdateTdbGrid(tdbAPartInfo, ApartGrd)
            tdbAPartInfo.Refresh()

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the list for the level named by Wh: "Subgroup", "Prodline", "Products" or "parts".
    ''' Robincons mode filters one full download held in GTCons, GTBL mode uses GTCons and
    ''' GTConsLIST with a daily file cache, and every other code runs one web query per level.
    ''' Callers must clear the target lists first where needed, since most paths only add items.
    ''' </summary>
    Public Sub GetCons(ByVal Wh As String)
        Dim CcOpt As Integer
        Dim CxoptIt As Integer
        Dim XmlCodes As System.Xml.XmlNodeList
        Dim XmlDoc As System.Xml.XmlDocument
        Dim TextFile As StreamWriter = Nothing
        Dim TextRead As StreamReader = Nothing
        Try
            Dim MChk As Boolean
            Dim FMessage As String = String.Empty
            Dim SGLInt As Integer

            ' In robincons mode GTCons rows hold column 16 as subgroup, 10 as product line, 1 as
            ' product, 3 as text, 11 as part number and 13 as image address.
            If File.Exists(Path & "robincons.txt") Then
                WebBrowser1.Navigate("about:blank")
                txtInfo.Text = String.Empty
                Dim PartDesc As String = String.Empty
                ' Product lines come from rows whose column 16 matches the chosen subgroup; InList
                ' stops duplicates, so each line is listed once in first-seen order.
                If Wh = "Prodline" AndAlso GTCons.UpperBound(1) >= 0 Then
                    lstProdLine.Items.Clear()
                    lstProd.Items.Clear()
                    For SGLInt = 0 To GTCons.UpperBound(1)
                        If GTCons(SGLInt, 16) = Me.lstSubGroup.Text Then
                            If InList(lstProdLine, GTCons(SGLInt, 10)) = False Then lstProdLine.Items.Add(GTCons(SGLInt, 10))
                        End If
                    Next SGLInt
                    Exit Sub
                End If
                ' When GTCons has no rows this level falls through to the reload below, which
                ' refills GTCons but adds nothing to lstProd.
                If Wh = "Products" Then
                    lstProd.Items.Clear()
                    If GTCons.UpperBound(1) >= 0 Then
                        For SGLInt = 0 To GTCons.UpperBound(1)
                            If GTCons(SGLInt, 16) = Me.lstSubGroup.Text Then
                                If GTCons(SGLInt, 10) = Me.lstProdLine.Text Then
                                    If InList(lstProd, GTCons(SGLInt, 1)) = False Then lstProd.Items.Add(GTCons(SGLInt, 1))
                                End If
                            End If
                        Next SGLInt
                        Exit Sub
                    End If
                End If
                ' Only the first row matching subgroup, product line and product is shown, because
                ' of Exit For.
                If Wh = "parts" Then
                    '- Needs to show the details on the screen, should have been saved in the subgroup call
                    For SGLInt = 0 To GTCons.UpperBound(1)
                        If GTCons(SGLInt, 16) = Me.lstSubGroup.Text Then
                            If GTCons(SGLInt, 10) = Me.lstProdLine.Text Then
                                If GTCons(SGLInt, 1) = Me.lstProd.Text Then
                                    txtInfo.Text = GTCons(SGLInt, 3)

                                    lblECPnumber.Text = GTCons(SGLInt, 11)

                                    lblECPnumber.Visible = True
                                    lblECPnumber.Top = TwipIt(8600)
                                    lblECPnumber1.Top = lblECPnumber.Top + 3

                                    ' The image page is written per machine (PCname) and disables
                                    ' the right-click menu.
                                    TextFile = OpenWriter(Path & "constmp" & PCname & ".html", False)
                                    TextFile.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & "  " & ">")
                                    TextFile.WriteLine("<center>")
                                    TextFile.WriteLine("    <img src=" & Chr(34) & System.Net.WebUtility.HtmlEncode(GTCons(SGLInt, 13)) & Chr(34) & Chr(34) & Chr(34) & "Width = 100% Height = 100%" & ">" & "</font></tr></td>")
                                    TextFile.WriteLine("</center>")
                                    TextFile.WriteLine("</body>")
                                    CloseWriter(TextFile, True)

                                    WebBrowser1.Navigate(Path & "constmp" & PCname & ".html")
                                    Exit For
                                End If
                            End If
                        End If
                    Next SGLInt
                    Exit Sub
                End If

                ' Reached for "Subgroup", and for "Products" or "Prodline" when GTCons is empty:
                ' the whole set is downloaded again.
                lblPrt.Text = String.Empty

                MChk = False
                ' MChk here follows the same daily test as the gtc.dl check below.
                If File.Exists(Path & "nc.dl") Then
                    Dim DayDat As String
                    DayDat = Format(FileDateTime(Path & "nc.dl"), "dd/MM/yyyy", True)
                    Dim Daydate = CDate(DayDat)
                    If CDate(Daydate.AddDays(1)) > CDate(Format(Now, "dd/MM/yyyy", True)) Then
                        MChk = True
                    Else
                        MChk = False
                    End If
                End If

                ' GTCons is reset to 18 empty columns before the download, so the rows below
                ' replace rather than extend what was there.
                GTCons.Clear()
                GTCons.ReDim(0, -1, 0, 17)
                XmlUrl = "https://ac2.example/acweb/acweb.asmx/" & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & _
                    "&Sg=0&Mfg=0&modl=0&Supp=&V=903&Lim=0"

                XmlDoc = New System.Xml.XmlDocument
                GetRemoteXML(XmlUrl, XmlDoc, FMessage, 0)
                If FMessage <> String.Empty Then VRMErr = "Parse error = " & FMessage

                XmlCodes = XmlDoc.GetElementsByTagName("AC")
                '- The array variables are a bit strange

                If Wh = "Subgroup" Then
                    CxoptIt = -1
                    For CcOpt = 0 To XmlCodes.Count - 1
                        ' Records whose first piece reads "MACCESS CODE" are skipped and take no
                        ' row, so row numbers only count kept records.
                        If UCase(field(XmlCodes.Item(CcOpt).InnerText, "^", 1)) <> "MACCESS CODE" Then ' need to strip out MACCESS due to bi specific code
                            CxoptIt = CxoptIt + 1
                            ' The array grows one row per kept record; CxoptIt is always the index
                            ' of the last row.
                            GTCons.ReDim(0, CxoptIt, 0, 17)
                            GTCons(CxoptIt, 0) = field(XmlCodes.Item(CcOpt).InnerText, "^", 1)
                            GTCons(CxoptIt, 1) = field(XmlCodes.Item(CcOpt).InnerText, "^", 2)
                            GTCons(CxoptIt, 2) = field(XmlCodes.Item(CcOpt).InnerText, "^", 3)
                            GTCons(CxoptIt, 3) = field(XmlCodes.Item(CcOpt).InnerText, "^", 4)
                            GTCons(CxoptIt, 4) = field(XmlCodes.Item(CcOpt).InnerText, "^", 5)
                            GTCons(CxoptIt, 5) = field(XmlCodes.Item(CcOpt).InnerText, "^", 6)
                            GTCons(CxoptIt, 6) = field(XmlCodes.Item(CcOpt).InnerText, "^", 7)
                            GTCons(CxoptIt, 7) = field(XmlCodes.Item(CcOpt).InnerText, "^", 8)
                            GTCons(CxoptIt, 8) = field(XmlCodes.Item(CcOpt).InnerText, "^", 9)
                            GTCons(CxoptIt, 9) = field(XmlCodes.Item(CcOpt).InnerText, "^", 10)
                            GTCons(CxoptIt, 10) = field(XmlCodes.Item(CcOpt).InnerText, "^", 11)
                            GTCons(CxoptIt, 11) = field(XmlCodes.Item(CcOpt).InnerText, "^", 12)
                            GTCons(CxoptIt, 12) = field(XmlCodes.Item(CcOpt).InnerText, "^", 13)
                            GTCons(CxoptIt, 13) = field(XmlCodes.Item(CcOpt).InnerText, "^", 14)
                            GTCons(CxoptIt, 14) = field(XmlCodes.Item(CcOpt).InnerText, "^", 15)
                            GTCons(CxoptIt, 15) = field(XmlCodes.Item(CcOpt).InnerText, "^", 16)
                            GTCons(CxoptIt, 16) = field(XmlCodes.Item(CcOpt).InnerText, "^", 17)
                            GTCons(CxoptIt, 17) = field(XmlCodes.Item(CcOpt).InnerText, "^", 18)


                        End If
                    Next CcOpt
                    XmlCodes = Nothing

                    ' Only subgroups with a non-blank product in column 1 are listed, the named
                    ' template group is left out, and InList stops duplicates.
                    For SGLInt = 0 To GTCons.UpperBound(1)
                        If InList(lstSubGroup, GTCons(SGLInt, 16)) = False Then
                            If Trim$(GTCons(SGLInt, 1)) <> String.Empty And Trim$(GTCons(SGLInt, 16)) <> "Testing template gtc" Then
                                lstSubGroup.Items.Add(GTCons(SGLInt, 16))
                            End If
                        End If
                    Next SGLInt
                End If
                Exit Sub
            End If


            lblPrt.Text = String.Empty

            MChk = False
            ' MChk is True only when gtc.dl was written today: a file from today gives today + 1,
            ' which is later than today, while one from yesterday gives today, which is not later.
            If File.Exists(Path & "gtc.dl") Then
                Dim DayDat As String
                DayDat = Format(FileDateTime(Path & "gtc.dl"), "dd/MM/yyyy", True)
                Dim Daydate = CDate(DayDat)
                If CDate(Daydate.AddDays(1)) > CDate(Format(Now, "dd/MM/yyyy", True)) Then
                    MChk = True
                Else
                    MChk = False
                End If
            End If


            If SYBEMEXCode = "GTBL" Then
                If Strings.Left(SYBEMEXCode, 4) = "GTBL" Then
                    ' The cache is only read when it is from today and GTCons is empty; otherwise
                    ' GTCons is kept or, when the cache is stale, refetched below.
                    If MChk = True And GTCons.UpperBound(1) < 0 Then

                        CxoptIt = -1
                        ' GT Construction codes
                        TextRead = OpenReader(Path & "gtc.dl")

                        Do While TextRead.EndOfStream = False
                            FMessage = TextRead.ReadLine
                            CxoptIt = CxoptIt + 1

                            ' ReDim grows the array to CxoptIt + 1 rows, here with 6 columns
                            ' rather than the 18 Load set.
                            GTCons.ReDim(0, CxoptIt, 0, 5)

                            GTCons(CxoptIt, 0) = field(FMessage, "^", 1)
                            GTCons(CxoptIt, 1) = field(FMessage, "^", 2)
                            GTCons(CxoptIt, 2) = field(FMessage, "^", 3)
                            GTCons(CxoptIt, 3) = field(FMessage, "^", 4)
                            GTCons(CxoptIt, 4) = field(FMessage, "^", 5)
                            GTCons(CxoptIt, 5) = field(FMessage, "^", 6)

                        Loop

                        CloseReader(TextRead, True)
                        CxoptIt = -1
                        ' gtcl.dl is read the same way into GTConsLIST, ten columns (0 to 9) per
                        ' line.
                        TextRead = OpenReader(Path & "gtcl.dl")
                        Do While TextRead.EndOfStream = False
                            CxoptIt = CxoptIt + 1
                            FMessage = TextRead.ReadLine


                            GTConsLIST.ReDim(0, CxoptIt, 0, 9)

                            GTConsLIST(CxoptIt, 0) = field(FMessage, "^", 1)
                            GTConsLIST(CxoptIt, 1) = field(FMessage, "^", 2)
                            GTConsLIST(CxoptIt, 2) = field(FMessage, "^", 3)
                            GTConsLIST(CxoptIt, 3) = field(FMessage, "^", 4)
                            GTConsLIST(CxoptIt, 4) = field(FMessage, "^", 5)
                            GTConsLIST(CxoptIt, 5) = field(FMessage, "^", 6)
                            GTConsLIST(CxoptIt, 6) = field(FMessage, "^", 7)
                            GTConsLIST(CxoptIt, 7) = field(FMessage, "^", 8)
                            GTConsLIST(CxoptIt, 8) = field(FMessage, "^", 9)
                            GTConsLIST(CxoptIt, 9) = field(FMessage, "^", 10)

                        Loop

                        CloseReader(TextRead, True)

                    ElseIf Wh = "Subgroup" Then
                        If MChk = False Then
                            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                                "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & _
                                SYBEMEXCode & "&V=95"
                        End If

                    End If
                End If

                If MChk = False Then
                    FMessage = String.Empty
                    XmlDoc = New System.Xml.XmlDocument
                    GetRemoteXML(XmlUrl, XmlDoc, FMessage, 0)
                    If FMessage <> String.Empty Then VRMErr = "Parse error = " & FMessage

                    ' AC1 records replace GTCons only for the Subgroup level, while AC2 records
                    ' always replace GTConsLIST.
                    XmlCodes = XmlDoc.GetElementsByTagName("AC1")
                    If Wh = "Subgroup" Then
                        CxoptIt = -1
                        For CcOpt = 0 To XmlCodes.Count - 1
                            CxoptIt = CxoptIt + 1
                            GTCons.ReDim(0, CxoptIt, 0, 5)
                            GTCons(CxoptIt, 0) = field(XmlCodes.Item(CcOpt).InnerText, "^", 1)
                            GTCons(CxoptIt, 1) = field(XmlCodes.Item(CcOpt).InnerText, "^", 2)
                            GTCons(CxoptIt, 2) = field(XmlCodes.Item(CcOpt).InnerText, "^", 3)
                            GTCons(CxoptIt, 3) = field(XmlCodes.Item(CcOpt).InnerText, "^", 4)
                            GTCons(CxoptIt, 4) = field(XmlCodes.Item(CcOpt).InnerText, "^", 5)
                            GTCons(CxoptIt, 5) = field(XmlCodes.Item(CcOpt).InnerText, "^", 6)
                        Next CcOpt
                    End If

                    XmlCodes = XmlDoc.GetElementsByTagName("AC2")
                    CxoptIt = -1
                    ' GT construction codes here

                    For CcOpt = 0 To XmlCodes.Count - 1
                        CxoptIt = CxoptIt + 1
                        GTConsLIST.ReDim(0, CxoptIt, 0, 9)
                        GTConsLIST(CxoptIt, 0) = field(XmlCodes.Item(CcOpt).InnerText, "^", 1)
                        GTConsLIST(CxoptIt, 1) = field(XmlCodes.Item(CcOpt).InnerText, "^", 2)
                        GTConsLIST(CxoptIt, 2) = field(XmlCodes.Item(CcOpt).InnerText, "^", 3)
                        GTConsLIST(CxoptIt, 3) = field(XmlCodes.Item(CcOpt).InnerText, "^", 4)
                        GTConsLIST(CxoptIt, 4) = field(XmlCodes.Item(CcOpt).InnerText, "^", 5)
                        GTConsLIST(CxoptIt, 5) = field(XmlCodes.Item(CcOpt).InnerText, "^", 6)
                        GTConsLIST(CxoptIt, 6) = field(XmlCodes.Item(CcOpt).InnerText, "^", 7)
                        GTConsLIST(CxoptIt, 7) = field(XmlCodes.Item(CcOpt).InnerText, "^", 8)
                        GTConsLIST(CxoptIt, 8) = field(XmlCodes.Item(CcOpt).InnerText, "^", 9)
                        GTConsLIST(CxoptIt, 9) = field(XmlCodes.Item(CcOpt).InnerText, "^", 10)

                    Next CcOpt
                    XmlDoc = Nothing
                    XmlCodes = Nothing
                Else
                    ' Cache-fresh path only: product lines are the column 3 values of rows whose
                    ' column 1 equals the selected subgroup.
                    If Wh = "Prodline" Then
                        For SGLInt = 0 To GTCons.UpperBound(1)
                            If GTCons(SGLInt, 1) = lstSubGroup.Items.Item(lstSubGroup.SelectedIndex) Then
                                If InList(lstProdLine, GTCons(SGLInt, 3)) = False Then lstProdLine.Items.Add(GTCons(SGLInt, 3))
                            End If
                        Next SGLInt
                    End If
                    If Wh = "Products" Then
                        Dim Lstprd As String
                        Dim PartSub As Integer
                        Lstprd = String.Empty
                        Dim zxf As String
                        PartSub = -1
                        ' Find(start, column, value) gives the next matching row or -1; the bound
                        ' check ends the walk rather than starting a search past the last row.
                        PartSub = GTCons.Find(0, 3, lstProdLine.Items.Item(lstProdLine.SelectedIndex))
                        Do While PartSub >= 0
                            ' Lstprd keeps column 2 of the last matching row, and that value alone
                            ' picks the consumables below.
                            Lstprd = GTCons(PartSub, 2) ' This is the dm5 element set in gh5 call

                            If InList(lstProd, GTCons(PartSub, 5)) = False Then lstProd.Items.Add(GTCons(PartSub, 5))
                            If PartSub + 1 <= GTCons.UpperBound(1) Then
                                PartSub = GTCons.Find(PartSub + 1, 3, lstProdLine.Items.Item(lstProdLine.SelectedIndex))
                            Else
                                PartSub = -1
                            End If

                        Loop

                        'Now we need the sub group

                        For SGLInt = 0 To GTConsLIST.UpperBound(1)
                            ' A GTConsLIST row belongs to the product line when the first three
                            ' characters of its column 0 equal Lstprd.
                            zxf = Strings.Left(GTConsLIST(SGLInt, 0), 3)
                            If zxf = Lstprd Then
                                ' The list text is column 2, 100 spaces, "^" and column 0;
                                ' lstCons_SelectedIndexChanged reads back the part before "^".
                                If InList(lstCons, GTConsLIST(SGLInt, 2) & Space(100) & "^" & GTConsLIST(SGLInt, 0), False) = False Then lstCons.Items.Add(GTConsLIST(SGLInt, 2) & Space(100) & "^" & GTConsLIST(SGLInt, 0))
                            End If

                        Next SGLInt

                    End If

                End If

                ' Subgroups are the distinct column 1 values, listed whether GTCons came from the
                ' cache or the download.
                If Wh = "Subgroup" Then
                    For SGLInt = 0 To GTCons.UpperBound(1)
                        If InList(lstSubGroup, GTCons(SGLInt, 1)) = False Then lstSubGroup.Items.Add(GTCons(SGLInt, 1))
                    Next SGLInt
                End If

                If Wh = "parts" Then
                    Dim partInt As Integer
                    lstCons.Items.Clear()
                    Dim ConsType As String

                    ConsType = String.Empty
                    partInt = -1
                    ' The product's column 5 row gives its type in column 4, and every GTConsLIST
                    ' row whose column 0 equals that type is listed; a blank type lists nothing.
                    partInt = GTCons.Find(0, 5, lstProd.Items.Item(lstProd.SelectedIndex))
                    If partInt >= 0 Then
                        ConsType = GTCons(partInt, 4)
                    End If

                    If Trim$(ConsType) <> String.Empty Then
                        partInt = -1
                        partInt = GTConsLIST.Find(0, 0, ConsType)
                        If partInt >= 0 Then
                            Do While partInt >= 0
                                lstCons.Items.Add(GTConsLIST(partInt, 2) & Space(100) & "^" & GTConsLIST(partInt, 0))
                                If partInt + 1 <= GTConsLIST.UpperBound(1) Then
                                    partInt = GTConsLIST.Find(partInt + 1, 0, ConsType)
                                Else
                                    partInt = -1
                                End If
                            Loop

                        End If
                    End If

                End If


                ' After any download the two arrays are written back; this gives the files today's
                ' date, so later calls the same day read the cache instead of fetching again.
                If MChk = False Then
                    TextFile = OpenWriter(Path & "gtc.dl", False)

                    For SGLInt = 0 To GTCons.UpperBound(1)
                        TextFile.WriteLine(GTCons(SGLInt, 0) & "^" & GTCons(SGLInt, 1) & "^" & GTCons(SGLInt, 2) & "^" & GTCons(SGLInt, 3) & "^" & GTCons(SGLInt, 4) & "^" & GTCons(SGLInt, 5))
                    Next SGLInt
                    CloseWriter(TextFile, True)

                    ' GT CONS
                    TextFile = OpenWriter(Path & "gtcl.dl", False)

                    For SGLInt = 0 To GTConsLIST.UpperBound(1)
                        TextFile.WriteLine(GTConsLIST(SGLInt, 0) & "^" & GTConsLIST(SGLInt, 1) & "^" & GTConsLIST(SGLInt, 2) & "^" & GTConsLIST(SGLInt, 3) & "^" & GTConsLIST(SGLInt, 4) & "^" & GTConsLIST(SGLInt, 5) & "^" & GTConsLIST(SGLInt, 6) & "^" & GTConsLIST(SGLInt, 7) & "^" & GTConsLIST(SGLInt, 8) & "^" & GTConsLIST(SGLInt, 9))
                    Next SGLInt
                    CloseWriter(TextFile, True)
                End If

                Exit Sub
            End If

            ' Each level builds its query from the mode: APLL codes, EPS or ECPL, and all others
            ' send different selection text and a different V value. Codes outside every case
            ' leave XmlUrl as it was.
            If Wh = "Subgroup" Then
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                    "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & _
                    SYBEMEXCode & "&V=95"
            End If
            If Wh = "Prodline" Then
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                             "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & _
                            (lstSubGroup.Text) & "&V=137"
                End If
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                            "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & _
                           (lstSubGroup.Text) & "&V=96"
                End If
                If Strings.Left(SYBEMEXCode, 4) <> "APLL" And SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" And SYBEMEXCode <> "GTBL" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                    "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & _
                    SYBEMEXCode & "^" & lstSubGroup.Text & "&V=185"
                End If
            End If

            If Wh = "Products" Then
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                   "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & _
                  (lstSubGroup.Text) & "^" & Replace(Replace(lstProdLine.Text, " ", "%20"), "&", "%26") & "&V=97"
                End If
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                   "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & _
                  (lstSubGroup.Text) & "^" & Replace(Replace(lstProdLine.Text, " ", "%20"), "&", "%26") & "&V=138"
                End If
                If Strings.Left(SYBEMEXCode, 4) <> "APLL" And SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                   "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & _
                  SYBEMEXCode & "^" & lstSubGroup.Text & "^" & Replace(Replace(lstProdLine.Text, " ", "%20"), "&", "%26") & "&V=186"
                End If
            End If

            FMessage = String.Empty
            XmlDoc = New System.Xml.XmlDocument
            GetRemoteXML(XmlUrl, XmlDoc, FMessage, 0)
            If FMessage <> String.Empty Then VRMErr = "Parse error = " & FMessage

            XmlCodes = XmlDoc.GetElementsByTagName("AC")

            ' Each AC element is one item; blank subgroups and products are skipped, product lines
            ' are not.
            If Wh = "Subgroup" Then
                For CcOpt = 0 To XmlCodes.Count - 1
                    If Trim$(XmlCodes.Item(CcOpt).InnerText) <> String.Empty Then lstSubGroup.Items.Add(XmlCodes.Item(CcOpt).InnerText)
                Next CcOpt
            End If

            If Wh = "Prodline" Then
                For CcOpt = 0 To XmlCodes.Count - 1
                    lstProdLine.Items.Add(XmlCodes.Item(CcOpt).InnerText)
                Next CcOpt
            End If

            If Wh = "Products" Then
                For CcOpt = 0 To XmlCodes.Count - 1
                    ' A record "P1^Name^S^Info" becomes "Name", 100 spaces, then "^P1^S^Info", so
                    ' lstProd_SelectedIndexChanged finds part number P1 as piece 2 and supplier S
                    ' as piece 3.
                    If Trim$(XmlCodes.Item(CcOpt).InnerText) <> String.Empty Then lstProd.Items.Add(field(XmlCodes.Item(CcOpt).InnerText, "^", 2) & Space(100) & "^" & Trim$(field(XmlCodes.Item(CcOpt).InnerText, "^", 1)) & "^" & Trim$(field(XmlCodes.Item(CcOpt).InnerText, "^", 3)) & "^" & Trim$(field(XmlCodes.Item(CcOpt).InnerText, "^", 4)))
                Next CcOpt
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        Finally
            ' Closes any reader or writer left open when an error stopped one of the cache or page
            ' writes.
            CloseReader(TextRead, False)
            CloseWriter(TextFile, False)
            XmlDoc = Nothing
            XmlCodes = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Looks up image names for every part in ApartGrd in one query. Each row is first set to the
    ''' "awaiting_image.jpg" placeholder, so parts missing from the reply keep it and are not looked
    ''' up again by tdbAPartInfo_PostEvent.
    ''' </summary>
    Public Sub GetEcpImage()
        Dim XmlDoc As System.Xml.XmlDocument
        Dim XmlCodes As System.Xml.XmlNodeList
        Try

            Dim XmlMess As String
            Dim APartC As Integer
            Dim APartPos As Integer
            Dim EcpQuery As String

            XmlMess = String.Empty
            EcpQuery = String.Empty
            If ApartGrd.UpperBound(1) >= 0 Then

                For APartC = 0 To ApartGrd.UpperBound(1)
                    EcpQuery = EcpQuery & ApartGrd(APartC, 0) & ","
                    ApartGrd(APartC, 14) = "awaiting_image.jpg"
                Next APartC

            Else
                ' With no rows there is nothing to ask for.
                Exit Sub
            End If


            If EcpQuery.Trim <> String.Empty Then

                ' Drops the trailing comma, so rows "A" and "B" give "A,B".
                EcpQuery = Strings.Left(EcpQuery, Len(EcpQuery) - 1)
                '- So we strip off the , at the end or for the one part version just ignore as it will be okay anyway

                XmlUrl = MainUrl & "CWREP?UserName=" & UserName & _
                    "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & _
                    "&Sg=0&Mfg=0&modl=0&Supp=" & EcpQuery & "&V=7&Lim=0"

                XmlDoc = New System.Xml.XmlDocument
                GetRemoteXML(XmlUrl, XmlDoc, XmlMess, 0)
                If XmlMess <> String.Empty Then VRMErr = "Parse error = " & XmlMess

                EcpQuery = String.Empty
                ' ChildNodes.Item(1) is the document's second top-level node; the reply is only
                ' read when that node has children.
                If XmlDoc.ChildNodes.Item(1).ChildNodes.Count <> 0 Then

                    XmlCodes = XmlDoc.GetElementsByTagName("AC")

                    For APartC = 0 To XmlCodes.Count - 1
                        APartPos = -1
                        ' Each reply record is "part^image"; Find matches column 0 from row 0, so
                        ' only the first row with a repeated part number gets the name.
                        APartPos = ApartGrd.Find(0, 0, field(XmlCodes.Item(APartC).InnerText, "^", 1))
                        If APartPos >= 0 Then
                            ApartGrd(APartPos, 14) = field(XmlCodes.Item(APartC).InnerText, "^", 2)
                        End If
                    Next APartC
                End If

            End If
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        Finally
            XmlCodes = Nothing
            XmlDoc = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' For EPS or ECPL only: sends a one-part enquiry through ADP and appends one ApartGrd row per
    ''' returned PART, then sorts and shows the grid. Rows are appended, so callers clear ApartGrd
    ''' first, as lstProd_SelectedIndexChanged does.
    ''' </summary>
    Public Sub GetPriceECP()
        Dim XmlCode As System.Xml.XmlNodeList
        Try

            Dim APartC As Integer
            Dim APartPos As Integer
            Dim XmlMess As String

            XmlMess = String.Empty
            ' The wait cursor is put back to the default in Finally, on success or error.
            Me.Cursor = Cursors.WaitCursor

            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                lblECPCust.Text = String.Empty

                rc = ADP("<ENQUIRY><SYSID>" & ECPSysID & "</SYSID>" & _
                     "<PWD>" & ECPpwd & "</PWD>" & _
                     "<PCID>" & PCname & _
                     "</PCID><PART>" & lblECPnumber.Text & "</PART></ENQUIRY>", 1)
                ' rc = 0 is taken as success; the reply is then read from ADPResp into the shared
                ' KObjXml.
                If rc = 0 Then

                    KObjXml = New System.Xml.XmlDocument
                    GetRemoteXML(ADPResp, KObjXml, XmlMess, 0)
                    ' The customer label is filled only when an ENQRESP element is present, from
                    ' the first ACC and CUST elements.
                    If KObjXml.GetElementsByTagName("ENQRESP").Count <> 0 Then
                        lblECPCust.Text = KObjXml.GetElementsByTagName("ACC").Item(0).InnerText & " - " & KObjXml.GetElementsByTagName("CUST").Item(0).InnerText

                        XmlCode = KObjXml.GetElementsByTagName("PART")
                        For APartC = 0 To XmlCode.Count - 1
                            ApartGrd.AppendRows()
                            APartPos = ApartGrd.UpperBound(1)

                            ApartGrd(APartPos, 0) = field(XmlCode.Item(APartC).InnerText, "|", 1) ' Part Number
                            ' Every returned part starts with a quantity of "1" in column 1, so
                            ' cmdInclude_Click does not skip it as a "0" row.
                            ApartGrd(APartPos, 1) = "1"                                           ''Quantity

                            ApartGrd(APartPos, 2) = field(XmlCode.Item(APartC).InnerText, "|", 2) 'Description
                            ApartGrd(APartPos, 3) = field(XmlCode.Item(APartC).InnerText, "|", 18) 'Description

                            ApartGrd(APartPos, 5) = field(XmlCode.Item(APartC).InnerText, "|", 15) ' Cust 1 Stock
                            ApartGrd(APartPos, 6) = field(XmlCode.Item(APartC).InnerText, "|", 16) ' Cust 2 Stock
                            ApartGrd(APartPos, 7) = field(XmlCode.Item(APartC).InnerText, "|", 17) ' On Order Stock
                            ApartGrd(APartPos, 8) = field(XmlCode.Item(APartC).InnerText, "|", 3) ' Retail 

                            ApartGrd(APartPos, 11) = field(XmlCode.Item(APartC).InnerText, "|", 10) ' Surcharged Trade

                            ApartGrd(APartPos, 9) = field(XmlCode.Item(APartC).InnerText, "|", 4) ' Trade Price
                            ApartGrd(APartPos, 10) = field(XmlCode.Item(APartC).InnerText, "|", 13) ' Column 13 
                            ApartGrd(APartPos, 4) = field(XmlCode.Item(APartC).InnerText, "|", 14) 'Back Order

                            ApartGrd(APartPos, 12) = field(XmlCode.Item(APartC).InnerText, "|", 11) ' Surcharged Trade
                            ' An empty image name makes tdbAPartInfo_PostEvent call GetEcpImage
                            ' the first time a row is shown.
                            ApartGrd(APartPos, 14) = String.Empty

                        Next APartC


                    End If
                End If
                ' Sorted as text on part number before display, so "A10" comes before "A9"; the
                ' first row is then selected.
                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                tdbAPartInfo.Refresh()
                SetRow(tdbAPartInfo, 0, False, False)
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' APLL codes only: sends the search box text as a query and fills lstSg. Each item is "p4 +
    ''' 100 spaces + ^p1^p2~p3^^p6" from the record's "^" pieces, the layout cmdOK_Click takes
    ''' apart, and InList stops the same item appearing twice.
    ''' </summary>
    Public Sub Search()
        Dim XmlDoc As System.Xml.XmlDocument
        Dim XmlCodes As System.Xml.XmlNodeList
        Try

            Dim XmlMess As String
            Dim Partc As Integer
            XmlMess = String.Empty

            If Strings.Left(SYBEMEXCode, 4) <> "APLL" Then Exit Sub
            frmGrpS.Visible = True
            lstSg.Items.Clear()

            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & _
                "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & Replace(Replace(txtSearch.Text, " ", "%20"), "&", "%26") & "&V=139"

            XmlDoc = New System.Xml.XmlDocument
            GetRemoteXML(XmlUrl, XmlDoc, XmlMess, 0)
            If XmlMess <> String.Empty Then VRMErr = "Parse error = " & XmlMess

            ' Results are read only when the reply's second top-level node has children; any parse
            ' message is then also shown to the user.
            If XmlDoc.ChildNodes.Item(1).ChildNodes.Count <> 0 Then
                '' quick check to see if the parse error is
                If XmlMess <> String.Empty Then
                    MsgBox(XmlMess, MsgBoxStyle.Exclamation)
                End If

                XmlCodes = XmlDoc.GetElementsByTagName("AC")

                For Partc = 0 To XmlCodes.Count - 1
                    If InList(lstSg, Trim$(field(XmlCodes(Partc).InnerText, "^", 4)) & Space(100) & "^" & Trim$(field(XmlCodes(Partc).InnerText, "^", 1)) & "^" & Trim$(field(XmlCodes(Partc).InnerText, "^", 2)) & "~" & Trim$(field(XmlCodes(Partc).InnerText, "^", 3)) & "^^" & Trim$(field(XmlCodes(Partc).InnerText, "^", 6)), False) = False Then
                        lstSg.Items.Add(Trim$(field(XmlCodes(Partc).InnerText, "^", 4)) & Space(100) & "^" & Trim$(field(XmlCodes(Partc).InnerText, "^", 1)) & "^" & Trim$(field(XmlCodes(Partc).InnerText, "^", 2)) & "~" & Trim$(field(XmlCodes(Partc).InnerText, "^", 3)) & "^^" & Trim$(field(XmlCodes(Partc).InnerText, "^", 6)))
                    End If
                Next Partc
            End If
            lstSg.Visible = True
            Exit Sub
        Catch ex As Exception
            ' Search reports through E7000 with True, unlike the other handlers here, and also
            ' shows a message box with the error text.
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", True)
            MsgBox("Consumable search - " & Err.Description & " - " & Err.ToString, MsgBoxStyle.Information, "Search")
        Finally
            XmlCodes = Nothing
            XmlDoc = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lays the form out for the active mode. The blocks run in order and later ones override
    ''' earlier ones: in robincons mode the list heights first set to 8000 end at 6600, and the
    ''' hidden grid is shown again unless the code starts with APLL.
    ''' </summary>
    Private Sub SetScreen()
        Try
            txtInfo.Text = String.Empty
            ' EPS and ECPL show the full price grid with cmdInclude; the captions give each
            ' ApartGrd column's role in this mode.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                tdbAPartInfo.Cols(0).Caption = "Part Nr"
                tdbAPartInfo.Cols(0).Width = TwipIt(1430)
                tdbAPartInfo.Cols(1).Caption = "Qty"
                tdbAPartInfo.Cols(1).Width = TwipIt(600)
                tdbAPartInfo.Cols(2).Caption = "Brand"
                tdbAPartInfo.Cols(2).Width = TwipIt(1520)
                tdbAPartInfo.Cols(3).Caption = "Description"
                tdbAPartInfo.Cols(3).Width = TwipIt(3200)
                tdbAPartInfo.Cols(5).Caption = "W/Stock"
                tdbAPartInfo.Cols(5).Width = TwipIt(910)
                tdbAPartInfo.Cols(6).Caption = "L/Stock"
                tdbAPartInfo.Cols(6).Width = TwipIt(910)
                tdbAPartInfo.Cols(7).Caption = "W/PO"
                tdbAPartInfo.Cols(7).Width = TwipIt(910)
                tdbAPartInfo.Cols(8).Caption = "RRP(ex VAT)"
                tdbAPartInfo.Cols(8).Width = TwipIt(910)
                tdbAPartInfo.Cols(9).Caption = "Net 1"
                tdbAPartInfo.Cols(9).Width = TwipIt(910)
                tdbAPartInfo.Cols(11).Caption = "Sur RRP"
                tdbAPartInfo.Cols(11).Width = TwipIt(910)
                tdbAPartInfo.Cols(10).Caption = "Terms"
                tdbAPartInfo.Cols(10).Width = TwipIt(910)
                tdbAPartInfo.Cols(4).Caption = "B/Stock"
                tdbAPartInfo.Cols(4).Width = TwipIt(910)
                tdbAPartInfo.Cols(12).Caption = "Sur Trade"
                tdbAPartInfo.Cols(12).Width = TwipIt(910)
                tdbAPartInfo.Cols(9).Visible = True
                tdbAPartInfo.Cols(10).Visible = False
                tdbAPartInfo.Cols(4).Visible = True
                tdbAPartInfo.Cols(7).Visible = False
                tdbAPartInfo.Cols(5).Visible = True
                tdbAPartInfo.Cols(12).Visible = True
                tdbAPartInfo.Cols(2).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(3).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(6).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(7).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(8).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(11).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(9).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(10).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(5).TextAlignFixed = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(6).TextAlignFixed = TextAlignEnum.LeftCenter
                cmdInclude.Visible = True
                cmdAPInc.Visible = False
            End If

            ' APLL codes hide the grid and consumables list and show a larger browser and text
            ' box, using cmdAPInc in place of cmdInclude.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                Me.Width = TwipIt(15575)
                tdbAPartInfo.Visible = False

                lblECPnumber1.Visible = False
                lblECPnumber.Visible = False
                lblSupp1.Visible = False
                lblSupp.Visible = False

                cmdInclude.Visible = False
                cmdAPInc.Visible = True
                WebBrowser1.Visible = False
                lstCons.Visible = False

                lstSubGroup.Height = TwipIt(8000)
                lstProdLine.Height = TwipIt(8000)
                lstProd.Height = TwipIt(8000)

                lblECPnumber1.Text = "Part Number = "
                lblECPnumber1.Visible = True
                lblECPnumber1.Top = TwipIt(8600)

                WebBrowser1.Height = TwipIt(5300)
                WebBrowser1.Width = TwipIt(5080)

                WebBrowser1.Top = TwipIt(240)
                WebBrowser1.Left = TwipIt(10250)

                WebBrowser1.Visible = True
                WebBrowser1.BringToFront()

                cmdSearch.Visible = True
                lblBrand.Visible = False
                lblContents.Visible = False
                lblNote1.Visible = False
                lblNote2.Visible = False
                lblIndicator.Visible = False
                txtInfo.Top = TwipIt(6000)
                txtInfo.Visible = True
            End If

            ' UseArnC hides the grid and part labels; tdbAPartInfo_PostEvent then only shows a
            ' fixed image.
            If UseArnC Then
                Me.Width = TwipIt(15575)
                tdbAPartInfo.Visible = False
                lblECPnumber1.Visible = False
                lblECPnumber.Visible = False
                lblSupp1.Visible = False
                lblSupp.Visible = False
            End If

            ' GTBL renames the three list labels, one level per list, and shows columns 4, 9 and
            ' 10.
            If SYBEMEXCode = "GTBL" Then
                tdbAPartInfo.Cols(9).Visible = True
                tdbAPartInfo.Cols(10).Visible = True
                tdbAPartInfo.Cols(4).Visible = True
                lblBrand.Text = String.Empty
                lblContents.Text = String.Empty
                lblNote1.Text = String.Empty
                lblNote2.Text = String.Empty
                lblIndicator.Text = String.Empty
                txtInfo.Text = String.Empty
                lblSubGroup.Text = "Main Group"
                lblProductLine.Text = "Sub Group"
                lblProducts.Text = "Product Line"
                lblECPnumber1.Visible = False
                lblECPnumber.Visible = False
                lblSupp1.Visible = False
                lblSupp.Visible = False
                cmdFull.BringToFront()
            End If

            ' Robincons mode starts from the APLL layout and then widens the product list and
            ' moves it beside the product line list.
            If File.Exists(Path & "robincons.txt") Then
                Me.Width = TwipIt(15575)
                tdbAPartInfo.Visible = False

                lblECPnumber1.Visible = False
                lblECPnumber.Visible = False
                lblSupp1.Visible = False
                lblSupp.Visible = False

                cmdInclude.Visible = False
                cmdAPInc.Visible = True
                WebBrowser1.Visible = False
                lstCons.Visible = False

                lstSubGroup.Height = TwipIt(8000)
                lstProdLine.Height = TwipIt(8000)
                lstProd.Height = TwipIt(8000)

                lblECPnumber1.Text = "Part Number = "
                lblECPnumber1.Visible = True
                lblECPnumber1.Top = TwipIt(8600)

                WebBrowser1.Height = TwipIt(5300)
                WebBrowser1.Width = TwipIt(5080)

                WebBrowser1.Top = TwipIt(240)
                WebBrowser1.Left = TwipIt(10250)

                WebBrowser1.Visible = True
                WebBrowser1.BringToFront()

                cmdSearch.Visible = True
                lblBrand.Visible = False
                lblContents.Visible = False
                lblNote1.Visible = False
                lblNote2.Visible = False
                lblIndicator.Visible = False
                txtInfo.Top = TwipIt(6000)
                txtInfo.Visible = True

                lstProdLine.Width = lstSubGroup.Width
                lstProd.Left = TwipIt(4750)
                lstProd.Top = lstProdLine.Top
                lstProd.Width = TwipIt(5400)
                txtInfo.Width = WebBrowser1.Width - TwipIt(90)
                txtInfo.Top = TwipIt(6060)
                lblProducts.Left = lstProd.Left
                If Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                    tdbAPartInfo.Visible = True
                End If
                lstSubGroup.Height = TwipIt(6600)
                lstProdLine.Height = TwipIt(6600)
                lstProd.Height = TwipIt(6600)
                tdbAPartInfo.Width = TwipIt(10140)

            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the image for the current selection. APLL codes show the product's picture;
    ''' UseArnC stops after a fixed image; EPS and ECPL show the selected grid row's picture,
    ''' fetching image names first when the row has none.
    ''' </summary>
    Private Sub tdbAPartInfo_PostEvent(ByVal MsgId As Integer)
        Dim TextFile As StreamWriter = Nothing
        Try

            Dim APRow As Integer
            Dim APigV As String

            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                WebBrowser1.Navigate("about:blank")
                ' The product's second "^" piece names both the label and the picture file.
                lblPrt.Text = field(lstProd.Items.Item(lstProd.SelectedIndex), "^", 2)

                TextFile = OpenWriter(Path & Pcn & "c.html", False)

                TextFile.WriteLine("<center>")
                TextFile.WriteLine("    <img src=" & Chr(34) & System.Net.WebUtility.HtmlEncode(PicUrl & "page/apcons/" & lblPrt.Text & ".jpg") & Chr(34) & ">")
                TextFile.WriteLine("</center>")
                CloseWriter(TextFile, True)

                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False

                WebBrowser1.Navigate(Path & Pcn & "c.html")

            End If

            If UseArnC Then
                WebBrowser1.Navigate(Path & "mtree.jpg")
                Exit Sub
            End If

            APRow = -1
            ' Stops when no row is selected or the row is beyond ApartGrd, which can happen while
            ' the grid and the array are being refilled.
            APRow = GetRow(tdbAPartInfo)
            If APRow < 0 Then Exit Sub
            If ApartGrd.UpperBound(1) < APRow Then Exit Sub

            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                ' Spaces are taken out of the stored name before the emptiness test; after
                ' GetEcpImage the name is reread without that step.
                APigV = Replace(ApartGrd(APRow, 14), " ", "")
                If Trim$(APigV) = String.Empty Then
                    GetEcpImage()
                    APigV = ApartGrd(APRow, 14)

                End If

                ' The placeholder is loaded from the local Path folder, not from PicUrl, and no
                ' large-image page is written for it.
                If APigV = "awaiting_image.jpg" Then
                    TextFile = OpenWriter(Path & "ecpvc.html", False)

                    TextFile.WriteLine("<center>")
                    ' When ImageProp is 0 the page body turns off the right-click menu; otherwise
                    ' no body tag is written.
                    If ImageProp = 0 Then TextFile.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    TextFile.WriteLine("    <img src=" & Chr(34) & Path & APigV & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & ">" & "</font></tr></td>")
                    TextFile.WriteLine("</center>")
                    If ImageProp = 0 Then TextFile.WriteLine("</body>")
                    CloseWriter(TextFile, True)
                Else
                    TextFile = OpenWriter(Path & "ecpvc.html", False)

                    TextFile.WriteLine("<center>")
                    If ImageProp = 0 Then TextFile.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & " leftmargin=0 topmargin=0 bottommargin=0 rightmargon=0 " & ">")
                    TextFile.WriteLine("    <img src=" & Chr(34) & System.Net.WebUtility.HtmlEncode(PicUrl & "ecp/" & APigV) & Chr(34) & " alt=" & Chr(34) & System.Net.WebUtility.HtmlEncode(CStr(ApartGrd(APRow, 0))) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & ">" & "</font></tr></td>")
                    TextFile.WriteLine("</center>")
                    If ImageProp = 0 Then TextFile.WriteLine("</body>")
                    CloseWriter(TextFile, True)
                    ' A second page with the large image is written alongside, and ImageUsing
                    ' records that large image's relative name.
                    TextFile = OpenWriter(Path & "ecpvlgc.html", False)
                    If ImageProp = 0 Then TextFile.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & "  " & ">")
                    TextFile.WriteLine("<center>")
                    TextFile.WriteLine("    <img src=" & Chr(34) & System.Net.WebUtility.HtmlEncode(PicUrl & "ecp/large/" & APigV) & Chr(34) & " alt=" & Chr(34) & System.Net.WebUtility.HtmlEncode(CStr(ApartGrd(APRow, 0))) & Chr(34) & " align=" & Chr(34) & "middle" & Chr(34) & Chr(34) & ">" & "</font></tr></td>")
                    TextFile.WriteLine("</center>")
                    If ImageProp = 0 Then TextFile.WriteLine("</body>")
                    CloseWriter(TextFile, True)
                    ImageUsing = "ecp\large\" & APigV
                End If

                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
                ' DoEvents lets the file writes settle before the browser is sent to the freshly
                ' written page.
                WebBrowser1.Navigate(Path & "ecpvc.html")
            End If


            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex, "", False)
        Finally
            ' Closes a writer left open by an error partway through writing a page.
            CloseWriter(TextFile, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse and key presses in the grid only refresh the highlighted line; these two handlers have
    ''' no error trap of their own.
    ''' </summary>
    Private Sub tdbAPartInfo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbAPartInfo.MouseDown
        ACSetHighlightedLine(tdbAPartInfo)
    End Sub

    Private Sub tdbAPartInfo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tdbAPartInfo.KeyDown
        ACSetHighlightedLine(tdbAPartInfo)
    End Sub
End Class
End Namespace
