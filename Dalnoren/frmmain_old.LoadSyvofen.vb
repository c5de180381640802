Option Compare Text
Imports System.IO
Imports System.Math
Imports Dalnoren.Globals
Imports C1.Win.C1FlexGrid.Util
Imports System.Drawing
Imports System.ComponentModel.TypeConverter
Imports Microsoft.VisualBasic
Imports XArrayDBObject
Imports System.Data.OleDb
Imports System.Reflection

Namespace Dalnoren
Partial Public Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub LoadElrotraC(ByVal LoadFile As Boolean)
        Dim x As Object
        Dim FileN As Integer, Ms As Integer
        Dim Counter As Integer, ACCode As String
        Dim DownloadNewFile As Boolean, xValue As String, xItms As String
        Dim xCost As String, xMinQty As String, xPOQty As String, xAvailQty As String, xField6 As String, SOType As String
        Dim FileLastCheckDate As String, SaveTitle As String
        SaveTitle = Me.Text
        Try
            DownloadNewFile = False
            If (IO.File.Exists(Path + "ARCLL.dl")) Then
                FileLastCheckDate = FileDateTime(Path + "ARCLL.dl")
                If DateDiff("h", FileLastCheckDate, Now) >= 3 Then DownloadNewFile = True
            Else
                DownloadNewFile = True
            End If

            If DownloadNewFile = True Then
