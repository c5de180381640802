' Handles the form's keyboard shortcuts and button clicks, moving between the main grid (grdPref),
' the supplier report frame, the password frame and the data-query frame. Function keys are turned
' into button clicks, trying candidate buttons in a fixed priority order. The report and V7 list
' handlers fetch XML from the web service, split the text of "AC" elements on "~" and "^", and
' fill the list boxes or the shared RepD array that drives grdPref. Option Compare Text makes
' every string comparison here ignore case, including the caption, password and InStr checks.
Option Compare Text

Imports System.Xml

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub FrmSecUpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Suppressing the key press keeps the key from also reaching the focused
                    ' control once it has been turned into a button click.
                    e.SuppressKeyPress = True
                    cmdQuit.PerformClick()
                Case Keys.F1
                    e.SuppressKeyPress = True
                    cmdHelp.PerformClick()
                Case Keys.F2
                    e.SuppressKeyPress = True
                    ' Only one action runs per key: the report button wins, and the display button
                    ' is used only when the report button is disabled or hidden.
                    If cmdReport.Enabled And cmdReport.Visible Then
                        cmdReport.PerformClick()
                    ElseIf cmdDisplay.Enabled And cmdDisplay.Visible Then
                        cmdDisplay.PerformClick()
                    End If
                Case Keys.F3
                    e.SuppressKeyPress = True
                    ' Buttons are tried in this order and the first one that is both enabled and
                    ' visible is clicked, so which action F3 triggers depends on the form's
                    ' current mode.
                    If cmdV7List.Enabled And cmdV7List.Visible Then
                        cmdV7List.PerformClick() ' link under Offline reports
                    ElseIf v.Enabled And v.Visible Then
                        v.PerformClick() ' select suppliers
                    ElseIf cmdSend.Visible And cmdSend.Enabled Then
                        cmdSend.PerformClick()
                    ElseIf cmdGraph.Visible And cmdGraph.Enabled Then
                        cmdGraph.PerformClick()
                    End If
                Case Keys.F4
                    e.SuppressKeyPress = True
                    If cmdExport.Visible And cmdExport.Enabled Then
                        cmdExport.PerformClick()
                    End If
                Case Keys.F5
                    e.SuppressKeyPress = True
                    If cmdPrint.Visible And cmdPrint.Enabled Then
                        cmdPrint.PerformClick()
                    End If

                Case Keys.F11
                    e.SuppressKeyPress = True
                    ' F11 does something only when the form caption is "Price Selection", compared
                    ' without regard to case.
                    If Me.Text = "Price Selection" Then
                        cmdInclude.PerformClick()
                    End If
                ' F6 to F10 are matched but do nothing; their key press is not suppressed, so the
                ' focused control still gets it.
                Case Keys.F6
                Case Keys.F7
                Case Keys.F8
                Case Keys.F9
                Case Keys.F10

            End Select

        Catch ex As Exception
            ' Errors are reported through E7000, tagged with the module name plus the current
            ' method name; every handler here uses the same pattern.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#Region " buttons "

    ''' <summary>
    ''' Escape goes through here, so it backs out one level: it hides the open frame, or closes the
    ''' form when the main view is active.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Try
            ' Any ActiveFrame value not listed falls through and does nothing.
            Select Case ActiveFrame.ToUpper
                Case "MAIN"
                    Me.Dispose()
                Case "FRASUPPREP"
                    fraSuppRep.Visible = False
                Case "FRMDQ"
                    frmDQ.Visible = False
                    ' Focus goes back to the grid so keyboard navigation continues on the main
                    ' rows.
                    grdPref.Focus()
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Clearing the entry means the password frame opens empty the next time it is shown.
            txtPword.Text = String.Empty
            fraPword.Visible = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        Try
            Clipboard.Clear()
            ' Clipboard.SetText throws on an empty string, so an empty Text1 ends in the Catch and
            ' leaves the clipboard already cleared.
            Clipboard.SetText(Me.Text1.Text)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click, cmdDisplay2.Click
        Display()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ' The trimmed entry must equal ClientPW; on a mismatch the frame stays open for
            ' another try.
            If Trim(txtPword.Text) <> ClientPW Then
                MsgBox("Incorrect Password          ", MsgBoxStyle.Information, "Incorrect")
                Exit Sub
            End If
            fraPword.Visible = False
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Print1 is used while the supplier report frame is open; otherwise Print2 prints the
            ' main view.
            If fraSuppRep.Visible = True Then
                Print1()
            Else
                Print2()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Any "&" in Text2 is replaced with "amp;" so the value does not break the query
            ' string, and today's date is appended after a "^"; for example "A & B" is sent as "A
            ' amp; B^" followed by the date.
            Dim Url As String = "https://www.parts-catalogue.example/ACweb/acweb.asmx/UPQuery?Username=queryuser&Password=PASSWORD_PLACEHOLDER&Nid=" _
                & Trim(txtID.Text) & "&MAMr=" & Replace$(Trim(Me.Text2.Text), "&", "amp;") & "^" & Format(Now, "MMM dd yyyy", False)
            Dim xd As New XmlDocument()
            Dim sParseErr As String = String.Empty
            If GetRemoteXML(Url, xd, sParseErr, 0) Then
                ' Success is judged by finding the literal "<Updated>true</Updated>" anywhere in
                ' the returned XML.
                If InStr(xd.OuterXml, "<Updated>true</Updated>") = 0 Then
                    MsgBox("Error updating data query log.           ", MsgBoxStyle.Information, "Failed")
                Else
                    MsgBox("Data query log updated.       ", MsgBoxStyle.Information, "Updated")
                End If
            Else
                ' A failed fetch only records the parse error in VRMErr and shows no message.
                VRMErr = "Parse error = " & sParseErr
            End If
            ' The frame is hidden and the main view is redisplayed whether or not the update
            ' succeeded.
            frmDQ.Visible = False
            Display()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdDelLS_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Shows the supplier report frame for the row selected in grdPref, listing new parts, deleted
    ''' parts and new vehicles from one web service call.
    ''' </summary>
    Private Sub cmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReport.Click
        Try
            fraSuppRep.Visible = True
            fraSuppRep.BringToFront()
            fraSuppRep.Left = TwipIt(20)
            fraSuppRep.Top = TwipIt(10)

            ' Lists and labels are cleared first, so a failed fetch or an empty RepD still ends
            ' with three "Total = 0" labels.
            lstNewPrt.Items.Clear()
            lstDelPrt.Items.Clear()
            lstNewVeh.Items.Clear()
            lblNewPrt.Text = String.Empty
            lblDelPrt.Text = String.Empty
            lblNewVeh.Text = String.Empty

            ' Nothing is fetched when RepD's upper bound is -1, the empty state cmdV7List_Click
            ' sets before loading.
            If RepD.UpperBound(1) >= 0 Then
                Me.Cursor = Cursors.WaitCursor
                ' The selected row supplies the header text from NewIndex(2) and NewIndex(1), and
                ' the code sent as Mamc from NewIndex(0).
                lblDet.Text = RepD(GetRow(grdPref), NewIndex(2)) & " - " & RepD(GetRow(grdPref), NewIndex(1))
                Dim sMAMc As String = CStr(RepD(GetRow(grdPref), NewIndex(0)))

                Dim sGXtx As String = String.Empty
                XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & _
                    "&Mamc=" & sMAMc & "&Sg=0&Mfg=0&modl=0&Supp=&V=22&Lim=0"
                Dim xdGx As New XmlDocument, xNdLstGx As XmlNodeList
                Dim sParseErr As String = String.Empty
                If GetRemoteXML(XmlUrl, xdGx, sParseErr, 0) Then
                    ' ChildNodes(1) is the document's second child node; only when it has children
                    ' is the first "AC" element's text taken.
                    If xdGx.ChildNodes(1).ChildNodes.Count > 0 Then
                        xNdLstGx = xdGx.GetElementsByTagName("AC")
                        If xNdLstGx.Count > 0 Then sGXtx = xNdLstGx.Item(0).InnerText
                    End If
                Else
                    VRMErr = "Parse error = " & sParseErr
                End If
                xNdLstGx = Nothing
                xdGx = Nothing
                If Trim(sGXtx) <> String.Empty Then
                    ' The AC text is split on "~": piece 2 holds new parts, piece 3 deleted parts
                    ' and piece 4 new vehicles, each a "^" list; piece 1 is not used. For example
                    ' "x~A^^B~C~D" gives new parts A and B (the blank entry is skipped), deleted
                    ' part C and new vehicle D.
                    Dim strGxx As String = [Field](sGXtx, "~", 2)
                    For iCnt As Integer = 1 To field_max(strGxx, "^") + 1
                        If Trim([Field](strGxx, "^", iCnt)) <> String.Empty Then
                            lstNewPrt.Items.Add([Field](strGxx, "^", iCnt))
                        End If
                    Next
                    strGxx = [Field](sGXtx, "~", 3)
                    For iCnt As Integer = 1 To field_max(strGxx, "^") + 1
                        If Trim([Field](strGxx, "^", iCnt)) <> String.Empty Then
                            lstDelPrt.Items.Add([Field](strGxx, "^", iCnt))
                        End If
                    Next
                    strGxx = [Field](sGXtx, "~", 4)
                    For iCnt As Integer = 1 To field_max(strGxx, "^") + 1
                        If Trim([Field](strGxx, "^", iCnt)) <> String.Empty Then
                            lstNewVeh.Items.Add([Field](strGxx, "^", iCnt))
                        End If
                    Next
                End If
            End If
            lblNewPrt.Text = "Total = " & lstNewPrt.Items.Count
            lblDelPrt.Text = "Total = " & lstDelPrt.Items.Count
            lblNewVeh.Text = "Total = " & lstNewVeh.Items.Count

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Finally resets the cursor, so it never stays as the wait cursor even when the fetch
            ' throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdV7List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdV7List.Click

        Globals.xArrayCOM.newXArrayDB()
        Try
            ' The button caption is the mode switch: "V7 List/3" loads the V7 list and changes the
            ' caption to "Latest/3", and the next click takes the Else branch back to the normal
            ' view.
            If cmdV7List.Text = "V7 List/3" Then
                List1.Items.Clear()
                ' Report is disabled because every row loaded here has an empty section code in
                ' NewIndex(0), which cmdReport_Click would send as Mamc.
                cmdReport.Enabled = False
                grdPref.Cols(3).Caption = "Data Section Code"
                Label3.Text = "Total Sections = 0"
                Label4.Text = "Total Suppliers = 0"
                Label1.Visible = False
                lblEPSmail.Visible = False
                Label21.Visible = False
                cmdV7List.Text = "Latest/3"
                Me.Cursor = Cursors.WaitCursor
                ' RepD is emptied before the fetch, so a failed request leaves no rows and the
                ' grid is not refilled.
                RepD.ReDim(-1, -1, 0, 5)
                ClearRows(grdPref)

                XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & _
                    "&Mamc=" & SYBEMEXCode & "&Sg=&Mfg=0&modl=0&Supp=&V=44&Lim=0"
                Dim xdGx As New XmlDocument, xNdLstGx As XmlNodeList
                Dim iGx As Integer
                Dim sParseErr As String = String.Empty
                If GetRemoteXML(XmlUrl, xdGx, sParseErr, 0) Then
                    If xdGx.ChildNodes(1).ChildNodes.Count > 0 Then
                        xNdLstGx = xdGx.GetElementsByTagName("AC")
                        RepD.ReDim(0, xNdLstGx.Count - 1, 0, 5)
                        For iGx = 0 To xNdLstGx.Count - 1
                            RepD(iGx, NewIndex(0)) = String.Empty                   ' Data section Code
                            ' Each AC text is "file date^supplier^section description"; for
                            ' example "X^S1^Sec A" stores Sec A in NewIndex(1), S1 in NewIndex(2)
                            ' and X in NewIndex(3).
                            RepD(iGx, NewIndex(1)) = Trim([Field](xNdLstGx.Item(iGx).InnerText, "^", 3)) ' Data section desc
                            RepD(iGx, NewIndex(2)) = Trim([Field](xNdLstGx.Item(iGx).InnerText, "^", 2)) ' Supplier
                            RepD(iGx, NewIndex(3)) = Trim([Field](xNdLstGx.Item(iGx).InnerText, "^", 1)) ' File date
                            RepD(iGx, NewIndex(4)) = String.Empty                   ' Notes
                            ' Suppliers are added to List1 only once, so with suppliers S1, S2, S1
                            ' the labels show 3 sections and 2 suppliers.
                            If Not InList(List1, RepD(iGx, NewIndex(2))) Then
                                List1.Items.Add(RepD(iGx, NewIndex(2)))
                            End If
                        Next
                        Label3.Text = "Total Sections : " & xNdLstGx.Count
                        Label4.Text = "        Total Suppliers : " & List1.Items.Count
                        ' DoingEvents is set only while Application.DoEvents runs, which lets the
                        ' new label totals paint before the grid is filled.
                        DoingEvents = True : Application.DoEvents() : DoingEvents = False
                        xNdLstGx = Nothing
                    End If
                Else
                    VRMErr = "Parse error = " & sParseErr
                End If
                xdGx = Nothing

                ' Put the data in the grid
                If RepD.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(grdPref, RepD)
                    SetRow(grdPref, 0, False, False)
                End If

                cmdDisplay2.Enabled = True

            Else
                cmdReport.Enabled = True
                cmdV7List.Text = "V7 List/3"
                Label3.Visible = True
                Label4.Visible = True
                ' Switching back shows Label3 and Label4 again and reloads the main data through
                ' Display; Label1, lblEPSmail and Label21 are not shown again here.
                Display()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


End Class
End Namespace
