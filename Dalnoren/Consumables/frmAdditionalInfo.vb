' Shows one part's details (its number as the window title, its image, its HTML notes) and, when
' the caller supplies related-part strings, a read-only grid of those parts from which one row at
' a time can be included. The caller sets the properties before showing the form; Load hides the
' include button when ApartLink is off, then fills the controls, and builds the grid only when the
' list is non-empty. Mouse clicks and keys steer editing to the Qty or Cust1 cell, with
' _lastColUsed carrying the chosen column between handlers. Enter, F1, the include button, or
' finishing an edit with Enter all run APInclude, which validates the row, calls the ACLink
' checks, passes a tilde-joined note and marks the row SOLD. Option Compare Text makes every = and
' <> on strings here case-insensitive, including the part-number match, the "SOLD" test and the
' OpCode test.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Namespace Dalnoren.Consumables
Public Class frmAdditionalInfo

    ''' <summary>
    ''' Set by APStartEdit to 3, 4, 6 or 7 and read by the grid's KeyDown handler; it starts at 0,
    ''' so a key pressed before any cell was clicked goes to the Qty column.
    ''' </summary>
    Private _lastColUsed As Integer
    ''' <summary>
    ''' Used as the window title and matched against the first field of each APParts entry, with or
    ''' without a leading "*", to decide which row gets Qty.
    ''' </summary>
    Private _PartNumber As String
    Public Property PartNumber() As String
        Get
            Return _PartNumber
        End Get
        Set(value As String)
            _PartNumber = value
        End Set
    End Property

    Private _PartImage As Image
    Public Property PartImage() As Image
        Get
            Return _PartImage
        End Get
        Set(value As Image)
            _PartImage = value
        End Set
    End Property

    ''' <summary>
    ''' Appended after a meta tag and shown as HTML, so markup in it is rendered rather than shown
    ''' as text.
    ''' </summary>
    Private _Notes As String
    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(value As String)
            _Notes = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry is one tilde-separated row; Nothing or an empty list hides the grid instead of
    ''' building it.
    ''' </summary>
    Private _APParts As List(Of String)
    Public Property APParts() As List(Of String)
        Get
            Return _APParts
        End Get
        Set(value As List(Of String))
            _APParts = value
        End Set
    End Property

    ''' <summary>
    ''' Copied as text into the Qty cell of the row whose part number matches PartNumber; other rows
    ''' start with an empty Qty.
    ''' </summary>
    Private _Qty As String
    Public Property Qty() As String
        Get
            Return _Qty
        End Get
        Set(value As String)
            _Qty = value
        End Set
    End Property

#Region "Consumables"
    Private Sub frmAdditionalInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Hiding the button leaves the keyboard routes to APInclude in place.
        If ApartLink = False Then
            cmdInclude.Visible = False
        End If
        SetupAditionalInfo()
    End Sub

    Private Sub SetupAditionalInfo()
        Try
            Me.Text = _PartNumber

            pbMain.Image = _PartImage

            ' The X-UA-Compatible tag asks the WebBrowser control for the newest IE document mode
            ' instead of its legacy default.
            wbNote.DocumentText = "<meta http-equiv='X-UA-Compatible' content='IE=edge'/>" & _Notes

            ' OrElse short-circuits, so Count is never read on Nothing.
            If _APParts Is Nothing OrElse _APParts.Count = 0 Then
                flxAPParts.Visible = False
            Else
                SetAPDetails()
            End If
        Catch ex As Exception
            ' Any failure is logged and swallowed, so the form still opens with whatever was
            ' filled before the error.
            WriteAClog("SetupAditionalInfo - " & ex.Message)
        End Try
    End Sub

