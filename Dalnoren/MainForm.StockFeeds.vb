Option Compare Text
Option Strict Off
Option Explicit On
Imports System.IO
Imports XArrayDBObject.XArrayDB

Namespace Dalnoren
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Private Sub LoadElrotraC(ByVal LoadFile As Boolean)
        'This sub will check the age of the file ARCLL.dl. If it is not present or is 3 hours old or more,
        'then the latest stock and price information is downloaded.

        Dim i As Integer
        Dim TotalRecords As Integer
        Dim sFile As Integer
        Dim ThisLine As String
        Dim PartNum As String
        Dim PartSupp As String
        Dim PartDesc As String
        Dim PartCost As String
        Dim PartStock As String
        Dim DateTimeModified As String
        Dim PartBrand As String
        Dim PartBin As String
        Dim Argum As String
        Dim DataOK As Boolean
        Dim ProgCaption As String
        Dim Downloaded As Boolean

        Try
            ProgCaption = Me.Text

            DataOK = False
            If Not File.Exists(Path & "ARCLL.dl") Then
                DataOK = True
            Else
                DateTimeModified = FileDateTime(Path & "ARCLL.dl")
                If DateDiff("h", DateTimeModified, Now) >= 3 Then
                    DataOK = True
                End If

            End If

            If DataOK Then
