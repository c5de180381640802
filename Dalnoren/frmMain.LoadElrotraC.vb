Option Compare Text
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub ReWriteVRM()

        If ShowLastVRM = 0 Then
            Exit Sub
        End If
        'write  each line from vrm array (except current vrm)
        WriteAClog("ReWriteVRM - Start")

        Dim frV As Long, vTmp As String, CurrVrm As String
        Dim NextVRM As Integer, vereg As String

        vereg = Me.cmbVrm.Text
        vTmp = ""
        'need to find current line in array first
        If IO.File.Exists(VRMPath + "lvV8.lck") Then
            Dim dt As String = FileDateTime(VRMPath + "lvV8.lck")
            Do While Dir(VRMPath + "lvV8.lck") <> ""
                If DateDiff("s", dt, Now) > 10 Then Kill(VRMPath + "lvV8.lck")
                DoingEvents = True : System.Windows.Forms.Application.DoEvents() : DoingEvents = False
            Loop
        End If

        Dim NewFile = IO.File.Create(VRMPath + "lvV8.lck")
        NewFile.Dispose()
        vTmp = ""
        For NextVRM = 0 To UBound(VrmAr)
            If Trim(field(VrmAr(NextVRM), "^", 1)) = Trim(field(cmbVrm.Text, "-", 1)) Then
                vTmp = VrmAr(NextVRM)
                Exit For
            End If
        Next
        NextVRM = 0

        ReDim VrmAr(NextVRM)
        VrmAr(0) = vTmp
        vereg = Trim(field(vTmp, "^", 1))
        Dim i As Integer, tempAr() As String

        ReDim tempAr(0) : tempAr(0) = ""
        NextVRM = -1
        If IO.File.Exists(VRMPath + "lvV8.lck") AndAlso IO.File.Exists(VRMPath + "lvV8.dl") Then
            frV = FreeFile()
            FileOpen(frV, VRMPath + "lvV8.dl", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            'Temp file to update the relevant line
            Do Until EOF(frV)

                vTmp = LineInput(frV)
                vTmp = Enc.Decr(vTmp, False)
                If Trim(vTmp) = "" Then Continue Do

                NextVRM += 1
                If NextVRM > 1000 Then Exit Do
                CurrVrm = field(vTmp, "^", 1)

                If CurrVrm = vereg Then
                    Continue Do
                Else
                    ReDim Preserve tempAr(NextVRM) : tempAr(NextVRM) = vTmp
                End If
            Loop
            FileClose(frV)
            Kill(VRMPath + "lvV8.dl")
            'write the new VRM array first and then the (last 20?) extra lines from the temp array.

            frV = FreeFile()
            FileOpen(frV, VRMPath + "lvV8.dl", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            'Write new file with relevant line updated
            vTmp = VrmAr(0)
            vTmp = Enc.Encr(vTmp, False)
            PrintLine(frV, vTmp)

            For i = 0 To UBound(tempAr)
                If Trim(tempAr(i)) = "" Then Continue For
                vTmp = tempAr(i)
                vTmp = Enc.Encr(vTmp, False)
                PrintLine(frV, vTmp)
                If i <= 19 Then 'only 20
                    cmbVrm.Items.Add(field(tempAr(i), "^", 1) & " - " & field(tempAr(i), "^", 3))
                End If
            Next
            FileClose(frV)
        Else
            NextVRM += 1
            frV = FreeFile()
            FileOpen(frV, VRMPath + "lvV8.dl", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            'Write new file with relevant line updated
            vTmp = VrmAr(0)
            vTmp = Enc.Encr(vTmp, False)
            PrintLine(frV, vTmp)
            FileClose(frV)
            cmbVrm.Items.Add(field(VrmAr(0), "^", 1) & " - " & field(VrmAr(NextVRM), "^", 3))
        End If
        IO.File.Delete(VRMPath + "lvV8.lck")
        Dim reWrite As Integer = 0
        For i = 0 To UBound(tempAr)
            If Trim(tempAr(i)) = "" Then Continue For
            reWrite += 1
            ReDim Preserve VrmAr(reWrite) : VrmAr(reWrite) = tempAr(i)
        Next

        WriteAClog("ReWriteVRM - End")
    End Sub


    Private Sub lblRSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRSS.Click

        frmWebBrowser.Url = "https://www.parts-catalogue.example/acWeb/download/v9rss/index.html"
        frmWebBrowser.ShowDialog()

    End Sub

    Private Sub lblRSS_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRSS.MouseHover '21/06/2013

        Me.Cursor = Cursors.Hand
        C1SuperTooltip1.SetToolTip(lblRSS, "Click here to view full RSS feed")

    End Sub

    Private Sub CheckForTestAccount()
        'check for test account
        Dim ds As DataSet
        ds = acwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, 258)
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                testV8 = True
            End If
        End If
    End Sub
    Private Sub LoadElrotraC(ByVal LoadFile As Boolean)
        Dim frSN As Integer, line As Integer
        Dim QLTemp As String, msg As String = Me.Text

        Dim CatNo As String
        Dim Description As String
        Dim SellPrice As String
        Dim RetailPrice As String
        Dim Branch As String, BinLoc As String
        Dim DateTempLoad As String
        Dim download As Boolean
        Dim cErr As Object
        Try
            WriteAClog("Elrotra Elberia start")
            Progress.Show()
            Progress.lblInfo.Text = "DOWNLOADING LATEST STOCK AND PRICE INFORMATION"
            DoingEvents = True : System.Windows.Forms.Application.DoEvents() : DoingEvents = False
            download = False
            If IO.File.Exists(Path & "ARCLL.dl") Then
                DateTempLoad = FileDateTime(Path & "ARCLL.dl")
                If DateDiff("h", DateTempLoad, Now) >= 3 Then
                    download = True
                End If
            Else
                download = True
            End If

            If download = True Then
Redo:
                LoadFile = True        '29/05/13
                download = True
                If Not IO.File.Exists(Path & "upfile.exe") Then
                    DownloadFile("https://www.parts-catalogue.example/acweb/download/arnc/upfile.exe", Path & "upfile.exe", False)
                End If
                Me.Enabled = False
                Me.Text = "    PLEASE WAIT.....   DOWNLOADING LATEST STOCK AND PRICE INFORMATION"
                Cursor = Cursors.WaitCursor
                DownloadFile("https://www.parts-catalogue.example/download/arnc/arcnew.zip", Path & "arcnew.zip", False)
                DoingEvents = True : System.Windows.Forms.Application.DoEvents() : DoingEvents = False
                IO.File.Create(Path & "ARCLL.dl").Dispose()
                Call Shell("""" & Path & "upfile.exe"" """ & Path & "arcnew.zip""", AppWinStyle.Hide, True)
                Me.Enabled = True
                Me.Text = msg
                DoingEvents = True : System.Windows.Forms.Application.DoEvents() : DoingEvents = False
            End If

            If LoadFile = True Then
                If Not IO.File.Exists(Path & "arc.dl") Then GoTo Redo
                ArncAr = xArrayCOM.newXArrayDB()
                ArncAr.Clear()
                line = 0
                frSN = FreeFile()
                FileOpen(frSN, Path & "arc.dl", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(frSN)
                    QLTemp = LineInput(frSN)
                    line = line + 1
                    DoingEvents = True : System.Windows.Forms.Application.DoEvents() : DoingEvents = False
                Loop
                FileClose(frSN)
                If line = 0 Then
                    If InStr(msg, "BACKUP SERVER") = 0 And Not download Then GoTo Redo
                    MsgBox("Please quit and reload Autocat+ to download the latest Price/Stock information.   ", MsgBoxStyle.Information, "Download Stock/Price Information")
                    Exit Sub
                End If
                DoingEvents = True : System.Windows.Forms.Application.DoEvents() : DoingEvents = False
                ArncAr.ReDim(0, line - 1, 0, 7)
                Dim rowcount As Integer = -1

                frSN = FreeFile()
                FileOpen(frSN, Path & "arc.dl", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

                Do While Not EOF(frSN)
                    QLTemp = LineInput(frSN)
                    rowcount += 1

                    CatNo = field(QLTemp, "^", 1)
                    Description = field(QLTemp, "^", 2)
                    SellPrice = field(QLTemp, "^", 3)
                    RetailPrice = field(QLTemp, "^", 4)
                    DateTempLoad = field(QLTemp, "^", 5)
                    Branch = field(QLTemp, "^", 6)
                    BinLoc = field(QLTemp, "^", 7)


                    ArncAr(rowcount, 0) = CatNo
                    ArncAr(rowcount, 1) = Description
                    ArncAr(rowcount, 2) = SellPrice
                    ArncAr(rowcount, 3) = RetailPrice
                    ArncAr(rowcount, 4) = DateTempLoad
                    ArncAr(rowcount, 5) = Branch
                    ArncAr(rowcount, 6) = BinLoc
                    ArncAr(rowcount, 7) = field(QLTemp, "^", 8)

                    DoingEvents = True : System.Windows.Forms.Application.DoEvents() : DoingEvents = False
                Loop
                FileClose(frSN)

                flxAutoPartDets.Cols(1).Caption = "Part Number"
                flxAutoPartDets.Cols(1).Width = 80
                flxAutoPartDets.Cols(2).Caption = "Description"
                flxAutoPartDets.Cols(2).Width = 150
                flxAutoPartDets.Cols(3).Caption = "Sell"
                flxAutoPartDets.Cols(4).Caption = "Retail"
                flxAutoPartDets.Cols(5).Caption = "Free"
                flxAutoPartDets.Cols(5).Width = 50
                flxAutoPartDets.Cols(6).Caption = "Branch"
                flxAutoPartDets.Cols(6).Width = 150
                flxAutoPartDets.Cols(7).Caption = "Bin Loc"
                flxAutoPartDets.Cols(7).Width = 80
                flxAutoPartDets.Cols(8).Caption = "Brand Supplier"


                flxAutoPartDets.ScrollBars = ScrollBars.Vertical
                flxAutoPartDets.Cols(GetAPartGridCol(APartGridCol.RetPrice)).TextAlign = TextAlignEnum.LeftTop

                flxAutoPartDets.Cols(GetAPartGridCol(APartGridCol.BinLoc)).TextAlign = TextAlignEnum.LeftTop
                flxAutoPartDets.Cols(GetAPartGridCol(APartGridCol.Free)).TextAlign = TextAlignEnum.LeftTop

                flxAutoPartDets.Cols(GetAPartGridCol(APartGridCol.EngNo)).TextAlign = TextAlignEnum.LeftTop
                flxAutoPartDets.Cols(GetAPartGridCol(APartGridCol.EngNo)).Move(7)

                ArncAr.QuickSort(ArncAr.LowerBound(1), ArncAr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
                DoingEvents = True : System.Windows.Forms.Application.DoEvents() : DoingEvents = False
            End If
            Progress.Hide()
            WriteAClog("Elrotra Elberia end")

            Exit Sub

        Catch ex As Exception
            E7000(cErr & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            Exit Sub
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ArnCInclude()
        Try
            If flxAutoPartDets.Row <= 0 Then Exit Sub
            Dim itm As Integer = flxAutoPartDets.Row
            With flxAutoPartDets.Rows(itm)
                Dim CatNo As String = .Item(1)
                If .Item(3) <> "SOLD" Then
                    Dim dr As DataRow
                    dr = ACDATASET.Tables("Included").NewRow()
                    dr("Part Number") = CatNo
                    dr("Product Line") = Me.flxCatParts.Rows(Me.flxCatParts.Row)("Description")
                    dr("Qty") = "1"
                    dr("Unit Price") = .Item(3) 'SellPrice
                    dr("Ext Price") = .Item(7)
                    dr("Branch") = .Item(6) 'Branch
                    ACDATASET.Tables("Included").Rows.Add(dr)
                    .Item(3) = "SOLD"
                    If SetFocGrid = 1 Then
                        Me.flxCatParts.Focus()
                    End If
                End If
            End With

        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Exclamation, "Error")

        End Try
    End Sub

    Private Sub btnQuit_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.MouseHover

        C1SuperTooltip1.SetToolTip(btnQuit, "Quit Autocat " + AutocatVer)

    End Sub

    Private Sub btnTiles_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTiles.MouseHover

        C1SuperTooltip1.SetToolTip(btnTiles, "Parameters/Reports")
    End Sub

    Private Sub picMail_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMail.MouseHover

        C1SuperTooltip1.SetToolTip(picMail, "Data/VRM query response")

    End Sub

    Private Sub btnVRM_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVRM.MouseHover

        C1SuperTooltip1.SetToolTip(btnVRM, "Enter Data/VRM query")

    End Sub

    Private Sub btnWebSites_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWebSites.MouseHover

        C1SuperTooltip1.SetToolTip(btnWebSites, "Supplier websites")

    End Sub

    Private Sub btnPOS_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPOS.MouseHover

        C1SuperTooltip1.SetToolTip(btnPOS, "Return to Point Of Sale")

    End Sub


    Private Sub btnQuickGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuickGuide.Click

        frmWebBrowser.Url = "https://www.parts-catalogue.example/acWeb/download/v91walkthrough/index91.html"
        frmWebBrowser.SuppressBtn = True   'added 16/03/2016
        frmWebBrowser.ShowDialog()

    End Sub
    Private Sub QuickCoInclude()
        Try
            If flxAutoPartDets.Row <= 0 Then Exit Sub
            Dim itm As Integer = flxAutoPartDets.Row
            With flxAutoPartDets.Rows(itm)
                Dim CatNo As String = .Item(1)
                If .Item(3) <> "SOLD" Then
                    Dim dr As DataRow
                    dr = ACDATASET.Tables("Included").NewRow()
                    dr("Part Number") = CatNo
                    dr("Product Line") = Me.flxCatParts.Rows(Me.flxCatParts.Row)("Description")
                    dr("Qty") = "1"
                    dr("Unit Price") = .Item(4) 'SellPrice
                    dr("Branch") = .Item(11) 'Branch
                    ACDATASET.Tables("Included").Rows.Add(dr)
                    .Item(3) = "SOLD"
                    If SetFocGrid = 1 Then
                        Me.flxCatParts.Focus()
                    End If
                End If
            End With

        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Exclamation, "Error")

        End Try
    End Sub
    Private Function PMSlineOK(ByVal Details As String) As Boolean
        PMSlineOK = True
        If CarWebKey <> "" Then
            If Trim(field(Details, ".", 1)) <> CarWebKey Then
                Return False
            End If
        End If
    End Function

    Private Sub flxCatNotes_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flxCatNotes.MouseDown
        Dim r As C1.Win.C1FlexGrid.Row = Me.flxCatNotes.Rows(Me.flxCatNotes.Row)
        lblShared.Visible = False
        If field(r("Shared"), "^", 1) = "X" Then
            lblShared.Text = "Shared Notes with :  " & field(r("Shared"), "^", 2)
            lblShared.Visible = True
        End If
        ACSetHighlightedLine(Me.flxCatNotes)
        Exit Sub
    End Sub
    Private Sub flxCatNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flxCatNotes.KeyDown
        ACSetHighlightedLine(Me.flxCatNotes)
    End Sub
    Private Sub flxPartInfo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles flxPartInfo.MouseDown
        ACSetHighlightedLine(Me.flxPartInfo)
    End Sub
    Private Sub flxPartInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flxPartInfo.KeyDown
        ACSetHighlightedLine(Me.flxPartInfo)
    End Sub
    Private Sub lstPrgGrp_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPrgGrp.MouseClick

        If SYBEMEXCode = "GTBL" And lstPrgGrp.Text = "Accesories & Consumables" Then
            frmCons.ShowDialog()
        End If

    End Sub

End Class
End Namespace
