' Looks up the registration typed in cmbVrmLast and loads the vehicle it returns into the form's
' selectors, the shared VrmC record and the VRMGrid detail grid. On FOAS sites with LocalVRM set,
' details come from ACLink as one "~"-separated string and the online lookup is skipped; otherwise
' a URL is built from VrmSupplier and the site code and passed to clsVRM.GetVRM, with one retry
' against BackupVRMURL for SYBEMEX and HPI. The result drives the selectors in a fixed order: the
' make before GetModel, the model before GetSubModel, the sub-model before the engine sizes, and
' the make before GetYears. It then shows import and scrapped notices, rebuilds VrmDets as summary
' rows followed by label/value pairs, and sets the Cur* fields and a fuel code from the final
' selector text. Option Compare Text makes the =, <>, Select Case and InStr string tests here
' ignore case.
Option Compare Text

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing; results land in VrmC, VrmDets, the Cur* fields and the make, model,
    ''' sub-model, engine and year combos. LocalVRM only matters for FOAS and FOAST sites with
    ''' ApartLink on, and defaults to False.
    ''' </summary>
    Private Sub ShowVrm(Optional ByVal LocalVRM As Boolean = False)
        ' Any exception goes to E7000 and is not rethrown, so a failure partway leaves whatever
        ' was already set, including the Cur* fields cleared just below.
        Try

            ' A new clsVRM is made on each call, so nothing from the previous lookup carries over
            ' in VrmData; the form-level VrmC is only overwritten field by field.
            Dim VrmData As New clsVRM
            Dim VRMUrl As String = String.Empty
            Dim c As Integer
            Dim VRM As String
            Dim SS As String
            Dim x As Integer
            Dim Mloop As Integer
            Dim Siz As Integer

            ' These are cleared first so a failed or partial lookup does not leave the previous
            ' vehicle's values. The Cur* fields are filled again near the end from the combo text;
            ' GlassC2 is not set again in this method.
            CurMake = String.Empty
            CurModel = String.Empty
            CurSMod = String.Empty
            CurEng = String.Empty
            CurYear = String.Empty
            CurFuel = String.Empty
            GlassC1 = String.Empty
            GlassC2 = String.Empty
            lblVin.Text = String.Empty

            If LocalVRM = True Then
                If UCase(SYBEMEXCode) = "FOAS" Or UCase(SYBEMEXCode) = "FOAST" Then
                    If ApartLink = True Then
                        Dim ACDetails As String = String.Empty
                        Try
                            ' ACDetails is read after this call as the returned details. A first
                            ' failure gets one retry, and only if RestartACLink reports success; a
                            ' failure on the retry goes to the outer Catch.
                            ACLink.APUoiCheck("RVEH=" & cmbVrmLast.Text, ACDetails)
                        Catch exA As Exception
                            If RestartACLink() Then
                                ACLink.APUoiCheck("RVEH=" & cmbVrmLast.Text, ACDetails)
                            End If
                        End Try
                        ' An empty reply falls through to the normal supplier lookup. A non-empty
                        ' reply is taken as 15 "~"-separated fields in a fixed order, read by
                        ' position from 1 to 15.
                        If Trim(ACDetails) <> String.Empty Then
                            With VrmData
                                .SYBEMEXMake = field(ACDetails, "~", 1)
                                .SYBEMEXModel = field(ACDetails, "~", 2)
                                .MaMSModel = field(ACDetails, "~", 3)
                                ' Val turns non-numeric text into 0, and reads a leading number
                                ' such as "1.6L" as 1.6.
                                .EngineSize = Val(field(ACDetails, "~", 4))
                                .Fuel = field(ACDetails, "~", 5)
                                .VIN = field(ACDetails, "~", 6)
                                .YOM = field(ACDetails, "~", 7)
                                .EngineNo = field(ACDetails, "~", 8)
                                .Transmission = field(ACDetails, "~", 9)
                                .DoorPlan = field(ACDetails, "~", 10)
                                .FirstReg = field(ACDetails, "~", 11)
                                .Colour = field(ACDetails, "~", 12)
                                .Import = field(ACDetails, "~", 13)
                                .Scrap = field(ACDetails, "~", 14)
                                .OrEngSize = field(ACDetails, "~", 15)
                            End With
                            ' DateAndTime.Timer gives seconds since midnight, so the two log lines
                            ' bracket the time spent in GetRemoteXML.
                            WriteAClog(" VRM start   - " & DateAndTime.Timer)
                            ' This reports the registration to the UpVrm service under MainUrl,
                            ' with the site code and branch joined by "~" and the password passed
                            ' through Enc.Encr. The reply from GetRemoteXML is not used here.
                            XmlUrl = MainUrl & "UpVrm?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Br=" & SYBEMEXCode & "~" & Branch & "&VRM=" & cmbVrmLast.Text
                            GetRemoteXML(XmlUrl, Nothing, "", 0)
                            WriteAClog(" VRM end  - " & DateAndTime.Timer)
                            ' This jumps past the whole supplier lookup and backup retry into the
                            ' shared display code, using the details just parsed from ACDetails.
                            GoTo SkipVrm
                        End If
                    End If
                End If
            End If
            ' RunBackupVRMURL is set at 111 or 117 and never cleared in this method. Once a lookup
            ' has failed over, later SYBEMEX lookups use the backup URL from the start, because
            ' VrmUrlini is overwritten here.
            If RunBackupVRMURL = True Then
                ' The swap happens before the URL is built, so the SYBEMEX URL below starts from
                ' the backup address.
                If VrmSupplier = "SYBEMEX" And Trim(BackupVRMURL) <> String.Empty Then
                    VrmUrlini = BackupVRMURL
                End If
            End If

            ' SYBEMEX and HPI use the same query layout. BB appends the raw combo text without
            ' trimming, and IRISHVRM puts the registration first with differently named credential
            ' keys. With any other supplier VRMUrl stays empty unless a site-code rule below sets
            ' it.
            If VrmSupplier = "SYBEMEX" Then
                VRMUrl = VrmUrlini & "Username=" & VRMUserName & "&Password=" & VRMPword & "&Vrm=" & Trim(cmbVrmLast.Text)
            End If

            If VrmSupplier = "HPI" Then
                VRMUrl = VrmUrlini & "Username=" & VRMUserName & "&Password=" & VRMPword & "&Vrm=" & Trim(cmbVrmLast.Text)
            End If

            If VrmSupplier = "BB" Then
                VRMUrl = VrmUrlini & cmbVrmLast.Text
            End If
            If VrmSupplier = "IRISHVRM" Then
                VRMUrl = VrmUrlini & "Vrm=" & Trim(cmbVrmLast.Text) & "&ProviderUn=" & VRMUserName & "&ProviderPw=" & VRMPword
            End If
            ' Within the UPART block the first matching rule decides; the later EPS rule still
            ' overwrites VRMUrl. VrmSupplier is not local, so a change made here carries over
            ' to later lookups.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                ' A nonzero UpartUseHPIVRM switches the supplier to BB and uses a fixed servlet
                ' address, so the backup retry further down never runs for it.
                If UpartUseHPIVRM <> 0 Then
                    VrmSupplier = "BB"
                    VRMUrl = "http://203.0.113.10/PrileriaDirect/servlet/ead.vehicle.SYBEMEXDvlaServlet?BRANCH=b1213&REGNO=" & Trim(cmbVrmLast.Text)
                ElseIf Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                    ' This branch keeps VrmSupplier unchanged and calls the own-data provider
                    ' directly; VrmSupplier still decides whether the backup retry applies.
                    VRMUrl = "https://www1.carwebuk.com/CarweBVRRB2Bproxy/carwebvrrwebservice.asmx/strB2BGetVehicleByVRM?strUserName=YOUR_CARWEB_USERNAME&strPassword=YOUR_CARWEB_PASSWORD&strClientRef=UPART&strClientDescription=prileria test&strKey1=YOUR_CARWEB_KEY&strVersion=0.31.Prileria1&strVRM=" & Trim(cmbVrmLast.Text)
                ElseIf RunPrileriaOwnData = False Then
                    VrmSupplier = "SYBEMEX"
                    VRMUrl = VrmUrlini & "Username=" & VRMUserName & "&Password=" & VRMPword & "&Vrm=" & Trim(cmbVrmLast.Text)
                End If
            End If

            ' These site codes send the PC name after a "~" inside the username field. This runs
            ' after the supplier and UPART rules, so it replaces any URL they built.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "FPST2" Or SYBEMEXCode = "GTBL" Then
                VRMUrl = VrmUrlini & "Username=" & VRMUserName & "~" & PCname & "&Password=" & VRMPword & "&Vrm=" & Trim(cmbVrmLast.Text)
            End If
            ' The registration is uppercased for GetVRM, but the URLs use only the trimmed text.
            ' The backup URL is tried only for SYBEMEX and HPI, and only when one is configured.
            If VrmData.GetVRM(UCase(cmbVrmLast.Text), VRMUrl) = False Then

                ' The second GetVRM result is not checked, so VrmData holds whatever the backup
                ' call left, which may be empty.
                If VrmSupplier = "SYBEMEX" And Trim(BackupVRMURL) <> String.Empty Then
                    RunBackupVRMURL = True
                    VRMUrl = BackupVRMURL & "Username=" & VRMUserName & "&Password=" & VRMPword & "&Vrm=" & Trim(cmbVrmLast.Text)
                    VrmData.GetVRM(UCase(cmbVrmLast.Text), VRMUrl)
                End If

                If VrmSupplier = "HPI" And Trim(BackupVRMURL) <> String.Empty Then
                    RunBackupVRMURL = True
                    VRMUrl = BackupVRMURL & "Username=" & VRMUserName & "&Password=" & VRMPword & "&Vrm=" & Trim(cmbVrmLast.Text)
                    VrmData.GetVRM(UCase(cmbVrmLast.Text), VRMUrl)
                End If

            End If
' Both the ACLink path and the supplier lookup continue from here with VrmData filled or empty.
SkipVrm:
            ' The registration text is saved and put back around LoadLastVrm, so the combo shows
            ' the registration just looked up afterwards.
            VRM = cmbVrmLast.Text
            ' VRMVehOK is not set in this method; WriteVRM runs only when it is already True.
            If VRMVehOK = True Then
                WriteVRM(VrmData)
            End If
            LoadLastVrm(False)
            cmbVrmLast.Text = VRM

            ' VRMLast stays True while the selectors are filled from the lookup and is set back to
            ' False once the grid data is rebuilt.
            VRMLast = True
            ' A make of "N/A" is treated as no make, which sends control to the Else branch that
            ' clears all the selectors.
            If UCase(VrmData.SYBEMEXMake) = "N/A" Then VrmData.SYBEMEXMake = String.Empty
            If Trim(VrmData.SYBEMEXMake) <> String.Empty Then
                ' A make already in cmbMake is selected directly. Otherwise the Mf nodes are
                ' searched, ignoring case, on attribute 0, and the first match is added before
                ' selecting; with no match SetCombo is still called with a name not in the list.
                If InList(cmbMake, VrmData.SYBEMEXMake, False) Then
                    cmbMake.Text = Capitalise(VrmData.SYBEMEXMake)
                    SetCombo(cmbMake, Capitalise(VrmData.SYBEMEXMake), False, False)
                    ' VrmC.Model here is the capitalised SYBEMEX model set before GetModel runs.
                    ' It is replaced by VrmData.Model further down and then by the stripped trim
                    ' text when the grid rows are built.
                    VrmC.Model = Capitalise(VrmData.SYBEMEXModel)
                    GetModel()
                Else
                    For c = 0 To Mf.Count - 1
                        If Trim(UCase(VrmData.SYBEMEXMake)) = UCase(Mf(c).Attributes(0).InnerText) Then
                            cmbMake.Items.Add(Mf(c).Attributes(0).InnerText)
                            Exit For
                        End If
                    Next
                    SetCombo(cmbMake, Capitalise(VrmData.SYBEMEXMake), False, False)
                    VrmC.Model = Capitalise(VrmData.SYBEMEXModel)
                    GetModel()
                End If
                If InList(cmbMod, VrmData.SYBEMEXModel, False) Then
                    cmbMod.Text = VrmData.SYBEMEXModel
                    SetCombo(cmbMod, VrmData.SYBEMEXModel, False, False)
                End If
                ' GetSubModel is skipped when the model is "N/A", leaving cmbSubMod as GetModel
                ' left it.
                If Trim(UCase(VrmData.SYBEMEXModel)) <> "N/A" Then
                    GetSubModel()
                End If

                If Trim(VrmData.MaMSModel) <> String.Empty And Trim(UCase(VrmData.MaMSModel)) <> "N/A" Then
                    If cmbSubMod.Items.Count >= 0 Then
                        If InList(cmbSubMod, VrmData.MaMSModel, False) Then
                            cmbSubMod.Text = VrmData.MaMSModel
                            SetCombo(cmbSubMod, VrmData.MaMSModel, False, False)
                        End If
                        ' The sub-model data is in attribute 2, or in attribute 1 when the model
                        ' node has only two attributes. It holds "^"-separated entries of the form
                        ' "sizes~submodel", with the sizes comma-separated, e.g.
                        ' "1.4,1.6~GL^2.0~GTI". For GTI only 2.0 is added. Md is indexed by
                        ' cmbMod.SelectedIndex, so it is read only when a model is selected.
                        x = 2
                        If cmbMod.SelectedIndex >= 0 AndAlso Md(cmbMod.SelectedIndex).Attributes.Count = 2 Then x = 1
                        If cmbMod.SelectedIndex >= 0 AndAlso field_max(Md(cmbMod.SelectedIndex).Attributes(x).InnerText, "~") > 0 Then
                            For Mloop = 1 To field_max(Md(cmbMod.SelectedIndex).Attributes(x).InnerText, "~") + 1
                                SS = field(Md(cmbMod.SelectedIndex).Attributes(x).InnerText, "^", Mloop)
                                If InStr(SS, "~") > 0 Then
                                    If field(SS, "~", 2) = cmbSubMod.Text Then
                                        SS = field(SS, "~", 1)
                                        For Siz = 1 To field_max(SS, ",") + 1
                                            ' Each size goes into both cmbEng and lstSelEng, and
                                            ' only when cmbEng does not already hold it, so sizes
                                            ' already listed are not added twice.
                                            If Not InList(cmbEng, Format(field(SS, ",", Siz), "0.0", False), False) Then
                                                cmbEng.Items.Add(Format(field(SS, ",", Siz), "0.0", False))
                                                lstSelEng.Items.Add(Format(field(SS, ",", Siz), "0.0", False))
                                            End If
                                        Next
                                        ' Only the first entry whose sub-model matches
                                        ' cmbSubMod.Text adds sizes.
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
                ' Descriptive text fields go through Capitalise, while codes, sizes, VIN and dates
                ' are copied as they are.
                VrmC.SYBEMEXMake = VrmData.SYBEMEXMake
                VrmC.SYBEMEXModel = VrmData.SYBEMEXModel
                VrmC.MaMSModel = VrmData.MaMSModel
                VrmC.Make = VrmData.Make
                VrmC.Model = VrmData.Model
                VrmC.Fuel = Capitalise(VrmData.Fuel)
                VrmC.OrEngSize = VrmData.OrEngSize
                VrmC.EngineSize = VrmData.EngineSize
                ' The engine combo is selected from the numeric engine size using the same "0.0"
                ' format that was used to add the sizes above.
                SetCombo(cmbEng, Format(VrmC.EngineSize, "0.0", False), False, False)
                VrmC.Transmission = Capitalise(VrmData.Transmission)
                VrmC.VIN = VrmData.VIN
                VrmC.EngineNo = VrmData.EngineNo
                VrmC.FirstReg = VrmData.FirstReg
                VrmC.DoorPlan = Capitalise(VrmData.DoorPlan)
                VrmC.Import = Capitalise(VrmData.Import)
                VrmC.Colour = Capitalise(VrmData.Colour)
                VrmC.Scrap = Capitalise(VrmData.Scrap)
                VrmC.YOM = VrmData.YOM
                VrmC.Keepers = VrmData.Keepers
                VrmC.KeepersDate = VrmData.KeepersDate
                VrmC.PlateChg = VrmData.PlateChg
                VrmC.PrevColour = VrmData.PrevColour
                VrmC.PrevColourDate = VrmData.PrevColourDate
                ' Only GlassC1 comes from the lookup; GlassC2 keeps the empty value set at the
                ' start.
                GlassC1 = VrmData.GlasC1
                VrmC.EngC = VrmData.EngC
                VrmC.Gears = VrmData.Gears
                VrmC.BHP = VrmData.BHP
                VrmC.KW = VrmData.KW
                VrmC.Co2 = VrmData.Co2
                VrmC.Ident1 = VrmData.Ident1
                VrmC.IndVal = VrmData.IndVal
                VrmC.MAMKEY = VrmData.MAMKEY
                VrmC.MVRISkey = VrmData.MVRISkey
                VrmC.PRILERIACarwebCode = VrmData.PRILERIACarwebCode
                ' Val reads "1" as 1 and gives 0 for empty or non-numeric text, so only a flag
                ' starting with 1 shows the import notice. IRISHVRM lookups never show it.
                If Val(VrmData.Import) = 1 Then
                    If VrmSupplier <> "IRISHVRM" Then
                        If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                            ' InStr looks for the make inside one comma-joined string, so any part
                            ' of the list matches. An empty make returns 1 and counts as listed.
                            If InStr("HONDA,MITSUBISHI,TOYOTA,NISSAN,KIA,HYUNDAI,MAZDA,ISUZU,SUBARU", UCase(VrmC.Make)) <> 0 Then
                                If MsgBox("This vehicle is an import" & vbCrLf & vbCrLf & "Click ok to be directed to Blueprint Live or click Cancel to continue in Autocat+     ", vbOKCancel + vbInformation) = vbOK Then
                                    ' Any open frmWhatsNew is closed first, then a new one is
                                    ' shown modally on screen 4 with the page address.
                                    Dim dr As frmWhatsNew = FindFormByName("frmWhatsNew")
                                    If dr IsNot Nothing Then
                                        dr.Close()
                                    End If
                                    dr = New frmWhatsNew
                                    dr.xWhichScreen = 4
                                    dr.xNoteUrl = "http://www.blueprint-adl.co.uk/login.htm"
                                    dr.ShowDialog()
                                End If
                            Else
                                MsgBox("This vehicle is an import.  Click OK to continue.    ", vbInformation, "Vehicle import")
                            End If
                        Else
                            MsgBox("This vehicle is an import.  Click OK to continue.    ", vbInformation, "Vehicle import")
                        End If
                    End If
                End If
                ' The scrapped notice follows the same Val rule, shown whatever the supplier or
                ' site.
                If Val(VrmData.Scrap) = 1 Then
                    MsgBox("This vehicle has been scrapped.  Click OK to continue.    ", vbInformation, "Vehicle scrapped")
                End If
                ' GetYears needs a make, so the year list is rebuilt only when cmbMake has text.
                ' DoEvents lets pending UI messages run before cmbYear is read.
                If Trim(cmbMake.Text) <> String.Empty Then GetYears()
                System.Windows.Forms.Application.DoEvents()
                If InList(cmbYear, VrmData.YOM, False) Then
                    SetCombo(cmbYear, VrmData.YOM, False, False)
                Else
                    ' When the build year is below the last listed year but a ten-character
                    ' first-registration date ends in that year, the registration year is used.
                    ' For example, YOM "2009", a last item of "2010" and FirstReg "15/01/2010"
                    ' select "2010". This reads the last item, so an empty cmbYear throws and the
                    ' outer Catch handles it.
                    If VrmData.YOM < cmbYear.Items(cmbYear.Items.Count - 1) AndAlso VrmData.FirstReg <> String.Empty And Len(VrmData.FirstReg) = 10 AndAlso Strings.Right(VrmData.FirstReg, 4) = cmbYear.Items(cmbYear.Items.Count - 1) Then
                        SetCombo(cmbYear, Strings.Right(VrmData.FirstReg, 4), False, False)
                    Else
                        ' Otherwise the lookup year is added and selected anyway. The user is
                        ' asked to choose a year when it is blank, or warned that it is outside
                        ' the range once an engine is chosen.
                        cmbYear.Items.Add(VrmData.YOM)
                        SetCombo(cmbYear, VrmData.YOM, False, False)
                        If Trim(VrmC.YOM) = String.Empty Then
                            MsgBox("Please select a valid Year for this vehicle, VRM Year Of Manufacture is blank.      ", vbInformation, "VRM Year")
                        Else
                            If Trim(cmbEng.Text) <> String.Empty Then
                                MsgBox("Please note the Year from the VRM lookup is outside the Model Index Year range for this vehicle, please select a valid year to display data.      ", vbInformation, "VRM Year")
                            End If
                        End If
                    End If
                End If
            Else
                ' With no make, UPART own-data sites still copy all the details into VrmC, and other
                ' sites copy the identifying ones. Every site has its selectors cleared.
                If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                    VrmC.SYBEMEXMake = VrmData.SYBEMEXMake
                    VrmC.SYBEMEXModel = VrmData.SYBEMEXModel
                    VrmC.MaMSModel = VrmData.MaMSModel
                    VrmC.Make = VrmData.Make
                    VrmC.Model = VrmData.Model
                    VrmC.Fuel = Capitalise(VrmData.Fuel)
                    VrmC.OrEngSize = VrmData.OrEngSize
                    VrmC.EngineSize = VrmData.EngineSize
                    VrmC.Transmission = Capitalise(VrmData.Transmission)
                    VrmC.VIN = VrmData.VIN
                    VrmC.EngineNo = VrmData.EngineNo
                    VrmC.FirstReg = VrmData.FirstReg
                    VrmC.DoorPlan = Capitalise(VrmData.DoorPlan)
                    VrmC.Import = Capitalise(VrmData.Import)
                    VrmC.Colour = Capitalise(VrmData.Colour)
                    VrmC.Scrap = Capitalise(VrmData.Scrap)
                    VrmC.YOM = VrmData.YOM
                    VrmC.Keepers = VrmData.Keepers
                    VrmC.KeepersDate = VrmData.KeepersDate
                    VrmC.PlateChg = VrmData.PlateChg
                    VrmC.PrevColour = VrmData.PrevColour
                    VrmC.PrevColourDate = VrmData.PrevColourDate
                    VrmC.EngC = VrmData.EngC
                    VrmC.Gears = VrmData.Gears
                    VrmC.BHP = VrmData.BHP
                    VrmC.KW = VrmData.KW
                    VrmC.Co2 = VrmData.Co2
                    VrmC.Ident1 = VrmData.Ident1
                    VrmC.PRILERIACarwebCode = VrmData.PRILERIACarwebCode
                Else
                    VrmC.SYBEMEXMake = VrmData.SYBEMEXMake
                    VrmC.SYBEMEXModel = VrmData.SYBEMEXModel
                    VrmC.MaMSModel = VrmData.MaMSModel
                    VrmC.Make = VrmData.Make
                    VrmC.Model = VrmData.Model
                    VrmC.Fuel = Capitalise(VrmData.Fuel)
                    VrmC.YOM = VrmData.YOM
                    VrmC.Co2 = VrmData.Co2
                End If
                ' Setting SelectedIndex to -1 clears each selection, so no selector keeps the
                ' previous vehicle.
                cmbMake.SelectedIndex = -1
                cmbMod.SelectedIndex = -1
                cmbSubMod.SelectedIndex = -1
                cmbEng.SelectedIndex = -1
                cmbYear.SelectedIndex = -1
            End If
            VRMLast = False
            ' A fresh array replaces VrmDets, and the grid, the More button and the menu item stay
            ' hidden or disabled until the rows are rebuilt.
            VrmDets = xArrayCOM.newXArrayDB()
            VRMGrid.Visible = False
            cmdMoreVRM.Visible = False
            mnuVRMq.Enabled = False
            VrmDets.Clear()
            ' Room is made for 37 rows by 3 columns. Rows 0 to 5 are single summary rows; from row
            ' 6 on, rows come in pairs with column 1 set to "1" for a label and "2" for its value.
            ' The array is cut back to the rows used at the end.
            VrmDets.ReDim(0, 36, 0, 2)
            x = 0
            VrmDets(x, 0) = UCase(VrmData.Make)
            Dim xModel2 As String = String.Empty
            ' This strips the make and the SYBEMEX model from the provider model to leave the trim
            ' text. With Make "FORD", SYBEMEXModel "FOCUS" and Model "FORD FOCUS ZETEC", steps 311 to
            ' 316 give "ZETEC".
            xModel2 = Replace(UCase(VrmData.Model), UCase(VrmData.Make), String.Empty)
            ' Only the make is removed, so VrmC.Model keeps a leading space. With "FORD FOCUS
            ' ZETEC" and make "FORD", it becomes " FOCUS ZETEC".
            VrmC.Model = xModel2
            VrmDets(x, 0) = UCase(VrmC.Make & " " & VrmC.SYBEMEXModel) & " " & Trim(Replace(UCase(VrmC.Model), UCase(VrmC.SYBEMEXModel), String.Empty))
            VrmDets(x, 0) = Replace(UCase(VrmDets(x, 0)), UCase(VrmC.Make), String.Empty)
            VrmDets(x, 0) = Replace(UCase(VrmDets(x, 0)), UCase(VrmC.SYBEMEXModel), String.Empty)
            VrmDets(x, 0) = Trim(VrmDets(x, 0))
            x += 1
            ' Rows 1 to 4 hold valve, fuel, the original engine size with " cc" added, and engine
            ' code, in that order.
            VrmDets(x, 0) = VrmData.Valve
            x += 1
            VrmDets(x, 0) = UCase(VrmData.Fuel)
            x += 1
            VrmDets(x, 0) = Capitalise(VrmData.OrEngSize) & " cc"
            x += 1
            VrmDets(x, 0) = VrmData.EngC
            DecVin = String.Empty
            ' VINDecode takes the make from the combo and the year from cmbYear as they now stand.
            ' An empty result leaves row 5 as "Mod/S=" plus Ident1; otherwise " - " and the
            ' decoded text are appended.
            DecVin = VINDecode(Trim(UCase(cmbMake.Text)), Trim(UCase(VrmC.SYBEMEXModel)), cmbYear.Text, Trim(UCase(VrmC.MaMSModel)))
            x += 1
            If Trim(DecVin) = String.Empty Then
                VrmDets(x, 0) = "Mod/S=" & VrmData.Ident1
            Else
                VrmDets(x, 0) = "Mod/S=" & VrmData.Ident1 & " - " & Trim(DecVin)
            End If
            Dim xvin2 As String = VrmData.VIN
            ' For these makes on APLL sites the VIN is shown as the first 8 characters, a dash,
            ' the 10th character, a dash, then the 12th on, so characters 9 and 11 are dropped.
            ' "ABCDEFGHJKLMNPRST" shows as "ABCDEFGH-K-MNPRST". An empty make also matches the
            ' list here.
            If InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", UCase(VrmData.SYBEMEXMake)) <> 0 Then
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    xvin2 = Strings.Left(xvin2, 8) & "-" & Mid(xvin2, 10, 1) & "-" & Mid(xvin2, 12)
                End If
            End If
            ' Row 6 starts the label/value pairs after the five summary rows. The
            ' year-of-manufacture value lands on row 13, which DecodeVIN's follow-up below relies
            ' on.
            x = 6
            VrmDets(x, 0) = "Transmission"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = Capitalise(VrmData.Transmission)
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "Engine no"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = UCase(Capitalise(VrmData.EngineNo))
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "VIN"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = xvin2
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "Year of Manufacture"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = Capitalise(VrmData.YOM)
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "Door Plan"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = Capitalise(VrmData.DoorPlan)
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "Date First Registered"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = Capitalise(VrmData.FirstReg)
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "Colour"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = Capitalise(VrmData.Colour)
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "Number of Gears"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = VrmData.Gears
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "BHP"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = VrmData.BHP
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "KW"
            VrmDets(x, 1) = "1"
            x += 1
            VrmDets(x, 0) = VrmData.KW
            VrmDets(x, 1) = "2"
            x += 1
            VrmDets(x, 0) = "CO2 Emission - " & VrmData.Co2
            VrmDets(x, 1) = "1"

            ' x ends at 26 after the CO2 row, so the array is cut to rows 0 to 26. The CO2 row is
            ' a single label row with its value in the text.
            VrmDets.ReDim(0, x, 0, 2)

            ' The Cur* values come from the combo text after all selection, not from the raw
            ' lookup, so they match what the user sees.
            CurMake = cmbMake.Text
            CurModel = cmbMod.Text
            CurSMod = cmbSubMod.Text
            CurEng = cmbEng.Text
            CurYear = cmbYear.Text
            CurFuel = String.Empty

            ' The fuel text maps to a code, with synonyms sharing one code, such as "LPG" and
            ' "PETROL/LPG" both giving 7. Fuel text not listed leaves CurFuel empty. Integer cases
            ' are converted implicitly to the same digit strings.
            Select Case UCase(VrmC.Fuel)
                Case "PETROL"
                    CurFuel = "4"
                Case "DIESEL"
                    CurFuel = "2"
                Case "CNG"
                    CurFuel = "1"
                Case "ELECTRIC"
                    CurFuel = "3"
                Case "PETROL/ALCOHOL"
                    CurFuel = "8"
                Case "PETROL/CNG"
                    CurFuel = "5"
                Case "PETROL/ELECTRIC"
                    CurFuel = "6"
                Case "PETROL/LPG"
                    CurFuel = "7"
                Case "COMPRESSED NATURAL GAS"
                    CurFuel = "1"
                Case "DIESEL/CNG"
                    CurFuel = 2
                Case "DIESEL/ELECTRIC"
                    CurFuel = 9
                Case "LPG"
                    CurFuel = 7
                Case "PETROL/ETHANOL"
                    CurFuel = 8
            End Select

            ' This prompt appears when the lookup returned a make but no make ended up selected.
            If cmbMake.Text = String.Empty And Trim(VrmData.SYBEMEXMake) <> String.Empty Then
                MsgBox("Please confirm make and model details", vbInformation, "Vehicle Make")
            End If
            VRMGrid.Visible = True
            ' The More button is placed at a fixed position only on the normal layout. On the
            ' large layout the grid is made taller instead when there is a CO2 value.
            If RunLarge = False Then
                cmdMoreVRM.Visible = True
                cmdMoreVRM.Top = 411
                cmdMoreVRM.Left = 103
                cmdMoreVRM.BringToFront()
            End If
            mnuVRMq.Enabled = True
            If Trim(VrmC.Co2) <> String.Empty And RunLarge = True Then
                VRMGrid.Height = 408
            End If
            DecodeVIN(0)
            ' Row 13 is the year-of-manufacture value. After DecodeVIN it is set back to the
            ' uncapitalised VrmC.YOM if it differs.
            If VrmC.YOM <> VrmDets(13, 0) Then VrmDets(13, 0) = VrmC.YOM

            If UCase(VrmC.SYBEMEXModel) = "VECTRA" And Trim(VectraType) <> String.Empty Then
                ' For a Vectra, any VectraType is appended to the Mod/S row after a comma.
                VrmDets(5, 0) = VrmDets(5, 0) & "," & Trim(VectraType)
            End If

            ' The grid is filled from VrmDets only after every row is final, and then the first
            ' row is selected.
            UpdateTdbGrid(VRMGrid, VrmDets)
            SetRow(VRMGrid, 0, False, False)
        Catch ex As Exception
            ' The module name and current method name are passed so the handler can tell where the
            ' exception came from.
            E7000(ModuleName & Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class

End Namespace
