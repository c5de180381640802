' Loads supplier data into the shared SuppInfo, SupAdv and SinfARu tables, either from cache files
' under Path or from web service calls built on MainUrl. LoadSuppInfo is the entry point. It
' compares the version line at the top of sinf.dl and sif.dl with SupPVer and SINFver, downloads
' only when they differ, and otherwise reads the cache. GetDetails fills SuppInfo and then calls
' GetSUpp, which fills SupAdv, writes supadv.dl and may append extra supplier rows, so sinf.dl is
' written only after both have run. Option Compare Text makes every string comparison here
' case-insensitive, so a check such as "wm" matches any casing.
Option Compare Text

Imports System.Xml, System.IO

Namespace Dalnoren
Partial Public Module Globals

    ''' <summary>
    ''' Read at the start of LoadSuppInfo to force a download, and recomputed from SYBEMEXCode near
    ''' its end; GetDetails uses it to choose the supplier service URL over MainUrl.
    ''' </summary>
    Public TestSupp As Boolean
    ''' <summary>
    ''' Only with SYBEMEXCode "MCAR", this makes GetSUpp also append the EPS supplier rows to
    ''' SuppInfo.
    ''' </summary>
    Public FoneECPAllowed As Boolean
    ''' <summary>
    ''' Expected supplier-data version; it is compared with the first line of sinf.dl and written
    ''' back as that line after a successful download.
    ''' </summary>
    Public SupPVer As String
    ''' <summary>
    ''' Expected version of the sif.dl data; when it is blank, LoadSuppInfo skips loading SinfARu
    ''' entirely.
    ''' </summary>
    Public SINFver As String
    Public xArrayCOM As XA.clXA
    ''' <summary>
    ''' Supplier rows of 23 columns (0 to 22), one row per '^'-separated record.
    ''' </summary>
    Public SuppInfo As XArrayDBObject.XArrayDB
    ''' <summary>
    ''' Rows of 5 columns (0 to 4), filled from sif.dl ('~'-separated after decryption) or from the
    ''' V=51 download (','-separated).
    ''' </summary>
    Public SinfARu As XArrayDBObject.XArrayDB

    Public Sub LoadSuppInfo()
        'New sup info
        Dim temp As String = String.Empty
        Dim sSupPVer As String = String.Empty
        Dim URLName As String = String.Empty
        Dim i As Integer, z As Integer, D As Integer
        Dim xmlDoc As XmlDocument = Nothing
        Dim xmlNodes As XmlNodeList = Nothing
        Dim oRead As StreamReader = Nothing
        Dim oWrite As StreamWriter = Nothing
        Try
            URLName = "https://www.supplierservice.example/WebSuppliers/service.asmx/"
            ' SuppInfo gets a new object on each call, but SinfARu is only cleared, so SinfARu
            ' must already exist or the call fails into the Catch block.
            SuppInfo = xArrayCOM.newXArrayDB()
            SuppInfo.Clear()
            SuppInfo.ReDim(0, 0, 0, 22)
            SinfARu.Clear()
            SinfARu.ReDim(0, 0, 0, 4)
            ' When offline, the cache is used whatever its version, and SupAdv and SinfARu are not
            ' reloaded.
            If NetDown Then
                temp = String.Empty
                i = -1
                oRead = OpenReader(Path & "sinf.dl")
                ' The first line is the version header written after a download, so it is skipped.
                If oRead.EndOfStream = False Then oRead.ReadLine()
                Do While oRead.EndOfStream = False
                    temp = oRead.ReadLine
                    i += 1
                    ' The table grows by one row per line; because i starts at -1, the first data
                    ' line lands in row 0.
                    SuppInfo.ReDim(0, i, 0, 22)
                    For z = 1 To field_max(temp, "^")
                        SuppInfo(i, z - 1) = field(temp, "^", z)
                    Next
                Loop
                CloseReader(oRead, True)
            Else
                'get price ver
                temp = "00"
                ' A missing or empty sinf.dl leaves temp as "00", so unless SupPVer is itself "00"
                ' a download follows.
                If System.IO.File.Exists(Path & "sinf.dl") Then
                    oRead = OpenReader(Path & "sinf.dl")
                    If oRead.EndOfStream = False Then
                        temp = oRead.ReadLine
                    End If
                    CloseReader(oRead, True)
                End If
                ' TestSupp here is the value held on entry, since this method only sets it at the
                ' end of a run. These checks force a download for test setups and for the two
                ' listed codes.
                If TestSupp Then temp = "00"
                If SYBEMEXCode = "ECPL" Then temp = "00"
                If SYBEMEXCode = "UPARTE" Then temp = "00"
                If Trim(temp) <> Trim(SupPVer) Then
                    ' The download runs before the lock wait; only the cache write below is
                    ' guarded by ls.lck.
                    Dim SuppDetailsLoaded As Boolean = GetDetails(TestSupp, URLName, xmlDoc, xmlNodes)
                    ' ls.lck serialises writes to sinf.dl. Its timestamp is read once, and once it
                    ' is more than 10 seconds old the lock is treated as stale and deleted.
                    ' DoEvents keeps the UI responsive while waiting, with DoingEvents set around
                    ' it.
                    If System.IO.File.Exists(Path & "ls.lck") Then
                        sSupPVer = CStr(FileDateTime(Path & "ls.lck"))
                        Do While System.IO.File.Exists(Path & "ls.lck")
                            DoingEvents = True
                            Application.DoEvents()
                            DoingEvents = False
                            If DateDiff("s", sSupPVer, Now) > 10 Then
                                System.IO.File.Delete(Path & "ls.lck")
                            End If
                        Loop
                    End If
                    ' If the download fails, sinf.dl keeps its old version line, so the next call
                    ' tries again.
                    If SuppDetailsLoaded Then
                    oWrite = OpenWriter(Path & "ls.lck", False)
                    CloseWriter(oWrite, True)
                    oWrite = OpenWriter(Path & "sinf.dl", False)
                    ' This header line is what later runs compare with SupPVer. Each row follows
                    ' with every column ending in '^', so a 23-column row carries 23 separators.
                    oWrite.WriteLine(SupPVer)
                    For D = 0 To SuppInfo.UpperBound(1)
                        temp = String.Empty
                        For z = 0 To SuppInfo.UpperBound(2)
                            temp &= SuppInfo(D, z) & "^"
                        Next
                        oWrite.WriteLine(temp)
                    Next
                    CloseWriter(oWrite, True)
                    ' The lock is removed only after the writer is closed, so a waiting run cannot
                    ' start writing sinf.dl until this one has finished.
                    System.IO.File.Delete(Path & "ls.lck")
                    End If
                Else
                    ' The versions match, so SuppInfo is rebuilt from the cache in the same layout
                    ' the offline branch reads.
                    temp = String.Empty
                    i = -1
                    oRead = OpenReader(Path & "sinf.dl")
                    If oRead.EndOfStream = False Then oRead.ReadLine()
                    Do While oRead.EndOfStream = False
                        temp = oRead.ReadLine
                        i += 1
                        SuppInfo.ReDim(0, i, 0, 22)
                        For z = 1 To field_max(temp, "^")
                            SuppInfo(i, z - 1) = field(temp, "^", z)
                        Next
                    Loop
                    CloseReader(oRead, True)
                    temp = String.Empty
                    i = -1
                    ' supadv.dl holds the download timestamp line, then one encrypted value per
                    ' row; Decr with True pairs with the Encr(…, True) that GetSUpp uses when
                    ' writing it. If the file is missing, the values are fetched instead.
                    If System.IO.File.Exists(Path & "supadv.dl") Then
                        oRead = OpenReader(Path & "supadv.dl")
                        If oRead.EndOfStream = False Then oRead.ReadLine()
                        Do While oRead.EndOfStream = False
                            temp = oRead.ReadLine
                            i = i + 1
                            SupAdv.ReDim(0, i, 0, 0)
                            SupAdv(i, 0) = Enc.Decr(temp, True)
                        Loop
                        CloseReader(oRead, True)
                    Else
                        GetSUpp(xmlDoc, xmlNodes)
                    End If
                End If
                If Trim(SINFver) <> String.Empty Then
                    temp = "00"
                    If System.IO.File.Exists(Path & "sif.dl") Then
                        oRead = OpenReader(Path & "sif.dl")
                        If Not oRead.EndOfStream Then
                            temp = oRead.ReadLine
                        End If
                        CloseReader(oRead, True)
                    End If
                    ' A mismatched or missing sif.dl (temp stays "00") triggers GetSifData, whose
                    ' download is split on ',' rather than '~'.
                    If Trim(temp) <> Trim(SINFver) Then
                        GetSifData(xmlDoc, xmlNodes)
                    Else
                        temp = String.Empty
                        i = -1
                        ' This file is read with the system ANSI code page. Each line after the
                        ' version line is decrypted before being split on "~".
                        oRead = New StreamReader(Path & "sif.dl", Text.Encoding.Default)
                        If oRead.EndOfStream = False Then oRead.ReadLine()
                        Do While oRead.EndOfStream = False
                            temp = oRead.ReadLine
                            temp = Enc.Decr(temp, False)
                            i += 1
                            SinfARu.ReDim(0, i, 0, 4)
                            For z = 1 To field_max(temp, "~") + 1
                                SinfARu(i, z - 1) = field(temp, "~", z)
                            Next
                        Loop
                        CloseReader(oRead, True)
                    End If
                End If
            End If
            ' The test flag is recomputed from SYBEMEXCode after loading, so this list decides
            ' both the extra GetDetails call below and the forced download on the next call.
            TestSupp = False
            If SYBEMEXCode = "BGWCTE" Then TestSupp = True
            If SYBEMEXCode = "ACULTE" Then TestSupp = True
            If SYBEMEXCode = "wm" Then TestSupp = True
            If SYBEMEXCode = "IFATE" Then TestSupp = True
            If SYBEMEXCode = "MUKLTE" Then TestSupp = True
            If SYBEMEXCode = "KUWCTE" Then TestSupp = True
            If SYBEMEXCode = "APLLT" Then TestSupp = True
            If SYBEMEXCode = "MOUNTE" Then TestSupp = True
            If SYBEMEXCode = "BANTE" Then TestSupp = True
            If SYBEMEXCode = "HSLSTE" Then TestSupp = True
            If SYBEMEXCode = "LMDBTE" Then TestSupp = True
            If SYBEMEXCode = "ELCOME" Then TestSupp = True
            If SYBEMEXCode = "FPUKTE" Then TestSupp = True
            If SYBEMEXCode = "FEBITE" Then TestSupp = True
            If SYBEMEXCode = "LSRHTE" Then TestSupp = True
            If SYBEMEXCode = "FALUTE" Then TestSupp = True
            If SYBEMEXCode = "ABBATE" Then TestSupp = True
            If SYBEMEXCode = "CDNNTE" Then TestSupp = True
            If SYBEMEXCode = "AELLTE" Then TestSupp = True
            If SYBEMEXCode = "MCARTE" Then TestSupp = True
            If SYBEMEXCode = "TMDBTE" Then TestSupp = True
            If SYBEMEXCode = "ETMMTE" Then TestSupp = True
            If SYBEMEXCode = "WFGPTE" Then TestSupp = True
            If SYBEMEXCode = "SACBTE" Then TestSupp = True
            If SYBEMEXCode = "EECFTE" Then TestSupp = True
            If SYBEMEXCode = "TSLSTE" Then TestSupp = True
            If SYBEMEXCode = "AAUKTE" Then TestSupp = True
            If SYBEMEXCode = "WSTYTE" Then TestSupp = True
            If SYBEMEXCode = "CESETE" Then TestSupp = True
            If SYBEMEXCode = "RCSSTE" Then TestSupp = True
            If SYBEMEXCode = "GTEETE" Then TestSupp = True
            If SYBEMEXCode = "UALKTE" Then TestSupp = True
            If SYBEMEXCode = "SCMHTE" Then TestSupp = True
            If SYBEMEXCode = "MCLHTE" Then TestSupp = True
            If SYBEMEXCode = "SUKSTE" Then TestSupp = True
            If SYBEMEXCode = "CPLGTE" Then TestSupp = True
            If SYBEMEXCode = "CCLTTE" Then TestSupp = True
            If SYBEMEXCode = "MECRTE" Then TestSupp = True
            If SYBEMEXCode = "ECWFTE" Then TestSupp = True
            If SYBEMEXCode = "TAOXTE" Then TestSupp = True
            If SYBEMEXCode = "CCLMTE" Then TestSupp = True
            If SYBEMEXCode = "SSFTE" Then TestSupp = True
            If SYBEMEXCode = "FBMNTE" Then TestSupp = True
            If SYBEMEXCode = "FPSTE" Then TestSupp = True
            If SYBEMEXCode = "CMCVTE" Then TestSupp = True
            ' For test codes, SuppInfo is reloaded from the supplier service URL, even when
            ' offline; this call does not write sinf.dl.
            If TestSupp = True Then
                GetDetails(TestSupp, URLName, xmlDoc, xmlNodes)
            End If
        Catch ex As Exception
            ' Errors are reported through E7000 with this method's name, and the Finally block
            ' then closes whatever reader or writer is still held.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(oWrite, True)
            CloseReader(oRead, True)
        End Try
    End Sub

    ''' <summary>True once the supplier rows are downloaded into SuppInfo.</summary>
    Private Function GetDetails(ByRef TestSupp As String, ByRef SuppURL As String, ByRef ObjXml As XmlDocument, ByRef NodeList As XmlNodeList) As Boolean
        ' Because i starts at -1, the first downloaded record is written to row 0 of SuppInfo.
        Dim i As Integer = -1
        Dim Loaded As Boolean = False
        Try
            ' ECPLPL always asks MainUrl for code EPS; otherwise TestSupp picks the supplier
            ' service base passed in SuppURL over MainUrl.
            If SYBEMEXCode = "ECPLPL" Then
                XmlUrl = MainUrl & "GetSInfo?SybemexCode=EPS"
            Else
                If TestSupp Then
                    XmlUrl = SuppURL & "GetSInfo?SybemexCode=" & SYBEMEXCode
                Else
                    XmlUrl = MainUrl & "GetSInfo?SybemexCode=" & SYBEMEXCode
                End If
            End If
            ObjXml = New XmlDocument
            Dim ErrMsg As String = String.Empty
            If GetRemoteXML(XmlUrl, ObjXml, ErrMsg, 0) Then
                ' ChildNodes(1) is the document's second child, which is the root when an XML
                ' declaration comes first; the records are the children of the root's first child.
                NodeList = ObjXml.ChildNodes(1).ChildNodes
                For N As Integer = 0 To NodeList(0).ChildNodes.Count - 1
                    Dim Temp As String = NodeList(0).ChildNodes(N).InnerText.Trim
                    i += 1
                    SuppInfo.ReDim(0, i, 0, 22)
                    For Z As Integer = 1 To field_max(Temp, "^") + 1
                        SuppInfo(i, Z - 1) = field(Temp, "^", Z)
                    Next
                Next
                ' Loaded is set before GetSUpp runs, and GetSUpp handles its own errors, so a
                ' failure there still returns True. GetSUpp also replaces ObjXml and NodeList for
                ' the caller.
                Loaded = True
                GetSUpp(ObjXml, NodeList)
            Else
                ' VRMErr carries the parse message back; returning False keeps LoadSuppInfo from
                ' rewriting sinf.dl.
                VRMErr = "Parse error = " & ErrMsg
                Return False
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
        Return Loaded
    End Function

    ''' <summary>
    ''' Downloads the V=50 values into SupAdv and supadv.dl, then, for FOAS or MCAR with
    ''' FoneECPAllowed, appends the EPS supplier records to SuppInfo.
    ''' </summary>
    Private Sub GetSUpp(ByRef ObjXml As XmlDocument, ByRef NodeList As XmlNodeList)
        Dim oRead As StreamReader = Nothing
        Dim oWrite As StreamWriter = Nothing
        Try
            ' Both ECPL codes query as EPS, and the password is sent encrypted with Enc.Encr.
            If (SYBEMEXCode = "ECPLPL") Or (SYBEMEXCode = "ECPL") Then
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=EPS&V=50"
            Else
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=50"
            End If
            ObjXml = New XmlDocument
            Dim ErrMsg As String = String.Empty
            If GetRemoteXML(XmlUrl, ObjXml, ErrMsg, 0) Then
                NodeList = ObjXml.GetElementsByTagName("AC")
                oWrite = OpenWriter(Path & "supadv.dl", False)
                ' This first line records the download time; LoadSuppInfo skips it when reading
                ' the file back.
                oWrite.WriteLine(Format(Now(), "ddMMyyyy HHmm", False))
                SupAdv.Clear()
                SupAdv.ReDim(0, 0, 0, 0)
                ' SupAdv ends with one row per AC node: each node fills the current last row, and
                ' a row is appended except after the last node. Three nodes give rows 0 to 2 with
                ' two appends; no nodes leave one empty row and a file holding only the timestamp.
                For i As Integer = 0 To NodeList.Count - 1
                    ' Only the first '^' field of each node is kept.
                    Dim temp As String = field(NodeList(i).InnerText, "^", 1)
                    SupAdv(SupAdv.UpperBound(1), 0) = temp
                    If i < NodeList.Count - 1 Then SupAdv.AppendRows(1)
                    oWrite.WriteLine(Enc.Encr(temp, True))
                Next
                CloseWriter(oWrite, True)
            Else
                VRMErr = "Parse error = " & ErrMsg
            End If
            ObjXml = Nothing
            If (SYBEMEXCode = "FOAS") Or ((SYBEMEXCode = "MCAR") And FoneECPAllowed) Then
                XmlUrl = MainUrl & "GetSInfo?SybemexCode=EPS"
                ObjXml = New XmlDocument
                ErrMsg = String.Empty
                If GetRemoteXML(XmlUrl, ObjXml, ErrMsg, 0) Then
                    ' New rows go after the current last row, so they follow the records just
                    ' loaded. When GetDetails is the caller, they end up in sinf.dl as well.
                    Dim TempI As Integer = SuppInfo.UpperBound(1)
                    NodeList = ObjXml.ChildNodes(1).ChildNodes
                    For N As Integer = 0 To NodeList(0).ChildNodes.Count - 1
                        ' Unlike in GetDetails, the text is not trimmed before splitting.
                        Dim Temp As String = NodeList(0).ChildNodes(N).InnerText
                        TempI += 1
                        SuppInfo.ReDim(0, TempI, 0, 22)
                        For Z As Integer = 1 To field_max(Temp, "^") + 1
                            SuppInfo(TempI, Z - 1) = field(Temp, "^", Z)
                        Next
                    Next
                    ObjXml = Nothing
                Else
                    VRMErr = "Parse error = " & ErrMsg
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(oWrite, True)
            CloseReader(oRead, True)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the V=51 data and splits each AC node on ',' into SinfARu columns starting at 0.
    ''' </summary>
    Private Sub GetSifData(ByRef ObjXml As XmlDocument, ByRef NodeList As XmlNodeList)
        Dim i As Integer = -1
        Dim ErrMsg As String = String.Empty
        Try
            If (SYBEMEXCode = "ECPLPL") Or (SYBEMEXCode = "ECPL") Then
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=EPS&V=51"
            Else
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=51"
            End If
            ObjXml = New XmlDocument
            If GetRemoteXML(XmlUrl, ObjXml, ErrMsg, 0) Then
                ' Rows are numbered from 0 as i rises from -1, one row per AC node. If the request
                ' fails, VRMErr is set and SinfARu stays as LoadSuppInfo cleared it.
                NodeList = ObjXml.GetElementsByTagName("AC")
                For Z As Integer = 0 To NodeList.Count - 1
                    Dim Temp As String = NodeList(Z).InnerText
                    i += 1
                    SinfARu.ReDim(0, i, 0, 4)
                    For IX As Integer = 1 To field_max(Temp, ",") + 1
                        SinfARu(i, IX - 1) = field(Temp, ",", IX)
                    Next
                Next
            Else
                VRMErr = "Parse error = " & ErrMsg
                Exit Sub
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Module
End Namespace
