' Shows the parts included in an estimate in a C1FlexGrid. From there the user can change
' quantities, delete parts, clear the list, add parts from a search, print a picking slip and post
' the list as an XML message through ADP. Load picks the grid's layout and source from SYBEMEXCode
' and the UsePrineRex/UseQuickCo flags: EPS and ECPL post from the EstParts array, FPST2 and FPST3
' bind FPSIncluded, and other modes bind frmMain's Included table. The Add button, add panel,
' search list and Quit button work as a cycle. The first Add click hides the visible buttons into
' btns and opens the panel, later clicks add the highlighted search line, and Quit restores the
' buttons. MForm must be set through _MainForm before Cancel runs, because Cancel clears a label
' on it.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.Xml
Imports XArrayDBObject

Namespace Dalnoren
''' <summary>
''' Option Compare Text at the top of this file makes every = and &lt;&gt; on strings here
''' case-insensitive. Each SYBEMEXCode test therefore matches "fpst2" as well as "FPST2", and the
''' UCase calls add nothing to those tests. The same applies to the quantity comparison in
''' ValidateEdit.
''' </summary>
Public Class frmEstimate

    ''' <summary>
    ''' Prefix for every E7000 error report; each handler appends its own method name, e.g.
    ''' "frmEstimate/cmdDelete_Click".
    ''' </summary>
    Private ModuleName As String = "frmEstimate/"

    ''' <summary>
    ''' Gate read by RowColChange; the shown code only ever clears it, in the Finally block of
    ''' LoadParts.
    ''' </summary>
    Private LoadingData As Boolean
    ''' <summary>
    ''' Main window whose lblECPCar label Cancel clears; it is set only through _MainForm.
    ''' </summary>
    Private MForm As MainForm

    ''' <summary>
    ''' One tooltip shared by every grid MouseMove through Globals.SetToolTip.
    ''' </summary>
    Dim ToolTip1 As New ToolTip

    ''' <summary>
    ''' Buttons hidden while the add panel is open. Slot 0 stays empty and the hidden buttons sit
    ''' from index 1 up, so cmdQuit can loop 1 To UBound. Example: if Cancel and Delete were
    ''' visible, btns(1) is Cancel, btns(2) is Delete and UBound is 2.
    ''' </summary>
    Dim btns() As ToolStripButton

    ''' <summary>
    ''' Write-only setter for MForm; Cancel uses MForm without a check, so the caller has to set
    ''' this before Cancel can run.
    ''' </summary>
    Friend WriteOnly Property _MainForm() As MainForm
        Set(ByVal value As MainForm)
            MForm = value
        End Set
    End Property

#Region " Opening/Closing form "
    ' * Form Load
    ' *
    ' * Initialise any data/properties on the form
    ' *****************************************************************************************
    Private Sub frmEstimate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '************************************************************************************
        ' set up the flexgrid 
        '************************************************************************************
        Try

            ' Starts at zero; the bound modes overwrite it with their row count below.
            lblPFnd.Text = "Total parts included = 0"

            ' Owner draw is the default so OwnerDrawCell fires for the FPST2/FPST3 colouring; EPS
            ' and ECPL switch back to Normal just below.
            tdbAPartInfo.DrawMode = DrawModeEnum.OwnerDraw

            tdbAPartInfo.Styles.Normal.Border.Color = Color.Gray
            tdbAPartInfo.Rows.DefaultSize = 17

            tdbAPartInfo.FocusRect = FocusRectEnum.None
            tdbAPartInfo.SelectionMode = SelectionModeEnum.Row

            tdbAPartInfo.Styles.EmptyArea.BackColor = System.Drawing.SystemColors.Control

            ' EPS and ECPL set up thirteen fixed captions without binding a source here; Post and
            ' Cancel for these modes work from EstParts.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                tdbAPartInfo.DrawMode = Global.C1.Win.C1FlexGrid.DrawModeEnum.Normal
                cmdDelete.Visible = True
                cmdECPPost.Visible = True
                cmdCancel.Visible = True
                ' DisInc blocks posting from the start; the PrineRex and QuickCo blocks further
                ' down enable the button again.
                If DisInc Then cmdECPPost.Enabled = False
                Me.Width = 1000
                tdbAPartInfo.Width = 982
                tdbAPartInfo.Cols.Count = 13
                tdbAPartInfo.Cols(0).Caption = "Part Nr"
                tdbAPartInfo.Cols(1).Caption = "Qty"
                tdbAPartInfo.Cols(2).Caption = "Brand"
                tdbAPartInfo.Cols(3).Caption = "Description"
                tdbAPartInfo.Cols(4).Caption = "B/Stock"
                tdbAPartInfo.Cols(5).Caption = "W/Stock"
                tdbAPartInfo.Cols(6).Caption = "L/Stock"
                tdbAPartInfo.Cols(7).Caption = "W/PO"
                ' Column 9 is captioned before column 8; the order has no effect because each
                ' caption is set by index.
                tdbAPartInfo.Cols(9).Caption = "Net 1"
                tdbAPartInfo.Cols(8).Caption = "RRP(ex VAT)"
                tdbAPartInfo.Cols(10).Caption = "Terms"
                tdbAPartInfo.Cols(11).Caption = "Sur RRP"
                tdbAPartInfo.Cols(12).Caption = "Sur Trade"
                tdbAPartInfo.Cols(0).Width = 100
                tdbAPartInfo.Cols(1).Width = 40
                tdbAPartInfo.Cols(2).Width = 100
                tdbAPartInfo.Cols(3).Width = 160
                tdbAPartInfo.Cols(4).Width = 60
                tdbAPartInfo.Cols(5).Width = 60
                tdbAPartInfo.Cols(6).Width = 60
                tdbAPartInfo.Cols(7).Width = 60
                tdbAPartInfo.Cols(9).Width = 60
                tdbAPartInfo.Cols(8).Width = 75
                tdbAPartInfo.Cols(10).Width = 60
                tdbAPartInfo.Cols(11).Width = 60
                tdbAPartInfo.Cols(12).Width = 60
                tdbAPartInfo.Cols(0).Visible = True
                tdbAPartInfo.Cols(1).Visible = True
                tdbAPartInfo.Cols(2).Visible = True
                tdbAPartInfo.Cols(3).Visible = True
                tdbAPartInfo.Cols(4).Visible = True
                tdbAPartInfo.Cols(5).Visible = True
                tdbAPartInfo.Cols(6).Visible = True
                tdbAPartInfo.Cols(7).Visible = True
                tdbAPartInfo.Cols(8).Visible = True
                tdbAPartInfo.Cols(9).Visible = True
                tdbAPartInfo.Cols(10).Visible = True
                tdbAPartInfo.Cols(11).Visible = True
                tdbAPartInfo.Cols(12).Visible = True

                ' Every column gets top-left text, and indexes 0-4, Part Nr to B/Stock, cannot be
                ' resized.
                Dim i As Integer
                For i = 0 To tdbAPartInfo.Cols.Count - 1
                    tdbAPartInfo.Cols(i).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(i).TextAlignFixed = TextAlignEnum.LeftTop
                    If i < 5 Then
                        tdbAPartInfo.Cols(i).AllowResizing = False
                    End If
                Next i

            ElseIf SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                ' OwnerDrawCell looks these two styles up by name, so they must be added before
                ' the grid paints bound rows; both keep the gray border used by the Normal style.
                Dim cs1 As CellStyle
                cs1 = tdbAPartInfo.Styles.Add("Highlighted")
                cs1.ForeColor = Color.Black
                cs1.BackColor = Color.Yellow
                cs1.Border.Color = Color.Gray
                Dim cs3 As CellStyle
                cs3 = tdbAPartInfo.Styles.Add("NotHighlighted")
                cs3.ForeColor = Color.Black
                cs3.BackColor = Color.White
                cs3.Border.Color = Color.Gray

                ' Binding creates the columns from FPSIncluded. Status and OtherInfo are then
                ' hidden by name, so the table must have columns with those names, or the lookup
                ' throws and Load stops in its handler.
                tdbAPartInfo.DataSource = FPSIncluded
                lblPFnd.Text = "Total parts included = " & FPSIncluded.Rows.Count
                ' Hidden here and shown again a few lines down; the later setting is the one that
                ' holds.
                tdbAPartInfo.Cols(0).Visible = False
                tdbAPartInfo.Cols("Status").Visible = False
                tdbAPartInfo.Cols("OtherInfo").Visible = False
                cmdDelete.Visible = True
                cmdECPPost.Visible = True
                Me.cmdCancel.Visible = True
                If DisInc Then cmdECPPost.Enabled = False
                Me.Width = 1000
                tdbAPartInfo.Width = 982
                ' Forces thirteen columns after binding; columns 10-12 get empty captions and are
                ' hidden, leaving ten visible.
                tdbAPartInfo.Cols.Count = 13
                tdbAPartInfo.Cols(0).Caption = "Part Nr"
                tdbAPartInfo.Cols(1).Caption = "Brand"
                tdbAPartInfo.Cols(2).Caption = "Qty"
                tdbAPartInfo.Cols(3).Caption = "Description"
                tdbAPartInfo.Cols(4).Caption = "Nett"
                tdbAPartInfo.Cols(5).Caption = "GM%"
                tdbAPartInfo.Cols(6).Caption = "Surcharge"
                tdbAPartInfo.Cols(7).Caption = "Branch Stock"
                tdbAPartInfo.Cols(8).Caption = "Buddy Stock"
                tdbAPartInfo.Cols(9).Caption = "Sheffield Stock"
                tdbAPartInfo.Cols(10).Caption = String.Empty
                tdbAPartInfo.Cols(11).Caption = String.Empty
                tdbAPartInfo.Cols(12).Caption = String.Empty
                tdbAPartInfo.Cols(0).Width = 100
                tdbAPartInfo.Cols(1).Width = 120
                tdbAPartInfo.Cols(2).Width = 40
                tdbAPartInfo.Cols(3).Width = 230
                tdbAPartInfo.Cols(4).Width = 60
                tdbAPartInfo.Cols(5).Width = 50
                tdbAPartInfo.Cols(6).Width = 90
                tdbAPartInfo.Cols(7).Width = 90
                tdbAPartInfo.Cols(8).Width = 90
                tdbAPartInfo.Cols(9).Width = 99


                tdbAPartInfo.Cols(0).Visible = True
                tdbAPartInfo.Cols(1).Visible = True
                tdbAPartInfo.Cols(2).Visible = True
                tdbAPartInfo.Cols(3).Visible = True
                tdbAPartInfo.Cols(4).Visible = True
                tdbAPartInfo.Cols(5).Visible = True
                tdbAPartInfo.Cols(6).Visible = True
                tdbAPartInfo.Cols(7).Visible = True
                tdbAPartInfo.Cols(8).Visible = True
                tdbAPartInfo.Cols(9).Visible = True
                tdbAPartInfo.Cols(10).Visible = False
                tdbAPartInfo.Cols(11).Visible = False
                tdbAPartInfo.Cols(12).Visible = False

                Dim i As Integer
                For i = 0 To tdbAPartInfo.Cols.Count - 1
                    tdbAPartInfo.Cols(i).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(i).TextAlignFixed = TextAlignEnum.LeftTop
                    ' Indexes 0-6, Part Nr through Surcharge, are fixed width; the stock columns
                    ' 7-9 can still be resized.
                    If i < 7 Then
                        tdbAPartInfo.Cols(i).AllowResizing = False
                    End If
                Next i

                ' The numeric and stock columns, 4-9, are centred, overriding the left alignment
                ' set in the loop above.
                tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(4).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(5).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(6).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(6).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(7).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(7).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(8).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(8).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(9).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(9).TextAlignFixed = TextAlignEnum.CenterTop


            Else
                ' Narrower layout, because the loop below hides every column above index 4 and
                ' leaves only five visible.
                Me.Width = 641
                If UCase(SYBEMEXCode) = "FPST2" Or UCase(SYBEMEXCode) = "FPST3" Then
                    tdbAPartInfo.DataSource = FPSIncluded
                    lblPFnd.Text = "Total parts included = " & FPSIncluded.Rows.Count
                Else
                    ' The default source is frmMain's shared Included table, the same table that
                    ' cmdAdd, cmdDelete, cmdPrint and the PrineRex/QuickCo post act on.
                    tdbAPartInfo.DataSource = frmMain.ACDATASET.Tables("Included")
                    lblPFnd.Text = "Total parts included = " & frmMain.ACDATASET.Tables("Included").Rows.Count
                End If
                Dim k As Integer
                ' Example: with eight bound columns, indexes 5-7 are hidden and 0-4 stay shown,
                ' none of them resizable.
                For k = 0 To tdbAPartInfo.Cols.Count - 1
                    If k > 4 Then tdbAPartInfo.Cols(k).Visible = False
                    tdbAPartInfo.Cols(k).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(k).TextAlignFixed = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(k).AllowResizing = False
                Next
            End If

            ' Every column starts read-only. The only routes into an editor in this form are the
            ' EPS StartEditing calls and the PrineRex/QuickCo MouseDown.
            Dim j As Integer
            For j = 0 To tdbAPartInfo.Cols.Count - 1
                tdbAPartInfo.Cols(j).AllowEditing = False
            Next

            tdbAPartInfo.Focus()

            ' EPS opens the editor on column 1, captioned Qty, so the user can type a quantity at
            ' once; Enter and RowColChange repeat this later.
            If SYBEMEXCode = "EPS" Then
                tdbAPartInfo.Col = 1
                tdbAPartInfo.StartEditing()
                tdbAPartInfo.Select()
            End If

            Globals.CentreMe(Me)

            ' The columns were already locked by the loop above, and Unipartise then runs on the
            ' finished form.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                Dim m As Integer
                For m = 0 To tdbAPartInfo.Cols.Count - 1
                    tdbAPartInfo.Cols(m).AllowEditing = False
                Next
                Unipartise(Me)
            End If
            ' PrineRex enables posting even where DisInc disabled it, and shows Add and Print.
            ' Column 4 is renamed Bin Location, the same label cmdPrint gives the last column it
            ' prints.
            If UsePrineRex = True Then
                cmdECPPost.Enabled = True
                cmdAdd.Visible = True
                cmdECPPost.Visible = True
                cmdDelete.Visible = True
                cmdPrint.Visible = True
                tdbAPartInfo.Cols(1).Width = 200
                tdbAPartInfo.Cols(4).Caption = "Bin Location"
            End If
            ' QuickCo shows the same buttons but hides column 4 instead of renaming it.
            If UseQuickCo = True Then
                cmdECPPost.Enabled = True
                cmdAdd.Visible = True
                cmdECPPost.Visible = True
                cmdDelete.Visible = True
                cmdPrint.Visible = True
                tdbAPartInfo.Cols(4).Visible = False
            End If
            'Extra columns are not to be displayed - MIDS-5001
            tdbAPartInfo.Cols(5).Visible = False

        Catch ex As Exception
            ' An error in any step is reported and swallowed, so the form still opens with
            ' whatever setup finished before the failure.
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region


    ' * Form key down
    ' *
    ' * Capture escape key to shut down form, also F2-F6 to run buttons
    ' *****************************************************************************************
    Private Sub frmEstimate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape always goes through cmdQuit: the first press closes the add panel if it is open,
        ' and only a press with the panel closed disposes the form.
        Try

            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.cmdQuit.PerformClick()

                Case Keys.F2
                    ' Each function key fires its button only when that button is both enabled and
                    ' visible. Keys therefore do nothing for buttons hidden by the mode or by the
                    ' open add panel, and SuppressKeyPress is set only when the click ran.
                    If cmdCancel.Enabled = True And cmdCancel.Visible = True Then
                        Me.cmdCancel.PerformClick()
                        e.SuppressKeyPress = True
                    End If

                Case Keys.F3
                    If cmdDelete.Enabled = True And cmdDelete.Visible = True Then
                        Me.cmdDelete.PerformClick()
                        e.SuppressKeyPress = True
                    End If

                Case Keys.F4
                    If cmdECPPost.Enabled = True And cmdECPPost.Visible = True Then
                        Me.cmdECPPost.PerformClick()
                        e.SuppressKeyPress = True
                    End If

                Case Keys.F5
                    If cmdAdd.Enabled = True And cmdAdd.Visible = True Then
                        Me.cmdAdd.PerformClick()
                        e.SuppressKeyPress = True
                    End If

                Case Keys.F6
                    If cmdPrint.Enabled = True And cmdPrint.Visible = True Then
                        Me.cmdPrint.PerformClick()
                        e.SuppressKeyPress = True
                    End If


            End Select

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#Region " Toolstrip event handling "

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        ' * Quit
        ' * Close the window
        ' **************************************************************************************
        Dim i As Integer
        Try
            ' With the add panel open, Quit closes the panel instead of the form. It restores the
            ' buttons cmdAdd hid and shows the row count again.
            If Me.fraAdd.Visible Then
                Me.fraAdd.Visible = False
                ' UBound 0 means cmdAdd found no visible button to hide. btns is filled only in
                ' cmdAdd's else branch, which is also the only place that shows fraAdd.
                If UBound(btns) > 0 Then
                    For i = 1 To UBound(btns)
                        btns(i).Visible = True
                    Next
                End If
                LoadParts()
            Else
                ' Disposing closes the form, and FormClosed also disposes it.
                Me.Dispose()
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' * Cancel button click
        ' *
        ' * Events to process when the cancel button is clicked, clearing all the included parts
        ' ***************************************************************************************
        Try

            ' Returns without a prompt when EstParts has no rows in its first dimension, that is
            ' an upper bound of -1.
            If EstParts.UpperBound(1) < 0 Then Exit Sub

            ' DefaultButton2 makes No the default, so pressing Enter on the prompt keeps the
            ' parts.
            If MsgBox("Are you sure you want to clear all included parts?   ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Clear Parts") = vbNo Then
                Exit Sub
            End If

            ' ReDim(0, -1, 0, 13) leaves rows 0 to -1, meaning no rows, and columns 0-13. The
            ' empty row range is what the check at the top tests, and column 13 is where
            ' cmdECPPost reads the header text.
            EstParts.Clear()
            EstParts.ReDim(0, -1, 0, 13)
            ' Cutting Rows.Count back to the fixed count drops every data row and keeps the
            ' header.
            tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
            ' Cancel, Delete and Post stay disabled until something enables them again; adding a
            ' part through cmdAdd enables Delete and Post.
            Me.cmdCancel.Enabled = False
            Me.cmdDelete.Enabled = False
            Me.cmdECPPost.Enabled = False
            MForm.lblECPCar.Text = ""
            lblPFnd.Text = "Total parts included = 0"
        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' * Delete the highlighted part
        ' *
        ' * Events to process after the user has selected a part to delete
        ' **************************************************************************************

        Try

            Dim PartNr As String
            ' FPST2/FPST3 delete from the grid directly, reading the part number from the grid row
            ' by the "Part Nr" column name.
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                If FPSIncluded.Rows.Count <= 0 Then
                    Exit Sub
                Else
                    Dim i As Integer = tdbAPartInfo.Row

                    PartNr = tdbAPartInfo.Rows(i).Item("Part Nr")
                    If MsgBox("Are you sure you want to delete " & PartNr & "?   ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Delete Part") = vbNo Then
                        Exit Sub
                    Else
                        ' Removes the grid row at the current position, then moves the selection
                        ' with SetRow. When FPSIncluded is left empty, the customer account shown
                        ' on frmMain is cleared.
                        tdbAPartInfo.Rows.Remove(i)
                        Globals.SetRow(tdbAPartInfo, 0, False, False)
                        lblPFnd.Text = "Total parts included = " & EstParts.UpperBound(1) + 1
                        If FPSIncluded.Rows.Count <= 0 Then
                            frmMain.lblCustAccount.Text = ""
                        End If
                    End If
                End If
            Else


                ' Grid row 0 is the header, so the table row is the grid row minus 1; e.g. grid
                ' row 3 deletes Included row 2. Nothing happens when the header row is current.
                If tdbAPartInfo.Row > 0 Then
                    If frmMain.ACDATASET.Tables("Included").Rows.Count >= 0 Then
                        PartNr = frmMain.ACDATASET.Tables("Included").Rows(tdbAPartInfo.Row - 1).Item("Part Number")

                        If MsgBox("Are you sure you want to delete " & PartNr & "?   ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Delete Part") = vbNo Then
                            Exit Sub
                        Else
                            ' DataRow.Delete drops a row added since the last AcceptChanges at
                            ' once; other rows stay in Rows, marked Deleted, until changes are
                            ' accepted.
                            frmMain.ACDATASET.Tables("Included").Rows(tdbAPartInfo.Row - 1).Delete()
                            lblPFnd.Text = "Total parts included = " & frmMain.ACDATASET.Tables("Included").Rows.Count
                        End If
                    Else
                        Exit Sub
                    End If

                End If
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdECPPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdECPPost.Click
        ' * Post button click
        ' *
        ' * Events to initiate posting any parts to the DMS
        ' **************************************************************************************
        Try
            Dim DMSMsg As String = String.Empty
            Dim DMSInfo As String = String.Empty
            Dim CustomerInfo As String = String.Empty
            Dim PurchaseOrder As String = String.Empty

            Dim aForm As New frmEmail

            ' PrineRex and QuickCo hand the post to frmEmail and build none of the XML below. They
            ' clear the Included table once the dialog closes, whatever its result.
            If Globals.UsePrineRex = True Then
                aForm.xType = "ARC"
                aForm.ShowDialog()
                frmMain.ACDATASET.Tables("Included").Rows.Clear()
                Exit Sub
            ElseIf Globals.UseQuickCo = True Then
                aForm.xType = "Quick"
                aForm.ShowDialog()
                frmMain.ACDATASET.Tables("Included").Rows.Clear()
                Exit Sub
            End If

            ' Disabled so a second click cannot start another post; the Finally block enables it
            ' again on every exit, including Nothing to Post.
            Me.cmdECPPost.Enabled = False

            ' A grid with no rows or only header rows has nothing to send.
            If tdbAPartInfo.Rows.Count = 0 Or tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed Then
                MsgBox("Nothing to Post       ", MsgBoxStyle.Information, "Post")
                Exit Sub
            End If

            ' EstParts(0, 13) holds one delimited header string for the whole estimate. Comma
            ' pieces 1-6 give registration, make, model, customer, engine and year. The "~" pieces
            ' 2, 3 and 4 give the account, the purchase order and a DMS code, and the text after
            ' "¬" goes in TEXT.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                DMSInfo = field(CStr(EstParts(0, 13)), "~", 4)
                If Trim(DMSInfo) <> String.Empty Then
                    ' Codes 2 and 4 become D and P; any other value passes through unchanged, and
                    ' a blank stays blank.
                    If DMSInfo = "2" Then DMSInfo = "D"
                    If DMSInfo = "4" Then DMSInfo = "P"
                End If
                CustomerInfo = Trim(field(CStr(EstParts(0, 13)), ",", 4))
                PurchaseOrder = Trim(field(CStr(EstParts(0, 13)), "~", 3))
                ' The registration is the first comma piece cut at "-", trimmed and stripped of
                ' spaces, so "AB12 CDE-X" gives "AB12CDE". ENGINE carries engine~code~customer and
                ' YEAR carries year~order, so five values travel in two tags. The system id and
                ' password come from ECPSysID and ECPpwd.
                DMSMsg = "<POST><SYSID>" & ECPSysID & "</SYSID><PWD>" & ECPpwd & "</PWD><PCID>" & PCname & "</PCID><REG>" & _
                Replace(Trim(field(field(CStr(EstParts(0, 13)), ",", 1), "-", 1)), " ", String.Empty) & _
                "</REG><MAKE>" & Trim(field(CStr(EstParts(0, 13)), ",", 2)) & _
                "</MAKE><MODEL>" & Trim(field(CStr(EstParts(0, 13)), ",", 3)) & _
                "</MODEL><ENGINE>" & Trim(field(CStr(EstParts(0, 13)), ",", 5)) & "~" & _
                DMSInfo & "~" & CustomerInfo & "</ENGINE><YEAR>" & Trim(field(field(CStr(EstParts(0, 13)), ",", 6), "~", 1)) & _
                "~" & PurchaseOrder & "</YEAR><TEXT>" & Trim(field(CStr(EstParts(0, 13)), "¬", 2)) & "</TEXT><ACC>" & field(Trim(field(CStr(EstParts(0, 13)), "~", 2)), "¬", 1) & "</ACC>"

                ' Adds one PART element per EstParts row, joining part number and quantity from
                ' columns 0 and 1 with "|", e.g. <PART>ABC123|2</PART>.
                For i As Integer = 0 To EstParts.UpperBound(1)
                    DMSMsg = DMSMsg & "<PART>" & EstParts(i, 0) & "|" & EstParts(i, 1) & "</PART>"
                Next
            Else
                ' FPST modes read the same header layout from column 11 of FPSIncluded's first row
                ' and use the FPSunameV8/FPSpwdV8 credentials. DMSInfo, CustomerInfo and
                ' PurchaseOrder keep their empty starting values here, so ENGINE ends with "~~"
                ' and YEAR with "~".
                DMSMsg = "<POST><SYSID>" & FPSunameV8 & "</SYSID><PWD>" & FPSpwdV8 & "</PWD><PCID>" & PCname & "</PCID><REG>" & _
                Replace(Trim(field(field(CStr(FPSIncluded.Rows(0).Item(11)), ",", 1), "-", 1)), " ", String.Empty) & _
                "</REG><MAKE>" & Trim(field(CStr(FPSIncluded.Rows(0).Item(11)), ",", 2)) & _
                "</MAKE><MODEL>" & Trim(field(CStr(FPSIncluded.Rows(0).Item(11)), ",", 3)) & _
                "</MODEL><ENGINE>" & Trim(field(CStr(FPSIncluded.Rows(0).Item(11)), ",", 5)) & "~" & _
                DMSInfo & "~" & CustomerInfo & "</ENGINE><YEAR>" & Trim(field(field(CStr(FPSIncluded.Rows(0).Item(11)), ",", 6), "~", 1)) & _
                "~" & PurchaseOrder & "</YEAR><TEXT>" & Trim(field(CStr(FPSIncluded.Rows(0).Item(11)), "¬", 2)) & "</TEXT><ACC>" & field(Trim(field(CStr(FPSIncluded.Rows(0).Item(11)), "~", 2)), "¬", 1) & "</ACC>"


                ' Part number and quantity come from FPSIncluded columns 0 and 2, which Load
                ' captions Part Nr and Qty for FPST2/FPST3.
                For i As Integer = 0 To FPSIncluded.Rows.Count - 1
                    DMSMsg = DMSMsg & "<PART>" & FPSIncluded.Rows(i).Item(0) & "|" & FPSIncluded.Rows(i).Item(2) & "</PART>"
                Next
            End If
            DMSMsg = DMSMsg & "</POST>"

            ' Start and finish of the post are logged only in EPS mode.
            If SYBEMEXCode = "EPS" Then Call WriteECPlog("ADP PartsPost Start")

            ' An rc of 0 is treated as success below; the reply text itself is read from ADPResp.
            rc = ADP(DMSMsg, 2)

            If SYBEMEXCode = "EPS" Then Call WriteECPlog("ADP PartsPost Finished")

            ' LoadXml runs before rc is checked. A reply that is not well-formed XML throws an
            ' XmlException into the handler, and neither result message appears.
            KObjXml = New XmlDocument
            KObjXml.LoadXml(ADPResp)

            If rc <> 0 Then
                MsgBox("Problem posting data       ", MsgBoxStyle.Information, "Post Parts")
            Else
                MsgBox("Parts Post Complete         ", MsgBoxStyle.Information, "Parts Post")
                ' On success the lists are emptied and cmdQuit is clicked; the add panel is not
                ' open on this path, so that click disposes the form.
                FPSIncluded.Rows.Clear()
                tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
                tdbAPartInfo.Refresh()
                lblPFnd.Text = "Total Parts Included = 0"
                frmMain.lblCustAccount.Text = String.Empty
                Me.cmdQuit.PerformClick()
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            Me.cmdECPPost.Enabled = True
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' * Add button click
        ' *
        ' * Events to process to add parts to the included list
        ' ***************************************************************************************

        Dim AddPart As String
        Dim newrow As DataRow
        Try

            ' The same button does two jobs. With the panel hidden it opens the panel; with the
            ' panel shown it adds the highlighted search line.
            If Me.fraAdd.Visible Then ' we are adding the parts

                ' quick check to see if anything is highlighted in the listbox
                If List1.SelectedIndex = -1 Then
                    MsgBox("Please select a valid product line    ", MsgBoxStyle.Information, "Select Product")
                    Exit Sub
                End If

                ' cmdSearch built this entry with Chr(160) between padded fields, and the
                ' positions read below follow its layout for each mode. In PrineRex mode, position
                ' 2 is search column 3, position 3 is column 4 and position 5 is column 7.
                ' Position 6 holds column 2 padded to eight characters, then column 6. In QuickCo
                ' mode, position 2 is column 5 and position 3 is column 2.
                AddPart = CStr(List1.Items(List1.SelectedIndex))

                ' set up the new row
                newrow = frmMain.ACDATASET.Tables("Included").NewRow()

                ' Position 1 is the part number in both layouts, and Qty starts at 1. Each click
                ' adds a new row, so choosing the same line twice gives two rows.
                newrow.Item("Part Number") = Trim(field(AddPart, Chr(160), 1))
                newrow.Item("Qty") = "1"
                If Globals.UsePrineRex = True Then
                    newrow.Item("Product Line") = Trim(field(AddPart, Chr(160), 2))
                    newrow.Item("Unit Price") = Trim(field(AddPart, Chr(160), 3))
                    newrow.Item("Ext Price") = Trim(field(AddPart, Chr(160), 5))
                    ' Splits position 6 on seven spaces and takes piece 2, the text after that
                    ' run. Column 2 is padded to eight characters, so a one-character value such
                    ' as "A" is followed by exactly seven spaces, and column 6 comes next.
                    newrow.Item("Branch") = Trim(field(field(AddPart, Chr(160), 6), Space(7), 2))
                Else
                    ' QuickCo fills only Part Number, Qty, Product Line and Unit Price; Ext Price
                    ' and Branch stay unset.
                    newrow.Item("Product Line") = Capitalise(Trim(field(AddPart, Chr(160), 3)))
                    newrow.Item("Unit Price") = Trim(field(AddPart, Chr(160), 2))
                End If

                ' and add the row to the dataset table
                frmMain.ACDATASET.Tables("Included").Rows.Add(newrow)

                ' Adding a row enables the buttons Cancel may have disabled; they become visible
                ' again when Quit restores btns.
                cmdDelete.Enabled = True
                cmdECPPost.Enabled = True
            Else
                ' Resets btns to just the unused slot 0, then appends each visible button from
                ' index 1 up and hides it, so Quit restores exactly the buttons that were shown.
                ' Cancel, Delete, Post and Print are checked in that order; Add and Quit stay
                ' visible to drive the panel.
                ReDim btns(0 To 0)
                If cmdCancel.Visible Then
                    ReDim Preserve btns(0 To UBound(btns) + 1)
                    btns(UBound(btns)) = cmdCancel
                    cmdCancel.Visible = False
                End If
                If cmdDelete.Visible Then
                    ReDim Preserve btns(0 To UBound(btns) + 1)
                    btns(UBound(btns)) = cmdDelete
                    cmdDelete.Visible = False
                End If
                If cmdECPPost.Visible Then
                    ReDim Preserve btns(0 To UBound(btns) + 1)
                    btns(UBound(btns)) = cmdECPPost
                    cmdECPPost.Visible = False
                End If
                If cmdPrint.Visible Then
                    ReDim Preserve btns(0 To UBound(btns) + 1)
                    btns(UBound(btns)) = cmdPrint
                    cmdPrint.Visible = False
                End If
                ' Places the panel at the top left over the grid, brings it to the front and puts
                ' focus in the part-number box.
                fraAdd.Left = 2
                fraAdd.Top = -1
                fraAdd.Visible = True
                fraAdd.BringToFront()
                txtAddPrt.Focus()
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    '*****************************************************************************************
    ' * print button click
    ' *
    ' * events to print the included list
    ' ***************************************************************************************
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        Dim pText As String
        Dim p As Printer
        Try

            pText = String.Empty
            ' The slip uses Courier New, a fixed-width font, so padding each field to a set number
            ' of characters keeps the columns in line.
            p = New Printer

            ' Make sure the font properties are set correctly
            p.Font = "Courier New"
            p.FontSize = 8
            p.FontBold = True

            p.Print("Northfield Motors - Parts Picking Slip", False, 0.0F, 0.0F)
            p.Print(String.Empty, False, 0.0F, 0.0F)
            p.Print("Date - " & Globals.Format(Now, "dddd MMMM yyyy", False), False, 0.0F, 0.0F)
            p.Print(String.Empty, False, 0.0F, 0.0F)
            p.Font = "Courier New"
            p.FontSize = 8
            p.Print("Part Number              Product Line                 Qty      Unit Price         Bin Location", False, 0.0F, 0.0F)
            p.Print(String.Empty, False, 0.0F, 0.0F)

            p.FontBold = False
            For Each dr As DataRow In frmMain.ACDATASET.Tables("Included").Rows
                ' The Included columns are read by position 0-4, so the table's column order must
                ' match the heading. The first four are padded with spaces and cut to 25, 30, 10
                ' and 20 characters: "AB1" becomes "AB1" plus 22 spaces, and a 40-character
                ' product line is cut to 30. The fifth column is printed as it stands.
                pText = Strings.Left(dr(0) & Space(25), 25) & Strings.Left(dr(1) & Space(30), 30) & Strings.Left(dr(2) & Space(10), 10) & Strings.Left(dr(3) & Space(20), 20) & dr(4)
                p.Print(pText, False, 0.0F, 0.0F)
            Next

            p.EndDoc()

            MsgBox("Print Complete    ", MsgBoxStyle.Information, "Print")
            Exit Sub

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub


    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            ' The list is cleared first, so each search replaces the earlier results, even when
            ' the entry turns out to be blank.
            List1.Items.Clear()

            If Trim(txtAddPrt.Text) = String.Empty Then
                MsgBox("Please enter a valid Part Number to search     ", MsgBoxStyle.Information, "Enter Part")
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim prow As Integer = -1
            Dim line As String = String.Empty

            If Trim(txtAddPrt.Text) <> "" Then
                ' Find returns the first row at or after the start row whose column 0 equals the
                ' upper-cased entry, or a negative number when none is left. Restarting at prow +
                ' 1 collects every exact match in turn.
                prow = PrinerexAr.Find(0, 0, UCase(txtAddPrt.Text), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                While prow >= 0
                    If UsePrineRex Then
                        ' Each field is padded and cut to a fixed width with Chr(160) between
                        ' fields, giving the positions cmdAdd reads. For example, part "AB123"
                        ' becomes "AB123", Chr(160) and six spaces, 12 characters in all. Column 1
                        ' gets its Chr(160) after the padding, and column 2 gets none, so column 6
                        ' shares its position.
                        line = Strings.Left(PrinerexAr(prow, 0) & Chr(160) & Space(12), 12) & Strings.Left(PrinerexAr(prow, 3) & Chr(160) & Space(18), 18) & Strings.Left(Globals.Format(PrinerexAr(prow, 4), "0.00", False) & Chr(160) & Space(8), 8) & Strings.Left(Globals.Format(PrinerexAr(prow, 1), "0.00", False) & Space(8), 8) & Chr(160) & Strings.Left(PrinerexAr(prow, 7) & Space(8), 8) & Chr(160) & Strings.Left(PrinerexAr(prow, 2) & Space(8), 8) & PrinerexAr(prow, 6)
                    ElseIf UseQuickCo Then
                        Dim pnr As String
                        Dim pr As String
                        pnr = Strings.Left(PrinerexAr(prow, 0) & Chr(160) & Space(12), 12)
                        ' QuickCo lines have three fields: the part number, column 5 as a
                        ' two-decimal price, and column 2 capitalised and padded to 20.
                        pr = Strings.Left(Globals.Format(PrinerexAr(prow, 5), "0.00", False) & Chr(160) & Space(8), 8)
                        line = pnr & pr & Strings.Left(Capitalise(PrinerexAr(prow, 2)) & Space(20), 20)
                    End If
                    List1.Items.Add(line)
                    prow = PrinerexAr.Find(prow + 1, 0, UCase(txtAddPrt.Text), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                End While
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' Restores the normal cursor on every exit, errors included.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " Tdb events for the included parts "

    Private Sub tdbAPartInfo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tdbAPartInfo.Enter
        ' * Included parts have gained the focus
        ' *
        ' * for EPS set the focus to the quantity column editor
        ' **************************************************************************************
        Try
            ' Each time the grid gains focus in EPS mode the Qty editor opens again, so typing
            ' goes straight into a quantity.
            If SYBEMEXCode = "EPS" Then
                tdbAPartInfo.Col = 1
                tdbAPartInfo.StartEditing()
                tdbAPartInfo.Editor.Select()
            End If


        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles tdbAPartInfo.RowColChange
        ' *  Row has changed
        ' *
        ' *  If we have changed lines for EPS, then set the focus to the quantity column editor
        ' ****************************************************************************************

        Try
            If LoadingData Then Exit Sub
            If SYBEMEXCode = "EPS" Then
                ' Acts only when there are data rows; with just the header there is no quantity to
                ' edit.
                If tdbAPartInfo.Rows.Count > tdbAPartInfo.Rows.Fixed Then
                    If tdbAPartInfo.Row >= 0 Then
                        tdbAPartInfo.Col = 1
                        tdbAPartInfo.StartEditing()
                        tdbAPartInfo.Editor.Select()
                    End If
                End If
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles tdbAPartInfo.SetupEditor
        Try
            If UCase(SYBEMEXCode) = "FPST2" Or UCase(SYBEMEXCode) = "FPST3" Then
                ' Maps the grid row to an EstParts row by subtracting the header rows: with one
                ' fixed row, grid row 1 is EstParts row 0. A "Y" in column 10 paints the editor
                ' yellow, the same colour as the Highlighted style OwnerDrawCell uses.
                Select Case UCase(EstParts(e.Row - tdbAPartInfo.Rows.Fixed, 10))
                    Case "Y"
                        tdbAPartInfo.Editor.BackColor = Color.Yellow
                        tdbAPartInfo.Editor.ForeColor = Color.Black
                    Case Else
                        tdbAPartInfo.Editor.BackColor = tdbAPartInfo.Styles.Highlight.BackColor
                        tdbAPartInfo.Editor.ForeColor = tdbAPartInfo.Styles.Highlight.ForeColor
                End Select
            Else
                ' Outside FPST2/FPST3 the editor takes the grid's selection colours so it matches
                ' the selected row.
                tdbAPartInfo.Editor.BackColor = tdbAPartInfo.Styles.Highlight.BackColor
                tdbAPartInfo.Editor.ForeColor = tdbAPartInfo.Styles.Highlight.ForeColor
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_ValidateEdit(ByVal sender As Object, ByVal e As ValidateEditEventArgs) Handles tdbAPartInfo.ValidateEdit
        Try
            Dim newtext As String
            Dim current As String
            newtext = tdbAPartInfo.Editor.Text
            current = tdbAPartInfo.Item(e.Row, e.Col)

            ' Acts only when the text changed; an unchanged value is left as it is.
            If newtext <> current Then
                ' A non-numeric entry is refused: the editor is reset to the cell's current value
                ' and closed, so the cell keeps its old quantity.
                If Not IsNumeric(newtext) Then
                    MsgBox("Invalid Entry", MsgBoxStyle.Information, "Qty")
                    e.Cancel = True
                    tdbAPartInfo.Editor.Text = tdbAPartInfo.Item(e.Row, e.Col)
                    tdbAPartInfo.FinishEditing()
                Else
                    ' The comparison is numeric, so "0", "00" and "0.0" all become "1"; other
                    ' numbers, negatives included, are stored as typed.
                    If newtext = 0 Then newtext = 1
                    If UsePrineRex Then
                        ' Each mode keeps the quantity in a different store. PrineRex or QuickCo
                        ' use the Included table's Qty column. FPST2/3 use EstParts column 2,
                        ' where Load puts the Qty caption; every other mode uses EstParts column
                        ' 1, its Qty column.
                        frmMain.ACDATASET.Tables("Included").Rows(Globals.GetRow(tdbAPartInfo)).Item("Qty") = newtext
                    ElseIf UseQuickCo Then
                        frmMain.ACDATASET.Tables("Included").Rows(Globals.GetRow(tdbAPartInfo)).Item("Qty") = newtext
                    ElseIf UCase(SYBEMEXCode) = "FPST2" Or UCase(SYBEMEXCode) = "FPST3" Then
                        EstParts(Globals.GetRow(tdbAPartInfo), 2) = newtext
                    Else
                        EstParts(Globals.GetRow(tdbAPartInfo), 1) = newtext
                    End If
                End If
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles tdbAPartInfo.OwnerDrawCell
        Try
            If UCase(SYBEMEXCode) = "FPST2" Or UCase(SYBEMEXCode) = "FPST3" Then
                Dim rowindex As Integer
                ' Converts the grid row to a data row index; header rows give a negative index and
                ' keep their normal style.
                rowindex = e.Row - tdbAPartInfo.Rows.Fixed
                If rowindex >= 0 Then
                    ' The current row is skipped so it keeps the grid's selection look. Every
                    ' other data row gets Highlighted when the hidden Status column is "Y" in
                    ' either case, and NotHighlighted otherwise.
                    If e.Row <> tdbAPartInfo.Row Then
                        Select Case UCase(tdbAPartInfo.Rows(e.Row)("Status"))
                            Case "Y"
                                e.Style = tdbAPartInfo.Styles("Highlighted")
                            Case Else
                                e.Style = tdbAPartInfo.Styles("NotHighlighted")
                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbAPartInfo.MouseMove
        Try
            ' Passes the grid and the shared tooltip to Globals.SetToolTip on every mouse move.
            Globals.SetToolTip(sender, ToolTip1)

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region


#Region " Add parts subs "
    Private Sub txtAddPrt_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddPrt.Enter

        Try
            ' Tab_On colours the box while it has focus; Leave sets it back to Tab_Off.
            txtAddPrt.BackColor = Tab_On


        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtAddPrt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddPrt.KeyPress

        Try
            ' Character 13 is Enter; it clears the key and runs the same search as the Search
            ' button.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = ""
                Me.cmdSearch.PerformClick()
            End If

        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtAddPrt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddPrt.Leave

        Try
            txtAddPrt.BackColor = Tab_Off


        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub


#End Region


#Region "Other subs "


    Private Sub LoadParts()
        ' * LoadParts
        ' *
        ' * Show the number of included parts
        ' ******************************************************************************************
        Try

            ' Assumes a single header row, so a header plus three data rows shows 3. It counts the
            ' grid rows, whatever source the grid shows.
            lblPFnd.Text = "Total parts included = " & tdbAPartInfo.Rows.Count - 1
        Catch ex As Exception
            Call Globals.E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' Cleared on every exit so RowColChange reacts to row changes again.
            LoadingData = False
        End Try

    End Sub

#End Region

    ' * Form Closed
    ' *
    ' * Stuff to run once the form has closed
    ' ******************************************************************************************

    Private Sub frmEstimate_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form after any close, so a new instance is needed to show it again.
        Me.Dispose()
    End Sub

    Private Sub tdbAPartInfo_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tdbAPartInfo.MouseDown
        ' In PrineRex and QuickCo modes a click on column 2 opens its editor even though Load made
        ' every column read-only. ValidateEdit then writes the value to the Included table's Qty.
        If (Globals.UsePrineRex Or Globals.UseQuickCo) AndAlso tdbAPartInfo.Col = 2 Then
            tdbAPartInfo.StartEditing()
        End If
    End Sub
End Class
End Namespace
