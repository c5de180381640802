' Lists the data sections changed in the last fourteen days and shows, for a chosen section, its
' new parts, removed parts and new vehicles. Display loads section rows from a web service into
' RepD, the grdPref grid shows them, and grdPref_OwnerDrawCell colours each row from RepD's marker
' columns. cmdReport fetches one section's change report as XML, cmdStock rebinds those part grids
' to stock data, Print1 prints them and cmdExport writes the section list as text. RepD is read
' through NewIndex, which depends on ScrType, so xWhichScreen must be set before the form loads,
' because Load already calls Display. Option Compare Text makes the =, InStr and Select Case
' string tests here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Xml


Namespace Dalnoren
Public Class FrmSecUpdateRpt

    ''' <summary>
    ''' Prefix for every E7000 call; the current method's name is appended, so each error report
    ''' names this form and the failing routine.
    ''' </summary>
    Private ModuleName As String = "frmSecUpdateRpt/"

    Private ActiveFrame As String    'Which frame is running??
    Private ToolTip1 As New System.Windows.Forms.ToolTip 'ToolTips
    Private MForm As MainForm
    Private Resizing As Boolean 'Column being sized?
    Private PrSgrpAR() As String 'Selected pref groups
    Private PrefAr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()  'Current pref group
    Private TmpA As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()    'Temp array
    ''' <summary>
    ''' Holds one row per section: code, description, supplier, date, a sort key with a marker, and
    ''' a V7/V8 flag. Columns are always addressed through NewIndex, except where the grid column is
    ''' used directly.
    ''' </summary>
    Private RepD As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()    'Report files
    Private AllGrdDets As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    ''' <summary>
    ''' Filled only by the xGridArray setter, with sixteen columns per supplier price entry.
    ''' </summary>
    Private ApartGrd As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Private PrefStr As String 'Legacy pref.
    Private ScrType As Integer 'What type of screen is this?
    Private Pwok As Boolean 'Password checked?
    Private HeadClick As Boolean
    ''' <summary>
    ''' Flips on each header click; False, the starting value, makes the next sort descending and
    ''' True makes it ascending.
    ''' </summary>
    Private Xord As Boolean 'Last column sort order
    Private UseFilters As Boolean 'Filters?
    Public _displayQuery As Boolean
    ''' <summary>
    ''' Builds ApartGrd from the part numbers in column 4 of the given array. Each part is priced
    ''' through ACLink, each new supplier entry in the reply becomes one row, stock quantities are
    ''' summed, and a second ACLink call swaps sub-part numbers for the codes it returns.
    ''' </summary>
    Public WriteOnly Property xGridArray() As XArrayDBObject.XArrayDB
        Set(ByVal value As XArrayDBObject.XArrayDB)
            Try
                Dim myCost As String = String.Empty
                Dim myPart As String = String.Empty
                Dim myLine As String = String.Empty
                Dim myRow As Integer
                Dim myRowQte As Integer
                Dim i As Integer
                Dim myArrayStr As String = String.Empty
                Dim myCostIndicator As String = String.Empty
                Dim myList As String = String.Empty
                Dim myCostA As String = String.Empty
                Dim myStockA As String = String.Empty
                Dim mystock As String = String.Empty
                Dim myLastVrm As String = String.Empty

                ' APQuitCat below leaves its reply in ACLink.LastVRM, so the caller's value is
                ' kept here and put back once the lookup is done.
                myLastVrm = ACLink.LastVRM

                ApartGrd.Clear()
                ' No rows and columns 0 to 15, so AppendRows can grow the array one entry at a
                ' time.
                ApartGrd.ReDim(-1, -1, 0, 15)
                ' Runs before the loop, ahead of the APGetPrices calls that pass Cust1 and Cust2.
                PopAPCust()
                For i = 0 To value.UpperBound(1)
                    myPart = value(i, 4)
                    ' A part is skipped when it is blank or when its text already occurs anywhere
                    ' in myList, the comma list of added supplier fields. InStr matches
                    ' substrings, so part "AB" is skipped once myList holds "XAB1,".
                    If Trim(myPart) = String.Empty Or InStr(myList, Trim(myPart)) > 0 Then myPart = String.Empty
                    If Not Trim(myPart) = String.Empty Then
                        ' myCost is then read as a "^"-separated list of entries whose parts are
                        ' "~"-separated.
                        ACLink.APGetPrices(myPart, myLine, Cust1, Cust2, myCost)
                        WriteAClog(myCost)
                        If Not Trim(myCost) = String.Empty Then
                            ' Each pass takes the next "^" entry out of myCost with TrimField; the
                            ' loop ends only once myCost is empty.
                            Do Until myCost = String.Empty
                                myArrayStr = TrimField(myCost, "^")
                                ' An entry is added only when its first "~" field is not yet in
                                ' myCostA and the entry does not start with "*"; this is again a
                                ' substring test, so a field that is part of an earlier one is
                                ' also dropped.
                                If InStr(myCostA, field(myArrayStr, "~", 1)) = 0 And Not Strings.Left(myArrayStr, 1) = "*" Then
                                    myCostA = myCostA & field(myArrayStr, "~", 1) & ","
                                    myList = myList & field(myArrayStr, "~", 1) & ","
                                    ' Non-blank sub-part fields (position 16) are gathered once
                                    ' each, as Qte values joined by commas, for the single PSUPP
                                    ' request after the loop.
                                    If Trim(field(myArrayStr, "~", 16)) <> String.Empty Then
                                        If InStr(myStockA, field(myArrayStr, "~", 16)) = 0 Then
                                            myStockA = myStockA & Qte(field(myArrayStr, "~", 16)) & ","
                                        End If
                                    End If
                                    myRowQte = 0
                                    ApartGrd.AppendRows(1)
                                    myRow = ApartGrd.UpperBound(1)
                                    ApartGrd(myRow, 0) = field(myArrayStr, "~", 1)   'Supplier
                                    ApartGrd(myRow, 1) = field(myArrayStr, "~", 2)   'Description
                                    ApartGrd(myRow, 4) = field(myArrayStr, "~", 3)   'Part
                                    ApartGrd(myRow, 5) = field(myArrayStr, "~", 4)   'Uom
                                    ApartGrd(myRow, 3) = field(myArrayStr, "~", 5)   'Cost
                                    ' Column 15 copies the cost; when myCostIndicator is "a" the
                                    ' copy gets that prefix and the indicator is cleared, so only
                                    ' one row carries it.
                                    If myCostIndicator = "a" Then
                                        ApartGrd(myRow, 15) = myCostIndicator & ApartGrd(myRow, 3)
                                        myCostIndicator = String.Empty
                                    Else
                                        ApartGrd(myRow, 15) = ApartGrd(myRow, 3)
                                    End If
                                    ApartGrd(myRow, 6) = field(myArrayStr, "~", 6)   'Multiple ?
                                    ' A blank minimum quantity is stored as "0" so the column
                                    ' always holds a number.
                                    If field(myArrayStr, "~", 8) = String.Empty Then
                                        ApartGrd(myRow, 7) = "0"                 'Minimum Quantity
                                    Else
                                        ApartGrd(myRow, 7) = field(myArrayStr, "~", 8)
                                    End If
                                    ApartGrd(myRow, 8) = field(myArrayStr, "~", 7)   'Pricing Callup


                                    'Total Quantity in stock
                                    Dim myStkWh As String = "(T)"
                                    ' Stock sits in segments after each "(T)" marker, with the
                                    ' quantity between "!" and "@". Segments 2 to count+1 are read
                                    ' and only positive values are added. For
                                    ' "…(T)W1!3@a(T)W2!-1@b" this gives 3, since -1 is ignored.
                                    Dim myCt As Integer = field_max(myArrayStr, myStkWh) + 1
                                    For myloop = 2 To myCt
                                        mystock = field(myArrayStr, "(T)", myloop)
                                        mystock = field(mystock, "!", 2)
                                        mystock = field(mystock, "@", 1)
                                        If Val(mystock) > 0 Then
                                            myRowQte = myRowQte + Val(mystock)
                                        End If
                                    Next
                                    ' The "(TO)" segments are summed the same way into the same
                                    ' total; "(T)" never matches inside "(TO)", so no segment is
                                    ' counted twice.
                                    myStkWh = "(TO)"
                                    myCt = field_max(myArrayStr, myStkWh) + 1
                                    For myloop = 2 To myCt
                                        mystock = field(myArrayStr, "(TO)", myloop)
                                        mystock = field(mystock, "!", 2)
                                        mystock = field(mystock, "@", 1)
                                        If Val(mystock) > 0 Then
                                            myRowQte = myRowQte + Val(mystock)
                                        End If
                                    Next

                                    ApartGrd(myRow, 9) = myRowQte    'Total in stock
                                    ApartGrd(myRow, 10) = field(myArrayStr, "~", 13) 'Flyer date
                                    ApartGrd(myRow, 11) = field(myArrayStr, "~", 14) 'Deal 
                                    ApartGrd(myRow, 12) = Trim(field(myArrayStr, "~", 16)) 'Sub Part

                                End If
                            Loop
                        End If
                    End If
                Next
                'Get subcodes
                If Not Trim(myStockA) = String.Empty Then
                    Dim i1, i2 As Integer
                    Dim myVrm As String = String.Empty
                    Dim myPrtC As String = String.Empty
                    ' Drops the trailing comma left by the append loop.
                    If Strings.Right(Trim(myStockA), 1) = "," Then myStockA = Strings.Left(myStockA, Len(myStockA) - 1)

                    WriteAClog("PSUPP=" & myStockA)
                    ' The reply in LastVRM is read as "^"-separated "part-code" pairs.
                    ACLink.APQuitCat("PSUPP=" & myStockA)
                    If Trim(ACLink.LastVRM) <> String.Empty Then

                        'Supplier Code 
                        For i1 = 0 To ApartGrd.UpperBound(1) Step 1
                            myPrtC = ApartGrd(i1, 12) 'Part number

                            For i2 = 1 To field_max(ACLink.LastVRM, "^") Step 1
                                If field(field(ACLink.LastVRM, "^", i2), "-", 1) = myPrtC Then
                                    myVrm = field(field(ACLink.LastVRM, "^", i2), "-", 2)
                                    ApartGrd(i1, 12) = myVrm
                                    Exit For
                                End If
                            Next

                        Next
                    End If
                End If

                ' Restores the value saved at the start.
                ACLink.LastVRM = myLastVrm
                ' Rows end up ordered by the multiple field, column 6, compared as integers in
                ' ascending order.
                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 6, SortOrder.XORDER_ASCEND, DataType.XTYPE_INTEGER)
            Catch ex As Exception
                ' An exception stops the build, and any rows already appended stay in ApartGrd.
                E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
            End Try
        End Set
    End Property

    Public Property DisplayQuery() As Boolean
        Get
            Return _displayQuery
        End Get
        Set(ByVal value As Boolean)
            _displayQuery = value
        End Set
    End Property

    ''' <summary>
    ''' Sets ScrType, which NewIndex reads to choose RepD columns; it has no effect on the list
    ''' already built during Load.
    ''' </summary>
    Public WriteOnly Property xWhichScreen() As Integer
        Set(ByVal value As Integer)
            ScrType = value
        End Set
    End Property
    Friend WriteOnly Property _MainForm() As MainForm
        Set(value As MainForm)
            MForm = value
        End Set
    End Property

    ''' <summary>
    ''' Order matters: RepD is emptied first, the grid is prepared and widened to 22 columns, and
    ''' only then does Display fill it. Column 3 gets its white style after Display has set the
    ''' column layout.
    ''' </summary>
    Private Sub FrmSecUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Fman = New SYBEMEXFocusManager
            Fman.AddForm(Me)
            HeadClick = False
            UseFilters = False
            ActiveFrame = "MAIN"
            RepD.ReDim(-1, -1, 0, 0)
            SetupGrdPref()

            Dim s1 As C1.Win.C1FlexGrid.CellStyle
            s1 = grdPref.Styles.Add("Style1")
            s1.ForeColor = System.Drawing.Color.Black
            s1.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)

            Dim s2 As C1.Win.C1FlexGrid.CellStyle
            s2 = grdPref.Styles.Add("Style2")
            s2.ForeColor = System.Drawing.Color.Black
            s2.BackColor = System.Drawing.Color.Lime


            Dim s3 As C1.Win.C1FlexGrid.CellStyle
            s3 = grdPref.Styles.Add("Style3")
            s3.ForeColor = System.Drawing.Color.Black
            s3.BackColor = System.Drawing.Color.White
            grdPref.Cols.Count = 22
            CentreMe(Me)
            Prileriaise(Me)
            cmdPrint.Visible = False
            cmdStock.Visible = False
            ' F4 can reach the stock button only when it is enabled here.
            If ApartLink Then cmdStock.Enabled = True Else cmdStock.Enabled = False
            Display()
            grdPref.Cols(3).Style = grdPref.Styles("Style3")
            ACSetHighlightedLine(grdPref)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Escape and F6 always fire their buttons; F2, F3 and F4 fire only when the button is both
    ''' visible and enabled. F5 does not suppress the key press, unlike the other keys.
    ''' </summary>
    Private Sub FrmSecUpdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    cmdQuit.PerformClick()
                Case Keys.F2
                    e.SuppressKeyPress = True
                    If cmdReport.Enabled And cmdReport.Visible Then
                        cmdReport.PerformClick()
                    End If
                Case Keys.F3
                    e.SuppressKeyPress = True
                    If cmdV7List.Enabled And cmdV7List.Visible Then
                        cmdV7List.PerformClick()
                    End If
                Case Keys.F4
                    e.SuppressKeyPress = True
                    If cmdStock.Visible And cmdStock.Enabled Then
                        cmdStock.PerformClick()
                    End If
                Case Keys.F5
                    If cmdPrint.Visible Then
                        cmdPrint.PerformClick()
                    End If
                Case Keys.F6
                    e.SuppressKeyPress = True
                    cmdExport.PerformClick()
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Quit works in two levels: with the report panel open it goes back to the section list,
    ''' otherwise it disposes the form.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Try
            If Panel2.Visible Then
                Panel2.Visible = False
                Panel1.Visible = True
                cmdReport.Visible = True
                cmdV7List.Visible = True
                cmdPrint.Visible = False
                cmdStock.Visible = False
            Else
                Me.Dispose()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Print1()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only from the list view: it swaps the panels and buttons, then asks the server for the
    ''' selected section's report. The "~" fields 2, 3 and 4 of the first AC element hold the new
    ''' parts, removed parts and new vehicles, each "^"-separated.
    ''' </summary>
    Private Sub cmdReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReport.Click
        Dim Section As String
        Try
            If Not Panel2.Visible Then
                Panel2.Visible = True
                Panel1.Visible = False
                cmdReport.Visible = False
                cmdV7List.Visible = False
                cmdPrint.Visible = True
                cmdStock.Visible = True

                lstNewPrt.Items.Clear()
                lstDelPrt.Items.Clear()
                lstNewVeh.Items.Clear()

                lblNewPrt.Text = String.Empty
                lblDelPrt.Text = String.Empty
                lblNewVeh.Text = String.Empty

                Dim dNewP As New DataTable
                dNewP.Columns.Add("Part")
                Dim dDelP As New DataTable
                dDelP.Columns.Add("Part")
                Dim _XmlDoc As XmlDocument
                Dim _XmlNodes As XmlNodeList
                ' With no sections loaded no request is made, and the panel shows empty grids and
                ' zero totals.
                If RepD.UpperBound(1) >= 0 Then
                    Dim dr As DataRow

                    Me.Cursor = Cursors.WaitCursor
                    ' The selected grid row indexes RepD directly, and the label shows supplier
                    ' then description.
                    lblDet.Text = RepD(GetRow(grdPref), NewIndex(2)) & " - " & RepD(GetRow(grdPref), NewIndex(1))
                    Section = RepD(GetRow(grdPref), NewIndex(0))
                    Dim _ReturnData As String = String.Empty
                    XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&Mamc=" & Section & "&Sg=0&Mfg=0&modl=0&Supp=&V=22&Lim=0"
                    _XmlDoc = New XmlDocument
                    Dim errAdd As String = String.Empty
                    If GetRemoteXML(XmlUrl, _XmlDoc, errAdd) Then
                        ' The first AC element is read only when the document's second child node
                        ' has children; otherwise _ReturnData stays empty and nothing is listed.
                        If _XmlDoc.ChildNodes(1).ChildNodes.Count > 0 Then
                            _XmlNodes = _XmlDoc.GetElementsByTagName("AC")
                            If _XmlNodes.Count > 0 Then _ReturnData = _XmlNodes.Item(0).InnerText

                        End If
                    Else
                        ' On a failed fetch the error goes to VRMErr and the panel still opens,
                        ' with zero totals.
                        VRMErr = "Parse error = " & errAdd
                    End If
                    _XmlNodes = Nothing
                    _XmlDoc = Nothing
                    Dim tmpStr As String
                    If Trim(_ReturnData) <> String.Empty Then
                        ' Blank entries are skipped. Each new part goes both into dNewP, which
                        ' feeds the grid, and into lstNewPrt, whose count gives the total and
                        ' which Print1 reads.
                        tmpStr = field(_ReturnData, "~", 2)
                        For i = 1 To field_max(tmpStr, "^") + 1
                            If Trim(field(tmpStr, "^", i)) <> String.Empty Then
                                dr = dNewP.NewRow
                                dr(0) = field(tmpStr, "^", i)
                                dNewP.Rows.Add(dr)
                                lstNewPrt.Items.Add(field(tmpStr, "^", i))
                            End If
                        Next
                        ' Removed parts are stored twice in the same way; Print1 reads their text
                        ' from lstDelPrt.
                        tmpStr = field(_ReturnData, "~", 3)
                        For i = 1 To field_max(tmpStr, "^") + 1
                            If Trim(field(tmpStr, "^", i)) <> String.Empty Then
                                dr = dDelP.NewRow
                                dr(0) = field(tmpStr, "^", i)
                                dDelP.Rows.Add(dr)
                                lstDelPrt.Items.Add(field(tmpStr, "^", i))
                            End If
                        Next
                        ' Vehicles go only to the list box, and no table is built for them.
                        tmpStr = field(_ReturnData, "~", 4)
                        For i = 1 To field_max(tmpStr, "^") 'No subverts 
                            If Trim(field(tmpStr, "^", i)) <> String.Empty Then
                                lstNewVeh.Items.Add(field(tmpStr, "^", i))
                            End If
                        Next
                    End If
                End If
                ' Column 0 of the bound grid is hidden and the last column is stretched to fill
                ' the width.
                flxNewPrt.DataSource = dNewP
                flxNewPrt.Cols(0).Visible = False
                flxNewPrt.ExtendLastCol = True

                flxDelPrts.DataSource = dDelP
                flxDelPrts.Cols(0).Visible = False
                flxDelPrts.ExtendLastCol = True
                lblNewPrt.Text = "Total = " & lstNewPrt.Items.Count
                lblDelPrt.Text = "Total = " & lstDelPrt.Items.Count
                lblNewVeh.Text = "Total = " & lstNewVeh.Items.Count

            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The button's text is its state. "V7 List/3" means the section list is shown, so a click
    ''' loads the server's V7 list (V=44) into RepD. Any other text means the V7 list is shown, so a
    ''' click re-enables the report button and rebuilds the normal list through Display.
    ''' </summary>
    Private Sub cmdV7List_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdV7List.Click
        Dim SPrepD As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
        Dim _XmlDoc As XmlDocument
        Dim _XmlNodes As XmlNodeList

        Try

            If cmdV7List.Text = "V7 List/3" Then
                List1.Items.Clear()
                cmdReport.Enabled = False

                grdPref.Cols(3).Caption = "Data Section Code"
                Label3.Text = "Total Sections = 0"
                Label4.Text = "Total Suppliers = 0"
                Label1.Visible = False
                lblEPSmail.Visible = False
                Label21.Visible = False
                ' The caption is switched before the fetch, so the next click goes back even when
                ' the fetch fails.
                cmdV7List.Text = "Latest/3"

                Me.Cursor = Cursors.WaitCursor
                RepD.ReDim(-1, -1, 0, 5)

                ClearRows(grdPref)
                XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&Mamc=" & SYBEMEXCode & "&Sg=&Mfg=0&modl=0&Supp=&V=44&Lim=0"
                _XmlDoc = New XmlDocument
                Dim errAdd As String = String.Empty
                If GetRemoteXML(XmlUrl, _XmlDoc, errAdd) Then
                    If _XmlDoc.ChildNodes(1).ChildNodes.Count > 0 Then
                        _XmlNodes = _XmlDoc.GetElementsByTagName("AC")
                        ' One RepD row per AC element; with no elements the upper bound is -1 and
                        ' the grid is not refreshed below.
                        RepD.ReDim(0, _XmlNodes.Count - 1, 0, 5)

                        For i = 0 To _XmlNodes.Count - 1
                            RepD(i, NewIndex(0)) = "" 'Parent ACPart
                            ' Element fields 3, 2 and 1 fill description, search code and
                            ' category; column 0 is left blank in this view.
                            RepD(i, NewIndex(1)) = Trim(field(_XmlNodes.Item(i).InnerText, "^", 3)) 'Desc
                            RepD(i, NewIndex(2)) = Trim(field(_XmlNodes.Item(i).InnerText, "^", 2)) 'General search code
                            RepD(i, NewIndex(3)) = Trim(field(_XmlNodes.Item(i).InnerText, "^", 1)) 'Part table category
                            RepD(i, NewIndex(4)) = "" 'Junk
                            ' List1 keeps each search code once, and its count is shown as the
                            ' supplier total.
                            If Not InList(List1, RepD(i, NewIndex(2))) Then List1.Items.Add(RepD(i, NewIndex(2)))
                        Next

                        Label3.Text = "Total Sections : " & _XmlNodes.Count
                        Label4.Text = "        Total Suppliers : " & List1.Items.Count
                        ' DoingEvents makes grdPref_OwnerDrawCell return at once while messages
                        ' are pumped.
                        DoingEvents = True
                        Application.DoEvents()
                        DoingEvents = False
                        _XmlNodes = Nothing


                    End If
                Else
                    VRMErr = "Parse error = " & errAdd
                End If
                _XmlDoc = Nothing
                If RepD.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(grdPref, RepD)
                    SetRow(grdPref, 0)
                End If
            Else
                cmdReport.Enabled = True
                cmdV7List.Text = "V7 List/3"
                Label3.Visible = True
                Label4.Visible = True
                Display()
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub grdPref_KeyUp(sender As Object, e As KeyEventArgs) Handles grdPref.KeyUp
        ACSetHighlightedLine(grdPref)
    End Sub

    Private Sub grdPref_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPref.MouseDown
        ACSetHighlightedLine(grdPref)
    End Sub
    ''' <summary>
    ''' Edits are copied back into RepD at the same row and grid column, but only while UseFilters
    ''' is False, so RepD matches what the grid shows.
    ''' </summary>
    Private Sub grdPref_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles grdPref.ValidateEdit
        Try
            If Not UseFilters Then
                If Not grdPref.Editor Is Nothing Then
                    RepD(GetRow(grdPref), grdPref.Col) = grdPref.Editor.Text
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Set while a column is being resized, so the click that ends a resize does not sort the grid.
    ''' </summary>
    Private Sub grdPref_BeforeResizeColumn(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles grdPref.BeforeResizeColumn
        Try

            Resizing = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub grdPref_AfterResizeColumn(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles grdPref.AfterResizeColumn
        Try

            Resizing = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' A header click sorts RepD by the clicked column and alternates the direction through Xord.
    ''' Dates are compared as dates for the "VRM Query Report" caption, for the description column
    ''' under "Data Query Report", for columns NewIndex(4), NewIndex(11) and 3; all others are
    ''' compared as strings. The grid is then refilled and its first row selected.
    ''' </summary>
    Private Sub grdPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdPref.Click
        Try
            If grdPref.HitTest.Row = 0 Then

                If Not Resizing Then
                    If RepD.UpperBound(1) > -1 Then
                        HeadClick = True
                        Dim myCol As Integer = grdPref.HitTest.Column
                        If Xord Then
                            If Me.Text = "VRM Query Report" Or (Me.Text = "Data Query Report" And myCol = NewIndex(1)) Or myCol = NewIndex(4) Or myCol = NewIndex(11) Then
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), myCol, SortOrder.XORDER_ASCEND, DataType.XTYPE_DATE)
                            ElseIf myCol = 3 Then
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), myCol, SortOrder.XORDER_ASCEND, DataType.XTYPE_DATE)

                            Else
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), myCol, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

                            End If
                            Xord = False
                        Else
                            If Me.Text = "VRM Query Report" Or (Me.Text = "Data Query Report" And myCol = NewIndex(1)) Or myCol = NewIndex(4) Or myCol = NewIndex(11) Then
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), myCol, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE)
                            ElseIf myCol = 3 Then
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), myCol, SortOrder.XORDER_DESCEND, DataType.XTYPE_DATE)
                            Else
                                RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), myCol, SortOrder.XORDER_DESCEND, DataType.XTYPE_STRING)
                            End If
                            Xord = True
                        End If
                        UpdateTdbGrid(grdPref, RepD)
                        SetRow(grdPref, 0)
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' The tooltip is refreshed for whatever cell is under the pointer.
    ''' </summary>
    Private Sub grdPref_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPref.MouseMove
        Try
            SetToolTip(grdPref, ToolTip1)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub TScmd_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Does nothing until the form's window exists. The labels are hidden and then shown again, and
    ''' cmdV7List is shown only when RunBackupURL is False.
    ''' </summary>
    Private Sub ToggleFrame(ByRef fraObject As Control)
        Try
            If Not Me.Created Then Exit Sub

            Label1.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Label21.Visible = False
            lblEPSmail.Visible = False
            If Not RunBackupURL Then cmdV7List.Visible = True
            cmdQuit.Visible = True
            cmdReport.Visible = True
            Label1.Visible = True
            Label3.Visible = True
            Label4.Visible = True
            Label21.Visible = True
            lblEPSmail.Visible = True
            ActiveFrame = "MAIN"

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares an empty grid: all columns hidden, every row after the fixed header removed,
    ''' whole-row selection, and owner drawing turned on so grdPref_OwnerDrawCell is called.
    ''' </summary>
    Private Sub SetupGrdPref()
        Try
            grdPref.Rows.DefaultSize = TwipIt(1400)
            grdPref.Rows(0).Height = 17
            For i = 0 To grdPref.Cols.Count - 1
                grdPref.Cols(i).Visible = False
            Next
            grdPref.ScrollBars = ScrollBars.Vertical

            grdPref.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
            grdPref.Rows.RemoveRange(grdPref.Rows.Fixed, grdPref.Rows.Count - grdPref.Rows.Fixed)
            grdPref.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            grdPref.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
            grdPref.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the report shown on the panel in three text columns: new parts, removed parts and new
    ''' vehicles. A courier font keeps the PadRight spacing lined up.
    ''' </summary>
    Private Sub Print1()
        Dim prtr As Printer
        Dim lcount, xcount As Integer
        Dim NewP, DelP, lstD As String
        Try
            prtr = New Printer
            ' Cancelling the printer dialog returns before the cursor changes or anything is
            ' printed.
            If prtr.ShowPrinter = DialogResult.Cancel Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            prtr.Print()
            prtr.Font = "Courier New"
            prtr.FontBold = True
            prtr.FontSize = 14
            prtr.Print("Supplier Data Report for " & lblDet.Text, False)
            prtr.FontBold = True
            prtr.FontSize = 10
            prtr.Print()
            prtr.FontBold = True
            prtr.Print("Date : " & Format(Now, "dd MMMM yyyy"), False)
            prtr.FontBold = False
            prtr.Print()
            prtr.Print()
            prtr.FontBold = True
            prtr.Print("New Parts".PadRight(30, " "c) & "Removed Parts".PadRight(30, " "c) & "New Vehicles", False)
            ' Once cmdStock has rebound the grids to more than two columns, each part column is
            ' split into part and free quantity, 15 characters each.
            If flxNewPrt.Cols.Count > 2 Then
                prtr.Print()
                prtr.Print("Part".PadRight(15, " "c) & "Free".PadRight(15, " "c) & "Part".PadRight(15, " "c) & "Free".PadRight(15, " "c), False)
            End If

            prtr.Print()
            prtr.FontBold = False
            If flxNewPrt.Rows.Count > 0 Or flxDelPrts.Rows.Count > 0 Or lstDelPrt.Items.Count > 0 Then

                ' The line count is the largest of the grid row counts (which include the header)
                ' and the vehicle count.
                xcount = flxNewPrt.Rows.Count
                If xcount < flxDelPrts.Rows.Count Then xcount = flxDelPrts.Rows.Count
                If xcount < lstNewVeh.Items.Count Then xcount = lstNewVeh.Items.Count

                Dim prtline, prt2 As String
                prtline = ""
                prt2 = ""
                For lcount = 0 To xcount Step 1
                    NewP = ""
                    DelP = ""
                    prtline = ""
                    prt2 = ""
                    lstD = ""
                    If lcount < flxNewPrt.Rows.Count And Not lcount = 0 Then
                        NewP = flxNewPrt.Rows(lcount)(1)
                        If flxNewPrt.Cols.Count > 2 Then prtline = flxNewPrt.Rows(lcount)(2)
                    Else
                        NewP = String.Empty
                    End If
                    If lcount <= lstDelPrt.Items.Count And Not lcount = 0 Then
                        DelP = lstDelPrt.Items(lcount - 1)
                        If flxDelPrts.Cols.Count > 2 Then prt2 = flxDelPrts.Rows(lcount)(2)
                    Else
                        DelP = String.Empty
                    End If

                    If lcount < lstNewVeh.Items.Count Then
                        lstD = lstNewVeh.Items(lcount)
                    Else
                        lstD = String.Empty
                    End If

                    If flxDelPrts.Cols.Count > 2 Then
                        prtr.Print(NewP.PadRight(15, " "c) & prtline.PadRight(15, " "c) & DelP.PadRight(15, " "c) & prt2.PadRight(15, " "c) & lstD)
                    Else
                        prtr.Print(NewP.PadRight(30, " "c) & DelP.PadRight(30, " "c) & lstD)
                    End If

                Next


            End If

            ' Sends the page to the printer.
            prtr.EndDoc()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Turns a three-letter month name, in place, into its two-digit number, for example "mar" into
    ''' "03"; any other text is left unchanged.
    ''' </summary>
    Private Sub GetMonth(ByRef NwMnth As String)
        Try
            Select Case UCase(NwMnth)
                Case "JAN"
                    NwMnth = "01"
                Case "FEB"
                    NwMnth = "02"
                Case "MAR"
                    NwMnth = "03"
                Case "APR"
                    NwMnth = "04"
                Case "MAY"
                    NwMnth = "05"
                Case "JUN"
                    NwMnth = "06"
                Case "JUL"
                    NwMnth = "07"
                Case "AUG"
                    NwMnth = "08"
                Case "SEP"
                    NwMnth = "09"
                Case "OCT"
                    NwMnth = "10"
                Case "NOV"
                    NwMnth = "11"
                Case "DEC"
                    NwMnth = "12"
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Maps a logical column to a RepD column for the current screen type. Type 4 moves 13 to 4 and
    ''' shifts 4 to 12 up by one, so 5 gives 6. Type 5, for two SYBEMEXCode values, moves 19 to 0,
    ''' shifts everything below 19 up by one and keeps values above 19. Every other case returns the
    ''' index unchanged.
    ''' </summary>
    Private Function NewIndex(ByVal Index As Byte) As Byte
        Dim tmpIndex As Byte = 0
        Try
            If ScrType = 4 Then 'xSecUpdate
                If Index = 13 Then
                    tmpIndex = 4
                ElseIf Index > 3 And Index < 13 Then
                    tmpIndex = Index + 1
                Else
                    tmpIndex = Index
                End If
            ElseIf ScrType = 5 Then
                If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                    If Index = 19 Then
                        tmpIndex = 0
                    ElseIf Index > 19 Then
                        tmpIndex = Index
                    Else
                        tmpIndex = Index + 1
                    End If
                Else
                    tmpIndex = Index
                End If
            Else
                tmpIndex = Index
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

        Return tmpIndex

    End Function

    Private Sub FrmSecUpdate_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds RepD and the grid from the service's section list for the last fourteen days. Rows
    ''' whose section is in PrefAr2 become marked "^X" rows at the top; other rows are kept in
    ''' tmpArray with "^Z" and appended after them. IFA and FPS suppliers are left out.
    ''' </summary>
    Private Sub Display()
        Try
            Dim tmpArray As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
            Dim MPrefCount, RCnt, RepCount, TRecF As Integer
            Dim DnDv As DataSet = Nothing
            Dim MyDate, EndDate As String
            Dim myDate1 As DateTime

            RepD.Clear()
            RepD.ReDim(-1, -1, 0, 5)
            tmpArray.Clear()
            tmpArray.ReDim(-1, -1, 0, 5)
            ClearRows(grdPref)
            List1.Items.Clear()
            ToolTip1.SetToolTip(grdPref, "")
            ' The request covers today and the fourteen days before it, both as yyyy-MM-dd.
            EndDate = Format(Now, "yyyy-MM-dd")
            myDate1 = Now
            MyDate = Format(DateAdd(DateInterval.Day, -14, myDate1), "yyyy-MM-dd")
            Label1.Visible = True
            lblEPSmail.Visible = True
            Label21.Visible = True
            Label3.Text = "Total sections : 0"
            Label4.Text = "Total sections used : 0"
            RCnt = 0
            TRecF = 0
            ' One SYBEMEXCode value gets its data from CWREP and all others from GetSecInfo. The
            ' code then expects table 0, whose first column holds "^" records, and table 1, which
            ' has a "sec" column.
            If SYBEMEXCode = "EPS" Then
                DnDv = ACwebPrimaryAllServices.CWREP(UserName, Enc.Encr(Password), MyDate, EndDate, "0", "0", "", "9", 0)
            Else
                DnDv = ACwebPrimaryAllServices.GetSecInfo(UserName, Enc.Encr(Password), MyDate, EndDate)
            End If

            ' One slot per returned row. A preferred row from an excluded supplier still takes its
            ' slot, because MPrefCount rises anyway, and stays blank.
            RepD.ReDim(0, DnDv.Tables(0).Rows.Count - 1, 0, 5)
            MPrefCount = 0 : TRecF = 0
            For Each r1 As DataRow In DnDv.Tables(0).Rows
                RepCount = -1

                If Not PrefAr2 Is Nothing Then
                    RepCount = PrefAr2.Find(0, 0, field(r1(0), "^", 4), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                End If
                If RepCount >= 0 Then
                    If UCase(field(r1(0), "^", 1)) <> "IFA" And UCase(field(r1(0), "^", 1)) <> "FPS" Then
                        RCnt = RCnt + 1
                        RepD(MPrefCount, NewIndex(0)) = field(r1(0), "^", 4)
                        RepD(MPrefCount, NewIndex(1)) = field(r1(0), "^", 2)
                        RepD(MPrefCount, NewIndex(2)) = field(r1(0), "^", 1)
                        RepD(MPrefCount, NewIndex(3)) = field(r1(0), "^", 3)
                        ' Sort key: date, then supplier, then "^X". Both come from "^" fields, so
                        ' the marker is always the second "^" part that grdPref_OwnerDrawCell
                        ' tests.
                        RepD(MPrefCount, NewIndex(4)) = RepD(MPrefCount, NewIndex(3)) & RepD(MPrefCount, NewIndex(2)) & "^X"

                        ' Quotes in the section are doubled for the DataTable filter syntax. A
                        ' section listed in table 1 is flagged V8. Otherwise, when record field 5
                        ' equals the section, it is flagged V7, and if neither holds the flag
                        ' stays blank.
                        If DnDv.Tables(1).Select("sec ='" & Replace(field(r1(0), "^", 4), "'", "''") & "'").FirstOrDefault IsNot Nothing Then
                            RepD(MPrefCount, NewIndex(5)) = "V8"
                        ElseIf field(r1(0), "^", 5) = field(r1(0), "^", 4) Then
                            RepD(MPrefCount, NewIndex(5)) = "V7"
                        End If

                    End If


                    MPrefCount = MPrefCount + 1
                ElseIf UCase(field(r1(0), "^", 1)) <> "IFA" And UCase(field(r1(0), "^", 1)) <> "FPS" Then
                    ' Raises the upper bound to TRecF so each non-preferred row gets its own slot.
                    tmpArray.ReDim(0, TRecF, 0, 5)
                    tmpArray(TRecF, 0) = field(r1(0), "^", 4)
                    tmpArray(TRecF, 1) = field(r1(0), "^", 2)
                    tmpArray(TRecF, 2) = field(r1(0), "^", 1)
                    tmpArray(TRecF, 3) = field(r1(0), "^", 3)
                    tmpArray(TRecF, 4) = tmpArray(TRecF, 3) & tmpArray(TRecF, 2) & "^Z"

                    If DnDv.Tables(1).Select("sec ='" & Replace(field(r1(0), "^", 4), "'", "''") & "'").FirstOrDefault IsNot Nothing Then
                        tmpArray(TRecF, NewIndex(5)) = "V8"
                    ElseIf field(r1(0), "^", 5) = field(r1(0), "^", 4) Then
                        tmpArray(TRecF, NewIndex(5)) = "V7"
                    End If

                    TRecF = TRecF + 1
                End If
            Next
            grdPref.ScrollBars = ScrollBars.Vertical
            grdPref.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.AlwaysVisible

            ' This count still includes the blank slots, which are removed further down.
            Label3.Text = "Total sections : " & RepD.UpperBound(1) + 1
            Label4.Text = "Total sections used : " & RCnt
            ' A descending string sort puts the blank keys of unused slots last, so the RCnt
            ' filled rows occupy 0 to RCnt-1 before tmpArray is copied in from RCnt.
            RepD.QuickSort(RepD.LowerBound(1), RepD.UpperBound(1), 4, SortOrder.XORDER_DESCEND, DataType.XTYPE_STRING)
            tmpArray.QuickSort(tmpArray.LowerBound(1), tmpArray.UpperBound(1), 4, SortOrder.XORDER_DESCEND, DataType.XTYPE_STRING)
            RepCount = RCnt
            For TRecF = 0 To tmpArray.UpperBound(1)
                If Not Trim(tmpArray(TRecF, 0)) = String.Empty Then
                    RepD(RepCount, NewIndex(0)) = tmpArray(TRecF, 0)
                    RepD(RepCount, NewIndex(1)) = tmpArray(TRecF, 1)
                    RepD(RepCount, NewIndex(2)) = tmpArray(TRecF, 2)
                    RepD(RepCount, NewIndex(3)) = tmpArray(TRecF, 3)
                    RepD(RepCount, NewIndex(4)) = tmpArray(TRecF, 4)
                    RepD(RepCount, NewIndex(5)) = tmpArray(TRecF, 5)
                    RepCount = RepCount + 1
                End If
            Next

            grdPref.Rows.DefaultSize = 17

            grdPref.Cols(0).Width = TwipIt(1035.213)
            grdPref.Cols(1).Width = TwipIt(4094.929)
            grdPref.Cols(2).Width = TwipIt(3509.858)
            grdPref.Cols(3).Width = TwipIt(3179.906)
            grdPref.Cols(4).Width = TwipIt(1080.0)

            ' Only columns 1 to 3 are shown; of these only the date column can be edited, and it
            ' cannot be resized.
            For TRecF = 4 To grdPref.Cols.Count - 1 'Skip disc
                grdPref.Cols(TRecF).Visible = False
            Next
            grdPref.Cols(1).Visible = True
            grdPref.Cols(2).Visible = True
            grdPref.Cols(3).Visible = True

            grdPref.Cols(0).AllowEditing = False 'Is hidden
            grdPref.Cols(1).AllowEditing = False
            grdPref.Cols(2).AllowEditing = False
            grdPref.Cols(3).AllowEditing = True
            grdPref.Cols(3).AllowResizing = False

            grdPref.Cols(0).Caption = "Section"
            grdPref.Cols(1).Caption = "Section Description"
            grdPref.Cols(2).Caption = "Supplier"
            grdPref.Cols(3).Caption = "Date Modified"
            grdPref.Cols(4).Caption = String.Empty

            For RCnt = 1 To grdPref.Cols.Count - 1
                grdPref.Cols(RCnt).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
            Next
            Try
                ' Deletes rows whose section is blank. After a delete, RCnt steps back so the row
                ' that moved up is checked too. The loop's own Try drops any error so the grid
                ' still gets filled.
                For RCnt = 0 To RepD.UpperBound(1)
                    If RCnt > RepD.UpperBound(1) Then Exit For
                    If Trim(RepD(RCnt, 0)) = "" Then
                        RepD.DeleteRows(RCnt, 1)
                        If RCnt = RepD.UpperBound(1) + 1 Then Exit For
                        RCnt = RCnt - 1
                    End If
                Next
            Catch ex As Exception
            End Try
            grdPref.ExtendLastCol = True

            'When all loaded up then add a filter row 
            grdPref.AllowFiltering = True
            ' The grid is filled and its first row selected only when at least one section
            ' remains.
            If RepD.UpperBound(1) >= 0 Then
                UpdateTdbGrid(grdPref, RepD)
                SetRow(grdPref, 0)
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Colours each unselected data row from RepD. Grid row n shows RepD row n-1 because row 0 is
    ''' the header. The selected row is left alone so its highlight shows.
    ''' </summary>
    Private Sub grdPref_OwnerDrawCell(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles grdPref.OwnerDrawCell
        ' Drawing is skipped while DoEvents runs elsewhere and for the header row.
        If DoingEvents Then Exit Sub
        If e.Row <= 0 Then Exit Sub
        Dim myRowNum As Integer = e.Row - 1

        If Not e.Row = grdPref.Row Then
            If RepD.UpperBound(1) >= myRowNum Then
                ' RepD needs at least NewIndex(5) columns; after Load's first ReDim it has only
                ' one, so nothing is coloured.
                If RepD.UpperBound(2) >= NewIndex(5) Then
                    ' Preferred rows, keyed "…^X", turn grey. The V8 blue and V7 green checks come
                    ' after, so either colour replaces the grey.
                    If field(UCase(RepD(myRowNum, NewIndex(4))), "^", 2) = "X" Then
                        grdPref.Rows(e.Row).Style = ACColours.GreyLine
                        e.Style = ACColours.GreyLine
                    End If
                    If RepD(myRowNum, NewIndex(5)) = "V8" Then
                        grdPref.Rows(e.Row).Style = ACColours.BlueLine    'click rows not cells 
                        e.Style = ACColours.BlueLine
                    End If
                    If RepD(myRowNum, NewIndex(5)) = "V7" Then
                        grdPref.Rows(e.Row).Style = ACColours.GreenLine    'click rows not cells 
                        e.Style = ACColours.GreenLine
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the selected row's section from hidden grid column 0 and uses column 3 of its PrefAr2
    ''' entry as the prefix, if there is one. Both part grids are then rebuilt from stock data.
    ''' </summary>
    Private Sub cmdStock_Click(sender As Object, e As EventArgs) Handles cmdStock.Click
        Dim prefixSuffix, prefSect As String
        Dim SGRow As Integer
        prefSect = grdPref.Rows(grdPref.Row)(0)
        prefixSuffix = ""

        SGRow = PrefAr2.Find(0, 0, prefSect, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
        If SGRow >= 0 Then
            If PrefAr2(SGRow, 3) <> "" Then
                prefixSuffix = CStr(PrefAr2(SGRow, 3))
            End If
        End If
        PopulateStockNewParts(prefixSuffix)
        PopulateStockDelParts(prefixSuffix)
    End Sub
    ''' <summary>
    ''' Skips the header row and collects one lookup string per part. When there is a prefix, only
    ''' the part's digits follow it: prefix "AB" and part "X-12/3" give "AB123". Without a prefix
    ''' the part is used as it is.
    ''' </summary>
    Private Sub PopulateStockNewParts(ByVal prefixSuffix As String)
        Dim sList As New List(Of String)
        Dim sPart As String
        For Each dRow As C1.Win.C1FlexGrid.Row In flxNewPrt.Rows
            If dRow.Index >= 1 Then
                sPart = dRow("Part")
                If prefixSuffix <> "" Then 'Only numbers in string sent 
                    Dim m As Char() = sPart.ToCharArray
                    sPart = prefixSuffix
                    For Each m1 As Char In m
                        If IsNumeric(m1) Then sPart = sPart & m1
                    Next

                End If
                sList.Add(sPart)
            End If
        Next
        ' The grid is rebound to the stock result, and column 2's width is set again after
        ' binding.
        flxNewPrt.DataSource = GetStockInfo(sList)
        flxNewPrt.Cols(2).Width = 10 'DO this cuz the combo boxes trash it !
        flxNewPrt.ExtendLastCol = True
    End Sub
    ''' <summary>
    ''' Works the same way as PopulateStockNewParts, on the removed-parts grid.
    ''' </summary>
    Private Sub PopulateStockDelParts(ByVal prefixSuffix As String)
        Dim sList As New List(Of String)
        Dim sPart As String
        For Each dRow As C1.Win.C1FlexGrid.Row In flxDelPrts.Rows
            If dRow.Index >= 1 Then
                sPart = dRow("Part")
                If prefixSuffix <> "" Then 'Only numbers in string sent 
                    Dim m As Char() = sPart.ToCharArray
                    sPart = prefixSuffix
                    For Each m1 As Char In m
                        If IsNumeric(m1) Then sPart = sPart & m1
                    Next

                End If
                sList.Add(sPart)
            End If
        Next
        flxDelPrts.DataSource = GetStockInfo(sList)
        flxDelPrts.Cols(2).Width = 10 'DO this cuz the combo boxes trash it !
        flxDelPrts.ExtendLastCol = True
    End Sub

    ''' <summary>
    ''' Writes the visible list, columns 1 to 3, as tab-separated text, with the header captions
    ''' first, and overwrites any existing file. Nothing happens when the grid has only its header.
    ''' </summary>
    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        Try
            If grdPref.Rows.Count > 1 Then
                Me.Cursor = Cursors.WaitCursor
                Dim myFileName As String
                ' Button text "V7 List/3" means the main list is shown, so the V8 file name is
                ' used; otherwise the V7 name is used. For one SYBEMEXCode prefix a fixed location
                ' replaces the startup folder.
                If cmdV7List.Text = "V7 List/3" Then
                    myFileName = Application.StartupPath & "\LatestDataSectionsV8.txt"
                    If Strings.Left(SYBEMEXCode, 8) = "DORRADEX" Then myFileName = "H:\aconline\LastestDataSections.txt"
                Else
                    myFileName = Application.StartupPath & "\LatestDataSectionsV7.txt"
                    If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then myFileName = "H:\aconline\V7LatestDataSections.txt"
                End If
                'Export data as text 
                Dim objWriter As New System.IO.StreamWriter(myFileName)
                objWriter.WriteLine(grdPref.Rows(0)(1) & vbTab & grdPref.Rows(0)(2) & vbTab & grdPref.Rows(0)(3))
                Dim s As String
                For Each row As C1.Win.C1FlexGrid.Row In grdPref.Rows
                    s = row(1) & vbTab & row(2) & vbTab & row(3)
                    If row.Index > 0 Then objWriter.WriteLine(s)
                Next
                ' The writer is closed before the message so the file is complete when the user is
                ' told.
                objWriter.Close()
                ' DoingEvents stays True while the message box is open, so grdPref_OwnerDrawCell
                ' does no styling during that time.
                DoingEvents = True
                Application.DoEvents()
                MsgBox("File has been exported to -> " & myFileName, MsgBoxStyle.Information)
                DoingEvents = False
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
End Namespace