#Region "AutoPart"
    ''' <summary>
    ''' Parses every APParts entry into a string DataTable, sorts it through a DataView, binds the
    ''' sorted copy to the grid, then sets captions, widths and which columns are visible from the
    ''' global switches.
    ''' </summary>
    Private Sub SetAPDetails()
        Try
            ' PF starts as "A" and is cleared once used, so only the first entry that parses this
            ' far gets Sort "A" and stays at the top after sorting; every later row gets "B".
            Dim PF As String = "A"
            Dim Dt As DataTable = New DataTable("AutoPartParts")
            Dim DR As DataRow
            Dim BlnShowCost As Boolean = False
            Dim x As Object
            'Set column headers
            Dim Col As DataColumn = New DataColumn("Part Number", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Description", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Qty", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            ' Rows that never match PartNumber keep "" in Qty, which is the value APInclude tests
            ' for an empty quantity.
            Col.DefaultValue = ""
            Col = New DataColumn("Free", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Comp", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Cust1", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Cust2", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Cost Price", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Order Qty", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Min", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Max", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Type", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Product Information", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("SaleStatus", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            Col = New DataColumn("Sort", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)

            Col = New DataColumn("CatPart", System.Type.GetType("System.String"))
            Dt.Columns.Add(Col)
            ' FreeSort holds Val of the Free text so the sort is numeric: "12" sorts above "9",
            ' and a blank or non-numeric Free becomes 0.
            Col = New DataColumn("FreeSort", System.Type.GetType("System.Double"))
            Dt.Columns.Add(Col)

            ' Field positions used: 0 part, 1 description, 2 Cust1, 3 Cust2, 4 Free, 5 price, 6
            ' product information, 7 order quantity, 8 comp data, 12 Min, 13 Max. An entry with
            ' fewer than six fields throws on an index and the empty Catch drops it, so the row is
            ' never added.
            For Each mLi In _APParts
                Try
                    Dim Sp = mLi.Split(New Char() {"~"c})
                    '"<PartNumber> ~ <Description>  ~ <custom1> ~ <Custom2> ~ <Free>  ~ <price>
                    DR = Dt.NewRow()
                    DR("Part Number") = Sp(0)
                    DR("Description") = Sp(1)
                    DR("Free") = Sp(4)
                    DR("FreeSort") = Val(Sp(4))
                    DR("Cust1") = Sp(2)
                    DR("Cust2") = Sp(3)
                    DR("Cost Price") = Sp(5)
                    ' Both fields are filled only when there are at least eight fields, so a
                    ' seven-field entry leaves Product Information empty even though Sp(6) exists.
                    If Sp.Length > 7 Then
                        DR("Order Qty") = Sp(7)
                        DR("Product Information") = Sp(6)
                    End If

                    ' With PartNumber "AB12", both "AB12" and "*AB12" match, and "ab12" does too
                    ' because comparison is case-insensitive.
                    If _PartNumber = Sp(0) OrElse "*" & _PartNumber = Sp(0) Then
                        DR("Qty") = _Qty
                    End If
                    If MinMax Then
                        ' Min needs at least 13 fields and Max at least 14; shorter entries leave
                        ' them empty.
                        If Sp.Count >= 13 Then DR("Min") = Sp(12)
                        If Sp.Count >= 14 Then DR("Max") = Sp(13)
                    End If
                    Dim Comp As Double = 0
                    Dim CompQty As String = ""
                    If UseCompCol Then
                        If Sp.Count > 8 Then

                            ' Comp totals the numbers taken from field 8 under both the "(T)" and
                            ' "(TO)" markers; a segment that Val reads as zero or less, including
                            ' non-numeric text, adds nothing. With UseCompCol off or fewer than
                            ' nine fields, Comp stays 0.
                            For x = 2 To field_max(Sp(8), "(T)") + 1 Step 1
                                CompQty = field(Sp(8), "(T)", x)
                                CompQty = field(CompQty, "!", 2)
                                CompQty = field(CompQty, "@", 1)
                                If Val(CompQty) > 0 Then
                                    Comp = Comp + Val(CompQty)
                                End If
                            Next x
                            For x = 2 To field_max(Sp(8), "(TO)") + 1 Step 1
                                CompQty = field(Sp(8), "(TO)", x)
                                CompQty = field(CompQty, "!", 2)
                                CompQty = field(CompQty, "@", 1)
                                If Val(CompQty) > 0 Then
                                    Comp = Comp + Val(CompQty)
                                End If
                            Next x

                        End If
                    End If
                    ' The Double is stored in a String column, so an untouched total shows as "0".
                    DR("Comp") = Comp

                    If PF = "A" Then
                        DR("Sort") = "A"
                        PF = ""
                    Else
                        DR("Sort") = "B"
                    End If
                    Dt.Rows.Add(DR)
                Catch
                End Try
            Next
            PopAPCust()
            Dim view As DataView = New DataView(Dt)
            ' Free sorts through the numeric FreeSort column; Min and Max are Strings and compare as text.
            view.Sort = "Sort ASC, FreeSort DESC, Min DESC, Max DESC"

            flxAPParts.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
            flxAPParts.AllowFiltering = True
            flxAPParts.AllowEditing = False
            flxAPParts.AutoResize = True

            ' ToTable copies the rows in the view's sorted order, so the grid's row order is the
            ' sort order rather than the parse order.
            flxAPParts.DataSource = view.ToTable
            If flxAPParts.DataSource IsNot Nothing Then
                ' Cost Price visibility is captured here and re-applied below, so the grid's state
                ' for that column carries through the reconfiguration.
                BlnShowCost = flxAPParts.Cols("Cost Price").Visible
            Else
                BlnShowCost = False
            End If
            flxAPParts.Cols("Cust1").Caption = Cust1
            flxAPParts.Cols("Cust2").Caption = Cust2
            flxAPParts.Cols("SaleStatus").Visible = False
            flxAPParts.Cols("Cost Price").Visible = BlnShowCost
            ' Row 0 is the header, so row 1 selects the first part.
            flxAPParts.Row = 1
            flxAPParts.ScrollBars = ScrollBars.Both
            If Dt.Rows.Count >= 1 Then
                ' Column 0 is the grid's fixed column, not a data field.
                flxAPParts.Cols(0).Visible = False
                flxAPParts.Cols("Sort").Visible = False
                If MinMax = Nothing OrElse MinMax = False Then
                    flxAPParts.Cols("Min").Visible = False
                    flxAPParts.Cols("Max").Visible = False
                End If
                If UseCompCol = Nothing OrElse UseCompCol = False Then
                    flxAPParts.Cols("Comp").Visible = False
                End If
            End If
            flxAPParts.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
            flxAPParts.Styles.EmptyArea.BackColor = Color.WhiteSmoke

            If NewApCols = Nothing OrElse NewApCols = False Then
                If flxAPParts.Cols.Contains("Type") Then
                    flxAPParts.Cols("Type").Visible = False
                End If
            End If

            ' Moving Product Information to index 2 pushes Description, Qty, Free, Comp and Cust1
            ' right by one: counting the fixed column, Qty goes from 3 to 4 and Cust1 from 6 to 7.
            ' APStartEdit and the grid KeyDown handler pick their columns from the same
            ' ProdInformation test.
            If ProdInformation = 1 Then
                flxAPParts.Cols("Product Information").Move(2)
                If NewApCols Then
                    flxAPParts.Cols("Product Information").Width = 100
                Else
                    flxAPParts.Cols("Product Information").Width = 150
                End If
            End If

            flxAPParts.Cols("Cust1").Caption = Cust1
            flxAPParts.Cols("Cust2").Caption = Cust2
            flxAPParts.Cols("SaleStatus").Visible = False
            flxAPParts.Cols("CatPart").Visible = False
            flxAPParts.Cols("FreeSort").Visible = False

            flxAPParts.Row = 1
            flxAPParts.ExtendLastCol = True
        Catch ex As Exception
            WriteAClog("SetAPDetails - " & ex.Message)
        End Try
    End Sub

    Private Sub flxAPParts_MouseDown(sender As Object, e As MouseEventArgs) Handles flxAPParts.MouseDown
        Try
            ' MouseRow 0 is the header; any row above it is a part row and starts editing.
            If flxAPParts.MouseRow > 0 Then
                APStartEdit()
            Else
                If flxAPParts.MouseRow = 0 And e.Button = Windows.Forms.MouseButtons.Right Then
                    'Right click just toggle cost/price display on / off
                    If ShwCost = Nothing OrElse ShwCost = False Then
                        Exit Sub
                    Else
                        If flxAPParts.Cols("Cost Price").Visible Then
                            flxAPParts.Cols("Cost Price").Visible = False
                        Else
                            flxAPParts.Cols("Cost Price").Visible = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            WriteAClog("flxAPParts_MouseDown - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only two cells are editable: Qty always, Cust1 only when AmendPrices is 1. The column index
    ''' for each depends on whether Product Information was moved; clicks on other columns leave the
    ''' grid as it is.
    ''' </summary>
    Private Sub APStartEdit()
        Try
            If flxAPParts.DataSource IsNot Nothing Then
                Dim MCol As Integer = -1
                MCol = flxAPParts.MouseCol
                flxAPParts.EndUpdate()
                If MCol > -1 Then
                    If ProdInformation = 1 Then
                        Select Case MCol
                            Case 4
                                flxAPParts.Col = 4
                                flxAPParts.StartEditing()
                                flxAPParts.Editor.Select()
                                ' Stored so a later keystroke returns editing to this column.
                                _lastColUsed = 4
                            Case 7
                                If AmendPrices = 1 Then
                                    flxAPParts.Col = 7
                                    flxAPParts.StartEditing()
                                    flxAPParts.Editor.Select()

                                    _lastColUsed = 7
                                End If
                        End Select
                    Else
                        Select Case MCol
                            Case 3
                                flxAPParts.Col = 3
                                flxAPParts.StartEditing()
                                flxAPParts.Editor.Select()

                                _lastColUsed = 3
                            Case 6
                                If AmendPrices = 1 Then
                                    flxAPParts.Col = 6
                                    flxAPParts.StartEditing()
                                    flxAPParts.Editor.Select()

                                    _lastColUsed = 6
                                End If
                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
            WriteAClog("APStartEdit - " & ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmAdditionalInfo_Closed(sender As Object, e As System.EventArgs) Handles MyBase.Closed
        ' Disposing on Closed means the instance cannot be reused after it closes, even when shown
        ' with ShowDialog.
        Me.Dispose()
    End Sub

    Private Sub cmdInclude_Click(sender As System.Object, e As System.EventArgs) Handles cmdInclude.Click
        APInclude()
    End Sub

    ''' <summary>
    ''' Sends the current row's part and quantity through ACLink, then marks the row SOLD. An exit
    ''' from any failed check leaves the row unchanged and skips the final bring-to-front; AddPrice
    ''' adds extra price detail to the note.
    ''' </summary>
    Private Sub APInclude(Optional AddPrice As Boolean = False)
        WriteAClog("apinclude start")
        WriteAClog("ACLINK.OPER=" & ACLink.OpCode)
        Try
            Dim Qty As Integer = 0
            Dim Part As String
            Dim curCol As Integer
            Dim RetCode As Integer
            'Locate the selected part row
            If flxAPParts.Row > -1 Then
                If flxAPParts.Rows.Count > 1 Then
                    If flxAPParts.DataSource IsNot Nothing Then
                        ' A row already marked SOLD is skipped, so each part is included once.
                        If flxAPParts.Rows(flxAPParts.Row)("Qty") <> "SOLD" Then
                            'Included with a Part Number!
                            curCol = flxAPParts.Row
                            Part = flxAPParts.Rows(curCol)("Part Number")
                            Dim PartDetails As String = ""
                            Dim SoldType As String = ""
                            ' Qty must be a whole number above zero: "" or "0" shows a message and
                            ' sets 0, and "2.5" or "abc" clears the cell; in every case nothing is
                            ' sent.
                            If flxAPParts.Rows(curCol)("Qty") <> "" Then
                                If Not Int32.TryParse(flxAPParts.Rows(curCol)("Qty"), Qty) Then
                                    flxAPParts.Rows(curCol)("Qty") = ""
                                    MsgBox("Invalid Entry", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                                    Exit Sub
                                End If
                                If Qty <= 0 Then
                                    MsgBox("Quantity must be greater than 0.", vbInformation, "Consumables")
                                    flxAPParts.Rows(curCol)("Qty") = 0
                                    Exit Sub
                                Else
                                    If UseArnC = True Then
                                        ' With UseArnC on, any valid quantity is sent as 1; for
                                        ' example "5" becomes 1.
                                        Qty = "1"
                                    End If
                                End If
                            Else
                                MsgBox("Quantity must be greater than 0.", vbInformation, "Consumables")
                                flxAPParts.Rows(curCol)("Qty") = 0
                                Exit Sub
                            End If
                            Dim CustPrice As Double
                            If Not Double.TryParse(flxAPParts.Rows(curCol)("Cust1"), CustPrice) Then
                                CustPrice = 0
                            End If
                            ' Part numbers starting with "*" skip the ACLink stock checks and go
                            ' straight to the quantity limit test.
                            If Part.Substring(0, 1) <> "*" Then
                                Dim Temp As String
                                ' Qty goes through a String for the call and is read back from it,
                                ' so whatever Temp holds afterwards becomes the quantity that is
                                ' sent.
                                Temp = Qty
                                ACLink.APUoiCheck(Part, Temp)
                                Qty = Temp
                                WriteAClog("APUoiCheck-" & Part & "-" & Qty)
                                ACLink.APFreeChk(Branch, Part, Qty, RetCode)
                                WriteAClog("APFreeChk-" & Branch & "-" & Part & "-" & Qty & "-" & RetCode)
                                ' RetCode 2 lets the include go ahead and tags the quantity with
                                ' "B"; any other non-zero code stops here without marking the row.
                                If RetCode = 2 Then
                                    'Is Shop part and we are using Non ARN Purchse parts in service jobs
                                    SoldType = "B"
                                ElseIf RetCode <> 0 Then
                                    'There is limited free of Chargable stock remaining.
                                    DoingEvents = True
                                    Application.DoEvents()
                                    DoingEvents = False
                                    ' When OpCode is "<APFOCUS>" it is reset to Oper instead of
                                    ' forcing this window to the front.
                                    If ACLink.OpCode <> "<APFOCUS>" Then
                                        ForceForegroundWindow(Me.Handle.ToInt32)
                                    Else
                                        ACLink.OpCode = Oper
                                    End If
                                    Exit Sub
                                End If
                            End If
                            ' Quantities above 100 need APPassword to return 0; any other code
                            ' stops the include just as a failed stock check does.
                            If Qty > 100 Then
                                ACLink.APPassword("1023", RetCode) 'Turn off checking stock level
                                WriteAClog("APPassword-" & RetCode)
                                If RetCode <> 0 Then
                                    'There is limited free of Chargable stock remaining.
                                    DoingEvents = True
                                    Application.DoEvents()
                                    DoingEvents = False
                                    If ACLink.OpCode <> "<APFOCUS>" Then
                                        ForceForegroundWindow(Me.Handle.ToInt32)
                                    Else
                                        ACLink.OpCode = Oper
                                    End If
                                    Exit Sub
                                End If
                            End If

                            If AddPrice = True Then
                                WriteAClog("apinclude - AddPrice = True")
                                Dim STemp1 As String
                                ' Seven tildes are placed before the value in grid column 6 so it
                                ' lands in a later field of the note.
                                STemp1 = "~~~~~~~" & flxAPParts.Rows(curCol).Item(6)
                                PartDetails = STemp1
                            End If
                            Dim CNote As String
                            CNote = ""
                            WriteAClog("apinclude - CNote = """""" - PThisVRM = False")
                            ' For part "AB12" with quantity 3 the note is "AB12~3"; after RetCode
                            ' 2 it is "AB12~3B".
                            CNote = Part & "~" & Qty & SoldType & PartDetails
                            ACLink.APPassPart(CNote)
                            WriteAClog("apinclude - APPassPart - " & CNote)
                            If ACLink.OpCode <> "<APFOCUS>" Then
                                WriteAClog("apinclude - ACLink.OpCode <> ""<APFOCUS>""")
                            Else
                                WriteAClog("apinclude - ACLink.OpCode = ""<APFOCUS>""")
                                ACLink.OpCode = Oper
                            End If
                            'Now Mark the Part as SOLD! (Prevent Re-Inclusion)
                            WriteAClog("aplclude - " & Part & " = Sold")
                            ' The row stays in the grid, and the "SOLD" Qty blocks another include
                            ' through the test above.
                            flxAPParts.Rows(flxAPParts.Row)("SaleStatus") = "SOLD"
                            flxAPParts.Rows(flxAPParts.Row)("Qty") = "SOLD"
                        End If
                    End If
                End If
            End If
            WriteAClog("apinclude finish")
            ' Runs after a successful include and also when the guards above skip the include
            ' without an early exit.
            ForceForegroundWindow(Me.Handle.ToInt32)
            Me.BringToFront()
        Catch ex As Exception
            WriteAClog("APInclude - " & ex.Message)
        End Try
    End Sub

    Private Sub frmAdditionalInfo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case (e.KeyCode)
                ' Escape closes and F1 includes from anywhere on the form, while the grid keeps
                ' Enter for itself.
                Case Keys.Escape
                    Me.Close()
                    e.Handled = True
                Case Keys.F1 ' Reorder/Include
                    APInclude()
                    e.Handled = True
            End Select
        Catch ex As Exception
            WriteAClog("frmAdditionalInfo_KeyDown - " & ex.Message)
        End Try
    End Sub

    Private Sub flxAPParts_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles flxAPParts.KeyDown
        Try
            Select Case (e.KeyCode)
                Case Keys.Enter ' Allow keyboard entry
                    APInclude()
                    e.Handled = True
                ' Any other key goes back to the last edited kind of cell and opens its editor, so
                ' typing lands in Qty or Cust1. 6 and 7 both mean Cust1 and 3 or 4 mean Qty, so
                ' the right index is chosen even if the column position differs from when it was
                ' stored.
                Case Else
                    e.Handled = True ' Preent edit being dirty and triggering an after change event
                    If _lastColUsed = 6 Or _lastColUsed = 7 Then
                        If ProdInformation = 1 Then
                            flxAPParts.Col = 7
                        Else
                            flxAPParts.Col = 6
                        End If
                    Else
                        If ProdInformation = 1 Then
                            flxAPParts.Col = 4
                        Else
                            flxAPParts.Col = 3
                        End If
                    End If
                    flxAPParts.StartEditing()
            End Select
        Catch ex As Exception
            WriteAClog("flxAPParts_KeyDown - " & ex.Message)
        End Try
    End Sub

    Private Sub flxAPParts_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxAPParts.AfterEdit
        If flxAPParts.DataSource IsNot Nothing Then
            ' Only an edit ended by Enter includes the part; leaving the cell another way keeps
            ' the typed value without sending anything.
            If KeyboardState.IsKeyPressed(Keys.Enter) Then
                APInclude()
            End If
        End If
    End Sub
#End Region


#End Region

End Class
End Namespace
