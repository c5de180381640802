' Lets the user pick text values from the active parts array (ResGrd, TmpGrd or PrtGrd), then
' marks and re-sorts that array so matching rows come first in the main form's tdbParts grid.
' Before Load, the caller sets the main form through _MainForm and the mode through xWhichScreen.
' Load then fills lstDistinct or tdbDistinct for that mode and places the window over the main
' form. In ShowDistinct mode the list holds each distinct comma-separated value of the text
' columns; in the two difference modes it holds "label=value" entries for positions where rows
' sharing the current supplier or part number disagree. cmdGo_Click turns the chosen entries into
' "^"-joined search terms, runs UpdateGrid, tags the form "GO" and closes, and FormClosed then
' moves the main grid to its top row.
Option Compare Text
Option Strict Off
Option Explicit On
Namespace Dalnoren
Public Class frmShowDistinct

	' *
	' * Form      : frmShowDistinct
	' *
	' * Descrption: This form displays a text search or the textual difference
	' *             between the current product code and the first other we find
	' *             which has a difference.
	' *

#Region "Public Enumerator Declarations"

    ''' <summary>
    ''' Chosen by the caller through xWhichScreen; Load and SetScreenSizeAndLocation branch on it.
    ''' ShowDistinct is the first member (0), so ScrType holds it if never set.
    ''' </summary>
    Public Enum ScreenMode
        ShowDistinct
        SupplierDifference
        PartNumberDifference
	End Enum

#End Region

#Region "Module Level Declarations"

    ''' <summary>
    ''' Prefix for every error report; each handler appends its own method name and passes the
    ''' result to E7000.
    ''' </summary>
    Private Const ModuleName As String = "frmShowDistinct.vb/"

    ''' <summary>
    ''' Main form whose grids and lists this form reads and writes. It must be assigned through
    ''' _MainForm before Load, because the setup methods, the sizing method and cmdGo_Click all
    ''' dereference it.
    ''' </summary>
    Dim MForm As Dalnoren.MainForm

	''' <summary>
	''' Set through xWhichScreen before the form loads; read by Load, Activated and
	''' SetScreenSizeAndLocation.
	''' </summary>
	Dim ScrType As ScreenMode

	''' <summary>
	''' Reset in Load and set on the first Activated event, so focus and the initial selection are
	''' applied once rather than each time the window regains focus.
	''' </summary>
	Dim FormActivated As Boolean
#End Region

#Region "Public Properties"

    Friend WriteOnly Property _MainForm() As MainForm
        Set(ByVal value As MainForm)
            Try

                MForm = value

            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property

    Public WriteOnly Property xWhichScreen() As ScreenMode
        Set(ByVal value As ScreenMode)
            Try

                ScrType = value

            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Lets a caller preset chkAll from outside the form.
    ''' </summary>
    Public WriteOnly Property SetChkAll() As Boolean
        Set(ByVal value As Boolean)
            Try

                Me.chkAll.Checked = value

            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Lets a caller preset chkAllS. When the form is hidden, cmdGo_Click limits the search to the
    ''' current row's supplier only while this box is unchecked.
    ''' </summary>
    Public WriteOnly Property SetChkAllS() As Boolean
        Set(ByVal value As Boolean)
            Try

                chkAllS.Checked = value

            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property
#End Region

#Region "Form Event Handlers"
	Private Sub frmShowDistinct_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated
		
        If Not FormActivated Then
			' The two list modes select the first entry so the list has a current item;
			' part-number mode shows its entries in tdbDistinct, so that grid gets focus instead.
			Select Case ScrType
				Case ScreenMode.ShowDistinct, ScreenMode.SupplierDifference
					If lstDistinct.Items.Count > 0 Then
                        lstDistinct.SelectedIndex = 0
					End If
                    lstDistinct.Focus()
				Case ScreenMode.PartNumberDifference
                    tdbDistinct.Focus()
			End Select

			FormActivated = True
		End If
		
	End Sub
	
	Private Sub frmShowDistinct_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed
		Try

            ' The tag is set only by a completed cmdGo_Click, after the main array was re-sorted
            ' with matches first. Scrolling to the top and selecting row 1 therefore lands on the
            ' first match, and Click_tdbParts runs the main form's row-click handling for it.
            If Me.Tag IsNot Nothing AndAlso Me.Tag = "GO" Then
                MForm.tdbParts.TopRow = 0
                SetRow(MForm.tdbParts, 1, False, False)
                MForm.Click_tdbParts()
                MForm.tdbParts.Focus()
            End If

            ' The form is disposed once closed, so each use needs a new instance.
            Dispose()
				
		Catch ex As Exception
			
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			
		End Try
	End Sub
	
	Private Sub frmShowDistinct_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
		
		Try
			
            FormActivated = False
			
            Select Case ScrType
				Case ScreenMode.ShowDistinct
					SetScreenShowDistinct()
				Case ScreenMode.SupplierDifference
					' Frame3's caption also acts as a mode flag. cmdGo_Click checks for this exact
					' text to restrict the search to the current supplier, and
					' SetScreenSizeAndLocation sizes the window larger when the caption is not
					' empty.
					Me.Text = "Supplier Data Difference"
					Frame3.Text = "Supplier Data Difference"
					SetScreenSuppDiff()
				Case ScreenMode.PartNumberDifference
					SetScreenPartNumberDiff()
			End Select
            ' Sizing runs after the mode setup because it depends on the mode and on the Frame3
            ' caption set above.
            SetScreenSizeAndLocation()
		
        Catch ex As Exception
			
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			
		End Try
	End Sub

