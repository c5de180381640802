' Event handlers for a parameter maintenance form: starting a timed trace test, deleting supplier
' websites and price files, opening panels filled from shared settings, previewing an image URL in
' the embedded browser, and choosing up to two supplier-info columns for each cmbSI/cmbSIDes pair.
' The supplier-info handlers share three arrays. In SinfAR, column 1 matches cmbSI, column 2 feeds
' cmbSIDes, column 3 holds the key "cmbSI^cmbSIDes" and column 0 an id. SinfARu copies those
' columns and keeps the chosen columns in column 4, joined by "^". SuppInfo lists up to 20
' candidate columns per id. Choosing cmbSI fills cmbSIDes, which fills lstSI and lstSIF, and edits
' to lstSI or lstSIF are written back to SinfARu. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Data.SqlClient
Imports C1.Win.C1Input
Namespace Dalnoren
Partial Public Class frmParamMaintenance
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cmdTrace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTrace.Click
        Try
            ' CDbl throws on non-numeric text, and the Catch below reports it. Values from 1
            ' upward pass this check: 0.5 is rejected and focus returns to the box, while 1 goes
            ' through.
            If CDbl(txtInterval.Text) < 1 Then
                MsgBox("Please enter a valid Seconds interval above 1     ", MsgBoxStyle.Information, "Interval")
                txtInterval.Focus()
                Exit Sub
            End If

            ' Every trace setting is copied from the form into shared state before MForm.Test is
            ' called, so the test runs with what is on screen at the moment of the click.
            TestTrace = True
            TestTraceINT = txtInterval.Text
            UseTraceBranch = False
            TestTraceImages = chkTraceImages.Checked
            TestTraceLINE = String.Empty
            TestTraceSleep = Check1.Checked
            TestTraceRemImages = Check2.Checked
            MForm.Test()
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdWebRem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWebRem.Click
        Try
            If lstWeb.SelectedIndex > -1 Then
                ' WebSC is set as soon as any entry is selected, even when the entry is blank or
                ' the user answers No.
                WebSC = True
                ' Blank entries are never offered for deletion. The comparison is late-bound,
                ' because list items are Object.
                If lstWeb.Items(lstWeb.SelectedIndex) <> String.Empty Then
                    If MsgBox("Are you sure you want to delete this Suppliers Website?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Website") = MsgBoxResult.Yes Then
                        lstWeb.Items.RemoveAt(lstWeb.SelectedIndex)
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdClearSupp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClearSupp.Click
        Try
            ' A blank or whitespace-only supplier stops here, before any path is built.
            If Trim(cmbLPSupp.Text) = String.Empty Then
                MsgBox("Please select a valid supplier to remove prices against   ", MsgBoxStyle.Information, "Remove Price File")
                Exit Sub
            End If

            ' The price file is found by name. For supplier "ABC" the path is Path &
            ' "pricefiles\ABC.dl", so the combo text must match the file name.
            If File.Exists(Path & "pricefiles\" & cmbLPSupp.Text & ".dl") = False Then
                MsgBox("Unable to locate price file, no prices removed       ", MsgBoxStyle.Information, "Not found")
            Else
                If MsgBox("Are you sure you want to delete the price file for " & cmbLPSupp.Text & " ?          ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Remove Price File") = MsgBoxResult.Yes Then
                    File.Delete(Path & "pricefiles\" & cmbLPSupp.Text & ".dl")
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub picFPS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicFPS.Click
        Try
            fraFPS.Visible = True
            fraFPS.BringToFront()
            ' Focus is set first, and the boxes are then filled. The URL and password boxes are
            ' cleared before being overwritten with the shared FPS values.
            txtFPSUname.Focus()
            txtFPSPword.Text = String.Empty
            txtFPSurl.Text = String.Empty
            txtFPSurl.Text = FPSurl
            txtFPSPword.Text = FPSpwd
            txtFPSUname.Text = FPSuname
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub picLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLogo.Click
        ' The reader is declared outside the Try so that the Finally block can close it if
        ' ReadLine throws.
        Dim sr As StreamReader = Nothing
        Try
            fraECP.Visible = True
            fraECP.BringToFront()
            txtECPID.Focus()
            txtECPID.Text = ECPSysID
            txtECPPW.Text = ECPpwd
            txtKURL.Text = ECPurl
            txtMCHUrl.Text = ECPurlMN
            Dim sIn As String = String.Empty
            If File.Exists((Path & "ECPU.dl")) Then
                sr = OpenReader(Path & "ECPU.dl")
                ' The first line of ECPU.dl is read and discarded, and only the second line sets
                ' chkLOCAL.
                sIn = sr.ReadLine
                sIn = sr.ReadLine
                CloseReader(sr, True)
                ' Val reads the leading number: "1" or "2x" checks the box, and "0" or "abc"
                ' clears it. If ECPU.dl does not exist, chkLOCAL keeps its current state.
                If Val(sIn) = 0 Then
                    chkLOCAL.Checked = False
                Else
                    chkLOCAL.Checked = True
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseReader(sr, True)
        End Try
    End Sub

    Private Sub txtURL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtURL.KeyPress
        Try
            ' Code 13 is the Enter key. Only Enter navigates the browser, and other keys type
            ' normally.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                Me.WebBrowser1.Navigate(Me.txtURL.Text)
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSIF_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSIF.MouseDoubleClick
        Try
            ' A double-click removes the selected chosen column, and the remaining entries are
            ' then re-joined into the stored value.
            If lstSIF.SelectedIndex > -1 Then
                lstSIF.Items.RemoveAt(lstSIF.SelectedIndex)
                Dim SINFO As String
                Dim x As Integer = -1
                ' The SinfARu row is found by its "cmbSI^cmbSIDes" key in column 3.
                x = SinfARu.Find(0, 3, cmbSI.Text & "^" & cmbSIDes.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                If x >= 0 Then
                    SINFO = String.Empty
                    ' The stored value is rebuilt from the remaining list items. For example,
                    ' {"Colour","Size"} minus "Colour" gives "Size", and removing both gives an
                    ' empty string. If no SinfARu row exists, the removal stays only in the list.
                    If lstSIF.Items.Count > 0 Then SINFO = lstSIF.Items(0)
                    If lstSIF.Items.Count > 1 Then SINFO = SINFO & "^" & lstSIF.Items(1)
                    SinfARu(x, 4) = SINFO
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSI_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSI.SelectedIndexChanged
        Try
            ' Created is false while the form is still being built, so events raised during setup
            ' do nothing.
            If Not Me.Created Then Exit Sub
            cmbSIDes.Items.Clear()
            lstSI.Items.Clear()
            lstSIF.Items.Clear()
            ' The dependent lists are cleared first, so a blank selection leaves all three empty.
            If Trim(cmbSI.Text) = String.Empty Then Exit Sub
            Dim x As Integer = -1
            ' Every row whose column 1 equals the cmbSI text is collected. The loop depends on
            ' Find returning a negative index when nothing matches.
            x = SinfAR.Find(0, 1, cmbSI.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
            While x >= 0
                cmbSIDes.Items.Add(SinfAR(x, 2))
                x = x + 1
                ' The search restarts one row past the last match. If rows 2 and 5 match, it adds
                ' SinfAR(2,2) and SinfAR(5,2), then tries row 6. Checking against UpperBound stops
                ' it from starting a search beyond the last row.
                If x <= SinfAR.UpperBound(1) Then
                    x = SinfAR.Find(x, 1, cmbSI.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                Else
                    x = -1
                End If
            End While
            ' With exactly one description it is selected automatically. This raises
            ' cmbSIDes_SelectedIndexChanged, which fills lstSI and lstSIF.
            If Me.cmbSIDes.Items.Count = 1 Then Me.cmbSIDes.SelectedIndex = 0
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSIDes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSIDes.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            Dim x As Integer
            Dim cnt As Integer
            Dim SIDs As String = String.Empty
            Dim SINFO As String = String.Empty

            lstSI.Items.Clear()
            lstSIF.Items.Clear()

            ' This is a three-step lookup. The key "cmbSI^cmbSIDes" finds the id in SinfAR column
            ' 0. The id then finds saved choices in SinfARu column 0 and candidate columns in
            ' SuppInfo column 0.
            SIDs = cmbSI.Text & "^" & cmbSIDes.Text
            x = -1
            x = SinfAR.Find(0, 3, SIDs, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
            ' SIDs is reset so that an unmatched key leaves it empty, which skips the SuppInfo
            ' step below.
            SIDs = String.Empty
            If x >= 0 Then
                SIDs = SinfAR(x, 0)
            End If

            x = -1
            x = SinfARu.Find(0, 0, SIDs, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
            If x >= 0 Then
                SINFO = SinfARu(x, 4)
            End If

            If Trim(SIDs) <> String.Empty Then
                x = -1
                x = SuppInfo.Find(0, 0, SIDs, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                If x >= 0 Then
                    cnt = 1
                    ' SuppInfo columns 1 to 20 are scanned, and each non-blank value is added
                    ' trimmed. Blank columns are skipped, so gaps do not show in lstSI.
                    Do
                        If Trim(CStr(SuppInfo(x, cnt))) <> String.Empty Then
                            lstSI.Items.Add(Trim((CStr(SuppInfo(x, cnt)))))
                        End If
                        cnt = cnt + 1
                    Loop Until cnt > 20

                    ' The saved value was written as "first^second", and its two parts are read
                    ' back with field. lstSIF is filled only when a SuppInfo row was found for the
                    ' id.
                    If Trim(field(SINFO, "^", 1)) <> String.Empty Then
                        lstSIF.Items.Add(field(SINFO, "^", 1))
                    End If
                    If Trim(field(SINFO, "^", 2)) <> String.Empty Then
                        lstSIF.Items.Add(field(SINFO, "^", 2))
                    End If
                End If
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub List3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List3.SelectedIndexChanged
        Dim sw As StreamWriter = Nothing
        Try
            If Not Me.Created Then Exit Sub
            Dim i As Integer = Me.List3.SelectedIndex
            ' Indexes 0 to 3 only rewrite the preview file and do not navigate. Index 4 displays
            ' that file, and index 5 blanks the browser.
            If i >= 0 AndAlso i <= 3 Then ' URL
                ' The PC name is looked up on demand, because it forms part of the file name.
                If Pcn Is Nothing OrElse Pcn = String.Empty Then
                    GetPCname()
                End If
                ' Append is False, so the file is overwritten each time. With Pcn "PC1" it is Path
                ' & "PC1v.html".
                sw = OpenWriter(Path & Pcn & "v.html", False) 'Append:=False
                ' This writes one image tag for the typed URL, in the form <img src="pic.jpg"
                ' hspace = "0">. Chr(34) supplies the double quotes.
                sw.WriteLine("    <img src=" & Chr(34) & txtURL.Text & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & ">")
                CloseWriter(sw, True)
            ElseIf i = 4 Then 'file
                WebBrowser1.Navigate(Path & Pcn & "v.html")
            ElseIf i = 5 Then 'Clear screen 
                WebBrowser1.Navigate("about:blank")
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' The Finally block closes the writer if WriteLine throws after it was opened.
            CloseWriter(sw, True)
        End Try
    End Sub

    Private Sub lstSI_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSI.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            If lstSI.SelectedIndex < 0 Then Exit Sub
            ' At most two columns can be chosen, and the limit is checked before anything is
            ' added.
            If lstSIF.Items.Count >= 2 Then
                MsgBox("You can only add two columns.        ", MsgBoxStyle.Information, "Two Columns")
                Exit Sub
            End If
            ' InList stops the same column being added twice. The stored value below is rewritten
            ' even when nothing was added.
            If Not InList(lstSIF, lstSI.Items.Item(lstSI.SelectedIndex)) Then
                lstSIF.Items.Add(lstSI.Items.Item(lstSI.SelectedIndex))
            End If

            Dim SIDs As String = String.Empty
            Dim x As Integer = -1
            SIDs = cmbSI.Text & "^" & cmbSIDes.Text
            ' If a SinfARu row already exists for this pair, column 4 is rewritten from the
            ' current list, for example "Colour^Size".
            x = SinfARu.Find(0, 3, SIDs, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
            SIDs = String.Empty
            If x >= 0 Then
                Dim SINFO As String = String.Empty
                If lstSIF.Items.Count > 0 Then SINFO = lstSIF.Items(0)
                If lstSIF.Items.Count > 1 Then SINFO = SINFO & "^" & lstSIF.Items(1)
                SinfARu(x, 4) = SINFO
            Else
                x = -1
                SIDs = cmbSI.Text & "^" & cmbSIDes.Text
                ' If no saved row exists, a new one is appended. Columns 0 to 3 are copied from
                ' the matching SinfAR row, and only lstSIF item 0 is stored. A later pick finds
                ' this row and rewrites column 4 with both columns.
                x = SinfAR.Find(0, 3, SIDs, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                If x >= 0 Then
                    SinfARu.AppendRows(1)
                    SinfARu(SinfARu.UpperBound(1), 0) = SinfAR(x, 0)
                    SinfARu(SinfARu.UpperBound(1), 1) = SinfAR(x, 1)
                    SinfARu(SinfARu.UpperBound(1), 2) = SinfAR(x, 2)
                    SinfARu(SinfARu.UpperBound(1), 3) = SinfAR(x, 3)
                    SinfARu(SinfARu.UpperBound(1), 4) = lstSIF.Items(0)
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub chkExplorer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExplorer.CheckedChanged
        Try
            If Not Me.Created Then Exit Sub
            ' LoadSet skips the update while settings are being loaded into the form, so that
            ' loading does not trigger a save.
            If LoadSet Then Exit Sub
            ' A change to this box runs the same update routine as the update button straight
            ' away.
            cmdUpdate_Click(cmdUpdate, New EventArgs)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub chkRes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRes.CheckedChanged
        Try
            If Not Me.Created Then Exit Sub
            ' The two resolution boxes exclude each other. Clearing the other box raises its
            ' handler, but that handler acts only when its box is checked, so the two handlers do
            ' not loop.
            If chkRes.Checked Then Me.chkRes1024.Checked = False
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub chkRes1024_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRes1024.CheckedChanged
        Try
            If Not Me.Created Then Exit Sub
            If chkRes1024.Checked Then Me.chkRes.Checked = False
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub chkShowScreen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowScreen.CheckedChanged
        Try
            If Not Me.Created Then Exit Sub
            ' This setting goes into shared state as soon as the box changes, while the other
            ' trace options are captured only when cmdTrace is clicked.
            TestTraceScreen = chkShowScreen.Checked
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSI_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSI.Enter
        Try
            ' Focus is shown by the Tab_On background. Under the two listed codes the text is also
            ' made white and bold, and case does not matter in the match because of Option Compare
            ' Text.
            lstSI.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSI.ForeColor = Color.White
                SetFontBold(lstSI, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstSI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSI.Leave
        Try
            ' Leaving the list restores the Tab_Off background. Under the same codes it also
            ' restores black, non-bold text.
            lstSI.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSI.ForeColor = Color.Black
                SetFontBold(lstSI, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstSIF_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSIF.Enter
        Try
            ' This gives lstSIF the same focus highlight as lstSI.
            lstSIF.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSIF.ForeColor = Color.White
                SetFontBold(lstSIF, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstSIF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSIF.Leave
        Try
            ' This restores lstSIF's normal look when focus leaves.
            lstSIF.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSIF.ForeColor = Color.Black
                SetFontBold(lstSIF, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstV_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstV.Enter
        Try
            ' This gives lstV the same focus highlight as lstSI.
            lstV.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstV.ForeColor = Color.White
                SetFontBold(lstV, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstV_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstV.Leave
        Try
            ' This restores lstV's normal look when focus leaves.
            lstV.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstV.ForeColor = Color.Black
                SetFontBold(lstV, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstWeb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWeb.Enter
        Try
            ' For lstWeb only the colours change, and the font weight stays as it is.
            lstWeb.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstWeb.ForeColor = Color.White
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub lstWeb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWeb.Leave
        Try
            ' Leaving lstWeb restores the background and, under the two codes, the black text.
            lstWeb.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstWeb.ForeColor = Color.Black
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtECPID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtECPID.Enter
        Try
            ' The ECP text boxes change only their background on focus.
            txtECPID.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtECPID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtECPID.Leave
        Try
            ' This restores the ECP ID background when focus leaves.
            txtECPID.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtECPPW_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtECPPW.Enter
        Try
            ' The password box gets the same background highlight as the ID box.
            txtECPPW.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub txtECPPW_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtECPPW.Leave
        Try
            ' This restores the password box background when focus leaves.
            txtECPPW.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