DownloadLatest:
                LoadFile = True
                DownloadNewFile = True

                If Not File.Exists("upfile.exe") Then
                    DownloadFile("https://www.partscatalogue.example/acweb/download/stock/upfile.exe", Path + "upfile.exe", False)
                End If

                Me.Enabled = False
                Me.Text = "    PLEASE WAIT.....   DOWNLOADING LATEST STOCK AND PRICE INFORMATION"
                Me.Cursor = Cursors.WaitCursor

                DownloadFile("https://www.partscatalogue.example/download/stock/arcnew.zip", Path + "arcnew.zip", False)

                Application.DoEvents()
                System.IO.File.Create(Path + "ARCLL.dl")

                Shell(Path + "upfile.exe" + " " + Path + "arcnew.zip", AppWinStyle.Hide, True)

                Me.Enabled = True
                Me.Text = SaveTitle
            End If

            If LoadFile = True Then
                If Not File.Exists(Path + "arc.dl") Then
                    If DownloadNewFile = True Then Exit Sub
                    GoTo DownloadLatest
                End If
                ArncAr = xArrayCOM.newXArrayDB
                ArncAr.Clear()

                Counter = 0
                FileN = FreeFile()
                FileOpen(FileN, Path + "arc.dl", OpenMode.Input)
                Do Until EOF(FileN)
                    LineInput(FileN)
                    Counter = Counter + 1
                Loop
                FileClose(FileN)
                If Counter = 0 Then
                    If InStr(SaveTitle, "BACKUP SERVER", CompareMethod.Text) = 0 Then GoTo DownloadLatest
                    MsgBox("Please quit and reload Dalnoren+ to download the latest Price/Stock information.   ", vbInformation, "Download Stock/Price Information")
                    Exit Sub
                End If
                Application.DoEvents()

                ArncAr.ReDim(0, Counter, 0, 7)
                Ms = -1
                FileN = FreeFile()
                FileOpen(FileN, Path + "arc.dl", OpenMode.Input)
                Do Until EOF(FileN)
                    xValue = LineInput(FileN)
                    Ms = Ms + 1
                    ACCode = [Field](xValue, "^", 1)
                    xCost = [Field](xValue, "^", 2)
                    xAvailQty = [Field](xValue, "^", 3)
                    xMinQty = [Field](xValue, "^", 4)
                    xPOQty = [Field](xValue, "^", 5)
                    xField6 = [Field](xValue, "^", 6)
                    xItms = [Field](xValue, "^", 7)
                    SOType = [Field](xValue, "^", 8)

                    ArncAr(Ms, 0) = ACCode
                    ArncAr(Ms, 1) = xCost
                    ArncAr(Ms, 2) = xAvailQty
                    ArncAr(Ms, 3) = xMinQty
                    ArncAr(Ms, 4) = xPOQty
                    ArncAr(Ms, 5) = xField6
                    ArncAr(Ms, 6) = xItms
                    ArncAr(Ms, 7) = SOType
                Loop
                FileClose(FileN)
                ArncAr.QuickSort(ArncAr.LowerBound(1), ArncAr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            End If

        Catch exSQL As Exception
            Me.Enabled = True
            Me.Text = SaveTitle

            E7000(x & MethodBase.GetCurrentMethod().Name, exSQL, "", False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub LoadSyvofen(ByVal LoadFile As Boolean)
        Dim x As Object
        Dim Ms As Integer
        Dim Counter As Integer, xValue As String
        Dim DownloadNewFile As Boolean
        Dim FileLastCheckDate As String, SaveTitle As String
        Dim ErrCtl As String = ""

        Try
            Counter = 0
            SaveTitle = Me.Text

            If Not (System.IO.File.Exists(Path & "qcb" & Pcn)) Then
                Dim NewsForm As New frmWhatsNew
                NewsForm.xWhichScreen = "17"
                Call NewsForm.ShowDialog()
            End If

            'Read contents of details file
            SyvofenBranchs = String.Empty
            SyvofenEmails = String.Empty
            SyvofenVelvotoBranch = False
            If (File.Exists(Path & "qcb" & PCname)) Then
                Dim rdr As StreamReader = OpenReader(Path & "qcb" & Pcn)
                Do Until rdr.EndOfStream
                    If Counter > 2 Then Exit Do
                    If Counter = 0 Then SyvofenBranchs = rdr.ReadLine
                    If Counter = 1 Then SyvofenEmails = rdr.ReadLine
                    If Counter = 2 Then SyvofenVelvotoBranch = Not (Val(rdr.ReadLine) = 0)
                    Counter += 1
                Loop
                CloseReader(rdr, True)
            End If

            DownloadNewFile = False
            If (File.Exists(Path & "qll.dl")) Then
                FileLastCheckDate = FileDateTime(Path & "qll.dl")
                If DateDiff("h", FileLastCheckDate, Now) >= 3 Then DownloadNewFile = True
            Else
                DownloadNewFile = True
            End If

            If DownloadNewFile = True Then
DownloadLatest:
                LoadFile = True
                DownloadNewFile = True

                Me.Enabled = False
                Me.Text = "    PLEASE WAIT.....   DOWNLOADING LATEST STOCK AND PRICE INFORMATION"
                Me.Cursor = Cursors.WaitCursor

                If (File.Exists(Path & "qco.zip")) Then
                    ErrCtl = "KillQCO"
                    File.Delete(Path & "qco.zip")
                End If

                ErrCtl = String.Empty
                DownloadFile("https://www.partscatalogue.example/download/syvofen/syvofen.zip", Path + "qco.zip", False)


                System.IO.File.Create(Path & "qll.dl")

                Application.DoEvents()

                ' Run the file splitter/loader program last so that the zip file can be unzipped and have the contents deleted.
                If Not File.Exists(Path & "upfile.exe") Then
                    DownloadFile("https://www.partscatalogue.example/acweb/download/stock/upfile.exe", Path & "upfile.exe", False)
                End If

                Application.DoEvents()
                Shell("""" & Path & "upfile.exe"" """ & Path & "qco.zip""", AppWinStyle.Hide, True)

                Application.DoEvents()

                Me.Enabled = True
                Me.Text = SaveTitle
                Me.Cursor = Cursors.Default
            End If

            If LoadFile = True Then
                If Not File.Exists(Path & "qco.dl") Then
                    If DownloadNewFile = True Then Exit Sub
                    GoTo DownloadLatest
                End If
                ArncAr = xArrayCOM.newXArrayDB

                Dim SyvofenItems As Integer
                SyvofenItems = 0

                Dim rdr As StreamReader = OpenReader(Path & "qco.dl")
                Do Until rdr.EndOfStream
                    xValue = rdr.ReadLine
                    SyvofenItems += 1
                Loop
                CloseReader(rdr, True)

                If SyvofenItems = 0 Then
                    If InStr(SaveTitle, "BACKUP SERVER", CompareMethod.Text) = 0 Then GoTo DownloadLatest
                    MsgBox("Please quit and reload Dalnoren+ to download the latest Price/Stock information.   ", vbInformation, "Download Stock/Price Information")
                    Exit Sub
                End If

                Application.DoEvents()

                ArncAr.ReDim(0, SyvofenItems, 0, 30)
                Ms = -1

                rdr = OpenReader(Path & "qco.dl")
                Do Until rdr.EndOfStream
                    xValue = rdr.ReadLine
                    Ms = Ms + 1

                    'Strip off the QU ind part code
                    ArncAr(Ms, 0) = Mid(Field(xValue, "^", 1), 4)
                    ArncAr(Ms, 1) = Field(xValue, "^", 2)
                    ArncAr(Ms, 2) = Field(xValue, "^", 3)
                    ArncAr(Ms, 3) = Field(xValue, "^", 4)
                    ArncAr(Ms, 4) = Field(xValue, "^", 5)
                    ArncAr(Ms, 5) = Field(xValue, "^", 6)
                    ArncAr(Ms, 6) = Field(xValue, "^", 7)
                    ArncAr(Ms, 7) = Field(xValue, "^", 8)
                    ArncAr(Ms, 8) = Field(xValue, "^", 9)
                    ArncAr(Ms, 9) = Field(xValue, "^", 10)
                    ArncAr(Ms, 10) = Field(xValue, "^", 11)
                    ArncAr(Ms, 11) = Field(xValue, "^", 12)
                    ArncAr(Ms, 12) = Field(xValue, "^", 13)
                    ArncAr(Ms, 13) = Field(xValue, "^", 14)
                    ArncAr(Ms, 14) = Field(xValue, "^", 15)
                    ArncAr(Ms, 15) = Field(xValue, "^", 16)
                    ArncAr(Ms, 16) = Field(xValue, "^", 17)
                    ArncAr(Ms, 17) = Field(xValue, "^", 18)
                    ArncAr(Ms, 18) = Field(xValue, "^", 19)
                Loop
                CloseReader(rdr, True)

                ArncAr.QuickSort(ArncAr.LowerBound(1), ArncAr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            End If

        Catch exSQL As Exception
            Me.Enabled = True
            Me.Text = SaveTitle
            Me.Cursor = Cursors.Default
            If ErrCtl = "KillQCO" Then
                If File.Exists(Path & "qco.zip") Then
                    File.Move(Path & "qco.zip", Path & Format(Now, "HHmmss", False) & "qco.zip")
                End If
            Else
                E7000(x & MethodBase.GetCurrentMethod().Name, exSQL, "", False)
            End If
        End Try
    End Sub
    Private Function CheckExactEngcodeMatch(ByVal SuppData As String, ByVal EngData As String) As Boolean
        Dim x As Object
        CheckExactEngcodeMatch = False

        Try
            If Len(Trim(SuppData)) = Len(Trim(EngData)) Then CheckExactEngcodeMatch = True

        Catch exSQL As Exception

            E7000(x & MethodBase.GetCurrentMethod().Name, exSQL, "", False)
            Exit Function
        End Try
    End Function
    Private Function aValveLineOK(ByVal Details As String, ByVal details2 As String) As Boolean
        Dim x As Object
        aValveLineOK = True

        Try
            If VrmDets(1, 0) = String.Empty Then Exit Function
            If Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "UPART" Then
                If Not Details = String.Empty Then
                    If Not InStr(UCase(Details), "BLANK", CompareMethod.Text) > 0 Then
                        If (details2 = "Z") Or (details2 = "ZZ") Or (details2 = String.Empty) Then
                            aValveLineOK = False
                        End If
                    End If
                End If
            End If

        Catch exSQL As Exception

            E7000(x & MethodBase.GetCurrentMethod().Name, exSQL, "", False)
            Exit Function
        End Try
    End Function
    Private Sub ddlProdGrp_DropDownClosed(sender As Object, e As C1.Win.C1Input.DropDownClosedEventArgs) Handles ddlProdGrp.DropDownClosed
        If ddlProdGrp.Text <> "" Then
            Dim Sec As String = ""
            Dim words As String() = Me.ddlProdGrp.Text.Split(New Char() {"-"c})
            NoPartsSec = ""
            If words.Length = 2 Then
                Dim xItm As Integer = PrsGAr.Find(0, 2, Trim(words(1)))
                If xItm >= 0 Then
                    Sec = PrsGAr(xItm, 3)
                    lblInfo.Text = Sec
                    DisplayDets()
                    If Not NoPartsSec = "" Then
                        With frmConfig
                            .xScr = False
                            .xSgrp = lblInfo.Text
                            .xSOther = True
                        End With
                        frmConfig.ShowDialog()
                        DisplayDets()
                    End If
                    PopulateSinfo()
                    DisplayPartImage()
                    GetACPart()
                End If
            End If
        End If
    End Sub
    Private Sub flxCatParts_Click(sender As Object, e As EventArgs) Handles flxCatParts.Click
        Dim SRws As C1.Win.C1FlexGrid.Row

        SRws = flxCatParts.Rows(flxCatParts.Row)

        PopulateSinfo()
        DisplayPartImage()
        GetACPart()
        DisplayPDF()
    End Sub
    Private Sub PopulateSinfo()
        Dim i As Object, k As Object, Xno As String, XHead As String, Xinfo As String, Row As C1.Win.C1FlexGrid.Row, xItem As Integer, XPos As Integer, dt As DataTable, dr As DataRow
        flxPartInfo.Clear()
        flxPartInfo.DataSource = Nothing
        If Not flxCatParts.DataSource Is Nothing Then
            Row = flxCatParts.Rows(flxCatParts.Row)
            Xno = Row("Sec")
            XHead = ""
            Xinfo = ""

            XPos = 1

            If Not Xno = "" Then
                xItem = SuppInfo.Find(0, 0, Xno)
                If xItem = -1 Then
                    AddDataHeader(Xno)
                    xItem = SuppInfo.Find(0, 0, Xno)
                End If

                If ACDATASET.Tables("CatPartInfo") Is Nothing Then
                    dt = New DataTable("CatPartInfo")
                    k = New DataColumn("x1", Type.GetType("System.String"))
                    dt.Columns.Add(k)
                    k = New DataColumn("x2", Type.GetType("System.String"))
                    dt.Columns.Add(k)
                    k = New DataColumn("x3", Type.GetType("System.String"))
                    dt.Columns.Add(k)
                    k = New DataColumn("x4", Type.GetType("System.String"))
                    dt.Columns.Add(k)
                    ACDATASET.Tables.Add(dt)
                End If

                ACDATASET.Tables("CatPartInfo").Rows.Clear()

                dr = ACDATASET.Tables("CatPartInfo").NewRow

                If Not xItem < 0 Then
                    For i = 1 To 20
                        Xinfo = Row.Item("Xinfo" & i)

                        If Not Xinfo = "" Then
                            XHead = SuppInfo(xItem, i)

                            dr("x" & XPos) = XHead
                            dr("x" & XPos + 1) = Xinfo
                            XPos = XPos + 2
                            If XPos > 4 Then
                                XPos = 1
                                ACDATASET.Tables("CatPartInfo").Rows.Add(dr)
                                dr = ACDATASET.Tables("CatPartInfo").NewRow
                            End If
                        End If
                    Next

                    If Not IsDBNull(dr(0)) Then ACDATASET.Tables("CatPartInfo").Rows.Add(dr)

                End If

                flxPartInfo.DataSource = ACDATASET.Tables("CatPartInfo")

                flxPartInfo.Cols(0).Visible = False

                flxPartInfo.AutoResize = True

                flxPartInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both

                flxPartInfo.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                flxPartInfo.Rows.Fixed = 0
                flxPartInfo.Styles.EmptyArea.BackColor = Color.WhiteSmoke
                flxPartInfo.Cols(1).Style = FontBoldStyle
                flxPartInfo.Cols(3).Style = FontBoldStyle
            End If
        End If
    End Sub
    Private Sub DisplayPartImage()
        Dim ImgFilePath As String, SwImg As StreamWriter
        If Not flxCatParts.DataSource Is Nothing Then
            ImgFilePath = flxCatParts.Rows(flxCatParts.Row).Item("ImgPath")
            SwImg = Nothing

            If Not ImgFilePath = "" Then
                If ImgFilePath.Contains("~") Then
                    ImgFilePath = ImgFilePath.Remove(ImgFilePath.IndexOf("~"))
                End If
                SwImg = OpenWriter(Path & Pcn & "v.html", False)
                If ImageProp = 0 Then
                    SwImg.WriteLine("<body oncontextmenu=" + Chr(34) + "return false" + Chr(34) + ">")
                End If

                SwImg.WriteLine("    <img src=" + Chr(34) & PicURL & ImgFilePath + Chr(34) & " hspace = " & Chr(34) + "0" + Chr(34) + Chr(34) + "></font></tr></td>")
                SwImg.WriteLine("</body>")

                CloseWriter(SwImg, True)

                webPartPic.Navigate(Path & Pcn & "v.html")
            Else
                webPartPic.Navigate("about:blank")
            End If
        End If
    End Sub
    Private Sub flxCatParts_DataBindingComplete(sender As Object, e As EventArgs) Handles flxCatParts.DataBindingComplete
        For Each rw As C1.Win.C1FlexGrid.Row In flxCatParts.Rows
            If rw.Index >= flxCatParts.Rows.Fixed Then flxCatParts.SetCellImage(rw.Index, 4, CType(My.Resources.ResourceManager.GetObject("GridPicture"), Image))
        Next
    End Sub
    Private Sub SetImageCol()
        flxCatParts.Cols(4).Clear(C1.Win.C1FlexGrid.ClearFlags.Content)

        For Each rw As C1.Win.C1FlexGrid.Row In flxCatParts.Rows
            If rw.Index > 0 Then
                If ReturnPDFXinfoPostion(rw) > 0 Then
                    flxCatParts.SetCellImage(rw.Index, flxCatParts.Cols(4).Index, CType(My.Resources.ResourceManager.GetObject("GridPicture2"), Image))
                Else
                    If rw("ImgPath") <> "" Then
                        flxCatParts.SetCellImage(rw.Index, flxCatParts.Cols(4).Index, CType(My.Resources.ResourceManager.GetObject("GridPicture"), Image))
                    End If
                End If
            End If
        Next

    End Sub
End Class
End Namespace