#End Region

#Region "Private Event Handlers"

    Private Sub Frame3_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Frame3.Click
        Try

            Frame3.Text = String.Empty
            Close()

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    Private Sub cmdCancelD_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancelD.Click
        Try

            Frame3.Text = String.Empty
            Me.Close()

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    ''' <summary>
    ''' Friend so the main form can call it directly without showing this form. In that case
    ''' Me.Visible is False and the term comes from the GrdPrtInfo cell instead of the lists.
    ''' </summary>
    Friend Sub cmdGo_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdGo.Click
        Try
            Dim xFieldName As String = String.Empty
            Dim xPrimaryKey As String = String.Empty
            ' xStrArr collects the search terms and xStrArr2 the column each term came from, both
            ' "^"-terminated, so term n and column n share position n. Example: checked items
            ' "RED…^12" and "10…^13" give "RED^10^" and "12^13^".
            Dim xStrArr As String = String.Empty
            Dim xStrArr2 As String = String.Empty
            Dim col_i, col_count As Integer

            If Me.Visible Then
                If lstDistinct.Visible Then
                    ' Each ShowDistinct item is the value, 250 spaces, "^" and its source column;
                    ' trimming part 1 recovers the value and part 2 is the column. Difference-mode
                    ' items contain no "^", so the whole "label=value" becomes the term and its
                    ' column part is empty.
                    For col_i = 0 To lstDistinct.Items.Count - 1
                        If lstDistinct.GetItemChecked(col_i) Then
                            xStrArr &= Trim(field(Me.lstDistinct.Items(col_i), "^", 1)) & "^"
                            xStrArr2 &= Replace(field(Me.lstDistinct.Items(col_i), "^", 2), ",", "^") & "^"
                        End If
                    Next col_i
                End If
                If tdbDistinct.Visible Then
                    ' Only a data row below the fixed header rows counts as a selection.
                    If tdbDistinct.Row >= tdbDistinct.Rows.Fixed Then
                        xStrArr &= Trim(field(tdbDistinct(tdbDistinct.Row, 0), "^", 1)) & "^"
                        xStrArr2 &= Replace(field(tdbDistinct(tdbDistinct.Row, 0), "^", 2), ",", "^") & "^"
                    End If
                End If
            Else
                ' Hidden call: takes the selected text of the cell being edited, or otherwise the
                ' current cell's value.
                xStrArr = GetMainGrdPrtInfoText(True)
            End If
            ' An empty term list means nothing was chosen. The message appears only for the hidden
            ' call, where no list was on screen to choose from. An open cell editor with no
            ' selected text gives this empty case.
            If Trim(xStrArr) = String.Empty Then
                If Me.Visible = False Then
                    MsgBox("Please select some valid search text.     ", vbInformation, "Text Search")
                End If
                Me.Close()
                Return
            End If

            ' For the hidden call, an unchecked chkAllS restricts matching to rows whose column 7
            ' equals that of the main grid's current row. The array is chosen in the same order
            ' used everywhere else: ResGrd, then TmpGrd, then PrtGrd.
            If Me.Visible = False AndAlso chkAllS.Checked = False Then
                If UseRes Then
                    xPrimaryKey = ResGrd(GetRow(MForm.tdbParts), 7)
                ElseIf FiltArray Then
                    xPrimaryKey = TmpGrd(GetRow(MForm.tdbParts), 7)
                Else
                    xPrimaryKey = PrtGrd(GetRow(MForm.tdbParts), 7)
                End If
            End If

            ' In supplier-difference mode the search is always restricted to the current row's
            ' supplier, whatever chkAllS says.
            If Me.Visible = True And Me.Frame3.Text = "Supplier Data Difference" Then
                If UseRes Then
                    xPrimaryKey = ResGrd(GetRow(MForm.tdbParts), 7)
                ElseIf FiltArray Then
                    xPrimaryKey = TmpGrd(GetRow(MForm.tdbParts), 7)
                Else
                    xPrimaryKey = PrtGrd(GetRow(MForm.tdbParts), 7)
                End If
            End If

            ' Coln is the marker column that UpdateGrid rewrites and sorts on. UpdateGrid searches
            ' Coln-28 to Coln-8, so 44 gives columns 16 to 36 and 39 gives 11 to 31. These are the
            ' same 21 text columns the setup methods read.
            If RunLarge = True Then
                col_count = 44
            Else
                col_count = 39
            End If

            ' Only part-number mode puts "Part number = X" in this caption. Only then is the
            ' search restricted to rows whose column 4 equals X, the trimmed text after "=".
            If Strings.Left(tdbDistinct.Cols.Item(0).Caption, Len("Part number =")) = "Part number =" Then
                xFieldName = Trim(field(tdbDistinct.Cols.Item(0).Caption, "=", 2))
            End If

            ' The array that gets marked is the one the lists were built from, and the main grid
            ' is refreshed from it after the sort.
            If UseRes = True Then
                UpdateGrid(ResGrd, col_count, xPrimaryKey, xFieldName, xStrArr, xStrArr2)
                UpdateTdbGrid(MForm.tdbParts, ResGrd)
            Else
                If FiltArray = True Then
                    UpdateGrid(TmpGrd, col_count, xPrimaryKey, xFieldName, xStrArr, xStrArr2)
                    UseResGrd = False
                    UpdateTdbGrid(MForm.tdbParts, TmpGrd)
                Else
                    UpdateGrid(PrtGrd, col_count, xPrimaryKey, xFieldName, xStrArr, xStrArr2)
                    UseResGrd = False
                    UpdateTdbGrid(MForm.tdbParts, PrtGrd)
                End If
            End If
            ' Tells FormClosed that the main grid was re-sorted and should be moved to its first
            ' match.
            Me.Tag = "GO"

            Me.Frame3.Text = String.Empty
            Me.Close()
				
		Catch ex As Exception
			
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			
		End Try
	End Sub
	
	''' <summary>
	''' Checks or unchecks every list entry to follow chkSelAll0.
	''' </summary>
	Private Sub chkSelAll_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkSelAll0.CheckedChanged
		Try
			
			For iC As Integer = 0 To lstDistinct.Items.Count - 1 Step 1
				If chkSelAll0.Checked Then
					lstDistinct.SetItemChecked(iC, True)
				Else
					lstDistinct.SetItemChecked(iC, False)
				End If
			Next iC
			
        Catch ex As Exception
			
			E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
			
		End Try
    End Sub

    ''' <summary>
    ''' Refreshes the grid's tooltip on each mouse move.
    ''' </summary>
    Private Sub tdbDistinct_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tdbDistinct.MouseMove
        Try

            SetToolTip(tdbDistinct, ToolTipGrid)

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

