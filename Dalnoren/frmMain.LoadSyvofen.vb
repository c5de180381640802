Option Compare Text

Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports C1.Win.C1Input

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Windows Form Designer generated code "

#End Region

    Private Sub LoadSyvofen(LoadFile As Boolean)

        Dim CurrentProc As Object
        Dim PreviousProc As String = String.Empty
        Dim WinTitle As String = Me.Text

        Try

            Progress.Show()
            Progress.BringToFront()
            Progress.lblInfo.Text = "DOWNLOADING LATEST STOCK AND PRICE INFORMATION"

            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False

            Dim TimePassed As Integer = 0
            Dim Data As String

            Dim LineCount As Integer
            Dim LastDL As String
            Dim CDLF As Boolean
            Dim Downloaded As Boolean = False

            If Not File.Exists(Path & "qcb" & Pcn) Then 'show what's new ONCE only
                Dim xFrm As New frmWhatsNew
                xFrm.xWhichScreen = "17"
                xFrm.ShowDialog()
            End If

            SyvofenBranchs = String.Empty
            SyvofenEmails = String.Empty
            SyvofenVelvotoBranch = False
            If File.Exists(Path & "qcb" & Pcn) Then
                Dim InFileQ As StreamReader = OpenReader(Path & "qcb" & Pcn)
                Do While InFileQ.EndOfStream = False
                    If LineCount = 0 Then SyvofenBranchs = InFileQ.ReadLine()
                    If LineCount = 1 Then SyvofenEmails = InFileQ.ReadLine()
                    If LineCount = 2 Then SyvofenVelvotoBranch = Val(InFileQ.ReadLine())
                    LineCount += 1
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                Loop
                CloseReader(InFileQ, True)
                If SyvofenVelvotoBranch = True Then
                    flxAutoPartDets.Cols(2).Visible = False
                    flxAutoPartDets.Cols(6).Visible = True
                    flxAutoPartDets.Cols(6).Caption = "Cost x 2"
                    flxAutoPartDets.Cols(11).Visible = True

                End If
            End If

            CDLF = False
            If File.Exists(Path & "qll.dl") Then
                LastDL = FileDateTime(Path & "qll.dl")
                If DateDiff("h", LastDL, Now) >= 3 Then
                    CDLF = True
                End If
            Else
                CDLF = True
            End If

            If Not CDLF Then GoTo DontLoad


tryagain:

            LoadFile = True
            Downloaded = True
            Enabled = False
            Me.Text = "    PLEASE WAIT.....   DOWNLOADING LATEST STOCK AND PRICE INFORMATION"
            Me.Cursor = Cursors.WaitCursor

            If File.Exists(Path & "qco.zip") Then
                PreviousProc = "KillQCO"
                File.Delete(Path & "qco.zip")
            End If
            PreviousProc = String.Empty
            DownloadFile("https://www.catalogue-updates.example/download/stockfeed/stockfeed.zip", Path & "qco.zip", False)

            File.Create(Path & "qll.dl").Dispose()

            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False

            If Not File.Exists(Path & "upfile.exe") Then DownloadFile("https://www.catalogue-updates.example/acweb/download/arnc/upfile.exe", Path & "upfile.exe", False)
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False
            Shell("""" & Path & "upfile.exe"" """ & Path & "qco.zip""", AppWinStyle.Hide, True)

            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False

            Enabled = True
            Me.Text = WinTitle
            Me.Cursor = Cursors.Default
            DoingEvents = True
            Application.DoEvents()
            DoingEvents = False

