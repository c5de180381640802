' Lays out a parts-update form's controls and grids and produces its printed and CSV reports.
' ToggleFrame sets which buttons, combos and labels show, from whether the given frame is visible,
' the screen type and the SYBEMEXCode, and records the result in ActiveFrame. SetupGrdPref and
' SetupAPartInfo set the style and column layout of two FlexGrid controls. Print1 prints three
' list boxes side by side, and Print2 prints or exports rows of RepD under grdPref's column
' captions. Option Compare Text makes string tests such as SYBEMEXCode = "UPART" ignore case, and
' each method passes any exception to E7000 with its own name rather than raising it.
Option Compare Text

Imports System.IO
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub ToggleFrame(ByRef fraObject As System.Windows.Forms.Control)

        Try
            ' Returns at once until the form's window has been created, so calls made while the
            ' form is still being built change nothing.
            If Not Me.Created Then Exit Sub

            'this code hides the labels and then turns the selected controls on

            Label1.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Label21.Visible = False
            lblEPSmail.Visible = False

            ' Both option buttons go behind other controls on every call, and only the supplier
            ' update layout brings them back to the front.
            optComp.SendToBack()
            optIncomp.SendToBack()

            ' A hidden frame means the main layout is restored. A visible frame becomes the active
            ' frame and shows its own buttons instead.
            If Not fraObject.Visible Then

                ' A ScrType other than 0 or 5 restores no controls beyond the labels hidden above,
                ' though ActiveFrame still becomes "MAIN".
                Select Case ScrType
                    Case 0      'VersionNo 7 Showroom Layout

                        ' The V7 list button appears only when RunBackupURL is False.
                        If Not RunBackupURL Then cmdV7List.Visible = True
                        cmdQuit2.Visible = True
                        cmdHelp.Visible = True
                        cmdDisplay2.Visible = False
                        cmdReport.Visible = True

                        Label1.Visible = True
                        Label3.Visible = True
                        Label4.Visible = True
                        Label21.Visible = True
                        lblEPSmail.Visible = True

                    Case 5      'Supplier Update
                        'branch code can't be left out anymore
                        If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbBranch.Visible = True  'Branch Combobox

                        cmdQuit2.Visible = True
                        cmdHelp.Visible = True
                        cmdDisplay2.Visible = True

                        optComp.Visible = True
                        optComp.BringToFront()
                        optIncomp.Visible = True
                        optIncomp.BringToFront()

                        cmbPGrp.Visible = True      'PartGroup Combobox
                        cmbMake.Visible = True      'Make Combo
                        cmbSec.Visible = True       'Section Combo


                        cmdExport2.Visible = True

                        ' The v control is shown here only for the EPS code. The FRMDQ frame below
                        ' hides it again.
                        If SYBEMEXCode = "EPS" Then v.Visible = True

                        If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbBranch.Visible = True  'Branch Combobox


                End Select

                ActiveFrame = "MAIN"

            Else
                ' The name is upper-cased, so a frame named "fraSupPrep" matches the "FRASUPPREP"
                ' case. Any frame not listed keeps only its name in ActiveFrame and shows no
                ' buttons.
                ActiveFrame = fraObject.Name.ToUpper
                Select Case ActiveFrame
                    Case "FRASUPPREP"
                        cmdQuit2.Visible = True
                        cmdPrint.Visible = True

                    ' The send frame hides both v and the branch combo, so they do not show while
                    ' it is open.
                    Case "FRMDQ"
                        cmdQuit2.Visible = True
                        cmdSend.Visible = True
                        v.Visible = False

                        cmbBranch.Visible = False      'Branch Combobox

                End Select
            End If

        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    Private Sub SetupGrdPref()
        Try
            ' Sets the height of every row added later. The header row is then set apart at 17
            ' pixels.
            grdPref.Rows.DefaultSize = TwipIt(1400)
            grdPref.Rows(0).Height = 17

            ' Every column starts hidden, so code that fills the grid must make the columns it
            ' needs visible.
            For i As Integer = 0 To grdPref.Cols.Count - 1
                grdPref.Cols(i).Visible = False
            Next i

            grdPref.ScrollBars = ScrollBars.Vertical
            ' With OwnerDraw, the grid raises its OwnerDrawCell event for the form to paint cells.
            grdPref.DrawMode = DrawModeEnum.OwnerDraw
            ' Removes every non-fixed row. For example, with 10 rows and 1 fixed, it removes rows
            ' 1 to 9 and leaves the header. With no data rows the count is 0 and nothing goes.
            grdPref.Rows.RemoveRange(grdPref.Rows.Fixed, grdPref.Rows.Count - grdPref.Rows.Fixed)

            grdPref.SelectionMode = SelectionModeEnum.Row
            grdPref.HighLight = HighLightEnum.Always
            grdPref.FocusRect = FocusRectEnum.None

        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub SetupAPartInfo()
        Try
            ' Leaves a single row and no fixed columns, so column indices 0 to 12 below map
            ' straight to the 13 captions.
            tdbAPartInfo.Rows.Count = 1
            tdbAPartInfo.Cols.Fixed = 0
            tdbAPartInfo.Cols.Count = 13
            tdbAPartInfo.Visible = True
            tdbAPartInfo.Left = 2
            tdbAPartInfo.Top = 1
            tdbAPartInfo.Size = New Point(741, 470)
            tdbAPartInfo.BringToFront()

            ' The "Highlight" and "Focus" styles get the same black-on-yellow colours, so a
            ' selected row and a focused row look alike.
            Dim hgl1 As CellStyle = tdbAPartInfo.Styles.Add("Highlight")
            hgl1.ForeColor = Color.Black
            hgl1.BackColor = Color.Yellow

            Dim hgl2 As CellStyle = tdbAPartInfo.Styles.Add("Focus")
            hgl2.ForeColor = Color.Black
            hgl2.BackColor = Color.Yellow

            tdbAPartInfo.Cols(0).Width = TwipIt(1300)
            tdbAPartInfo.Cols(1).Width = TwipIt(1964.976)
            tdbAPartInfo.Cols(2).Width = TwipIt(360)
            tdbAPartInfo.Cols(3).Width = TwipIt(404.7874)
            tdbAPartInfo.Cols(4).Width = TwipIt(850)
            tdbAPartInfo.Cols(5).Width = TwipIt(850)
            tdbAPartInfo.Cols(6).Width = TwipIt(850)
            tdbAPartInfo.Cols(7).Width = TwipIt(794.8347)
            tdbAPartInfo.Cols(8).Width = TwipIt(1300)
            tdbAPartInfo.Cols(9).Width = TwipIt(374.7402)
            tdbAPartInfo.Cols(10).Width = TwipIt(420.0945)
            tdbAPartInfo.Cols(11).Width = TwipIt(494.9292)
            tdbAPartInfo.Cols(12).Width = TwipIt(1200)


            tdbAPartInfo.Cols(0).Caption = "Part"
            tdbAPartInfo.Cols(1).Caption = "Description"
            tdbAPartInfo.Cols(2).Caption = "Qty"
            tdbAPartInfo.Cols(3).Caption = "Free"
            tdbAPartInfo.Cols(4).Caption = "Sell Price"
            tdbAPartInfo.Cols(5).Caption = "Trade Price"
            tdbAPartInfo.Cols(6).Caption = "Cost Price"
            tdbAPartInfo.Cols(7).Caption = "Order Qty"
            tdbAPartInfo.Cols(8).Caption = "Product Information"
            tdbAPartInfo.Cols(9).Caption = "Min"
            tdbAPartInfo.Cols(10).Caption = "Max"
            tdbAPartInfo.Cols(11).Caption = "Comp"
            tdbAPartInfo.Cols(12).Caption = "Supplier"

            ' Min, Max and Comp stay in the grid as hidden columns, so code can still read them by
            ' index.
            tdbAPartInfo.Cols(9).Visible = False
            tdbAPartInfo.Cols(10).Visible = False
            tdbAPartInfo.Cols(11).Visible = False

            ' Product Information (8) and Supplier (12) get no setting here, so they keep the
            ' grid's default resizing.
            tdbAPartInfo.Cols(0).AllowResizing = False
            tdbAPartInfo.Cols(1).AllowResizing = False
            tdbAPartInfo.Cols(2).AllowResizing = False
            tdbAPartInfo.Cols(3).AllowResizing = False
            tdbAPartInfo.Cols(4).AllowResizing = False
            tdbAPartInfo.Cols(5).AllowResizing = False
            tdbAPartInfo.Cols(6).AllowResizing = False
            tdbAPartInfo.Cols(7).AllowResizing = False

            tdbAPartInfo.Cols(9).AllowResizing = False
            tdbAPartInfo.Cols(10).AllowResizing = False
            tdbAPartInfo.Cols(11).AllowResizing = False

            ' Of the columns set here, only Qty (2) and Sell Price (4) can be edited. Supplier
            ' (12) keeps the grid's default.
            tdbAPartInfo.Cols(0).AllowEditing = False
            tdbAPartInfo.Cols(1).AllowEditing = False
            tdbAPartInfo.Cols(2).AllowEditing = True
            tdbAPartInfo.Cols(3).AllowEditing = False
            tdbAPartInfo.Cols(4).AllowEditing = True
            tdbAPartInfo.Cols(5).AllowEditing = False
            tdbAPartInfo.Cols(6).AllowEditing = False
            tdbAPartInfo.Cols(7).AllowEditing = False

            tdbAPartInfo.Cols(8).AllowEditing = False
            tdbAPartInfo.Cols(9).AllowEditing = False
            tdbAPartInfo.Cols(10).AllowEditing = False
            tdbAPartInfo.Cols(11).AllowEditing = False

            ' Min and Max are centred, the three price columns 4 to 6 are right-aligned, and every
            ' other column is left-aligned. TextAlignFixed applies the same alignment to the
            ' header cells.
            For i As Integer = 0 To 12
                If i = 9 Or i = 10 Then
                    tdbAPartInfo.Cols(i).TextAlign = TextAlignEnum.CenterTop
                    tdbAPartInfo.Cols(i).TextAlignFixed = TextAlignEnum.CenterTop
                ElseIf i = 4 Or i = 5 Or i = 6 Then
                    tdbAPartInfo.Cols(i).TextAlign = TextAlignEnum.RightTop
                    tdbAPartInfo.Cols(i).TextAlignFixed = TextAlignEnum.RightTop
                Else
                    tdbAPartInfo.Cols(i).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(i).TextAlignFixed = TextAlignEnum.LeftTop
                End If
            Next i


            tdbAPartInfo.FocusRect = FocusRectEnum.None
            tdbAPartInfo.SelectionMode = SelectionModeEnum.Row

        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub


    Private Sub Print1()

        Try

            Dim n As Integer
            Dim sNewPrt As String
            Dim sDelPrt As String
            Dim sNewVeh As String

            Dim X As New Printer
            ' Returns before the wait cursor is set if the user cancels the printer dialog. The
            ' Finally block still resets the cursor.
            If X.ShowPrinter = DialogResult.Cancel Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            X.Print(String.Empty, False, 0, 0)
            ' The fixed-width Courier New font is what makes the 30-character PadRight columns
            ' line up on paper.
            X.Font = "Courier New"
            X.FontBold = True
            X.FontSize = 14
            X.Print("Supplier Data Report for " & lblDet.Text, False, 0, 0)
            X.FontBold = True
            X.FontSize = 10
            X.Print(String.Empty, False, 0, 0)
            X.FontBold = True
            X.Print("Date : " & Globals.Format(Now, "dd MMMM yyyy", False), False, 0, 0)
            X.FontBold = False
            X.Print(String.Empty, False, 0, 0)
            X.Print(String.Empty, False, 0, 0)
            X.FontBold = True
            X.Print(("New Parts").PadRight(30, " "c) & ("Removed Parts").PadRight(30, " "c) & "New Vehicles", False, 0, 0)
            X.Print(String.Empty, False, 0, 0)
            X.FontBold = False

            ' n becomes the longest of the three lists. For counts 5, 2 and 8, n is 8: rows 5 to 7
            ' have no new part and rows 2 to 7 have no removed part, so those cells print as blank
            ' padding. An entry longer than 30 characters is not cut short and pushes the next
            ' column right.
            If lstNewPrt.Items.Count > 0 Or lstNewVeh.Items.Count > 0 Or lstDelPrt.Items.Count > 0 Then
                n = lstNewPrt.Items.Count
                If n < lstDelPrt.Items.Count Then n = lstDelPrt.Items.Count
                If n < lstNewVeh.Items.Count Then n = lstNewVeh.Items.Count

                For i As Integer = 0 To n - 1
                    If i < lstNewPrt.Items.Count Then
                        sNewPrt = CStr(lstNewPrt.Items(i))
                    Else
                        sNewPrt = String.Empty
                    End If
                    If i < lstDelPrt.Items.Count Then
                        sDelPrt = CStr(lstDelPrt.Items(i))
                    Else
                        sDelPrt = String.Empty
                    End If
                    If i < lstNewVeh.Items.Count Then
                        sNewVeh = CStr(lstNewVeh.Items(i))
                    Else
                        sNewVeh = String.Empty
                    End If
                    X.Print(sNewPrt.PadRight(30, " "c) & sDelPrt.PadRight(30, " "c) & sNewVeh, False, 0, 0)
                Next
            End If

            X.EndDoc()

        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub Print2()
        Dim TxtStream As StreamWriter = Nothing
        Dim NewReport As DialogResult
        Dim i As Integer
        Dim sCol1 As String
        Dim sCol2 As String
        Dim sCol3 As String
        Try

            ' OR-ing the two button styles gives the value of YesNoCancel, so the box offers Yes
            ' (print), No (CSV export) and Cancel.
            Dim X As MsgBoxResult = MsgBox("Click Yes to Print, No to Export CSV file    ",
                    MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Report")

            Select Case X

                Case MsgBoxResult.Cancel
                    Exit Sub

                Case MsgBoxResult.Yes

                    Dim P As New Printer

                    ' When ApartLink is set, no dialog is shown and NewReport keeps its default
                    ' value, which is not Cancel, so printing goes ahead.
                    If ApartLink Then
                        ACLink.APSetPrinter(0, "PICTURE", 0)
                    Else
                        NewReport = P.ShowPrinter
                    End If

                    If NewReport = DialogResult.Cancel Then Exit Sub

                    Me.Cursor = Cursors.WaitCursor

                    ' Lets pending window messages run, such as painting the wait cursor, with
                    ' DoingEvents True only while they run.
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False

                    P.FontBold = False
                    P.FontBold = True
                    P.Font = "Courier New"
                    P.FontSize = "14"
                    P.Print("Autocat+ Statistics Report       " & Globals.Format(Now, "dd/MM/yyyy", False), False, 0, 0)
                    P.Print(String.Empty, False, 0, 0)
                    P.FontSize = "10"
                    P.Print("Report Type    : " & cmbRep.Text, False, 0, 0)
                    P.Print(String.Empty, False, 0, 0)
                    P.Print("Report Month   : " & cmbMonth.Text, False, 0, 0)
                    P.Print(String.Empty, False, 0, 0)
                    P.Print(String.Empty, False, 0, 0)
                    ' The three report columns take their headings from grdPref columns 1 to 3.
                    ' The rows below read RepD through NewIndex, which gives the RepD column index
                    ' for each of those grid columns.
                    P.Print(grdPref.Cols(1).Caption.PadRight(30, " "c) & grdPref.Cols(2).Caption.PadRight(30, " "c) & grdPref.Cols(3).Caption.PadRight(30, " "c), False, 0, 0)
                    P.FontBold = False
                    For i = 0 To RepD.UpperBound(1)
                        ' A Nothing entry becomes an empty string, so PadRight still pads it to a
                        ' blank 30-character column.
                        If RepD(i, NewIndex(1)) Is Nothing Then sCol1 = "" Else sCol1 = CStr(RepD(i, NewIndex(1)))
                        If RepD(i, NewIndex(2)) Is Nothing Then sCol2 = "" Else sCol2 = CStr(RepD(i, NewIndex(2)))
                        If RepD(i, NewIndex(3)) Is Nothing Then sCol3 = "" Else sCol3 = CStr(RepD(i, NewIndex(3)))
                        P.Print(sCol1.PadRight(30, " "c) & sCol2.PadRight(30, " "c) & sCol3, False, 0, 0)
                    Next i

                    P.EndDoc()
                    P = Nothing


                Case MsgBoxResult.No
                    ' The CSV goes to a fixed file name, StatReport.csv, joined directly onto
                    ' Path, so Path must end with its own separator.
                    TxtStream = Dalnoren.Globals.OpenWriter(Path + "StatReport.csv", False)

                    TxtStream.WriteLine("Autocat+ Statistics Report       " & Globals.Format(Now, "dd/MM/yyyy", False))
                    TxtStream.WriteLine("")
                    TxtStream.WriteLine("Report Type    : " & cmbRep.Text)
                    TxtStream.WriteLine("")
                    TxtStream.WriteLine("Report Month   : " & cmbMonth.Text)
                    TxtStream.WriteLine("")
                    TxtStream.WriteLine("")
                    TxtStream.WriteLine(grdPref.Cols(1).Caption & "," & grdPref.Cols(2).Caption & "," & grdPref.Cols(3).Caption)
                    For i = 0 To RepD.UpperBound(1)
                        ' Values are joined with bare commas and no quoting, in the same RepD
                        ' column order as the printed report.
                        TxtStream.WriteLine(RepD(i, NewIndex(1)) & "," & RepD(i, NewIndex(2)) & "," & RepD(i, NewIndex(3)))
                    Next i
                    'Close file...

                    Globals.CloseWriter(TxtStream, True)
                    ' The message shows the full path of the file just written.
                    MsgBox("File exported to ->  " & Path + "StatReport.csv", MsgBoxStyle.Information, "Export")
            End Select

        Catch ex As System.Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' Runs on every path. It also closes a writer left open when the export throws, and on
            ' the print and cancel paths TxtStream is still Nothing here.
            Globals.CloseWriter(TxtStream, False)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