#End Region
	
#Region "Private Methods"

    ''' <summary>
    ''' Marks rows that match the search terms and sorts them to the top. SP and PN, when not blank,
    ''' restrict candidates to rows whose column 7 or column 4 equals them. st holds the
    ''' "^"-terminated terms and ChkField their source columns in the same positions. chkSelAll3
    ''' requires a cell to equal the term exactly, chkSelAll2 requires the match to lie in the
    ''' term's own column, and chkSelAll1 requires every term to match in the row rather than any
    ''' one.
    ''' </summary>
    Private Sub UpdateGrid(ByRef grid As XArrayDBObject.XArrayDB, ByVal Coln As Integer, ByRef SP As String, ByRef PN As String, ByVal st As String, ByVal ChkField As String)
        Dim my_tcst As String = String.Empty
        Dim mUpd As Boolean
        Try

            For cCount As Integer = 0 To grid.UpperBound(1)
                mUpd = True
                my_tcst = String.Empty
                ' Every row starts unmarked. The first "^" field of the marker column becomes "Z",
                ' so a later "Y" sorts ahead of it in the ascending sort below. Replace changes
                ' only the first case-insensitive occurrence of that text in the cell.
                grid(cCount, Coln) = Replace(grid(cCount, Coln), field(grid(cCount, Coln), "^", 1), "Z", 1, 1, CompareMethod.Text)
                If Trim(SP) <> String.Empty Then
                    If grid(cCount, 7) <> SP Then
                        mUpd = False
                    End If
                End If
                If mUpd Then
                    If Trim(PN) <> String.Empty Then
                        If grid(cCount, 4) <> PN Then
                            mUpd = False
                        End If
                    End If
                End If
                If mUpd = True Then
                    For z_col As Integer = (Coln - 28) To Coln - 8
                        For cnt2 As Integer = 1 To field_max(st, "^")
                            If chkSelAll3.Checked AndAlso grid(cCount, z_col) <> field(st, "^", cnt2) Then Continue For
                            ' A term matches when the cell contains it, or when the cell contains
                            ' the text after "=" in a "label=value" term. CInt of True is -1, all
                            ' bits set, so the And keeps the InStr position only when that text is
                            ' not empty. Example: term "Colour=RED" matches the cell "RED 5L"
                            ' through its value part.
                            If (InStr(grid(cCount, z_col), field(st, "^", cnt2)) Or (InStr(grid(cCount, z_col), field(field(st, "^", cnt2), "=", 2)) And CInt(field(field(st, "^", cnt2), "=", 2) <> ""))) <> 0 Then
                                If chkSelAll2.Checked Then
                                    If field(ChkField, "^", cnt2) = z_col Then
                                        If chkSelAll1.Checked = False Then
                                            grid(cCount, Coln) = Replace(grid(cCount, Coln), field(grid(cCount, Coln), "^", 1), "Y", 1, 1, CompareMethod.Text)
                                            ' Exit For leaves only the term loop; later columns
                                            ' may mark "Y" again, which leaves the marker
                                            ' unchanged.
                                            Exit For
                                        Else
                                            ' In all-terms mode each matched term is recorded once
                                            ' in my_tcst, "^"-terminated like st.
                                            If InStr(my_tcst, field(st, "^", cnt2)) = 0 Then
                                                my_tcst = my_tcst & field(st, "^", cnt2) & "^"
                                            End If
                                        End If
                                    End If
                                Else
                                    If chkSelAll1.Checked = False Then
                                        grid(cCount, Coln) = Replace(grid(cCount, Coln), field(grid(cCount, Coln), "^", 1), "Y", 1, 1, CompareMethod.Text)
                                        Exit For
                                    Else
                                        If InStr(my_tcst, field(st, "^", cnt2)) = 0 Then
                                            my_tcst = my_tcst & field(st, "^", cnt2) & "^"
                                        End If
                                    End If
                                End If
                            End If
                        Next cnt2
                    Next z_col
                End If
                If Me.chkSelAll1.Checked Then
                    ' The row is marked only when my_tcst holds as many terms as st, meaning every
                    ' term matched somewhere in the row. Example: st "RED^10^" needs both RED and
                    ' 10 found. Rows excluded by SP or PN record nothing and keep "Z".
                    If (field_max(my_tcst, "^") = field_max(st, "^")) Then
                        grid(cCount, Coln) = Replace(grid(cCount, Coln), field(grid(cCount, Coln), "^", 1), "Y", 1, 1, CompareMethod.Text)
                    End If
                End If
            Next cCount

            ' The whole array is reordered, not just the display, so later reads of grid by row
            ' index see the new order.
            grid.QuickSort(grid.LowerBound(1), grid.UpperBound(1), Coln, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every distinct value found in the 21 text columns of the active array, each tagged
    ''' with its source column, as a checked list. All selection check boxes end unchecked and
    ''' chkAll starts checked.
    ''' </summary>
    Private Sub SetScreenShowDistinct()
        ' MyRs is replaced below by the active shared array, so from then on it refers to ResGrd,
        ' TmpGrd or PrtGrd itself.
        Dim MyRs As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
        Dim xIndex, xIndex1, xIndex2, xLastCol As Integer
        Dim xStrArr As String
        Try
            RunDistinct = True
            chkSelAll0.Visible = True
            chkSelAll1.Visible = True
            chkSelAll2.Visible = True
            chkSelAll3.Visible = False
            chkAllS.Checked = False
            chkAll.Checked = True

            GetMainGrdPrtInfoText(False)

            xStrArr = String.Empty
            lstDistinct.Items.Clear()

            tdbDistinct.Visible = False
            lstDistinct.Visible = True

            xLastCol = 11 'First column with text input.
            If RunLarge = True Then
                xLastCol = 16
            End If
            If UseRes Then
                MyRs = ResGrd
            Else
                If FiltArray Then
                    MyRs = TmpGrd
                Else
                    MyRs = PrtGrd
                End If
            End If

            For xIndex = 0 To MyRs.UpperBound(1)
                For xIndex1 = xLastCol To xLastCol + 20 Step 1
                    xStrArr = MyRs(xIndex, xIndex1)
                    ' Each cell is split on commas, and every non-blank part becomes a candidate
                    ' value.
                    For xIndex2 = 1 To field_max(xStrArr, ",") + 1 Step 1
                        xStrArr = field(MyRs(xIndex, xIndex1), ",", xIndex2)
                        If Not Trim(xStrArr) = String.Empty Then
                            ' The key includes the column, so the same value in two columns gives
                            ' two entries. The 250 spaces push the "^column" suffix far to the
                            ' right of the value, and cmdGo_Click trims it off again.
                            If Not InList(lstDistinct, Trim(xStrArr) & Space(250) & "^" & xIndex1, False) Then
                                lstDistinct.Items.Add(Trim(xStrArr) & Space(250) & "^" & xIndex1)
                            End If
                        End If
                    Next xIndex2
                Next xIndex1
            Next xIndex

            chkSelAll0.Checked = False
            chkSelAll1.Checked = False
            chkSelAll2.Checked = False
            chkSelAll3.Checked = False

            If Strings.Left(SYBEMEXCode, Len("UPART")) = "UPART" Then
                chkSelAll3.Visible = False
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds "label=value" entries for the text positions where rows sharing the current row's
    ''' supplier (column 7) disagree, and lists them with all four selection check boxes visible.
    ''' </summary>
    Private Sub SetScreenSuppDiff()
        Dim MyRs As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
        Dim xStrArr As String = String.Empty
        Dim xIndex, xIndex1, xIndex3, iCnt, xLastCol, xRow, xFieldNo As Integer
        Dim xSupplier As String
        Dim xTextStr As String = String.Empty
        Dim mTextStr As String = String.Empty
        Dim xSuppInfo As String = String.Empty

        Try

            lstDistinct.Items.Clear()
            lstDistinct.Visible = False
            tdbDistinct.Visible = True
            MyRs.Clear()
            MyRs.ReDim(0, 0, 0, 0)
            ' The supplier comes from the main grid's current row, with ResGrd overriding the
            ' others when UseRes is set.
            xRow = GetRow(MForm.tdbParts)
            If FiltArray Then
                xSupplier = TmpGrd(xRow, 7)
            Else
                xSupplier = PrtGrd(xRow, 7)
            End If

            If UseRes Then
                xSupplier = ResGrd(xRow, 7)
            End If
            tdbDistinct.Cols.Item(0).Caption = "Supplier = " & xSupplier

            xLastCol = 11 'First column with text input.
            If RunLarge = True Then
                xLastCol = 16
            End If
            xFieldNo = 6

            If UseRes Then
                For xIndex = 0 To ResGrd.UpperBound(1)
                    If ResGrd(xIndex, xFieldNo + 1) = xSupplier Then
                        mTextStr = ResGrd(xIndex, 37)
                        xTextStr = String.Empty
                        For xIndex1 = xLastCol To xLastCol + 20 Step 1
                            xTextStr = xTextStr & ResGrd(xIndex, xIndex1) & "^"
                        Next xIndex1
                    End If
                    ' xTextStr keeps the last matching row's text while non-matching rows are
                    ' scanned, so the duplicate check stops it being added twice. The list ends
                    ' with one entry per distinct combination of text columns.
                    If Trim(xTextStr) <> String.Empty AndAlso InList(lstDistinct, xTextStr, False) = False Then

                        lstDistinct.Items.Add(xTextStr)

                    End If
                Next
            Else
                If FiltArray Then
                    For xIndex = 0 To TmpGrd.UpperBound(1)
                        If TmpGrd(xIndex, xFieldNo + 1) = xSupplier Then
                            mTextStr = TmpGrd(xIndex, 37)
                            xTextStr = String.Empty
                            For xIndex1 = xLastCol To xLastCol + 20 Step 1
                                xTextStr = xTextStr & TmpGrd(xIndex, xIndex1) & "^"
                            Next xIndex1
                        End If
                        If Trim(xTextStr) <> String.Empty AndAlso InList(lstDistinct, xTextStr, False) = False Then

                            lstDistinct.Items.Add(xTextStr)

                        End If
                    Next xIndex
                Else
                    For xIndex = 0 To PrtGrd.UpperBound(1)
                        If PrtGrd(xIndex, xFieldNo + 1) = xSupplier Then
                            mTextStr = PrtGrd(xIndex, 37)
                            xTextStr = String.Empty
                            For xIndex1 = xLastCol To xLastCol + 20 Step 1
                                ' In the PrtGrd branch, blank cells are skipped and values are
                                ' trimmed and upper-cased, so positions count non-blank values
                                ' only. The ResGrd and TmpGrd branches keep every cell in its
                                ' place.
                                If Trim(UCase(PrtGrd(xIndex, xIndex1))) <> String.Empty Then
                                    xTextStr = xTextStr & Trim(UCase(PrtGrd(xIndex, xIndex1))) & "^"
                                End If
                            Next xIndex1
                        End If
                        If Trim(xTextStr) <> String.Empty AndAlso InList(lstDistinct, xTextStr, False) = False Then

                            lstDistinct.Items.Add(xTextStr)

                        End If
                    Next xIndex
                End If
            End If
            xIndex1 = -1

            If mTextStr Is Nothing Then
                mTextStr = String.Empty
            End If

            ' Column 37 of the last matching row is looked up in column 0 of SuppInfo. If it is
            ' found, that row's remaining columns become "^"-joined labels whose positions line up
            ' with the text positions built above.
            xIndex1 = SuppInfo.Find(0, 0, mTextStr, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If xIndex1 >= 0 Then
                For xIndex3 = 1 To SuppInfo.UpperBound(2)
                    xSuppInfo = xSuppInfo & SuppInfo(xIndex1, xIndex3) & "^"
                Next xIndex3
            End If

            ' MForm.lstProdCodeLevel holds the results as they are built and keeps them after this
            ' method returns.
            MForm.lstProdCodeLevel.Items.Clear()

            For xIndex = 0 To lstDistinct.Items.Count - 1
                ' For each position iCnt, a value is reported when any other entry differs there.
                ' Example: entries "RED^10^" and "BLUE^10^" with labels "Colour^Size^" give
                ' "Colour=RED" and "Colour=BLUE"; Size is the same in both and is not listed. A
                ' single entry never differs from itself, so it yields nothing.
                For iCnt = 1 To field_max(lstDistinct.Items(xIndex), "^")
                    xStrArr = field(lstDistinct.Items(xIndex), "^", iCnt)
                    For xIndex1 = 0 To lstDistinct.Items.Count - 1
                        If field(lstDistinct.Items(xIndex1), "^", iCnt) <> xStrArr Then
                            If Not Trim(xStrArr) = String.Empty Then
                                If InList(MForm.lstProdCodeLevel, field(xSuppInfo, "^", iCnt) & "=" & xStrArr, False) = False Then
                                    MForm.lstProdCodeLevel.Items.Add(field(xSuppInfo, "^", iCnt) & "=" & xStrArr)
                                End If
                            End If
                        End If
                    Next xIndex1
                Next iCnt
            Next xIndex

            ' The "label=value" entries replace the raw combinations, so cmdGo_Click receives them
            ' as search terms.
            lstDistinct.Items.Clear()
            For xIndex1 = 0 To MForm.lstProdCodeLevel.Items.Count - 1
                lstDistinct.Items.Add(MForm.lstProdCodeLevel.Items(xIndex1))
            Next xIndex1

            tdbDistinct.Visible = False

            lstDistinct.Visible = True

            chkSelAll0.Visible = True
            chkSelAll1.Visible = True
            chkSelAll2.Visible = True
            chkSelAll3.Visible = True

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

	''' <summary>
	''' Runs the same difference analysis for rows sharing the current row's part number (column 4).
	''' It shows the entries sorted in tdbDistinct, whose caption names the part number; cmdGo_Click
	''' later reads that caption to restrict the search.
	''' </summary>
	Private Sub SetScreenPartNumberDiff()
        Dim xPartNo As String = String.Empty
        Dim xStrArr As String = String.Empty
        Dim xIndex, xIndex1, xIndex3, iCnt, xLastCol, xRow, xFieldNo, xSortIndex As Integer
        Dim MyRs As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
        Dim xSuppText As String = String.Empty
        Dim xSuppInfo As String = String.Empty

        Try
            lstDistinct.Items.Clear()
            lstDistinct.Visible = False

            tdbDistinct.Visible = True

            xSortIndex = -1

            MyRs.Clear()
            MyRs.ReDim(0, 0, 0, 0)

            xRow = GetRow(MForm.tdbParts)
            If FiltArray Then
                xPartNo = TmpGrd(xRow, 4)
            Else
                xPartNo = PrtGrd(xRow, 4)
            End If

            If UseRes Then
                xPartNo = ResGrd(xRow, 4)
            End If
            tdbDistinct.Cols.Item(0).Caption = "Part number = " & xPartNo

            xLastCol = 11 'First column with text input.
            If RunLarge = True Then
                xLastCol = 16
            End If
            xFieldNo = 3

            If UseRes Then

                For xIndex = 0 To ResGrd.UpperBound(1)
                    If ResGrd(xIndex, xFieldNo + 1) = xPartNo Then
                        xSuppText = ResGrd(xIndex, 37)
                        xStrArr = String.Empty
                        For xIndex1 = xLastCol To xLastCol + 20 Step 1
                            xStrArr = xStrArr & ResGrd(xIndex, xIndex1) & "^"
                        Next xIndex1
                    End If

                    If Trim(xStrArr) <> String.Empty AndAlso InList(lstDistinct, xStrArr, False) = False Then

                        lstDistinct.Items.Add(xStrArr)

                    End If
                Next
            Else
                If FiltArray Then
                    For xIndex = 0 To TmpGrd.UpperBound(1)
                        If TmpGrd(xIndex, xFieldNo + 1) = xPartNo Then
                            xSuppText = TmpGrd(xIndex, 37)
                            xStrArr = String.Empty
                            For xIndex1 = xLastCol To xLastCol + 20 Step 1
                                xStrArr = xStrArr & TmpGrd(xIndex, xIndex1) & "^"
                            Next xIndex1
                        End If
                        If Trim(xStrArr) <> String.Empty AndAlso InList(lstDistinct, xStrArr, False) = False Then

                            lstDistinct.Items.Add(xStrArr)

                        End If
                    Next xIndex
                Else
                    For xIndex = 0 To PrtGrd.UpperBound(1)
                        If PrtGrd(xIndex, xFieldNo + 1) = xPartNo Then
                            xSuppText = PrtGrd(xIndex, 37)
                            xStrArr = String.Empty
                            For xIndex1 = xLastCol To xLastCol + 20 Step 1
                                If Trim(UCase(PrtGrd(xIndex, xIndex1))) <> String.Empty Then
                                    xStrArr = xStrArr & Trim(UCase(PrtGrd(xIndex, xIndex1))) & "^"
                                End If
                            Next xIndex1
                        End If
                        If Trim(xStrArr) <> String.Empty AndAlso InList(lstDistinct, xStrArr, False) = False Then

                            lstDistinct.Items.Add(xStrArr)

                        End If
                    Next xIndex
                End If
            End If
            xIndex1 = -1

            If xSuppText Is Nothing Then xSuppText = String.Empty

            xIndex1 = SuppInfo.Find(0, 0, xSuppText, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If xIndex1 >= 0 Then
                For xIndex3 = 1 To SuppInfo.UpperBound(2)
                    xSuppInfo = xSuppInfo & SuppInfo(xIndex1, xIndex3) & "^"
                Next xIndex3
            End If

            MForm.lstProdCodeLevel.Items.Clear()

            For xIndex = 0 To lstDistinct.Items.Count - 1
                For iCnt = 1 To field_max(lstDistinct.Items(xIndex), "^")
                    xStrArr = field(lstDistinct.Items(xIndex), "^", iCnt)
                    For xIndex1 = 0 To lstDistinct.Items.Count - 1
                        If field(lstDistinct.Items(xIndex1), "^", iCnt) <> xStrArr Then
                            If Not Trim(xStrArr) = String.Empty Then
                                If InList(MForm.lstProdCodeLevel, field(xSuppInfo, "^", iCnt) & "=" & xStrArr, False) = False Then
                                    MForm.lstProdCodeLevel.Items.Add(field(xSuppInfo, "^", iCnt) & "=" & xStrArr)
                                End If
                            End If
                        End If
                    Next xIndex1
                Next iCnt
            Next xIndex

            ' Copies the entries into a one-column array, one row at a time, so they can be sorted
            ' before filling the grid.
            For xIndex1 = 0 To MForm.lstProdCodeLevel.Items.Count - 1
                xSortIndex = xSortIndex + 1
                MyRs.ReDim(0, xSortIndex, 0, 0)
                MyRs(xSortIndex, 0) = MForm.lstProdCodeLevel.Items(xIndex1)
            Next xIndex1

            MyRs.QuickSort(MyRs.LowerBound(1), MyRs.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

            tdbDistinct.Rows.DefaultSize = 17

            UpdateTdbGrid(tdbDistinct, MyRs)
            SetRow(tdbDistinct, 0, False, False)

            ' Only the selected grid row becomes the search term in this mode, and the check boxes
            ' are hidden.
            chkSelAll0.Visible = False
            chkSelAll1.Visible = False
            chkSelAll2.Visible = False
            chkSelAll3.Visible = False

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

	''' <summary>
	''' Sizes the list, grid and frame for the mode and places the form over the main form's Frame1
	''' and tdbParts, so it appears on top of the main grid.
	''' </summary>
	Private Sub SetScreenSizeAndLocation()
		
		Try
			
            Select Case ScrType
                Case ScreenMode.ShowDistinct
                    If RunLarge = True Then
                        Frame3.Width = 489
                        lstDistinct.Width = CInt(TwipIt(7200))
                    Else
                        lstDistinct.Width = CInt(TwipIt(6600))
                    End If
                    Frame3.Height = 325
                    lstDistinct.Height = CInt(TwipIt(4200))
                Case ScreenMode.SupplierDifference
                    If RunLarge = True Then
                        tdbDistinct.Width = CInt(TwipIt(7180))
                        lstDistinct.Width = CInt(TwipIt(7200))
                    Else
                        lstDistinct.Width = CInt(TwipIt(6600))
                    End If
                    Frame3.Height = 325
                    Frame3.Width = MForm.Frame1.Width
                    lstDistinct.Height = CInt(TwipIt(4200))
                Case ScreenMode.PartNumberDifference
                    If RunLarge Then
                        Me.tdbDistinct.Width = CInt(TwipIt(7180))
                    End If
                    Frame3.Height = 325
                    Frame3.Width = MForm.Frame1.Width
            End Select

            'Set the left of the screen
            Me.Left = MForm.Left + MForm.Frame1.Left

            If RunLarge Then
                'Set the top of the screen
                Me.Top = MForm.Top + MForm.tdbParts.Top
                ' ScrType 0 is ShowDistinct; in large mode it sits higher when the main form has
                ' exactly this height.
                If (ScrType = 0) Then
                    If MForm.Height = "11105" Then
                        Me.Top = MForm.Top + 350
                    End If
                End If
            Else
                Me.Top = MForm.Top + MForm.tdbParts.Top - 6
            End If

            ' A captioned frame needs more room, so the window gets extra width and height around
            ' it.
            If Frame3.Text = String.Empty Then
                Me.Width = Frame3.Width + 12
                Me.Height = Frame3.Height + 5
            Else
                Me.Width = Frame3.Width + 25
                Me.Height = Frame3.Height + 40
            End If

        Catch ex As Exception

            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the main form's GrdPrtInfo text ending in "^", as one search term. With selectedText
    ''' set and a cell editor open, it returns only the selected text, or an empty string when
    ''' nothing is selected. Otherwise it returns the current cell's value, or "^" alone when there
    ''' are no rows below the fixed ones.
    ''' </summary>
    Private Function GetMainGrdPrtInfoText(Optional selectedText As Boolean = False) As String
        'Ensure that we copy from the textbox in the cell if it's active
        Dim currentTextBox As System.Windows.Forms.TextBox

        GetMainGrdPrtInfoText = String.Empty

        Try
            If selectedText Then
                If MForm.GrdPrtInfo.Editor IsNot Nothing Then
                    currentTextBox = MForm.GrdPrtInfo.Editor
                    GetMainGrdPrtInfoText = currentTextBox.SelectedText
                    If GetMainGrdPrtInfoText <> String.Empty Then GetMainGrdPrtInfoText &= "^"
                Else
                    If MForm.GrdPrtInfo.Rows.Count > MForm.GrdPrtInfo.Rows.Fixed Then
                        GetMainGrdPrtInfoText = MForm.GrdPrtInfo(MForm.GrdPrtInfo.Row, MForm.GrdPrtInfo.Col) & "^"
                    Else
                        GetMainGrdPrtInfoText = "^"
                    End If
                End If
            Else
                If MForm.GrdPrtInfo.Rows.Count > MForm.GrdPrtInfo.Rows.Fixed Then
                    GetMainGrdPrtInfoText = MForm.GrdPrtInfo(MForm.GrdPrtInfo.Row, MForm.GrdPrtInfo.Col) & "^"
                Else
                    GetMainGrdPrtInfoText = "^"
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function

#End Region

End Class
End Namespace
