' Click handlers for image and toolbar buttons on the main form; with Option Compare Text, the =
' comparisons, InStr and Replace in this file ignore case. The image-recognition handler reads
' picture references from whichever parts array is active (ResGrd, PrtGrd or TmpGrd) into the
' shared PicD and PicDAdd strings. It then packs the filter combo lists into a caret-separated
' string for a modal dialog. The picture-cycle handler steps the shared CPic counter through
' tilde-separated picture names on the current row, then shows the result in WebBrowser1 or
' through LoadLargeImg. Every handler passes exceptions to E7000 along with ModuleName and the
' method name.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Command
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1Input
Imports System.Windows.Forms.DataVisualization.Charting
Imports Autocat.XArrayDBObject
Imports System.Web
Imports System.IO

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Image button Code"

    Private Sub cmdIMGRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIMGRec.Click
        Try
            Dim tDets As String = String.Empty
            Dim tPart As String = String.Empty
            Dim tDesc As String = String.Empty
            ' When XX equals "800" the handler shows the resolution message and stops before
            ' touching any shared state.
            If XX = "800" Then
                MsgBox("Your screen resolution is currently at 800x600, please adjust to 1024x768 or higher to use this feature", MsgBoxStyle.Information, "Screen Resolution")
                Exit Sub
            End If
            Dim intCurRow As Integer = GetRow(tdbParts)
            ' A negative row from GetRow ends the handler before any work, so PicD and PicDAdd
            ' keep their previous values.
            If intCurRow < 0 Then Exit Sub
            PicD = String.Empty
            PicDAdd = String.Empty
            tPart = String.Empty
            tDesc = String.Empty
            ' Picks the source array: ResGrd when UseRes is set, otherwise TmpGrd when FiltArray
            ' is set, else PrtGrd; the three loops build the same strings.
            If UseRes Then
                For i = 0 To ResGrd.UpperBound(1)
                    ' tPart keeps column 4 of the first row where it is not blank and then stops
                    ' changing.
                    If Trim(tPart) = String.Empty Then tPart = ResGrd(i, 4)
                    If Trim(ResGrd(i, 39)) <> String.Empty Then
                        tDesc = ResGrd(i, 8)
                        ' InStr returns 0 when the text is not found, which equals Nothing, so an
                        ' entry is added only once. For example, column 39 "a.jpg", column 4 "P1"
                        ' and column 8 "Pad" add "a.jpg~P1" + Chr(160) + "Pad,". Text already
                        ' contained inside a longer entry also counts as present.
                        If InStr(PicD, ResGrd(i, 39) & "~" & ResGrd(i, 4) & Chr(160) & tDesc) = Nothing Then
                            PicD = PicD & ResGrd(i, 39) & "~" & ResGrd(i, 4) & Chr(160) & tDesc & ","

                            ' PicDAdd is appended only together with PicD, so their
                            ' comma-separated items stay paired by position.
                            PicDAdd = PicDAdd & ResGrd(i, 3) & " - " & ResGrd(i, 7) & "~" & ResGrd(i, 1) & ","

                        End If
                    End If
                Next
            Else
                If Not FiltArray Then
                    For i = 0 To PrtGrd.UpperBound(1)
                        If Trim(tPart) = String.Empty Then tPart = PrtGrd(i, 4)
                        If Trim(PrtGrd(i, 39)) <> String.Empty Then
                            tDesc = PrtGrd(i, 8)
                            If InStr(PicD, PrtGrd(i, 39) & "~" & PrtGrd(i, 4) & Chr(160) & tDesc) = Nothing Then
                                PicD = PicD & PrtGrd(i, 39) & "~" & PrtGrd(i, 4) & Chr(160) & tDesc & ","
                                PicDAdd = PicDAdd & PrtGrd(i, 3) & " - " & PrtGrd(i, 7) & "~" & PrtGrd(i, 1) & ","
                            End If
                        End If
                    Next
                Else
                    For i = 0 To TmpGrd.UpperBound(1)
                        If Trim(tPart) = String.Empty Then tPart = TmpGrd(i, 4)
                        If Trim(TmpGrd(i, 39)) <> String.Empty Then
                            tDesc = TmpGrd(i, 8)
                            If InStr(PicD, TmpGrd(i, 39) & "~" & TmpGrd(i, 4) & Chr(160) & tDesc) = Nothing Then
                                PicD = PicD & TmpGrd(i, 39) & "~" & TmpGrd(i, 4) & Chr(160) & tDesc & ","
                                PicDAdd = PicDAdd & TmpGrd(i, 3) & " - " & TmpGrd(i, 7) & "~" & TmpGrd(i, 1) & ","
                            End If
                        End If
                    Next
                End If
            End If
            ' tDets is laid out as filter4 items ^ filter2 items ^ filter5 items ^ tPart, with
            ' each item followed by a comma. For example, filter4 {"Front","Other"}, filter2
            ' {"X"}, an empty filter5 and tPart "P1" give "Front,^X,^^P1".
            tDets = String.Empty
            For i = 0 To Me.cmbFilter4.Items.Count - 1
                ' Blank items are skipped in every list, and "OTHER" in any letter case is also
                ' skipped in filter4.
                If Trim(Me.cmbFilter4.Items.Item(i)) <> String.Empty And UCase(Me.cmbFilter4.Items.Item(i)) <> "OTHER" Then
                    tDets = tDets & Me.cmbFilter4.Items.Item(i) & ","
                End If
            Next
            tDets = tDets & "^"

            For i = 0 To Me.cmbFilter2.Items.Count - 1
                If Trim(Me.cmbFilter2.Items.Item(i)) <> String.Empty Then
                    tDets = tDets & Me.cmbFilter2.Items.Item(i) & ","
                End If
            Next

            tDets = tDets & "^"

            For i = 0 To Me.cmbFilter5.Items.Count - 1
                If Trim(Me.cmbFilter5.Items.Item(i)) <> String.Empty Then
                    tDets = tDets & Me.cmbFilter5.Items.Item(i) & ","
                End If
            Next

            tDets = tDets & "^" & tPart

            ' xDets must be set before ShowDialog, because the dialog is modal and this handler
            ' does nothing after it closes.
            Dim FrmIMGRec As New frmIMGRecog
            FrmIMGRec.xDets = tDets
            FrmIMGRec.ShowDialog()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdMoreVRM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoreVRM.Click
        Try
            If VRMGrid.Visible = True Then
                ' Toggles between two positions: any current row above 0 jumps back to row 0, and
                ' row 0 or an unset row jumps to row 18. Nothing happens while the grid is hidden.
                If GetRow(VRMGrid) > 0 Then
                    SetRow(VRMGrid, 0, False, False)
                    VRMGrid.TopRow = 0
                Else
                    SetRow(VRMGrid, 18, False, False)
                    VRMGrid.TopRow = 18
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ' Both paths hide frmGrpS; the EPS/APLL test only leaves the handler earlier.
            If SYBEMEXCode = "EPS" Or Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                frmGrpS.Visible = False
                Exit Sub
            End If
            frmGrpS.Visible = False

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdPageShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageShow.Click
        Try
            ' Selecting index 0 raises the combo's SelectedIndexChanged handling only when the
            ' index actually changes.
            Me.cmbFilter4.SelectedIndex = 0

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdPicF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPicF.Click
        ' Declared outside Try so the Finally block can close the writer on every exit path.
        Dim oFile As StreamWriter = Nothing
        Try
            Dim PicRef As String = String.Empty
            Dim iCol As Integer = 34
            ' Picture names come from column 34, or from column 39 when RunLarge is set.
            If RunLarge Then iCol = 39
            If FiltArray Then
                CPic = Val(CPic) + 1
                ' CPic advances first and wraps once it reaches Field_Max + 2. If Field_Max
                ' returns 3, the clicks give CPic 2, 3 and 4 as built names, and the next click
                ' resets CPic to 1 and uses the first field unchanged.
                If Val(CPic) >= Field_Max(TmpGrd(GetRow(tdbParts), iCol), "~") + 2 Then
                    PicRef = [Field](TmpGrd(GetRow(tdbParts), iCol), "~", 1)
                    CPic = 1
                Else
                    ' Builds the name by replacing ".JPG" in the upper-cased first field with the
                    ' CPic-th field plus ".jpg". A first field "abc.jpg" with field "b" gives
                    ' "ABCb.jpg". The GIF test below runs afterwards and overwrites PicRef if the
                    ' row also contains ".GIF".
                    If InStr(UCase(TmpGrd(GetRow(tdbParts), iCol)), ".JPG") <> 0 Then
                        'ADDED 14/8/2011 IN CASE LARGE PIC 1 IS .JPG
                        PicRef = Replace([Field](UCase(TmpGrd(GetRow(tdbParts), iCol)), "~", 1), ".JPG", [Field](TmpGrd(GetRow(tdbParts), iCol), "~", Val(CPic)) & ".jpg")
                    End If
                    If InStr(UCase(TmpGrd(GetRow(tdbParts), iCol)), ".GIF") <> 0 Then
                        'ADDED 14/8/2011 IN CASE LARGE PIC 1 IS .GIF
                        PicRef = Replace([Field](UCase(TmpGrd(GetRow(tdbParts), iCol)), "~", 1), ".GIF", [Field](TmpGrd(GetRow(tdbParts), iCol), "~", Val(CPic)) & ".gif")
                    End If
                End If
                ' Unless WebBrowser1.Top is 423 or 130, the name is prefixed with "large/".
                If Not (WebBrowser1.Top = 423 Or WebBrowser1.Top = 130) Then
                    PicRef = "large/" & PicRef
                End If
                ' When ImageProp is 0, the page body blocks the right-click menu; the image source
                ' is PicUrl followed by PicRef.
                oFile = OpenWriter(Path & Pcn & "v.html", False)
                If ImageProp = 0 Then
                    oFile.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                End If
                oFile.WriteLine("    <img src=" & Chr(34) & PicUrl & PicRef & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                If ImageProp = 0 Then
                    oFile.WriteLine("</body>")
                End If
                CloseWriter(oFile, True)
                ' Lets pending window messages run before the browser loads the newly written
                ' file.
                Application.DoEvents()
                WebBrowser1.Navigate(Path & Pcn & "v.html")
            Else
                CPic = Val(CPic) + 1
                If Val(CPic) >= Field_Max(PrtGrd(GetRow(tdbParts), iCol), "~") + 2 Then
                    PicRef = [Field](PrtGrd(GetRow(tdbParts), iCol), "~", 1)
                    CPic = 1
                Else
                    ' In this branch only the ".JPG" form is rewritten; a name without ".JPG"
                    ' passes through Replace unchanged.
                    PicRef = Replace([Field](UCase(PrtGrd(GetRow(tdbParts), iCol)), "~", 1), ".JPG", [Field](PrtGrd(GetRow(tdbParts), iCol), "~", Val(CPic)) & ".jpg")
                End If
                If WebBrowser1.Top = 423 Or WebBrowser1.Top = 130 Then
                    oFile = OpenWriter(Path & Pcn & "v.html", False)
                    If ImageProp = 0 Then
                        oFile.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    End If
                    oFile.WriteLine("    <img src=" & Chr(34) & PicUrl & PicRef & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                    If ImageProp = 0 Then
                        oFile.WriteLine("</body>")
                    End If
                    CloseWriter(oFile, True)
                    WebBrowser1.Navigate(Path & Pcn & "v.html")
                    Exit Sub
                Else
                    ' At any other browser position LoadLargeImg handles the display, and the
                    ' PicRef built above is not used here.
                    LoadLargeImg(False, "", False)
                End If
            End If
            ' Exit Sub inside Try still runs the Finally block.
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' Reached after both a normal finish and an exception, so a writer left open by a
            ' failed write is still closed.
            CloseWriter(oFile, False)
        End Try
    End Sub


    Private Sub cmdPOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPOS0.Click, cmdPOS1.Click, cmdPOS2.Click, cmdPOS3.Click, cmdPOS4.Click, cmdPOS5.Click, cmdPOS6.Click, cmdPOS7.Click
        Try
            ' The button number is read from the seventh character onward of the late-bound
            ' sender.Name, so "cmdPOS3" gives 3. Names without a digit there give 0.
            Select Case CInt(Int(Val(Mid$(sender.Name, 7))))
                Case 0
                    Try
                        ' A failure to activate the window is swallowed, so a missing "Autopart"
                        ' window produces no error report.
                        AppActivate("Autopart")
                    Catch exActivate As Exception
                    End Try
                Case 1
                    ' Menu handlers are called directly, with the menu item as sender, so they
                    ' behave as if the menu was clicked.
                    mnuRemRed_Click(mnuRemRed, New System.EventArgs)
                Case 2
                    mnuExpandGrid_Click(mnuExpandGrid, New System.EventArgs)
                Case 3
                    Dim fmMultiSelect As New frmMultiSelect
                    fmMultiSelect.ShowDialog()
                Case 4
                    DisplayShowDistinctScreen(frmShowDistinct.ScreenMode.PartNumberDifference)
                Case 5
                    DisplayShowDistinctScreen(frmShowDistinct.ScreenMode.SupplierDifference)
                Case 6
                    Dim x = New frmWhatsNew
                    x.xWhichScreen = 15
                    x.ShowDialog()
                Case 7
                    Dim xrf As New FrmSecUpdate
                    ' The dialog receives this form through _MainForm before it opens modally with
                    ' screen 0.
                    xrf._MainForm = Me
                    xrf.xWhichScreen = 0
                    xrf.ShowDialog()
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

End Class
End Namespace
