' Loads settings from an encrypted key=value file into module-level globals, opens the ADO
' connection to a SQL Server database, and fills the make, model and year pickers on MainForm from
' XML node lists. Mf holds the make nodes. GetModel picks one make's child nodes into Md, and
' GetYears then reads Md at cmbMod.SelectedIndex, so GetModel must run first. The helpers field,
' TrimField, DCount, InList and InArray split and search the delimited text that the other methods
' use. Each method hands caught exceptions to E7000 instead of letting them propagate.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data.OleDb
Imports System.Xml
Namespace Dalnoren
Partial Module Globals
    ''' <summary>
    ''' Set True by GetModel once it has shown the "insufficient details" message for an unknown
    ''' make.
    ''' </summary>
    Public ShownCarMsg As Boolean
    ''' <summary>
    ''' Raw RES value from params.txt, kept as written and not uppercased; ReadParams does not reset
    ''' it, so it keeps its old value when the key is absent.
    ''' </summary>
    Public Force800 As String
    ''' <summary>
    ''' Raw RES1024 value; like Force800, it is not reset between ReadParams calls.
    ''' </summary>
    Public Force1024 As String
    ''' <summary>
    ''' QACP value from params.txt; ReadParams resets it to empty on each call.
    ''' </summary>
    Public QPrompt As String
    ''' <summary>
    ''' GNAME value; ReadParams does not reset it, so a missing key leaves the earlier value in
    ''' place.
    ''' </summary>
    Public Gname As String
    ''' <summary>
    ''' Make nodes: attribute 0 is the make name matched against cmbMake, and the child nodes of the
    ''' matching node become Md.
    ''' </summary>
    Public Mf As XmlNodeList

    ''' <summary>
    ''' errConnect switches to this endpoint only when it is non-blank.
    ''' </summary>
    Public BackupURL As String
    ''' <summary>
    ''' Derived from MainUrl by replacing "acweb.asmx/" with "images/", so it follows whichever
    ''' server is active.
    ''' </summary>
    Public PicUrl As String
    ''' <summary>
    ''' MainUrl as it was just before errConnect switched to the backup server.
    ''' </summary>
    Public OrigMainUrl As String

    ''' <summary>
    ''' Replaced with a new Connection on every OpenDBLocal call.
    ''' </summary>
    Public AcdataCon As ADODB.Connection
    Public NGKType As String
    Public CHPType As String
    Public DENType As String
    Public CORtype As String
    ''' <summary>
    ''' PNOTE value, converted with CInt, so the file must hold an integer there.
    ''' </summary>
    Public PrnNote As Integer
    ''' <summary>
    ''' LVRM value; 0 after parsing means absent or zero, and ReadParams then substitutes 20.
    ''' </summary>
    Public LVRM As Integer
    ''' <summary>
    ''' Stored as 1 or 0 from the Boolean QJI value.
    ''' </summary>
    Public PVQji As Integer

    ''' <summary>
    ''' Random whole number from 5 to 30, chosen when errConnect switches to the backup.
    ''' </summary>
    Public CheckPriInterval As Integer
    ''' <summary>
    ''' Time of the switch to the backup server, formatted as HH:mm:ss.
    ''' </summary>
    Public LastPriCheck As String

    ''' <summary>
    ''' Rebuilds the parameter globals from ParPath\params.txt. Each line is decrypted and then
    ''' split at "=" into a key and a value. Keys are matched in upper case, and a repeated key
    ''' keeps its last value.
    ''' </summary>
    Sub ReadParams()
        Dim str As String
        Dim reader As System.IO.StreamReader = Nothing

        Try

            ' Reset first so that values from an earlier call do not survive when the file or a
            ' key is missing.
            NGKType = String.Empty
            CHPType = String.Empty
            DENType = String.Empty
            CORtype = String.Empty
            QPrompt = String.Empty
            PrnNote = 0
            LVRM = 0
            PVQji = 0

            If File.Exists(ParPath & "\params.txt") Then

                reader = OpenReader(ParPath & "\params.txt")

                Do Until reader.EndOfStream
                    str = reader.ReadLine
                    ' Every line is decrypted before any key is compared, so the file holds no
                    ' plain-text keys.
                    str = Enc.Decr(str, True)

                    ' field(str, "=", 2) returns only the text between the first and second "=",
                    ' so "NGK=ab=c" stores "AB".
                    If UCase$(field(str, "=", 1)) = "NGK" Then NGKType = UCase$(field(str, "=", 2))
                    If UCase$(field(str, "=", 1)) = "CHP" Then CHPType = UCase$(field(str, "=", 2))
                    If UCase$(field(str, "=", 1)) = "DEN" Then DENType = UCase$(field(str, "=", 2))
                    ' A non-numeric value makes CInt throw. That abandons the remaining lines and
                    ' also skips the LVRM default below.
                    If UCase$(field(str, "=", 1)) = "PNOTE" Then PrnNote = CInt(field(str, "=", 2))    'Print note choice
                    If UCase$(field(str, "=", 1)) = "LVRM" Then LVRM = CInt(field(str, "=", 2))     'Length of VRM to load
                    If UCase$(field(str, "=", 1)) = "QJI" Then
                        ' CBool accepts "True"/"False" or a number, where any non-zero number is
                        ' True; other text throws.
                        If CBool(field(str, "=", 2)) = True Then
                            PVQji = 1
                        Else
                            PVQji = 0
                        End If
                    End If
                    If UCase$(field(str, "=", 1)) = "RES" Then Force800 = field(str, "=", 2)
                    If UCase$(field(str, "=", 1)) = "RES1024" Then Force1024 = field(str, "=", 2)
                    If UCase$(field(str, "=", 1)) = "QACP" Then QPrompt = field(str, "=", 2)
                    If UCase$(field(str, "=", 1)) = "GNAME" Then Gname = field(str, "=", 2)
                    If UCase$(field(str, "=", 1)) = "COR" Then CORtype = UCase$(field(str, "=", 2))

                Loop
                CloseReader(reader, True)
            End If

            ' Default length when the file is missing or gives no usable LVRM.
            If LVRM = 0 Then LVRM = 20

        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' The Finally block closes the reader even when a line throws mid-read; reader stays
            ' Nothing when params.txt does not exist.
            CloseReader(reader, True)
        End Try


    End Sub
    ''' <summary>
    ''' Returns the text before the first Delim and cuts that text plus the delimiter off Inst in
    ''' place, so repeated calls walk through fields. For Inst "ab,cd,ef" and ",", DelPos is 3: the
    ''' call returns "ab" and leaves Inst as the last 8-3-1+1 = 5 characters, "cd,ef". When no
    ''' delimiter remains, it returns the rest and sets Inst to Nothing.
    ''' </summary>
    Function TrimField(ByRef Inst As String, ByVal Delim As String) As String

        Dim DelPos As Integer
        TrimField = String.Empty

        Try
            DelPos = InStr(Inst, Delim)

            If DelPos = 0 Then
                TrimField = Inst
                Inst = Nothing
            Else
                TrimField = Left(Inst, DelPos - 1)
                Inst = Right(Inst, Len(Inst) - DelPos - Len(Delim) + 1)
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try

    End Function
    ''' <summary>
    ''' Late-bound overload for any control with an Items collection (Option Strict Off). In part
    ''' mode it compares against the text before the first "^" with its first three characters
    ''' dropped and trimmed, so item "01 FORD^x" matches "FORD". Otherwise it compares whole items.
    ''' Option Compare Text already makes both comparisons case-insensitive. An empty list returns
    ''' False.
    ''' </summary>
    Public Function InList(ByRef lst As Object, ByVal tstr As String, Optional ByVal [part] As Boolean = False) As Boolean
        Dim i As Integer
        InList = False

        Try
            For i = 0 To lst.Items.Count - 1
                If part = True Then
                    If tstr = Trim(Mid(field(lst.Items(i), "^", 1), 4)) Then
                        InList = True
                        Exit Function
                    End If
                Else
                    If UCase$(tstr) = UCase(lst.Items(i)) Then
                        InList = True
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

    'listbox InList
    Public Function InList(ByRef lst As CheckedListBox, ByVal tstr As String, Optional ByVal [part] As Boolean = False) As Boolean
        ' CheckedListBox overload; same matching rules as the Object version, but without late
        ' binding.
        Dim i As Integer
        InList = False

        Try
            For i = 0 To lst.Items.Count - 1
                If [part] = True Then
                    If tstr = Trim(Mid(field(lst.Items(i), "^", 1), 4)) Then
                        InList = True
                        Exit Function
                    End If
                Else
                    If UCase$(tstr) = UCase(lst.Items(i)) Then
                        InList = True
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

    'listbox InList
    Public Function InList(ByRef lst As ListBox, ByVal tstr As String, Optional ByVal [part] As Boolean = False) As Boolean
        ' ListBox overload; same matching rules, chosen by overload resolution for plain list
        ' boxes.
        Dim i As Integer
        InList = False

        Try
            For i = 0 To lst.Items.Count - 1
                If [part] = True Then
                    If tstr = Trim(Mid(field(lst.Items(i), "^", 1), 4)) Then
                        InList = True
                        Exit Function
                    End If
                Else
                    If UCase$(tstr) = UCase(lst.Items(i)) Then
                        InList = True
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function


    ''' <summary>
    ''' Rounds half up by scaling: 2.345 with 2 places gives Int(234.5 + 0.5) / 100 = 2.35. Int
    ''' floors, so negatives round toward positive infinity at .5: -2.5 with 0 places gives -2. It
    ''' returns 0 on error.
    ''' </summary>
    Function RoundNumber(ByVal lNumber As Double, Optional ByVal iDecimalPlaces As Integer = 1) As Double
        Try
            RoundNumber = CDbl(Int(lNumber * (10 ^ iDecimalPlaces) + 0.5) / (10 ^ iDecimalPlaces))
            If Len(RoundNumber) = 1 Then RoundNumber = Format(RoundNumber, "0.0", False)

        Catch ex As Exception
            RoundNumber = 0
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Function

    ''' <summary>
    ''' Drops a trailing ".0" so "2.0" becomes "2"; "1.6" and strings shorter than two characters
    ''' come back unchanged.
    ''' </summary>
    Public Function RemPntZero(ByVal Engsize As String) As String
        RemPntZero = Engsize
        Try
            If Trim$(Right$(Engsize, 2)) = ".0" Then
                RemPntZero = Left(Engsize, Len(Engsize) - 2)
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Function


    ''' <summary>
    ''' Returns -1 (VB True) when found and 0 otherwise. The array is treated as filled from index
    ''' 0, because the scan stops at the first blank element. In VRMarray mode only the text before
    ''' the first "^" is compared, so "AB12^x" matches "AB12".
    ''' </summary>
    Public Function InArray(ByRef TArray() As String, ByVal pstr As String, Optional ByVal [VRMarray] As Boolean = False) As Integer
        Dim i As Integer

        InArray = 0

        Try
            For i = 0 To UBound(TArray)
                If Trim(TArray(i)) = String.Empty Then Exit For
                If VRMarray Then
                    If field(TArray(i), "^", 1) = pstr Then
                        InArray = -1
                        Exit Function
                    End If
                Else
                    If TArray(i) = pstr Then
                        InArray = -1
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Function

    ''' <summary>
    ''' Extension method returning the 1-based field_cnt-th field of InN. A delimiter is appended so
    ''' that the last field also ends on one. For field("a=b=c", "=", 2), pass 1 finds i=2 and pass
    ''' 2 starts at 3 and finds i=4, giving Mid(InN, 3, 1) = "b". A count of 0, a count past the
    ''' end, or an empty field gives an empty string. Option Compare Text makes letter delimiters
    ''' match in either case.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> Public Function field(ByVal InN As String, ByVal FIELD_DEL As String, ByVal field_cnt As Integer) As String
        Dim i As Integer
        Dim startpos As Integer
        Dim flenx As Integer
        field = String.Empty

        Try
            If field_cnt < 0 Then Exit Function
            i = 0
            For flenx = 1 To field_cnt
                startpos = i + 1
                i = InStr(startpos, InN & FIELD_DEL, FIELD_DEL)
                If i = 0 Then Exit Function
            Next flenx
            flenx = i - startpos
            If flenx > 0 Then field = Mid(InN, startpos, flenx)
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Function

    ''' <summary>
    ''' Counts fields as delimiters + 1: "a,b,c" gives 3 and text with no delimiter gives 1. Nothing
    ''' gives 0.
    ''' </summary>
    Public Function DCount(ByVal InVal As Object, ByVal Delim As String) As Integer
        Dim tPos, tPos1 As Integer
        Dim tstr As String

        DCount = 0

        Try

            If InVal <> Nothing Then
                tstr = InVal
                tPos1 = 0

                tPos = 1
                tPos = InStr(tPos, tstr, Delim)
                While tPos >= 1
                    tPos1 += 1
                    tPos += 1
                    tPos = InStr(tPos, tstr, Delim)
                End While
                DCount = tPos1 + 1
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Function

    ''' <summary>
    ''' Builds the server, database, user and password settings in layers. The shared ini is read
    ''' first. When Unipart is False, local.ini is always read next and overwrites it, so the shared
    ''' file only counts in Unipart mode. A non-blank Dets ("server,db,user,pwd") finally overrides
    ''' both. Each ini must hold those four lines in that order, and Path is concatenated with no
    ''' separator, so Path must end in one.
    ''' </summary>
    Public Sub OpenDBLocal(Optional ByVal Unipart As Boolean = False, Optional ByVal Dets As String = "")   'ACDATA
        Dim srvr, db, usr, pwd As String
        Dim reader As System.IO.StreamReader = Nothing

        srvr = String.Empty
        db = String.Empty
        usr = String.Empty
        pwd = String.Empty

        Try
            AcdataCon = New ADODB.Connection


            If File.Exists(Path & "philbb.ini") Then
                'check the config file for separate details - this is if a main server is running and clients are using it hence people should use the acdata user name and password details
                reader = OpenReader(Path & "philbb.ini")
                srvr = field(reader.ReadLine(), "=", 2) ' Read details
                db = field(reader.ReadLine(), "=", 2)
                usr = field(reader.ReadLine(), "=", 2)
                pwd = field(reader.ReadLine(), "=", 2)
                CloseReader(reader, True)
            End If

            ' In Unipart mode without the shared ini, Dets is the only source of details.
            If [Unipart] = True Then
                'if uni part is active 
                If Not System.IO.File.Exists(Path & "philbb.ini") Then
                    srvr = field(Dets, ",", 1) ' Read details
                    db = field(Dets, ",", 2)
                    usr = field(Dets, ",", 3)
                    pwd = field(Dets, ",", 4)
                End If
            Else
                ' Main Open Section
                reader = OpenReader(Path & "local.ini")
                srvr = field(reader.ReadLine(), "=", 2) ' Read details
                db = field(reader.ReadLine(), "=", 2)
                usr = field(reader.ReadLine(), "=", 2)
                pwd = field(reader.ReadLine(), "=", 2)
                CloseReader(reader, True)
            End If


            ' This applies to both modes, so a non-blank Dets always wins over the ini files.
            If Trim$(Dets) <> String.Empty Then
                srvr = field(Dets, ",", 1) ' Read details
                db = field(Dets, ",", 2)
                usr = field(Dets, ",", 3)
                pwd = field(Dets, ",", 4)
            End If

            ' The connection properties can only be set after Provider is assigned and before
            ' Open.
            AcdataCon.Provider = "sqloledb" 'ms db
            AcdataCon.Properties("Data Source").Value = srvr
            AcdataCon.Properties("Initial Catalog").Value = db
            AcdataCon.Properties("User ID").Value = usr
            AcdataCon.Properties("Password").Value = pwd
            AcdataCon.Open()

        Catch ex As Exception
            ' After logging, the End statement terminates the whole application, so a failed
            ' connection is fatal.
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            End

        Finally
            CloseReader(reader, True)
        End Try

    End Sub

    ''' <summary>
    ''' Fails over from the primary web server to BackupURL once. It runs only while TryBU is False,
    ''' and it sets TryBU to True through ByRef so the caller does not repeat the switch. The log
    ''' line reads the VB Err object, not a caught exception.
    ''' </summary>
    Private Sub errConnect(ByRef TryBU As Boolean)
        Try
            If Not TryBU And Trim$(BackupURL) <> "" Then

                Dim frm As frmWhatsNew
                frm = FindFormByName("frmWhatsNew")
                If Not frm Is Nothing Then
                    frm.lblCustAc2.Text = "Primary Server - Connection Failed"
                    ' Each label change is followed by a DoEvents so the form repaints during the
                    ' failover. The DoingEvents flag brackets each pump so that code reading it
                    ' can tell a pump is in progress.
                    Globals.DoingEvents = True              'API call so stop endless loop
                    Application.DoEvents()
                    Globals.DoingEvents = False

                    frm.lblCustAc3.Text = "Backup Server - Initiating Connection..."
                    Globals.DoingEvents = True              'API call so stop endless loop
                    Application.DoEvents()
                    Globals.DoingEvents = False

                    frm.lblCustAc3.Visible = True
                    Globals.DoingEvents = True              'API call so stop endless loop
                    Application.DoEvents()
                    Globals.DoingEvents = False

                End If

                ' The primary URL is saved before MainUrl is replaced.
                OrigMainUrl = MainUrl
                TryBU = True
                MainUrl = ServerUrl(BackupURL)
                PicUrl = Replace$(MainUrl, "acweb.asmx/", "images/")
                RunBackupURL = True                                         ' Switch to the backupURL
                Randomize()
                ' Rnd is in [0, 1), so Int(26 * Rnd() + 5) ranges from 5 to 30; for example, Rnd =
                ' 0.999 gives Int(30.97) = 30.
                CheckPriInterval = Int((30 - 5 + 1) * Rnd() + 5)                'Random number between 5 and 30
                LastPriCheck = Format(Now, "HH:mm:ss", False)
                WriteAClog("GetLogindetails -  err " & Err.Description & "-" & Err.Number)
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbYear and lstSelYear for the selected make, model, submodel and engine. It exits
    ''' early when years are already loaded or a required combo is blank. When NetDown is True,
    ''' years are first read from the local modelindex table. The XML in Md is then parsed, and it
    ''' overwrites them when the engine matches.
    ''' </summary>
    Public Sub GetYears()

        Dim stm As String
        Dim recs As String
        Dim firstyear, lastyear, iloop As Integer
        Dim jloop As Integer
        Dim stemp, mn As String
        Dim cl As Integer 'char length

        Try

            Dim frm As MainForm
            frm = FindFormByName("MainForm")
            If Not frm Is Nothing Then
                If frm.cmbYear.Items.Count > 0 Then Exit Sub   'this is to stop the changed event running its code loads of times in succession
                If frm.cmbMake.Text = String.Empty Then Exit Sub
                If frm.cmbMod.Text = String.Empty Then Exit Sub
                If frm.cmbEng.Text = String.Empty Then Exit Sub

                firstyear = 0
                lastyear = 0

                If NetDown = True Then

                    ' Criteria are encrypted before they are compared, so modelindex stores its
                    ' make, model and submodel encrypted; quotes are doubled for SQL.
                    stm = "SELECT TOP 1 startyr AS a" & _
                        " FROM modelindex WITH (NOLOCK) WHERE manuf = '" & Replace(Enc.Encr(frm.cmbMake.Text, True), "'", "''") & "'" & _
                               " and model = '" & Replace(Enc.Encr(frm.cmbMod.Text, True), "'", "''") & "'" & _
                               " and submodel = '" & Replace(Enc.Encr(frm.cmbSubMod.Text, True), "'", "''") & "'" & _
                               " and enginesize = " & Str(Val(frm.cmbEng.Text)) & " ORDER BY startyr"
                    recs = GetLocalData(stm)
                    If Trim$(recs) <> String.Empty Then
                        recs = Replace(recs, "~", String.Empty)       'Different Years
                        recs = Replace(recs, "#", String.Empty)       'Different Years
                        firstyear = CInt(recs)
                    End If

                    stm = "SELECT top 1 endyr as a from modelindex with (nolock) where manuf = '" & Replace(Enc.Encr(frm.cmbMake.Text, True), "'", "''") & "'" & _
                               " and model = '" & Replace(Enc.Encr(frm.cmbMod.Text, True), "'", "''") & "'" & _
                               " and submodel = '" & Replace(Enc.Encr(frm.cmbSubMod.Text, True), "'", "''") & "'" & _
                               " and enginesize = " & Str(Val(frm.cmbEng.Text)) & " order by endyr desc"
                    recs = GetLocalData(stm)
                    If Trim$(recs) <> String.Empty Then
                        recs = Replace(recs, "~", String.Empty)       'Different Years
                        recs = Replace(recs, "#", String.Empty)       'Different Years
                        lastyear = CInt(recs)
                    End If

                End If

                ' No submodel: attribute 1 lists engines and attribute 2 lists "first-last^..."
                ' year entries in the same order. For "1.4,1.6" and "1998-2003^x,2001-3000^y" with
                ' engine "1.6", the loop stops at 2 and gives 2001 and 3000.
                If frm.cmbSubMod.Text = String.Empty Then

                    'new way
                    stemp = Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(1).InnerText
                    cl = field_max(stemp, ",")
                    Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(1).InnerText = stemp

                    For iloop = 1 To cl + 1
                        If field(Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(1).InnerText, ",", iloop) = frm.cmbEng.Text Then
                            firstyear = field(field(Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(2).InnerText, ",", iloop), "-", 1)
                            lastyear = field(field(field(Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(2).InnerText, ",", iloop), "-", 2), "^", 1)
                            Exit For
                        End If
                    Next

                Else

                    ' The submodel list is attribute 2, or attribute 1 when the node has only two
                    ' attributes.
                    Dim lposn As Integer = 2
                    If Md.Item(frm.cmbMod.SelectedIndex).Attributes.Count = 2 Then lposn = 1

                    stemp = Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(lposn).InnerText
                    cl = field_max(stemp, "^")
                    Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(lposn).InnerText = stemp
                    For iloop = 1 To cl + 1
                        ' Each "^" entry has the form "engines~submodel~years". For
                        ' "1.4,1.6~GL~1995-1999,2000-2004" with submodel GL and engine 1.6, comma
                        ' field 2 is "1.6~GL~1995-1999", whose first "~" part is 1.6. The years
                        ' are then comma field 2 of "1995-1999,2000-2004", which is 2000-2004.
                        If field(field(Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(lposn).InnerText, "^", iloop), "~", 2) _
                                                    = frm.cmbSubMod.Text Then

                            mn = field(Md.Item(frm.cmbMod.SelectedIndex).Attributes.Item(lposn).InnerText, "^", iloop)
                            cl = field_max(mn, ",")
                            For jloop = 1 To cl + 1
                                If field(field(mn, ",", Val(jloop)), "~", 1) = frm.cmbEng.Text Then
                                    mn = field(field(mn, "~", 3), ",", Val(jloop))
                                    Exit For
                                End If
                            Next
                            ' When no engine matched, mn still holds the whole "^" entry and the
                            ' years are read from it.
                            firstyear = field(mn, "-", 1)
                            lastyear = field(mn, "-", 2)

                            Exit For
                        End If
                    Next
                End If

                ' Only lstSelYear is cleared, because the early exit already guarantees cmbYear is
                ' empty.
                frm.lstSelYear.Items.Clear()
                ' An end year of 3000 marks a model still in production, so the current year is
                ' used instead.
                If lastyear = 3000 Then lastyear = Format(Date.Now, "yyyy", False)

                ' Years are added newest first. When no engine matched and no local years were
                ' read, both years stay 0 and a single 0 entry is added.
                For iloop = 0 To Val(lastyear) - Val(firstyear) '  years
                    'always shows the most current year at the top of the combo
                    frm.cmbYear.Items.Add(lastyear - iloop)
                    ' The loop adds lastyear - firstyear + 1 years: 2001 to 2004 gives 2004, 2003,
                    ' 2002, 2001. If firstyear is greater than lastyear, nothing is added.
                    frm.lstSelYear.Items.Add(lastyear - iloop)
                Next

            End If

        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Sub

    ''' <summary>
    ''' Finds the make node in Mf whose attribute 0 matches cmbMake in any case and stores its
    ''' children in Md. It then fills cmbMod and lstSelMod with distinct trimmed model names,
    ''' keeping first occurrences. When no make matches, both lists stay empty and a message is
    ''' shown once the flag is set.
    ''' </summary>
    Public Sub GetModel()

        Try

            Dim frm As MainForm
            Dim i As Integer
            Dim stf As Boolean
            frm = FindFormByName("MainForm")

            If Not frm Is Nothing Then

                stf = False

                frm.cmbMod.Items.Clear()
                frm.lstSelMod.Items.Clear()

                ' stf records the match, because after a full loop with no match i equals Mf.Count
                ' and cannot be used.
                For i = 0 To Mf.Count - 1
                    If UCase$(Mf.Item(i).Attributes(0).InnerText) = UCase$(frm.cmbMake.Text) Then
                        stf = True
                        Exit For
                    End If
                Next

                If stf = True Then

                    Md = Mf.Item(i).ChildNodes

                    For i = 0 To Md.Count - 1
                        ' Duplicates are checked against cmbMod only, and the same name then goes
                        ' to both lists, which keeps them identical.
                        If Not InList(frm.cmbMod, Trim(Md.Item(i).Attributes(0).InnerText)) Then
                            frm.cmbMod.Items.Add(Trim(Md.Item(i).Attributes(0).InnerText))
                            frm.lstSelMod.Items.Add(Trim(Md.Item(i).Attributes(0).InnerText))
                        End If
                    Next
                Else
                    MsgBox("This vehicle has insufficient details to determine the Make/Model details.  This information has been sent directly to SYBEMEX and the VRM provider for further investigation       ", MsgBoxStyle.Information, "Vehicle")
                    ShownCarMsg = True

                End If
            End If

        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Sub


    Public Sub GetSubModel()

    End Sub

    Public Sub GetEng()

    End Sub


End Module
End Namespace
