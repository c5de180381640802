' Lets the user build the grid of up to thirty shortcut buttons (three rows of ten), then saves it
' to the server. Shortcuts are dragged from a two-column list of available defaults into a preview
' TableLayoutPanel, or built as custom buttons from chosen products and a downloaded icon. Each
' button carries its data in its Name as "name~codes~icon~isCustom", with product codes joined by
' "^". Drag handlers, insert, swap and delete routines, and the save loop all read and rebuild
' that string. Option Compare Text makes every string comparison case-insensitive, including the
' Name checks against "PreviewButton" and "NewButton".
Option Compare Text

Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.Text

Namespace Dalnoren
''' <summary>
''' Shared form state ties the handlers together. A drag runs DragStartContextMenu, then Dragging,
''' then DragEnd. Editing holds a temporary button named "PreviewButton" in pnlPreview, and its
''' presence blocks a second edit. Saved tracks whether the grid differs from what was last sent.
''' </summary>
Public Class frmShortcutsSetup
    ''' <summary>
    ''' Set on a left-button press and read by Dragging and DragEnd. DragEnd's Finally always clears
    ''' it.
    ''' </summary>
    Dim IsDragging As Boolean = False
    Dim StartX As Integer = 0
    ''' <summary>
    ''' Pointer offset inside the button at the moment it was grabbed, so Dragging can move the
    ''' button by the pointer's change and keep the grab point under the cursor.
    ''' </summary>
    Dim StartY As Integer = 0
    ''' <summary>
    ''' Location of a button in the available-shortcuts panel before a drag; DragEnd and
    ''' AddNewPreviewButton put it back there when the drop misses.
    ''' </summary>
    Dim OrigLocation As Point
    ''' <summary>
    ''' Preview cell under the pointer when the drag began. A preview button returns here, and a
    ''' swapped partner is moved here.
    ''' </summary>
    Dim OrigPos As TableLayoutPanelCellPosition
    ''' <summary>
    ''' Container the dragged button came from; DragEnd compares its Name with "tlpPreview" to
    ''' choose between swapping and inserting.
    ''' </summary>
    Dim DragParent As Control
    ''' <summary>
    ''' Preview button last right-clicked or dropped. The context menu, DeletePreviewButton,
    ''' EditCustomButton, EditButton and DisplayAvailableProducts all read its Name.
    ''' </summary>
    Dim PreviewBtn As Button
    Dim IconList As New List(Of String)
    ''' <summary>
    ''' Flattened product list, one row per product with its sub group name and code. LoadProducts
    ''' filters it by the sub group chosen in cmbSubGrps.
    ''' </summary>
    Dim AllSubGrpProducts As New DataTable
    ''' <summary>
    ''' Products chosen for the shortcut being built or edited. Its distinct ProdCode values become
    ''' the second "~" field of the button Name.
    ''' </summary>
    Dim SelectedProducts As New DataTable
    Dim List As XmlNodeList 'Applications list
    Dim ObjXml As XmlDocument
    ''' <summary>
    ''' Set when an icon is clicked; ImageLocation holds that icon button's Name, which becomes the
    ''' third "~" field of a custom shortcut.
    ''' </summary>
    Dim ImageSelected As Boolean = False
    Dim ImageLocation As String = String.Empty
    Dim ButtonList As New List(Of Button)
    ''' <summary>
    ''' Goes false on any change to the preview grid or a custom button. CloseShortcutsSetup asks
    ''' before discarding when it is false.
    ''' </summary>
    Dim Saved As Boolean = True
    Private Sub frmShortcutsSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Setup Datatables
        With AllSubGrpProducts
            .Columns.Add(New DataColumn("SubProduct"))
            .Columns.Add(New DataColumn("Product"))
            .Columns.Add(New DataColumn("ProdCode"))
            .Columns.Add(New DataColumn("SubProdCode"))
        End With

        With SelectedProducts
            .Columns.Add(New DataColumn("Product"))
            .Columns.Add(New DataColumn("ProdCode"))
        End With

        ' Order matters here. The table columns must exist before LoadAllSubGrp fills
        ' AllSubGrpProducts, and LoadSubGrpList builds its sub group names from that table.
        LoadPrg()
        LoadAllSubGrp()
        LoadSubGrpList()

        ' SetupPreview must run before SetupAvailableShorcuts, because the available list omits
        ' any default whose encoded Name is already in the preview grid.
        SetupPreview()
        SetupAvailableShorcuts()
        SetupIconList()

        chkUseCustom.Checked = UseCustom
    End Sub

    ''' <summary>
    ''' Downloads every icon listed by the server and lays them out as flat 30 px buttons in
    ''' pnlIcons, wrapping rows by a count worked out from the panel width. Clicking one calls
    ''' UpdatePreviewButtonIcon. An exception anywhere, such as one failed download, ends the whole
    ''' loop; icons already added stay in the panel.
    ''' </summary>
    Private Sub SetupIconList()
        Dim dsIcons As DataSet
        Try
            'Get icons from server
            dsIcons = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, 290)

            Const padding As Integer = 10

            Dim pbxSize As Integer = 30

            'Setup sizes and counters
            Dim iNo As Integer = CInt(pnlIcons.Width / (pbxSize + (padding * 1.5)))
            ' Icons per row is CInt(width / 45), which rounds to the nearest whole number. For
            ' example, a 300 px panel gives 6.67, so 7 icons per row, each starting 45 px after
            ' the last one.
            Dim iCnt As Integer = 0
            Dim StartPoint As New Point(padding, padding)

            ' Each row's first column is the icon file name; it builds the download URL and also
            ' becomes the button's Name.
            For Each drwIcons As DataRow In dsIcons.Tables(0).Rows
                iCnt += 1

                Dim sUrl As String = "https://images.example/" & drwIcons.Item(0)

                Dim cli As New CustomWebClient
                Dim img As Bitmap = Image.FromStream(New IO.MemoryStream(cli.DownloadData(ServerUrl(sUrl))))

                'LVL 1
                Dim pbxIcons As New Button
                pbxIcons.Width = pbxSize
                pbxIcons.Height = pbxSize
                pbxIcons.Image = img
                ' UpdatePreviewButtonIcon copies this Name into ImageLocation, so the file name
                ' ends up in the saved shortcut string.
                pbxIcons.Name = drwIcons.Item(0)
                pbxIcons.ImageAlign = ContentAlignment.MiddleCenter
                pbxIcons.FlatStyle = FlatStyle.Flat
                pbxIcons.FlatAppearance.BorderSize = 0
                pbxIcons.BackColor = Color.White
                pbxIcons.Location = StartPoint

                Dim exit1 As New MouseEventHandler(AddressOf UpdatePreviewButtonIcon)
                AddHandler pbxIcons.MouseDown, exit1

                pnlIcons.Controls.Add(pbxIcons)

                ' After the last icon in a row, X goes back to the padding and Y steps down by 40.
                ' With 7 per row, the eighth icon lands at (10, 50).
                If iCnt = iNo Then
                    StartPoint.X = padding
                    StartPoint.Y += (pbxSize + padding)
                    iCnt = 0
                Else
                    StartPoint.X += pbxSize + (padding * 1.5)
                End If
            Next
        Catch ex As Exception
            WriteAClog("SetupIconList - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the preview grid from the customer's shortcuts, or from the defaults when there are
    ''' none or LoadDefaults is True. Buttons fill ten columns per row, up to thirty buttons. A
    ''' "NewButton" placeholder fills the next free cell while there is room. Every button gets the
    ''' three drag handlers.
    ''' </summary>
    Private Sub SetupPreview(Optional LoadDefaults As Boolean = False)
        Try
            Dim RowCnt As Integer = 0
            Dim ColCnt As Integer = 0
            Dim btnCnt As Integer = 0

            'Clear the tlpPreview of any existing controls
            tlpPreview.ColumnStyles.Clear()
            ' Resets the grid to one 100 px column and one 50 px row; the loops below add more
            ' styles as buttons are placed.
            tlpPreview.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
            tlpPreview.RowStyles.Clear()
            tlpPreview.RowCount = 1
            tlpPreview.RowStyles.Add(New RowStyle(SizeType.Absolute, 50))

            If tlpPreview.Controls.Count > 0 Then
                tlpPreview.Controls.Clear()
            End If

            'Load Shortcuts
            If CustomerShortcutsList.Count > 0 And Not LoadDefaults Then
                'Load the customers shortcuts
                For Each Shortcut In CustomerShortcutsList
                    ' The empty Catch skips a shortcut whose icon download or setup fails. Its
                    ' counters do not advance, so the next shortcut takes that cell.
                    Try
                        'Lvl 1
                        Dim btn As New Button
                        btn.Size = New Drawing.Size(100, 50)
                        ' Encodes the shortcut as four "~" fields. For example, name Brakes, codes
                        ' A1^B2, icon b.png and custom True give "Brakes~A1^B2~b.png~True".
                        ' DisplayCentextMenu, DisplayAvailableProducts and UpdateShortcutDetails
                        ' split this string.
                        btn.Name = Shortcut.ShortcutName & "~" & Shortcut.ProductCodes & "~" & Shortcut.ShortcutIcon & "~" & Shortcut.IsCustom
                        btn.Text = Shortcut.ShortcutName
                        btn.TextAlign = ContentAlignment.BottomCenter
                        btn.FlatStyle = FlatStyle.Flat
                        ' Custom shortcuts are shaded light gray so they stand apart from
                        ' defaults.
                        If Shortcut.IsCustom Then
                            btn.BackColor = Color.LightGray
                        Else
                            btn.BackColor = Color.White
                        End If
                        btn.Font = New Font(btn.Font.FontFamily, btn.Font.Size, FontStyle.Bold)
                        btn.Dock = DockStyle.Fill
                        btn.Margin = New Padding(1, 1, 1, 1)

                        'Load the image
                        If Shortcut.ShortcutIcon <> String.Empty Then
                            Dim sUrl As String = "https://images.example/" & Shortcut.ShortcutIcon
                            Dim cli As New CustomWebClient
                            Dim img As Bitmap = Image.FromStream(New IO.MemoryStream(cli.DownloadData(ServerUrl(sUrl))))
                            btn.Image = img
                            btn.ImageAlign = ContentAlignment.TopCenter
                        End If

                        'Add Handlers
                        AddHandler btn.MouseDown, AddressOf DragStartContextMenu
                        AddHandler btn.MouseMove, AddressOf Dragging
                        AddHandler btn.MouseUp, AddressOf DragEnd

                        ' Only buttons built from the customer list are added to ButtonList; the
                        ' default path below does not add to it.
                        ButtonList.Add(btn)

                        tlpPreview.Controls.Add(btn, ColCnt, RowCnt)

                        ' Worked example with 12 shortcuts: after the tenth button ColCnt is 10
                        ' and btnCnt is 10, so a row is added and ColCnt resets. Buttons 11 and 12
                        ' go to row 1 at columns 0 and 1, and the placeholder goes to (1, 2). At
                        ' 30 buttons no row is added.
                        btnCnt += 1
                        ColCnt += 1

                        'If the preview is full move on
                        If ColCnt = 10 And btnCnt < 30 Then
                            tlpPreview.RowCount += 1
                            tlpPreview.RowStyles.Add(New RowStyle(SizeType.Absolute, 50))
                            ColCnt = 0
                            RowCnt += 1
                        Else
                            tlpPreview.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
                        End If
                    Catch
                    End Try
                Next
            Else
                'Load the default shortcuts
                For Each Shortcut In DefaultShortcutsList.Where(Function(n) n.IsDefault = True).ToList
                    ' Only entries flagged IsDefault are placed. The fourth field is always
                    ' "False", which is the exact Name SetupAvailableShorcuts searches for to hide
                    ' defaults already in use.
                    Try
                        'Lvl 1
                        Dim btn As New Button
                        btn.Size = New Drawing.Size(100, 50)
                        btn.Name = Shortcut.ShortcutName & "~" & Shortcut.ProductCodes & "~" & Shortcut.ShortcutIcon & "~" & False
                        btn.Text = Shortcut.ShortcutName
                        btn.TextAlign = ContentAlignment.BottomCenter
                        btn.FlatStyle = FlatStyle.Flat
                        btn.BackColor = Color.White
                        btn.Font = New Font(btn.Font.FontFamily, btn.Font.Size, FontStyle.Bold)
                        btn.Dock = DockStyle.Fill
                        btn.Margin = New Padding(1, 1, 1, 1)

                        'Load the image
                        If Shortcut.ShortcutIcon <> String.Empty Then
                            Dim sUrl As String = "https://images.example/" & Shortcut.ShortcutIcon
                            Dim cli As New CustomWebClient
                            Dim img As Bitmap = Image.FromStream(New IO.MemoryStream(cli.DownloadData(ServerUrl(sUrl))))
                            btn.Image = img
                            btn.ImageAlign = ContentAlignment.TopCenter
                        End If

                        'Add Handlers
                        AddHandler btn.MouseDown, AddressOf DragStartContextMenu
                        AddHandler btn.MouseMove, AddressOf Dragging
                        AddHandler btn.MouseUp, AddressOf DragEnd

                        tlpPreview.Controls.Add(btn, ColCnt, RowCnt)

                        btnCnt += 1
                        ColCnt += 1

                        'If the preview is full move on
                        If ColCnt = 10 And btnCnt < 30 Then
                            tlpPreview.RowCount += 1
                            tlpPreview.RowStyles.Add(New RowStyle(SizeType.Absolute, 50))
                            ColCnt = 0
                            RowCnt += 1
                        Else
                            tlpPreview.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
                        End If
                    Catch
                    End Try
                Next
            End If

            'Add empty placeholder button
            pnlShortcuts.Enabled = btnCnt < 30
            ' A full grid of thirty disables the available panel and gets no placeholder, so
            ' nothing more can be dropped.
            If btnCnt < 30 Then
                AddPlaceHolder(RowCnt, ColCnt)
            End If
        Catch ex As Exception
            WriteAClog("SetupPreview - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the two-column list of default shortcuts not yet in the preview grid, then adds the
    ''' "click to add custom" button in the next free slot. Old buttons and their images are
    ''' disposed first, so repeated rebuilds after deletes, inserts and restores do not pile up.
    ''' </summary>
    Private Sub SetupAvailableShorcuts()
        Try
            Dim Point As New Point(0, 0)
            Dim BtnColPos As Integer = 0

            ' Iterates over a ToList copy because disposing a control removes it from
            ' pnlShortcuts.Controls while the loop runs.
            For Each ctl As Control In pnlShortcuts.Controls.Cast(Of Control)().ToList()
                Dim oldBtn As Button = TryCast(ctl, Button)
                If oldBtn IsNot Nothing AndAlso oldBtn.Image IsNot Nothing Then
                    oldBtn.Image.Dispose()
                End If
                ctl.Dispose()
            Next
            pnlShortcuts.Controls.Clear()

            For Each Shortcut In DefaultShortcutsList
                Try
                    ' Hides a default when a preview button has the same encoded Name. Custom
                    ' shortcuts end in "True", so they never match a default.
                    If tlpPreview.Controls.Find(Shortcut.ShortcutName & "~" & Shortcut.ProductCodes & "~" & Shortcut.ShortcutIcon & "~" & False, False).Length = 0 Then
                        Dim btn As New Button
                        btn.Size = New Drawing.Size(100, 50)
                        btn.Name = Shortcut.ShortcutName & "~" & Shortcut.ProductCodes & "~" & Shortcut.ShortcutIcon & "~" & False
                        btn.Location = Point
                        btn.Text = Shortcut.ShortcutName
                        btn.TextAlign = ContentAlignment.BottomCenter
                        btn.FlatStyle = FlatStyle.Flat
                        btn.BackColor = Color.White
                        btn.Font = New Font(btn.Font.FontFamily, btn.Font.Size, FontStyle.Bold)

                        'Load the image
                        If Shortcut.ShortcutIcon <> String.Empty Then
                            Dim sUrl As String = "https://images.example/" & Shortcut.ShortcutIcon
                            Dim cli As New CustomWebClient
                            Dim img As Bitmap = Image.FromStream(New IO.MemoryStream(cli.DownloadData(ServerUrl(sUrl))))
                            btn.Image = img
                            btn.ImageAlign = ContentAlignment.TopCenter
                        End If

                        ' Two buttons per row. The 1.5 px gap makes a fractional value that is
                        ' rounded to an Integer, so the second column starts near X 102 and each
                        ' row steps down about 52 px.
                        BtnColPos += 1

                        'Check if position is two buttons
                        If BtnColPos = 2 Then
                            Point.X = 0
                            Point.Y += btn.Height + 1.5
                            BtnColPos = 0
                        Else
                            Point.X += btn.Width + 1.5
                        End If

                        'Add Handlers
                        AddHandler btn.MouseDown, AddressOf DragStartContextMenu
                        AddHandler btn.MouseMove, AddressOf Dragging
                        AddHandler btn.MouseUp, AddressOf DragEnd

                        pnlShortcuts.Controls.Add(btn)
                    End If
                Catch
                End Try
            Next

            ' Point now holds the slot after the last default, so the custom-shortcut button
            ' continues the two-column layout.
            AddCustomButtonPlaceHolder(Point)
        Catch ex As Exception
            WriteAClog("SetupAvailableIcons - " & ex.Message)
        End Try
    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        CloseShortcutsSetup()
    End Sub

    ''' <summary>
    ''' Closes at once when Saved is true; otherwise it asks first. MsgBoxResult.Yes and
    ''' DialogResult.Yes share the value 6, so the comparison holds.
    ''' </summary>
    Private Sub CloseShortcutsSetup()
        'If any changes are not saved check with the user if they are sure they want to discard any changes
        Dim ans As DialogResult

        If Not Saved Then
            ans = MsgBox("Changes have been made to the shortcuts.  Are you sure you want to quit without saving?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Shortcuts Setup")
        Else
            ans = DialogResult.Yes
        End If

        If ans = DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub frmShortcutsSetup_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        ' Runs after close so the form's controls, including downloaded button images, are
        ' released.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' MouseDown handler for every draggable button. A left press lifts the button onto the form so
    ''' it can move across panels. A right press on a preview-grid button opens the Delete/Edit
    ''' menu. A custom "PreviewButton" cannot be dragged until it has products, a name and an icon.
    ''' </summary>
    Private Sub DragStartContextMenu(sender As Object, e As MouseEventArgs)
        Try
            Dim bt As Button = CType(sender, Button)
            ' The check requires at least one product, which later lets AddNewPreviewButton trim a
            ' trailing "^" rather than a "~".
            If bt.Name = "PreviewButton" Then
                'Check drag and drop button is not to empty if so display a message to the user
                If dgvSelectedProducts.Rows.Count = 0 OrElse txtBtnName.Text = String.Empty OrElse Not ImageSelected Then
                    DragParent = bt.Parent
                    MsgBox("One or more product(s) must be added to allow the button to be moved to the preview area.", MsgBoxStyle.Information, "Shortcuts Setup")
                    Exit Sub
                End If
            End If

            ' Recorded before reparenting, because bt.Parent becomes the form below and the origin
            ' would be lost.
            DragParent = bt.Parent

            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
                    'Setup the starting location and position
                    OrigLocation = bt.Location
                    ' Taken from the pointer position, so it means a cell only when the drag
                    ' starts inside the preview grid. Only the preview branch of DragEnd uses it.
                    OrigPos = GetCellPosotion(tlpPreview)

                    ' Converts the button's top-left to form coordinates, so it stays on screen in
                    ' the same place after it moves from its panel to the form.
                    Dim pos As Point = bt.PointToScreen((New Point(0, 0)))
                    pos = Me.PointToClient(pos)
                    bt.Parent = Me
                    bt.Location = pos
                    bt.BringToFront()
                    IsDragging = True
                    'Capture mouse events - even if they are outside the control area
                    bt.Capture = True
                    ' Preview buttons are docked to fill their cell. Docking must be off, or
                    ' setting Location would have no effect while dragging.
                    bt.Dock = DockStyle.None
                    StartX = e.X
                    StartY = e.Y
                Case Windows.Forms.MouseButtons.Right
                    ' Only preview-grid buttons get the menu; a right click in the available panel
                    ' does nothing.
                    If DragParent.Name = tlpPreview.Name Then
                        PreviewBtn = bt
                        'If the button is in the preview section display a context menu to allow deleting or editing of custom shortcut
                        DisplayCentextMenu()
                    End If
            End Select
        Catch ex As Exception
            WriteAClog("DragStart - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' MouseMove handler during a drag. It moves the captured button with the pointer and gives
    ''' focus to the preview button in the cell under the pointer, as a highlight of the drop
    ''' target.
    ''' </summary>
    Private Sub Dragging(sender As Object, e As MouseEventArgs)
        Try
            'Move the button location to the X and Y location of the mouse pointer
            If IsDragging Then
                Dim bt As Button = CType(sender, Button)
                ' e.X and e.Y are relative to the button. If it was grabbed at (20, 10) and the
                ' pointer is now at (25, 14) inside it, the button moves by (5, 4).
                bt.Location = New Point(bt.Location.X + e.X - StartX, bt.Location.Y + e.Y - StartY)
                Me.Refresh()
                Dim MousePos As TableLayoutPanelCellPosition = GetCellPosotion(tlpPreview)
                tlpPreview.GetControlFromPosition(MousePos.Column, MousePos.Row).Focus()
            End If
        Catch ex As Exception
            WriteAClog("Dragging - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' MouseUp handler that finishes a drag. A button from the grid is swapped or returned to its
    ''' cell. A button from the available panel, or the custom button, is inserted or returned to
    ''' where it started. Then the product grids are refreshed for the dropped button.
    ''' </summary>
    Private Sub DragEnd(sender As Object, e As MouseEventArgs)
        Dim bt As Button = CType(sender, Button)
        Try
            If IsDragging Then
                'On left click determine where to move the button or move it back to its origin position
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' The target cell follows the pointer. The inside-preview tests below use the
                    ' button's top-left corner instead, both mapped to screen coordinates.
                    Dim MousePos As TableLayoutPanelCellPosition = GetCellPosotion(tlpPreview)

                    'Check if dragged from preview area
                    If DragParent.Name = "tlpPreview" Then
                        'is the end of the drag in the preview area
                        If Not tlpPreview.RectangleToScreen(tlpPreview.ClientRectangle).Contains(Me.PointToScreen(bt.Location)) Then
                            ' Dropped outside the grid: the button goes back into its original
                            ' cell instead of being removed.
                            tlpPreview.Controls.Add(bt, OrigPos.Column, OrigPos.Row)
                        Else
                            'Swap the position of the preview buttons
                            SwapPreviewButtons(bt, MousePos)
                            Saved = False
                        End If
                    Else
                        'Is the end of the drag in the preview area
                        If Not tlpPreview.RectangleToScreen(tlpPreview.ClientRectangle).Contains(Me.PointToScreen(bt.Location)) Then
                            ' Restores the button to its own panel and spot, undoing the reparent
                            ' made in DragStartContextMenu.
                            bt.Parent = DragParent
                            bt.Location = OrigLocation
                        Else
                            'Add new button to preview
                            AddNewPreviewButton(bt, MousePos)
                            Saved = False
                        End If
                    End If

                End If

                'Reload the available products and selected products to the dgv
                PreviewBtn = bt
                ' Shows the dropped button's products read-only, then reloads the available list
                ' without them.
                DisplayAvailableProducts(False)
                LoadProducts()
            End If
        Catch ex As Exception
            WriteAClog("DragEnd - " & ex.Message)
        Finally
            'stop dragging
            IsDragging = False
            'stop capturing the mouse
            bt.Capture = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds the right-click menu for PreviewBtn. Delete is always offered; Edit is added only
    ''' when the fourth "~" field parses as True. For example, "Brakes~A1^B2~b.png~True" gets both
    ''' items.
    ''' </summary>
    Private Sub DisplayCentextMenu()
        Try
            'Setup the delete context menu
            Dim RightClickMenu As New ContextMenu
            Dim ItemDelete As MenuItem = New MenuItem("Delete")
            AddHandler ItemDelete.Click, AddressOf DeletePreviewButton
            RightClickMenu.MenuItems.Add(ItemDelete)

            'If the preview button is custom load edit options
            If CBool(PreviewBtn.Name.Split("~")(3)) Then
                ' The lambda drops the event arguments because EditCustomButton works from
                ' PreviewBtn alone.
                Dim ItemEdit As MenuItem = New MenuItem("Edit")
                Dim ClickHandler As New System.EventHandler(
                    Sub()
                        EditCustomButton()
                    End Sub)
                AddHandler ItemEdit.Click, ClickHandler
                RightClickMenu.MenuItems.Add(ItemEdit)
            End If

            'Display the menu options
            RightClickMenu.Show(PreviewBtn, PreviewBtn.PointToClient(MousePosition))
        Catch ex As Exception
            WriteAClog("DisplayCentextMenu - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the edit area for an existing custom shortcut. It makes a "PreviewButton" copy in
    ''' pnlPreview with the same text and image, and loads the shortcut's products into the selected
    ''' grid. BtnUpdateButton_Click then writes the edits back through EditButton. This copy gets no
    ''' drag handlers, so it can only be updated, not dropped.
    ''' </summary>
    Private Sub EditCustomButton()
        'Only allow one button to be edited at a time
        Try
            ' A "PreviewButton" anywhere on the form, found by a recursive search, means an edit
            ' or new custom button is already open.
            If Me.Controls.Find("PreviewButton", True).Length > 0 Then
                Exit Sub
            End If

            UpdateEditMode(True)
            btnUpdateButton.Visible = True

            'Create a new button to be used for selecting the new products
            Dim btn As New Button
            btn.FlatStyle = FlatStyle.Flat
            btn.Name = "PreviewButton"
            btn.BackColor = Color.White
            btn.Margin = New Padding(1, 1, 1, 1)
            btn.TextAlign = ContentAlignment.BottomCenter
            btn.ImageAlign = ContentAlignment.TopCenter
            btn.Size = New Size(100, 50)
            btn.Location = New Point(9, 0)
            btn.Font = New Font(btn.Font.FontFamily, btn.Font.Size, FontStyle.Bold)
            ' Shares PreviewBtn's Image object instead of downloading it again.
            btn.Image = PreviewBtn.Image
            btn.Text = PreviewBtn.Text
            DragParent = btn.Parent

            pnlPreview.Controls.Add(btn)

            'Load the existing products from the exisitng shortcut
            DisplayAvailableProducts(True)
            ' Run after DisplayAvailableProducts so the available list excludes the products just
            ' loaded.
            LoadProducts()

            'Populate the shortcut name textbox
            txtBtnName.Text = PreviewBtn.Text
        Catch ex As Exception
            WriteAClog("EditCustomButton - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds SelectedProducts from the "^"-joined codes in PreviewBtn's second "~" field. Each
    ''' code is looked up in MasterProdList; codes with no match are dropped. For example, "A1^ZZ"
    ''' shows only A1 if ZZ is unknown. EnableGrid is False after a drop and True when editing.
    ''' </summary>
    Private Sub DisplayAvailableProducts(ByVal EnableGrid As Boolean)
        Try
            SelectedProducts.Rows.Clear()
            dgvSelectedProducts.DataSource = Nothing

            'Load the products for the selected button
            Dim Products As List(Of String) = PreviewBtn.Name.Split("~")(1).Split("^").ToList

            For Each Product In Products
                ' Doubling single quotes keeps a code containing an apostrophe from breaking the
                ' Select filter expression.
                Dim ProductRow As DataRow = MasterProdList.Tables(0).Select("ProdCode = '" & Product.Replace("'", "''") & "'").FirstOrDefault

                If ProductRow IsNot Nothing Then
                    Dim row As DataRow = SelectedProducts.NewRow
                    row.Item("Product") = ProductRow.Item("Product")
                    row.Item("ProdCode") = ProductRow.Item("ProdCode")
                    SelectedProducts.Rows.Add(row)
                End If
            Next

            dgvSelectedProducts.DataSource = SelectedProducts
            dgvSelectedProducts.Sort(dgvSelectedProducts.Columns("Product"), System.ComponentModel.ListSortDirection.Ascending)
            dgvSelectedProducts.Columns("ProdCode").Visible = False
            dgvSelectedProducts.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            dgvSelectedProducts.RowHeadersVisible = False
            dgvSelectedProducts.Enabled = EnableGrid
        Catch ex As Exception
            WriteAClog("DisplayAvailableProducts - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Menu handler that removes PreviewBtn from the grid and slides each later button back one
    ''' cell in reading order. It then makes sure a "NewButton" placeholder exists and rebuilds the
    ''' available list, so a deleted default reappears there.
    ''' </summary>
    Private Sub DeletePreviewButton(ByVal sender As System.Object, e As System.EventArgs)
        Try
            ' The cell must be read before Dispose, which removes the button from the grid.
            Dim ColPos As TableLayoutPanelCellPosition = tlpPreview.GetCellPosition(PreviewBtn)

            PreviewBtn.Dispose()

            ' Shifting starts one cell after the deleted one. Deleting at row 0, column 4 moves
            ' (5,0) to (4,0) through (9,0) to (8,0). Column 0 of the next row then moves to the
            ' last column of the row above.
            Dim j As Integer = ColPos.Column + 1

            'Move all other buttons to the left one position
            For i = ColPos.Row To tlpPreview.RowCount - 1
                For j = j To tlpPreview.ColumnCount - 1
                    Dim bt = tlpPreview.GetControlFromPosition(j, i)
                    If bt IsNot Nothing Then
                        bt.Parent = Me
                        If j > 0 Then
                            tlpPreview.Controls.Add(bt, j - 1, i)
                        Else
                            tlpPreview.Controls.Add(bt, tlpPreview.ColumnCount - 1, i - 1)
                        End If
                    End If
                Next
                j = 0
            Next

            pnlShortcuts.Enabled = True
            Saved = False

            'Add empty placeholder button
            If tlpPreview.Controls.Find("NewButton", False).Length = 0 Then
                ' No placeholder means the grid was full. The last cell of the three-by-ten grid,
                ' row 2 column 9, is now free, so the placeholder goes there.
                AddPlaceHolder(2, 9)
            End If

            SetupAvailableShorcuts()
        Catch ex As Exception
            WriteAClog("DeletePreviewButton - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a drop of a grid button inside the grid. Dropping on another real button swaps the
    ''' two. Dropping on the placeholder or an empty cell sends the dragged button back to OrigPos.
    ''' </summary>
    Private Sub SwapPreviewButtons(ByVal NewBtn As Button, ByVal Pos As TableLayoutPanelCellPosition)
        Try
            Dim bt = tlpPreview.GetControlFromPosition(Pos.Column, Pos.Row)
            'Check if there is a button in the new position
            If bt IsNot Nothing AndAlso bt.Name <> "NewButton" Then
                ' The target is lifted out to the form first, so its cell is free before the
                ' dragged button is added there.
                bt.Parent = Me
                'Add the new button to the required position
                tlpPreview.Controls.Add(NewBtn, Pos.Column, Pos.Row)
                'Add the button that was in that position to the original position of the new button
                Me.tlpPreview.Controls.Add(bt, OrigPos.Column, OrigPos.Row)
            Else 'If not move the new button back to its original position
                tlpPreview.Controls.Add(NewBtn, OrigPos.Column, OrigPos.Row)
            End If
        Catch ex As Exception
            WriteAClog("SwapPreviewButtons - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a dropped button at the target cell and pushes each later button one cell on,
    ''' wrapping from column 9 to column 0 of the next row, up to three rows. The placeholder moves
    ''' along at the end. If it is pushed off row 2 column 9, it is left on the form and disposed
    ''' below, which marks the grid as full. A drop on an empty cell sends the button home.
    ''' </summary>
    Private Sub AddNewPreviewButton(ByVal NewBtn As Button, ByVal Pos As TableLayoutPanelCellPosition)
        Try
            Dim RowPos As Integer = 0
            Dim ColPos As Integer = 0
            Dim StartCol As Integer = Pos.Column
            Dim bt2 As Control = Nothing
            Dim ExitLoops As Boolean = False

            'If it is the preview button then update the name
            If NewBtn.Name = "PreviewButton" AndAlso tlpPreview.GetControlFromPosition(Pos.Column, Pos.Row) IsNot Nothing Then
                'Setup the button name and add product codes
                NewBtn.Name = NewBtn.Text & "~"
                ' Builds the encoded Name from the distinct product codes. Text Brakes, codes A1
                ' and B2, and icon b.png give "Brakes~A1^B2^", trimmed to "Brakes~A1^B2~", then
                ' "Brakes~A1^B2~b.png~True".
                Dim dvProdCodes As New DataView(SelectedProducts)
                For Each drProduct As DataRow In dvProdCodes.ToTable(True, "ProdCode").Rows
                    NewBtn.Name &= drProduct("ProdCode") & "^"
                Next
                NewBtn.Name = NewBtn.Name.Remove(NewBtn.Name.Length - 1) & "~"
                NewBtn.Name &= ImageLocation & "~True"
                ' The rename must come before the cancel click, because btnCancelEdit_Click
                ' disposes whatever is still named "PreviewButton". Here it only clears the edit
                ' controls.
                NewBtn.BackColor = Color.LightGray

                'Clear the edit area
                btnCancelEdit.PerformClick()
            End If

            Dim bt = tlpPreview.GetControlFromPosition(Pos.Column, Pos.Row)
            If bt IsNot Nothing Then
                ' Lifting the displaced button onto the form frees the target cell. bt then
                ' carries the control to be re-placed one cell further on.
                bt.Parent = Me 'remove the button from the table layout
                tlpPreview.Controls.Add(NewBtn, Pos.Column, Pos.Row)
                NewBtn.Dock = DockStyle.Fill
                NewBtn.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)

                'Move all other button downwards 1 position
                For RowPos = Pos.Row To tlpPreview.RowCount - 1
                    ' Each pass puts bt in the next cell and picks up that cell's former occupant
                    ' as the new bt. The pass ends when the placeholder has been placed or there
                    ' is nothing left to carry. StartCol applies only to the first row.
                    For ColPos = StartCol To tlpPreview.ColumnCount - 1
                        If bt IsNot Nothing Then
                            ' Column 9 of row 0 or 1 wraps to column 0 of the next row. A third
                            ' row is added only when the placeholder itself is wrapping and there
                            ' are fewer than three rows.
                            If ColPos = 9 And RowPos < 2 Then 'last column but not at the end of the list
                                bt2 = tlpPreview.GetControlFromPosition(0, RowPos + 1)
                                If bt2 IsNot Nothing Then
                                    bt2.Parent = Me
                                ElseIf bt.Name = "NewButton" AndAlso tlpPreview.RowCount < 3 Then 'add a row
                                    tlpPreview.RowCount += 1
                                    tlpPreview.RowStyles.Add(New RowStyle(SizeType.Absolute, 50))
                                End If
                                tlpPreview.Controls.Add(bt, 0, RowPos + 1) 'add the button to the first column of the next row
                                bt = bt2
                            Else
                                If bt IsNot Nothing And bt.Name <> "NewButton" Then
                                    bt2 = tlpPreview.GetControlFromPosition(ColPos + 1, RowPos)
                                    bt2.Parent = Me
                                Else
                                    ExitLoops = True

                                    ' The placeholder at row 2, column 9 has nowhere to go, so it
                                    ' stays a direct child of the form for the removal step below.
                                    If ColPos = 9 And RowPos = 2 Then
                                        Exit For
                                    End If
                                End If

                                tlpPreview.Controls.Add(bt, ColPos + 1, RowPos)
                                bt = bt2
                            End If
                        End If

                        If ExitLoops Then
                            Exit For
                        End If
                    Next ColPos
                    StartCol = 0
                    If ExitLoops Then
                        Exit For
                    End If
                Next RowPos

                'Remove the place holder
                If Me.Controls.Find("NewButton", False).Length > 0 Then
                    ' The non-recursive Find sees only controls directly on the form, so it finds
                    ' the placeholder only after it was pushed off the grid. The grid is then full
                    ' and the available panel is disabled.
                    Me.Controls.Find("NewButton", False)(0).Dispose()
                    pnlShortcuts.Enabled = False
                End If

                ' The newly placed default now has a matching grid button, so the rebuild leaves
                ' it out of the available list.
                SetupAvailableShorcuts()
            Else
                ' Drop on an empty cell: the button returns to its source panel and spot.
                NewBtn.Parent = DragParent
                NewBtn.Location = OrigLocation
            End If
        Catch ex As Exception
            WriteAClog("AddPreviewButton - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds which cell of the panel the pointer is over by adding up row heights and column widths
    ''' from the panel's styles until the total passes the pointer. Absolute, percent and auto-size
    ''' styles each add their own size. A pointer past the last row or column leaves that index at
    ''' 0. It expects a style for every row and column.
    ''' </summary>
    Private Function GetCellPosotion(ByVal panel As TableLayoutPanel) As TableLayoutPanelCellPosition
        Dim pos As Point = panel.PointToClient(MousePosition)
        Dim result As New TableLayoutPanelCellPosition(0, 0)
        Dim panelSize As Size = panel.Size
        Dim cellSize As New SizeF(panelSize.Width / panel.ColumnCount, panelSize.Height / panel.RowCount)
        Dim cellBoundsHeight As Single = 0
        For row As Integer = 0 To panel.RowCount - 1
            Dim rStyle As RowStyle = panel.RowStyles(row)
            Dim rowType As SizeType = rStyle.SizeType
            Dim rowHeight As Single = rStyle.Height
            Select Case rowType
                Case SizeType.Absolute

                    ' With 50 px rows and the pointer at Y 73: row 0 brings the total to 50, which
                    ' is not above 73; row 1 brings it to 100, so the result row is 1.
                    cellBoundsHeight += rowHeight
                Case SizeType.Percent
                    cellBoundsHeight += rowHeight / 100F * panelSize.Height
                Case SizeType.AutoSize
                    cellBoundsHeight += cellSize.Height
            End Select
            ' Is the mouse position within this band of cells?
            If CInt(cellBoundsHeight) > pos.Y Then
                result.Row = row
                Exit For
            End If
        Next
        Dim cellBoundsWidth As Single = 0
        For col As Integer = 0 To panel.ColumnCount - 1
            Dim colStyle As ColumnStyle = panel.ColumnStyles(col)
            Dim colType As SizeType = colStyle.SizeType
            Dim colWidth As Single = colStyle.Width
            Select Case colType
                Case SizeType.Absolute
                    cellBoundsWidth += colWidth
                Case SizeType.Percent
                    cellBoundsWidth += colWidth / 100F * panelSize.Width
                Case SizeType.AutoSize
                    cellBoundsWidth += cellSize.Width
            End Select
            ' Is the mouse position within this band of cells?
            If CInt(cellBoundsWidth) > pos.X Then
                result.Column = col
                Exit For
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Adds the "NewButton" drop target at the given cell. Its fixed Name is how
    ''' SwapPreviewButtons, AddNewPreviewButton, DeletePreviewButton and the save loop tell it apart
    ''' from real shortcuts.
    ''' </summary>
    Private Sub AddPlaceHolder(RowPos As Integer, ColPos As Integer)
        Try
            Dim btn As New Button
            btn.FlatStyle = Windows.Forms.FlatStyle.Flat
            ' Transparent hover and press colours keep the placeholder looking passive, since it
            ' is only a drop target.
            btn.FlatAppearance.MouseDownBackColor = Color.Transparent
            btn.FlatAppearance.MouseOverBackColor = Color.Transparent
            btn.Name = "NewButton"
            btn.Text = "Drag and drop new button here"
            btn.Dock = DockStyle.Fill
            btn.Margin = New Padding(1, 1, 1, 1)
            btn.TextAlign = ContentAlignment.MiddleCenter
            btn.BackColor = Color.White
            tlpPreview.Controls.Add(btn, ColPos, RowPos)
        Catch ex As Exception
            WriteAClog("AddPlaceHolder - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the button that starts a new custom shortcut at the given spot in the available panel.
    ''' Its MouseDown opens the edit area rather than starting a drag.
    ''' </summary>
    Private Sub AddCustomButtonPlaceHolder(Location As Point)
        Try
            Dim btn As New Button
            btn.FlatStyle = Windows.Forms.FlatStyle.Flat
            btn.FlatAppearance.MouseDownBackColor = Color.Transparent
            btn.FlatAppearance.MouseOverBackColor = Color.Transparent
            btn.Name = "NewCustomButton"
            btn.Text = "Click to add custom shortcut"
            btn.Margin = New Padding(1, 1, 1, 1)
            btn.TextAlign = ContentAlignment.MiddleCenter
            btn.Size = New Size(100, 50)
            btn.Location = Location
            btn.BackColor = Color.White

            Dim exit1 As New MouseEventHandler(AddressOf CustomButton_MouseDown)
            AddHandler btn.MouseDown, exit1

            pnlShortcuts.Controls.Add(btn)

            ' Disabled when the grid holds thirty controls and the last one in the collection is
            ' not the placeholder, meaning no free cell is left for a new custom button.
            If tlpPreview.Controls.Count = 30 AndAlso tlpPreview.Controls.Item(tlpPreview.Controls.Count - 1).Name <> "NewButton" Then
                btn.Enabled = False
            End If
        Catch ex As Exception
            WriteAClog("AddCustonButtonPlaceHolfer - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new custom shortcut. It clears the selected products, enables the edit controls,
    ''' and places a blank draggable "PreviewButton" in pnlPreview. The user then names it, picks an
    ''' icon and products, and drags it into the grid. It does nothing while another edit is open.
    ''' </summary>
    Private Sub CustomButton_MouseDown(sender As Object, e As MouseEventArgs)
        Try
            If Me.Controls.Find("PreviewButton", True).Length > 0 Then
                Exit Sub
            End If

            'Clear all currently selected products
            SelectedProducts.Rows.Clear()
            dgvSelectedProducts.DataSource = Nothing

            'Enable the edit controls
            UpdateEditMode(True)

            Dim btn As New Button
            btn.FlatStyle = FlatStyle.Flat
            btn.Name = "PreviewButton"
            btn.BackColor = Color.White
            btn.Margin = New Padding(1, 1, 1, 1)
            btn.TextAlign = ContentAlignment.BottomCenter
            btn.ImageAlign = ContentAlignment.TopCenter
            btn.Size = New Size(100, 50)
            btn.Location = New Point(9, 0)
            btn.Font = New Font(btn.Font.FontFamily, btn.Font.Size, FontStyle.Bold)

            AddHandler btn.MouseDown, AddressOf DragStartContextMenu
            AddHandler btn.MouseMove, AddressOf Dragging
            AddHandler btn.MouseUp, AddressOf DragEnd

            ' Parent is still Nothing at this point; DragStartContextMenu records the real parent
            ' when the drag begins.
            DragParent = btn.Parent

            pnlPreview.Controls.Add(btn)

        Catch ex As Exception
            WriteAClog("CustomButton_MouseDown - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches every control in the edit area between usable and locked as one group, so starting
    ''' and cancelling an edit stay in step.
    ''' </summary>
    Private Sub UpdateEditMode(EditModeOn As Boolean)
        Try
            pnlIcons.Enabled = EditModeOn
            cmbSubGrps.Enabled = EditModeOn
            dgvAvailableProducts.Enabled = EditModeOn
            btnAdd.Enabled = EditModeOn
            btnRemove.Enabled = EditModeOn
            dgvSelectedProducts.Enabled = EditModeOn
            btnCancelEdit.Visible = EditModeOn
            txtBtnName.Visible = EditModeOn
        Catch ex As Exception
            WriteAClog("UpdateEditMode - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the edit area. It disposes any remaining "PreviewButton", empties the selected
    ''' products, refreshes the available list, locks the edit controls and forgets the chosen icon.
    ''' AddNewPreviewButton and EditButton call it through PerformClick after renaming the button
    ''' they keep.
    ''' </summary>
    Private Sub btnCancelEdit_Click(sender As Object, e As EventArgs) Handles btnCancelEdit.Click
        'Clear the controls in pnlPreview
        Try
            ' A recursive search, because the button lives inside pnlPreview, not directly on the
            ' form.
            Dim Controls() As Control = Me.Controls.Find("PreviewButton", True)

            If Controls.Length > 0 Then
                Controls(0).Dispose()
            End If

            btnUpdateButton.Visible = False

            dgvSelectedProducts.DataSource = Nothing
            SelectedProducts.Rows.Clear()

            LoadProducts()
            UpdateEditMode(False)

            txtBtnName.Text = ""
            ImageSelected = False
            ImageLocation = String.Empty
        Catch ex As Exception
            WriteAClog("btnCancelEdit_Click - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the typed name onto the open "PreviewButton" as the user types; with no edit open
    ''' there is nothing to update.
    ''' </summary>
    Private Sub txtBtnName_TextChanged(sender As Object, e As EventArgs) Handles txtBtnName.TextChanged
        Dim tbName As Control = Me.Controls.Find("PreviewButton", True).FirstOrDefault
        If tbName IsNot Nothing Then
            tbName.Text = txtBtnName.Text
        End If
    End Sub

    ''' <summary>
    ''' Click handler for an icon in pnlIcons. It puts the icon's image on the open "PreviewButton"
    ''' and records the icon's Name as ImageLocation. First throws when no edit is open; the Catch
    ''' logs that, so nothing changes.
    ''' </summary>
    Private Sub UpdatePreviewButtonIcon(ByVal sender As Object, e As MouseEventArgs)
        Try
            Dim btn As Button = CType(sender, Button)
            Dim preview As Control = Me.Controls.Find("PreviewButton", True).First
            If preview IsNot Nothing Then
                CType(preview, Button).Image = btn.Image
                ImageSelected = True
                ImageLocation = btn.Name
            End If
        Catch ex As Exception
            WriteAClog("UpdatePreviewButtonIcon - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the available-products grid with the distinct products of the sub group shown in
    ''' cmbSubGrps, sorted by name. Products already in the selected grid are removed, compared by
    ''' Product name, not code. With no selected grid bound, every product in the sub group is
    ''' listed.
    ''' </summary>
    Private Sub LoadProducts()
        Dim dv As New DataView(AllSubGrpProducts)
        Dim dtProducts As DataTable

        Dim dgvProducts As DataTable = CType(dgvSelectedProducts.DataSource, DataTable)

        'Get a list of products for the selected subgrp
        Dim sql As New StringBuilder
        sql.Append("SubProduct = '")
        sql.Append(cmbSubGrps.Text.Replace("'", "''"))
        sql.Append("'")

        dv.Sort = "Product ASC"
        dv.RowFilter = sql.ToString
        dtProducts = dv.ToTable(True, "Product", "ProdCode")

        'Remove anything from the source that contains the same value as the target
        If dgvProducts IsNot Nothing Then
            ' Walking backwards lets rows be marked deleted without disturbing the indexes still
            ' to be checked.
            For j As Integer = dtProducts.Rows.Count - 1 To 0 Step -1
                If dgvProducts.Select("Product = '" & Convert.ToString(dtProducts.Rows(j).Item("Product")).Replace("'", "''") & "'").Length > 0 Then
                    dtProducts.Rows(j).Delete()
                End If
            Next
        End If

        'Load the datagridview with data
        dgvAvailableProducts.DataSource = dtProducts
        dgvAvailableProducts.Columns("ProdCode").Visible = False
        dgvAvailableProducts.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        dgvAvailableProducts.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Copies MasterProdList into AllSubGrpProducts one sub group at a time, renaming the columns
    ''' to this form's layout. The Select check skips a sub group code already copied, so no product
    ''' is added twice.
    ''' </summary>
    Private Sub LoadAllSubGrp()
        Try
            'Loop through all sub groups and add the products
            Dim dv As New DataView(MasterProdList.Tables(0))
            Dim dt As DataTable = dv.ToTable(True, "SubGrpCode")

            For Each row As DataRow In dt.Rows
                If AllSubGrpProducts.Select("[SubProdCode] = '" & Convert.ToString(row.Item("SubGrpCode")).Replace("'", "''") & "'").Length = 0 Then
                    Dim rowProd() As DataRow = MasterProdList.Tables(0).Select("SubGrpCode = '" & Convert.ToString(row.Item("SubGrpCode")).Replace("'", "''") & "'")

                    For Each row2 As DataRow In rowProd
                        Dim ProdRow As DataRow = AllSubGrpProducts.NewRow
                        ProdRow.Item("SubProduct") = row2.Item("SubGrp")
                        ProdRow.Item("SubProdCode") = row2.Item("SubGrpCode")
                        ProdRow.Item("Product") = row2.Item("Product")
                        ProdRow.Item("ProdCode") = row2.Item("ProdCode")
                        AllSubGrpProducts.Rows.Add(ProdRow)
                    Next
                End If
            Next
        Catch ex As Exception
            WriteAClog("LoadAllSubGrp - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds cmbSubGrps to the distinct sub group names, sorted. Text and value are both the name,
    ''' and LoadProducts filters on that name.
    ''' </summary>
    Private Sub LoadSubGrpList()
        Try
            'Build the Sub Grp List from the loaded products
            Dim dv As New DataView(AllSubGrpProducts)
            dv.Sort = "SubProduct ASC"
            Dim DT As System.Data.DataTable = dv.ToTable(True, "SubProduct")
            cmbSubGrps.DataSource = DT
            cmbSubGrps.ValueMember = "SubProduct"
            cmbSubGrps.DisplayMember = "SubProduct"
        Catch ex As Exception
            WriteAClog("LoadSubGrpList - " & ex.Message)
        End Try
    End Sub

    Private Sub cmbSubGrps_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSubGrps.SelectedIndexChanged
        LoadProducts()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        AddProduct()
    End Sub

    ''' <summary>
    ''' Copies each product from the selected cells of the available grid into SelectedProducts.
    ''' Several cells in one row, or a product already chosen, add nothing more, because of the name
    ''' check. It then rebinds the selected grid and reloads the available list so the moved
    ''' products disappear there.
    ''' </summary>
    Private Sub AddProduct()
        Try
            For Each cell As Windows.Forms.DataGridViewCell In dgvAvailableProducts.SelectedCells
                If SelectedProducts.Select("Product = '" & Convert.ToString(dgvAvailableProducts.Rows(cell.RowIndex).Cells("Product").Value).Replace("'", "''") & "'").Length = 0 Then
                    Dim row As DataRow = SelectedProducts.NewRow
                    row.Item("Product") = dgvAvailableProducts.Rows(cell.RowIndex).Cells("Product").Value
                    row.Item("ProdCode") = dgvAvailableProducts.Rows(cell.RowIndex).Cells("ProdCode").Value
                    SelectedProducts.Rows.Add(row)
                End If
            Next

            dgvSelectedProducts.DataSource = SelectedProducts
            dgvSelectedProducts.Sort(dgvSelectedProducts.Columns("Product"), System.ComponentModel.ListSortDirection.Ascending)
            dgvSelectedProducts.Columns("ProdCode").Visible = False
            dgvSelectedProducts.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            dgvSelectedProducts.RowHeadersVisible = False

            'Reload the available products
            LoadProducts()
        Catch ex As Exception
            WriteAClog("AddProduct - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the product group XML from the GetAllPG address and walks each group node and its
    ''' child nodes. Every child adds a row to AllSG holding the values the inline comments call
    ''' SubGroupCode and SubGroupDesc. PrsGAr gets a row only when the InStr test passes. Errors are
    ''' logged, and the XML document is dropped at the end.
    ''' </summary>
    Private Sub LoadPrg()
        Try
            'Do a pre - load of the prg structure reqd by the Prod browser
            'No point in doing a standard catalogue browser as most applications now incorporate the prod browser ActiveX
            Dim iMode As Byte = 0
            Dim desc As String = String.Empty
            Dim Errd As String = String.Empty
            Dim apath As String = String.Empty

            'Create objects ready for population from database
            xArrayCOM.newXArrayDB()
            ' AllSG is sized to a single row first, so the Pos counter below, starting at -1,
            ' writes its first entry at row 0 and grows the array one row per child node.
            AllSG = xArrayCOM.newXArrayDB
            AllSG.Clear()
            AllSG.ReDim(0, 0, 0, 3)

            'Create a dataview from products dataset.
            Dim dv As New DataView(ProdCodesDt)

            'Load the product group structure XML
            apath = MainUrl & "GetAllPG"
            ObjXml = New XmlDocument
            GetRemoteXML(apath, ObjXml, Errd, iMode)

            ' Only the second top-level node is read. The error text from GetRemoteXML is shown
            ' only when that node has children.
            If ObjXml.ChildNodes.Item(1).ChildNodes.Count > 0 Then

                If Errd <> "" Then MsgBox(Errd, MsgBoxStyle.Exclamation)

                List = ObjXml.ChildNodes.Item(1).ChildNodes
                Dim inc As Integer = 0
                Dim Pos As Integer = -1
                Dim pgstr As String = ""
                Dim pos1 As Integer = 0
                For inc = 0 To List.Count - 1
                    Sm = List.Item(inc).ChildNodes
                    For pos1 = 0 To Sm.Count - 1
                        pgstr = List.Item(inc).Attributes.Item(0).InnerText
                        If InStr(desc, Field(pgstr, "^", 1)) > 0 Then
                            Dim sz As Integer = PrsGAr.UpperBound(1) + 1
                            PrsGAr.ReDim(0, sz, 0, 4)
                            PrsGAr(sz, 0) = Field(pgstr, "^", 2) 'GroupCode
                            PrsGAr(sz, 1) = Field(pgstr, "^", 1) 'GroupDesc
                            PrsGAr(sz, 2) = Field(Sm.Item(pos1).InnerText, "^", 2) 'SubGroupCode
                            PrsGAr(sz, 3) = Field(Sm.Item(pos1).InnerText, "^", 1) 'SubGroupDesc
                        End If

                        Pos += 1
                        AllSG.ReDim(0, Pos, 0, 3)
                        AllSG(Pos, 0) = Field(Sm.Item(pos1).InnerText, "^", 2)  'SubGroupCode
                        AllSG(Pos, 1) = Field(Sm.Item(pos1).InnerText, "^", 1)  'SubGroupDesc
                    Next

                Next
            End If

            'Clear down XML object
            ObjXml = Nothing
        Catch ex As Exception
            WriteAClog("LoadPrg - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the rows holding the selected cells from the bound grid, then reloads the available
    ''' list so those products return there.
    ''' </summary>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        For Each cell As Windows.Forms.DataGridViewCell In dgvSelectedProducts.SelectedCells
            If cell.RowIndex > -1 Then
                dgvSelectedProducts.Rows.RemoveAt(cell.RowIndex)
            End If
        Next

        LoadProducts()
    End Sub

    ''' <summary>
    ''' Saved is set before the upload; UpdateShortcutDetails sets it back to false if the upload
    ''' throws.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Saved = True

        UpdateShortcutDetails()
    End Sub

    ''' <summary>
    ''' Replaces the stored shortcuts on the server. First come the service call with code 298 and
    ''' the on/off flag call with code 293. Then comes one call with code 299 per grid button, sent
    ''' as its encoded Name plus the customer code and its cell number. The customer list is
    ''' reloaded afterwards. The wait cursor is always reset in Finally.
    ''' </summary>
    Private Sub UpdateShortcutDetails()
        Try
            Me.Cursor = Cursors.WaitCursor

            'Delete the existing shortcuts
            ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, 298)

            'Update Shortcuts Enabled
            ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode & "~" & chkUseCustom.Checked, 293)

            ' count goes up for every cell, filled or not, so it equals row × column count +
            ' column. With ten columns, row 1 column 3 is saved as 13.
            Dim count As Integer = 0

            'Loop through the preview buttons and save each shortcut with its position
            For i = 0 To tlpPreview.RowCount - 1
                For j = 0 To tlpPreview.ColumnCount - 1
                    Dim btn As Button = CType(tlpPreview.GetControlFromPosition(j, i), Button)

                    ' Only four-field names are saved, so the "NewButton" placeholder is skipped.
                    ' So is any shortcut whose typed name contains "~", which adds fields.
                    If btn IsNot Nothing AndAlso btn.Name.Split("~").Length = 4 Then
                        Dim name As String = btn.Name & "~" & SYBEMEXCode & "~" & count
                        ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), name, 299)
                    End If
                    count += 1
                Next
            Next

            'Reload the customer shortcuts list
            GetCustomerShortcutsList()

            MsgBox("Update Complete.  Please restart Autocat for the changes to take effect.", MsgBoxStyle.Information, "Shortcuts Setup")
        Catch ex As Exception
            WriteAClog("UpdateShortcutDetails - " & ex.Message)
            Saved = False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        RestoreDefaultShortcuts()
    End Sub

    ''' <summary>
    ''' After confirmation, rebuilds the grid from the defaults and then the available list, in that
    ''' order, so the list is filtered against the new grid. Nothing is sent to the server until
    ''' Update is pressed.
    ''' </summary>
    Private Sub RestoreDefaultShortcuts()
        Try
            If MsgBox("Are you sure you want to restore default shortcuts.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Shortcuts Setup") = MsgBoxResult.Yes Then
                SetupPreview(True)
                SetupAvailableShorcuts()
                Saved = False
            End If
        Catch ex As Exception
            WriteAClog("RestoreDefaultShortcuts - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' F2 saves, F3 restores defaults and Escape closes through the same unsaved-changes prompt as
    ''' the Quit button.
    ''' </summary>
    Private Sub frmShortcutsSetup_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                btnUpdate.PerformClick()
            Case Keys.F3
                btnDefault.PerformClick()
            Case Keys.Escape
                CloseShortcutsSetup()
        End Select
    End Sub

    ''' <summary>
    ''' PreviewBtn is set only after a right click or a drop, so without one there is no grid button
    ''' to update.
    ''' </summary>
    Private Sub BtnUpdateButton_Click(sender As Object, e As EventArgs) Handles btnUpdateButton.Click
        If PreviewBtn IsNot Nothing Then
            EditButton()
            Saved = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the edit area back onto the grid button being edited. It rebuilds the four-field Name
    ''' from the current products, and copies the text and image from the open "PreviewButton". It
    ''' then cancels the edit, which disposes that copy. The Name is built the same way as in
    ''' AddNewPreviewButton.
    ''' </summary>
    Private Sub EditButton()
        Try
            Dim PreBtn As Button = Me.Controls.Find("PreviewButton", True).FirstOrDefault
            ' No new icon chosen: the existing third "~" field is kept, so the saved shortcut
            ' keeps its old icon.
            If ImageLocation = String.Empty Then
                ImageLocation = PreviewBtn.Name.Split("~")(2)
            End If

            'Setup the button name and add product codes
            PreviewBtn.Name = PreBtn.Text & "~"
            Dim dvProdCodes As New DataView(SelectedProducts)
            For Each drProduct As DataRow In dvProdCodes.ToTable(True, "ProdCode").Rows
                PreviewBtn.Name &= drProduct("ProdCode") & "^"
            Next
            PreviewBtn.Name = PreviewBtn.Name.Remove(PreviewBtn.Name.Length - 1) & "~"
            PreviewBtn.Name &= ImageLocation & "~True"

            PreviewBtn.Text = PreBtn.Text
            PreviewBtn.Image = PreBtn.Image
            PreviewBtn.ImageAlign = ContentAlignment.TopCenter
            PreviewBtn.TextAlign = ContentAlignment.BottomCenter

            'Clear the edit area
            btnCancelEdit.PerformClick()
        Catch ex As Exception
            WriteAClog("EditButton - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The update button is enabled once any product is listed.
    ''' </summary>
    Private Sub dgvSelectedProducts_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvSelectedProducts.RowsAdded
        'If rows are in the dgv turn on update button
        btnUpdateButton.Enabled = True
    End Sub

    ''' <summary>
    ''' The update button is disabled again when the selected grid becomes empty, so a custom
    ''' shortcut is not written back with no products.
    ''' </summary>
    Private Sub dgvSelectedProducts_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvSelectedProducts.RowsRemoved
        If dgvSelectedProducts.Rows.Count = 0 Then
            btnUpdateButton.Enabled = False
        End If
    End Sub
End Class

End Namespace
