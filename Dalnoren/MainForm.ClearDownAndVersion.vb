Option Compare Text

Imports System.IO
Imports System.Xml
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub CheckVersion(cvr As String)
        Dim RemoteInfo As XmlDocument, URL As String, yr As String, rv As Integer, DLU As String
        Dim DLV As String, sw As IO.StreamWriter = Nothing
        Dim RD As String = String.Empty, FL As String = String.Empty
        Try
            If NetDown Then Exit Sub
            If RunBackupURL Then Exit Sub
            RD = "1"
            Dim WvrVer As Boolean
            WvrVer = False
            If FIELD(cvr, "^", 2) = "Q" Then
                WvrVer = True
                cvr = FIELD(cvr, "^", 1)
            End If
            If File.Exists(Path & "acat.exe") Then
                yr = FileDateTime(Path & "acat.exe")
                If DateDiff("d", FileDateTime(Path & "acat.exe"), Date.Now.Date) > 180 Then cvr = "1"
            End If
            RD = "2"
            If SYBEMEXCode = "EPS" Then
                URL = MainUrl & "CheckVersionEPS" & "?CV=" & cvr
            Else
                URL = MainUrl & "CheckVersion" & "?CV=" & cvr
            End If
            RD = "3"
            RD = "4"
            RemoteInfo = New XmlDocument
            GetRemoteXML(URL, RemoteInfo, FL, 0)
            If FL <> String.Empty Then
                VRMErr = "Parse error = " & FL
            End If
            DLU = ""
            DLV = ""
            DLU = RemoteInfo.DocumentElement.LastChild.InnerText
            DLV = RemoteInfo.DocumentElement.FirstChild.InnerText
            RemoteInfo = Nothing
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then DLU = ""
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then DLU = ""
            If Trim(DLU) = "" Then Exit Sub
            Dim DlUri As Uri = Nothing
            If Not Uri.TryCreate(Trim(DLU), UriKind.Absolute, DlUri) Then Exit Sub
            DLU = DlUri.AbsoluteUri
            If ADownload = 1 Then
                rv = 6
            ElseIf SYBEMEXCode = "EPS" Then
                rv = MsgBox("Do you want to Download the latest version of EPS?" & vbNewLine & vbNewLine & _
                            "Yes to download now           No to download later" & vbNewLine & vbNewLine & _
                            "Download time will take no longer than 1 minute", vbQuestion + vbYesNo + vbDefaultButton2, "EPS Upgrade")
            Else
                rv = MsgBox("Do you want to Download the latest version of Autocat Plus?" & vbNewLine & vbNewLine & _
                            "Yes to download now           No to download later" & vbNewLine & vbNewLine & _
                            "Download time will take no longer than 1 minute", vbQuestion + vbYesNo + vbDefaultButton2, "Autocat Plus Upgrade")
            End If
            If rv = 6 Then
                RD = "5"
                FreeFile()
                sw = OpenWriter(Path & "vr", False)
                sw.WriteLine(Trim(Val(DLV)))
                CloseWriter(sw, True)
                If SYBEMEXCode = "EPS" Then
                    If File.Exists(Path & "upgeps.exe") Then
                        If Trim(APVer) = "" Then
                            If WvrVer = True Then
                                MsgBox("Your current version of EPS is out of date - The latest version will now be downloaded, your current session will be closed, please restart EPS once the download has finished.  ", MsgBoxStyle.Information, "Download Latest Version")
                            End If
                            RD = "6"
                            Shell(Path & "upgeps.exe" & " " & QuoteArg(DLU), 1)
                            If WvrVer = True Then
                                RD = "7"
                                cmdQuit_Click(cmdQuit, New EventArgs)
                            End If
                        Else
                            RD = "8"
                            Shell(Path & "upgeps.exe" & " " & QuoteArg(Replace(DLU, "acat.zip", "ap/acat.zip")), 1)
                        End If
                        Application.DoEvents()
                    Else
                        MsgBox("Please contact Northwind technical support and quote no upgrade available     ", MsgBoxStyle.Information, "Upgrade")
                    End If
                Else
                    RD = "9"
                    If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                        DLU = "https://updates.example/download/up/acat.zip"
                        If File.Exists(Path & "upgn.exe") Then
                            If Trim(APVer) = "" Then
                                RD = "10"
                                Shell(Path & "upgn.exe" & " " & QuoteArg(DLU), 1)
                            Else
                                RD = "11"
                                Shell(Path & "upgn.exe" & " " & QuoteArg(Replace(DLU, "acat.zip", "ap/acat.zip")), 1)
                            End If
                            Application.DoEvents()
                        Else
                            MsgBox("Please contact Northwind technical support and quote no upgrade available     ", MsgBoxStyle.Information, "Upgrade")
                        End If
                    Else
                        RD = "12"
                        If File.Exists(Path & "upgn.exe") Then
                            If Trim(APVer) = "" Then
                                RD = "13"
                                Shell(Path & "upgn.exe" & " " & QuoteArg(DLU), 1)
                            Else
                                RD = "14"
                                Shell(Path & "upgn.exe" & " " & QuoteArg(Replace(DLU, "acat.zip", "ap/acat.zip")), 1)
                            End If
                            Application.DoEvents()
                        Else
                            MsgBox("Please contact Northwind technical support and quote no upgrade available     ", MsgBoxStyle.Information, "Upgrade")
                        End If
                    End If
                End If
            End If
            If SYBEMEXCode = "EPS" Then
                RD = "15"
                DownECPc()
            End If
            Exit Sub
        Catch ex As Exception
            E7000("CheckVersion - (" & RD & ")", ex, "", False)
            Return
        End Try

    End Sub

    Private Function QuoteArg(value As String) As String
        Return Chr(34) & value & Chr(34)
    End Function

    Private Sub DownECPc()

        Try
            Dim URL As String = "https://updates.example/download/ecpc.csv"
            Dim FP As String = Path & "ecpc.csv"
            DownloadFile(URL, FP, False)
            Return
        Catch ex As Exception
            E7000(ModuleName & "" & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Exit Sub
        End Try
        Exit Sub

    End Sub

    Private Sub ClearDown()
        Dim sw As IO.StreamWriter = Nothing
        Try
            CurImg = ""
            FocControl = ""
            CurMake = ""
            CurModel = ""
            CurSMod = ""
            CurEng = ""
            CurYear = ""
            CurFuel = ""
            cmbYear.Text = ""

            FilTxt = ""
            lblInfo.Text = ""
            ModIndNum = ""
            MsClick = False
            Filterrun = False
            MouseDN = False
            FiltArray = False
            VRMVehOK = False
            SupAr = Nothing

            VehMdAr = xArrayCOM.newXArrayDB
            VehMdAr.Clear()
            VehMdAr.ReDim(0, 0, 0, 1)

            GTCons.Clear()
            GTCons.ReDim(0, -1, 0, 0)

            VrmC = New clsVRM

            ProdInfo = xArrayCOM.newXArrayDB
            EstParts = xArrayCOM.newXArrayDB
            VrmDets = xArrayCOM.newXArrayDB
            PrnArray = xArrayCOM.newXArrayDB
            VrmDets.Clear()
            VrmDets.ReDim(0, 36, 0, 2)
            EstParts.Clear()
            EstParts.ReDim(0, -1, 0, 13)
            PrnArray.Clear()
            ProdInfo.Clear()
            ProdInfo.ReDim(0, -1, 0, 5)

            PrtGrd = xArrayCOM.newXArrayDB
            PrtGrd.Clear()
            PrtGrd.ReDim(0, 1, 1, 61)
            UseResGrd = False
            UpdateTdbGrid(tdbParts, PrtGrd)

            TmpGrd = xArrayCOM.newXArrayDB
            TmpGrd.Clear()
            TmpGrd.ReDim(0, 0, 1, 61)

            ResGrd = xArrayCOM.newXArrayDB
            ResGrd.Clear()
            ResGrd.ReDim(0, 0, 1, 61)

            Tg = xArrayCOM.newXArrayDB
            Tg.Clear()
            Tg.ReDim(0, 0, 0, 6)

            GlassArr = xArrayCOM.newXArrayDB
            GlassArr.Clear()
            GlassArr.ReDim(0, 0, 0, 6)
            GrdGlass.DrawMode = DrawModeEnum.OwnerDraw

            GlCmpArr = xArrayCOM.newXArrayDB
            GlCmpArr.Clear()
            GlCmpArr.ReDim(0, 0, 0, 3)
            VObjXml = New XmlDocument
            FordDates.Clear()
            FordDates.ReDim(0, 1, 0, 1)
            AllPrg = xArrayCOM.newXArrayDB
            AllPrg.ReDim(0, 0, 0, 1)
            AllPrg(0, 0) = String.Empty

            sw = OpenWriter(Path & Pcn & "v.html", False)
            If ImageProp = 0 Then
                sw.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                sw.WriteLine("</body>")
            End If
            CloseWriter(sw, True)
            Application.DoEvents()
            WebBrowser1.Navigate(Path & Pcn & "v.html")

            VRMHistAR = xArrayCOM.newXArrayDB
            VRMHistAR.Clear()
            VRMHistAR.ReDim(0, -1, 0, 16)
            ApartHist = xArrayCOM.newXArrayDB
            AutoPartHistory = xArrayCOM.newXArrayDB
            VrmHist = Nothing
            ReDim Preserve VrmHist(0)
            VrmHist(0) = ""
            PressENT = False

            SuppMatch.Clear()
            SuppMatch.ReDim(0, 0, 0, 1)

            PriceArr.Clear()
            PriceArr.ReDim(1, 1, 0, 2)

            CartParts.Clear()
            CartParts.ReDim(0, -1, 0, 4)

            GrdPrtInfo.DrawMode = DrawModeEnum.OwnerDraw
            tdbParts.DrawMode = DrawModeEnum.OwnerDraw
            tdbAPartInfo.DrawMode = DrawModeEnum.OwnerDraw
            VRMGrid.DrawMode = DrawModeEnum.OwnerDraw

            Dim I As Integer
            I = 0
            For X As Integer = VrmDets.LowerBound(2) To VrmDets.UpperBound(2)
                VRMGrid.Cols(I).Format = "FormatText Event"
                I = I + 1
            Next
            WebBrowser1.Navigate(Path & Pcn & "v.html")
            Return
        Catch ex As Exception
            E7000(ModuleName & "" & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Exit Sub
        Finally
            CloseWriter(sw, False)
        End Try
        Exit Sub

    End Sub

    Private Sub ClearLastV()
        Dim CrTime As String
        Try
            If InStr("WAREH,MAMT,USERA,USERB,USERC,USERD,USERE,USERF", UCase(SYBEMEXCode)) <> 0 Then
                Exit Sub
            End If
            If File.Exists(VRMPath & "lv.lck") = True Then
                CrTime = FileDateTime(VRMPath & "lv.lck")
                Do While File.Exists(VRMPath & "lv.lck") = True
                    Application.DoEvents()
                    If DateDiff("s", CrTime, Now) > 10 Then File.Delete(VRMPath & "lv.lck")
                Loop
            End If
            File.Create(VRMPath & "lv.lck").Close()
            If File.Exists(VRMPath & "lv.dl") = True Then
                If CDate(FIELD(FileDateTime(VRMPath & "lv.dl"), " ", 1)).AddDays(1) <= CDate(Format(Now, "dd/MM/yyyy", False)) Then
                    File.Delete(VRMPath & "lv.dl")
                    File.Delete(VRMPath & "lvh.dl")
                End If
            End If
            File.Delete(VRMPath & "lv.lck")
            If SYBEMEXCode = "ECPLPL" Then
                If File.Exists(Path & "basket.csv") = True Then
                    If CDate(FIELD(FileDateTime(Path & "basket.csv"), " ", 1)).AddDays(1) <= CDate(Format(Now, "dd/MM/yyyy", False)) Then
                        File.Delete(Path & "basket.csv")
                    End If
                End If
            End If

            Return
        Catch ex As Exception
            E7000(ModuleName & "" & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Exit Sub
        End Try
        Exit Sub

    End Sub

End Class
End Namespace