ElrotraCPricing:
                LoadFile = True 'V8.0 Force load file after download.
                Downloaded = True

                If Not File.Exists(Path & "upfile.exe") Then  'V6.1 The up file executable must be present before you do the download,
                    'as you have deleted the .dl file and the next time you open Dalnoren, you will not load the new file, but 
                    'the old one.
                    DownloadFile("https://downloads.partsupdate.example/tools/upfile.exe", Path & "upfile.exe", False)
                End If

                Me.Enabled = False

                Me.Text = "    PLEASE WAIT.....   DOWNLOADING LATEST STOCK AND PRICE INFORMATION"
                Me.Cursor = Cursors.WaitCursor
                DownloadFile("https://downloads.partsupdate.example/feeds/a/arcnew.zip", Path & "arcnew.zip", False)
                Application.DoEvents()
                File.Create(Path & "ARCLL.dl").Dispose()
                Shell("""" & Path & "upfile.exe"" """ & Path & "arcnew.zip""", AppWinStyle.Hide, True)
                Me.Enabled = True
                Me.Text = ProgCaption

            End If


            If LoadFile Then

                If Not File.Exists(Path & "arc.dl") AndAlso Not Downloaded Then
                    GoTo ElrotraCPricing
                End If
                ArncAr = xArrayCOM.newXArrayDB
                ArncAr.Clear()


                TotalRecords = 0
                sFile = FreeFile()
                FileOpen(sFile, Path & "arc.dl", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

                Do Until EOF(sFile)
                    LineInput(sFile)
                    TotalRecords = TotalRecords + 1
                Loop
                FileClose(sFile)

                If TotalRecords = 0 Then
                    If InStr(ProgCaption, "BACKUP SERVER", CompareMethod.Text) = 0 AndAlso Not Downloaded Then GoTo ElrotraCPricing
                    MsgBox("Please quit and reload Dalnoren+ to download the latest Price/Stock information.   ", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Download Stock/Price Information")
                    Exit Sub
                End If
                Application.DoEvents()
                ArncAr.ReDim(0, TotalRecords - 1, 0, 7)
                i = -1
                sFile = FreeFile()
                FileOpen(sFile, Path & "arc.dl", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
                Do Until EOF(sFile)
                    ThisLine = LineInput(sFile)

                    i = i + 1

                    PartNum = [field](ThisLine, "^", 1)
                    PartSupp = [field](ThisLine, "^", 2)
                    PartDesc = [field](ThisLine, "^", 3)
                    PartCost = [field](ThisLine, "^", 4)
                    PartStock = [field](ThisLine, "^", 5)
                    PartBrand = [field](ThisLine, "^", 6)
                    PartBin = [field](ThisLine, "^", 7)
                    Argum = [field](ThisLine, "^", 8)

                    ArncAr(i, 0) = PartNum
                    ArncAr(i, 1) = PartSupp
                    ArncAr(i, 2) = PartDesc
                    ArncAr(i, 3) = PartCost
                    ArncAr(i, 4) = PartStock
                    ArncAr(i, 5) = PartBrand
                    ArncAr(i, 6) = PartBin
                    ArncAr(i, 7) = Argum

                Loop
                FileClose(sFile)

                tdbAPartInfo.Cols(GetAPartGridCol(2)).Caption = "Sell"
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Caption = "Retail"
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Caption = "Free"
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Caption = "Brand Supplier"
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Caption = "Branch"
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Caption = "Bin Loc"


                tdbAPartInfo.Cols(GetAPartGridCol(1)).Width = 160
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Width = 60
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Width = 120
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Width = 150
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Width = 100

                tdbAPartInfo.Cols(GetAPartGridCol(4)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(7)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(5)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(8)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop

                tdbAPartInfo.Cols(GetAPartGridCol(8)).Move(7)
                ArncAr.QuickSort(ArncAr.LowerBound(1), ArncAr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

            End If

            Exit Sub

        Catch ex As Exception

            Me.Enabled = True
            Me.Text = ProgCaption
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Exit Sub

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub LoadSyvofen(ByVal LoadFile As Boolean)
        'This sub will check the age of the file qll.dl. If it is not present or is 3 hours old or more,
        'then the latest stock and price information is downloaded.

        Dim ProgCaption As String
        Dim Downloaded As Boolean
        Dim TotalRecords As Integer
        Dim i As Integer
        Dim ThisLine As String
        Dim DateTimeModified As String
        Dim DataOK As Boolean
        Dim FilePrefix As String = String.Empty

        Try

            i = 0

            ProgCaption = Me.Text

            If Not File.Exists(Path & "qcb" & Pcn) Then
                Dim whatsNewForm As New frmWhatsNew
                whatsNewForm.xWhichScreen = "17"
                whatsNewForm.ShowDialog()
            End If

            SyvofenBranchs = String.Empty 'We now always send the webservice the actual branch that the part resides at,
            'the pseudo database already does the translation.

            SyvofenEmails = String.Empty
            SyvofenVelvotoBranch = False
            If File.Exists(Path & "qcb" & PCname) Then
                Dim sR As StreamReader = OpenReader(Path & "qcb" & Pcn)
                Do Until sR.EndOfStream OrElse i > 2
                    If i = 0 Then
                        SyvofenBranchs = sR.ReadLine
                    End If
                    If i = 1 Then
                        SyvofenEmails = sR.ReadLine
                    End If
                    If i = 2 Then
                        SyvofenVelvotoBranch = (Val(sR.ReadLine) <> 0)
                    End If

                    i = i + 1
                Loop
                CloseReader(sR, True)
                If SyvofenVelvotoBranch Then
                    tdbAPartInfo.Cols(GetAPartGridCol(1)).Visible = False
                    tdbAPartInfo.Cols(GetAPartGridCol(5)).Visible = True
                    tdbAPartInfo.Cols(GetAPartGridCol(5)).Caption = "Cost x 2"
                    tdbAPartInfo.Cols(GetAPartGridCol(12)).Visible = True
                End If

            End If

            DataOK = False
            If Not File.Exists(Path & "qll.dl") Then
                DataOK = True
            Else
                DateTimeModified = FileDateTime(Path & "qll.dl")
                If DateDiff("h", DateTimeModified, Now) >= 3 Then
                    DataOK = True
                End If

            End If

            If DataOK Then

SyvofenPricing:
                LoadFile = True 'Force load file after download.
                Downloaded = True
                Me.Enabled = False

                Me.Text = "    PLEASE WAIT.....   DOWNLOADING LATEST STOCK AND PRICE INFORMATION"
                Me.Cursor = Cursors.WaitCursor
                If File.Exists(Path & "qco.zip") Then
                    FilePrefix = "KillQCO"
                    File.Delete(Path & "qco.zip")
                End If
                FilePrefix = String.Empty
                DownloadFile("https://downloads.partsupdate.example/feeds/q/qco.zip", Path & "qco.zip", False)
                File.Create(Path & "qll.dl").Dispose()
                Application.DoEvents()
                If Not File.Exists(Path & "upfile.exe") Then  'V6.1 The up file executable must be present before you do the download,
                    'as you have deleted the .dl file and the next time you open Dalnoren, you will not load the new file, but 
                    'the old one.
                    DownloadFile("https://downloads.partsupdate.example/tools/upfile.exe", Path & "upfile.exe", False)
                End If
                Application.DoEvents()
                Shell("""" & Path & "upfile.exe"" """ & Path & "qco.zip""", AppWinStyle.Hide, True)
                Application.DoEvents()
                Me.Enabled = True

                Me.Text = ProgCaption
                Me.Cursor = Cursors.Default

            End If

            If LoadFile Then

                If Not File.Exists(Path & "qco.dl") AndAlso Not Downloaded Then
                    GoTo SyvofenPricing
                End If


                ArncAr = xArrayCOM.newXArrayDB


                TotalRecords = 0

                Dim sR As StreamReader = OpenReader(Path & "qco.dl")
                Do Until sR.EndOfStream
                    ThisLine = sR.ReadLine
                    TotalRecords += 1
                Loop
                CloseReader(sR, True)

                If TotalRecords = 0 Then
                    If InStr(ProgCaption, "BACKUP SERVER", CompareMethod.Text) = 0 AndAlso Not Downloaded Then GoTo SyvofenPricing
                    MsgBox("Please quit and reload Dalnoren+ to download the latest Price/Stock information.   ", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Download Stock/Price Information")
                    Exit Sub
                End If
                Application.DoEvents()
                ArncAr.ReDim(0, TotalRecords - 1, 0, 30) 'Extra columns for carcode info.
                i = -1


                sR = OpenReader(Path & "qco.dl")
                Do Until sR.EndOfStream
                    ThisLine = sR.ReadLine
                    i = i + 1

                    ArncAr(i, 0) = Mid([field](ThisLine, "^", 1), 4)
                    ArncAr(i, 1) = [field](ThisLine, "^", 2)
                    ArncAr(i, 2) = [field](ThisLine, "^", 3)
                    ArncAr(i, 3) = [field](ThisLine, "^", 4)
                    ArncAr(i, 4) = [field](ThisLine, "^", 5)
                    ArncAr(i, 5) = [field](ThisLine, "^", 6)
                    ArncAr(i, 6) = [field](ThisLine, "^", 7)
                    ArncAr(i, 7) = [field](ThisLine, "^", 8)
                    ArncAr(i, 8) = [field](ThisLine, "^", 9)
                    ArncAr(i, 9) = [field](ThisLine, "^", 10)
                    ArncAr(i, 10) = [field](ThisLine, "^", 11)
                    ArncAr(i, 11) = [field](ThisLine, "^", 12)
                    ArncAr(i, 12) = [field](ThisLine, "^", 13)
                    ArncAr(i, 13) = [field](ThisLine, "^", 14)
                    ArncAr(i, 14) = [field](ThisLine, "^", 15)
                    ArncAr(i, 15) = [field](ThisLine, "^", 16)
                    ArncAr(i, 16) = [field](ThisLine, "^", 17)
                    ArncAr(i, 17) = [field](ThisLine, "^", 18)
                    ArncAr(i, 18) = [field](ThisLine, "^", 19)

                Loop

                CloseReader(sR, True)
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Caption = "Part Number"
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Caption = "Supplier"
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Caption = "Description"
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Caption = "Cost"
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Caption = "Group"
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Caption = "RRP"
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Caption = "Group"
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Caption = "Trade"
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Caption = "Branch"
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Caption = "Stock"

                tdbAPartInfo.Cols(GetAPartGridCol(0)).Width = 145
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Width = 95
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Width = 200
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Width = 50
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Width = 50
                tdbAPartInfo.Cols(GetAPartGridCol(4)).Width = 50
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Width = 50
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Width = 50
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Width = 130
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Width = 50

                tdbAPartInfo.Cols(GetAPartGridCol(5)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(4)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(7)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(8)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(12)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(GetAPartGridCol(11)).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop

                tdbAPartInfo.Cols(GetAPartGridCol(4)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(5)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(6)).Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Visible = False
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(12)).Visible = True
                tdbAPartInfo.Cols(GetAPartGridCol(11)).Visible = True
                ArncAr.QuickSort(ArncAr.LowerBound(1), ArncAr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

            End If

        Catch ex As Exception

            Me.Enabled = True
            Me.Text = ProgCaption
            Me.Cursor = Cursors.Default
            If FilePrefix = "KillQCO" Then
                If File.Exists(Path & "qco.zip") Then
                    File.Move(Path & "qco.zip", Path & Format(Now, "HHmmss", False) & "qco.zip")
                End If
            Else
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End If

        End Try

    End Sub

End Class
End Namespace
