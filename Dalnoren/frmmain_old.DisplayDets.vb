' Looks up the parts for the current vehicle selection and sub-page shown in lblInfo, and shows
' them in the flxCatParts grid. The XML reply comes from the parts service, or from a local file
' when OFFLINE is set. The request URL is built from form-level state (CurMake, CurModel, CurSMod,
' CurEng, CurYear, CurFuel, SYBEMEXCode, OtherSec) in layers, and each later rule replaces the URL
' built before it. Each "AC" and "AC1" record in the reply is a ^-delimited string that is split
' into a row of the shared CatParts table in ACDATASET, which is then bound to the grid and given
' three narrow marker columns. Option Compare Text makes every string comparison here
' case-insensitive, including the SYBEMEXCode checks and the Select Case list.
Option Compare Text

Imports System.Xml

Namespace Dalnoren
Partial Public Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Display"
    ''' <summary>
    ''' Returns nothing: callers see the outcome only through form state, since it replaces PrtGrd,
    ''' clears OtherSec, sets NoPartsSec and refills ACDATASET. Any runtime error jumps to
    ''' DisPartError, which resumes at the statement after the one that failed, so the remaining
    ''' steps still run.
    ''' </summary>
    Private Sub DisplayDets()
        Dim SubName As Object
        Dim XmlDoc As New XmlDocument
        Dim PartNums As String
        Dim CatPart As String

        Dim OtherProd As String
        Dim AdditionalLines As String
        Dim OtherName As String
        Dim Yr3 As Object
        Dim UnLockMgr As String
        Dim Yr As Object
        Dim XArrayPart As Object
        Dim DispResTxt As String
        Dim NoOfMods As String
        DispResTxt = String.Empty
        PartNums = String.Empty
        CatPart = String.Empty
        Yr = String.Empty
        xArrayCOM.newXArrayDB()

        Dim CurMod As String
        Dim CurEngS As String
        Dim StYr As String
        Dim FromCapMaster As String
        Dim Error_String As String = String.Empty
        Dim ValIn As String
        Dim MaxModels As Integer
        ' Base address used only by the supplier endpoint chosen at the Select Case below; every
        ' other request starts from MainUrl.
        Dim PartsLookupBaseUrl As String = "https://www.partsweb.example/ACWebSuppliers/acweb.asmx/"
        OtherProd = String.Empty
        AdditionalLines = String.Empty
        On Error GoTo DisPartError
        UseRes = False

        FromCapMaster = String.Empty
        MaxModels = lstMulti.Items.Count
        NoOfMods = String.Empty
        ' Searches column 2 of PrsGAr for the selected sub-group text; a non-negative result is
        ' the matching row, and its column 4 gives the first NoOfMods. For the EPS, ECPL and
        ' ECPLPL codes, OtherProdCodes takes index 1 of that column split on ^.
        XArrayPart = PrsGAr.Find(0, 2, lstSubGrp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
        If XArrayPart >= 0 Then
            NoOfMods = PrsGAr(XArrayPart, 4)
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                OtherProdCodes = field(PrsGAr(XArrayPart, 4), "^", 1)
            End If
        End If

        UseRes = False
        AdlLine = False
        OtherName = String.Empty
        Yr3 = String.Empty
        MatchFields = String.Empty

        ' Unless ShowBrHy is set, PrtGrd is replaced by a new array sized 0..1 by 1..61. The one
        ' exception is an EPS-family code arriving from a click in the multi list, which keeps the
        ' existing PrtGrd.
        If ShowBrHy = False Then
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") And MultiListClick = True Then

            Else
                PrtGrd = xArrayCOM.newXArrayDB
                PrtGrd.Clear()
                PrtGrd.ReDim(0, 1, 1, 61)
                ShowAllData = False
            End If
        End If
        CurMod = CurSMod
        CurEngS = CurEng
        StYr = CurYear
        ' Prepares the selection for the URL: a blank model becomes empty, a blank engine becomes
        ' "0", and a blank or "*" year becomes "0". For example, CurYear "*" sends Styr=0&edyr=0.
        If Trim(CurSMod) = String.Empty Then CurMod = String.Empty
        If Trim(CurEng) = String.Empty Then CurEngS = "0"
        If Trim(CurYear) = String.Empty Then StYr = "0"
        If Trim(CurYear) = "*" Then StYr = "0"
        ' UnLockMgr is the code sent as SybemexCode: ECPLPL is sent as EPS and UPARTE as UPART,
        ' and every other code is sent unchanged.
        UnLockMgr = SYBEMEXCode
        If SYBEMEXCode = "ECPLPL" Then UnLockMgr = "EPS"
        If SYBEMEXCode = "UPARTE" Then UnLockMgr = "UPART"
        ValIn = "^"
        If field_max(NoOfMods, ValIn) >= 1 Then
        End If
        ' For EPS-family codes, the first selected lstMulti item replaces NoOfMods with its index
        ' 2 split on ^. With no selection, NoOfMods keeps the PrsGAr value.
        If SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
            If lstMulti.Items.Count = 0 Then

            Else
                For XArrayPart = 0 To lstMulti.Items.Count - 1
                    If lstMulti.GetSelected(XArrayPart) Then
                        NoOfMods = field(lstMulti.Items(XArrayPart), "^", 2)
                        Exit For
                    End If
                Next
            End If
        End If

        ' When the engine value evaluates to 0 (a blank engine was set to "0" above), the sub-page
        ' text is kept in NoEngSec for the request and frmWhatsNew is shown modally with screen 9.
        ' This is skipped for EPS-family codes and for UPART codes running their own data, where
        ' NoEngSec keeps its earlier value.
        If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunUnipartOwnData Then

        ElseIf (SYBEMEXCode <> "EPS") And (SYBEMEXCode <> "ECPL") And (SYBEMEXCode <> "ECPLPL") Then
            NoEngSec = String.Empty
            If Val(CurEngS) = 0 Then
                NoEngSec = lblInfo.Text
                With New frmWhatsNew
                    .xWhichScreen = 9
                    .ShowDialog()
                    .Dispose()
                End With
            End If
        End If

        WriteFPSlog("    Display lookup Start    - " & lstPrgGrp.Items.Item(lstPrgGrp.SelectedIndex))
        ' With NetDown set, no request is made and XmlDoc stays an empty document, so nothing is
        ' bound and NoPartsSec is set at the end.
        If NetDown = False Then
            ' The default request, GetPartsDataL, packs fuel, PC name, NoEngSec and SharedNotes
            ' into Ft, joined by ^. A non-empty OtherSec instead calls GetPartsSecLFT with that
            ' section as Sec.
            If OtherSec = String.Empty Then
                XmlUrl = MainUrl & "GetPartsDataL?Subpg=" & lblInfo.Text & "&Manuf=" & CurMake & "&Model=" & CurModel & "&Smodel=" & CurMod & "&EngS=" & CurEngS & "&Styr=" & StYr & "&edyr=" & StYr & "&SybemexCode=" & UnLockMgr & "&Ft=" & CurFuel & "^" & PCname & "^" & NoEngSec & "^" & SharedNotes
            Else
                XmlUrl = MainUrl & "GetPartsSecLFT?Subpg=" & lblInfo.Text & "&Manuf=" & CurMake & "&Model=" & CurModel & "&Smodel=" & CurMod & "&EngS=" & CurEngS & "&Styr=" & StYr & "&edyr=" & StYr & "&SybemexCode=" & UnLockMgr & "&Sec=" & OtherSec & "&FT=" & CurFuel
            End If


            ' An "aus" file in Path replaces the default request with one whose Ft ends in USEAUS
            ' in place of NoEngSec and SharedNotes. It has no effect when OtherSec is set.
            If Trim(OtherSec) = String.Empty Then
                If IO.File.Exists(Path & "aus") Then
                    XmlUrl = MainUrl & "GetPartsDataL?Subpg=" & lblInfo.Text & "&Manuf=" & CurMake & "&Model=" & CurModel & "&Smodel=" & CurMod & "&EngS=" & CurEngS & "&Styr=" & StYr & "&edyr=" & StYr & "&SybemexCode=" & UnLockMgr & "&Ft=" & CurFuel & "^" & PCname & "^" & "USEAUS"
                End If
            End If

            Dim SupplierLookupDone As Boolean = False

            ' Codes in this list replace whatever URL was built above, including a section or aus
            ' request, with GetPartsDataSUPP on PartsLookupBaseUrl.
            Select Case SYBEMEXCode
                Case "BGWCTE", "ACULTE", "wm", "IFATE", "MUKLTE", "KUWCTE", "APLLT", "MOUNTE", "BANT", "HSLSTE", "LMDBTE", "ELCOME", "BBWBTE", "TCCVTE", "FEBITE", "FPUKTE", "LSRHTE", "FALUTE", "ABBATE", "AELLTE", "CDNNTE", "MCARTE", "TMDBTE", "ETMMTE", "WFGPTE", "SACBTE", "EECFTE", "TSLSTE", "AAUKTE", "WSTYTE", "CESETE", "RCSSTE", "GTEETE", "UALKTE", "SCMHTE", "MCLHTE", "SUKSTE", "CPLGTE", "CCLTTE", "MECRTE", "ECWFTE", "TAOXTE", "CCLMTE", "SFFTE", "FBMNTE", "FPSTE", "CMCVTE"
                    SupplierLookupDone = True
            End Select

            If SupplierLookupDone Then XmlUrl = PartsLookupBaseUrl & "GetPartsDataSUPP?Subpg=" & lblInfo.Text & "&Manuf=" & CurMake & "&Model=" & CurModel & "&Smodel=" & CurMod & "&EngS=" & CurEngS & "&Styr=" & StYr & "&edyr=" & StYr & "&SybemexCode=" & UnLockMgr & "&Ft=" & CurFuel & "^"

            ' Lets pending window messages run before the blocking fetch.
            Application.DoEvents()
            WriteAClog(" Display server start   - " & DateAndTime.Timer & " - " & txtVRM.Text & " - " & XmlUrl)
            XmlUrl = FormatUrl(XmlUrl)

            XmlDoc = New XmlDocument
            ' In offline mode the reply is read from a per-PC file under Path's ofld folder
            ' instead of the built URL; the URL is still logged above.
            If OFFLINE Then
                GetRemoteXML(Path & "ofld\x" & PCname & ".xml", XmlDoc, Error_String, 0)
            Else
                GetRemoteXML(XmlUrl, XmlDoc, Error_String, 0)
            End If
        End If

        WriteAClog(" Display server finish  - " & DateAndTime.Timer)
        Dim Nsmgr = New XmlNamespaceManager(XmlDoc.NameTable)
        Nsmgr.AddNamespace("", "xxx")
        Dim root = XmlDoc.DocumentElement
        ' The grid is unbound and its scroll bars removed before parsing, so a reply without data
        ' leaves the grid empty instead of showing the previous results. Scroll bars return only
        ' after a successful bind.
        flxCatParts.ExtendLastCol = True
        flxCatParts.ScrollBars = ScrollBars.None
        flxCatParts.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
        flxCatParts.DataSource = Nothing
        ' Records are expected as AC and AC1 elements under the first child of the root's last
        ' child, each holding its ^-delimited record as the text of its own first child.
        If root IsNot Nothing AndAlso root.LastChild IsNot Nothing AndAlso root.LastChild.FirstChild IsNot Nothing Then
            Dim catnodes As XmlNodeList
            catnodes = root.LastChild.FirstChild.SelectNodes("AC")

            ' The CatParts table is built once and kept in ACDATASET across calls, with 15 named
            ' columns plus xinfo1 to xinfo20 (35 string columns in all). Later calls only clear
            ' its rows.
            If ACDATASET.Tables("CatParts") Is Nothing Then
                Dim CatPartsTable As New DataTable("CatParts")

                Dim column
                column = New DataColumn("Model Details", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Years", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Description", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Part Number", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Supplier", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Pos", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("FT", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Body", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("CC", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Cyl", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Cam", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Valve", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Trans", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("Sec", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)

                column = New DataColumn("ImgPath", Type.GetType("System.String"))
                CatPartsTable.Columns.Add(column)


                For XArrayPart = 1 To 20
                    column = New DataColumn("xinfo" & XArrayPart, Type.GetType("System.String"))
                    CatPartsTable.Columns.Add(column)
                Next

                ACDATASET.Tables.Add(CatPartsTable)
            End If

            ACDATASET.Tables.Item("CatParts").Rows.Clear()
            Dim matchline1 As String()
            For Each catnode As XmlNode In catnodes
                ' An AC record uses fields 0 to 36. Fields 35 and 36 are codes turned into fuel
                ' and body descriptions, and xinfo n takes field n+13, so xinfo1 is field 14 and
                ' xinfo20 is field 33.
                matchline1 = catnode.FirstChild.InnerText.Split("^")
                Dim row As DataRow
                row = ACDATASET.Tables.Item("CatParts").NewRow()
                row("Model Details") = matchline1(0)
                row("Years") = matchline1(1)
                row("Description") = matchline1(8)
                row("Part Number") = matchline1(2)
                row("Supplier") = matchline1(7)
                row("Pos") = matchline1(3)
                row("FT") = GetFuelTypeDesc(matchline1(35))
                row("Body") = GetBodyStyleDesc(matchline1(36))
                row("CC") = matchline1(9)
                row("Cyl") = matchline1(10)
                row("Cam") = matchline1(11)
                row("Valve") = matchline1(12)
                row("Trans") = matchline1(13)
                row("Sec") = matchline1(5)
                row("ImgPath") = matchline1(4)

                For XArrayPart = 1 To 20
                    row("xinfo" & XArrayPart) = matchline1(XArrayPart + 13)
                Next

                ACDATASET.Tables.Item("CatParts").Rows.Add(row)
            Next

            ' AC1 records use only fields 0 to 6, so FT, Body, CC, Cyl, Cam, Valve and Trans stay
            ' unset, and ImgPath and every xinfo column are blank.
            catnodes = root.LastChild.FirstChild.SelectNodes("AC1")

            For Each catnode As XmlNode In catnodes
                Dim MatchLine As String() = catnode.FirstChild.InnerText.Split("^")
                Dim row As DataRow
                row = ACDATASET.Tables.Item("CatParts").NewRow()
                row("Model Details") = MatchLine(0)
                row("Years") = MatchLine(1)
                row("Description") = MatchLine(5)
                row("Part Number") = MatchLine(2)
                row("Supplier") = MatchLine(6)
                row("Pos") = MatchLine(4)
                row("Sec") = MatchLine(3)
                row("ImgPath") = ""

                For XArrayPart = 1 To 20
                    row("xinfo" & XArrayPart) = ""
                Next

                ACDATASET.Tables.Item("CatParts").Rows.Add(row)

            Next

            ' Without a vrm the table passes through CompressData before binding; with one, the
            ' rows are shown as parsed.
            If vrm = "" Then
                flxCatParts.DataSource = CompressData(ACDATASET.Tables.Item("CatParts"))
            Else
                flxCatParts.DataSource = ACDATASET.Tables.Item("CatParts")
            End If

            ' Column 0 and the Sec, ImgPath and xinfo columns stay in the bound data but are
            ' hidden.
            flxCatParts.Cols(0).Visible = False
            flxCatParts.Cols("Sec").Visible = False
            flxCatParts.Cols("ImgPath").Visible = False
            ' Three unbound 20-pixel columns named Icon, EMark and Tick go in at positions 4, 5
            ' and 6. With the raw table, columns 1 to 3 hold Model Details, Years and Description,
            ' so the markers sit just before Part Number.
            flxCatParts.Cols.Insert(4)
            flxCatParts.Cols(4).Name = "Icon"
            flxCatParts.Cols(4).Width = 20

            flxCatParts.Cols.Insert(5)
            flxCatParts.Cols(5).Name = "EMark"
            flxCatParts.Cols(5).Width = 20

            flxCatParts.Cols.Insert(6)
            flxCatParts.Cols(6).Name = "Tick"
            flxCatParts.Cols(6).Width = 20

            For XArrayPart = 1 To 20
                flxCatParts.Cols.Item("xinfo" & XArrayPart).Visible = False

            Next

            ' Columns are autosized before the scroll bars come back, and SetImageCol then runs on
            ' the finished layout.
            flxCatParts.AllowFiltering = True
            flxCatParts.AutoSizeCols()
            flxCatParts.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
            flxCatParts.Styles.EmptyArea.BackColor = Color.WhiteSmoke
            flxCatParts.ScrollBars = ScrollBars.Both
            flxCatParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            flxCatParts.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
            SetImageCol()
        End If

        ' OtherSec lasts for one lookup only: clearing it here sends the next call back to the
        ' default request unless a caller sets it again.
        OtherSec = ""
        ' An unbound grid means no parts came back. NoPartsSec is then overwritten with the
        ' sub-page, ~, NoOfMods and !, for example "X1~3!" for sub-page X1 and NoOfMods 3.
        If flxCatParts.DataSource Is Nothing Then
            NoPartsSec = lblInfo.Text & "~" & NoOfMods & "!"
        End If

        ' Ends the normal path so execution does not fall into the error handler.
        Exit Sub

DisPartError:
        ' Error 35764 is only logged with the timer value, while any other error goes to E7000
        ' with this method's name. Both resume at the statement after the one that failed.
        If Err.Number = 35764 Then
            WriteAClog(DateAndTime.Timer & "," & Err.Number & " - " & Err.Description)
            Resume Next
        End If
        E7000(SubName & System.Reflection.MethodBase.GetCurrentMethod.Name, Err, "", False)
        Resume Next
    End Sub
#End Region

End Class
End Namespace
