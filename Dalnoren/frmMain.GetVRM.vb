' Resolves a vehicle registration into vehicle details for the quick find panel. GetVRM first
' scans the in-memory VrmAr records, each a caret-separated string. On a match it builds the rows
' of the "VRM" table directly and sets the shared Cur* fields. On a miss it fetches XML through
' GetRemoteXML and builds the same 26 display rows from a caret-separated string. It also stores a
' fuller record in "VRMc" and passes the display string to WriteVRM. Both paths end in
' VRMPopulateCarListSelections with DoingVrm set around it. Option Compare Text makes plain "="
' and Select Case string tests, such as the VrmSupplier checks, ignore case.
Option Compare Text
Imports Autocat.Enums
Imports System.IO
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports System.Xml
Imports System.Text
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Web
Imports Microsoft.VisualBasic.CallType

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Code to control quick find functionality "

    ''' <summary>
    ''' Looks the VRM up in the local cache first and falls back to the remote service. Returns
    ''' False only for a timeout, a service-down reply, a fetch/parse failure or an exception. Any
    ''' exception inside the Try ends the lookup early, but ReWriteVRM, showing the grid and
    ''' ResumeLayout still run.
    ''' </summary>
    Private Function GetVRM(ByVal VrmUrl As String) As Boolean
        ' The per-lookup keys and flags are reset before anything else, so a lookup that fails
        ' part way leaves them empty instead of holding the previous vehicle's values. The result
        ' starts as True, and only the timeout, service-down, fetch-failure and exception paths
        ' set it to False.
        Globals.WriteAClog("GetVRM - Start")
        vrm = ""
        SYBEMEXKeyV8 = ""
        CarWebKey = ""
        SYBEMEXKey = ""
        CurVRM = ""
        CurEngNumber = ""
        ShownCarMsg = False
        vrmError = False
        ' The grid stays hidden while its table is rebuilt, and is shown again after the Try on
        ' every path.
        grdVRMnew.Visible = False
        GetVRM = True
        al.Clear()
        grdVRMnew.Controls.Clear()

        Try

            Dim dr As DataRow
            Dim make As String = String.Empty
            Dim model As String = String.Empty
            Dim smod As String = String.Empty
            Dim engine As String = String.Empty
            Dim code As String = String.Empty

            Dim tempvrm As String = String.Empty
            If (Globals.field(cmbVrm.Text, "-", 1)).Length = 17 AndAlso VRMAcc = VRMAccountType.HP Then
                tempvrm = Globals.field(cmbVrm.Text, "-", 1)
            Else
                tempvrm = Trim(UCase(Globals.field(Globals.field(VrmUrl, "VRM=", 2), "=", 2)))
            End If
            ' Spaces and tabs are removed so that "AB12 CDE" and "AB12CDE" match the same cached
            ' record.
            tempvrm = Replace(Replace(tempvrm, " ", ""), vbTab, "")
            ' Only for the IRISHVRM supplier, anything from the first "&" onward is dropped.
            If VrmSupplier = "IRISHVRM" Then
                tempvrm = field(tempvrm, "&", 1)
            End If
            Dim vrm1Found As Boolean = False
            ' Text, Tag and CurVRM all get the bare upper-case value here. On a cache hit, only
            ' Text is extended later with " - " and the model.
            cmbVrm.Text = UCase(tempvrm)
            cmbVrm.Tag = UCase(tempvrm)
            Globals.CurVRM = UCase(tempvrm)
            ' The selection lists and labels are emptied first so that nothing from the previous
            ' vehicle remains if this lookup fails. The product tree is cleared only in tree view
            ' mode.
            lstMulti.Items.Clear()
            Globals.lstSubProd.Clear()
            lstSelMod.Items.Clear()
            lstSelSmod.Items.Clear()
            lstSelEng.Items.Clear()
            lstSelYear.Items.Clear()
            ddCarList.Text = ""
            lstSelMod.Text = ""
            lstSelSmod.Text = ""
            lstSelEng.Text = ""
            lstSelYear.Text = ""
            lblMrkSeries.Text = ""
            If IsTreeView Then ClearProductTree()
            ' This pairs with the ResumeLayout after the Try, which runs on every path, including
            ' after a caught exception.
            Me.SuspendLayout()


            'lookup in temp vrm table see if we have already done it , if not proceed to get vrm ,if so show vrm details from temp vrm table

            Console.WriteLine("flxlookhistory getrowinfo start")

            ' Both the cache path and the remote path append to this table, so it must be empty
            ' before either one starts.
            ACDATASET.Tables("VRM").Rows.Clear()

            ' The scan stops at the first record whose field 1 is blank, so records after a blank
            ' one are never checked. A record matches on field 1 (registration) or field 7 (VIN),
            ' ignoring case, and the first match ends the loop at its Exit For.
            For i As Integer = 0 To UBound(VrmAr)
                If Trim(field(VrmAr(i), "^", 1)) = "" Then Exit For
                If UCase(field(VrmAr(i), "^", 1)) = UCase(tempvrm) OrElse UCase(field(VrmAr(i), "^", 7)) = UCase(tempvrm) Then
                    ' The record's fields 2, 3, 26, 5 and 22 feed both the local values used for
                    ' the combo boxes and the shared Cur* values passed to
                    ' VRMPopulateCarListSelections.
                    make = field(VrmAr(i), "^", 2)
                    model = field(VrmAr(i), "^", 3)
                    smod = field(VrmAr(i), "^", 26)
                    engine = field(VrmAr(i), "^", 5)
                    code = field(VrmAr(i), "^", 22)

                    CurMake = make
                    CurModel = model
                    CurSMod = smod
                    ' CurEng and lstSelEng.Text are formatted the same way, so both hold the same
                    ' engine text.
                    CurEng = Format(engine, "0.0", False)
                    CurYear = code


                    ' REGISTRATION/VRM plate 
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 24)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' MARQUE/MAKE
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 36)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' DESCRIPTION
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 4)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' ENGINE CAPACITY
                    dr = ACDATASET.Tables("VRM").NewRow
                    ' The cached size is stored without units, so "cc" is added here to match the
                    ' remote path's " cc" text.
                    dr("l1") = field(VrmAr(i), "^", 25) & "cc"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' VEHICLE/MODEL
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 29)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' MODEL/SERIES
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = "Mod/S=" & field(VrmAr(i), "^", 35)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' TRANSMISSION
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "Transmission"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' TRANSMISSION
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 6)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' ENGINE NO
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "Engine No"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' engine no
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 8)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    'VIN
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "VIN"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    'VIN no
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 7)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' Year of Manufactue TITLE
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "Year of Manufacture"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' Year of Manufactue
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 22)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' Door plan TITLE
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "Door Plan"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' door plan
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 23)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' dor first reg TITLE
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "Date First Registered"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' Vrm Dof first reg 9
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 9)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' dor colour TITLE
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "Colour"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' colour
                    dr = ACDATASET.Tables("VRM").NewRow
                    ' This is the same field as the plain "field" calls around it, because VB
                    ' names are not case-sensitive.
                    dr("l1") = Field(VrmAr(i), "^", 15)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' gears TITLE
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "Number of Gears"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' gears
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 30)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' BHP/KW TITLE
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "BHP/KW"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' BHP/KW
                    dr = ACDATASET.Tables("VRM").NewRow
                    ' Fields 31 and 32 are joined with "/", giving the same "bhp/kw" form that the
                    ' remote path produces from Power.
                    dr("l1") = field(VrmAr(i), "^", 31) & "/" & Globals.field(VrmAr(i), "^", 32)
                    ACDATASET.Tables("VRM").Rows.Add(dr)


                    ' CO2 TITLE
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l2") = "1"
                    dr("l1") = "Co2 Emission"
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' CO2 
                    dr = ACDATASET.Tables("VRM").NewRow
                    dr("l1") = field(VrmAr(i), "^", 34)
                    ACDATASET.Tables("VRM").Rows.Add(dr)

                    ' 21/02/12
                    SYBEMEXKeyV8 = field(VrmAr(i), "^", 42)
                    ' Version 3.6.1 - VRM Incorrect Car Web Key.
                    CarWebKey = field(VrmAr(i), "^", 43)
                    ' SYBEMEXKey always gets a leading "1", here and in the remote path, so it is
                    ' never empty after a cache hit.
                    SYBEMEXKey = "1" & field(VrmAr(i), "^", 37)
                    ' Field 8 is also the Engine No row, and field 7 is the VIN row. VRMEngCode
                    ' takes field 29, the value shown in the fifth row.
                    CurEngNumber = field(VrmAr(i), "^", 8)
                    VRMEngCode = Globals.field(VrmAr(i), "^", 29)
                    VRMVinNo = Globals.field(VrmAr(i), "^", 7)
                    CurFuel = String.Empty
                    'Version 6.2.8 - Add FuelCode To MSW.
                    'Version 6.1.1 - Some MSW searches by fuel & some searched by code. Therefore UPDATED.
                    Select Case UCase(field(VrmAr(i), "^", 4))
                        Case "PETROL" : CurFuel = "4"
                        Case "DIESEL" : CurFuel = "2"
                        Case "CNG" : CurFuel = "1"
                        Case "ELECTRIC" : CurFuel = "3"
                        Case "PETROL/ALCOHOL" : CurFuel = "8"
                        Case "PETROL/CNG" : CurFuel = "5"
                        Case "PETROL/ELECTRIC" : CurFuel = "6"
                        Case "PETROL/LPG" : CurFuel = "7"
                        Case "COMPRESSED NATURAL GAS" : CurFuel = "1"
                        Case "DIESEL/CNG" : CurFuel = 2
                        Case "DIESEL/ELECTRIC" : CurFuel = 9
                        Case "LPG" : CurFuel = 7
                        Case "PETROL/ETHANOL" : CurFuel = 8
                    End Select
                    ' The MOT button changes only when MOTHistory is nonzero. On a Dual account,
                    ' record field 45 decides: "IE" hides the button, "UK" shows it and starts it
                    ' flashing, and any other value leaves it unchanged. Unlike the remote path,
                    ' pnlIcon2 is not touched here.
                    If MOTHistory <> 0 Then
                        Select Case VRMAcc
                            Case VRMAccountType.Dual
                                Select Case field(VrmAr(i), "^", 45).ToUpper
                                    Case "IE"
                                        btnMOT.Visible = False
                                    Case "UK"
                                        btnMOT.Visible = True
                                        btnMOT.FlasStart()
                                End Select
                            Case VRMAccountType.HP
                                btnMOT.Visible = True
                                btnMOT.FlasStart()
                            Case VRMAccountType.Irish
                                btnMOT.Visible = False
                        End Select
                    End If


                    ' GetVRMHistory runs once, for the first match only, because Exit For follows
                    ' it.
                    vrm1Found = True
                    GetVRMHistory()
                    Exit For
                End If
            Next
            ' When resetVRM is 1 and the parts panel is visible, the reset button is clicked with
            ' the entry kept in VrmResetVal. Otherwise each result grid drops its data source and
            ' keeps one row, the lists are emptied, and the picture pane is blanked. Facet search
            ' is disabled as noted below.
            If resetVRM = 1 And pnlCatParts.Visible Then
                VrmResetVal = cmbVrm.Text
                btnReset.PerformClick()
            Else
                ' Version 3.7.5 Mark VRM is now invalid and all search results should be invalidated,
                flxAutoPartDets.DataSource = Nothing
                flxAutoPartDets.Rows.Count = 1

                flxCatParts.DataSource = Nothing
                flxCatParts.Rows.Count = 1
                flxPartInfo.DataSource = Nothing
                flxPartInfo.Rows.Count = 1
                chkLstPos.Items.Clear()
                chkLstSupp.Items.Clear()
                btnViewMore.Enabled = False
                btnClearFacet.Enabled = False
                webPartPic.Navigate("about:blank")

                ' Version 3.6 Only if SYBEMEXCode is APPL or APLL should we disable FacetSearch.
                If ApartLink Or Strings.Left(SYBEMEXCode, 4) = "APLL" Then btnFacet.Enabled = False
            End If
            ' On a cache hit, the grid is bound to the rows built above. Columns 0 and 2 are
            ' hidden, which leaves column 1, the column rewritten at row 11 further down.
            If vrm1Found Then

                grdVRMnew.DataSource = ACDATASET.Tables("VRM")
                grdVRMnew.Cols(2).Visible = False
                grdVRMnew.Cols(0).Visible = False
                ' With no fixed rows, grid row 0 is the first table row. This is what makes
                ' Rows(11) the VIN value row.
                grdVRMnew.Rows.Fixed = 0
                grdVRMnew.ExtendLastCol = True
                grdVRMnew.ScrollBars = ScrollBars.None
                grdVRMnew.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom

                ' start selection at this row (to disable initial highlight)
                grdVRMnew.TopRow = 0
                grdVRMnew.DrawMode = DrawModeEnum.OwnerDraw
                ' DoingVrm is True only while the selection controls are set and repopulated, and
                ' it is cleared straight after.
                DoingVrm = True
                cmbVrm.Text = Trim(UCase(tempvrm)) & " - " & model

                ddCarList.Text = make
                lstSelMod.Text = model
                lstSelSmod.Text = smod
                lstSelEng.Text = Format(engine, "0.0", False)
                lstSelYear.Text = code
                SetVinButton()
                ' The list items are cleared after their Text is set. VRMPopulateCarListSelections
                ' then works from the Cur* values, not from these boxes.
                lstSelMod.Items.Clear()
                lstSelSmod.Items.Clear()
                lstSelEng.Items.Clear()
                lstSelYear.Items.Clear()
                VRMPopulateCarListSelections(CurMake, CurModel, CurSMod, CurEng, CurYear)
                DoingVrm = False
            Else
                ' This is the remote path, taken when no cached record matched.
                DoingVrm = True
                Dim TheTitle As String
                Dim TheAuthor As String
                Dim temp As DataRow

                Dim temp2 As String

                Dim sDisplay As New System.Text.StringBuilder
                ' The URL is also kept in the shared XmlUrl field.
                XmlUrl = VrmUrl

                Dim errMsg As String = String.Empty
                Dim vrmDoc As New XmlDocument
                ' GetRemoteXML fills vrmDoc and returns True on success. On failure it fills
                ' errMsg, which is copied into VRMErr below.
                If GetRemoteXML(XmlUrl, vrmDoc, errMsg, 10) Then
                    ' When the document's second child node has more than two children, the reply
                    ' is read as a vehicle record. Otherwise its second child's text is read as an
                    ' error message in the Else branch.
                    If vrmDoc.ChildNodes(1).ChildNodes.Count > 2 Then
                        KeepRunning = False
                        ACDATASET.Tables("VRMc").Rows.Clear()
                        dr = ACDATASET.Tables("VRMc").NewRow
                        cmbVrm.Text = UCase(tempvrm)
                        cmbVrm.Tag = UCase(tempvrm)
                        Dim nsmgr As XmlNamespaceManager = New XmlNamespaceManager(vrmDoc.NameTable)
                        ' Every XPath below uses the "Vrm" prefix. If the reply's namespace
                        ' differs from this URI, each SelectSingleNode returns Nothing and the
                        ' first InnerText throws.
                        nsmgr.AddNamespace("Vrm", "www.partsdata.example/VrmLookup")
                        Dim root As XmlElement = vrmDoc.DocumentElement


                        ' Every node read below must be present except MSCode, CWC and Eire. A
                        ' missing one throws, and the Catch ends GetVRM with False, the grid and the
                        ' VRMc row only partly filled.
                        Dim model1 As String = vrmDoc.SelectSingleNode("//Vrm:Model", nsmgr).InnerText
                        ' The display model is the Model text in lower case with every occurrence
                        ' of the make removed and anything from "(" cut off, then made upper case.
                        ' For example, Make "FORD" and Model "FORD FOCUS ZETEC (MK2)" give "focus
                        ' zetec (mk2)", then "focus zetec", then "FOCUS ZETEC".
                        If vrmDoc.SelectSingleNode("//Vrm:Make", nsmgr).InnerText.ToLower <> "" Then
                            model1 = model1.ToLower.Replace(vrmDoc.SelectSingleNode("//Vrm:Make", nsmgr).InnerText.ToLower, "").Trim
                        End If
                        If model1.IndexOf("(") >= 0 Then
                            model1 = model1.Substring(0, model1.IndexOf("(")).Trim
                        End If
                        model1 = model1.ToUpper
                        ' sDisplay holds one item per grid row, separated by "^". Heading items
                        ' end in "~" and are followed by their value item.
                        sDisplay.Append(model1 & "^")
                        sDisplay.Append(vrmDoc.SelectSingleNode("//Vrm:Valves", nsmgr).InnerText & "V^")
                        dr("Valves") = vrmDoc.SelectSingleNode("//Vrm:Valves", nsmgr).InnerText & "V"

                        model1 = Capitalise(vrmDoc.SelectSingleNode("//Vrm:Fuel", nsmgr).InnerText)
                        dr("Fuel") = vrmDoc.SelectSingleNode("//Vrm:Fuel", nsmgr).InnerText
                        sDisplay.Append(model1 & "^")
                        sDisplay.Append(vrmDoc.SelectSingleNode("//Vrm:EngineSize", nsmgr).InnerText & " cc^")
                        dr("EngineSize") = vrmDoc.SelectSingleNode("//Vrm:EngineSize", nsmgr).InnerText
                        sDisplay.Append(vrmDoc.SelectSingleNode("//Vrm:EngineModel", nsmgr).InnerText & "^")
                        If VrmSupplier = "HPI" Then
                            ' Version 2.10.1 - Remove any spaces from HPI Engine Code
                            model1 = vrmDoc.SelectSingleNode("//Vrm:EngineModel", nsmgr).InnerText.Replace(" ", "")
                        Else
                            model1 = vrmDoc.SelectSingleNode("//Vrm:EngineModel", nsmgr).InnerText
                        End If
                        dr("EngineModel") = model1

                        ' Ident1 keeps only the part from "(" onward, with the brackets removed.
                        ' For example, "FORD FOCUS ZETEC (MK2)" gives "MK2". With no "(", the
                        ' whole model text is kept.
                        model1 = vrmDoc.SelectSingleNode("//Vrm:Model", nsmgr).InnerText
                        If model1.IndexOf("(") >= 0 Then
                            model1 = model1.Substring(model1.IndexOf("("))
                        End If
                        model1 = model1.Replace("(", "")
                        model1 = model1.Replace(")", "")
                        dr("Ident1") = model1
                        sDisplay.Append("Mod/S=" & model1 & "^")

                        model1 = Capitalise(vrmDoc.SelectSingleNode("//Vrm:Transmission", nsmgr).InnerText)
                        dr("Transmission") = model1
                        sDisplay.Append("Transmission~^" & model1 & "^")

                        ' The plain EngineNo text is stored here, while the engine code stored in
                        ' the row comes from EngineModel above.
                        sDisplay.Append("Engine No~^" & vrmDoc.SelectSingleNode("//Vrm:EngineNo", nsmgr).InnerText & "^")
                        dr("EngineNo") = vrmDoc.SelectSingleNode("//Vrm:EngineNo", nsmgr).InnerText
                        dr("Make") = vrmDoc.SelectSingleNode("//Vrm:Make", nsmgr).InnerText
                        dr("VIN") = vrmDoc.SelectSingleNode("//Vrm:Vin", nsmgr).InnerText

                        sDisplay.Append("VIN~^" & vrmDoc.SelectSingleNode("//Vrm:Vin", nsmgr).InnerText & "^")
                        sDisplay.Append("Year of Manufacture~^" & vrmDoc.SelectSingleNode("//Vrm:YearOfManufacture", nsmgr).InnerText & "^")
                        dr("YearOfManufacture") = vrmDoc.SelectSingleNode("//Vrm:YearOfManufacture", nsmgr).InnerText

                        model1 = Capitalise(vrmDoc.SelectSingleNode("//Vrm:BodyPlan", nsmgr).InnerText)
                        dr("BodyPlan") = model1
                        sDisplay.Append("Door Plan~^" & model1 & "^")

                        ' DateRegistered must be eight digits in YYYYMMDD form. Slashes are
                        ' inserted at positions 4 and 7 to make YYYY/MM/DD, and the result is
                        ' parsed and rewritten as dd/MM/yyyy. A shorter or non-numeric value fails
                        ' to parse and throws into the Catch.
                        model1 = vrmDoc.SelectSingleNode("//Vrm:DateRegistered", nsmgr).InnerText
                        model1 = model1.Insert(4, "/")
                        model1 = model1.Insert(7, "/")
                        Dim ndate As DateTime = DateTime.Parse(model1)
                        model1 = ndate.ToString("dd/MM/yyyy")
                        sDisplay.Append("Date First Registered~^" & model1 & "^")
                        dr("DateRegistered") = model1

                        model1 = Capitalise(vrmDoc.SelectSingleNode("//Vrm:Colour", nsmgr).InnerText)
                        dr("Colour") = model1
                        sDisplay.Append("Colour~^" & model1 & "^")

                        sDisplay.Append("Number of Gears~^" & vrmDoc.SelectSingleNode("//Vrm:Gears", nsmgr).InnerText & "^")
                        dr("Gear") = vrmDoc.SelectSingleNode("//Vrm:Gears", nsmgr).InnerText
                        model1 = vrmDoc.SelectSingleNode("//Vrm:Power", nsmgr).InnerText.Replace("~", "/")
                        sDisplay.Append("BHP/KW~^" & model1 & "^")
                        dr("BHP") = field(model1, "/", 1)
                        dr("KW") = field(model1, "/", 2)


                        ' This is the last item, so no "^" is appended after it, and the split
                        ' below does not produce an empty row at the end.
                        sDisplay.Append("Co2 Emission~^" & vrmDoc.SelectSingleNode("//Vrm:Co2Em", nsmgr).InnerText)
                        dr("Co2Em") = vrmDoc.SelectSingleNode("//Vrm:Co2Em", nsmgr).InnerText

                        Dim I3 As Integer
                        Dim tmpItem As Object
                        ' Each caret-separated item becomes one row. An item ending in "~" becomes
                        ' a heading (l2 "1") with the "~" removed, so "VIN~" gives l1 "VIN". Any
                        ' other item gives a value row with an empty l2.
                        For I3 = 1 To (field_max(sDisplay.ToString, "^") + 1)
                            temp = ACDATASET.Tables("VRM").NewRow
                            tmpItem = field(sDisplay.ToString, "^", I3)
                            temp("l2") = If(CStr(tmpItem).EndsWith("~"), "1", "")
                            temp("l1") = field(tmpItem, "~", 1)
                            ACDATASET.Tables("VRM").Rows.Add(temp)
                        Next
                        ' The grid is configured the same way as on the cache path, so both paths
                        ' show the same columns and the same layout.
                        grdVRMnew.DataSource = ACDATASET.Tables("VRM")
                        grdVRMnew.Cols(2).Visible = False
                        grdVRMnew.Cols(0).Visible = False
                        Me.grdVRMnew.Rows.Fixed = 0
                        Me.grdVRMnew.ExtendLastCol = True
                        Me.grdVRMnew.ScrollBars = ScrollBars.None
                        Me.grdVRMnew.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                        ' start selection at this row (to disable initial highlight)
                        Me.grdVRMnew.TopRow = 0

                        Me.grdVRMnew.DrawMode = DrawModeEnum.OwnerDraw

                        ' Version 3.1 - Make CWC search work .... 
                        temp2 = vrmDoc.SelectSingleNode("//Vrm:SybemexMake", nsmgr).InnerText
                        TheTitle = vrmDoc.SelectSingleNode("//Vrm:SybemexModel", nsmgr).InnerText
                        TheAuthor = vrmDoc.SelectSingleNode("//Vrm:SybemexSModel", nsmgr).InnerText
                        Dim megSize As String = vrmDoc.SelectSingleNode("//Vrm:SybemexEngSize", nsmgr).InnerText
                        Dim YearMan As String = vrmDoc.SelectSingleNode("//Vrm:YearOfManufacture", nsmgr).InnerText

                        ' 21/02/12
                        CurMake = temp2
                        CurModel = TheTitle
                        CurSMod = TheAuthor
                        Dim dblEngSize As Double
                        ' When SybemexEngSize is empty, the size is taken from cubic centimetres
                        ' as litres to one decimal place. For example, 1598 becomes 1.6. A
                        ' non-numeric EngineSize leaves it empty.
                        If megSize = String.Empty AndAlso Double.TryParse(dr("EngineSize"), dblEngSize) Then
                            megSize = Math.Round(dblEngSize / 1000, 1)
                        End If
                        CurEng = megSize
                        CurYear = YearMan

                        ' MSCode is optional. Without it both SYBEMEXKey and the stored MSCode
                        ' are empty.
                        If vrmDoc.SelectSingleNode("//Vrm:MSCode", nsmgr) IsNot Nothing Then
                            ' 21/02/12
                            SYBEMEXKey = "1" & vrmDoc.SelectSingleNode("//Vrm:MSCode", nsmgr).InnerText
                            dr("MSCode") = vrmDoc.SelectSingleNode("//Vrm:MSCode", nsmgr).InnerText
                        Else
                            SYBEMEXKey = ""
                            dr("MSCode") = ""
                        End If

                        ' If using cv.data change the Make (for IRISH NEW) to be compatable with MAMmake
                        ' I.E. HONDARCVREG - Make will be HONDA instead of HONDARCVREG
                        If USECVDATA Then
                            ' CurMake and CurModel keep the Sybemex values set above. Only the
                            ' stored row takes the plain Make and Model.
                            temp2 = vrmDoc.SelectSingleNode("//Vrm:Make", nsmgr).InnerText
                            TheTitle = vrmDoc.SelectSingleNode("//Vrm:Model", nsmgr).InnerText
                        End If

                        ' The engine code taken here already has its spaces removed when the
                        ' supplier is HPI, because it is read back from the row.
                        VRMEngCode = dr("EngineModel")
                        VRMVinNo = dr("VIN")

                        ' The stored Model keeps its original case and the make prefix, and only
                        ' the text from "(" is dropped. For example, "FORD FOCUS ZETEC (MK2)"
                        ' gives "FORD FOCUS ZETEC".
                        model1 = vrmDoc.SelectSingleNode("//Vrm:Model", nsmgr).InnerText
                        If model1.IndexOf("(") >= 0 Then
                            model1 = model1.Substring(0, model1.IndexOf("(")).Trim
                        End If
                        dr("Model") = model1


                        dr("TransmissionCode") = vrmDoc.SelectSingleNode("//Vrm:TransmissionCode", nsmgr).InnerText
                        dr("BodyPlanCode") = vrmDoc.SelectSingleNode("//Vrm:BodyPlanCode", nsmgr).InnerText
                        dr("Scrapped") = vrmDoc.SelectSingleNode("//Vrm:Scrapped", nsmgr).InnerText
                        dr("Exported") = vrmDoc.SelectSingleNode("//Vrm:Exported", nsmgr).InnerText
                        dr("Imported") = vrmDoc.SelectSingleNode("//Vrm:Imported", nsmgr).InnerText
                        dr("DtpMakeCode") = vrmDoc.SelectSingleNode("//Vrm:DtpMakeCode", nsmgr).InnerText
                        dr("DtpModelCode") = vrmDoc.SelectSingleNode("//Vrm:DtpModelCode", nsmgr).InnerText
                        ' Under USECVDATA, temp2 and TheTitle now hold the plain Make and Model,
                        ' so these two columns differ from CurMake and CurModel. MaMSModel always
                        ' equals SybemexSModel.
                        dr("SybemexMake") = temp2
                        dr("SybemexModel") = TheTitle
                        dr("SybemexSModel") = TheAuthor
                        dr("MaMSModel") = TheAuthor
                        dr("MvrisMakeCode") = vrmDoc.SelectSingleNode("//Vrm:MvrisMakeCode", nsmgr).InnerText
                        dr("MvrisModelCode") = vrmDoc.SelectSingleNode("//Vrm:MvrisModelCode", nsmgr).InnerText
                        dr("RelatedMVRIS") = vrmDoc.SelectSingleNode("//Vrm:RelatedMVRIS", nsmgr).InnerText
                        dr("Indval") = vrmDoc.SelectSingleNode("//Vrm:Indval", nsmgr).InnerText
                        dr("SybemexEngSize") = megSize
                        dr("Weight") = vrmDoc.SelectSingleNode("//Vrm:Weight", nsmgr).InnerText
                        dr("WheelPlan") = vrmDoc.SelectSingleNode("//Vrm:WheelPlan", nsmgr).InnerText
                        dr("DriveType") = vrmDoc.SelectSingleNode("//Vrm:DriveType", nsmgr).InnerText


                        ' 21/02/12
                        If vrmDoc.SelectSingleNode("//Vrm:CWC", nsmgr) IsNot Nothing Then dr("CarWebKey") = vrmDoc.SelectSingleNode("//Vrm:CWC", nsmgr).InnerText

                        'Get MAMINTERFACE keys that we will need to impliment the new DTP call 
                        '  which replaces get for fixings and year

                        ' 21/02/12
                        dr("V8Keys") = ""
                        ' Each child of MMIv8 adds its text followed by "~". For example, children
                        ' "A" and "B" give "A~B~". A missing MMIv8 node throws into the Catch.
                        For Each node As XmlNode In vrmDoc.SelectSingleNode("//Vrm:MMIv8", nsmgr).ChildNodes
                            dr("V8Keys") = dr("V8Keys") & node.InnerText & "~"
                        Next
                        SYBEMEXKeyV8 = dr("V8Keys")

                        If Not IsDBNull(dr("CarWebKey")) Then
                            CarWebKey = dr("CarWebKey")
                        Else
                            CarWebKey = ""
                        End If
                        ' This is the same EngineNo text shown in the grid's Engine No value row.
                        CurEngNumber = dr("EngineNo")

                        ' 21/02/12

                        CurFuel = String.Empty
                        ' This uses the same mapping as the cache path, but the text comes from
                        ' the Fuel node instead of record field 4.
                        Select Case UCase(dr("Fuel"))
                            Case "PETROL" : CurFuel = "4"
                            Case "DIESEL" : CurFuel = "2"
                            Case "CNG" : CurFuel = "1"
                            Case "ELECTRIC" : CurFuel = "3"
                            Case "PETROL/ALCOHOL" : CurFuel = "8"
                            Case "PETROL/CNG" : CurFuel = "5"
                            Case "PETROL/ELECTRIC" : CurFuel = "6"
                            Case "PETROL/LPG" : CurFuel = "7"
                            Case "COMPRESSED NATURAL GAS" : CurFuel = "1"
                            Case "DIESEL/CNG" : CurFuel = 2
                            Case "DIESEL/ELECTRIC" : CurFuel = 9
                            Case "LPG" : CurFuel = 7
                            Case "PETROL/ETHANOL" : CurFuel = 8
                        End Select

                        ' On a Dual account, the presence of an Eire node marks the vehicle "IE";
                        ' otherwise it is "UK". pnlIcon2 is shown or hidden together with the MOT
                        ' button. VRMType is left unset when MOTHistory is 0.
                        If MOTHistory <> 0 Then
                            Select Case VRMAcc
                                Case Globals.VRMAccountType.Dual
                                    If vrmDoc.SelectSingleNode("//Vrm:Eire", nsmgr) IsNot Nothing Then
                                        dr("VRMType") = "IE"
                                        btnMOT.Visible = False
                                        pnlIcon2.Visible = False
                                    Else
                                        dr("VRMType") = "UK"
                                        pnlIcon2.Visible = True
                                        btnMOT.Visible = True
                                        btnMOT.FlasStart()
                                    End If
                                Case Globals.VRMAccountType.HP
                                    dr("VRMType") = "UK"
                                    pnlIcon2.Visible = True
                                    btnMOT.Visible = True
                                    btnMOT.FlasStart()
                                Case Globals.VRMAccountType.Irish
                                    dr("VRMType") = "IE"
                                    btnMOT.Visible = False
                                    pnlIcon2.Visible = False
                            End Select
                        End If

                        ACDATASET.Tables("VRMc").Rows.Add(dr)

                        ' vrm is set only here. After a cache hit it stays empty, as it was reset
                        ' at the start.
                        vrm = tempvrm

                        Globals.WriteAClog("GetVRM - WriteVRM Start")
                        ' WriteVRM receives the same caret string that filled the grid, together
                        ' with the registration. It runs before the history calls.
                        WriteVRM(sDisplay.ToString, vrm)
                        Globals.WriteAClog("GetVRM - WriteVRM End")
                        Globals.WriteAClog("GetVRM - GetVRMHistory Start")

                        GetVRMHistory()
                        Globals.WriteAClog("GetVRM - GetVRMHistory End")
                        LoadLastVrm(False)
                        SetVinButton()
                        ' Here the boxes are blanked instead of being given text as on the cache
                        ' path, so VRMPopulateCarListSelections starts from empty lists.
                        lstSelMod.Items.Clear()
                        lstSelSmod.Items.Clear()
                        lstSelEng.Items.Clear()
                        lstSelYear.Items.Clear()
                        lstSelMod.Text = ""
                        lstSelSmod.Text = ""
                        lstSelEng.Text = ""
                        lstSelYear.Text = ""
                        If (VrmSupplier = "SYBEMEX") Or (VrmSupplier = "IRISHVRM") Then
                            ' The search is recorded with the service only when make or model is
                            ' still empty, the backup URL is not in use, and a registration is
                            ' current. The argument joins SYBEMEXCode, the registration, the day
                            ' as yyyy-MM-dd and the month as yyyyMM with "^", and the password is
                            ' passed through Enc.Encr.
                            If ((CurMake = "") Or (CurModel = "")) And Not RunBackupURL And CurVRM <> "" Then
                                ' Version 2.7.9 - Added extra ' Parameter to record the Search 
                                ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode + "^" + CurVRM + "^" + DateTime.Now.ToString("yyyy-MM-dd") + "^" + DateTime.Now.ToString("yyyyMM"), SearchType.VRMLookup)
                            End If
                        End If
                        VRMPopulateCarListSelections(CurMake, CurModel, CurSMod, CurEng, CurYear)
                        DoingVrm = False
                        ' The history is reloaded and then bound to the operator grid or the
                        ' standard grid, depending on rbOperator, before the filters are set up.
                        LoadVRMHistory(False)
                        If rbOperator.Checked Then
                            BindOperatorVRMHistory()
                        Else
                            BindVRMHistoryGrid()
                        End If
                        SetupHistroyFilters()

                    Else
                        ' The error text is the second child of the document's second child node.
                        ' Replies containing "the operation has timed-out" or "the service is
                        ' temporarily down", in any case, return False with no message. Any other
                        ' text is shown in a message box, and the result stays True.
                        Dim sTemp2 As String
                        sTemp2 = vrmDoc.ChildNodes(1).ChildNodes(1).InnerText
                        If sTemp2.ToLower.Contains("the operation has timed-out") Then

                            GetVRM = False
                        ElseIf sTemp2.ToLower.Contains("the service is temporarily down") Then
                            GetVRM = False
                        Else

                            MsgBox(sTemp2, MsgBoxStyle.Exclamation)
                        End If

                        ' In all three error cases the current vehicle, its keys and both panels
                        ' are cleared. vrmError and ShownCarMsg are set so callers can tell that a
                        ' reply came back.
                        CurVRM = ""
                        CurMake = ""
                        CurModel = ""
                        CurSMod = ""
                        CurEng = ""
                        CurVin = ""

                        ' Version 2.7.0 Clear SYBEMEXKey & CarWebKey
                        SYBEMEXKey = ""
                        CarWebKey = ""
                        SYBEMEXKeyV8 = ""
                        CurEngNumber = ""

                        pnlIcon1.Visible = False
                        pnlIcon2.Visible = False
                        DoingVrm = False
                        ShownCarMsg = True
                        vrmError = True

                    End If
                Else
                    ' On a fetch or parse failure, only VRMErr, the result and vrmError change.
                    ' CurMake, CurModel and the panels keep whatever values they already had.
                    VRMErr = "Parse error = " & errMsg
                    GetVRM = False
                    vrmError = True
                End If
                vrmDoc = Nothing
            End If

            ' set reigster
            If CurMake <> "" AndAlso (InStr("VOLKSWAGEN,AUDI,SEAT,SKODA", CurMake, CompareMethod.Text) <> 0) AndAlso Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                Dim vinA As String = Strings.Left(VRMVinNo, 8) & "-"
                Dim vinB As String = Mid(VRMVinNo, 10, 1) & "-"
                Dim vinC As String = Mid(VRMVinNo, 12)
                Me.grdVRMnew.Rows(11).Item(1) = vinA & vinB & vinC
            End If
        Catch ex As Exception
            ' Any exception from the steps above ends up here, and its message is kept in VRMErr
            ' with the "Parse error = " prefix.
            VRMErr = "Parse error = " & ex.Message
            GetVRM = False
            vrmError = True
        End Try
        ' This runs after the Try in every case, including after a caught exception.
        ReWriteVRM()

        ' The grid is shown again on every path, including after an error reply or an exception,
        ' and focus then returns to the registration box.
        grdVRMnew.Visible = True
        Me.ResumeLayout()
        cmbVrm.Focus()

    End Function
#End Region

End Class
End Namespace