DontLoad:
            If LoadFile Then
                If Not File.Exists(Path & "qco.dl") Then GoTo tryagain

                ArncAr = xArrayCOM.newXArrayDB()
                LineCount = 0
                Dim InFile As StreamReader = OpenReader(Path & "qco.dl")
                Do While InFile.EndOfStream = False
                    Data = InFile.ReadLine()
                    LineCount += 1
                Loop
                CloseReader(InFile, True)
                If LineCount = 0 Then
                    If InStr(WinTitle, "BACKUP SERVER", CompareMethod.Text) = 0 And Not Downloaded Then GoTo tryagain
                    MsgBox("Please quit and reload Dalnoren+ to download the latest Price/Stock information.   ", MsgBoxStyle.Information, "Download Stock/Price Information")
                    Return
                End If

                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False

                ArncAr.ReDim(0, LineCount - 1, 0, 30)

                TimePassed = -1
                InFile = OpenReader(Path & "qco.dl")
                Do While InFile.EndOfStream = False
                    Data = InFile.ReadLine()
                    TimePassed += 1
                    ArncAr(TimePassed, 0) = Mid(field(Data, "^", 1), 4)
                    ArncAr(TimePassed, 1) = field(Data, "^", 2)
                    ArncAr(TimePassed, 2) = field(Data, "^", 3)
                    ArncAr(TimePassed, 3) = field(Data, "^", 4)
                    ArncAr(TimePassed, 4) = field(Data, "^", 5)
                    ArncAr(TimePassed, 5) = field(Data, "^", 6)
                    ArncAr(TimePassed, 6) = field(Data, "^", 7)
                    ArncAr(TimePassed, 7) = field(Data, "^", 8)
                    ArncAr(TimePassed, 8) = field(Data, "^", 9)
                    ArncAr(TimePassed, 9) = field(Data, "^", 10)
                    ArncAr(TimePassed, 10) = field(Data, "^", 11)
                    ArncAr(TimePassed, 11) = field(Data, "^", 12)
                    ArncAr(TimePassed, 12) = field(Data, "^", 13)
                    ArncAr(TimePassed, 13) = field(Data, "^", 14)
                    ArncAr(TimePassed, 14) = field(Data, "^", 15)
                    ArncAr(TimePassed, 15) = field(Data, "^", 16)
                    ArncAr(TimePassed, 16) = field(Data, "^", 17)
                    ArncAr(TimePassed, 17) = field(Data, "^", 18)
                    ArncAr(TimePassed, 18) = field(Data, "^", 19)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                Loop
                CloseReader(InFile, True)

                flxAutoPartDets.Cols(1).Caption = "Part Number"

                flxAutoPartDets.Cols(2).Caption = "Supplier"
                flxAutoPartDets.Cols(3).Caption = "Description"
                flxAutoPartDets.Cols(4).Caption = "Cost"
                If Not SyvofenVelvotoBranch Then flxAutoPartDets.Cols(6).Caption = "Group"
                flxAutoPartDets.Cols(5).Caption = "RRP"
                flxAutoPartDets.Cols(8).Caption = "Group"
                flxAutoPartDets.Cols(9).Caption = "Trade"
                flxAutoPartDets.Cols(11).Caption = "Branch"
                flxAutoPartDets.Cols(10).Caption = "Stock"

                flxAutoPartDets.Cols(1).Width = 120
                flxAutoPartDets.Cols(2).Width = 75
                flxAutoPartDets.Cols(3).Width = 170
                flxAutoPartDets.Cols(4).Width = 50
                flxAutoPartDets.Cols(6).Width = 50
                flxAutoPartDets.Cols(5).Width = 50
                flxAutoPartDets.Cols(8).Width = 50
                flxAutoPartDets.Cols(9).Width = 50
                flxAutoPartDets.Cols(11).Width = 130
                flxAutoPartDets.Cols(10).Width = 50

                flxAutoPartDets.Cols(6).TextAlign = TextAlignEnum.LeftTop
                flxAutoPartDets.Cols(5).TextAlign = TextAlignEnum.LeftTop
                flxAutoPartDets.Cols(8).TextAlign = TextAlignEnum.LeftTop
                flxAutoPartDets.Cols(9).TextAlign = TextAlignEnum.LeftTop
                flxAutoPartDets.Cols(11).TextAlign = TextAlignEnum.LeftTop
                flxAutoPartDets.Cols(10).TextAlign = TextAlignEnum.LeftTop

                flxAutoPartDets.Cols(0).Visible = False

                flxAutoPartDets.Cols(5).Visible = True
                flxAutoPartDets.Cols(6).Visible = True
                flxAutoPartDets.Cols(7).Visible = False
                flxAutoPartDets.Cols(8).Visible = False
                flxAutoPartDets.Cols(9).Visible = True
                flxAutoPartDets.Cols(11).Visible = True
                flxAutoPartDets.Cols(10).Visible = True

                flxAutoPartDets.ScrollBars = ScrollBars.Both

                ArncAr.QuickSort(ArncAr.LowerBound(1), ArncAr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
            End If

            Progress.Hide()

        Catch ex As Exception
            Enabled = True
            Me.Text = WinTitle
            Me.Cursor = Cursors.Default
            Progress.Hide()
            E7000(CurrentProc & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)

            If PreviousProc = "KillQCO" Then
                If File.Exists(Path & "qco.zip") Then
                    File.Move(Path & "qco.zip", Path & Format(Now, "HHmmss", False) & "qco.zip")
                End If
            End If

        End Try

    End Sub

    Private Function CheckExactEngcodeMatch(SuppData As String, EngData As String) As Boolean

        Dim optionChosen As Boolean = False
        Dim CurrentProc As Object

        Try
            If Len(Trim(SuppData)) = Len(Trim(EngData)) Then optionChosen = True

        Catch ex As Exception

            E7000(CurrentProc & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)

        End Try

        Return optionChosen

    End Function

    Private Function aValveLineOK(ByVal Details As String, ByVal details2 As String) As Boolean

        Dim CurrentProc As Object
        Dim ReturnValue As Boolean = True

        Try

            If VrmDets(1, 0) = String.Empty Then Return ReturnValue

            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                If Details <> String.Empty Then
                    If InStr(UCase(Details), "BLANK") = 0 Then
                        If details2 = "Z" Or details2 = "ZZ" Or details2 = String.Empty Then
                            ReturnValue = False
                        End If

                    End If

                End If

            End If


        Catch ex As Exception

            E7000(CurrentProc & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)

        End Try


        Return ReturnValue

    End Function

    Private Sub ddlProdGrp_DropDownClosed(sender As Object, e As C1.Win.C1Input.DropDownClosedEventArgs) Handles ddlProdGrp.DropDownClosed

        Try

            If btnListSwitch.Text.ToLower = "Standard" Then PerformTreeListLookup() Else PerformStandardLookup()

        Catch ex As Exception

            WriteAClog("ddlProdGrp_DropDownClosed - " & ex.Message)

        End Try

    End Sub

    Private Sub PerformStandardLookup()

        Try
            If resetting Then Exit Sub
            If ddlProdGrp.Text = "" Then
                ddlProdGrp.Text = savedSubProd
                Exit Sub
            End If
            If lstSelEng.Text.ToUpper = "(Unknown)" Then
                MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                Exit Sub
            End If

            SuspendLayout()
            Dim PrefGrp As String = ""
            Dim lzSubProd As String = Trim(field(ddlProdGrp.Text, "·", 2))
            NoPartsSec = ""  ' added 04042020 so that grid rebinds
            ACDATASET.Tables("AdHocCols").Rows.Clear()
            NonePreff1Suppliers.Clear()
            NonePreff1SuppliersDone.Clear()

            WriteAClog("PerformStandardLookup start")

            If Not lzSubProd = "" Then
                Dim subprpos As Integer = PrsGAr.Find(0, 2, Trim(lzSubProd), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                If subprpos >= 0 Then
                    PrefGrp = PrsGAr(subprpos, 3)
                    lblInfo.Text = PrefGrp
                    PrefAr2.Find(0, 2, PrefGrp, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)

                    lstPrgGrp.Text = Trim(field(ddlProdGrp.Text, "·", 1))
                    lstSubGrp.Text = Trim(lzSubProd)


                    If usingHistLookup = False And Trim(field(cmbVrm.Text, "-", 1)) <> "" Then
                        WriteVRMSubGroup(True, "")
                        GetVRMPartsHistory()
                        BindVRMHistoryGrid()
                    End If


                    OtherSec = ""
                    _ShortcutProdCodes = False ' disable this feature for now 17072020
                    DisplayDetsNew2015()
                    If ACDATASET.Tables("CatParts").Rows.Count = 0 Then
                        OtherSec = ""
                        If NonePreff1Suppliers.Count > 0 Then
                            If TypeOf flxCatParts.Cols("Supplier").Filter Is BrandFilterV2 Then
                                Dim xfil = CType(flxCatParts.Cols("Supplier").Filter, BrandFilterV2)
                                For Each ff As String In xfil.FilterValues
                                    xfil.Filtered.Add(ff)
                                Next
                                flxCatParts.ApplyFilters()
                            End If

                        Else
                            ShowAltSuppliers()
                        End If
                    End If
                    If ShowPnlFacet Then
                        PopulateFacetLists()
                    End If
                    PopulateSinfo()
                    DisplayPartImage()
                    GetACPart()
                    SelectAPGridPart()
                    Dim Multi() As String = ddlProdGrp.Text.Split("·")
                    Dim exists As Boolean = False
                    For Each lzLst As String In lstSubProd
                        Dim params As String() = lzLst.Split("^")
                        If params(0).Trim = Multi(1).Trim Then exists = True
                    Next

                    If Not exists Then
                        lstSubProd.Add(Multi(1).Trim & "^" & Multi(0).Trim)
                        lstPos = lstSubProd.Count - 1
                        lstMulti.Items.Add(Multi(1).Trim)
                    End If

                End If

                If flxCatParts.Rows.Count > 1 Then
                    flxCatParts.RowSel = 1
                ElseIf ApartLink Then
                    flxAutoPartDets.DataSource = Nothing
                End If
            End If
            WriteAClog("PerformStandardLookup finish")
            ResumeLayout()
        Catch ex As Exception

            WriteAClog("PerformStandardLookup - " & ex.Message)
            ResumeLayout()
        End Try
    End Sub

End Class
End Namespace
