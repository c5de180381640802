Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Xml

Namespace Dalnoren
Partial Public Module Globals

    ''' <summary>
    ''' The product version that titles and messages show: frmMain's "Autocat Ver" becomes
    ''' "Autocat V8".
    ''' </summary>
    Public AutocatVer As String = "V8"

    ''' <summary>
    ''' The account's local password for the admin screens (upper case), from the sign-in reply.
    ''' </summary>
    Public ClientPW As String = String.Empty

    ''' <summary>
    ''' The V codes of GetCustDatQ that record a search.
    ''' </summary>
    Public Enum SearchType
        VRMLookup = 300
    End Enum

    ''' <summary>
    ''' Sort order and key type of XArrayDB.QuickSort, as the XArrayDB library numbers them.
    ''' </summary>
    Public Enum SortOrder
        XORDER_ASCEND = 0
        XORDER_DESCEND = 1
    End Enum

    Public Enum DataType
        XTYPE_STRING = 1
        XTYPE_INTEGER = 2
        XTYPE_DATE = 3
    End Enum

    ''' <summary>
    ''' What the program does before its main window is made: the program folder (Path) and the
    ''' encoding of its files, the XArrayDB factory that the forms' fields use, the key watcher
    ''' behind KeyboardState, and the web-service proxies.
    ''' </summary>
    Public Sub StartUp()
        Path = "C:\garrevex\"
        ' The code page's encoding, without the mark that Mono's UTF-8 default writes at the head
        ' of a file: LineInput, which reads the VRM history back, would take it as text.
        DefaultEncoding = If(TypeOf Encoding.Default Is UTF8Encoding, New UTF8Encoding(False), Encoding.Default)
        xArrayCOM = New XA.clXA
        ' The tables that LoadWebS and LoadSuppInfo refill in place.
        WebSadd = xArrayCOM.newXArrayDB
        SupAdv = xArrayCOM.newXArrayDB
        SinfARu = xArrayCOM.newXArrayDB
        ' The registration's details in MainForm's layout, blank until its lookup fills them (frmMain's
        ' lookup fills its VRM table instead), so the feedback screens send the vehicle by make and model.
        VrmDets.ReDim(0, 36, 0, 2)
        KeyboardState.WatchKeys()
        CreateWebServices()
    End Sub

    ''' <summary>
    ''' The program's error handler: each Catch hands its error here with where it happened. It is
    ''' appended to ACerr&lt;Pcn&gt;.txt in Path; ShowMsg also shows it in a message box.
    ''' </summary>
    Public Sub E7000(ByVal ErrSource As String, ByVal ex As Exception, Optional ByVal ErrExtra As String = "", Optional ByVal ShowMsg As Boolean = False)
        Dim text As String = ErrSource & " - " & If(ex Is Nothing, String.Empty, ex.Message) & ErrExtra
        Try
            File.AppendAllText(Path & "ACerr" & Pcn & ".txt", Format(Now(), "dd/MM/yyyy HH:mm:ss") & "," & text & vbCrLf)
        Catch
        End Try
        Console.Error.WriteLine("E7000 " & text)
        If ShowMsg Then MsgBox(text, MsgBoxStyle.Exclamation, "Error")
    End Sub

    Public Sub E7000(ByVal ErrSource As String, ByVal ex As ErrObject, Optional ByVal ErrExtra As String = "", Optional ByVal ShowMsg As Boolean = False)
        E7000(ErrSource, ex.GetException, ErrExtra, ShowMsg)
    End Sub

    ''' <summary>
    ''' The open form with this Name (any case), or Nothing.
    ''' </summary>
    Public Function FindFormByName(ByVal FormName As String) As Form
        For Each frm As Form In Application.OpenForms
            If frm.Name = FormName Then Return frm
        Next
        Return Nothing
    End Function

#Region " INI files"
    ''' <summary>
    ''' Puts the value of Key in [Section] of an ini file into ReturnedString, or DefaultValue when
    ''' the file, section or key is missing, cut to Size - 1 characters; returns its length.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String, ByVal ReturnedString As StringBuilder, ByVal Size As Integer, ByVal FileName As String) As Integer
        Dim value As String = DefaultValue
        Dim lines As List(Of String) = ReadIni(FileName)
        Dim at As Integer = FindIniKey(lines, Section, Key, Nothing)
        If at >= 0 Then value = lines(at).Substring(lines(at).IndexOf("="c) + 1).Trim
        If value.Length > Size - 1 Then value = value.Substring(0, Math.Max(Size - 1, 0))
        ReturnedString.Length = 0
        ReturnedString.Append(value)
        Return value.Length
    End Function

    ''' <summary>
    ''' Writes Key=Value in [Section] of an ini file, adding the file, section or key as needed.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FileName As String) As Boolean
        Dim lines As List(Of String) = ReadIni(FileName)
        Dim sectionEnd As Integer
        Dim at As Integer = FindIniKey(lines, Section, Key, sectionEnd)
        If at >= 0 Then
            lines(at) = Key & "=" & Value
        ElseIf sectionEnd >= 0 Then
            lines.Insert(sectionEnd, Key & "=" & Value)
        Else
            lines.Add("[" & Section & "]")
            lines.Add(Key & "=" & Value)
        End If
        File.WriteAllLines(FileName, lines)
        Return True
    End Function

    Private Function ReadIni(ByVal FileName As String) As List(Of String)
        If File.Exists(FileName) Then Return New List(Of String)(File.ReadAllLines(FileName))
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' The line of Key in Section, or -1; SectionEnd is where the section's lines end (-1 when the
    ''' section is missing).
    ''' </summary>
    Private Function FindIniKey(ByVal lines As List(Of String), ByVal Section As String, ByVal Key As String, ByRef SectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        SectionEnd = -1
        For i As Integer = 0 To lines.Count - 1
            Dim t As String = lines(i).Trim
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                If inSection Then Return -1
                inSection = (t.Substring(1, t.Length - 2).Trim = Section)
                If inSection Then SectionEnd = i + 1
            ElseIf inSection AndAlso t <> String.Empty Then
                SectionEnd = i + 1
                If t.IndexOf("="c) > 0 AndAlso t.Substring(0, t.IndexOf("="c)).Trim = Key Then Return i
            End If
        Next
        Return -1
    End Function
#End Region

#Region " Start: this PC, settings, sign-in"
    ''' <summary>
    ''' This PC's name, which names its settings and logs.
    ''' </summary>
    Public Sub GetPCname()
        Pcn = Environment.MachineName
    End Sub

    ''' <summary>
    ''' Notes this PC, its system and screen in the trace log when the program starts and when it
    ''' closes.
    ''' </summary>
    Public Sub GetSysInfo(Optional ByVal Closing As Boolean = False)
        Try
            GetPCname()
            WriteAClog(If(Closing, "Close - ", "Open - ") & Pcn & " - " & Environment.OSVersion.ToString & " - " & GetCurrentRes() & " - " & AutocatVer)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the settings that the set-up screen (frmSetup's cmdSetup) writes to
    ''' Path &amp; Branch &amp; "conf.dat", one encoded line each: "UserName=", "Password=", the VRM
    ''' user name, the VRM password and "VrmPath=". VRMPath ends with "\"; ParPath, where
    ''' params.txt lives, is the same folder without it.
    ''' </summary>
    Public Sub CreateLoadINI()
        Try
            Dim confFile As String = Path & Trim(Branch) & "conf.dat"
            If Not File.Exists(confFile) Then Exit Sub
            Dim lines() As String = File.ReadAllLines(confFile)
            For i As Integer = 0 To Math.Min(lines.Length, 5) - 1
                Dim s As String = Enc.Decr(lines(i), True)
                Select Case i
                    Case 0 : UserName = Mid(s, InStr(s, "=") + 1)
                    Case 1 : Password = Mid(s, InStr(s, "=") + 1)
                    Case 2 : VRMUserName = s
                    Case 3 : VRMPword = s
                    Case 4 : VRMPath = Mid(s, InStr(s, "=") + 1)
                End Select
            Next
            If Strings.Right(VRMPath, 1) <> "\" Then VRMPath = VRMPath & "\"
            ParPath = Strings.Left(VRMPath, Len(VRMPath) - 1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Signs in to the SYBEMEX servers with the user name and password from conf.dat and this PC's
    ''' name. True when the server knows them: its reply row (table AC) names the account
    ''' (SybemexCode), the customer (CustName) and the account's settings, one column each, which
    ''' set the Globals of the same name. False with LoginERR empty when it refuses them, or
    ''' holding the error when it cannot be reached. When the primary server does not answer, the
    ''' backup server saved at the last quit (bckurl.dl) is tried once, and the program runs on it.
    ''' </summary>
    Public Function GetLoginDetails() As Boolean
        Dim doc As New XmlDocument
        Dim TryBU As Boolean = False
        Do
            LoginERR = String.Empty
            XmlUrl = MainUrl & "GetLoginDEC?UName=" & UserName & "^" & Pcn & "&pword=" & Enc.Encr(Password, False)
            If GetRemoteXML(XmlUrl, doc, LoginERR, 0) Then Exit Do
            If LoginERR = String.Empty Then LoginERR = "No reply from " & MainUrl
            If TryBU OrElse Not File.Exists(Path & "bckurl.dl") Then Return False
            BackupURL = Trim(File.ReadAllLines(Path & "bckurl.dl").FirstOrDefault)
            If BackupURL = String.Empty Then Return False
            errConnect(TryBU)
        Loop
        Dim rows As XmlNodeList = doc.GetElementsByTagName("AC")
        If rows.Count = 0 Then Return False
        For Each col As XmlNode In rows(0).ChildNodes
            Select Case col.Name
                Case "UserName", "PCName"
                Case "CustName" : ClientName = col.InnerText
                Case "ClientPW" : ClientPW = UCase(col.InnerText)
                Case Else : SetSetting(col.Name, col.InnerText)
            End Select
        Next
        Return True
    End Function

    ''' <summary>
    ''' Sets the Globals value of this name (any case) from text; a name that is not one, or text
    ''' that does not fit its type, is left alone.
    ''' </summary>
    Private Sub SetSetting(ByVal Name As String, ByVal Value As String)
        Dim f As Reflection.FieldInfo = GetType(Globals).GetField(Name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase)
        If f Is Nothing OrElse f.IsLiteral Then Exit Sub
        Try
            f.SetValue(Nothing, If(f.FieldType.IsEnum, [Enum].Parse(f.FieldType, Value, True), CTypeDynamic(Value, f.FieldType)))
        Catch ex As Exception
            WriteAClog("Setting " & Name & " - " & ex.Message)
        End Try
    End Sub
#End Region

End Module
End Namespace
