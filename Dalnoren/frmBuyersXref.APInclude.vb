' Handles printing, part inclusion and grid clicks for a form that shows either a buyers guide or
' a cross reference in flxGrid. cmdPrint_Click writes the grid rows as fixed-width text through a
' Printer. cmdInclude_Click sends the selected flxAutoPartDets row to one include routine, chosen
' by the link flags and the SYBEMEXCode prefix. APInclude passes the part through ACLink, can
' record sale history through a web service, marks the row SOLD and appends it to the shared
' Included table in frmMain.ACDATASET. Option Compare Text makes the string tests in this file
' case-insensitive, such as Qty <> "SOLD".
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports System.Text


Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Asks for confirmation and checks that the grid holds data. It then chooses a printer and
    ''' prints a bold header, one fixed-width line per grid row from row 1 onward with row 0 treated
    ''' as the header, and a row count.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim APCode, ErrSource As Object
        Dim PriceType As String
        Try
            If MsgBox("Are you sure you want to print?", MsgBoxStyle.YesNo, "Buyers/Xref Print") = vbNo Then Exit Sub
            PriceType = String.Empty

            Dim Prnter As New Printer
            ' Or evaluates both sides, so the method stops if the grid has no rows or has no bound
            ' data source.
            If flxGrid.Rows.Count < 1 Or flxGrid.DataSource Is Nothing Then
                MsgBox("Nothing to Print        ", MsgBoxStyle.Information, "Print")
                Exit Sub
            End If
            Dim aErr As DialogResult
            ' Codes equal to EPS or starting with FPST or UPART always show the printer dialog,
            ' even when ApartLink is set. For other codes, ApartLink hands printer choice to
            ' ACLink.APSetPrinter instead of the dialog.
            If SYBEMEXCode = "EPS" Or Strings.Left(SYBEMEXCode, 4) = "FPST" Or Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                aErr = Prnter.ShowPrinter
            ElseIf ApartLink Then
                ACLink.APSetPrinter(0, "PICTURE", 0)
            Else
                aErr = Prnter.ShowPrinter
            End If
            If aErr = DialogResult.Cancel Then Exit Sub
            Prnter.Print(String.Empty)

            Prnter.Font = "Courier New"
            Prnter.FontBold = True
            Prnter.FontSize = 12
            ' The exact EPS code and the UPART prefix each get their own title. Every other code,
            ' FPST ones included, is titled by which report mode is checked.
            If SYBEMEXCode = "EPS" Then
                PriceType = "EPS "
            ElseIf Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                PriceType = "UNICAT "
            Else
                If rbBuyers.Checked = True Then
                    PriceType = "Autocat+ Buyers Guide"
                Else
                    PriceType = "Autocat+ Cross Reference"
                End If
            End If
            Prnter.Print(PriceType)
            Prnter.Print("Part Number = " & APCode)
            Prnter.Print("Date :- " & Format(Now, "dd MMM yyyy"))
            Prnter.Print(String.Empty)
            Prnter.FontSize = 8
            ' Headings are padded with Space and cut with Strings.Left to fixed widths, and the
            ' monospaced Courier New font keeps the columns aligned. For example, "Make" becomes 4
            ' letters plus 11 spaces, which is 15 characters.
            If rbBuyers.Checked = True Then
                Prnter.Print(Strings.Left("Make" & Space(15), 15) & Strings.Left("Model" & Space(40), 40) _
                & Strings.Left("Reg Years" & Space(20), 20) & Strings.Left("Fitment" & Space(30), 30) & Strings.Left("Supplier" & Space(20), 20))
            Else
                Prnter.Print(Strings.Left("Supplier Name" & Space(20), 20) & Strings.Left("Cross Reference" & Space(20), 20) _
                            & Strings.Left("Cross Ref Supp Name" & Space(30), 30) & Strings.Left("Product" & Space(30), 30))
            End If
            Prnter.FontBold = False
            For i As Integer = 1 To flxGrid.Rows.Count - 1
                If rbBuyers.Checked = True Then
                    ' Each cell is padded and truncated to a fixed width, so long values are cut;
                    ' a 50-character model keeps only its first 40 characters. Buyers mode prints
                    ' grid columns 1 to 5, and cross-reference mode prints columns 1 to 4.
                    Prnter.Print(Strings.Left(flxGrid.Rows(i)(1) & Space(15), 15) & Strings.Left(flxGrid.Rows(i)(2) & Space(40), 40) _
                    & Strings.Left(flxGrid.Rows(i)(3) & Space(15), 15) & Strings.Left(flxGrid.Rows(i)(4) & Space(30), 30) & Strings.Left(flxGrid.Rows(i)(5) & Space(20), 20))
                Else
                    Prnter.Print(Strings.Left(flxGrid.Rows(i)(1) & Space(20), 20) & Strings.Left(flxGrid.Rows(i)(2) & Space(20), 20) _
                            & Strings.Left(flxGrid.Rows(i)(3) & Space(30), 30) & Strings.Left(flxGrid.Rows(i)(4) & Space(30), 30))
                End If
            Next i

            Prnter.Print(String.Empty)
            ' The count leaves out row 0, as the loop does, so a grid of 6 rows reports 5 parts.
            Prnter.Print("Total parts found = " & flxGrid.Rows.Count - 1)
            Prnter.EndDoc()
        Catch ex As Exception
            ' Any failure from the dialog through EndDoc goes to E7000 together with the current
            ' method name.
            E7000(ErrSource & Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing when the detail grid is empty. The first matching test wins: UseArnC, then
    ''' UseQuickCo, then the FPST prefix, and APInclude otherwise.
    ''' </summary>
    Private Sub cmdInclude_Click(sender As Object, e As EventArgs) Handles cmdInclude.Click
        If flxAutoPartDets.Rows.Count > 0 Then
            ' Commits any pending cell edit, so the include routine reads the Qty the user has
            ' just typed.
            flxAutoPartDets.FinishEditing()
            If UseArnC Then
                PrineRexInclude()
            ElseIf UseQuickCo Then
                SyvoFenInclude()
            ElseIf Strings.Left(SYBEMEXCode, 4) = "FPST" Then
                FPSIncude()
            Else
                APInclude()
            End If
        End If


    End Sub

    ''' <summary>
    ''' The steps run in order: check Qty, build the vehicle text, run stock and unit checks, ask
    ''' for a password on large quantities, ask about the VRM, call APPassPart, mark the row SOLD,
    ''' optionally record history, and add a row to Included. Leaving early at any check leaves the
    ''' row unsold. AddPrice appends column 6 of the row. Exceptions are only logged, with the inner
    ''' message and the stack trace.
    ''' </summary>
    Private Sub APInclude(Optional ByVal AddPrice As Boolean = False)

        WriteAClog("apinclude start")
        Try
            ' Row -1 means there is no current row. A row whose Qty already reads SOLD, in any
            ' case, is not sent twice.
            If flxAutoPartDets.Row > -1 AndAlso flxAutoPartDets.Rows(flxAutoPartDets.Row)("Qty") <> "SOLD" Then
                Dim idx As Integer
                Dim PartNumber As String
                Dim UnitPrice As Double
                Dim Udata As StringBuilder
                Dim Qty As Integer
                Dim EngNo As String
                Dim OpError As Int16

                idx = flxAutoPartDets.Row
                PartNumber = flxAutoPartDets.Rows(idx)("Part Number")

                Udata = New StringBuilder
                EngNo = ""
                Dim PrntVRM As Boolean = True

                Dim AddInfo As String = ""
                Dim FreeStock As String = ""

                ' An empty Qty defaults to 1, and a non-numeric Qty is cleared and rejected; for
                ' example, "abc" shows a message and exits. Under UseArnC any parsed quantity is
                ' forced to 1.
                If flxAutoPartDets.Rows(idx)("Qty") <> "" Then
                    If Not Int32.TryParse(flxAutoPartDets.Rows(idx)("Qty"), Qty) Then
                        flxAutoPartDets.Rows(idx)("Qty") = ""
                        MsgBox("Invalid Entry", MsgBoxStyle.Exclamation, Nothing)
                        Exit Sub
                    Else
                        If UseArnC Then
                            Qty = "1"
                        End If
                    End If
                Else
                    Qty = "1"
                End If

                ' An unparsable Cust1 gives a zero price, so the Included row still gets an Ext
                ' Price of 0.
                If Not Double.TryParse(flxAutoPartDets.Rows(idx)("Cust1"), UnitPrice) Then
                    UnitPrice = 0
                End If

                ' Udata holds the registration, taken as the first "-"-delimited field of CurVRM
                ' from field, then year, make, model, sub-model and engine, each followed by a
                ' space. When NewApCols is set it ends with the engine number prefixed by ¥.
                If Trim$(field(CurVRM, "-", 1)) <> "" Then
                    Udata.Append(Trim$(field(CurVRM, "-", 1)) & " - ")
                    If NewApCols Then EngNo = "¥" & CurEngNumber
                End If
                If CurYear <> "" Then
                    Udata.Append(CurYear & " ")
                End If
                Udata.Append(CurMake & " " & CurModel & " ")
                If CurSMod <> "" Then Udata.Append(CurSMod & " ")
                If CurEng <> "" Then Udata.Append(CurEng & " ")
                Udata.Append(EngNo)
                ' Part numbers starting with "*" skip the unit and free-stock checks. An empty
                ' part number makes Substring throw, and the Catch block logs it.
                If PartNumber.Substring(0, 1) <> "*" Then
                    ACLink.APUoiCheck(PartNumber, Qty)
                    WriteAClog("APUoiCheck-" & PartNumber & "-" & Qty)
                    ACLink.APFreeChk(Branch, PartNumber, Qty, OpError)
                    WriteAClog("APFreeChk-" & Branch & "-" & PartNumber & "-" & Qty & "-" & OpError)
                    ' For OpError from APFreeChk, 0 and 1 pass unchanged, and 2 appends "B" to the
                    ' quantity sent later, giving for example "4B". Any other value aborts after
                    ' the focus handling.
                    Select Case OpError
                        Case 0
                            'OK Normal Stock
                        Case 1
                            'shouldn't get this (We've manually checked that there are sufficient stock)
                        Case 2
                            FreeStock = "B"
                        Case Else
                            ' This block follows each ACLink step. It runs pending messages with
                            ' DoingEvents set, then brings this form to the front unless
                            ' ACLink.OpCode is "<APFOCUS>", in which case OpCode is reset to Oper.
                            DoingEvents = True
                            System.Windows.Forms.Application.DoEvents()
                            DoingEvents = False
                            If ACLink.OpCode <> "<APFOCUS>" Then
                                ForceForegroundWindow(Me.Handle.ToInt32())
                            Else
                                ACLink.OpCode = Oper
                            End If
                            Exit Sub
                    End Select
                End If
                ' Quantities above 100 need APPassword to return OpError 0, so 100 passes freely
                ' while 101 triggers the check.
                If Qty > 100 Then
                    ACLink.APPassword("1023", OpError)
                    WriteAClog("APPassword-" & OpError)
                    If OpError <> 0 Then
                        DoingEvents = True
                        System.Windows.Forms.Application.DoEvents()
                        DoingEvents = False
                        If ACLink.OpCode <> "<APFOCUS>" Then
                            ForceForegroundWindow(Me.Handle.ToInt32())
                        Else
                            ACLink.OpCode = Oper
                        End If
                        Exit Sub
                    End If
                End If

                ' PrntVRM starts as true, so without PrnVRM the vehicle text is always sent. With
                ' PrnVRM it is sent only when a registration exists and the user answers Yes.
                If PrnVRM Then
                    PrntVRM = False
                    If Trim$(CurVRM) <> String.Empty Then
                        DoingEvents = True
                        System.Windows.Forms.Application.DoEvents()
                        DoingEvents = False
                        If ACLink.OpCode <> "<APFOCUS>" Then
                            ForceForegroundWindow(Me.Handle.ToInt32())
                        Else
                            ACLink.OpCode = Oper
                        End If

                        If MsgBox("Do you want to Print the Registration (" & Trim$(field(CurVRM, "-", 1)) & ") on the invoice?    ",
                                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Print VRM") = MsgBoxResult.Yes Then
                            PrntVRM = True
                        End If
                    End If
                End If

                ' AddInfo closes the string: a single "~" normally, or seven "~" followed by
                ' column 6 of the row when AddPrice is set.
                If AddPrice Then
                    AddInfo = "~~~~~~~" & flxAutoPartDets.Rows(idx)(6)
                Else
                    AddInfo = "~"
                End If

                Dim str As String = ""
                'variable first bit
                If PrntVRM Then
                    ' Fields are ~-separated: part~qty~vehicle~ when the vehicle is printed, and
                    ' part~qty~ otherwise. For example, part 64129 with Qty 4 and stock code 2 and
                    ' no VRM gives "64129~4B~".
                    str = PartNumber & "~" & Qty & FreeStock & "~" & Udata.ToString & AddInfo
                Else
                    str = PartNumber & "~" & Qty & FreeStock & AddInfo
                End If

                ACLink.APPassPart(str)      'sample - "64129~4~R237~1500~Qty4 @ 375 pmg~2"
                WriteAClog("APPassPart - " & str)
                DoingEvents = True
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False
                If ACLink.OpCode <> "<APFOCUS>" Then
                    ForceForegroundWindow(Me.Handle.ToInt32())
                Else
                    ACLink.OpCode = Oper
                End If

                WriteAClog(PartNumber & " = Sold")
                ' The row is marked SOLD straight after APPassPart and before the history and
                ' table steps, so an exception in those steps cannot let the same row be sent
                ' again.
                flxAutoPartDets.Rows(flxAutoPartDets.Row)("SaleStatus") = "SOLD"
                flxAutoPartDets.Rows(flxAutoPartDets.Row)("Qty") = "SOLD"


                Dim str4, ClmNbr As String
                Dim SaleStatus As DialogResult
                Dim prodDesc As String
                prodDesc = Trim(Strings.Left(flxAutoPartDets.Rows(idx)("Description"), 20))
                If CurVRM <> "" Then
                    ' An XrefPrompt of 0 asks the user, and any other value records history
                    ' without asking. Nothing is recorded when CurVRM is empty.
                    If XrefPrompt = 0 Then
                        SaleStatus = MsgBox("Do you want to record this part history against this vehicle?", vbYesNo + vbInformation)
                    Else
                        SaleStatus = vbYes
                    End If
                    If SaleStatus = vbYes Then
                        ' History comes from the selected flxGrid row. The -1 maps grid rows,
                        ' where row 0 is the header, onto DataTable rows.
                        Dim dr As DataRow = CType(flxGrid.DataSource, DataTable).Rows(flxGrid.Row - 1)
                        ' PrsGAr is searched for SubProdCode. A result above 0 supplies the name
                        ' from column 2 of that row; otherwise the name stays empty.
                        Dim PrsRow As Int32 = PrsGAr.Find(0, 3, dr("SubProdCode"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        Dim TrggName As String = ""
                        If PrsRow > 0 Then
                            TrggName = PrsGAr(PrsRow, 2)
                        End If

                        ' The first part is Sec^SubProdCode^part^make~model~submodel~engine~year.
                        ' The |-prefixed, *-separated block after it follows.
                        str4 = dr("Sec") & "^" & dr("SubProdCode") & "^"

                        str4 = str4 & PartNumber & "^" & CurMake & "~" & CurModel & "~" & CurSMod & "~" & CurEng & "~" & CurYear

                        ' "*" in the part number becomes "Ž" so it cannot be read as a separator.
                        ' The block ends with the current month and year as MMyyyy.
                        ClmNbr = "|" & SYBEMEXCode & "*" & Trim(field(CurVRM, "-", 1)) & "*" & PartNumber.Replace("*", "Ž") & "*" & dr("Cross Reference") & "*" & dr("ProdCode") & "*" & prodDesc & "*" & dr("SubProdCode") & "^" & TrggName & "**" & Format(Now(), "MMyyyy")
                        ClmNbr = Replace(ClmNbr, "&", "amp;")
                        Dim AllData As String = str4 & ClmNbr
                        ACwebPrimaryAllServices.UpTm(SYBEMEXCode, AllData, "RECSALE")
                    End If
                End If

                ' Ext Price is Qty times UnitPrice; for example, 4 × 12.50 gives 50.
                Dim nrow As DataRow = frmMain.ACDATASET.Tables("Included").NewRow
                nrow("Part Number") = PartNumber
                nrow("Product Line") = flxAutoPartDets.Rows(idx)("Description")
                nrow("Qty") = Qty
                nrow("Unit Price") = UnitPrice
                nrow("Ext Price") = Qty * UnitPrice
                frmMain.ACDATASET.Tables("Included").Rows.Add(nrow)

                Me.Refresh()
                frmMain.BringToFront()
                ForceForegroundWindow(Me.Handle.ToInt32())
            End If

            WriteAClog("apinclude finish")
        Catch ex As Exception
            Dim SysEr As Exception = ex
            Dim InnerMsg As String = If(SysEr.InnerException Is Nothing, "", SysEr.InnerException.Message)
            WriteAClog("frmBuyersXref APInclude ERROR - " & SysEr.Message & ", Inner Exprction - " & InnerMsg & ", Stack Trace - " & SysEr.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' In buyers mode, a right-click on a data row opens a one-item menu and saves flxRowIndex for
    ''' its handler; MouseRow must be above 0, which excludes the header. A middle-click only sets
    ''' the flags, which are never both true. In cross-reference mode every mouse down also calls
    ''' GetPart.
    ''' </summary>
    Private Sub flxGrid_MouseDown(sender As Object, e As MouseEventArgs) Handles flxGrid.MouseDown
        WriteAClog("flxGrid_MouseDown - Start")
        If rbBuyers.Checked Then
            If e.Button = MouseButtons.Right Then
                rightClick = True
                midClick = False
                If flxGrid.DataSource IsNot Nothing Then
                    flxRowIndex = flxGrid.MouseRow
                    If flxRowIndex > 0 Then
                        Dim mcon As ContextMenu = New ContextMenu
                        Dim mi = New MenuItem("Create User Catalogue")
                        AddHandler mi.Click, AddressOf LoadUserCatDet
                        mcon.MenuItems.Add(mi)
                        mcon.Show(flxGrid, flxGrid.PointToClient(MousePosition))
                    End If
                End If
            End If
            If e.Button = MouseButtons.Middle Then
                midClick = True
                rightClick = False
            End If
        End If
        ACSetHighlightedLine(flxGrid)
        If rbXRef.Checked Then Call GetPart()
        WriteAClog("flxGrid_MouseDown - End")
    End Sub

    ''' <summary>
    ''' Shows the password panel and processes messages until something hides it, then reads the
    ''' result from Pwok. On success, the row saved by flxGrid_MouseDown is packed as ^-separated
    ''' fields, with the searched text from txtBuyXref among them, and shown modally in
    ''' frmUserCatDetails.
    ''' </summary>
    Private Sub LoadUserCatDet(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pnlPword.Visible = True
        pnlPword.BringToFront()
        txtPword.Text = ""
        txtPword.Focus()
        While pnlPword.Visible
            Application.DoEvents()
        End While
        If Pwok Then
            Dim row As C1.Win.C1FlexGrid.Row
            row = flxGrid.Rows(flxRowIndex)
            If row IsNot Nothing Then
                Dim Udata As New StringBuilder

                Udata.Append(row("Make"))
                Udata.Append("^")
                Udata.Append(row("ModelDesc"))
                Udata.Append("^")
                Udata.Append(row("SModel"))
                Udata.Append("^")
                Udata.Append(row("EngS"))
                Udata.Append("^")
                Udata.Append(row("ProdCode"))
                Udata.Append("^")
                Udata.Append(row("SProdCode"))
                Udata.Append("^")
                Udata.Append(row("Reg Years"))
                Udata.Append("^")
                Udata.Append(row("Model"))
                Udata.Append("^")
                Udata.Append(txtBuyXref.Text)
                Udata.Append("^")
                Udata.Append(row("Supplier"))
                Udata.Append("^")
                Udata.Append(row("Pos"))
                Udata.Append("^")
                Udata.Append(row("Fitment"))

                Dim frmCatDet As New frmUserCatDetails
                frmCatDet.VehicleDets = Udata.ToString
                Dim Myform As Form = frmCatDet
                Myform.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The include button shows only when detail rows exist, cross-reference mode is checked and
    ''' ApartLink is set.
    ''' </summary>
    Private Sub EnableIncBtn()
        If flxAutoPartDets.Rows.Count > 0 Then
            If rbXRef.Checked And ApartLink Then
                cmdInclude.Visible = True
            Else
                cmdInclude.Visible = False
            End If
        Else
            cmdInclude.Visible = False
        End If
    End Sub


    Private Sub frmBuyersXref_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Enter is suppressed so the grid never receives it; Up has no handling of its own.
    ''' </summary>
    Private Sub flxGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles flxGrid.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
            Case Keys.Up
        End Select
    End Sub

#Region "Prices & Stock"
    ''' <summary>
    ''' Does nothing unless one of the three link flags is set. FPST2 and FPST3 codes fetch FPS
    ''' prices even when the grid is empty. Other codes need at least one row beyond row 0, then
    ''' route in the order UseArnC, UseQuickCo, ApartLink.
    ''' </summary>
    Private Sub GetPart()
        If ApartLink = True Or UseArnC Or UseQuickCo Then
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                Call GetFPSPrices()
            Else
                If flxGrid.Rows.Count <= 1 Or flxGrid.DataSource Is Nothing Then Exit Sub
                If UseArnC Then
                    GetArncPart()
                ElseIf UseQuickCo Then
                    Call GetSyvoFenPart()
                ElseIf ApartLink Then
                    GetAPPart()
                End If
            End If
        End If
    End Sub
#End Region

End Class
End Namespace
