' Shows a brake or clutch kit lookup window with three grids: parts built from the shared part
' arrays, details for the selected part, and kit components fetched from the remote CWREP service.
' Selecting a part row runs tdbParts_PostEvent, which fills the details grid and then calls
' DisplayData. DisplayData downloads kit rows into ExhArr, reshapes them into NewArr, shows them
' and seeds the nine filter combos. Selecting a component row runs grdComponents_PostEvent, which
' toggles include flags in NewArr and shows pictures or clutch text. cmdInclude then sends every
' flagged part, tagged with the vehicle text copied from the main form, through ACLink. ScrType
' must be set through xWhichScreen before Load, and Option Compare Text makes string = and Select
' Case comparisons here case-insensitive.
Option Compare Text

#Region "Namespaces to import"

Imports System.Xml
Imports System.IO
Imports XArrayDBObject
Imports C1.Win.C1FlexGrid

#End Region


Namespace Dalnoren
Public Class frmKitsScreen

#Region " frmKitsScreen - Variable & Class Declarations "

    ' Filename: frmKitsScreen.vb/
    '------------------------------------------------------------------------------------------
    '                    Constants & Enumerations
    '------------------------------------------------------------------------------------------
    Private Const ModuleName As String = "frmKitsScreen.vb/"

    '------------------------------------------------------------------------------------------
    '                                Variables
    '------------------------------------------------------------------------------------------
    Private cmbDescription(8) As ComboBox '-Filter grid's top row comboboxes
    ''' <summary>
    ''' Eighteen combos (0 to 17) filled by FillGrid from the parts it keeps; the loops there put
    ''' values only into indexes 0 to 15, and cmbFilter4 also collects column 7 values.
    ''' </summary>
    Private cmbFilter(17) As ComboBox '-Parts filter comboboxes


    ''' <summary>
    ''' Groups the picture caption labels lblWeb1, lbl11, lblWeb2, lblWeb3 and lblWeb4, in that
    ''' order.
    ''' </summary>
    Private lbl1(4) As Label

    ''' <summary>
    ''' Rows shown in tdbParts, built by FillGrid from TmpGrd or PrtGrd and sorted on column 15.
    ''' Column 17 holds the source row's column 44 value, which tdbParts_PostEvent uses to find the
    ''' source row again.
    ''' </summary>
    Private FullPrt As XArrayDB = xArrayCOM.newXArrayDB
    ''' <summary>
    ''' Filled from the '^'-separated AC elements in DisplayData. The brake layout uses columns 0 to
    ''' 7; the clutch layout uses 0, 1, 4, 6, 8 and 10 to 20.
    ''' </summary>
    Private ExhArr As XArrayDB = xArrayCOM.newXArrayDB '-Array - kit info for selected part
    ''' <summary>
    ''' Rebuilt by PopProdInfo for each selected part and shown in GrdPrtInfo; each row holds up to
    ''' two SuppInfo/value pairs in columns 0 to 3.
    ''' </summary>
    Private Esupp1 As XArrayDB = xArrayCOM.newXArrayDB '-Array - used for supplier grid
    ''' <summary>
    ''' Cache mapping a part number (column 0) to a picture file name (column 1). It grows across
    ''' selections and is only reset in Load, so a part fetched once is not fetched again.
    ''' </summary>
    Private ImgArr As XArrayDB = xArrayCOM.newXArrayDB '-Array - pictures to display
    ''' <summary>
    ''' Rows of the components grid. Columns 3, 5, 7, 9 and 11 hold the include flags ("1" means
    ''' send) for the part numbers in columns 4, 6, 8, 10 and 12.
    ''' </summary>
    Private NewArr As XArrayDB = xArrayCOM.newXArrayDB '-Array - which suppliers make various parts
    ''' <summary>
    ''' Element 0 is -1, so the blank first row of the filtered array maps to no NewArr row.
    ''' </summary>
    Private CompRows() As Integer '-NewArr row for each filtered components grid row, Nothing when unfiltered
    ''' <summary>
    ''' Only "BRAKE KIT" and "CLUTCH KIT" are acted on; any other value skips every kit-specific
    ''' branch in Load, DisplayData, SetupGrids, SetupComboBoxes and grdComponents_PostEvent.
    ''' </summary>
    Private ScrType As String '-Screen name clutch kit/brake kit/spark plug - from main screen
    '-Main screen settings - used for the Inc/11 field
    Private MainCmbVrmLast As String
    ''' <summary>
    ''' These fields are copies of the main form combo texts, taken when _MainForm is assigned.
    ''' cmdInclude builds the vehicle text from them, so later edits on the main form are not seen
    ''' here.
    ''' </summary>
    Private MainCmbMake As String
    Private MainCmbMod As String
    Private MainCmbEng As String
    Private MainCmbYear As String
    Private MainCmbSubMod As String
    ''' <summary>
    ''' Main form window handle stored as an Integer, handed to ForceForegroundWindow after parts
    ''' are sent.
    ''' </summary>
    Private MainFormhWnd As Integer
#End Region


#Region " frmKitsScreen - Designer Variables "

    Private MForm As MainForm
    ''' <summary>
    ''' Assigning a main form snapshots its combo texts and handle at once. Assigning Nothing keeps
    ''' the previous snapshot.
    ''' </summary>
    Friend WriteOnly Property _MainForm() As MainForm
        Set(value As MainForm)
            MForm = value
            If Not (value Is Nothing) Then GetInfoFromMainForm()
        End Set
    End Property
#End Region

#Region " frmKitsScreen - Designer Interface "

    ''' <summary>
    ''' Must be set before the form loads, because Load, SetupGrids, SetupComboBoxes and DisplayData
    ''' all branch on ScrType.
    ''' </summary>
    Public WriteOnly Property xWhichScreen() As String
        Set(Screen As String)
            ScrType = Screen
        End Set
    End Property
#End Region

#Region " frmKitsScreen - Form Events "

    ''' <summary>
    ''' The call order matters. The control arrays must exist before FillGrid and DisplayData touch
    ''' cmbFilter and cmbDescription. SetupGrids must size the grid columns before SetupComboBoxes
    ''' lays the combos over them. Label1 is cleared so the first DisplayData call is not mistaken
    ''' for a repeat of the same part.
    ''' </summary>
    Private Sub frmKitsScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            '- Build the control arrays to store grid components
            '  like the drop down boxes and place them correctly
            '  on the grid.
            CreateControlarrays()

            '- Clear the carrier.
            Label1.Text = String.Empty

            '- This is will update main part grid with parts.
            FillGrid()

            '- Sets up the grid by size, column names and column widths.
            SetupGrids()

            '- Sets up how the combo boxes sic on the grid.
            SetupComboBoxes()

            ' Brake kits show pictures, so the four browsers start blank and the five text boxes
            ' are hidden. Clutch kits show text instead, so the roles are swapped.
            If ScrType = "BRAKE KIT" Then

                Text = "Brake Kits"

                Web1.Navigate("about:blank")
                Web2.Navigate("about:blank")
                Web3.Navigate("about:blank")
                Web4.Navigate("about:blank")

                lstText1.Visible = False
                lstText2.Visible = False
                lstText3.Visible = False
                lstText4.Visible = False
                lstText5.Visible = False
            End If

            If ScrType = "CLUTCH KIT" Then

                Text = "Clutch Kits"

                Web1.Visible = False
                Web2.Visible = False
                Web3.Visible = False
                Web4.Visible = False

                lstText1.Visible = True
                lstText2.Visible = True
                lstText3.Visible = True
                lstText4.Visible = True
                lstText5.Visible = True
            End If

            '- Clear variables, images, picture boxes and labels.

            ImgArr.Clear()
            ' ImgArr starts with one empty row, so picture rows appended by
            ' grdComponents_PostEvent begin at index 1. Esupp1 gets an upper row bound of -1,
            ' which means no rows.
            ImgArr.ReDim(0, 0, 0, 0)
            Esupp1.ReDim(0, -1, 0, 4)

            lblWeb1.Text = String.Empty
            lbl11.Text = String.Empty
            lblWeb2.Text = String.Empty
            lblWeb3.Text = String.Empty

            ' Selects the first data row of the parts grid, if there is one, and runs the same
            ' path as a click, so the details and kit grids are filled when the form opens.
            If tdbParts.Rows.Count > tdbParts.Rows.Fixed Then
                SetRow(tdbParts, tdbParts.Rows.Fixed, False, False)
                Call tdbParts_PostEvent(1)
            End If

            CentreMe(Me)

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Puts focus on the parts grid on each activation, so the arrow keys drive tdbParts_KeyDown
    ''' straight away.
    ''' </summary>
    Private Sub frmKitsScreen_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        Try

            tdbParts.Focus()

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmKitsScreen_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try

            ' Escape and F11 work as shortcuts only while the matching button is enabled.
            If (e.KeyCode = Keys.Escape) And cmdQuit.Enabled Then cmdQuit.PerformClick()
            If (e.KeyCode = Keys.F11) And cmdInclude.Enabled Then cmdInclude.PerformClick()

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmKitsScreen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' Disposes the form as soon as it closes, so a closed instance cannot be shown again.
            Me.Dispose()

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region


#Region " frmKitsScreen - Component Events "

    Private Sub grdComponents_Enter(sender As Object, e As EventArgs) Handles grdComponents.Enter
        Try

            ' Restores the Tab behaviour that grdComponents_PreviewKeyDown turns off on the last
            ' column.
            grdComponents.KeyActionTab = KeyActionEnum.MoveAcrossOut

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub grdComponents_MouseClick(sender As Object, e As MouseEventArgs) Handles grdComponents.MouseClick
        Try

            ' A click toggles the include flag when it lands on a flag column, then refreshes the
            ' pictures or clutch text for the row.
            grdComponents_PostEvent(1)

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub grdComponents_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles grdComponents.PreviewKeyDown
        ' When Tab is pressed on the last column, the grid stops handling Tab so the key is left
        ' to the form. Entering the grid again turns it back on.
        If (e.KeyCode = Keys.Tab) Then
            If grdComponents.Col = grdComponents.Cols.Count - 1 Then
                grdComponents.KeyActionTab = KeyActionEnum.None
            End If
        End If
    End Sub
    Private Sub grdComponents_KeyDown(sender As Object, e As KeyEventArgs) Handles grdComponents.KeyDown
        Try

            ' Moves the row in code and suppresses the key so the grid does not move a second
            ' time, then refreshes the component view. With one fixed row and Rows.Count of 5, Up
            ' stops at row 1 and Down stops at row 4.
            If e.KeyCode = Keys.Up Then 'Up
                If grdComponents.Row < grdComponents.Rows.Fixed + 1 Then Exit Sub
                grdComponents.Row = grdComponents.Row - 1
                Call grdComponents_PostEvent(1)
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Down Then 'Dn
                If grdComponents.Row >= grdComponents.Rows.Count - grdComponents.Rows.Fixed Then Exit Sub
                grdComponents.Row = grdComponents.Row + 1
                Call grdComponents_PostEvent(1)
                e.SuppressKeyPress = True
            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub grdComponents_MouseMove(sender As Object, e As MouseEventArgs) Handles grdComponents.MouseMove
        Try
            ' Columns 3, 5, 7, 9 and 11 are the include flag columns and get no tooltip; every
            ' other column shows the cell tip from SetToolTip.
            Select Case grdComponents.MouseCol
                Case 3, 5, 7, 9, 11
                    ToolTipGrid.SetToolTip(grdComponents, String.Empty)
                Case Else
                    SetToolTip(grdComponents, ToolTipGrid)
            End Select

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbParts_MouseClick(sender As Object, e As MouseEventArgs) Handles tdbParts.MouseClick
        Try

            ' Clicking a part row reloads the details and kit grids. DisplayData returns early
            ' when the row's column 3 matches the part already shown.
            tdbParts_PostEvent(1)

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbParts_KeyDown(sender As Object, e As KeyEventArgs) Handles tdbParts.KeyDown
        Try

            If e.KeyCode = Keys.Up Then 'Up
                ' Same manual row stepping as grdComponents_KeyDown, with each step reloading the
                ' details and kit grids.
                If tdbParts.Row < tdbParts.Rows.Fixed + 1 Then Exit Sub
                tdbParts.Row = tdbParts.Row - 1
                Call tdbParts_PostEvent(1)
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Down Then 'Dn
                If tdbParts.Row >= tdbParts.Rows.Count - tdbParts.Rows.Fixed Then Exit Sub
                tdbParts.Row = tdbParts.Row + 1
                Call tdbParts_PostEvent(1)
                e.SuppressKeyPress = True
            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub tdbParts_MouseMove(sender As Object, e As MouseEventArgs) Handles tdbParts.MouseMove
        Try

            SetToolTip(tdbParts, ToolTipGrid)

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdPrtInfo_MouseMove(sender As Object, e As MouseEventArgs) Handles GrdPrtInfo.MouseMove
        Try

            SetToolTip(GrdPrtInfo, ToolTipGrid)

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdInclude_Click(sender As Object, e As EventArgs) Handles cmdInclude.Click
        Try
            Dim j As Integer 'send loop
            Dim X As Integer 'part grid loop
            Dim CH As String = "" 'main form screen settings

            ' The form is disabled with a wait cursor while parts are sent. The Finally block
            ' restores both, even when sending throws.
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            'get main screen settings
            If Not (MainCmbVrmLast = String.Empty) Then CH = MainCmbVrmLast & " "
            If Not (MainCmbYear = String.Empty) Then CH = CH & MainCmbYear & " "
            CH = CH & MainCmbMake & " " & MainCmbMod & " "
            If Not (MainCmbSubMod = String.Empty) Then CH = CH & MainCmbSubMod & " "
            If Not (MainCmbEng = String.Empty) Then CH = CH & MainCmbEng & " "

            'put part info together
            Dim Ap1 As String = ""
            ' Walks every NewArr row, not just the filtered view, so ticks survive a filter
            ' change. Each flag column holding 1 adds the part number from the next column, then
            ' "~1", the vehicle text and '^'. Example: NewArr(2, 5) = 1 and NewArr(2, 6) = "AB12"
            ' add "AB12~12005 FORD FOCUS 1.6 ^".
            For X = 0 To Me.NewArr.UpperBound(1)
                If NewArr(X, 3) = "1" Then '1 will get sent
                    Ap1 = Ap1 & NewArr(X, 4) & "~1" & CH & "^"
                End If
                If NewArr(X, 5) = "1" Then '1 will get sent
                    Ap1 = Ap1 & NewArr(X, 6) & "~1" & CH & "^"
                End If
                If NewArr(X, 7) = "1" Then '1 will get sent
                    Ap1 = Ap1 & NewArr(X, 8) & "~1" & CH & "^"
                End If
                If NewArr(X, 9) = "1" Then '1 will get sent
                    Ap1 = Ap1 & NewArr(X, 10) & "~1" & CH & "^"
                End If
                If NewArr(X, 11) = "1" Then '1 will get sent
                    Ap1 = Ap1 & NewArr(X, 12) & "~1" & CH & "^"
                End If
            Next

            'send parts to Appex
            If Not (Trim(Ap1) = String.Empty) Then
                ' Each '^'-separated entry of Ap1 is passed on its own to ACLink.APPassPart. The
                ' main form window is then brought to the front.
                For j = 1 To Globals.field_max(Ap1, "^") 'j has Appex# (parts Inc#)
                    ACLink.APPassPart(Globals.field(Ap1, "^", CInt(Val(j))))
                Next
                Globals.ForceForegroundWindow(MainFormhWnd)
            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try
    End Sub
    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click

        Try

            Me.Close()

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites the shared PrtGrd with 11 rows, of which only row 0 holds sample text, and shows
    ''' it in grdComponents. FillGrid and tdbParts_PostEvent read the same PrtGrd.
    ''' </summary>
    Private Sub cmdTestFillComponents_Click(sender As Object, e As EventArgs) Handles cmdTestFillComponents.Click 'Temp
        Try

            Dim ind As Integer = 0

            PrtGrd.ReDim(0, 10, 0, 14)
            PrtGrd.Clear()

            PrtGrd(ind, 0) = "3 Hole wheel"
            PrtGrd(ind, 1) = "ATE"
            PrtGrd(ind, 2) = String.Empty
            PrtGrd(ind, 3) = String.Empty
            PrtGrd(ind, 4) = "pads"
            PrtGrd(ind, 5) = String.Empty
            PrtGrd(ind, 6) = "fit kits"
            PrtGrd(ind, 7) = String.Empty
            PrtGrd(ind, 8) = "wear ind"
            PrtGrd(ind, 9) = String.Empty
            PrtGrd(ind, 10) = "disc"

            UpdateTdbGrid(grdComponents, PrtGrd)

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the components grid from NewArr whenever a filter combo changes. A blank combo or
    ''' "(All)" means no filter; if every combo is like that, CompRows is cleared and NewArr is
    ''' shown as it is. Otherwise the rows matching every set combo are copied into x1 from row 1
    ''' upward, row 0 stays blank, and CompRows records each row's source.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
    cmbDescription0.SelectedIndexChanged, cmbDescription1.SelectedIndexChanged, cmbDescription2.SelectedIndexChanged, cmbDescription3.SelectedIndexChanged, cmbDescription4.SelectedIndexChanged, cmbDescription5.SelectedIndexChanged, cmbDescription6.SelectedIndexChanged, cmbDescription7.SelectedIndexChanged, cmbDescription8.SelectedIndexChanged

        If Not Me.Created Then Exit Sub '- Not ready just yet, the form hasn't been built.

        Try
            Dim k As Integer
            Dim x1 As XArrayDB = xArrayCOM.newXArrayDB
            Dim c1 As Integer
            Dim allrows As Boolean
            Dim noset As Boolean = True
            Dim arrindex As Integer
            Dim y As Integer

            '- If nothing has been selected to filter by use all the data.
            '  Once the combo boxes have been filled in only work with that (filter)

            '- Check all combo boxes, if they are all "all" that is the = nothing
            '  filtered so then take all of the data.
            '  We can stop checking when we find a combo box which is not empty or
            '  "all" does wash with either of those.

            For k = 0 To cmbDescription.Count - 1
                ' Stops at the first combo with a real value, since one is enough to need the
                ' filtered path.
                If (Not (cmbDescription(k).Text = String.Empty)) And (Not (cmbDescription(k).Text = "(All)")) Then
                    'Is something selected => split array to search correct info.
                    noset = False
                    Exit For
                End If
            Next

            arrindex = 0

            If noset Then
                'Nothing selected look at everything in array.
                CompRows = Nothing
                Call UpdateTdbGrid(grdComponents, NewArr)

            Else

                'Write out only the part rows to be looked at.
                x1.ReDim(0, 0, 0, Me.NewArr.UpperBound(2))
                ' CompRows is kept parallel to x1: index i holds the NewArr row copied to x1 row
                ' i.
                ReDim CompRows(0)
                CompRows(0) = -1

                'Go through each row of the part data in the array.

                For k = 0 To Me.NewArr.UpperBound(1)
                    allrows = True

                    ' A row passes only if every set combo equals its column. Comparisons ignore
                    ' case under Option Compare Text.
                    For c1 = 0 To cmbDescription.Count - 1

                        If Not (cmbDescription(c1).Text = String.Empty) And Not (cmbDescription(c1).Text = "(All)") Then
                            'grid row usually hidden with variables
                            Select Case c1
                                ' Combos 0 and 1 test NewArr columns 0 and 1, combos 2 to 6 test
                                ' the part number columns 4, 6, 8, 10 and 12, combo 7 tests column
                                ' 13 and combo 8 tests column 14. These are the same columns
                                ' DisplayData draws the combo items from.
                                Case 0 : If Not (cmbDescription0.Text = NewArr(k, 0)) Then allrows = False
                                Case 1 : If Not (cmbDescription1.Text = NewArr(k, 1)) Then allrows = False

                                Case 2
                                    If Not (cmbDescription2.Text = NewArr(k, 4)) Then allrows = False

                                Case 3
                                    If Not (cmbDescription3.Text = NewArr(k, 6)) Then allrows = False

                                Case 4
                                    If Not (cmbDescription4.Text = NewArr(k, 8)) Then allrows = False

                                Case 5
                                    If Not (cmbDescription5.Text = NewArr(k, 10)) Then allrows = False

                                Case 6
                                    If Not (cmbDescription6.Text = NewArr(k, 12)) Then allrows = False

                                Case 7
                                    If Not (cmbDescription7.Text = NewArr(k, 13)) Then allrows = False

                                Case 8
                                    If Not (cmbDescription8.Text = NewArr(k, 14)) Then allrows = False

                            End Select


                        End If


                    Next

                    ' Example: NewArr rows 0 to 3, where only rows 1 and 3 match, give x1 rows 1
                    ' and 2 and CompRows = {-1, 1, 3}. Ticking the grid row GetRow reports as 2
                    ' then writes to NewArr row 3.
                    If allrows Then
                        arrindex = arrindex + 1

                        'Re-Dimension each time - not efficient, but clear way to write it.
                        x1.ReDim(0, arrindex, 0, Me.NewArr.UpperBound(2))
                        ReDim Preserve CompRows(arrindex)
                        CompRows(arrindex) = k

                        '- Now put the part data for row k into row index arrindex in order
                        '  to be able to create a grid based on x1 array.

                        For y = 0 To Me.NewArr.UpperBound(2)
                            x1(arrindex, y) = NewArr(k, y)
                        Next

                    End If

                Next
                Call UpdateTdbGrid(grdComponents, x1)

            End If

            grdComponents.Refresh()

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmbDescription_DropDown(sender As Object, e As EventArgs) Handles cmbDescription0.DropDown, cmbDescription1.DropDown, cmbDescription2.DropDown, cmbDescription3.DropDown, cmbDescription4.DropDown, cmbDescription5.DropDown, cmbDescription6.DropDown, cmbDescription7.DropDown, cmbDescription8.DropDown

        Try

            ' Highlights the combo while its list is open or it has focus; Leave puts back
            ' Tab_Off.
            sender.BackColor = Tab_On

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmbDescription_Enter(sender As Object, e As EventArgs) Handles cmbDescription0.Enter, cmbDescription1.Enter, cmbDescription2.Enter, cmbDescription3.Enter, cmbDescription4.Enter, cmbDescription5.Enter, cmbDescription6.Enter, cmbDescription7.Enter, cmbDescription8.Enter

        Try

            sender.BackColor = Tab_On

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmbDescription_Leave(sender As Object, e As EventArgs) Handles cmbDescription0.Leave, cmbDescription1.Leave, cmbDescription2.Leave, cmbDescription3.Leave, cmbDescription4.Leave, cmbDescription5.Leave, cmbDescription6.Leave, cmbDescription7.Leave, cmbDescription8.Leave

        Try

            sender.BackColor = Tab_Off

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstText_Enter(sender As TextBox, e As EventArgs) Handles _
        lstText1.Enter, lstText2.Enter, lstText3.Enter, lstText4.Enter, lstText5.Enter
        Try

            ' Puts the caret at the start with no selection, so focusing a clutch text box shows
            ' its first line without highlighting the text.
            sender.SelectionStart = 0
            sender.SelectionLength = 0

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region


