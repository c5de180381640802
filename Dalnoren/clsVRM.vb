' Looks up vehicle data for a registration from a remote XML service and copies the reply into the
' public string fields of this instance. GetVRM fetches the reply through GetRemoteXML, screens
' the raw text for supplier-specific error markers, and then fills the fields by the tag layout
' that matches the global VrmSupplier. Along the way it converts engine size and
' first-registration dates. The normal end and each error exit in GetVRM call GetVRM_999, which
' turns the collected error text into message boxes, the global VRMVehOK flag and the Boolean
' result. XmlData and GetPrileriaXMLData read element text, while GetDTPBB and sendMailMissingCode
' make secondary web calls. Option Compare Text makes the plain = comparisons below
' case-insensitive, so "Not Recorded" also matches "NOT RECORDED".
Option Compare Text

Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Web

Namespace Dalnoren
Public Class clsVRM

    ''' <summary>
    ''' Joined with the current method name when errors are passed to E7000, giving locations such
    ''' as "clsVRM.vb/GetVRM".
    ''' </summary>
    Private Const ModuleName As String = "clsVRM.vb" & "/"

    ''' <summary>
    ''' GetVRM declares a local VRMUrl, and VB names ignore case, so inside GetVRM that local hides
    ''' this field and GetVRM never writes to it.
    ''' </summary>
    Public VrmUrl As String
    Public VRMProxy As String

    Public Make As String
    Public Model As String
    Public SYBEMEXMake As String
    Public SYBEMEXModel As String
    Public MaMSModel As String

    Public FirstReg As String
    Public VIN As String
    Public Colour As String
    Public EngineSize As String
    Public OrEngSize As String
    Public DoorPlan As String
    Public Transmission As String
    Public EngineNo As String
    Public Fuel As String

    Public YOM As String
    Public PrevColour As String
    Public PrevColourDate As String
    Public Weight As String
    Public Wheelplan As String
    Public ExportDate As String
    Public Import As String
    Public Scrap As String
    Public Keepers As String
    Public KeepersDate As String
    Public PlateChg As String

    ''' <summary>
    ''' GetVRM sets this to 8 before each request and passes it to GetRemoteXML. Clear sets it back
    ''' to 0.
    ''' </summary>
    Public TimeOut As Integer

    Public MakeCode As String
    Public ModelCode As String
    Public DTPCode As String
    Public GlasC1 As String
    Public GlasC2 As String
    Public EngC As String
    Public Gears As String
    Public BHP As String
    Public KW As String
    Public IndVal As String
    Public Co2 As String
    Public Ident1 As String
    Public IdentFULL As String
    Public Valve As String
    ''' <summary>
    ''' Filled from ReturnValue/MSCode. When that value is non-empty, a leading "1" is added, so
    ''' "2345" is stored as "12345".
    ''' </summary>
    Public MAMKEY As String
    Public MVRISkey As String

    ''' <summary>
    ''' Filled from the PrileriaID element. If it is still blank after that step, GetVRM sends a
    ''' missing-code mail.
    ''' </summary>
    Public PRILERIACarwebCode As String

    ''' <summary>
    ''' Empties every lookup field except IdentFULL, VrmUrl and VRMProxy. GetVRM does not call this,
    ''' so a caller that skips it can see values left over from an earlier lookup in any field the
    ''' current supplier's layout does not set.
    ''' </summary>
    Public Sub Clear()
        Try

            Make = String.Empty
            Model = String.Empty
            SYBEMEXMake = String.Empty
            SYBEMEXModel = String.Empty
            MaMSModel = String.Empty
            FirstReg = String.Empty
            VIN = String.Empty
            Colour = String.Empty
            EngineSize = String.Empty
            OrEngSize = String.Empty
            DoorPlan = String.Empty
            Transmission = String.Empty
            EngineNo = String.Empty
            Fuel = String.Empty

            YOM = String.Empty
            PrevColour = String.Empty
            PrevColourDate = String.Empty
            Weight = String.Empty
            Wheelplan = String.Empty
            ExportDate = String.Empty
            Import = String.Empty
            Scrap = String.Empty
            Keepers = String.Empty
            KeepersDate = String.Empty
            PlateChg = String.Empty

            TimeOut = 0

            MakeCode = String.Empty
            ModelCode = String.Empty
            DTPCode = String.Empty
            GlasC1 = String.Empty
            GlasC2 = String.Empty
            EngC = String.Empty
            Gears = String.Empty
            BHP = String.Empty
            KW = String.Empty
            IndVal = String.Empty
            Co2 = String.Empty
            Ident1 = String.Empty
            Valve = String.Empty
            MAMKEY = String.Empty
            MVRISkey = String.Empty
            PRILERIACarwebCode = String.Empty
        Catch ex As Exception
            ' A failure here is logged through E7000 under this method's location and is not
            ' thrown to the caller.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the inner text of the first element anywhere in the document with this exact,
    ''' case-sensitive tag name. It returns an empty string when no such element exists or when
    ''' reading fails.
    ''' </summary>
    Private Function GetPrileriaXMLData(ByVal ObjXml As XmlDocument, ByVal xmltag As String) As String
        Dim Value As String = String.Empty
        Try
            If ObjXml.GetElementsByTagName(xmltag).Count > 0 Then
                Value = ObjXml.GetElementsByTagName(xmltag).Item(0).InnerText
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        Return Value
    End Function


    ''' <summary>
    ''' Inits is used as the request address, and vrm is used only for log lines and the
    ''' missing-code mail. After GetRemoteXML runs, the code treats VRMUrl as the raw reply text and
    ''' ObjXml as the parsed reply. The result stays False until GetVRM_999 decides it.
    ''' </summary>
    Public Function GetVRM(ByVal vrm As String, Optional ByVal Inits As String = "") As Boolean

        Dim VRMUrl As String = String.Empty
        Dim ObjXml As XmlDocument
        Dim VrmErr As String = String.Empty
        Dim RetRs As New ADODB.Recordset
        Dim p1, p2 As Long
        Dim ptr1, ptr2 As String
        Dim ErrCnt As Integer
        Dim ParseErr As String = String.Empty
        Dim Cnt As Integer

        GetVRM = False
        ErrCnt = 0
        ' The wait cursor set here is reset in the Finally at the end of the second Try block, so
        ' it is also reset on every early Exit Function inside that block.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ObjXml = New XmlDocument
        ' A failure in the first Try is not reported on the spot. Its number and text are kept
        ' here so the second block can send it through GetVRM_999 with the same exit handling as
        ' every other error.
        Dim _ErrorNumber As Integer = 0

        Try
            ' Lets the wait cursor and any pending repaint show before the blocking request
            ' starts.
            Application.DoEvents()

            Dim IndVal As String = String.Empty

            TimeOut = 8
            WriteAClog("VRM start - " & vrm)

            VRMUrl = Inits
            GetRemoteXML(VRMUrl, ObjXml, String.Empty, TimeOut)

        Catch ex As Exception
            ' The exception is read through the VB Err object so that the number can be tested in
            ' the second block.
            _ErrorNumber = Err.Number
            VrmErr = Err.Description
        End Try

        Try
            If _ErrorNumber > 0 Then
                Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                Exit Function
            End If

            ' An empty reply counts as a connection failure. The message only mentions the backup
            ' server when SYBEMEX is the supplier and a backup URL is configured.
            If VRMUrl = String.Empty Then
                ' UseTrace is switched on only for this log line and is switched off again before
                ' the error exit.
                UseTrace = True
                WriteAClog("Unable to connect - VRMERR = " & VrmErr & ", VRMXML = " & VRMUrl & " - " & Inits & " " & Now())
                If VrmSupplier = "SYBEMEX" And Trim(BackupVRMURL) <> String.Empty Then
                    VrmErr = "Unable to connect - trying backup server, click OK to continue    "
                Else
                    VrmErr = "Unable to connect"
                End If
                UseTrace = False
                GetVRM = False
                Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                Exit Function
            End If

            ' For these suppliers the reply string is cut at fixed offsets around the ReturnValue
            ' tag and the XML declaration. Only the string changes: ObjXml was already parsed, and
            ' from here on VRMUrl serves only the text searches and length tests.
            If VrmSupplier = "SYBEMEX" Or VrmSupplier = "HPI" Then
                ' Left keeps the text up to the end of the 12-character "<ReturnValue" name. The
                ' text resumes at a point found from the next ">" after p1, measured relative to
                ' p1, plus a fixed 40.
                p1 = InStr(VRMUrl, "<ReturnValue", CompareMethod.Text)
                If p1 <> 0 Then
                    p2 = InStr(Mid(VRMUrl, p1, 999), ">", CompareMethod.Text)
                    VRMUrl = Left(VRMUrl, p1 + 11) & Mid(VRMUrl, p2 + 40, 9999)
                End If
                p1 = InStr(VRMUrl, "encoding", CompareMethod.Text)
                If p1 <> 0 Then
                    p2 = InStr(Mid(VRMUrl, p1, 999), ">", CompareMethod.Text)
                    ' Left(p1 - 2) drops the character before "encoding" and everything after it.
                    ' The text resumes at the ">" position measured from p1, plus a fixed 19.
                    VRMUrl = Left(VRMUrl, p1 - 2) & Mid(VRMUrl, p2 + 19, 9999)
                End If
                ' A "VRM not found" anywhere in the reply, in any letter case, ends the lookup
                ' with that message.
                p1 = InStr(UCase(VRMUrl), "VRM NOT FOUND", CompareMethod.Text)
                If p1 <> 0 Then
                    VrmErr = "VRM not found "
                    Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                    Exit Function
                End If
            Else
                ' InStr returns a position and the length test returns a Boolean. With Option
                ' Strict off, Or combines them bitwise, and the If fires on any non-zero result.
                ' So a reply that contains "error" in any case, or one shorter than 20 characters,
                ' is treated as an error.
                If InStr(VRMUrl, "error", CompareMethod.Text) Or
                VRMUrl.Length < 20 Then
                    If ObjXml.GetElementsByTagName("error").Count <> 0 Then
                        ' The shown message comes from the description child of the first error
                        ' element when one exists. Otherwise a generic text is used.
                        VrmErr = XmlData(ObjXml, "error", "description")
                    Else
                        VrmErr = "Error reading VRM data"
                    End If
                    Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                    Exit Function
                End If

                ' A HPICheck_Query reply whose Summary/Veh_Regd is "Not Recorded" is reported as
                ' an error even though it parsed correctly.
                If ObjXml.GetElementsByTagName("HPICheck_Query").Count <> 0 Then
                    If XmlData(ObjXml, "Summary", "Veh_Regd") = "Not Recorded" Then
                        VrmErr = "Not recorded"
                        Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                        Exit Function
                    End If
                End If
            End If

            WriteAClog("VRM end - " & vrm)


            ' When ParseErr holds text, it becomes the shown message. An extra lookup-error log
            ' line is written only for the EPS account code.
            If ParseErr <> String.Empty Then
                VrmErr = "Parse error = " & ParseErr & " , " & ParseErr
                If SYBEMEXCode = "EPS" Then
                    WriteECPlog("VRM Lookup Error = " & ParseErr & "," & ParseErr & " - For Lookup - " & vrm)
                End If
                Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                Exit Function
            End If

            If Left(SYBEMEXCode, 5) = "DORRADEX" And RunPrileriaOwnData = True Then
                ' This overwrites the global VrmSupplier. The supplier tests later in this call,
                ' and those in GetVRM_999, then follow the non-SYBEMEX paths.
                VrmSupplier = "UPARTOWN"
                If ObjXml.GetElementsByTagName("PrileriaID").Count <> 0 Then
                    PRILERIACarwebCode = GetPrileriaXMLData(ObjXml, "PrileriaID")
                    Ident1 = PRILERIACarwebCode
                    Make = GetPrileriaXMLData(ObjXml, "Combined_Make")
                    Model = GetPrileriaXMLData(ObjXml, "Combined_Model")
                    FirstReg = GetPrileriaXMLData(ObjXml, "DateFirstRegistered")
                    If Trim(FirstReg) <> String.Empty Then
                        ' This reply sends a dashed ISO date. For example, "2015-03-27" gives
                        ' Right 2 = "27", Mid(6,2) = "03" and Left 4 = "2015", which produce
                        ' "27/03/2015".
                        Dim Revised As String = Right(FirstReg, 2) & "/" & Mid(FirstReg, 6, 2) & "/" & Left(FirstReg, 4)
                        FirstReg = Revised
                    End If
                    ' Only the first four characters, the year part, of the manufacture date are
                    ' kept.
                    YOM = (Left(GetPrileriaXMLData(ObjXml, "DateOfManufacture"), 4))
                    Fuel = GetPrileriaXMLData(ObjXml, "FuelType")
                    BHP = GetPrileriaXMLData(ObjXml, "MaximumPowerBHP")
                    Gears = GetPrileriaXMLData(ObjXml, "Combined_ForwardGears")
                    Transmission = GetPrileriaXMLData(ObjXml, "Transmission")
                    EngineNo = GetPrileriaXMLData(ObjXml, "EngineNumber")
                    VIN = GetPrileriaXMLData(ObjXml, "Combined_VIN")
                    DoorPlan = GetPrileriaXMLData(ObjXml, "BodyStyleDescription")
                    Colour = GetPrileriaXMLData(ObjXml, "ColourCurrent")
                    KW = GetPrileriaXMLData(ObjXml, "MaximumPowerInKW")
                    Co2 = GetPrileriaXMLData(ObjXml, "CO2")
                    EngineSize = GetPrileriaXMLData(ObjXml, "EngineCapacity")
                    ' Builds "code (series)", so "ABC" and "Mk2" give "ABC (Mk2)". When both are
                    ' missing the result is " ()".
                    EngC = GetPrileriaXMLData(ObjXml, "EngineModelCode") + " (" + GetPrileriaXMLData(ObjXml, "ModelSeries") + ")"
                    Scrap = GetPrileriaXMLData(ObjXml, "ScrappingMarker")
                End If
                ' This also fires when PrileriaID is absent. The argument is "registration -
                ' MAMkey = code", which sendMailMissingCode splits on "-".
                If Trim(PRILERIACarwebCode) = String.Empty Then
                    sendMailMissingCode(Trim(vrm) + " - MAMkey = " + GetPrileriaXMLData(ObjXml, "BraraTecCode"))
                End If
                ' Clears any earlier message so that GetVRM_999 treats this lookup as a success.
                VrmErr = String.Empty
            End If

            If VrmSupplier = "SYBEMEX" Then
                ' For SYBEMEX, any non-empty ReturnValue/Code counts as an error. The code and
                ' the description are shown on separate lines.
                If InStr(VRMUrl, "Error", CompareMethod.Text) > 0 Or XmlData(ObjXml, "ReturnValue", "Code") <> String.Empty Then
                    VrmErr = "Code=" & XmlData(ObjXml, "ReturnValue", "Code") & vbCrLf
                    VrmErr = VrmErr + "Description=" & XmlData(ObjXml, "ReturnValue", "Description")
                    Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                    Exit Function
                End If
            Else
                ' HPI replies reach this branch too, so they get the same generic error test that
                ' other suppliers got earlier. The "Not Recorded" check is also run again.
                If InStr(VRMUrl, "error", CompareMethod.Text) Or
                Len(VRMUrl) < 20 Then
                    If ObjXml.GetElementsByTagName("error").Count <> 0 Then
                        VrmErr = XmlData(ObjXml, "error", "description")
                    Else
                        VrmErr = "Error reading VRM data"
                    End If
                    Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                    Exit Function
                End If
                If ObjXml.GetElementsByTagName("HPICheck_Query").Count <> 0 Then
                    If XmlData(ObjXml, "Summary", "Veh_Regd") = "Not Recorded" Then
                        VrmErr = "Not recorded"
                        Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
                        Exit Function
                    End If
                End If
            End If


            ' IRISHVRM replies use the same ReturnValue layout as SYBEMEX and HPI.
            If VrmSupplier = "SYBEMEX" Or VrmSupplier = "HPI" Or VrmSupplier = "IRISHVRM" Then
                ' Each value is read from a direct child of the first ReturnValue element through
                ' XmlData. A missing child leaves the field as an empty string.
                SYBEMEXMake = XmlData(ObjXml, "ReturnValue", "SybemexMake")
                SYBEMEXModel = XmlData(ObjXml, "ReturnValue", "SybemexModel")
                MaMSModel = XmlData(ObjXml, "ReturnValue", "SybemexSModel")
                FirstReg = XmlData(ObjXml, "ReturnValue", "DateRegistered")
                VIN = XmlData(ObjXml, "ReturnValue", "Vin")
                Make = Trim(XmlData(ObjXml, "ReturnValue", "Make"))
                Model = Trim(XmlData(ObjXml, "ReturnValue", "Model"))
                ' Moves a bracketed part of the model name into Ident1. For "FOCUS (MK2)", ptr1 is
                ' 7 and ptr2 is 11. Mid then returns "(MK2)", Model becomes "FOCUS", and Ident1
                ' becomes "MK2" once the brackets are stripped.
                If InStr(Model, "(") > 0 Then
                    ptr1 = InStr(Model, "(")
                    ptr2 = InStr(Model, ")")
                    Ident1 = Mid(Model, ptr1, ptr2)
                    Model = Trim(Replace(Model, Ident1, ""))
                    Ident1 = Replace(Ident1, "(", "")
                    Ident1 = Replace(Ident1, ")", "")
                End If
                Colour = XmlData(ObjXml, "ReturnValue", "Colour")
                ' Val keeps only the leading number, so "1596cc" is stored as the string "1596".
                EngineSize = Val(XmlData(ObjXml, "ReturnValue", "EngineSize"))
                DoorPlan = XmlData(ObjXml, "ReturnValue", "BodyPlan")
                Valve = XmlData(ObjXml, "ReturnValue", "Valves")
                ' The Double from Val is compared with "0" under loose typing. An empty or
                ' non-numeric value clears Valve, and "16" becomes "16V".
                If Val(Valve) = "0" Then
                    Valve = String.Empty
                Else
                    Valve = Valve & "V"
                End If
                If UCase(Trim(MaMSModel)) = "PICASSO" Then DoorPlan = "MPV"
                Transmission = XmlData(ObjXml, "ReturnValue", "Transmission")
                EngineNo = XmlData(ObjXml, "ReturnValue", "EngineNo")
                Fuel = XmlData(ObjXml, "ReturnValue", "Fuel")
                YOM = XmlData(ObjXml, "ReturnValue", "YearOfManufacture")
                ExportDate = XmlData(ObjXml, "ReturnValue", "Exported")
                Import = XmlData(ObjXml, "ReturnValue", "Imported")
                Scrap = XmlData(ObjXml, "ReturnValue", "Scrapped")
                GlasC1 = XmlData(ObjXml, "ReturnValue", "Glasses1")
                GlasC2 = XmlData(ObjXml, "ReturnValue", "Glasses2")

                EngC = XmlData(ObjXml, "ReturnValue", "EngineModel")
                EngC = Replace(EngC, " ", "")
                ' This is a substring test on the list, matched against the upper-cased make. For
                ' these makes, a three-character engine model code is replaced by the first three
                ' characters of the engine number.
                If InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", UCase(SYBEMEXMake)) <> 0 Then
                    If Len(EngC) = 3 Then
                        EngC = Left(EngineNo, 3)
                    End If
                End If

                Gears = Trim(XmlData(ObjXml, "ReturnValue", "Gears"))
                BHP = Trim(XmlData(ObjXml, "ReturnValue", "Power"))
                ' Power carries two values separated by "~". KW must be taken before BHP is
                ' overwritten with the first part. For example, "150~110" gives KW "110" and BHP
                ' "150".
                KW = Field(BHP, "~", 2)
                BHP = Field(BHP, "~", 1)
                Co2 = XmlData(ObjXml, "ReturnValue", "Co2Em")

                MAMKEY = XmlData(ObjXml, "ReturnValue", "MSCode")
                If Trim(MAMKEY) <> String.Empty Then
                    MAMKEY = "1" & MAMKEY
                End If
                MVRISkey = XmlData(ObjXml, "ReturnValue", "RelatedMVRIS")
            End If


            If VrmSupplier = "BB" Then

                ' For the BB supplier, the values come from the Basic, Additional and FirstReg
                ' sections of the reply rather than from ReturnValue.
                Make = Trim(XmlData(ObjXml, "Basic", "Make"))
                Model = Trim(XmlData(ObjXml, "Basic", "Model"))
                FirstReg = XmlData(ObjXml, "FirstReg", "Date")
                VIN = XmlData(ObjXml, "Basic", "Vin")
                Colour = XmlData(ObjXml, "Basic", "Colour")
                EngineSize = Val(XmlData(ObjXml, "Basic", "Engine_Size"))
                DoorPlan = XmlData(ObjXml, "Basic", "Door_Plan")
                Transmission = XmlData(ObjXml, "Basic", "Transmission")
                EngineNo = XmlData(ObjXml, "Basic", "Engine_No")
                Fuel = XmlData(ObjXml, "Basic", "Fuel")

                YOM = XmlData(ObjXml, "Additional", "Mfr_Year")
                ExportDate = XmlData(ObjXml, "Additional", "Export_Date")
                Import = XmlData(ObjXml, "Additional", "Import_Flag")
                Scrap = XmlData(ObjXml, "Additional", "Scrap_Date")
                ' Make and model codes are joined into one DTP code. GetDTPBB then fills the
                ' SYBEMEX make, model and sub-model through a second request.
                DTPCode = XmlData(ObjXml, "Basic", "Make_Code") + XmlData(ObjXml, "Basic", "Model_Code")
                GetDTPBB(DTPCode)
            End If

            ' Conversion happens when a VIN is present, or otherwise when the engine size is
            ' non-zero. When both are empty or zero, EngineSize, FirstReg and VrmC.Make are left
            ' as read.
            If Trim(VIN) <> String.Empty Then
                OrEngSize = EngineSize
                ' The cc value is kept in OrEngSize, then divided by 1000 and rounded to one
                ' decimal. For example, 1596 becomes 1.6 before RemPntZero formats it.
                EngineSize = RemPntZero(RoundNumber(Val(EngineSize) / 1000, 1))
                If VrmSupplier = "SYBEMEX" Then
                    If Trim(FirstReg) <> String.Empty Then
                        ' SYBEMEX and HPI send yyyymmdd, so "20150327" becomes "27/03/2015".
                        Dim Revised As String = Right(FirstReg, 2) & "/" & Mid(FirstReg, 5, 2) & "/" & Left(FirstReg, 4)
                        FirstReg = Revised
                    End If
                End If
                If VrmSupplier = "HPI" Then
                    If Trim(FirstReg) <> String.Empty Then
                        Dim Revised As String = Right(FirstReg, 2) & "/" & Mid(FirstReg, 5, 2) & "/" & Left(FirstReg, 4)
                        FirstReg = Revised
                    End If
                End If
                ' Copies the make to the shared VrmC object as well, only on the paths where
                ' engine size was converted.
                VrmC.Make = Make
            Else
                If Val(EngineSize) = 0 Then
                Else
                    If VrmSupplier = "SYBEMEX" Then
                        If Trim(FirstReg) <> String.Empty Then
                            Dim Revised As String = Right(FirstReg, 2) & "/" & Mid(FirstReg, 5, 2) & "/" & Left(FirstReg, 4)
                            FirstReg = Revised
                        End If
                    End If
                    If VrmSupplier = "HPI" Then
                        If Trim(FirstReg) <> String.Empty Then
                            Dim Revised As String = Right(FirstReg, 2) & "/" & Mid(FirstReg, 5, 2) & "/" & Left(FirstReg, 4)
                            FirstReg = Revised
                        End If
                    End If
                    OrEngSize = EngineSize
                    EngineSize = RemPntZero(RoundNumber(Val(EngineSize) / 1000, 1))
                    VrmC.Make = Make
                End If
            End If

            ' The IndVal declared in the first Try block is out of scope here, so this writes the
            ' instance field. It is read from ReturnValue for every supplier.
            IndVal = Trim(XmlData(ObjXml, "ReturnValue", "Indval"))

            Application.DoEvents()

            Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr)
            Exit Function

        Catch ex As Exception
            ' An unexpected failure still ends through GetVRM_999. ThrowException is False, so a
            ' second failure inside it is logged instead of thrown.
            Call GetVRM_999(ObjXml, ErrCnt, GetVRM, VrmErr, False)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function


    ''' <summary>
    ''' Turns the error text built by GetVRM into user messages, the global VRMVehOK flag and the
    ''' result, writing back through ByRef. For IRISHVRM with no make, a ReturnValue Code and
    ''' Description are read into Make, and the description is shown. An empty VRMErr sets VRMVehOK
    ''' and the result to True.
    ''' </summary>
    Private Sub GetVRM_999(ByRef ObjXml As XmlDocument, ByRef ErrCnt As Integer, ByRef GetVRM As Boolean, ByRef VRMErr As String, Optional ThrowException As Boolean = True)
        Try
            If VrmSupplier = "IRISHVRM" And Trim(Make) = String.Empty Then
                Make = Trim(XmlData(ObjXml, "ReturnValue", "Code"))
                If Trim(Make) <> String.Empty Then
                    Make = Trim(XmlData(ObjXml, "ReturnValue", "Description"))
                    If Trim(Make) <> String.Empty Then
                        MsgBox(Make, MsgBoxStyle.Information, "VRM")
                        GetVRM = False
                    End If
                End If
            End If
            VRMVehOK = True
            If Trim(VRMErr) <> String.Empty Then
                VRMVehOK = False
                ' ErrCnt limits the lookup message box to the first error reported for a lookup.
                ' No box is shown while RunBackupVRMURL is set.
                If ErrCnt = 0 Then
                    If Not RunBackupVRMURL Then
                        If Trim(UCase(VrmUserName)) = "A" Then
                            MsgBox("VRM has not been enabled for this Account -> " & SYBEMEXCode & "    ", MsgBoxStyle.Information, "VRM not enabled")
                        Else
                            ' Timeout and connection-failure texts, in any case, get no box here,
                            ' so the user is not interrupted for them.
                            If Trim(UCase(VRMErr)) <> "REQUEST TIMED OUT" And Trim(UCase(VRMErr)) <> "UNABLE TO CONNECT" Then
                                MsgBox(VRMErr, MsgBoxStyle.Information, "Vrm Lookup")
                            End If
                        End If
                    End If
                End If
                ' For the user name "A", this box is shown in addition to any box shown above.
                If Trim(UCase(VrmUserName)) = "A" Then
                    MsgBox("VRM has not been enabled for this Account -> " & VrmUserName & "    ", MsgBoxStyle.Information, "VRM not enabled")
                End If
                ErrCnt = ErrCnt + 1
                ' Errors containing "NO VEHICLES RETURNED" or "7 CHARACTERS" still return True
                ' while VRMVehOK stays False. Every other error returns False.
                If InStr(UCase(VRMErr), "NO VEHICLES RETURNED") = 0 Then
                    If InStr(UCase(VRMErr), "7 CHARACTERS") = 0 Then
                        GetVRM = False
                    Else
                        GetVRM = True
                    End If
                Else
                    GetVRM = True
                End If
                Exit Sub
            Else
                GetVRM = True
            End If
        Catch ex As Exception
            ' When called from GetVRM's main path, the exception is rethrown. GetVRM's Catch then
            ' calls this method again with ThrowException False, and that call logs the failure.
            If ThrowException Then Throw
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the joined make and model code to fetch the SYBEMEX make, model and sub-model from a
    ''' second service. Failures go to Globals.VRMErr rather than to GetVRM's error text, so they do
    ''' not change the lookup result.
    ''' </summary>
    Sub GetDTPBB(ByVal DtpC As String)


        Try

            Dim ObjXml As XmlDocument
            Dim VrmErr As String = String.Empty

            If Trim(DtpC) = String.Empty Then
                MsgBox("Unable to populate DTP Codes     ", MsgBoxStyle.Information, "DTP Code")
                Exit Sub
            End If

            XmlUrl = "https://vrm.lookuphost.example/vrmlookup/vrmlookup.asmx/"
            XmlUrl = XmlUrl + "GetAcpDTP?Username=" & "YOUR_USERNAME" & "&Password=" & "YOUR_PASSWORD" & "&DTPCode=" & DtpC

            ObjXml = New XmlDocument
            ' A timeout of 0 is passed, unlike the 8 used by GetVRM. VrmErr receives any request
            ' error.
            GetRemoteXML(XmlUrl, ObjXml, VrmErr, 0)

            If VrmErr <> String.Empty Then
                Globals.VRMErr = "Parse error = " & VrmErr
                Exit Sub
            End If

            ' The reply text is expected as three "^"-separated parts. With an empty reply, the
            ' three SYBEMEX fields keep their previous values.
            If ObjXml.InnerText.Trim <> String.Empty Then
                SYBEMEXMake = Field(ObjXml.InnerText, "^", 1)
                SYBEMEXModel = Field(ObjXml.InnerText, "^", 2)
                MaMSModel = Field(ObjXml.InnerText, "^", 3)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Posts a SOAP SendEMail request built by string concatenation. The argument is split on "-":
    ''' the first part goes into the subject, and the second part follows the account code and PC
    ''' name in the body. A registration that itself contains "-" would split differently.
    ''' </summary>
    Public Sub sendMailMissingCode(ByVal vrm As String)


        Try

            Dim Http As HttpWebRequest
            Dim post_data As String
            ' The array has four rows of name and value. UBound returns the first dimension, 3, so
            ' the loop adds all four headers.
            Dim Headers(3, 1) As String
            Dim x As Integer
            Dim xMsg As String


            xMsg = "MAMcode = " & SYBEMEXCode & "  -  " & "PCname = " & PCName & "       " & Trim(Field(vrm, "-", 2))

            post_data = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf
            post_data = post_data & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf
            post_data = post_data & "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf
            post_data = post_data & "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf
            post_data = post_data & "  <soap:Body>" & vbCrLf
            post_data = post_data & "    <SendEMail xmlns=" & Chr(34) & "https://www.vehicleservices.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf
            post_data = post_data & "      <UserName>" & "mail_user" & "</UserName>" & vbCrLf
            post_data = post_data & "      <Password>" & "YOUR_PASSWORD" & "</Password>" & vbCrLf
            post_data = post_data & "      <MailTo>" & "support@mailhost.example" & "</MailTo>" & vbCrLf
            post_data = post_data & "      <Subject>" & "Missing CARWEB CODE  " & Trim(Field(vrm, "-", 1)) & "</Subject>" & vbCrLf
            post_data = post_data & "      <Body>" & xMsg & "</Body>" & vbCrLf
            post_data = post_data & "    </SendEMail>" & vbCrLf
            post_data = post_data & "  </soap:Body>" & vbCrLf
            post_data = post_data & "</soap:Envelope>" & vbCrLf

            Headers(0, 0) = "Host"
            Headers(0, 1) = "www.vehicleservices.example"
            Headers(1, 0) = "Content-Type"
            Headers(1, 1) = "text/xml; charset=utf-8"
            Headers(2, 0) = "Content-Length"
            Headers(2, 1) = post_data.Length
            Headers(3, 0) = "SOAPAction"
            Headers(3, 1) = "https://www.vehicleservices.example/services/ACWeb/SendEMail"
            Http = WebRequest.Create(ServerUrl("https://www.vehicleservices.example/ACWeb/acweb.asmx"))
            For x = 0 To UBound(Headers)
                Http.Headers.Add(Headers(x, 0), Headers(x, 1))
            Next
            Http.Method = "POST"
            ' Only the request body is written. No response is read here, so the caller gets no
            ' result from the send.
            Using RequestStream As Stream = Http.GetRequestStream()
                Using RequestStreamWriter As New StreamWriter(RequestStream)
                    RequestStreamWriter.Write(post_data)
                End Using
            End Using

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Finds the first element named xmltag and returns the inner text of its first direct child
    ''' whose name matches XmlFld, ignoring case. An XmlFld element must also exist somewhere in the
    ''' document under its exact name, otherwise the result is an empty string. For example,
    ''' XmlData(doc, "ReturnValue", "Make") reads ReturnValue/Make.
    ''' </summary>
    Private Function XmlData(ByVal ObjXml As XmlDocument, ByVal xmltag As String, ByVal XmlFld As String) As String

        Dim Value As String = String.Empty
        Try

            If ObjXml.GetElementsByTagName(xmltag).Count > 0 And _
               ObjXml.GetElementsByTagName(XmlFld).Count > 0 Then
                For Each node As XmlNode In ObjXml.GetElementsByTagName(xmltag).Item(0).ChildNodes
                    If node.Name.ToUpper = XmlFld.ToUpper Then
                        Value = node.InnerText
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        Return Value
    End Function


    ''' <summary>
    ''' Keeps only the ASCII digits 0 to 9 and passes them through CLng to drop leading zeros, so
    ''' "A0123-4" gives "01234" and then "1234". A Nothing input or one with no digits returns an
    ''' empty string. A digit run too large for Long fails in CLng, is logged, and also returns an
    ''' empty string.
    ''' </summary>
    Public Function Numeric(ByVal CnvStr As String) As String
        Numeric = String.Empty
        Try
            Dim j As Integer
            Dim OneChr As String
            Dim WrkStr As String = String.Empty

            If CnvStr Is Nothing Then CnvStr = String.Empty

            For j = 1 To CnvStr.Length
                OneChr = Mid(CnvStr, j, 1)
                If Asc(OneChr) >= 48 And Asc(OneChr) <= 57 Then
                    WrkStr = WrkStr + OneChr
                End If
            Next

            If WrkStr <> String.Empty Then
                Numeric = CLng(WrkStr)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function


End Class
End Namespace
