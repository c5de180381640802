' Keeps a history of recently looked-up vehicle registrations and uses it to fill the cmbVrmLast
' combo. LoadLastVrm reads the encrypted lv.dl list and the plain lvaus.txt list into the shared
' VrmAr array, and the encrypted lvh.dl daily lines into AllHist. WriteVRM puts a new vehicle
' record at the front of lv.dl while holding an lv.lck lock file, then rebuilds the combo from the
' merged list. VRMApart takes vehicle details handed over through ACLink, stores them through
' WriteVRM and raises the combo's selection handler, which runs the lookup through cmdVrm_Click.
' SubSearch fills lstPg from a remote XML query, and SortGrdCOL orders one of two grids. Option
' Compare Text makes the "UPART", "TRUE" and "FALSE" string comparisons case-insensitive.
Option Compare Text

Imports System.Xml
Imports System.IO
Imports System.Threading
Imports System.Math
Imports XArrayDBObject
Imports System.Runtime.InteropServices

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Methods"
    ''' <summary>
    ''' Rebuilds VrmAr and the combo from lv.dl and then lvaus.txt, and rebuilds AllHist from
    ''' lvh.dl, so it replaces anything the earlier arrays held.
    ''' </summary>
    Private Sub LoadLastVrm(Optional ByVal Lg As Boolean = False)
        Dim srLast As StreamReader = Nothing
        Dim sLine As String
        Dim sLast As String
        Dim VrmCnt As Integer

        Try
            'LVh.dl contains the last VRM registration for the day.
            VrmAr = Nothing
            ' VrmAr keeps one empty slot even when neither file exists. VrmCnt starts at -1, so
            ' the first kept line lands at index 0.
            ReDim VrmAr(0)
            VrmCnt = -1

            cmbVrmLast.Items.Clear()
            Application.DoEvents()

            If File.Exists(VRMPath & "lv.dl") = True Then
                'open up the file. If it exists..
                srLast = OpenReader(VRMPath & "lv.dl")
                Do Until srLast.EndOfStream = True 'Until all lines are processed...
                    sLine = srLast.ReadLine
                    sLine = Enc.Decr(sLine)
                    sLast = Trim(field(sLine, "^", 1))
                    If sLast <> String.Empty Then
                        ' The check runs before VrmCnt is raised, so lines are listed while VrmCnt
                        ' is -1 through LVRM. That lists at most LVRM + 2 entries. In UPART mode
                        ' VrmCnt only rises on a listed line.
                        If VrmCnt <= LVRM Then
                            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                                ' In UPART mode, only lines saved under the current
                                ' RunPrileriaOwnData setting are listed and kept in VrmAr.
                                ' Own-data lines show the first word of Model, others show
                                ' SYBEMEXModel.
                                If RunPrileriaOwnData = True And field(UCase(sLine), "^", 40) = "TRUE" Then
                                    cmbVrmLast.Items.Add(field(sLine, "^", 1) & " - " & field(field(sLine, "^", 24), " ", 1))
                                    VrmCnt = VrmCnt + 1
                                    ReDim Preserve VrmAr(VrmCnt)
                                    VrmAr(VrmCnt) = sLine
                                End If
                                If RunPrileriaOwnData = False And field(UCase(sLine), "^", 40) = "FALSE" Then
                                    cmbVrmLast.Items.Add(field(sLine, "^", 1) & " - " & field(sLine, "^", 3))
                                    VrmCnt = VrmCnt + 1
                                    ReDim Preserve VrmAr(VrmCnt)
                                    VrmAr(VrmCnt) = sLine
                                End If
                            Else
                                ' Outside UPART mode the combo shows "registration - SYBEMEXModel"
                                ' for a line. The line is stored in VrmAr separately below.
                                cmbVrmLast.Items.Add(field(sLine, "^", 1) & " - " & field(sLine, "^", 3))
                            End If
                        End If


                        ' This runs outside the LVRM check, so in non-UPART mode every non-empty
                        ' lv.dl line is kept in VrmAr, even lines beyond those shown in the combo.
                        If Strings.Left(SYBEMEXCode, 5) <> "UPART" Then
                            VrmCnt = VrmCnt + 1
                            ReDim Preserve VrmAr(VrmCnt)
                            VrmAr(VrmCnt) = sLine
                        End If
                    End If

                Loop
                CloseReader(srLast, True)
            End If
            Application.DoEvents()
            ' lvaus.txt is read from Path rather than VRMPath and is not decrypted. Its
            ' registration sits in field 7 instead of field 1. Its lines are listed and appended
            ' after the lv.dl lines in every mode, with no count cap.
            If File.Exists(Path & "lvaus.txt") = True Then
                'open up the file. If it exists..
                srLast = OpenReader(Path & "lvaus.txt")
                Do Until srLast.EndOfStream = True 'Until all lines are processed...
                    sLine = srLast.ReadLine
                    sLast = Trim(field(sLine, "^", 7))
                    If sLast <> String.Empty Then
                        cmbVrmLast.Items.Add(field(sLine, "^", 7) & " - " & field(sLine, "^", 3))
                        VrmCnt = VrmCnt + 1
                        ReDim Preserve VrmAr(VrmCnt)
                        VrmAr(VrmCnt) = sLine
                    End If
                Loop
                CloseReader(srLast, True)
            End If

            'daily data
            AllHist = Nothing
            ' AllHist always holds at least one element, an empty string when lvh.dl is absent.
            ReDim AllHist(0)
            AllHist(0) = String.Empty

            If File.Exists(VRMPath & "lvh.dl") = True Then
                ' The counter is reused from -1, so AllHist holds exactly one decrypted entry per
                ' lvh.dl line, in file order, including blank lines.
                VrmCnt = -1
                srLast = OpenReader(VRMPath & "lvh.dl")

                Do Until srLast.EndOfStream = True 'Until all lines are processed...
                    sLine = srLast.ReadLine
                    VrmCnt = VrmCnt + 1
                    ReDim Preserve AllHist(VrmCnt)
                    AllHist(VrmCnt) = Enc.Decr(sLine, False)
                Loop
                CloseReader(srLast, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Closes a reader left open when an exception skips the normal close above.
            CloseReader(srLast)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a caret-delimited record from VrmC, with the current combo text as the registration.
    ''' It places the record first in VrmAr ahead of the older lv.dl lines, rewrites lv.dl from
    ''' VrmAr, and refills the combo with up to the first twenty array slots.
    ''' </summary>
    Private Sub WriteVRM(ByRef VrmC As clsVRM)
        Dim srVrm As StreamReader = Nothing
        Dim swVrm As StreamWriter = Nothing
        Dim vLog As String
        Dim SaveTxt As String
        Dim VrmCnt As Integer
        Dim VrmLine As String
        Dim sLine As String

        Dim sFileChk1 As String = String.Empty
        'this updates the last used vehicle log.
        Try
            ' Waits while another writer's lock exists. The lock's timestamp is read once, and the
            ' lock is deleted once it is more than 10 seconds old. For example, a lock stamped
            ' 12:00:00 is removed from 12:00:11 on. DoEvents keeps the form responsive while
            ' waiting.
            If File.Exists(VRMPath & "lv.lck") = True Then
                sFileChk1 = FileDateTime(VRMPath & "lv.lck")
                Do While File.Exists(VRMPath & "lv.lck") = True
                    If DateDiff("s", sFileChk1, Now) > 10 Then
                        File.Delete(VRMPath & "lv.lck")
                    End If
                    System.Windows.Forms.Application.DoEvents()
                Loop
            End If
            ' Takes the lock for this call. The only removal in this method is near the end of the
            ' Try block.
            File.Create(VRMPath & "lv.lck").Close()
            'GRAB THE CURRENT COMBO ITEM

            SaveTxt = cmbVrmLast.Text

            ' The text is saved first because clearing and refilling the items changes what the
            ' combo shows. It is put back at the end.
            cmbVrmLast.Items.Clear()

            ' Index 0 is reserved for the new record, so the newest vehicle always comes first in
            ' the rewritten file.
            VrmCnt = 0
            VrmAr = Nothing
            ' The field order here sets the positions read elsewhere: 1 is the registration, 3 is
            ' SYBEMEXModel, 24 is Model and 40 is RunPrileriaOwnData, which a Boolean concatenates as
            ' "True" or "False".
            VrmLine = SaveTxt _
                            & "^" & VrmC.SYBEMEXMake _
                            & "^" & VrmC.SYBEMEXModel _
                            & "^" & VrmC.Fuel _
                            & "^" & VrmC.EngineSize _
                            & "^" & VrmC.Transmission _
                            & "^" & VrmC.VIN _
                            & "^" & VrmC.EngineNo _
                            & "^" & VrmC.FirstReg _
                            & "^" & VrmC.DoorPlan _
                            & "^" & VrmC.Import _
                            & "^" & VrmC.Keepers _
                            & "^" & VrmC.KeepersDate _
                            & "^" & VrmC.PlateChg _
                            & "^" & VrmC.Colour _
                            & "^" & VrmC.PrevColour _
                            & "^" & VrmC.PrevColourDate _
                            & "^" & VrmC.Scrap _
                            & "^" & VrmC.ExportDate _
                            & "^" & VrmC.Weight _
                            & "^" & VrmC.Wheelplan _
                            & "^" & VrmC.YOM _
                            & "^" & VrmC.Make _
                            & "^" & VrmC.Model _
                            & "^" & VrmC.OrEngSize _
                            & "^" & VrmC.MaMSModel _
                            & "^" & VrmC.GlasC1 _
                            & "^" & VrmC.GlasC2 _
                            & "^" & VrmC.EngC _
                            & "^" & VrmC.Gears _
                            & "^" & VrmC.BHP _
                            & "^" & VrmC.KW _
                            & "^" & VrmC.IndVal _
                            & "^" & VrmC.Co2 _
                            & "^" & VrmC.Ident1 _
                            & "^" & VrmC.Valve _
                            & "^" & VrmC.MAMKEY _
                            & "^" & VrmC.MVRISkey _
                            & "^" & VrmC.PRILERIACarwebCode _
                            & "^" & RunPrileriaOwnData

            ' The record also serves as the entry written when lv.dl does not exist yet.
            vLog = VrmLine

            ReDim VrmAr(VrmCnt)
            VrmAr(VrmCnt) = vLog


            If File.Exists(VRMPath & "lv.dl") = True Then

                srVrm = OpenReader(VRMPath & "lv.dl")

                Do Until srVrm.EndOfStream = True
                    sLine = srVrm.ReadLine
                    vLog = Enc.Decr(sLine)
                    If Trim(vLog) <> String.Empty Then

                        ' VrmCnt counts the new record plus every non-empty old line, including
                        ' skipped duplicates. Once it would pass 1000 reading stops, so at most
                        ' 1000 old lines are carried over.
                        VrmCnt = VrmCnt + 1
                        If VrmCnt > 1000 Then Exit Do

                        ' In UPART mode every old line is kept, duplicates included.
                        If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                            ReDim Preserve VrmAr(VrmCnt)
                            VrmAr(VrmCnt) = vLog
                        Else
                            ' Outside UPART mode an older line with the same registration is
                            ' dropped, so each registration appears once, newest first. The
                            ' skipped index is not filled, and the next ReDim Preserve leaves a
                            ' Nothing gap there.
                            If field(vLog, "^", 1) <> SaveTxt Then
                                ReDim Preserve VrmAr(VrmCnt)
                                VrmAr(VrmCnt) = vLog
                            End If
                        End If
                    End If
                Loop
                CloseReader(srVrm, True)
                ' The file is deleted and rewritten in full from VrmAr, so lines read after the
                ' 1000 cap are discarded.
                File.Delete(VRMPath & "lv.dl")
                swVrm = OpenWriter(VRMPath & "lv.dl")
                For VrmCnt = 0 To UBound(VrmAr)
                    ' Trim turns the Nothing gaps left by dropped duplicates into empty strings,
                    ' so gaps are neither written nor listed.
                    If Trim(VrmAr(VrmCnt)) <> String.Empty Then
                        'DOUBLE CHECK AS WE MIGHT GET LOTS OF NULLs
                        vLog = VrmAr(VrmCnt)
                        ' The file is written encrypted line by line, matching the Enc.Decr calls
                        ' used when reading it.
                        vLog = Enc.Encr(vLog)
                        'STORE
                        swVrm.WriteLine(vLog)

                        ' The limit is on the array index, so gaps count toward it. With two
                        ' dropped duplicates among the first twenty slots, at most eighteen
                        ' entries are listed.
                        If VrmCnt <= 19 Then
                            ' The UPART filter matches LoadLastVrm. A record shows only when its
                            ' field 40 matches the current RunPrileriaOwnData value. Own-data
                            ' records show the first word of field 24.
                            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                                If RunPrileriaOwnData = True And field(UCase(VrmAr(VrmCnt)), "^", 40) = "TRUE" Then
                                    cmbVrmLast.Items.Add(field(VrmAr(VrmCnt), "^", 1) & " - " & field(field(VrmAr(VrmCnt), "^", 24), " ", 1))
                                End If
                                If RunPrileriaOwnData = False And field(UCase(VrmAr(VrmCnt)), "^", 40) = "FALSE" Then
                                    cmbVrmLast.Items.Add(field(VrmAr(VrmCnt), "^", 1) & " - " & field(VrmAr(VrmCnt), "^", 3))
                                End If
                            Else
                                cmbVrmLast.Items.Add(field(VrmAr(VrmCnt), "^", 1) & " - " & field(VrmAr(VrmCnt), "^", 3))
                            End If
                        End If
                    End If
                Next
                CloseWriter(swVrm, True)

            Else
                ' With no existing file, only the new record is written and listed.
                swVrm = OpenWriter(VRMPath & "lv.dl", False)
                vLog = VrmAr(0)
                vLog = Enc.Encr(vLog)
                swVrm.WriteLine(vLog)
                CloseWriter(swVrm, True)
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    If RunPrileriaOwnData = True And field(UCase(VrmAr(0)), "^", 40) = "TRUE" Then
                        cmbVrmLast.Items.Add(field(VrmAr(0), "^", 1) & " - " & field(field(VrmAr(0), "^", 24), " ", 1))
                    End If
                    If RunPrileriaOwnData = False And field(UCase(VrmAr(0)), "^", 40) = "FALSE" Then
                        cmbVrmLast.Items.Add(field(VrmAr(0), "^", 1) & " - " & field(VrmAr(0), "^", 3))
                    End If
                Else
                    cmbVrmLast.Items.Add(field(VrmAr(0), "^", 1) & " - " & field(VrmAr(VrmCnt), "^", 3))
                End If
            End If
            ' Releases the lock so the next caller's wait loop ends at once.
            File.Delete(VRMPath & "lv.lck")
            ' Restores the registration the user had in the combo before it was rebuilt.
            cmbVrmLast.Text = SaveTxt
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            CloseReader(srVrm)
            CloseWriter(swVrm)
        End Try

    End Sub
    ''' <summary>
    ''' FiltArray selects the grid: TmpGrd when set, otherwise PrtGrd. Every row between the grid's
    ''' first-dimension bounds is sorted ascending as strings on column 39.
    ''' </summary>
    Private Sub SortGrdCOL()
        'sorts from first column
        Try
            If FiltArray = True Then
                TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), 39, (SortOrder.XORDER_ASCEND), (DataType.XTYPE_STRING))
            Else

                PrtGrd.QuickSort(PrtGrd.LowerBound(1), PrtGrd.UpperBound(1), 39, (SortOrder.XORDER_ASCEND), (DataType.XTYPE_STRING))
            End If

            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Clears both result lists, queries the remote GetCustDatQ service with the search box text,
    ''' and lists each distinct AC result in lstPg. The query's V value depends on SYBEMEXCode: 45
    ''' for EPS and ECPLPL, 80 for codes starting APLL, and 11 otherwise.
    ''' </summary>
    Private Sub SubSearch()
        Dim ixSevr As Integer
        Dim XDocAll As XmlDocument
        Dim XNodeAll As XmlNodeList
        Dim ParseErr As String = String.Empty

        Try
            lstPg.Items.Clear()
            lstSg.Items.Clear()
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                ' Spaces are first replaced with "%", which EscapeDataString then encodes as
                ' "%25". So "ford focus" is sent as "ford%25focus". The other branches escape the
                ' text unchanged.
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & Uri.EscapeDataString(Replace(txtSearch.Text, Chr(32), "%")) & "&V=45"
            ElseIf Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & Uri.EscapeDataString(txtSearch.Text) & "&V=80"
            Else
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & Uri.EscapeDataString(txtSearch.Text) & "&V=11"
            End If
            WriteAClog(" Subsearch start   - " & DateAndTime.Timer)

            XDocAll = New XmlDocument
            ' GetRemoteXML fills XDocAll and reports any parse problem through ParseErr, which is
            ' kept in VRMErr below.
            GetRemoteXML(XmlUrl, XDocAll, ParseErr, 0)
            WriteAClog(" Subsearch end   - " & DateAndTime.Timer)

            If ParseErr <> Nothing Then 'if NOT NULLS...
                VRMErr = "Parse error = " & ParseErr
            End If
            ' Results are read only when the document's second top-level node has children. An
            ' empty result leaves lstPg cleared but still makes it visible.
            If XDocAll.ChildNodes(1).ChildNodes.Count <> 0 Then
                If ParseErr <> Nothing Then 'if NOT NULLS...
                    MsgBox(ParseErr, MsgBoxStyle.Exclamation)
                End If
                'show all AC ITEMS
                XNodeAll = XDocAll.GetElementsByTagName("AC")
                For ixSevr = 0 To XNodeAll.Count - 1
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                        ' Each entry is field 1, 160 spaces, then fields 2 and 3 joined by carets.
                        ' InList stops a repeated AC item from being added twice.
                        If InList(lstPg, field(XNodeAll(ixSevr).InnerText, "^", 1) & Space(160) & "^" & field(XNodeAll(ixSevr).InnerText, "^", 2) & "^" & field(XNodeAll(ixSevr).InnerText, "^", 3), False) = False Then
                            lstPg.Items.Add(field(XNodeAll(ixSevr).InnerText, "^", 1) & Space(160) & "^" & field(XNodeAll(ixSevr).InnerText, "^", 2) & "^" & field(XNodeAll(ixSevr).InnerText, "^", 3))
                        End If
                    Else
                        ' For other codes, an item is listed only when PrsGAr.Find locates its
                        ' field 2, compared for equality in column 3.
                        If PrsGAr.Find(0, 3, field(XNodeAll(ixSevr).InnerText, "^", 2), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT) >= 0 Then
                            If InList(lstPg, field(XNodeAll(ixSevr).InnerText, "^", 1) & Space(160) & "^" & field(XNodeAll(ixSevr).InnerText, "^", 2) & "^" & field(XNodeAll(ixSevr).InnerText, "^", 3), False) = False Then
                                lstPg.Items.Add(field(XNodeAll(ixSevr).InnerText, "^", 1) & Space(160) & "^" & field(XNodeAll(ixSevr).InnerText, "^", 2) & "^" & field(XNodeAll(ixSevr).InnerText, "^", 3))
                            End If
                        End If
                    End If
                Next
            End If

            XNodeAll = Nothing
            XDocAll = Nothing
            lstPg.Visible = True
            ' lstSg is made visible only outside the EPS and ECPLPL modes. Nothing in this method
            ' fills it.
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then lstSg.Visible = True

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the vehicle last passed through ACLink. If its registration is already in the history
    ''' and a make is chosen, the vehicle is looked up at once. Otherwise the details in vDets are
    ''' copied into VrmC, saved with WriteVRM when make and model are present, and looked up.
    ''' </summary>
    Private Sub VRMApart()
        ' IF USING QUICKCODES, DONT CHECK NOR GET VEHICLE DETAILS
        'JUST PASS THE VALUES ON.
        Dim bHasChan As Boolean = False
        If UseArnC = True Then Exit Sub 'They already have vehicle details.
        If UseQuickCo = True Then Exit Sub 'If using quickcode then they just need the MM not vehicle details
        Try

            ' These codes never use the ACLink handover, so the method ends before touching
            ' ACLink.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                Exit Sub
            End If

            '*****************************************************************************************
            'lets check if we have a previous VRM as the last VRM is stored in the link settings.
            '*****************************************************************************************
            Try
                ' Reading LastVRM is only a probe. If the read throws, the link is restarted, and
                ' a failed restart ends the method.
                Dim chksettings As String = ACLink.LastVRM
            Catch ex As Exception
                If RestartACLink() = False Then
                    Exit Sub
                End If
            End Try

            'lets load it then
            If ACLink.LastVRM <> String.Empty Then
                'lets see if our last VRM is in the last VRM list (we would assume yes but lets make sure)
                SetCombo(cmbVrmLast, ACLink.LastVRM & " - " & field(ACLink.vDets, "~", 3), False, False)
                ' The selection above uses vDets field 3, the model, matching the "registration -
                ' SYBEMEXModel" text built from lv.dl. With a make already chosen, raising the
                ' selection handler runs the search for this vehicle at once.
                If Trim(cmbMake.Text) <> String.Empty Then
                    ' Raising the handler runs cmdVrm_Click for the selected vehicle, as if the
                    ' user had picked it.
                    cmbVrmLast_SelectedIndexChanged(cmbVrmLast, New System.EventArgs)
                Else
                    cmbVrmLast.Text = ACLink.LastVRM
                    'So no make and model yet lets assume its got ONLY vrm.
                    If Trim(field(ACLink.vDets, "~", 2)) <> String.Empty Then
                        bHasChan = True
                    End If
                End If
            End If

            ' And binds tighter than Or, so this reads as bHasChan Or (combo text empty And vDets
            ' not blank). A vehicle with a make in vDets field 2 is therefore saved even when the
            ' combo already shows its registration.
            If bHasChan = True Or cmbVrmLast.Text = String.Empty And Trim(ACLink.vDets) <> String.Empty Then
                Dim Vnumber As String = field(ACLink.vDets, "~", 1)

                ' vDets uses its own "~" order, which differs from the lv.dl record. For example,
                ' Fuel comes from field 6 and EngineSize from field 5. Only fields 2 to 26 are
                ' copied, so VrmC's later members keep whatever values they held before.
                VrmC.SYBEMEXMake = field(ACLink.vDets, "~", 2)
                VrmC.SYBEMEXModel = field(ACLink.vDets, "~", 3)
                VrmC.Fuel = field(ACLink.vDets, "~", 6)
                VrmC.EngineSize = field(ACLink.vDets, "~", 5)
                VrmC.Transmission = field(ACLink.vDets, "~", 10)
                VrmC.VIN = field(ACLink.vDets, "~", 7)
                VrmC.EngineNo = field(ACLink.vDets, "~", 9)
                VrmC.FirstReg = field(ACLink.vDets, "~", 12)
                VrmC.DoorPlan = field(ACLink.vDets, "~", 11)
                VrmC.Import = field(ACLink.vDets, "~", 14)
                VrmC.Keepers = field(ACLink.vDets, "~", 15)
                VrmC.KeepersDate = field(ACLink.vDets, "~", 16)
                VrmC.PlateChg = field(ACLink.vDets, "~", 17)
                VrmC.Colour = field(ACLink.vDets, "~", 13)
                VrmC.PrevColour = field(ACLink.vDets, "~", 18)
                VrmC.PrevColourDate = field(ACLink.vDets, "~", 19)
                VrmC.Scrap = field(ACLink.vDets, "~", 20)
                VrmC.ExportDate = field(ACLink.vDets, "~", 21)
                VrmC.Weight = field(ACLink.vDets, "~", 22)
                VrmC.Wheelplan = field(ACLink.vDets, "~", 23)
                VrmC.YOM = field(ACLink.vDets, "~", 8)
                VrmC.Make = field(ACLink.vDets, "~", 25)
                VrmC.Model = field(ACLink.vDets, "~", 26)
                VrmC.OrEngSize = field(ACLink.vDets, "~", 24)
                VrmC.MaMSModel = field(ACLink.vDets, "~", 4)
                ' WriteVRM takes the registration from cmbVrmLast.Text, so this must be set before
                ' the call.
                cmbVrmLast.Text = ACLink.LastVRM
                'Now we have everything available here lets go save it to lv.dl if we have everything we need
                'CHECK MM is NOT NULL
                If Trim(VrmC.SYBEMEXMake) <> String.Empty And Trim(VrmC.SYBEMEXModel) <> String.Empty Then
                    WriteVRM(VrmC)
                    ' Reselects the saved vehicle, since WriteVRM has rebuilt the combo items.
                    SetCombo(cmbVrmLast, ACLink.LastVRM & " - " & field(ACLink.vDets, "~", 3), False, False)
                End If

                cmbVrmLast_SelectedIndexChanged(cmbVrmLast, New System.EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Ignored until the form has finished being created, so filling the combo during startup does
    ''' not trigger lookups. Each selection runs cmdVrm_Click, then clears AskVehChange and hides
    ''' frmSel.
    ''' </summary>
    Private Sub cmbVrmLast_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVrmLast.SelectedIndexChanged
        If Created = False Then Exit Sub
        Try
            'RESULTS IN THE COMBO
            cmdVrm_Click(cmdVrm, New System.EventArgs)
            AskVehChange = False
            frmSel.Visible = False
            AskVehChange = False
            Exit Sub
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
#End Region

End Class
End Namespace
