' Looks up a part number and shows the results in the form's grids, and builds the empty autoparts
' table when the form loads. Load registers the form with the focus manager, styles the part-info
' grid and adds the columns to dtAP before SetUpApGrd runs. It calls GetPart when WhichScreen is
' "xref". Activated restores a minimized window and reruns EnableIncBtn and SetUpApGrd each time
' the form gains focus. The Display button checks the radio buttons and the textbox, then calls
' DisplayBuyersGrid or DisplayXrefGrid. DisplayBuyersGrid turns the web service's caret-delimited
' records into a DataTable bound to flxGrid.
Option Compare Text

Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Drawing.Printing

Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Load reads this once, so it must be set before the form is shown; only "xref", in any letter
    ''' case, makes Load call GetPart.
    ''' </summary>
    Public Property WhichScreen() As String
        Get
            Return Me._whichScreen
        End Get
        Set(ByVal value As String)
            Me._whichScreen = value
        End Set
    End Property

    Public Property PartNumber() As String
        Get
            Return Me._partNumber
        End Get
        Set(ByVal value As String)
            Me._partNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every activation, not just the first, so EnableIncBtn and SetUpApGrd must be safe to
    ''' repeat; errors are only logged, never shown.
    ''' </summary>
    Private Sub frmBuyersXref_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
            EnableIncBtn()
            SetUpApGrd()
        Catch ex As Exception
            WriteAClog("frmBuyersXref_Activated - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: dtAP must have all its columns before SetUpApGrd runs. Any exception shows a
    ''' message box and skips the remaining steps, including loading the column widths.
    ''' </summary>
    Private Sub frmBuyersXref_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'set up focus manager variable
            Fman = New SYBEMEXFocusManager
            Fman.AddForm(Me, "", "", "")

            ' Because of Option Compare Text this prefix test ignores case, so a code starting
            ' "apll" also gets the yellow flat-bordered style; other codes keep the grid's default
            ' style.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                Me.flxPartInfo.Styles.Normal.BackColor = Color.FromArgb(255, 250, 205)
                Me.flxPartInfo.Styles.Normal.Border.Width = 1
                Me.flxPartInfo.Styles.Normal.Border.Color = Color.Black
                Me.flxPartInfo.Styles.Normal.Border.Style = BorderStyleEnum.Flat
            End If

            LoadUserSettings()
            ' The bold style is built from the "B" style's current font family and size, and only
            ' the weight changes.
            FontBoldStyle = Me.flxPartInfo.Styles.Add("B")
            FontBoldStyle.Font = New Font(FontBoldStyle.Font.Name, FontBoldStyle.Font.Size, FontStyle.Bold)

            ' If we are not linked to ApartTrader then hide the Send to Apart button
            If ApartLink = False Then Me.cmdInclude.Visible = False

            ' Create a reference to the main menu form
            MForm = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)

            ' Highlight the currently selected line
            ACSetHighlightedLine(flxGrid)
            ACSetHighlightedLine(flxPartInfo)

            '<A new datatable here that will hold the Autoparts grid
            Dim idcStock As New DataColumn("Part Number", Type.GetType("System.String"))
            idcStock.DefaultValue = ""
            dtAP.Columns.Add(idcStock)

            Dim idcDesc As New DataColumn("Description", Type.GetType("System.String"))
            idcDesc.DefaultValue = ""
            dtAP.Columns.Add(idcDesc)

            Dim idcQty As New DataColumn("Qty", Type.GetType("System.String"))
            idcQty.DefaultValue = ""
            dtAP.Columns.Add(idcQty)

            Dim idcFree As New DataColumn("Free", Type.GetType("System.String"))
            idcFree.DefaultValue = ""
            dtAP.Columns.Add(idcFree)

            Dim idcComp As New DataColumn("Comp", Type.GetType("System.String"))
            idcComp.DefaultValue = ""
            dtAP.Columns.Add(idcComp)

            Dim idcCust1 As New DataColumn("Cust1", Type.GetType("System.String"))
            idcCust1.DefaultValue = ""
            dtAP.Columns.Add(idcCust1)

            Dim idcCust2 As New DataColumn("Cust2", Type.GetType("System.String"))
            idcCust2.DefaultValue = ""
            dtAP.Columns.Add(idcCust2)

            Dim idcCost As New DataColumn("Cost Price", Type.GetType("System.String"))
            idcCost.DefaultValue = ""
            dtAP.Columns.Add(idcCost)

            Dim idcOrder As New DataColumn("Order Qty", Type.GetType("System.String"))
            idcOrder.DefaultValue = ""
            dtAP.Columns.Add(idcOrder)

            Dim idcMin As New DataColumn("Min", Type.GetType("System.String"))
            idcMin.DefaultValue = ""
            dtAP.Columns.Add(idcMin)

            Dim idcMax As New DataColumn("Max", Type.GetType("System.String"))
            idcMax.DefaultValue = ""
            dtAP.Columns.Add(idcMax)

            Dim idcType As New DataColumn("Type", Type.GetType("System.String"))
            idcType.DefaultValue = ""
            dtAP.Columns.Add(idcType)

            Dim idcProdInfo As New DataColumn("Product Information", Type.GetType("System.String"))
            idcProdInfo.DefaultValue = ""
            dtAP.Columns.Add(idcProdInfo)

            Dim idcSale As New DataColumn("SaleStatus", Type.GetType("System.String"))
            idcSale.DefaultValue = ""
            dtAP.Columns.Add(idcSale)

            Dim idcSort As New DataColumn("Sort", Type.GetType("System.String"))
            idcSort.DefaultValue = ""
            dtAP.Columns.Add(idcSort)
            '>
            'Set up the Apart grid
            SetUpApGrd()

            ' APCatPart is cleared on every load, before GetPart may run.
            APCatPart = ""
            ' If WhichScreen was never set, ToLower on Nothing throws; the Catch then shows the
            ' message and the column widths are not loaded.
            If Me.WhichScreen.ToLower = "xref" Then
                GetPart()
            End If

            ' Load up grid column widths
            LoadGridColumnWidth(flxGrid)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Validates the input, clears the previous result and sends the part number to the buyers or
    ''' cross-reference display.
    ''' </summary>
    Private Sub cmdDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Or evaluates both tests; either radio button lets the lookup proceed.
            If rbBuyers.Checked = True Or rbXRef.Checked = True Then

                ' Unbinding first means a lookup that finds no rows leaves the grid blank instead
                ' of showing the previous part's rows.
                flxGrid.DataSource = Nothing
                flxGrid.Update()

                'Clear the pic box and supp box if clicked more than once on 'Display'
                webPartPic.Navigate("about:blank")

                Dim suppPartNo As String = ""
                ' Only a truly empty textbox is rejected; text made only of spaces passes and is
                ' sent to the lookup.
                If txtBuyXref.Text <> "" Then
                    ' Get the required part number
                    suppPartNo = txtBuyXref.Text

                    ' display the grid
                    If rbBuyers.Checked = True Then
                        flxAutoPartDets.Visible = False
                        flxPartInfo.Visible = True
                        ' The two paths swap which side grid is visible: Buyers shows flxPartInfo,
                        ' Xref shows flxAutoPartDets.
                        DisplayBuyersGrid(suppPartNo)


                    Else
                        flxAutoPartDets.Visible = True
                        flxPartInfo.Visible = False
                        DisplayXrefGrid(suppPartNo)
                    End If
                    ' Runs after DisplayBuyersGrid has hidden cmdInclude, so EnableIncBtn decides
                    ' the button's final state.
                    EnableIncBtn()
                Else
                    MsgBox("Please enter a part number in the textbox", MsgBoxStyle.Exclamation)
                    txtBuyXref.Focus()
                End If
            Else
                MsgBox("Please select a radio button at the top of the window", MsgBoxStyle.Exclamation)
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        ' Placed after the Try so the cursor is reset both on success and after a caught error;
        ' any message box in the Try appears while the wait cursor is still set.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Calls GetBuyNew on the primary or backup service, turns each record in the AC and AC1 tables
    ''' into a row, and binds the result to flxGrid with helper columns hidden.
    ''' </summary>
    Private Sub DisplayBuyersGrid(ByVal PartNo As String)

        Try
            ''Hiding Sendtapart button
            cmdInclude.Visible = False

            ' The order in which columns are added here sets the bound column order. If column 0
            ' is the unbound one hidden below, Make through Supplier fall in columns 1 to 5, so
            ' Insert(6) places the image column right after Supplier and pushes Pos to column 7.
            Dim dt As New DataTable

            ''<Add columns to the datatable
            Dim idc As DataColumn

            idc = New DataColumn("Make", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("Model", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("Reg Years", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("Fitment", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("Supplier", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("Pos", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("ImgPath", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("Id", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("Year", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("EngS", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("SModel", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("SProdCode", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("ModelDesc", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            idc = New DataColumn("ProdCode", Type.GetType("System.String"))
            dt.Columns.Add(idc)

            ''>

            'Save the part number under the Buyers radiobutton in a global variable that is used after discontinued part's replacement
            savedPartNo = txtBuyXref.Text

            ''<

            '' Create a WS reference
            Dim xref As DataSet
            ' RunBackupURL picks which service object answers; both are called with the same
            ' arguments.
            If RunBackupURL = False Then
                xref = ACwebPrimaryAllServices.GetBuyNew(PartNo, 4)
            Else
                xref = AcwebBackupAllServices.GetBuyNew(PartNo, 4)
            End If

            ' Both the AC and AC1 tables must be present in the returned DataSet. A missing table
            ' throws here and lands in the Catch, which reports it.
            If xref.Tables("AC").Rows.Count > 0 Then
                For Each row As DataRow In xref.Tables("AC").Rows
                    Dim dr As DataRow
                    dr = dt.NewRow

                    ' Each record is one caret-delimited string. Indexes 0 to 13 are read
                    ' unconditionally, so a record with fewer than 14 fields throws, and the
                    ' Catch below reports the error and leaves the grid empty.
                    Dim strHeader() As String = row.Item(0).ToString.Split(CChar("^"))

                    ' Worked example: "A^B^C^D^E^F^G^H^I^J^K^L^M^N" has 14 fields and maps Make=A,
                    ' Model=B, Reg Years=C, Fitment=D, Supplier=E, ImgPath=F, ModelDesc=G,
                    ' SModel=H, EngS=I, Year=J, SProdCode=K, ProdCode=M, Id=N. Index 11 (L) is not
                    ' read.
                    dr.Item("Make") = strHeader(0)
                    dr.Item("ModelDesc") = strHeader(6)
                    dr.Item("Model") = strHeader(1)
                    dr.Item("Reg Years") = strHeader(2)
                    dr.Item("Fitment") = strHeader(3)
                    dr.Item("Supplier") = strHeader(4)
                    ' Pos is filled only when a record has 15 or more fields; otherwise the cell
                    ' stays DBNull, because these columns have no default value.
                    If strHeader.Count > 14 Then
                        dr.Item("Pos") = strHeader(14)
                    End If
                    dr.Item("ImgPath") = strHeader(5)
                    dr.Item("Id") = strHeader(13)
                    dr.Item("Year") = strHeader(9)
                    dr.Item("SModel") = strHeader(7)
                    dr.Item("EngS") = strHeader(8)
                    dr.Item("SProdCode") = strHeader(10)
                    dr.Item("ProdCode") = strHeader(12)
                    dt.Rows.Add(dr)
                Next
            End If

            ' AC1 records are parsed exactly like AC records and appended after them, so the grid
            ' lists every AC row first.
            If xref.Tables("AC1").Rows.Count > 0 Then
                For Each row1 As DataRow In xref.Tables("AC1").Rows
                    Dim dr1 As DataRow
                    dr1 = dt.NewRow

                    Dim strHeader1() As String = row1.Item(0).ToString.Split(CChar("^"))

                    dr1.Item("Make") = strHeader1(0)
                    dr1.Item("ModelDesc") = strHeader1(6)
                    dr1.Item("Model") = strHeader1(1)
                    dr1.Item("Reg Years") = strHeader1(2)
                    dr1.Item("Fitment") = strHeader1(3)
                    dr1.Item("Supplier") = strHeader1(4)
                    If strHeader1.Count > 14 Then
                        dr1.Item("Pos") = strHeader1(14)
                    End If
                    dr1.Item("ImgPath") = strHeader1(5)
                    dr1.Item("Id") = strHeader1(13)
                    dr1.Item("Year") = strHeader1(9)
                    dr1.Item("SModel") = strHeader1(7)
                    dr1.Item("EngS") = strHeader1(8)
                    dr1.Item("SProdCode") = strHeader1(10)
                    dr1.Item("ProdCode") = strHeader1(12)
                    dt.Rows.Add(dr1)
                Next
            End If

            ' With zero rows nothing is bound, and the grid the caller cleared stays empty.
            If dt.Rows.Count > 0 Then
                flxGrid.AllowFiltering = True
                flxGrid.DataSource = dt

                'hide unattached cols
                flxGrid.Cols(0).Visible = False

                '<insert a col for the image button
                flxGrid.Cols.Insert(6)
                ' The inserted column is unbound and narrow because it only holds the picture
                ' button placed by SetImageCol.
                flxGrid.Cols(6).Width = 20
                '>
                '< make attached cols not visible
                flxGrid.Cols("ImgPath").Visible = False
                flxGrid.Cols("Id").Visible = False
                flxGrid.Cols("Year").Visible = False
                flxGrid.Cols("EngS").Visible = False
                flxGrid.Cols("SModel").Visible = False
                flxGrid.Cols("SProdCode").Visible = False
                flxGrid.Cols("ProdCode").Visible = False
                flxGrid.Cols("ModelDesc").Visible = False
                '>
                flxGrid.Cols("Fitment").Caption = "Description"
                flxGrid.AutoSizeCols()
                ' This renames the grid control itself at runtime, not a column.
                flxGrid.Name = "Buyers"
                lblPrefSupp.Visible = False

                'Placing picture button
                SetImageCol(6)

                ' The image and the side grid are filled only when rows were bound, after the
                ' hidden columns are set up.
                DisplayPartImage()

                PopulateSinfo()


                ' Highlight the line
                ACSetHighlightedLine(flxGrid)

            End If
        Catch ex As Exception
            ' The error is logged and shown here, so cmdDisplay_Click sees no exception and still resets
            ' the cursor.
            WriteAClog("DisplayBuyersGrid - " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

End Class
End Namespace