#Region " frmKitsScreen - Methods & Functions "

    ''' <summary>
    ''' Must run before anything indexes cmbDescription, cmbFilter or lbl1; each slot points at the
    ''' designer control with the matching number.
    ''' </summary>
    Private Sub CreateControlarrays()

        Try

            cmbDescription(0) = cmbDescription0
            cmbDescription(1) = cmbDescription1
            cmbDescription(2) = cmbDescription2
            cmbDescription(3) = cmbDescription3
            cmbDescription(4) = cmbDescription4
            cmbDescription(5) = cmbDescription5
            cmbDescription(6) = cmbDescription6
            cmbDescription(7) = cmbDescription7
            cmbDescription(8) = cmbDescription8

            cmbFilter(0) = cmbFilter0
            cmbFilter(1) = cmbFilter1
            cmbFilter(2) = cmbFilter2
            cmbFilter(3) = cmbFilter3
            cmbFilter(4) = cmbFilter4
            cmbFilter(5) = cmbFilter5
            cmbFilter(6) = cmbFilter6
            cmbFilter(7) = cmbFilter7
            cmbFilter(8) = cmbFilter8
            cmbFilter(9) = cmbFilter9
            cmbFilter(10) = cmbFilter10
            cmbFilter(11) = cmbFilter11
            cmbFilter(12) = cmbFilter12
            cmbFilter(13) = cmbFilter13
            cmbFilter(14) = cmbFilter14
            cmbFilter(15) = cmbFilter15
            cmbFilter(16) = cmbFilter16
            cmbFilter(17) = cmbFilter17

            lbl1(0) = lblWeb1
            lbl1(1) = lbl11
            lbl1(2) = lblWeb2
            lbl1(3) = lblWeb3
            lbl1(4) = lblWeb4

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the kit rows for the part in the current tdbParts row (column 3) and rebuilds NewArr,
    ''' the components grid and the nine filter combos. Data comes from a CWREP request, one
    ''' '^'-separated AC element per kit part, first into ExhArr and then into NewArr in the
    ''' screen's layout. Label1 holds the part last shown, so selecting the same part again does
    ''' nothing. Label1 is only updated at the end, so a failure part way lets the next selection
    ''' retry.
    ''' </summary>
    Public Sub DisplayData()
        Try
            Dim b1 As String = String.Empty
            Dim XmlDoc As XmlDocument
            Dim NodeList As XmlNodeList
            Dim l2 As Integer
            Dim N As Integer
            Dim b2 As String
            Dim N2 As Integer

            b2 = tdbParts.GetDataDisplay(tdbParts.Row, 3)

            If Label1.Text = b2 Then Exit Sub

            'Get rid of stuff from grid
            For N2 = 0 To cmbDescription.Count - 1
                cmbDescription(N2).Items.Clear()
                cmbDescription(N2).Items.Add("(All)")
            Next

            ExhArr.Clear()
            ExhArr.ReDim(0, 0, 0, 20)

            NewArr.Clear()
            NewArr.ReDim(0, 0, 0, 20)

            If ScrType = "BRAKE KIT" Then
                'V=32 - Brake Kit, V=34 - Clutch Kit
                XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=" & Sec & "&Mfg=0&modl=0&Supp=" & b2 & "&V=32&Lim=0"

            ElseIf ScrType = "CLUTCH KIT" Then

                lstText1.Text = String.Empty
                lstText2.Text = String.Empty
                lstText3.Text = String.Empty
                lstText4.Text = String.Empty
                lstText5.Text = String.Empty
                XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=" & Sec & "&Mfg=0&modl=0&Supp=" & b2 & "&V=34&Lim=0"
            End If

            ' Neither branch sets XmlUrl for other screen types, so only a blank value stops here.
            If Trim(XmlUrl) = String.Empty Then Exit Sub

            XmlDoc = New XmlDocument
            GetRemoteXML(XmlUrl, XmlDoc, b1, 0)
            ' b1 receives the parse result from GetRemoteXML; a non-empty value is copied to
            ' VRMErr.
            If Not (b1 = String.Empty) Then VRMErr = "Parse error = " & b1

            ' With no AC elements, the code below still runs on the single empty ExhArr row
            ' created above.
            If XmlDoc.GetElementsByTagName("AC").Count = 0 Then
            Else

                ' b1 is read as a number here: a non-zero value is shown as a warning, and
                ' non-numeric text throws into the handler, skipping the rest of the rebuild.
                If CDbl(b1) <> 0 Then MsgBox(b1, MsgBoxStyle.Exclamation)
                NodeList = XmlDoc.GetElementsByTagName("AC")
                ' Brake rows fill ExhArr rows 0 to Count - 1 because l2 starts at -1. Clutch rows
                ' start at 0 and fill rows 1 to Count, so row 0 stays empty. Example: three AC
                ' elements give brake rows 0 to 2, and clutch rows 1 to 3 of a four-row array.
                If ScrType = "BRAKE KIT" Then
                    ExhArr.ReDim(0, NodeList.Count - 1, 0, 14)
                    l2 = -1
                End If
                If ScrType = "CLUTCH KIT" Then
                    ExhArr.ReDim(0, NodeList.Count, 0, 20)
                    l2 = 0
                End If
                For N = 0 To NodeList.Count - 1 'Put the returned data into Exh array

                    l2 = l2 + 1

                    If ScrType = "BRAKE KIT" Then
                        ' Fields 1 to 7 of the element text go to columns 0 to 6. Column 7 joins
                        ' columns 0 and 5 into the key that brake rows are grouped by below.
                        ExhArr(l2, 0) = Globals.field(NodeList(N).InnerText, "^", 1) 'NukeID
                        ExhArr(l2, 1) = Globals.field(NodeList(N).InnerText, "^", 2) 'NukeType
                        ExhArr(l2, 2) = Globals.field(NodeList(N).InnerText, "^", 3) 'NukePartNum
                        ExhArr(l2, 3) = Globals.field(NodeList(N).InnerText, "^", 4) 'NukePartType
                        ExhArr(l2, 4) = Globals.field(NodeList(N).InnerText, "^", 5) 'NukePConfig
                        ExhArr(l2, 5) = Globals.field(NodeList(N).InnerText, "^", 6) 'NukeSConfig
                        ExhArr(l2, 6) = Globals.field(NodeList(N).InnerText, "^", 7) 'NukeQty
                        ExhArr(l2, 7) = ExhArr(l2, 0) & ExhArr(l2, 5) 'NukeID & ExhUnique
                    End If
                    If ScrType = "CLUTCH KIT" Then
                        ' Clutch fields are stored at the same column numbers that NewArr and the
                        ' grid use, so the later copy is column for column.
                        ExhArr(l2, 0) = Globals.field(NodeList(N).InnerText, "^", 1) 'ClibID
                        ExhArr(l2, 1) = Globals.field(NodeList(N).InnerText, "^", 2) 'ClipKit
                        ExhArr(l2, 4) = Globals.field(NodeList(N).InnerText, "^", 3) 'Clip1Desc
                        ExhArr(l2, 6) = Globals.field(NodeList(N).InnerText, "^", 4) 'Clip2Desc
                        ExhArr(l2, 8) = Globals.field(NodeList(N).InnerText, "^", 5) 'Clip3Desc
                        ExhArr(l2, 10) = Globals.field(NodeList(N).InnerText, "^", 6) 'Clip4Desc
                        ExhArr(l2, 12) = Globals.field(NodeList(N).InnerText, "^", 7) 'Clip5Desc
                        ExhArr(l2, 13) = Globals.field(NodeList(N).InnerText, "^", 8) 'figQty
                        ExhArr(l2, 14) = Globals.field(NodeList(N).InnerText, "^", 9) 'figSize
                        ExhArr(l2, 15) = Globals.field(NodeList(N).InnerText, "^", 10) 'figRatio
                        ExhArr(l2, 16) = Globals.field(NodeList(N).InnerText, "^", 11) 'figNumSprings
                        ExhArr(l2, 17) = Globals.field(NodeList(N).InnerText, "^", 12) 'figCoverPltSize
                        ExhArr(l2, 18) = Globals.field(NodeList(N).InnerText, "^", 13) 'figPressurePltSize
                        ExhArr(l2, 19) = Globals.field(NodeList(N).InnerText, "^", 14) 'figFrictionPltSize
                        ExhArr(l2, 20) = Globals.field(NodeList(N).InnerText, "^", 15) 'figFlywheelPltSize
                    End If
                Next

                XmlDoc = Nothing
                Me.Enabled = True

            End If
            'Get first suppliers and fill grid - swaps descrip out for suppliers
            l2 = -1
            ' List1 collects the distinct column 7 keys; for brake kits each key becomes one
            ' NewArr row.
            Me.List1.Items.Clear()

            For N = 0 To ExhArr.UpperBound(1)
                If Not InList(List1, ExhArr(N, 7)) Then _
                    List1.Items.Add(ExhArr(N, 7) & String.Empty)
            Next

            NewArr.Clear()

            If (ScrType = "BRAKE KIT") Then
                ' Brake NewArr gets one row per key plus one. Clutch NewArr gets exactly as many
                ' rows as ExhArr.
                NewArr.ReDim(0, List1.Items.Count, 0, 14)
            End If

            If (ScrType = "CLUTCH KIT") Then
                NewArr.ReDim(0, ExhArr.UpperBound(1), 0, 20)
            End If

            If (ScrType = "BRAKE KIT") Then

                ' Every ExhArr row with the current key is merged into the same NewArr row. The
                ' part number goes to the column of its part type, while ID, type, quantity and
                ' config are rewritten each time, so the last matching row wins. BDIK goes to
                ' column 4 because Select Case takes the first matching case. BDIS and BDRM share
                ' column 12; BKFK and BKSH share column 8.
                For N = 0 To List1.Items.Count - 1 'Rows on screen-get first supplier
                    For l2 = 0 To ExhArr.UpperBound(1)
                        If CStr(ExhArr(l2, 7)) = List1.Items(N) Then
                            Select Case CStr(ExhArr(l2, 3)) 'part type
                                'BDIK=Disc w/Axle, BKPA=Pads, BDIS=disc, BKFK=Fit Kit, WEAI-Wear Sensor
                                'BDRM-Drum, BDIK=Disc
                                'BKSH=Shoe
                                Case "BDIK" : NewArr(N, 4) = ExhArr(l2, 2)
                                Case "BKPA" : NewArr(N, 6) = ExhArr(l2, 2)
                                Case "BDIS" : NewArr(N, 12) = ExhArr(l2, 2)
                                Case "BKFK" : NewArr(N, 8) = ExhArr(l2, 2)
                                Case "WEAI" : NewArr(N, 10) = ExhArr(l2, 2)
                                Case "BDRM" : NewArr(N, 12) = ExhArr(l2, 2)
                                Case "BDIK" : NewArr(N, 12) = ExhArr(l2, 2)
                                Case "BKSH" : NewArr(N, 8) = ExhArr(l2, 2)
                            End Select
                            NewArr(N, 0) = ExhArr(l2, 0) 'ID
                            NewArr(N, 1) = ExhArr(l2, 1) 'Type
                            NewArr(N, 13) = ExhArr(l2, 6) 'NukeQty
                            NewArr(N, 14) = ExhArr(l2, 5) 'NukePlusConfig
                            'Fill selection boxes
                            If Not InList(cmbDescription0, NewArr(N, 0), False) And (Not (Trim(NewArr(N, 0)) = String.Empty)) Then
                                cmbDescription0.Items.Add(NewArr(N, 0))
                            End If
                            If Not InList(cmbDescription1, NewArr(N, 1), False) And (Not (Trim(NewArr(N, 1)) = String.Empty)) Then
                                cmbDescription1.Items.Add(NewArr(N, 1))
                            End If
                            If Not InList(cmbDescription2, NewArr(N, 4), False) And (Not (Trim(NewArr(N, 4)) = String.Empty)) Then
                                cmbDescription2.Items.Add(NewArr(N, 4))
                            End If
                            If Not InList(cmbDescription3, NewArr(N, 6), False) And (Not (Trim(NewArr(N, 6)) = String.Empty)) Then
                                cmbDescription3.Items.Add(NewArr(N, 6))
                            End If
                            If Not InList(cmbDescription4, NewArr(N, 8), False) And (Not (Trim(NewArr(N, 8)) = String.Empty)) Then
                                cmbDescription4.Items.Add(NewArr(N, 8))
                            End If
                            If Not InList(cmbDescription5, NewArr(N, 10), False) And (Not (Trim(NewArr(N, 10)) = String.Empty)) Then
                                cmbDescription5.Items.Add(NewArr(N, 10))
                            End If
                            If Not InList(cmbDescription6, NewArr(N, 12), False) And (Not (Trim(NewArr(N, 12)) = String.Empty)) Then
                                cmbDescription6.Items.Add(NewArr(N, 12))
                            End If
                            If Not InList(cmbDescription7, NewArr(N, 13), False) And (Not (Trim(NewArr(N, 13)) = String.Empty)) Then
                                cmbDescription7.Items.Add(NewArr(N, 13))
                            End If
                            If Not InList(cmbDescription8, NewArr(N, 14), False) And (Not (Trim(NewArr(N, 14)) = String.Empty)) Then
                                cmbDescription8.Items.Add(NewArr(N, 14))
                            End If
                        End If
                    Next
                Next

            End If
            If ScrType = "CLUTCH KIT" Then
                ' Clutch rows are copied one to one, including the empty row 0 left by the load
                ' above.
                For l2 = 0 To ExhArr.UpperBound(1)
                    NewArr(l2, 0) = ExhArr(l2, 0) 'ClibID
                    NewArr(l2, 1) = ExhArr(l2, 1) 'ClipKit
                    NewArr(l2, 4) = ExhArr(l2, 4) 'Clip1Desc
                    NewArr(l2, 6) = ExhArr(l2, 6) 'Clip2Desc
                    NewArr(l2, 8) = ExhArr(l2, 8) 'Clip3Desc
                    NewArr(l2, 10) = ExhArr(l2, 10) 'Clip4Desc
                    NewArr(l2, 12) = ExhArr(l2, 12) 'Clip5Desc
                    NewArr(l2, 13) = ExhArr(l2, 13) 'figQty
                    NewArr(l2, 14) = ExhArr(l2, 14) 'figSize
                    NewArr(l2, 15) = ExhArr(l2, 15) 'figRatio
                    NewArr(l2, 16) = ExhArr(l2, 16) 'figNumSprings
                    NewArr(l2, 17) = ExhArr(l2, 17) 'figCoverPltSize
                    NewArr(l2, 18) = ExhArr(l2, 18) 'figPressurePltSize
                    NewArr(l2, 19) = ExhArr(l2, 19) 'figFrictionPltSize
                    NewArr(l2, 20) = ExhArr(l2, 20) 'figFlywheelPltSize
                Next
            End If

            ' Sorts NewArr rows ascending as strings on column 14. That column holds the brake
            ' config value (field 6) or the clutch figSize field, so the row order differs from
            ' the order the server returned.
            Call NewArr.QuickSort(NewArr.LowerBound(1), NewArr.UpperBound(1), 14, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING) 'Sort by supplier

            ' Any previous filter map refers to the old NewArr, so it is cleared and the whole
            ' array shown. When there are at least two rows, row 1 is then selected and its
            ' pictures or text are loaded.
            CompRows = Nothing
            Call UpdateTdbGrid(grdComponents, NewArr)
            Call SetRow(grdComponents, 0, False, False)

            If NewArr.UpperBound(1) >= 1 Then
                Call SetRow(grdComponents, 1, False, False)
                Call grdComponents_PostEvent(1)
            End If

            grdComponents.Refresh()

            Label1.Text = b2

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds FullPrt and the parts grid from TmpGrd when FiltArray is set, otherwise from PrtGrd,
    ''' and refills the cmbFilter combos from the rows it keeps. Kept rows are copied into FullPrt
    ''' columns 0 to 17. FullPrt is then sorted as strings on column 15 and shown in tdbParts.
    ''' </summary>
    Private Sub FillGrid()

        Try

            FullPrt.Clear()
            FullPrt.ReDim(0, 0, 0, 0)

            Dim zz As Integer
            Dim YY As Integer
            Dim y As Integer
            Dim X As Integer
            Dim c As Integer
            Dim Bdiv38 As Boolean

            ' Bdiv38 is set when any source row has an X (either case) in the first '^' field of
            ' column 44; the first hit ends the scan.
            Bdiv38 = False
            'Is there a B in column 38 of the part array?
            'There could be more than one, so if there is find it and stop.

            If FiltArray Then

                For X = 0 To TmpGrd.UpperBound(1)

                    If InStr(UCase(Globals.field(CStr(TmpGrd(X, 44)), "^", 1)), "X") <> 0 Then
                        Bdiv38 = True
                        Exit For
                    End If

                Next X

            Else

                For X = 0 To PrtGrd.UpperBound(1)

                    If InStr(UCase(Globals.field(CStr(PrtGrd(X, 44)), "^", 1)), "X") <> 0 Then
                        Bdiv38 = True
                        Exit For
                    End If

                Next X

            End If

            '- Reset this array.
            FullPrt.Clear()

            '- Delete everything from the combo box which is the filter which
            '  displays at the top of the grid.
            For YY = 0 To 12
                ' Only combos 0 to 12 are cleared and reseeded with "(All)" here.
                cmbFilter(YY).Items.Clear()
                cmbFilter(YY).Items.Add("(All)")
            Next

            'Map the 7 columns to the 5 Level columns
            y = 7
            ' y picks which source columns feed FullPrt columns 15 and 16: columns 32 and 34
            ' normally, or 37 and 39 when RunLarge is set.
            If RunLarge Then y = 12

            zz = -1

            '- If the array has been filtered then load e.g. Bike part array.

            If FiltArray Then

                For X = 0 To TmpGrd.UpperBound(1)

                    ' When Bdiv38 is set, a row is dropped only if it lacks the X and has a
                    ' non-empty column 1; rows with an empty column 1 are always kept. Without
                    ' Bdiv38, every row is kept. Example: with one X row present, a row whose
                    ' column 1 is "A" and has no X is skipped.
                    If Not (Bdiv38 AndAlso _
                            ((InStr(UCase(Globals.field(CStr(TmpGrd(X, 44)), "^", 1)), "X") = 0) And _
                            TmpGrd(X, 1) <> String.Empty)) Then

                        zz = zz + 1

                        ' FullPrt is redimensioned to the new upper row zz before each row is
                        ' written, so it grows one row per kept source row.
                        FullPrt.ReDim(0, zz, 0, 18)

                        FullPrt(zz, 0) = TmpGrd(X, 1) 'level1
                        FullPrt(zz, 1) = TmpGrd(X, 2) 'level2
                        FullPrt(zz, 2) = TmpGrd(X, 3) 'level3
                        FullPrt(zz, 3) = TmpGrd(X, 4)
                        FullPrt(zz, 4) = String.Empty 'Level4
                        FullPrt(zz, 5) = String.Empty 'Level5
                        FullPrt(zz, 6) = CStr(TmpGrd(X, 7)) 'ApxPart
                        FullPrt(zz, 7) = CStr(TmpGrd(X, 8)) 'Noteid
                        FullPrt(zz, 8) = CStr(TmpGrd(X, 9)) 'Ompart
                        FullPrt(zz, 9) = CStr(TmpGrd(X, 10)) 'Product Co
                        FullPrt(zz, 10) = CStr(TmpGrd(X, 11)) 'Avail Flag
                        FullPrt(zz, 11) = CStr(TmpGrd(X, 12)) 'Note
                        FullPrt(zz, 12) = CStr(TmpGrd(X, 13)) 'Note
                        FullPrt(zz, 13) = CStr(TmpGrd(X, 14)) 'Note
                        FullPrt(zz, 14) = CStr(TmpGrd(X, 15)) 'Note
                        FullPrt(zz, 15) = TmpGrd(X, y + 25)
                        FullPrt(zz, 16) = TmpGrd(X, y + 27)
                        FullPrt(zz, 17) = CStr(TmpGrd(X, 44)) 'bits 1 to 8

                        ' c runs from 0 to 15. Combos 5 to 13 take FullPrt columns 7 to 15 (c +
                        ' 2); the rest take column c only when source column 38 is "2". Example: c
                        ' = 5 adds the FullPrt column 7 value to cmbFilter5.
                        For c = 0 To cmbFilter.Count - 3

                            If c >= 5 And c < 14 Then

                                If Not InList(cmbFilter(c), CStr(FullPrt(zz, c + 2)), False) And _
                                    Trim(FullPrt(zz, c + 2)) <> String.Empty Then

                                    cmbFilter(c).Items.Add(FullPrt(zz, c + 2))

                                End If

                            Else

                                If TmpGrd(X, 38) = "2" Then 'filter by super book info

                                    If Not InList(cmbFilter(c), CStr(FullPrt(zz, c)), False) And Trim(FullPrt(zz, c)) <> String.Empty Then
                                        cmbFilter(c).Items.Add(FullPrt(zz, c))
                                    End If

                                End If

                            End If

                        Next c

                        '- Add level 4 data, e.g. K4 or W1 or HH etc.
                        If Not InList(cmbFilter4, CStr(TmpGrd(X, 7)), False) And Trim(CStr(TmpGrd(X, 7))) <> String.Empty Then
                            ' cmbFilter4 also collects the non-blank column 7 value of every kept
                            ' row, whatever column 38 holds.
                            cmbFilter4.Items.Add(TmpGrd(X, 7))

                        End If

                    End If

                Next X

            Else

                'Original array.

                For X = 0 To PrtGrd.UpperBound(1)

                    If Not (Bdiv38 AndAlso _
                            ((InStr(UCase(Globals.field(CStr(PrtGrd(X, 44)), "^", 1)), "X") = 0) And _
                            PrtGrd(X, 1) <> String.Empty)) Then
                        'don't filter bing parts out

                        If PrtGrd(X, 38) = "2" Or PrtGrd(X, 38) = String.Empty Then

                            ' From PrtGrd, only rows whose column 38 is "2" or blank go into
                            ' FullPrt. Other kept rows only add their column 7 value to cmbFilter4
                            ' in the Else branch below.
                            zz = zz + 1
                            FullPrt.ReDim(0, zz, 0, 18)

                            FullPrt(zz, 0) = PrtGrd(X, 1) 'level1
                            FullPrt(zz, 1) = PrtGrd(X, 2) 'level2
                            FullPrt(zz, 2) = PrtGrd(X, 3) 'level3
                            FullPrt(zz, 3) = PrtGrd(X, 4)
                            FullPrt(zz, 4) = String.Empty 'Level4
                            FullPrt(zz, 5) = String.Empty 'Level5
                            FullPrt(zz, 6) = CStr(PrtGrd(X, 7)) 'ApxPart
                            FullPrt(zz, 7) = CStr(PrtGrd(X, 8)) 'Noteid
                            FullPrt(zz, 8) = CStr(PrtGrd(X, 9)) 'Ompart
                            FullPrt(zz, 9) = CStr(PrtGrd(X, 10)) 'Product Co
                            FullPrt(zz, 10) = CStr(PrtGrd(X, 11)) 'Avail Flag
                            FullPrt(zz, 11) = CStr(PrtGrd(X, 12)) 'Note
                            FullPrt(zz, 12) = CStr(PrtGrd(X, 13)) 'Note
                            FullPrt(zz, 13) = CStr(PrtGrd(X, 14)) 'Note
                            FullPrt(zz, 14) = CStr(PrtGrd(X, 15)) 'Note
                            FullPrt(zz, 15) = PrtGrd(X, y + 25)
                            FullPrt(zz, 16) = PrtGrd(X, y + 27)
                            FullPrt(zz, 17) = CStr(PrtGrd(X, 44)) 'bits 1 to 8

                            For c = 0 To cmbFilter.Count - 3

                                If c >= 5 And c < 14 Then 'L1-L5

                                    If Not InList(cmbFilter(c), CStr(FullPrt(zz, c + 2)), False) And _
                                        Trim(FullPrt(zz, c + 2)) <> String.Empty Then

                                        cmbFilter(c).Items.Add(FullPrt(zz, c + 2))

                                    End If
                                ElseIf PrtGrd(X, 38) = "2" Then 'filter by super book info'

                                    If Not InList(cmbFilter(c), CStr(FullPrt(zz, c)), False) And Trim(FullPrt(zz, c)) <> String.Empty Then

                                        cmbFilter(c).Items.Add(FullPrt(zz, c))

                                    End If

                                End If

                            Next

                            If Not InList(cmbFilter4, CStr(PrtGrd(X, 7)), False) And Trim(CStr(PrtGrd(X, 7))) <> String.Empty Then
                                cmbFilter4.Items.Add(PrtGrd(X, 7))
                            End If

                        Else 'no super books add key anyway

                            If Not InList(cmbFilter4, CStr(PrtGrd(X, 7)), False) And Trim(CStr(PrtGrd(X, 7))) <> String.Empty Then
                                cmbFilter4.Items.Add(PrtGrd(X, 7))
                            End If

                        End If

                    End If

                Next

            End If

            ' Sorting after loading means FullPrt row order follows column 15, not source order;
            ' tdbParts_PostEvent reads FullPrt by the grid row.
            Call FullPrt.QuickSort(FullPrt.LowerBound(1), FullPrt.UpperBound(1), 15, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING) 'Sort By Part Number

            Call UpdateTdbGrid(tdbParts, FullPrt)

            tdbParts.Refresh()

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Reacts to the current grdComponents cell. For brake kits it toggles an include flag when the
    ''' cell is in a flag column. It then shows pictures for the row's four part numbers in Web1 to
    ''' Web4, fetching missing picture names from CWREP into ImgArr. For clutch kits it fills the
    ''' five text boxes instead.
    ''' </summary>
    Private Sub grdComponents_PostEvent(ByVal MsgId As Integer)

        Try

            Dim row As Integer 'current grid row
            Dim col As Integer 'current grid column
            Dim p As String = String.Empty 'parse error from XML = 0 when ok
            Dim CYJ As String 'current part number in dbl click row
            Dim XmlDoc As XmlDocument
            Dim NodeList As XmlNodeList
            Dim l1 As Integer
            Dim l3 As Integer
            Dim ALL2 As String
            Dim hr1 As String
            Dim hr2 As String
            Dim hr3 As String
            Dim hr4 As String

            row = grdComponents.Row 'current grid row
            col = grdComponents.Col 'current grid column

            'Left and right comp vary 
            If ScrType = "BRAKE KIT" Then
                'UKSID has fit kits for some suppliers so supplier info is setup
                'by sides and is put into the supplier grid by L or R

                hr1 = String.Empty
                hr2 = String.Empty
                hr3 = String.Empty
                hr4 = String.Empty

                lblWeb1.Text = String.Empty
                lblWeb2.Text = String.Empty
                lblWeb3.Text = String.Empty
                lblWeb4.Text = String.Empty

                lbl11.Text = String.Empty

                Select Case col
                    'Insert 1 in array if part made by the selected supplier
                    Case "3", "5", "7", "9", "11"
                        ' A blank or false cell becomes 1 and anything else becomes 0; the same
                        ' value goes to NewArr through CompArrRow, so the filtered view and the
                        ' source agree, and -1 writes nothing. A flag whose part number cell (col
                        ' + 1) is empty is forced back to 0, so only columns with a part can be
                        ' ticked.
                        If grdComponents.GetDataDisplay(row, col) = String.Empty _
                       Or grdComponents.GetData(row, col) = False Then
                            grdComponents(row, col) = 1
                            If CompArrRow() >= 0 Then NewArr(CompArrRow(), col) = 1
                        Else
                            grdComponents(row, col) = 0
                            If CompArrRow() >= 0 Then NewArr(CompArrRow(), col) = 0
                        End If
                        'Clear kit next to box you can't have a brake kit with out a brake padd
                        'Instert zero kit if padd isn't made by same supplier
                        If grdComponents.GetData(row, col + 1) = String.Empty Then
                            grdComponents(row, col) = 0
                            If CompArrRow() >= 0 Then NewArr(CompArrRow(), col) = 0
                        End If
                        'BDIK=Disc w/Axle, BKPA=Pads, BDIS=disc, BKFK=Fit Kit, WEAI-Wear Sensor
                        'BDRM-Drum, BDIK=Disc
                        'BKSH=Shoe
                End Select

                ' All four browsers are blanked first, so a part with no picture shows an empty
                ' pane rather than the previous row's picture.
                Web1.Navigate("about:blank")
                Web2.Navigate("about:blank")
                Web3.Navigate("about:blank")
                Web4.Navigate("about:blank")

                'Display All Pictures For Selected Row 
                'row=current row
                'col=current column==bkpa,bdsh,truk
                CYJ = String.Empty
                ' CYJ joins the four part numbers from columns 4, 6, 8 and 10 with commas. It
                ' serves both as the cache probe list and as the Supp value sent to the server.
                CYJ = grdComponents.GetData(row, 4) & "," & grdComponents.GetData(row, 6) & _
                    "," & grdComponents.GetData(row, 8) & "," & grdComponents.GetData(row, 10)

                ' Pending window messages are processed with the global DoingEvents flag raised
                ' around the call.
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False

                hr1 = CStr(grdComponents.GetData(row, 4))
                hr2 = CStr(grdComponents.GetData(row, 6))
                hr3 = CStr(grdComponents.GetData(row, 8))
                hr4 = CStr(grdComponents.GetData(row, 10))

                lbl11.Visible = True
                lblWeb1.Visible = True
                lblWeb2.Visible = True
                lblWeb3.Visible = True
                lblWeb4.Visible = True

                lblWeb1.Text = hr1
                lblWeb2.Text = hr2
                lblWeb3.Text = hr3
                lblWeb4.Text = hr4

                ' If any one of the four numbers is already in ImgArr column 0, nothing is
                ' fetched, even if the others are missing.
                For L1 = 1 To Globals.field_max(CYJ, ",")

                    ALL2 = Globals.field(CYJ, ",", L1)

                    If Trim(ALL2) <> String.Empty Then

                        L3 = -1
                        L3 = ImgArr.Find(0, 0, ALL2)

                        If L3 <> -1 Then Exit For

                    End If

                Next L1

                If L3 <> -1 Then

                Else

                    ' V=33 returns picture rows. Each AC element's first two '^' fields are
                    ' appended to ImgArr after its current last row, one ReDim per element, so the
                    ' cache keeps growing across selections.
                    XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=0&Mfg=0&modl=0&Supp=" & CYJ & "&V=33&Lim=0"
                    XmlDoc = New XmlDocument
                    GetRemoteXML(XmlUrl, XmlDoc, p, 0)
                    If Not (p = String.Empty) Then VRMErr = "Parse error = " & p
                    ALL2 = String.Empty
                    L3 = ImgArr.UpperBound(1)

                    ' A second top-level node with no children counts as no result, and ImgArr is
                    ' left unchanged.
                    If XmlDoc.ChildNodes(1).ChildNodes.Count = 0 Then
                    Else

                        NodeList = XmlDoc.GetElementsByTagName("AC")

                        For L1 = 0 To NodeList.Count - 1

                            L3 = L3 + 1
                            ImgArr.ReDim(0, L3, 0, 1)
                            ImgArr(L3, 0) = Globals.field(NodeList(L1).InnerText, "^", 1) '007
                            ImgArr(L3, 1) = Globals.field(NodeList(L1).InnerText, "^", 2) 'PicURL
                        Next L1
                    End If

                    XmlDoc = Nothing

                End If

                For L1 = 1 To Globals.field_max(CYJ, ",")

                    ALL2 = Globals.field(CYJ, ",", L1)

                    If Trim(ALL2) <> String.Empty Then

                        L3 = -1
                        L3 = ImgArr.Find(0, 0, ALL2)

                        If L3 <> -1 Then Exit For

                    End If

                Next L1

                ' Each non-blank part with a cached picture gets its own HTML file under
                ' Globals.Path & Pcn, and the matching browser is pointed at it. A part with no
                ' cache entry leaves its browser blank.
                If hr1 <> String.Empty Then

                    L3 = -1
                    L3 = ImgArr.Find(0, 0, hr1)

                    If L3 <> -1 Then

                        GenerateImageFile(Globals.Path & Pcn & "web1.html", ImgArr(L3, 1))
                        Web1.Navigate(Globals.Path & Pcn & "web1.html")

                    End If

                End If

                If hr2 <> String.Empty Then

                    L3 = -1
                    L3 = ImgArr.Find(0, 0, hr2)

                    If L3 <> -1 Then

                        GenerateImageFile(Globals.Path & Pcn & "web2.html", ImgArr(L3, 1))
                        Web2.Navigate(Globals.Path & Pcn & "web2.html")

                    End If

                End If

                If hr3 <> String.Empty Then

                    L3 = -1
                    L3 = ImgArr.Find(0, 0, hr3)

                    If L3 <> -1 Then

                        GenerateImageFile(Globals.Path & Pcn & "web3.html", ImgArr(L3, 1))
                        Web3.Navigate(Globals.Path & Pcn & "web3.html")

                    End If

                End If

                If hr4 <> String.Empty Then

                    L3 = -1
                    L3 = ImgArr.Find(0, 0, hr4)

                    If L3 <> -1 Then

                        GenerateImageFile(Globals.Path & Pcn & "web4.html", ImgArr(L3, 1))
                        Web4.Navigate(Globals.Path & Pcn & "web4.html")

                    End If

                End If

            End If

            ' Clutch text boxes show the part number from columns 4 to 12, a blank line, then
            ' NewArr columns 15 to 19. NewArr is indexed by GetRow directly, and rows past its
            ' upper bound are skipped.
            If ScrType = "CLUTCH KIT" Then
                If GetRow(grdComponents) <= NewArr.UpperBound(1) Then
                    lstText1.Text = grdComponents.GetData(row, 4) & vbCrLf & vbCrLf & NewArr(GetRow(grdComponents), 15)
                    lstText2.Text = grdComponents.GetData(row, 6) & vbCrLf & vbCrLf & NewArr(GetRow(grdComponents), 16)
                    lstText3.Text = grdComponents.GetData(row, 8) & vbCrLf & vbCrLf & NewArr(GetRow(grdComponents), 17)
                    lstText4.Text = grdComponents.GetData(row, 10) & vbCrLf & vbCrLf & NewArr(GetRow(grdComponents), 18)
                    lstText5.Text = grdComponents.GetData(row, 12) & vbCrLf & vbCrLf & NewArr(GetRow(grdComponents), 19)
                End If
            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the current grdComponents row to its NewArr row: the row itself when unfiltered,
    ''' otherwise the CompRows entry, which is -1 for the blank first filtered row.
    ''' </summary>
    Private Function CompArrRow() As Integer
        If CompRows Is Nothing Then Return GetRow(grdComponents)
        Return CompRows(GetRow(grdComponents))
    End Function

    ''' <summary>
    ''' Writes a one-image HTML page at FilePath whose img src is Globals.PicUrl followed by
    ''' ImgName. When ImageProp is 0, the page is wrapped in a body that returns false from
    ''' oncontextmenu, which blocks the browser's right-click menu.
    ''' </summary>
    Private Sub GenerateImageFile(ByVal FilePath As String, _
                                        ByVal ImgName As String)

        Dim sw As StreamWriter = Nothing

        Try

            sw = OpenWriter(FilePath, False)

            If ImageProp = 0 Then 'Turn off right click
                sw.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
            End If

            sw.WriteLine("<center>")

            sw.WriteLine("    <img src=" & Chr(34) & Globals.PicUrl & _
                         ImgName & Chr(34) & " hspace = " & Chr(34) & "0" & _
                         Chr(34) & "></font></tr></td>")

            sw.WriteLine("</center>")

            If ImageProp = 0 Then 'Turn off right click
                sw.WriteLine("</body>")
            End If

            ' CloseWriter runs here with True, and again with False in Finally on both the normal
            ' and the error path.
            CloseWriter(sw, True)

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(sw, False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills GrdPrtInfo for the current part row, then calls DisplayData for its kits. The grid is
    ''' cleared first, so a blank column 3 leaves it empty and skips DisplayData. The FullPrt column
    ''' 17 value is looked up in column 44 of TmpGrd or PrtGrd, whichever FiltArray selects. The
    ''' first matching row's 19 columns (11 to 29, or 16 to 34 when RunLarge is set) are joined with
    ''' '^' for PopProdInfo.
    ''' </summary>
    Private Sub tdbParts_PostEvent(ByVal MsgId As Integer)

        Try

            Dim tmpstore As String = String.Empty
            Dim newDets As String
            Dim Path As String
            Dim D1 As Integer

            'Get ID and get details for this part
            Esupp1.Clear()
            UpdateTdbGrid(GrdPrtInfo, Esupp1)
            GrdPrtInfo.Refresh() 'Update screen
            If tdbParts.GetDataDisplay(tdbParts.Row, 3) = String.Empty Then Exit Sub

            newDets = FullPrt(GetRow(tdbParts), 17)

            If FiltArray Then
                Path = TmpGrd.Find(0, 44, newDets)

                ' Find's result is kept as text, and a negative value means no match. tmpstore
                ' then stays empty, so PopProdInfo adds no rows and uses the smallest row height.
                If CDbl(Path) >= 0 Then

                    If RunLarge = False Then
                        For D1 = 11 To 29
                            tmpstore = tmpstore & TmpGrd(CInt(Path), D1) & "^"
                        Next D1
                    Else
                        For D1 = 16 To 34
                            tmpstore = tmpstore & TmpGrd(CInt(Path), D1) & "^"
                        Next D1
                    End If

                End If

            Else

                Path = PrtGrd.Find(0, 44, newDets)

                If CDbl(Path) >= 0 Then

                    If RunLarge = False Then
                        For D1 = 11 To 29
                            tmpstore = tmpstore & PrtGrd(CInt(Path), D1) & "^"
                        Next D1
                    Else
                        For D1 = 16 To 34
                            tmpstore = tmpstore & PrtGrd(CInt(Path), D1) & "^"
                        Next D1
                    End If

                End If

            End If

            If Trim(tmpstore) = String.Empty Then tmpstore = String.Empty
            Call PopProdInfo(Esupp1, tmpstore)
            UpdateTdbGrid(GrdPrtInfo, Esupp1)
            GrdPrtInfo.Refresh() 'Print supplier screen on the screen

            ' Runs last, so the details grid is already drawn while kit data is fetched.
            DisplayData()

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the '^'-separated detail values into rows of Arn, two non-blank values per row, and
    ''' sets GrdPrtInfo's row height from the longest value. Each value is paired with the SuppInfo
    ''' cell at the same field position in the row whose column 0 equals Sec, or with "info" when no
    ''' such row exists. Columns 0 and 2 get the SuppInfo text; columns 1 and 3 get the detail
    ''' values.
    ''' </summary>
    Private Sub PopProdInfo(ByRef Arn As XArrayDB, _
                                  ByVal Dets As String)

        Try

            Dim lng As Integer = 0
            Dim lp1 As Integer = 0
            Dim Count As String
            Dim tmpstore As String
            Dim D1 As Integer
            Dim Path As String

            ' Count is a String holding the last row index; it starts at -1 so the first row
            ' written is 0.
            Count = -1
            tmpstore = String.Empty

            For D1 = 1 To Globals.field_max(Dets, "^")

                If Trim(Globals.field(Dets, "^", D1)) <> String.Empty Then
                    lp1 = lp1 + 1

                    ' lng tracks the longest value in 20-character units. The Integer assignment
                    ' rounds to even, so 50 characters (2.5) give 2 and 70 characters (3.5) give
                    ' 4.
                    If Len(Trim(Globals.field(Dets, "^", D1))) >= 20 Then

                        If lng < Len(Trim(Globals.field(Dets, "^", D1))) / 20 Then
                            lng = Len(Trim(Globals.field(Dets, "^", D1))) / 20
                        End If

                    End If

                    tmpstore = tmpstore & Globals.field(Dets, "^", D1) & "^"


                    'Get SW
                    Path = -1
                    ' D1 counts every field, blank ones included, so the SuppInfo column matches
                    ' the field's position in Dets rather than its pair number. Example: if only
                    ' fields 1 and 3 are non-blank, they take SuppInfo columns 1 and 3.
                    Path = SuppInfo.Find(0, 0, Sec)

                    If CDbl(Path) >= 0 Then
                        tmpstore = tmpstore & SuppInfo(CInt(Path), D1) & "^"
                    Else
                        tmpstore = tmpstore & "info^"
                    End If

                    If lp1 = 2 Then

                        Count = CDbl(Count) + 1
                        Arn.ReDim(0, CInt(Count), 0, 4)

                        Arn(CInt(Count), 0) = Globals.field(tmpstore, "^", 2)
                        Arn(CInt(Count), 1) = Globals.field(tmpstore, "^", 1)
                        Arn(CInt(Count), 2) = Globals.field(tmpstore, "^", 4)
                        Arn(CInt(Count), 3) = Globals.field(tmpstore, "^", 3)
                        tmpstore = String.Empty
                        lp1 = 0

                    End If

                End If

            Next

            ' An odd last value gets a row with only columns 0 and 1 filled.
            If lp1 = 1 And Trim(tmpstore) <> String.Empty Then

                Count = CDbl(Count) + 1
                Arn.ReDim(0, CInt(Count), 0, 4)
                Arn(CInt(Count), 0) = Globals.field(tmpstore, "^", 2)
                Arn(CInt(Count), 1) = Globals.field(tmpstore, "^", 1)
                tmpstore = String.Empty
                lp1 = 0
            End If

            ' Example: lng 0 gives TwipIt(225), lng 1 or 2 give TwipIt(450), and lng 3 gives
            ' TwipIt(675).
            If lng > 1 Then

                GrdPrtInfo.Rows.DefaultSize = TwipIt(lng * 225)

            ElseIf lng = 1 Then

                GrdPrtInfo.Rows.DefaultSize = TwipIt(CDbl(450))

            Else

                GrdPrtInfo.Rows.DefaultSize = TwipIt(CDbl(225))

            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets fixed row heights for both grids. For clutch kits it renames columns 4, 6, 8, 10, 12
    ''' and 13, widens columns 0, 6, 12 and 13, and hides column 14, so SetupComboBoxes must run
    ''' after it. Column 13 is sized twice and ends at TwipIt(1600).
    ''' </summary>
    Private Sub SetupGrids()

        Try

            tdbParts.Rows(0).Height = 17
            tdbParts.Rows(1).Height = 21
            tdbParts.Rows.DefaultSize = 20

            grdComponents.Rows(1).Height = 21
            grdComponents.Rows(0).Height = 17
            grdComponents.Rows.DefaultSize = 20

            If ScrType = "CLUTCH KIT" Then
                grdComponents.Cols(4).Caption = "Clutch Kit"
                grdComponents.Cols(6).Caption = "Clutch Kit/CSC"
                grdComponents.Cols(8).Caption = "CSC"
                grdComponents.Cols(10).Caption = "DMF"
                grdComponents.Cols(12).Caption = "Clutch Kit/Flywheel"
                grdComponents.Cols(13).Caption = "Supplier"
                grdComponents.Cols(6).Width = TwipIt(CDbl(1230))
                grdComponents.Cols(12).Width = TwipIt(CDbl(1550))
                grdComponents.Cols(13).Width = TwipIt(CDbl(1000))
                grdComponents.Cols(14).Visible = False
                grdComponents.Cols(13).Width = TwipIt(CDbl(1600))

                grdComponents.Cols(0).Width = TwipIt(CDbl(2999))

            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' For clutch kits, lines the filter combos up over the resized grid. Combos 2 to 6 each span a
    ''' flag column and its part column, and each combo's Left is the previous combo's Left plus
    ''' Width minus 1, so neighbours overlap by one pixel. Example: combo 0 at Left 10 with Width
    ''' 100 puts combo 1 at Left 109. Combo 8 is hidden along with grid column 14.
    ''' </summary>
    Private Sub SetupComboBoxes()

        Try
            Dim Countr As Integer

            If ScrType = "CLUTCH KIT" Then

                cmbDescription0.Width = grdComponents.Cols(0).Width + 1
                cmbDescription1.Width = grdComponents.Cols(1).Width + 1
                cmbDescription2.Width = grdComponents.Cols(3).Width + grdComponents.Cols(4).Width + 1
                cmbDescription3.Width = grdComponents.Cols(5).Width + grdComponents.Cols(6).Width + 1
                cmbDescription4.Width = grdComponents.Cols(7).Width + grdComponents.Cols(8).Width + 1
                cmbDescription5.Width = grdComponents.Cols(9).Width + grdComponents.Cols(10).Width + 1
                cmbDescription6.Width = grdComponents.Cols(11).Width + grdComponents.Cols(12).Width + 1
                cmbDescription7.Width = grdComponents.Cols(13).Width + 3

                For Countr = 1 To 7

                    cmbDescription(Countr).Left = cmbDescription(Countr - 1).Left + cmbDescription(Countr - 1).Width - 1

                Next
                cmbDescription8.Visible = False

            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the six main form combo texts and the window handle as they are at the moment of the
    ''' call; the Nothing check skips the copy when no main form is set.
    ''' </summary>
    Private Sub GetInfoFromMainForm()

        Try

            If Not (Me.MForm Is Nothing) Then


                MainCmbVrmLast = MForm.cmbVrmLast.Text
                MainCmbMake = MForm.cmbMake.Text
                MainCmbMod = MForm.cmbMod.Text
                MainCmbEng = MForm.cmbEng.Text
                MainCmbYear = MForm.cmbYear.Text
                MainCmbSubMod = MForm.cmbSubMod.Text

                MainFormhWnd = CInt(MForm.Handle)

            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub
#End Region

End Class
End Namespace
