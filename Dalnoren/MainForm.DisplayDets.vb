Option Compare Text

Imports System.IO
Imports System.Xml

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parts of the chosen vehicle and sub-group (GetPartsDataL, or GetPartsSecLFT for the
    ''' sections picked under "Other") into PrtGrd and the parts grid, and the first six filters'
    ''' lists. PrtGrd columns: 1 model, 2 years, 3 description, 4 part, 7 supplier, 8 position, 9 fuel,
    ''' 10 body, 11 cc, 12 cylinders, 13 cam, 14 valves, 15 transmission, 33 (38 in the large layout)
    ''' the account's preference, 37 section, 40 "^" details whose field 6 is the sub-product, 41 the
    ''' picture. Prileria's own data (DORRADEX) is read by PrileriaNewDataLookup.
    ''' </summary>
    Private Sub DisplayDets()
        Try
            Dim Eng As String = If(Trim(CurEng) = String.Empty, "0", CurEng)
            Dim Yr As String = If(Trim(CurYear) = String.Empty Or CurYear = "*", "0", CurYear)
            If OtherSec = String.Empty Then
                XmlUrl = MainUrl & "GetPartsDataL?Subpg=" & lblInfo.Text & "&Manuf=" & CurMake & "&Model=" & CurModel & "&Smodel=" & CurSMod & "&EngS=" & Eng & "&Styr=" & Yr & "&edyr=" & Yr & "&SybemexCode=" & SYBEMEXCode & "&Ft=" & CurFuel & "^" & PCname & "^^" & SharedNotes
            Else
                XmlUrl = MainUrl & "GetPartsSecLFT?Subpg=" & lblInfo.Text & "&Manuf=" & CurMake & "&Model=" & CurModel & "&Smodel=" & CurSMod & "&EngS=" & Eng & "&Styr=" & Yr & "&edyr=" & Yr & "&SybemexCode=" & SYBEMEXCode & "&Sec=" & OtherSec & "&FT=" & CurFuel
            End If
            If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" And RunPrileriaOwnData Then
                PrileriaNewDataLookup()
                Exit Sub
            End If
            FiltArray = False
            PrtGrd = xArrayCOM.newXArrayDB
            PrtGrd.ReDim(0, -1, 1, 61)
            For i As Integer = 0 To 5
                cmbFilter(i).Items.Clear()
                cmbFilter(i).Items.Add("(All)")
            Next
            Dim Doc As New XmlDocument
            Dim ErrMsg As String = String.Empty
            If GetRemoteXML(FormatUrl(XmlUrl), Doc, ErrMsg, 0) Then
                Dim Fields() As Integer = {0, 1, 8, 2, -1, -1, 7, 3, 35, 36, 9, 10, 11, 12, 13}
                Dim FilterCols() As Integer = {1, 2, 3, 4, 7, 8}
                For Each Line As XmlNode In Doc.GetElementsByTagName("AC")
                    Dim f() As String = (Line.InnerText & New String("^"c, 44)).Split("^"c)
                    Dim r As Integer = PrtGrd.UpperBound(1) + 1
                    PrtGrd.ReDim(0, r, 1, 61)
                    For c As Integer = 0 To Fields.Length - 1
                        If Fields(c) >= 0 Then PrtGrd(r, c + 1) = f(Fields(c))
                    Next
                    PrtGrd(r, If(RunLarge, 38, 33)) = If(f(43) = String.Empty, "1", f(43))
                    PrtGrd(r, 37) = f(5)
                    PrtGrd(r, 40) = f(5) & "^^^^^" & f(6)
                    PrtGrd(r, 41) = f(4)
                    For i As Integer = 0 To FilterCols.Length - 1
                        If Trim(PrtGrd(r, FilterCols(i))) <> String.Empty AndAlso Not InList(cmbFilter(i), PrtGrd(r, FilterCols(i)), False) Then cmbFilter(i).Items.Add(PrtGrd(r, FilterCols(i)))
                    Next
                Next
            Else
                VRMErr = "Parse error = " & ErrMsg
            End If
            OtherSec = String.Empty
            UpdateTdbGrid(tdbParts, PrtGrd)
            lblTotRec.Text = "Total parts found = " & PrtGrd.UpperBound(1) + 1
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Prileria's own data: the PrtGrd rows that match every filter set (a filter left blank or on
    ''' "(All)" matches all) go to TmpGrd and the grid. FCol is the filter just changed. Filter i
    ''' lists PrtGrd column 1, 3, 4, 7, 8, 9, 10, 11, 12, 13 or 14, as PrileriaNewDataLookup fills them.
    ''' </summary>
    Private Sub FilterPrileriaData(ByVal FCol As Integer)
        Try
            Dim Cols() As Integer = {1, 3, 4, 7, 8, 9, 10, 11, 12, 13, 14}
            TmpGrd = xArrayCOM.newXArrayDB
            TmpGrd.ReDim(0, -1, 1, PrtGrd.UpperBound(2))
            For r As Integer = PrtGrd.LowerBound(1) To PrtGrd.UpperBound(1)
                Dim Keep As Boolean = True
                For i As Integer = 0 To Cols.Length - 1
                    Dim Chosen As String = cmbFilter(i).Text
                    If Chosen <> String.Empty AndAlso Chosen <> "(All)" AndAlso Trim(PrtGrd(r, Cols(i)) & "") <> Trim(Chosen) Then Keep = False : Exit For
                Next
                If Keep Then
                    Dim t As Integer = TmpGrd.UpperBound(1) + 1
                    TmpGrd.ReDim(0, t, 1, PrtGrd.UpperBound(2))
                    For c As Integer = 1 To PrtGrd.UpperBound(2)
                        TmpGrd(t, c) = PrtGrd(r, c)
                    Next
                End If
            Next
            FiltArray = True
            UpdateTdbGrid(tdbParts, TmpGrd)
            lblTotRec.Text = "Total parts found = " & TmpGrd.UpperBound(1) + 1
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "FCol=" & FCol, False)
        End Try
    End Sub

    ''' <summary>
    ''' A registration found in the recent list (VrmAr) is shown again from its record there, with no
    ''' look-up: make (field 2), model (3), sub-model (26), engine size (5) and year (22) go back into
    ''' the selectors, the fuel (4) into CurFuel.
    ''' </summary>
    Private Sub ReLoadVRM()
        Try
            Dim Rec As String = Array.Find(VrmAr, Function(v) field(v, "^", 1) = Trim(field(cmbVrmLast.Text, "-", 1)))
            If Rec Is Nothing Then Exit Sub
            VRMLast = True
            CurFuel = field(Rec, "^", 4)
            SetCombo(cmbMake, Capitalise(field(Rec, "^", 2)), False, False)
            GetModel()
            SetCombo(cmbMod, field(Rec, "^", 3), False, False)
            GetSubModel()
            SetCombo(cmbSubMod, field(Rec, "^", 26), False, False)
            GetEng()
            SetCombo(cmbEng, Format(Val(field(Rec, "^", 5)), "0.0"), False, False)
            GetYears()
            SetCombo(cmbYear, field(Rec, "^", 22), False, False)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            VRMLast = False
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the upgrader (upgeps.exe for EPS, else upgn.exe) into Path from the download folder
    ''' beside the catalogue service. Renew replaces the copy there and clears the UPvr mark that asked
    ''' for it.
    ''' </summary>
    Private Sub DownUPG(ByVal Renew As Boolean)
        Dim Upg As String = If(SYBEMEXCode = "EPS", "upgeps.exe", "upgn.exe")
        Try
            If DownloadFile(Replace(MainUrl, "ACWeb/acweb.asmx/", "download/", 1, -1, CompareMethod.Text) & Upg, Path & Upg, True) AndAlso Renew Then File.Delete(Path & "UPvr")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, Upg, False)
        End Try
    End Sub

    ''' <summary>
    ''' EPS: puts the program's start-up shortcut (eps.lnk from the download folder) into the user's
    ''' Startup folder, so that it starts with Windows; a file nostartup.txt in Path stops it.
    ''' </summary>
    Private Sub DownloadFileToStartupFolder()
        Try
            DownloadFile(Replace(MainUrl, "ACWeb/acweb.asmx/", "download/", 1, -1, CompareMethod.Text) & "eps.lnk", Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\eps.lnk", True)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
