Option Compare Text
Imports System.Data.SqlClient
Imports System.Xml
Imports XArrayDBObject
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports System.Windows.Forms.DataVisualization.Charting

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Data Open/Close/Filtering "
#Region " Version Checking + Download of Update "

    Private Sub CheckVersion(cvr As String)
        Dim vrUrl As String
        Dim xr As XmlDocument
        Dim futBack As Integer
        Dim VerDetx As String
        Dim VerResponsex As String
        Dim LSerror As String = String.Empty
        Dim Stage As String = String.Empty
        Dim aFsr As StreamWriter = Nothing
        Try
            If NetDown Then Exit Sub
            If RunBackupURL Then Exit Sub
            Stage = "1"

            If field(cvr, "^", 2) = "Q" Then cvr = field(cvr, "^", 1)
            Stage = "2"
            vrUrl = MiscUrl & "CheckVersion?CV=" & cvr & "&Username=" & UserName & "&Password=" & Enc.Encr(Password, False)
            Stage = "3"
            Stage = "4"
            xr = New XmlDocument()
            GetRemoteXML(vrUrl, xr, LSerror, 0)

            If LSerror <> String.Empty Then VRMErr = "Parse error = " & LSerror
            VerDetx = String.Empty
            VerResponsex = String.Empty
            VerDetx = xr.DocumentElement.LastChild.InnerText
            VerResponsex = xr.DocumentElement.FirstChild.InnerText

            xr = Nothing
            If VerResponsex <> "Unable to verify username or password" Then
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then VerDetx = String.Empty
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then VerDetx = String.Empty
                If Trim(VerDetx) <> String.Empty Then
                    If ADownload = 1 Then
                        futBack = 6
                    Else
                        futBack = MsgBox("Do you want to Download the latest version of Autocat Plus?" & vbCrLf & vbCrLf & "Yes to download now           No to download later" & vbCrLf & vbCrLf & "Download time will take no longer than 1 minute", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Autocat Plus Upgrade")
                    End If
                    If futBack = 6 Then ' Yes
                        MsgBox("Autocat " & AutocatVer & " update required. Please click ok to update now.", MsgBoxStyle.Exclamation)
                        '16/12/2010
                        DownloadUpdateProgram()
                        '16/12/2010 End
                        Stage = "5"
                        'file open for writing
                        FreeFile()
                        aFsr = OpenWriter(Path & "vr8", False)
                        aFsr.WriteLine(Trim(CStr(Val(VerResponsex))))
                        CloseWriter(aFsr, True)
                        Stage = "9"
                        Stage = "12"
                        If IO.File.Exists(Globals.Path & "V8UPGN.exe") Then
                            If Trim(APVer) = String.Empty Then
                                Stage = "13"
                                Shell(Path & "V8UPGN.exe" & " " & VerDetx, AppWinStyle.NormalFocus)
                            Else
                                Stage = "14"
                                Shell(Path & "V8UPGN.exe" & " " & VerDetx, AppWinStyle.NormalFocus)
                            End If
                            DoingEvents = True
                            Application.DoEvents()
                            DoingEvents = False
                        Else
                            MsgBox("Please contact Contoso technical support and quote no upgrade available     ", MsgBoxStyle.Information, "Upgrade")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            E7000("CheckVersion - (" & Stage & ")", ex, "", False)
        End Try
    End Sub
    Private Sub DownloadUpdateProgram()
        Dim vrUrl = "https://downloads.example/download/acatV8/V8UPGN.zip"

        If IO.File.Exists(Application.StartupPath & "\V8UPGN.zip") Then IO.File.Delete(Application.StartupPath & "\V8UPGN.zip")

        Dim reqlist As WebClient = New WebClient
        reqlist.DownloadFile(ServerUrl(vrUrl), Application.StartupPath & "\V8UPGN.zip")
        Unzip()
        IO.File.Delete(Application.StartupPath & "\V8UPGN.zip")
    End Sub
    Private Sub Unzip()
        shObj.Namespace(Application.StartupPath).CopyHere(shObj.NameSpace(Application.StartupPath & "\V8UPGN.zip").Items, 4)
    End Sub
#End Region

#End Region

#Region " Version Check/Download Upgrade or Other "

    '30/01/2017
    '30/01/2017 End
    'jan2023
    '19/12/2023
    '=======================================

    Private Sub flxCatParts_MouseDown(sender As Object, e As MouseEventArgs) Handles flxCatParts.MouseDown
        Dim MethodName As Object
        Dim stage As Integer = 0
        Dim TmpBrand As Boolean = False
        WriteAClog("flxcatparts_mousedown start")
        Try
            Dim selRow As C1.Win.C1FlexGrid.Row
            rowIndex = flxCatParts.MouseRow
            colIndex = flxCatParts.MouseCol
            stage += 1
            If rowIndex > 0 And rowIndex < flxCatParts.Rows.Count And colIndex > 0 And colIndex < flxCatParts.Cols.Count Then
                pnlCatNote.Visible = False
                selRow = flxCatParts.Rows(flxCatParts.Row)
                KeyPressMove()
                GetACPart()
                stage = "88"
                If Trim(field(cmbVrm.Text, "-", 1)) <> "" Then ' vrm selected
                    WriteAClog("matchvrmfields start")
                    MatchVRMFields()
                    WriteAClog("matchvrmfields finish")
                End If
                stage = "9"
                Dim ColNameLower As String = flxCatParts.Cols(colIndex).Name.ToLower
                Select Case e.Button

                    Case MouseButtons.Left

                        If ColNameLower = "icon" OrElse ColNameLower = "emark" OrElse ColNameLower = "tick" Then
                            Dim TmpSec As String = CStr(flxCatParts.Rows(rowIndex).Item("Sec"))

                            '25/01/2023 UXX+ OGF+ 
                            If TmpSec <> "BOS" And TmpSec <> "TIO" And TmpSec <> "WAL" And TmpSec <> "MTS" And TmpSec <> "GXE" And TmpSec <> "UXX" And TmpSec <> "OGF" And TmpSec <> "EFZ" And TmpSec <> "OOK" Then '18/01/2022 CF+  
                                TmpBrand = False
                            Else
                                TmpBrand = True
                            End If

                            Select Case ColNameLower
                                Case "icon"
                                    EmailDets = "Part Number = " & selRow.Item("Part Number").ToString.Replace("&", "amp;") & " " & selRow.Item("Supplier").ToString.Replace("&", "amp;")
#Region "        check if icon has a pdf file or jpg to display"
                                    Dim fileNum As Integer = ReturnPDFXinfoPostionLOCAL(selRow)
                                    stage += 1
                                    If fileNum > 0 Then
                                        If CBool((selRow("xinfo" & fileNum)).ToString.ToLower.Contains(".pdf") And selRow("ImgPath") <> "") Then
                                            If frmPDFImg.ShowDialog() <> DialogResult.Cancel Then
                                                stage += 1
                                                If frmPDFImg.txtResponse.Text = "Bulletin" Then
                                                    ImageUsing = "/PDF/"
                                                    ImageUsing += (selRow("xinfo" & fileNum)).ToString.Remove((selRow("xinfo" & fileNum)).ToString.IndexOf("."))
                                                    ImageUsing += "/index.html"
                                                    DisplayPDF()
                                                ElseIf ColNameLower = "icon" And TmpBrand Then
                                                    stage += 1
                                                    DisplayExhaust(rowIndex)
                                                Else
                                                    stage += 1
                                                    FullImage()
                                                End If
                                                stage += 1
                                            End If
                                            frmPDFImg.Dispose()
                                        Else
                                            If (selRow("xinfo" & fileNum)).ToString.ToLower.Contains(".pdf") Then
                                                stage += 1
                                                ImageUsing = "/PDF/"
                                                ImageUsing += (selRow("xinfo" & fileNum)).ToString.Remove((selRow("xinfo" & fileNum)).ToString.IndexOf("."))
                                                ImageUsing += "/index.html"
                                                DisplayPDF()
                                            ElseIf selRow("ImgPath") <> "" Then
                                                If ColNameLower = "icon" And TmpBrand Then
                                                    stage += 1
                                                    DisplayExhaust(rowIndex)
                                                Else
                                                    stage += 1
                                                    FullImage()
                                                End If
                                            End If
                                        End If
                                    Else
                                        If selRow("ImgPath") <> "" Then
                                            If ColNameLower = "icon" And TmpBrand Then
                                                stage += 1
                                                DisplayExhaust(rowIndex)
                                            Else
                                                stage += 1
                                                FullImage()
                                            End If
                                        End If
                                    End If
#End Region
                                Case "emark"
                                    If selRow("Note") = "1" Then
                                        ShowNote(selRow("Sec"), selRow("Part Number"), CStr(ddCarList.Text), lstSelMod.Text, lstSelSmod.Text, lstSelEng.Text, lstSelYear.Text, False)
                                        stage += 1
                                        pnlCatNote.Visible = True
                                    End If
                                Case "tick"
                                    If selRow("Hist") <> "" Then
                                        stage += 1
                                        DisplayHistory()
                                    End If
                            End Select
                        End If
                    Case MouseButtons.Right

                        If ColNameLower = "part number" Then
                            RightStart = DateTime.Now
                            C1ContextMenu2.Visible = False

                            partNo = flxCatParts.Rows(flxCatParts.MouseRow)(flxCatParts.MouseCol)
                            If partNo IsNot Nothing Then
                                CopyToClipboard(partNo)
                            End If
                        Else
                            C1ContextMenu2.Visible = True

                        End If

                End Select
            End If
            WriteAClog("flxcatparts_mousedown finish")
        Catch ex As Exception
            E7000(MethodName & Reflection.MethodBase.GetCurrentMethod.Name, ex, " - Line = " & stage, False)
        End Try
    End Sub
    Private Sub DisplayExhaust(ByVal index As Integer)
        Dim MethodName As Object
        Dim frmNew As frmExhaust = Nothing
        Try
            frmNew = New frmExhaust
            Dim xEx As String
            Dim Cnt As Integer
            Dim currow As C1.Win.C1FlexGrid.Row = flxCatParts.Rows(index)
            Sec = currow("Sec")
            '12/08/2023 BOS+ 
            If Sec <> "BOS" And Sec <> "TIO" And Sec <> "WAL" And Sec <> "MTS" And Sec <> "GXE" And Sec <> "UXX" And Sec <> "OGF" And Sec <> "EFZ" And Sec <> "OOK" Then
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or FoneECPAllowed Then
                    If Sec = "EJM" Then
                        Sec = "BOS"
                    End If
                Else
                    Exit Sub
                End If
            End If
            If Trim(CurSMod) = String.Empty Then
                xEx = currow("Part Number") & "^" & currow("Sec") & "^" & currow("Supplier") & "^" & CurMake & ",  " & CurModel & ",  " & Trim(CurEng) & ",  " & Trim(CurYear)
            Else
                xEx = currow("Part Number") & "^" & currow("Sec") & "^" & currow("Supplier") & "^" & CurMake & ",  " & CurModel & ",  " & Trim(CurSMod) & ",  " & Trim(CurEng) & ",  " & Trim(CurYear)
            End If

            xEx += "\" & "/"
            For Cnt = 1 To 20
                xEx &= currow("Xinfo" & CStr(Cnt)) & "^"
            Next
            If Strings.Left(Globals.SYBEMEXCode, 4) = "APLL" Then
                frmNewExhaustVer2._MainForm = Me
                frmNewExhaustVer2.PartsList = ACDATASET.Tables("CatParts")
                frmNewExhaustVer2.ShowDialog()
            ElseIf Not Application.OpenForms.OfType(Of frmExhaust).Any Then
                frmNew.PartDets = currow("ProdCode") & "^" & lblInfo.Text

                frmNew._MainForm = Me
                frmNew.xExSystem = xEx
                frmNew.ShowDialog()
            End If
            DisplayPartImage()
        Catch ex As Exception
            E7000(MethodName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            If frmNew IsNot Nothing Then frmNew.Dispose()
        End Try
    End Sub

    '19/12/2023
    Private Sub CopyToClipboard(ByVal text As String)

        Clipboard.Clear()
        If Not String.IsNullOrEmpty(text) Then
            Clipboard.SetText(text)
        End If

    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        ToolTip.RemoveAll()
    End Sub

    Private Sub grdVRMnew_MouseDown(sender As Object, e As MouseEventArgs) Handles grdVRMnew.MouseDown
        RightStart = DateTime.Now '19/12/2023
        Select Case e.Button
            Case MouseButtons.Left
                If Strings.Left(Globals.SYBEMEXCode, 4) = "APLL" Then
                    If grdVRMnew.MouseRow = 11 Then
                        SetToolTipCopied(grdVRMnew, copiedToolTip)
                        CopyToClipboard(Globals.VRMVinNo)
                    ElseIf grdVRMnew.MouseRow = 9 Then
                        SetToolTipCopied(grdVRMnew, copiedToolTip)
                        CopyToClipboard(Globals.CurEngNumber)
                    End If
                End If

            Case MouseButtons.Right

                If grdVRMnew.MouseRow = 11 Then
                    SetToolTipCopied(grdVRMnew, copiedToolTip)

                    CopyToClipboard(Globals.VRMVinNo)

                ElseIf grdVRMnew.MouseRow = 9 Then
                    SetToolTipCopied(grdVRMnew, copiedToolTip)

                    CopyToClipboard(Globals.CurEngNumber)

                End If
        End Select
    End Sub

    Private Sub lstMulti_MouseDown(sender As Object, e As MouseEventArgs) Handles lstMulti.MouseDown

        Dim posClick As Integer = lstMulti.IndexFromPoint(New Point(e.X, e.Y))
        Dim notAssigned, ClickPos As Integer
        Dim ProductGroup As String
        Dim taMsg As String = String.Empty
        Dim tarows() As String
        Dim brandFilter As BrandFilterV2

        If e.Button = Windows.Forms.MouseButtons.Right And lstMulti.Items.Count > 0 Then
            If posClick >= 0 Then
                lstMulti.Items.RemoveAt(posClick)
                lstSubProd.RemoveAt(posClick)
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And lstMulti.Items.Count > 0 Then
            If posClick >= 0 Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                WriteAClog("Displaydets start  - lstMulti_MouseDown")

                If ddCarList.Text <> "" And lstSelMod.Text <> "" And lstSelEng.Text <> "" Then

                    If lstSelEng.Text.ToUpper = "(Unknown)" Then
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MsgBox("Please select a valid engine size.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ProductGroup = ""
                    ClickPos = -1
                    notAssigned = PrsGAr.Find(0, 2, lstMulti.Items(posClick), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                    If notAssigned >= 0 Then
                        ProductGroup = PrsGAr(notAssigned, 3)
                    End If
                    lblInfo.Text = ProductGroup

                    lstPos = posClick

                    ClickPos = PrefAr2.Find(0, 2, ProductGroup, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                    tarows = lstSubProd.Item(posClick).Split(CChar("^"))
                    taMsg = tarows(1) & " · " & tarows(0)
                    '11/03/2024
                    If ClickPos >= 0 Then
                        lstPrgGrp.Text = tarows(1)
                        lstSubGrp.Text = tarows(0)
                    End If

                    '18/10/2023 *add check for usingHistLookup = false
                    If usingHistLookup = False Then
                        If Trim(field(cmbVrm.Text, "-", 1)) <> "" Then ' vrm selected
                            WriteAClog("writevrmsubgroup " & lstMulti.Items(posClick) & " start")
                            WriteVRMSubGroup(True, CStr(lstMulti.Items(posClick)))
                            WriteAClog("writevrmsubgroup " & lstMulti.Items(posClick) & " finish")

                            WriteAClog("GetVrmPartsHistory start")
                            GetVRMPartsHistory()

                            WriteAClog("GetVrmPartsHistory finish")
                            WriteAClog("bind vrmgridhistory start")
                            BindVRMHistoryGrid()
                            WriteAClog("bind vrmgridhistory finish")
                        End If
                    End If
                    CurMake = ddCarList.Text
                    CurModel = lstSelMod.Text
                    CurSMod = lstSelSmod.Text

                    If lstSelEng.Text = "(Unknown)" Then
                        CurEng = "0"
                    Else
                        CurEng = lstSelEng.Text
                    End If
                    CurYear = lstSelYear.Text
                    pnlCatParts.Visible = True
                    '13/12/2023
                    ddlProdGrp.Text = taMsg

                    ACDATASET.Tables("AdHocCols").Clear()

                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False

                    '23/03/2017
                    _ShortcutProdCodes = False
                    DisplayDetsNew2015()

                    If ACDATASET.Tables("CatParts").Rows.Count = 0 Then
                        WriteAClog("showaltsuppliers start")
                        '28/02/2024 New code!
                        If NonePreff1Suppliers.Count > 0 Then
                            ''quickly add Preff1 suppliers
                            If flxCatParts.Cols("Supplier").Filter.GetType Is GetType(BrandFilterV2) Then
                                brandFilter = DirectCast(flxCatParts.Cols("Supplier").Filter, BrandFilterV2)
                                For Each supp In brandFilter.FilterValues
                                    brandFilter.Filtered.Add(supp)
                                Next
                                flxCatParts.ApplyFilters()
                            End If
                        Else
                            ShowAltSuppliers()
                        End If
                    End If

                    '04/07/2007
                    If ShowPnlFacet Then
                        WriteAClog("populatefacetlists start")
                        PopulateFacetLists()
                        WriteAClog("populatefacetlists finish")
                    End If
                    WriteAClog("populatesinfo start")
                    PopulateSinfo()
                    WriteAClog("populatesinfo finish")
                    WriteAClog("displaypartimage start")
                    DisplayPartImage()
                    WriteAClog("displaypartimage finish")
                    WriteAClog("getacpart start")
                    GetACPart()
                    WriteAClog("getacpart finish")
                    WriteAClog("selectapgridpart start")
                    SelectAPGridPart()
                    WriteAClog("selectapgridpart finish")
                    WriteAClog("Displaydets finish  - lstMulti_MouseDown")
                    pnlCatParts.BringToFront()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                Else
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    MsgBox("Please select a valid vehicle, model, engine size")
                End If
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
