' Shows catalogue part pictures from FilteredDt eight at a time and lets the user compare the
' extra details of two parts side by side. Ticks in the description, supplier and position lists,
' filled through xDets, become a DataTable filter in GetSelectedFilters. FilterResults, cmdNext
' and cmdPrev use that filter to load pictures, captions and model details into the eight slot
' arrays built by CreateControlarrays. Clicking a picture fills the left grid, then the right,
' alternating: ClickImage calls PopData to turn the part's xinfo columns into rows of the shared
' TmpARR, which then goes into that grid and into ProdDets as HTML. Clicking a caption writes a
' small HTML page for the enlarged picture and opens frmImage as a dialog.
Option Compare Text

#Region "Imports"
Imports C1.Win.C1FlexGrid
Imports System.Text
#End Region

Namespace Dalnoren
Public Class frmIMGRecog

    ''' <summary>
    ''' Joined with the running method's name, so each E7000 report names this form and the handler
    ''' where the exception was caught.
    ''' </summary>
    Private ModuleName As String = "frmImgRecog/"

    ''' <summary>
    ''' Slot arrays filled by CreateControlarrays; index n in each array is the same on-screen slot.
    ''' Label2 holds twelve labels, but the loops stop at Image1.Count, so only the first eight are
    ''' cleared or recoloured.
    ''' </summary>
    Dim Label2(11) As Label
    Dim lblModDets(7) As Label
    Dim Image1(7) As PictureBox
    Dim Panels(7) As Panel

    ''' <summary>
    ''' One tooltip shared by both detail grids; it is handed to SetToolTip on each mouse move over
    ''' either grid.
    ''' </summary>
    Private ToolTip1 As New ToolTip

    ''' <summary>
    ''' X holds the left-grid slot plus one and Y the right-grid slot plus one, so 0 means that side
    ''' has no choice. ClickImage ignores a click on a slot already held by either side.
    ''' </summary>
    Private SelectedItems As Point
    ''' <summary>
    ''' Makes the Activated handler preselect the first picture only on the form's first activation.
    ''' </summary>
    Private formActivated As Boolean
    ''' <summary>
    ''' Chooses which grid the next picture click fills: True means the left grid. ClickImage flips
    ''' it after each fill, so clicks alternate left, right, left.
    ''' </summary>
    Private LeftSide As Boolean

    ''' <summary>
    ''' Scratch table that PopData fills with label/value rows for one part. ClickImage copies it
    ''' into a grid and into ProdDets, and ResetLabels, cmdGo and Load empty it.
    ''' </summary>
    Private TmpARR As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB

    ''' <summary>
    ''' Takes one caret-separated string whose first three pieces are comma-separated supplier,
    ''' description and position lists. Each list goes into its checked list box unticked, and any
    ''' entry equal to (ALL) is skipped.
    ''' </summary>
    Public WriteOnly Property xDets As String
        Set(ByVal value As String)
            Try
                Dim x As Integer

                ' Each list is cleared first, so a later assignment replaces the choices instead
                ' of adding to them.
                lstSupp.Items.Clear()
                Dim Suppliers As String = [Field](value, "^", 1)
                Dim Descs As String = [Field](value, "^", 2)
                Dim Positions As String = [Field](value, "^", 3)

                For x = 1 To Field_Max(Suppliers, ",")
                    ' Under Option Compare Text this comparison is already case-insensitive; UCase
                    ' also makes (all) and (All) match.
                    If UCase(Field(Suppliers, ",", x)) <> "(ALL)" Then
                        lstSupp.Items.Add([Field](Suppliers, ",", x))
                    End If
                Next

                lstDesc.Items.Clear()

                For x = 1 To Field_Max(Descs, ",")
                    If UCase(Field(Descs, ",", x)) <> "(ALL)" Then
                        lstDesc.Items.Add([Field](Descs, ",", x), False)
                    End If
                Next

                lstPos.Items.Clear()

                For x = 1 To Field_Max(Positions, ",")
                    If UCase(Field(Positions, ",", x)) <> "(ALL)" Then
                        lstPos.Items.Add([Field](Positions, ",", x))
                    End If
                Next

                ' Selecting the first item only highlights it. GetSelectedFilters reads ticks, not
                ' selection, so no filter applies until the user ticks something.
                If lstSupp.Items.Count > 0 Then
                    lstSupp.SelectedIndex = 0
                End If
                If lstDesc.Items.Count > 0 Then
                    lstDesc.SelectedIndex = 0
                End If
                If lstPos.Items.Count > 0 Then
                    lstPos.SelectedIndex = 0
                End If

                Dim Models As String = [Field](value, "^", 4)

            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Stored in MForm and passed on to each frmImage opened from a caption click.
    ''' </summary>
    Friend WriteOnly Property _MainForm As frmMain
        Set(ByVal value As frmMain)
            MForm = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the slot arrays first, because every later step indexes them. Then it formats the
    ''' grids and shows up to the first eight FilteredDt rows that have an image path.
    ''' </summary>
    Private Sub frmIMGRecog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            CreateControlarrays()
            LeftSide = True

            Dim i As Integer
            Dim LCode As String
            Dim lDesc As String
            Dim rows() As DataRow
            Dim listBoxIndex As Integer

            CentreMe(Me)
            SetupGrids()

            currentIndex = 0
            ' Counts pages from lstImg as it stands when the form loads, before the list is
            ' cleared below. For example, 17 entries give Math.Ceiling(2.125) = 3 pages.
            totalPageCount = Math.Ceiling(lstImg.Items.Count / 8)

            ' Only a count of exactly one disables both buttons here; zero pages leaves them as
            ' they were.
            If totalPageCount = 1 Then
                cmdNext.Enabled = False
                cmdPrev.Enabled = False
            End If


            ' Hides and empties all eight slots, so slots with no matching row stay hidden.
            For i = 0 To Image1.Count - 1
                Panels(i).Visible = False
                Image1(i).Image = Nothing
                Label2(i).Text = String.Empty
                lblModDets(i).Text = String.Empty
            Next

            lstImg.Items.Clear()

            ' Only rows with a non-empty ImgPath are shown. Math.Min caps the loop at eight rows,
            ' and with no rows the loop body never runs.
            rows = FilteredDt.Select("ImgPath <> ''")

            For i = 0 To Math.Min(7, rows.Length - 1)

                LCode = rows(i)("ImgPath")
                ' An ImgPath holding '~' keeps only its first '~' piece as the file part appended
                ' to PicUrl.
                If LCode.Contains("~") Then
                    LCode = [Field](LCode, "~", 1)
                End If
                ' PictureBox.Load fetches the picture at once. If it fails, the exception ends the
                ' whole Load handler through the catch below, skipping the remaining steps.
                Image1(i).Load(PicUrl & LCode)
                ' The caption layout 'PartNo Pos Description - Supplier' matters. Click handlers
                ' later read the part number as the text before the first space, and treat a blank
                ' text before the first dash as an empty slot.
                lDesc = rows(i)("Part Number") & " " & rows(i)("Pos") & " " & rows(i)("Description") & " - " & rows(i)("Supplier")
                Label2(i).Text = lDesc
                lblModDets(i).Text = rows(i)("Model Details")
                Panels(i).Visible = True
            Next
            listBoxIndex = 0

            ResetLabels()
            ' With listBoxIndex at 0 this sets SelectedIndex to -1, which clears any selection in
            ' lstImg.
            lstImg.SelectedIndex = listBoxIndex - 1

            cmdPrev.Enabled = False


            If totalPageCount > 1 Then
                cmdNext.Enabled = True
            End If

            ' Leaves TmpARR as a single empty cell and both grids without rows, so nothing is
            ' compared until a picture is clicked. The Activated handler does that for slot 0.
            TmpARR.Clear()
            TmpARR.ReDim(0, 0, 0, 0)

            grdPrtLEFT.Rows.Count = 0
            grdPrtRIGHT.Rows.Count = 0

            Unipartise(Me)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every activation but acts only once. If the first slot shows a picture, that picture
    ''' goes into the left grid as if it had been clicked.
    ''' </summary>
    Private Sub frmIMGRecog_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            If formActivated = False Then
                If Panels(0).Visible = True Then
                    ClickImage(0)
                End If
                formActivated = True
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Shortcut keys: F2 applies the filters, F3 and F4 page back and forward only while those
    ''' buttons are enabled, and Escape quits. SuppressKeyPress stops the key reaching the focused
    ''' control. A form-level KeyDown sees keys typed into child controls only when KeyPreview is
    ''' on.
    ''' </summary>
    Private Sub frmIMGRecog_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try

            If e.KeyCode = Keys.F2 Then
                e.SuppressKeyPress = True
                cmdGo.PerformClick()
            ElseIf e.KeyCode = Keys.F3 Then
                e.SuppressKeyPress = True
                If cmdPrev.Enabled = True Then
                    cmdPrev.PerformClick()
                End If
            ElseIf e.KeyCode = Keys.F4 Then
                e.SuppressKeyPress = True
                If cmdNext.Enabled = True Then
                    cmdNext.PerformClick()
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                cmdQuit.PerformClick()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        Try
            Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the eight-slot window forward by one row, not by a page. currentIndex is the row shown
    ''' in the first slot, and rows currentIndex to currentIndex+7 of the current filter are
    ''' reloaded.
    ''' </summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Try

            Dim Desc As String = String.Empty
            Dim PartNo As String = String.Empty
            Dim lDesc As String = String.Empty

            Dim Pg As Integer
            Dim arrCount As Integer = 0

            ' A hidden eighth slot means the current view did not fill all eight slots, so there
            ' is nothing further to move to.
            If Panels(7).Visible = False Then
                Exit Sub
            End If

            currentIndex += 1
            cmdPrev.Enabled = True

            ' The filter is rebuilt from the current ticks on each click; an empty expression
            ' selects every row of FilteredDt.
            Dim filterquery As String = GetSelectedFilters()

            Dim rows() As DataRow

            If Not (filterquery = "") Then
                rows = FilteredDt.Select(filterquery)
            Else
                rows = FilteredDt.Select()
            End If

            For Pg = currentIndex To currentIndex + 7

                ' Example with 10 rows: at currentIndex 2 the test is 9 <= 9 and the page is drawn.
                ' At currentIndex 3 it is 10 <= 9, so Next is disabled and the slots keep their
                ' previous images.
                If (currentIndex + 7 <= rows.Count - 1) Then

                    ' A row with an empty ImgPath is skipped without advancing arrCount, so the
                    ' slots after it keep what they showed before.
                    If rows(Pg)("ImgPath") <> "" Then
                        Desc = rows(Pg)("ImgPath")

                        If Desc.Contains("~") Then
                            Desc = [Field](Desc, "~", 1)
                        End If
                        Image1(arrCount).Load(PicUrl & Desc)
                        lDesc = rows(Pg)("Part Number") & " " & rows(Pg)("Pos") & " " & rows(Pg)("Description") & " - " & rows(Pg)("Supplier")
                        Label2(arrCount).Text = lDesc

                        lblModDets(arrCount).Text = rows(Pg)("Model Details")

                        Panels(arrCount).Visible = True
                        arrCount = arrCount + 1
                    End If

                Else
                    ' Past the end, Next is disabled and currentIndex is put back, so the window
                    ' does not move.
                    cmdNext.Enabled = False
                    currentIndex -= 1

                    Exit For

                End If


            Next

            ' Clears highlights and both grids after a move, so they no longer describe a picture
            ' that has left its slot.
            ResetLabels()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the window back by one row, filling slots from the eighth down to the first. With
    ''' currentIndex 3, Pg runs from 9 down to 2, so rows 9 to 2 go into slots 7 to 0 and
    ''' currentIndex becomes 2. Slot 0 then shows row currentIndex, as it does after a forward move.
    ''' </summary>
    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Try
            Dim Desc As String = String.Empty
            Dim PartNo As String = String.Empty
            Dim lDesc As String = String.Empty

            Dim Pg As Integer
            Dim arrCount As Integer = 7

            If Panels(7).Visible = False Then
                Exit Sub
            End If

            Dim rows() As DataRow
            Dim filterquery As String = GetSelectedFilters()

            If Not (filterquery = "") Then
                rows = FilteredDt.Select(filterquery)
            Else
                rows = FilteredDt.Select()
            End If

            For Pg = currentIndex + 6 To currentIndex - 1 Step -1
                ' The guard depends only on currentIndex, not on Pg; at currentIndex 0 no row is
                ' reloaded.
                If (currentIndex - 1 >= 0) Then

                    ' As in cmdNext, a row without an image leaves arrCount unchanged, so the
                    ' lower slots keep their old contents.
                    If rows(Pg)("ImgPath") <> "" Then
                        Desc = rows(Pg)("ImgPath")
                        If Desc.Contains("~") Then
                            Desc = [Field](Desc, "~", 1)
                        End If
                        Image1(arrCount).Load(PicUrl & Desc)
                        lDesc = rows(Pg)("Part Number") & " " & rows(Pg)("Pos") & " " & rows(Pg)("Description") & " - " & rows(Pg)("Supplier")
                        Label2(arrCount).Text = lDesc
                        lblModDets(arrCount).Text = rows(Pg)("Model Details")

                        Panels(arrCount).Visible = True
                        arrCount = arrCount - 1
                    End If

                End If

            Next

            ' Prev is disabled as the window reaches row 0, for example when moving from
            ' currentIndex 1 to 0.
            If currentIndex - 1 = 0 Then
                cmdPrev.Enabled = False
            End If

            currentIndex -= 1

            ResetLabels()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The Go handler runs first, so filtering uses the state from before the caption switches
    ''' between Show All and Show Matched.
    ''' </summary>
    Private Sub cmdShowAll_Click(sender As Object, e As EventArgs) Handles cmdShowAll.Click
        Try
            cmdGo.PerformClick()

            If cmdShowAll.Text = "Show All" Then
                cmdShowAll.Text = "Show Matched"
            Else
                cmdShowAll.Text = "Show All"
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Reapplies the ticked filters and resets both comparison grids. LeftSide is set first, so the
    ''' next picture clicked fills the left grid.
    ''' </summary>
    Private Sub cmdGo_Click(sender As Object, e As EventArgs) Handles cmdGo.Click
        Try
            Dim x As Integer

            LeftSide = True
            FilterResults()

            shaLeft.Visible = False
            shaRight.Visible = False

            For x = 0 To Image1.Count - 1
                Label2(x).BackColor = SystemColors.Control
                Label2(x).ForeColor = Color.Navy
            Next

            TmpARR.Clear()
            TmpARR.ReDim(0, 0, 0, 0)

            grdPrtLEFT.Rows.Count = 0
            grdPrtRIGHT.Rows.Count = 0

            lstDesc.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The slot index comes from the control name. 'PictureBox' is ten characters, so Mid from
    ''' character 11 gives the digit: PictureBox3 gives 3, which is slot 2. A name with no number
    ''' gives Val 0, and -1 does not fit a Byte, so the conversion raises and the catch below
    ''' reports it.
    ''' </summary>
    Private Sub PictureBox_Click(sender As Object, e As EventArgs) Handles PictureBox8.Click, PictureBox7.Click, PictureBox6.Click, PictureBox5.Click, PictureBox4.Click, PictureBox3.Click, PictureBox2.Click, PictureBox1.Click
        Try
            Dim ImageIndx As Byte = Val(Mid(sender.Name, 11)) - 1
            ClickImage(ImageIndx)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the clicked slot's picture enlarged. It writes a small HTML page pointing at the large
    ''' picture, records the picture path and part details in shared state, then shows frmImage
    ''' modally.
    ''' </summary>
    Private Sub Label2_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label20.MouseClick, Label21.MouseClick, Label22.MouseClick, Label23.MouseClick, Label24.MouseClick, Label25.MouseClick, Label26.MouseClick, Label27.MouseClick
        ' Open image in Large window (instantation)
        Dim objWriter As System.IO.StreamWriter = Nothing

        Try

            Dim Indx As Integer

            MultiImgs = False
            ' 'Label2' is six characters, so Mid from character 7 gives the slot number: Label25
            ' gives 5. A name such as Label211 would give 11, which the next test rejects.
            Indx = Int(Val(Mid(sender.Name, 7)))

            If Indx = 11 Then
                Exit Sub
            End If

            ' An empty slot has an empty caption, so the text before the first dash is blank and
            ' nothing opens.
            If Trim([Field](Label2(Indx).Text, "-", 1)) = String.Empty Then
                Exit Sub
            End If

            ' EmailDets pairs the caption's first space-separated piece, the part number, with a
            ' later dash-separated piece of the same caption.
            EmailDets = "Part Number Details = " & Trim([Field](Label2(Indx).Text, " ", 1)) & "  -  " & Trim([Field](Label2(Indx).Text, "-", Field_Max(Label2(Indx).Text, "-") + 1))

            Image1(Indx).Focus()

            ' Every caption click writes to the same file name, built from Path, Pcn and
            ' 'vl.html'.
            objWriter = OpenWriter(Path & Pcn & "vl.html", False)


            ' When ImageProp is 0, the picture is wrapped in a body whose context menu handler
            ' returns false, which suppresses the right-click menu in the page.
            If ImageProp = 0 Then
                objWriter.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
            End If
            objWriter.WriteLine("<center>")
            ' A location containing any of these folder segments, matched without regard to case,
            ' is used as it is. Any other location has 'images/' replaced by 'images/large/'.
            ' InStr returns 0 or a position, so the Or of the results is nonzero when any segment
            ' is found.
            If InStr(Image1(Indx).ImageLocation, "/BOS/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/TIO/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/WAP/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/MTS/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/GXE/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/UXX/", CompareMethod.Text) Then
                objWriter.WriteLine("    <img src=" & Chr(34) & Image1(Indx).ImageLocation & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & "></font></tr></td>")
            Else
                objWriter.WriteLine("    <img src=" & Chr(34) & Replace(Image1(Indx).ImageLocation, "images/", "images/large/", 1, -1, CompareMethod.Text) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & "></font></tr></td>")
            End If

            objWriter.WriteLine("</center>")
            If ImageProp = 0 Then
                objWriter.WriteLine("</body>")
            End If
            CloseWriter(objWriter, True)

            ' DoEvents lets pending window messages run after the file is closed; DoingEvents is
            ' True only while that call runs.
            DoingEvents = True
            System.Windows.Forms.Application.DoEvents()
            DoingEvents = False

            ' ImageUsing uses the same folder test, takes the part of the location after
            ' 'images/', and drops its first five characters with Mid from character 6.
            If InStr(Image1(Indx).ImageLocation, "/BOS/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/TIO/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/WAP/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/MTS/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/GXE/", CompareMethod.Text) Or InStr(Image1(Indx).ImageLocation, "/UXX/", CompareMethod.Text) Then
                ImageUsing = Mid([Field](Replace(Image1(Indx).ImageLocation, "images/", "images/"), "images/", 2), 6)
            Else
                ImageUsing = Mid([Field](Replace(Image1(Indx).ImageLocation, "images/", "images/large/"), "images/", 2), 6)
            End If

            Dim xDets As String = String.Empty
            Dim PartNo As String = Trim([Field](Label2(Indx).Text, " ", 1))

            ' Reads the parts table from frmMain's default instance, not from MForm.
            Dim Dt As DataTable = DirectCast(frmMain.flxCatParts.DataSource, DataTable)

            Dim row As DataRow
            Dim str As String

            ' For these two SYBEMEXCode values no detail string is built, and the zoom form's
            ' second label keeps its own text.
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then

                ' FirstOrDefault returns Nothing when no row matches the part number. Reading a
                ' field of Nothing then throws, and the catch reports it before frmImage opens.
                row = Dt.Select("[Part Number] = '" & Replace(PartNo, "'", "''") & "'").FirstOrDefault

                ' The detail string is caret-separated: Model Details^Years^Description^Part
                ' Number^Supplier^Pos.
                str = row("Model Details") & "^" & row("Years") & "^" & row("Description") & "^" & row("Part Number") & "^" & row("Supplier") & "^" & row("Pos")

                xDets = str
            End If


            Dim frmImageZoom As New frmImage
            frmImageZoom._MainForm = MForm

            frmImageZoom.Label1.Text = Trim([Field](Label2(Indx).Text, "-", 1))
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then
                frmImageZoom.Label2.Text = xDets
            End If

            ' ShowDialog blocks until the zoom form closes, so the Finally block runs only after
            ' that.
            frmImageZoom.ShowDialog()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Runs on every exit, so the writer is also closed when an exception stops the method
            ' before the CloseWriter call above.
            CloseWriter(objWriter, False)
        End Try
    End Sub

    ''' <summary>
    ''' Both grids share this handler; SetToolTip receives whichever grid raised the event.
    ''' </summary>
    Private Sub grdPrtLEFT_MouseMove(sender As Object, e As MouseEventArgs) Handles grdPrtLEFT.MouseMove, grdPrtRIGHT.MouseMove
        Try
            SetToolTip(sender, ToolTip1)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The three combo boxes follow one pattern: Tab_On colour while focused or dropped down,
    ''' Tab_Off on leaving.
    ''' </summary>
    Private Sub cmbDesc_Enter(sender As Object, e As EventArgs) Handles cmbDesc.Enter
        Try
            cmbDesc.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbDesc_DropDown(sender As Object, e As EventArgs) Handles cmbDesc.DropDown
        Try
            cmbDesc.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Created is False until the form's window exists, so selection changes made while the form is
    ''' being built do not trigger filtering. FilterResults reads only the ticked list boxes, not
    ''' this combo's value.
    ''' </summary>
    Private Sub cmbDesc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDesc.SelectedIndexChanged
        Try
            If Me.Created = False Then
                Exit Sub
            End If

            FilterResults()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbDesc_Leave(sender As Object, e As EventArgs) Handles cmbDesc.Leave
        Try
            cmbDesc.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPos_Enter(sender As Object, e As EventArgs) Handles cmbPos.Enter
        Try
            cmbPos.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPos_DropDown(sender As Object, e As EventArgs) Handles cmbPos.DropDown
        Try
            cmbPos.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPos.SelectedIndexChanged
        Try
            If Me.Created = False Then
                Exit Sub
            End If

            FilterResults()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbPos_Leave(sender As Object, e As EventArgs) Handles cmbPos.Leave
        Try
            cmbPos.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSupp_Enter(sender As Object, e As EventArgs) Handles cmbSupp.Enter
        Try
            cmbSupp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSupp_DropDown(sender As Object, e As EventArgs) Handles cmbSupp.DropDown
        Try
            cmbSupp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSupp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSupp.SelectedIndexChanged
        Try
            If Me.Created = False Then
                Exit Sub
            End If

            FilterResults()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSupp_Leave(sender As Object, e As EventArgs) Handles cmbSupp.Leave
        Try
            cmbSupp.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the slot's part in the main parts table and turns its xinfo1 to xinfo20 columns
    ''' into TmpARR rows, each holding two label/value pairs. It also raises Lrginfo to the number
    ''' of 23-character lines the longest entry needs. Both parameters are ByRef, but only Lrginfo
    ''' is written.
    ''' </summary>
    Private Sub PopData(ByRef Index As Integer, ByRef Lrginfo As Integer)
        Try
            Dim Col As Integer
            Dim X As Integer
            Dim PartNo As String
            Dim Info As String
            Dim InfoI As String
            Dim bb As String
            Dim TmpR As Integer

            ' The part number is the caption text before the first space.
            PartNo = Trim([Field](Label2(Index).Text, " ", 1))

            Info = String.Empty
            InfoI = String.Empty

            Dim dt As DataTable

            dt = DirectCast(frmMain.flxCatParts.DataSource, DataTable)

            ' Apostrophes are doubled, so a part number containing one still forms a valid
            ' DataTable filter. When no row matches, TmpARR stays as the caller left it.
            Dim row() As DataRow = dt.Select("[Part Number] = '" & Replace(PartNo, "'", "''") & "'")

            If row.Count > 0 Then

                Dim i As Integer

                ' Joins all twenty xinfo columns with '^', empty ones included, so piece X of Info
                ' is column xinfoX.
                For i = 1 To 20
                    Info = Info & row(0)("xinfo" & i) & "^"
                Next

                ' Sec goes into shared state and is the key searched in SuppInfo for this part's
                ' labels.
                Sec = row(0)("Sec")

                Col = 0

                TmpR = -1

                ' From here PartNo is reused as a buffer of 'value^label^' pieces for the pair
                ' being built.
                PartNo = String.Empty

                For X = 1 To Field_Max(Info, "^")
                    If Trim([Field](Info, "^", X)) <> String.Empty Then
                        Col = Col + 1
                        PartNo = PartNo & [Field](Info, "^", X) & "^"

                        ' A longer entry sets Lrginfo to its length divided by 23, rounded by
                        ' CInt. For example, 30 characters give 1.30, so 1; 60 characters give
                        ' 2.61, so 3. Entries of 23 characters or fewer never change it.
                        If Len([Field](Info, "^", X)) > 23 Then
                            If Lrginfo < (Len([Field](Info, "^", X)) / 23) Then
                                Lrginfo = CInt(Len([Field](Info, "^", X)) / 23)
                            End If
                        End If

                        ' bb stays -1 when SuppInfo is Nothing, and the label then falls back to
                        ' the literal 'info'. A non-negative Find result picks the SuppInfo row
                        ' whose column X labels xinfoX.
                        bb = -1
                        If SuppInfo IsNot Nothing Then
                            bb = SuppInfo.Find(0, 0, Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        End If

                        If bb >= 0 Then
                            PartNo = PartNo & SuppInfo(bb, X) & "^"
                        Else
                            PartNo = PartNo & "info" & "^"
                        End If

                        ' Every second non-empty entry completes a row. The buffer
                        ' value1^label1^value2^label2^ is stored as label1, value1, label2,
                        ' value2, matching the grid's bold label columns and plain value columns.
                        ' For example, non-empty xinfo1 and xinfo3 with no SuppInfo give 'info',
                        ' value1, 'info', value3.
                        If Col = 2 Then
                            TmpR = TmpR + 1
                            ' Each ReDim raises the row bound to TmpR and keeps five columns.
                            TmpARR.ReDim(0, TmpR, 0, 4)
                            TmpARR(TmpR, 0) = [Field](PartNo, "^", 2)
                            TmpARR(TmpR, 1) = [Field](PartNo, "^", 1)
                            TmpARR(TmpR, 2) = [Field](PartNo, "^", 4)
                            TmpARR(TmpR, 3) = [Field](PartNo, "^", 3)
                            PartNo = String.Empty
                            Col = 0
                        End If
                    End If
                Next


                ' An odd number of non-empty entries leaves one pair in the buffer. It becomes a
                ' last row holding only the first label and value.
                If Col = 1 And Trim(PartNo) <> String.Empty Then
                    TmpR = TmpR + 1
                    TmpARR.ReDim(0, TmpR, 0, 4)
                    TmpARR(TmpR, 0) = [Field](PartNo, "^", 2)
                    TmpARR(TmpR, 1) = [Field](PartNo, "^", 1)
                    PartNo = String.Empty
                    Col = 0
                End If

            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the slot display from the ticked filters. It empties all eight slots, collects each
    ''' distinct picture path with part number and position, lists them in lstImg, shows the first
    ''' eight, then resets paging to the start.
    ''' </summary>
    Private Sub FilterResults()
        Try

            Dim x As Integer
            Dim i As Integer
            Dim count As Integer
            Dim Comment As String = ""
            Dim PartNumber As String = String.Empty
            Dim SearchText As String = String.Empty
            Dim Deser As String = String.Empty

            Dim stringBuilderObj As New StringBuilder

            ' Clearing both choices lets any slot be picked again after refiltering.
            SelectedItems.X = 0
            SelectedItems.Y = 0

            For x = 0 To Image1.Count - 1
                Panels(x).Visible = False
                Image1(x).Image = Nothing
                Label2(x).Text = String.Empty
                lblModDets(x).Text = String.Empty
            Next

            Dim rowValue As DataRow()
            Dim filterquery As String = GetSelectedFilters()

            ' DataTable.Select with an empty expression returns every row, so with nothing ticked
            ' all rows are considered.
            rowValue = FilteredDt.Select(filterquery)

            PicD = String.Empty
            PicDAdd = String.Empty

            For Each rowItem As DataRow In rowValue
                If rowItem("ImgPath") <> "" Then
                    ' Each entry is 'image~PartNo Pos'. PicD collects these comma-separated, and
                    ' PicDAdd gets a matching 'Description - Supplier~Model Details' entry at the
                    ' same position, so piece i of both lists describes the same picture.
                    Comment = If(rowItem("ImgPath").ToString.Contains("~"), [Field](rowItem("Imgpath"), "~", 1), rowItem("Imgpath")) & "~" & rowItem("Part Number") & " " & rowItem("Pos")
                    ' Wrapping both sides in commas matches whole entries only, so a row repeating
                    ' a listed picture, part number and position is skipped. String.Contains is
                    ' ordinal, so this match is case-sensitive despite Option Compare Text.
                    If ("," & PicD).Contains("," & Comment & ",") = False Then
                        PicD = PicD & Comment & ","
                        PicDAdd = PicDAdd & rowItem("Description") & " - " & rowItem("Supplier") & "~" & rowItem("Model Details") & ","
                    End If
                End If
            Next

            lstImg.Items.Clear()

            count = 0

            ' Every distinct entry goes into lstImg, but only the first eight fill slots; count
            ' tracks the next free slot.
            For i = 0 To Field_Max(PicD, ",")
                If Trim([Field](PicD, ",", i)) <> String.Empty Then
                    lstImg.Items.Add([Field](PicD, ",", i))
                    If count <= 7 Then
                        ' A picture that fails to load is reported through E7000 with True as the
                        ' last argument, and the loop continues, so that slot's caption and panel
                        ' are still shown.
                        Try
                            Image1(count).Load(PicUrl & [Field]([Field](PicD, ",", i), "~", 1))
                        Catch ex As Exception
                            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", True)
                        End Try
                        ' The caption is the entry's last '~' piece (part number and position), a
                        ' dash, then the description and supplier from PicDAdd.
                        Label2(count).Text = [Field]([Field](PicD, ",", i), "~", Field_Max([Field](PicD, ",", i), "~") + 1) & " - " & [Field]([Field](PicDAdd, ",", i), "~", 1)
                        lblModDets(count).Text = [Field]([Field](PicDAdd, ",", i), "~", 2)

                        Panels(count).Visible = True
                        count = count + 1
                    End If
                End If
            Next

            ResetLabels()

            cmdPrev.Enabled = False
            currentIndex = 0
            ' Pages hold eight entries: 0 entries give 0 pages, 8 give 1, 9 give 2. Only exactly
            ' one page disables Next. With 0 pages Next stays enabled, but its handler returns at
            ' once because the eighth panel is hidden.
            totalPageCount = Math.Ceiling(lstImg.Items.Count / 8)

            If totalPageCount = 1 Then
                cmdNext.Enabled = False
            Else
                cmdNext.Enabled = True
            End If


            If lstImg.Items.Count >= 1 Then
                lstImg.SelectedIndex = 0
            End If


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the slot's part details into the left or right grid, alternating by LeftSide, and
    ''' rebuilds ProdDets as HTML from the same rows.
    ''' </summary>
    Private Sub ClickImage(ByVal index As Byte)
        Try

            Dim i As Integer
            Dim TmpL As Integer
            Dim x As Integer

            If index < 0 Then
                Exit Sub
            End If

            ' A slot already shown on either side is ignored, so one part cannot fill both grids.
            ' Otherwise its number plus one is recorded for the side about to be filled.
            If SelectedItems.X <> (index + 1) And SelectedItems.Y <> (index + 1) Then
                If LeftSide = True Then
                    SelectedItems.X = index + 1
                Else
                    SelectedItems.Y = index + 1
                End If
            Else
                Exit Sub
            End If

            ' TmpARR starts as one empty row of five columns. If PopData finds no matching part,
            ' that empty row is what reaches the grid and ProdDets.
            TmpARR.Clear()
            TmpARR.ReDim(0, 0, 0, 4)

            Dim Lrginfo As Integer = 0

            If LeftSide = True Then
                shaLeft.BackColor = Color.Red
                shaLeft.Visible = True

                LeftSide = False

                Label2(index).BackColor = Color.Red
                Label2(index).ForeColor = Color.White

                ' Every other caption returns to normal colours except one already marked blue, so
                ' the right-side choice stays visible.
                For x = 0 To Image1.Count - 1
                    If x <> index And Label2(x).BackColor <> Color.Blue Then
                        Label2(x).BackColor = SystemColors.Control
                        Label2(x).ForeColor = Color.Navy
                    End If
                Next

                PopData(index, Lrginfo)

                ' Row height comes from Lrginfo: 0 gives 17 pixels, 1 gives 34 and 3 gives 51.
                If Lrginfo > 1 Then
                    grdPrtLEFT.Rows.DefaultSize = Lrginfo * 17
                ElseIf Lrginfo = 1 Then
                    grdPrtLEFT.Rows.DefaultSize = 34
                Else
                    grdPrtLEFT.Rows.DefaultSize = 17
                End If

                UpdateTdbGrid(grdPrtLEFT, TmpARR)
            Else
                ' The right side mirrors the left in blue and leaves any red caption alone.
                ' Setting LeftSide back means the next click fills the left grid again.
                LeftSide = True

                shaRight.BackColor = Color.Blue
                shaRight.Visible = True

                Label2(index).BackColor = Color.Blue
                Label2(index).ForeColor = Color.White
                For i = 0 To Image1.Count - 1
                    If i <> index And Label2(i).BackColor <> Color.Red Then
                        Label2(i).BackColor = SystemColors.Control
                        Label2(i).ForeColor = Color.Navy
                    End If
                Next

                PopData(index, Lrginfo)

                If Lrginfo > 1 Then
                    grdPrtRIGHT.Rows.DefaultSize = Lrginfo * 17
                ElseIf Lrginfo = 1 Then
                    grdPrtRIGHT.Rows.DefaultSize = 34
                Else
                    grdPrtRIGHT.Rows.DefaultSize = 17
                End If

                UpdateTdbGrid(grdPrtRIGHT, TmpARR)
            End If

            ' ProdDets is rebuilt on each click from the rows just put into a grid, so it holds
            ' only the latest part, one line per label/value pair.
            ProdDets = "<br><b>Additional Information</b><br><br>"

            ' UpperBound(1) is the last row index of TmpARR; for two rows it is 1, giving two
            ' passes.
            TmpL = TmpARR.UpperBound(1)

            For i = 0 To TmpL
                ProdDets = ProdDets + "<b>" & TmpARR(i, 0) & " : </b>" & TmpARR(i, 1) & "<b><br>" & TmpARR(i, 2) & " : </b>" & TmpARR(i, 3) & "<br>"
            Next

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the comparison state tied to the slots: empties TmpARR, removes all grid rows, hides
    ''' both side markers and restores caption colours. SelectedItems is left as it is.
    ''' </summary>
    Private Sub ResetLabels()
        Try
            TmpARR.Clear()
            ' Bounds of -1 leave TmpARR with no rows, unlike the single empty cell used elsewhere.
            TmpARR.ReDim(-1, -1, 0, 0)

            grdPrtLEFT.Rows.Count = 0
            grdPrtRIGHT.Rows.Count = 0

            shaLeft.Visible = False
            shaRight.Visible = False

            For i = 0 To Image1.Count - 1
                Label2(i).BackColor = SystemColors.Control
                Label2(i).ForeColor = Color.Navy
            Next

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the designer controls into the slot arrays. It must run before any handler that
    ''' indexes them, which is why Load calls it first. Label210 and Label211 fill Label2 slots 10
    ''' and 11, outside the eight slots the other arrays cover.
    ''' </summary>
    Private Sub CreateControlarrays()
        Try

            Label2(0) = Label20
            Label2(1) = Label21
            Label2(2) = Label22
            Label2(3) = Label23
            Label2(4) = Label24
            Label2(5) = Label25
            Label2(6) = Label26
            Label2(7) = Label27
            Label2(8) = Label28
            Label2(9) = Label29
            Label2(10) = Label210
            Label2(11) = Label211

            lblModDets(0) = lblModDets0
            lblModDets(1) = lblModDets1
            lblModDets(2) = lblModDets2
            lblModDets(3) = lblModDets3
            lblModDets(4) = lblModDets4
            lblModDets(5) = lblModDets5
            lblModDets(6) = lblModDets6
            lblModDets(7) = lblModDets7

            Image1(0) = PictureBox1
            Image1(1) = PictureBox2
            Image1(2) = PictureBox3
            Image1(3) = PictureBox4
            Image1(4) = PictureBox5
            Image1(5) = PictureBox6
            Image1(6) = PictureBox7
            Image1(7) = PictureBox8

            Panels(0) = Panel1
            Panels(1) = Panel2
            Panels(2) = Panel3
            Panels(3) = Panel4
            Panels(4) = Panel5
            Panels(5) = Panel6
            Panels(6) = Panel7
            Panels(7) = Panel8


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Gives both comparison grids the same layout: four read-only columns with no fixed column and
    ''' yellow cells with wrapped text. Columns 0 and 2 are bold and hold the labels; columns 1 and
    ''' 3 hold the values, as PopData lays them out.
    ''' </summary>
    Private Sub SetupGrids()
        Try
            Dim FontName As String
            Dim FontSize As Single

            With grdPrtLEFT
                ' The bold style reuses the grid's own font family and size, so only the weight
                ' differs.
                FontName = .Font.FontFamily.Name
                FontSize = .Font.Size

                With .Styles.Normal
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Border.Color = Color.Gray
                    .TextAlign = TextAlignEnum.LeftTop
                    .WordWrap = True
                End With

                With .Styles.Highlight
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Border.Color = Color.Gray
                End With

                With .Styles.Add("Bold")
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Font = New Font(FontName, FontSize, FontStyle.Bold)
                    .TextAlign = TextAlignEnum.LeftTop
                End With

                .Styles.EmptyArea.BackColor = SystemColors.Control
                .FocusRect = FocusRectEnum.None

                .Cols.Count = 4
                .Cols.Fixed = 0

                .Cols(0).Width = 92
                .Cols(1).Width = 120
                .Cols(2).Width = 102
                .Cols(3).Width = 130

                .Cols(0).AllowEditing = False
                .Cols(1).AllowEditing = False
                .Cols(2).AllowEditing = False
                .Cols(3).AllowEditing = False

                .Cols(0).Style = .Styles("Bold")
                .Cols(2).Style = .Styles("Bold")

                .ExtendLastCol = True
            End With

            With grdPrtRIGHT
                FontName = .Font.FontFamily.Name
                FontSize = .Font.Size

                With .Styles.Normal
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Border.Color = Color.Gray
                    .TextAlign = TextAlignEnum.LeftTop
                    .WordWrap = True
                End With

                With .Styles.Highlight
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Border.Color = Color.Gray
                End With

                With .Styles.Add("Bold")
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Font = New Font(FontName, FontSize, FontStyle.Bold)
                    .TextAlign = TextAlignEnum.LeftTop
                End With

                .Styles.EmptyArea.BackColor = SystemColors.Control
                .FocusRect = FocusRectEnum.None

                .Cols.Count = 4
                .Cols.Fixed = 0

                .Cols(0).Width = 92
                .Cols(1).Width = 120
                .Cols(2).Width = 102
                .Cols(3).Width = 130

                .Cols(0).AllowEditing = False
                .Cols(1).AllowEditing = False
                .Cols(2).AllowEditing = False
                .Cols(3).AllowEditing = False

                .Cols(0).Style = .Styles("Bold")
                .Cols(2).Style = .Styles("Bold")

                .ExtendLastCol = True
            End With

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a DataTable filter from the ticked items: one IN clause per list, in the order
    ''' Description, Supplier, Pos, joined by AND. With nothing ticked it returns an empty string.
    ''' </summary>
    Private Function GetSelectedFilters() As String
        Dim strDesc As String = String.Empty
        Dim strSupp As String = String.Empty
        Dim strPos As String = String.Empty

        Dim stringBuilderObj As New StringBuilder
        Dim i As Integer

        For i = 0 To lstDesc.Items.Count - 1
            If lstDesc.GetItemChecked(i) Then
                ' Each item is quoted with embedded apostrophes doubled, so O'Neil becomes
                ' 'O''Neil'.
                strDesc &= "'" & Replace(CStr(lstDesc.Items(i)), "'", "''") & "',"
            End If
        Next

        If strDesc.Length > 0 Then
            ' Puts the clause opening in front and drops the trailing comma, giving for example
            ' [Description] in ('Hub','Disc') AND.
            strDesc = strDesc.Insert(0, "[Description] in (")
            strDesc = strDesc.Remove(strDesc.Length - 1, 1)
            strDesc &= ") AND "
            stringBuilderObj.Append(strDesc)
        End If


        For i = 0 To lstSupp.Items.Count - 1
            If lstSupp.GetItemChecked(i) Then
                strSupp &= "'" & Replace(CStr(lstSupp.Items(i)), "'", "''") & "',"
            End If
        Next

        If strSupp.Length > 0 Then
            strSupp = strSupp.Insert(0, "[Supplier] in (")
            strSupp = strSupp.Remove(strSupp.Length - 1, 1)
            strSupp &= ") AND "
            stringBuilderObj.Append(strSupp)
        End If

        For i = 0 To lstPos.Items.Count - 1
            If lstPos.GetItemChecked(i) Then
                strPos &= "'" & Replace(CStr(lstPos.Items(i)), "'", "''") & "',"
            End If
        Next

        If strPos.Length > 0 Then
            strPos = strPos.Insert(0, "[Pos] in (")
            strPos = strPos.Remove(strPos.Length - 1, 1)
            strPos &= ") AND "
            stringBuilderObj.Append(strPos)
        End If

        ' Removes the last 'AND' from the trailing ') AND ': taking three characters from Length-4
        ' leaves ')' followed by two spaces. For example, [Pos] in ('F') AND becomes [Pos] in
        ' ('F') plus spaces, which Select accepts.
        If stringBuilderObj.ToString.Contains("AND") Then
            stringBuilderObj.Remove(stringBuilderObj.Length - 4, 3)
        End If

        Return stringBuilderObj.ToString
    End Function

    ''' <summary>
    ''' Closing by any route, the window's close box included, ends with the form being disposed,
    ''' the same as Quit.
    ''' </summary>
    Private Sub frmIMGRecog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub


#Region "Final"

    ''' <summary>
    ''' The main form passed in through _MainForm and handed on to frmImage; other reads of the main
    ''' form in this class go through frmMain directly.
    ''' </summary>
    Dim MForm As frmMain

    Private _filteredDt As DataTable

    ''' <summary>
    ''' The source table for every row selection on this form. Load selects from it at once, so it
    ''' must be set before the form is shown. It needs ImgPath, Part Number, Pos, Description,
    ''' Supplier and Model Details columns.
    ''' </summary>
    Public Property FilteredDt() As DataTable
        Get
            Return _filteredDt
        End Get
        Set(ByVal value As DataTable)
            _filteredDt = value
        End Set
    End Property

    Private IgnoreF As Boolean
    Dim CmdShowA As Boolean

    ''' <summary>
    ''' The number of eight-entry pages in lstImg, used only to enable or disable Next.
    ''' </summary>
    Private totalPageCount As Integer
    ''' <summary>
    ''' The offset, in the filtered rows, of the row shown in the first slot. Next and Prev move it
    ''' by one row, and Load and FilterResults reset it to 0.
    ''' </summary>
    Private currentIndex As Integer

#End Region

End Class
End Namespace
