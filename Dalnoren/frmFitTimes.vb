' Runs a windowed repair-time lookup for the vehicle whose registration is in the main form,
' letting the user drill from repair categories to sub-nodes to individual jobs and price the
' chosen jobs at an hourly labour rate. Load fetches a repair ident for the vehicle into CurRepID,
' and each later category, sub-node, info and pricing request sends that ident back to the same
' remote service. The list selections feed one another: lstRepCats fills lstRes, lstRes fills
' lstRes2, and lstRes2 adds jobs to lstSelWork. cmdCalc prices those jobs, writes LabToUse and
' GenArtNos for the caller, and saves the rate to disk for the next Load. cmdGetParts turns
' GenArtNos into a list joined with "~" and closes the form.
Option Compare Text

Imports System.IO
Imports System.Xml

Namespace Dalnoren
Public Class frmFitTimes
    ''' <summary>
    ''' Prefix passed to E7000 together with the failing method's name, so each error report names
    ''' both the form and the handler.
    ''' </summary>
    Private ModuleName As String = "frmFitTimes/"
    ''' <summary>
    ''' Repair ident read in Load from the first Table1 row's ident node. Every later request in
    ''' this form sends it, so if that first lookup fails it stays Nothing and no categories load.
    ''' </summary>
    Dim CurRepID As String
    ''' <summary>
    ''' Filled from the Make node of the same first Table1 row that supplies CurRepID.
    ''' </summary>
    Dim CurMadeFrom As String
    Dim MForm As MainForm
    ''' <summary>
    ''' Must be assigned before the form loads, because Load reads the registration from
    ''' MForm.cmbVrmLast. If it is unset, Load throws, E7000 reports it, and the lists stay empty.
    ''' </summary>
    WriteOnly Property _MainForm() As MainForm
        Set(ByVal value As MainForm)
            MForm = value
        End Set
    End Property

    ''' <summary>
    ''' Lays out the form, restores the saved labour rate, fills the labour combo from Labr, and
    ''' then makes two remote calls: one that resolves the vehicle to CurRepID, and one that lists
    ''' the top-level repair categories into lstRepCats.
    ''' </summary>
    Private Sub frmFitTimes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Nodes As XmlNodeList = Nothing
        Dim SR As StreamReader = Nothing

        Try
            Dim tXML As String
            CentreMe(Me)
            ' The registration is the trimmed text of cmbVrmLast before its first "-". SYBEMEXCode
            ' is appended after "&" exactly as it stands.
            tXML = MainUrl + "zFTSRepairTimeTypes?VRM=" & Trim(field(MForm.cmbVrmLast.Text, "-", 1)) & "&" & SYBEMEXCode
            ' When RunLarge is False, the form is set to 580 by 801 and each list, label and entry
            ' box is moved and resized to fit that smaller area.
            If Not RunLarge Then  'could be a small screen
                Height = 580           '11040
                Width = 801            '13800
                lstSelWork.Height = TwipIt(3200)
                lstSelWork.Width = TwipIt(3500)
                lstSelWork.Left = TwipIt(4800)
                lstSelWork.Top = TwipIt(4060)
                lstFollowUP.Height = TwipIt(3200)
                lstFollowUP.Width = 228
                lstFollowUP.Left = TwipIt(8310)
                lstFollowUP.Top = TwipIt(4060)
                lstRepCats.Width = TwipIt(4700)
                lstRepCats.Height = TwipIt(7000)
                lstRes.Height = TwipIt(3500)
                lstRes.Width = TwipIt(3500)
                lstRes.Left = TwipIt(4800)
                lstRes2.Height = TwipIt(3500)
                lstRes2.Width = 228
                lstRes2.Left = TwipIt(8310)
                cmbLab.Top = 488        '5460
                cmbLab.Left = TwipIt(4800)
                lblLabTot.Top = TwipIt(7300)
                lblTotTime.Top = TwipIt(7560)
                lblTotTime.Left = lblLabTot.Left
                Label5.Left = lblTotTime.Left
                Label1.Top = TwipIt(80)
                Label2.Left = lstRes.Left
                Label6.Left = lstRes2.Left
                Label3.Top = TwipIt(3830)
                Label3.Left = TwipIt(4800)
                Label4.Top = TwipIt(3830)
                Label4.Left = TwipIt(8330)
                Label5.Top = TwipIt(7800)
                txtLab.Top = 488        '5460
                txtLab.Left = 720
            End If

            ' Restores the hourly rate that cmdCalc saved. Only the first line is read, and an
            ' empty file leaves txtLab unchanged.
            If File.Exists(Path & "lr.dl") Then
                SR = OpenReader(Path & "lr.dl")
                If Not SR.EndOfStream Then txtLab.Text = SR.ReadLine
                CloseReader(SR, True)
            End If

            lstRepCats.Items.Clear()
            lstRes.Items.Clear()
            lstRes2.Items.Clear()
            lstSelWork.Items.Clear()
            lstFollowUP.Items.Clear()
            lblLabTot.Text = "Labour Total  = 0"
            cmbLab.Items.Clear()
            ' Labr(0) with no "~" is added as one entry. Otherwise each "~" segment becomes "first
            ' ^ part - second ^ part", so "A^Body~B^Paint" gives "A - Body" and "B - Paint".
            ' cmbLab_SelectedIndexChanged and cmdCalc later take the text before "-" as the code.
            If Labr IsNot Nothing Then
                If InStr(Labr(0), "~") = 0 Then
                    cmbLab.Items.Add(Labr(0))
                Else
                    For fNo = 1 To field_max(Labr(0), "~") + 1
                        cmbLab.Items.Add(field(field(Labr(0), "~", fNo), "^", 1) & " - " & field(field(Labr(0), "~", fNo), "^", 2))
                    Next
                End If
            End If
            ' Setting the index raises cmbLab_SelectedIndexChanged, which looks up a rate only
            ' when Created is True.
            If cmbLab.Items.Count > 0 Then cmbLab.SelectedIndex = 0
            cmbLab.Visible = True


            Dim ts As XmlDocument = Nothing
            ' On success, the text in tXML is loaded as XML after every "xsi:" prefix is stripped.
            ' The same pattern repeats in each request below.
            If GetRemoteXML(tXML, ts, "", 0) Then  'list of headings
                Dim xmldoc As New XmlDocument
                tXML = Replace(tXML, "xsi:", String.Empty)
                xmldoc.LoadXml(tXML)
                Nodes = xmldoc.GetElementsByTagName("Table1")
                If Not Nodes Is Nothing Then
                    If Nodes.Count > 0 Then
                        ' Only the first Table1 row is read. Any further rows are ignored.
                        Dim tN As XmlNode = Nodes(0).SelectSingleNode("ident")
                        If tN IsNot Nothing Then CurRepID = tN.InnerText
                        tN = Nodes(0).SelectSingleNode("Make")
                        If tN IsNot Nothing Then CurMadeFrom = tN.InnerText
                        Nodes = Nothing

                        ' A blank ident stops here, leaving lstRepCats empty.
                        If Trim(CurRepID) <> String.Empty Then
                            ' An empty NodeId asks for the top level. Each item is the
                            ' description, 150 spaces, "^" and the node id, which pushes the id
                            ' far past the description. The list handlers read it back with
                            ' field(..., "^", 2).
                            tXML = MainUrl & "zFTSRepairTimeSubNodes?Ident=" & CurRepID & "&NodeId="
                            ts = Nothing
                            If GetRemoteXML(tXML, ts, "", 0) Then  'list of headings
                                Dim xmldoc1 As New XmlDocument
                                tXML = Replace(tXML, "xsi:", String.Empty)
                                xmldoc1.LoadXml(tXML)
                                Nodes = xmldoc1.GetElementsByTagName("Table1")
                                For Nad = 0 To Nodes.Count - 1
                                    ' Rows missing either a desc or an id node are skipped rather
                                    ' than added half-formed.
                                    If Nodes(Nad).SelectSingleNode("desc") IsNot Nothing AndAlso Nodes(Nad).SelectSingleNode("id") IsNot Nothing Then lstRepCats.Items.Add(Nodes(Nad).SelectSingleNode("desc").InnerText & Space(150) & "^" & Nodes(Nad).SelectSingleNode("id").InnerText)
                                Next
                            End If

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure is reported through E7000, and the form stays open with whatever had
            ' been filled so far.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' CloseReader is called again here so that a reader left open by an exception between
            ' opening and closing is still released.
            Nodes = Nothing
            CloseReader(SR, False)
        End Try
    End Sub

    ''' <summary>
    ''' Routes shortcut keys to the toolbar buttons: Escape quits, F2 calculates, F3 gets parts and
    ''' F4 cancels. SuppressKeyPress stops the key from also reaching the focused control.
    ''' </summary>
    Private Sub frmFitTimes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    cmdQuit.PerformClick()
                Case Keys.F2
                    e.SuppressKeyPress = True
                    cmdCalc.PerformClick()
                Case Keys.F3
                    e.SuppressKeyPress = True
                    cmdGetParts.PerformClick()
                Case Keys.F4
                    e.SuppressKeyPress = True
                    cmdCancel.PerformClick()
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Empties the shared GenArtNos and LabToUse so the caller sees neither parts nor labour from
    ''' this form, and then disposes the form.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Try
            GenArtNos = String.Empty
            LabToUse = String.Empty
            Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Prices every job in lstSelWork at the entered rate through one remote call. It shows the
    ''' labour total and total time, sets LabToUse and GenArtNos, and saves the rate for the next
    ''' Load.
    ''' </summary>
    Private Sub cmdCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCalc.Click
        Dim SW As StreamWriter = Nothing

        Try
            lblTotTime.Text = "Total Time     = 0"
            ' Val returns 0 for non-numeric text, so "abc" is rejected in the same way as an empty
            ' box or "0".
            If Trim(txtLab.Text) = String.Empty Or Val(txtLab.Text) = 0 Then
                MsgBox("Please enter a valid hourly labour rate to calculate job time  ", MsgBoxStyle.Information, "Hourly Rate")
                lstRepCats.Focus()
                Exit Sub
            End If

            Dim tXML As String
            Dim GPNodes As XmlNodeList
            Dim selNodeID As String
            ' The rate is sent in hundredths. For example, "12.50" times 100 gives 1250, which is
            ' stored as the string "1250".
            Dim labRate As String = Trim(txtLab.Text) * 100
            Dim VehRates As String = "17"
            ' This check comes before Enabled is set to False, so an empty selection leaves the
            ' form usable. It needs lstRes to have items as well as lstSelWork.
            If lstRes.Items.Count = 0 Or lstSelWork.Items.Count = 0 Then Exit Sub

            Enabled = False
            Cursor = Cursors.WaitCursor

            selNodeID = String.Empty
            Dim VRates As String
            ' One job sends its id, VRates "1250" and VehRates "17". Two jobs with ids 11 and 22
            ' build "11^22", "1250^1250" and "15^15", one entry per job.
            If lstSelWork.Items.Count = 1 Then
                VRates = labRate
                selNodeID = field(lstSelWork.Items(0), "^", 2)
            Else
                VRates = String.Empty
                VehRates = String.Empty
                For lvs = 0 To lstSelWork.Items.Count - 1
                    selNodeID = selNodeID & field(lstSelWork.Items(lvs), "^", 2) & "^"
                    VRates = VRates & labRate & "^"
                    VehRates = VehRates & "15" & "^"
                Next
                ' Each loop pass adds a trailing "^". This step removes the last one from all
                ' three lists so their counts stay equal.
                If Trim(selNodeID) <> String.Empty Then
                    selNodeID = Strings.Left(selNodeID, Len(selNodeID) - 1)
                    VRates = Strings.Left(VRates, Len(VRates) - 1)
                    VehRates = Strings.Left(VehRates, Len(VehRates) - 1)
                End If
            End If

            lblLabTot.Text = "Labour Total  = 0"
            'Need to pass a single NodeId with the list of selected tasks to be priced and totalled.
            tXML = MainUrl & "zFTSRepairTasksWithInfos?RepID=" & CurRepID & "&Nid=" & selNodeID & "&vrates=" & VehRates & "&LabourRates=" & VRates
            ' The request sends the repair ident, the joined node ids, the per-job vehicle rate
            ' codes and the per-job labour rates.
            Dim ts As XmlDocument = Nothing
            If GetRemoteXML(tXML, ts, "", 0) Then  'list of headings
                Dim xmldoc As New XmlDocument
                tXML = Replace(tXML, "xsi:", String.Empty)
                xmldoc.LoadXml(tXML)
                ' Amounts come back in hundredths. A value of 12345 shows as "Labour Total  =
                ' 123.45", and a missing or non-numeric value shows 0.
                GPNodes = xmldoc.GetElementsByTagName("value")
                If GPNodes IsNot Nothing AndAlso GPNodes.Item(0) IsNot Nothing AndAlso IsNumeric(GPNodes.Item(0).InnerText) Then
                    lblLabTot.Text = "Labour Total  = " & Format((CDbl(GPNodes.Item(0).InnerText) / 100), "0.00", False)
                Else
                    lblLabTot.Text = "Labour Total  = 0"
                End If
                ' totalTime is also divided by 100. LabToUse joins the labour code before "-" in
                ' cmbLab with that time, so code "A" and time 150 give "A^1.50". If no numeric
                ' totalTime arrives, LabToUse keeps its earlier value.
                GPNodes = xmldoc.GetElementsByTagName("totalTime")
                If GPNodes IsNot Nothing AndAlso GPNodes.Item(0) IsNot Nothing AndAlso IsNumeric(GPNodes.Item(0).InnerText) Then
                    lblTotTime.Text = "Total Time     = " & Format((CDbl(GPNodes.Item(0).InnerText) / 100), "0.00", False)
                    LabToUse = Trim(field(cmbLab.Text, "-", 1)) & "^" & Format((CDbl(GPNodes.Item(0).InnerText) / 100), "0.00", False)
                End If

                ' GenArtNos is rebuilt from every genarts node, each followed by "^". For example,
                ' 100 and 200 give "100^200^", which cmdGetParts later converts.
                lstFollowUP.Items.Clear()
                GenArtNos = String.Empty
                GPNodes = xmldoc.GetElementsByTagName("genarts")
                For Nad = 0 To GPNodes.Count - 1
                    GenArtNos = GenArtNos & GPNodes(Nad).InnerText & "^"
                Next
            End If

            GPNodes = Nothing
            ' The rate is saved even when the pricing call failed, as long as nothing threw. Load
            ' reads this file back on the next opening.
            SW = OpenWriter(Path & "lr.dl", False)
            SW.WriteLine(txtLab.Text)
            CloseWriter(SW, True)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Finally closes any writer left open by an exception and always restores the cursor
            ' and re-enables the form.
            CloseWriter(SW, False)
            Cursor = Cursors.Default
            Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Requires GenArtNos from an earlier cmdCalc. It sends those numbers to a second remote call
    ''' and replaces GenArtNos with the returned AC values, then closes the form for the caller to
    ''' use them.
    ''' </summary>
    Private Sub cmdGetParts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGetParts.Click
        Dim Nodes As XmlNodeList
        Try
            If Trim(GenArtNos) = String.Empty Then
                MsgBox("No Part items selected to look up        ", MsgBoxStyle.Information, "Part Items")
                lstRepCats.Focus()
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            ' The password goes through Enc.Encr, and each "^" becomes ",". For example,
            ' "100^200^" is sent as "100,200,", keeping the trailing separator.
            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) _
                    & "&MAMc=" & Replace(GenArtNos, "^", ",") & "&V=99"

            Dim XmlDoc As New XmlDocument
            Dim Error0 As String = String.Empty
            ' Success clears GenArtNos first, so an empty reply leaves it empty. A failure keeps
            ' the old "^"-joined value and records the error text in VRMErr.
            If GetRemoteXML(XmlUrl, XmlDoc, Error0, 0) Then
                GenArtNos = String.Empty
                ' Only when the document's second child node has children are the AC values
                ' collected, each followed by "~".
                If XmlDoc.ChildNodes(1).ChildNodes.Count > 0 Then
                    Nodes = XmlDoc.GetElementsByTagName("AC")
                    For Vn1 = 0 To Nodes.Count - 1
                        GenArtNos = GenArtNos & Nodes(Vn1).InnerText & "~"
                    Next
                End If

            Else  'parse error
                VRMErr = "Parse error = " & Error0
            End If
            ' The form closes after both success and failure. Only an exception keeps it open.
            Me.Close()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Clears the job-level lists and the labour total, but keeps lstRepCats, lstRes, the total
    ''' time, LabToUse and GenArtNos as they are.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            lblLabTot.Text = "Labour Total  = 0"
            lstRes2.Items.Clear()
            lstSelWork.Items.Clear()
            lstFollowUP.Items.Clear()
            lstRepCats.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the sub-nodes of the chosen category into lstRes. Clearing lstRes and lstRes2 first
    ''' keeps the lower levels from showing items from the previous category, while lstSelWork keeps
    ''' jobs gathered from any category.
    ''' </summary>
    Private Sub lstRepCats_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRepCats.SelectedIndexChanged
        Dim Nodes As XmlNodeList
        Try
            ' Skips all work while Created is False, so items added or selected during setup do
            ' not trigger remote calls.
            If Not Created Then Exit Sub
            lstRes.Items.Clear()
            lstRes2.Items.Clear()
            ' Clearing a list can raise this event with SelectedIndex -1. It returns here after
            ' the lower lists are already emptied.
            If lstRepCats.Items.Count = 0 Or lstRepCats.SelectedIndex = -1 Then Exit Sub
            Enabled = False
            Cursor = Cursors.WaitCursor

            Dim tXML As String = MainUrl & "zFTSRepairTimeSubNodes?Ident=" & CurRepID & "&NodeId=" & field(lstRepCats.Items(lstRepCats.SelectedIndex), "^", 2)
            Dim ts As XmlDocument = Nothing
            If GetRemoteXML(tXML, ts, "", 0) Then
                Dim xmldoc1 As New XmlDocument
                tXML = Replace(tXML, "xsi:", String.Empty)
                xmldoc1.LoadXml(tXML)
                Nodes = xmldoc1.GetElementsByTagName("Table1")
                For Nad = 0 To Nodes.Count - 1
                    If Nodes(Nad).SelectSingleNode("desc") IsNot Nothing AndAlso Nodes(Nad).SelectSingleNode("id") IsNot Nothing Then lstRes.Items.Add(Nodes(Nad).SelectSingleNode("desc").InnerText & Space(150) & "^" & Nodes(Nad).SelectSingleNode("id").InnerText)
                Next
            End If

            Nodes = Nothing
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
            Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the jobs under the chosen sub-node into lstRes2 using the same request as the category
    ''' level, with that sub-node's id.
    ''' </summary>
    Private Sub lstRes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRes.SelectedIndexChanged
        Dim Nodes As XmlNodeList
        Try
            If Not Created Then Exit Sub
            lstRes2.Items.Clear()
            If lstRes.Items.Count = 0 Or lstRes.SelectedIndex = -1 Then Exit Sub
            Enabled = False
            Cursor = Cursors.WaitCursor
            Dim tXML As String = MainUrl & "zFTSRepairTimeSubNodes?Ident=" & CurRepID & "&NodeId=" & field(lstRes.Items(lstRes.SelectedIndex), "^", 2)
            Dim ts As XmlDocument = Nothing
            If GetRemoteXML(tXML, ts, "", 0) Then
                Dim xmldoc1 As New XmlDocument
                tXML = Replace(tXML, "xsi:", String.Empty)
                xmldoc1.LoadXml(tXML)
                Nodes = xmldoc1.GetElementsByTagName("Table1")
                For Nad = 0 To Nodes.Count - 1
                    ' Rows whose desc starts with "REMOVE", compared in upper case, are left out.
                    ' Each job item adds a third "^" field from the Value node, so an item looks
                    ' like the description, spaces, "^id^value".
                    If Nodes(Nad).SelectSingleNode("desc") IsNot Nothing AndAlso Strings.Left(UCase(Nodes(Nad).SelectSingleNode("desc").InnerText), 6) <> "REMOVE" Then lstRes2.Items.Add(Nodes(Nad).SelectSingleNode("desc").InnerText & Space(150) & "^" & Nodes(Nad).SelectSingleNode("id").InnerText & "^" & Nodes(Nad).SelectSingleNode("Value").InnerText)
                Next
            End If

            Nodes = Nothing
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
            Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Adds the clicked job to lstSelWork unless it is already there, then replaces lstFollowUP
    ''' with the info rows the service returns for that job.
    ''' </summary>
    Private Sub lstRes2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRes2.SelectedIndexChanged
        Dim Nodes As XmlNodeList
        Try
            If Not Created Then Exit Sub
            If lstRes2.Items.Count = 0 Or lstRes2.SelectedIndex = -1 Then Exit Sub
            ' The lstSelWork entry is the trimmed description, 100 spaces, the value, 100 spaces,
            ' "^" and the id. With only one "^", cmdCalc reads the id as field 2. The same string
            ' is built for the InList duplicate check, so clicking a job twice adds it once.
            If Not InList(lstSelWork, Trim(field(lstRes2.Items(lstRes2.SelectedIndex), "^", 1)) & Space(100) & field(lstRes2.Items(lstRes2.SelectedIndex), "^", 3) & Space(100) & "^" & field(lstRes2.Items(lstRes2.SelectedIndex), "^", 2), False) Then
                lstSelWork.Items.Add(Trim(field(lstRes2.Items(lstRes2.SelectedIndex), "^", 1)) & Space(100) & field(lstRes2.Items(lstRes2.SelectedIndex), "^", 3) & Space(100) & "^" & field(lstRes2.Items(lstRes2.SelectedIndex), "^", 2))
            End If
            lstFollowUP.Items.Clear()  'dodgy here but clear when the selected work is added
            Enabled = False
            Cursor = Cursors.WaitCursor
            ' The info request uses the id of the row just clicked, even when that job was already
            ' in lstSelWork.
            Dim tXML As String = MainUrl & "zFTSGetRepairTimeInfos?Ident=" & CurRepID & "&nodeid=" & field(lstRes2.Items(lstRes2.SelectedIndex), "^", 2)
            Dim ts As XmlDocument = Nothing
            If GetRemoteXML(tXML, ts, "", 0) Then
                Dim xmldoc As New XmlDocument
                tXML = Replace(tXML, "xsi:", String.Empty)
                xmldoc.LoadXml(tXML)
                Nodes = xmldoc.GetElementsByTagName("Table1")
                For Nad = 0 To Nodes.Count - 1
                    Dim aSel As String = String.Empty
                    Dim aSel2 As String = String.Empty
                    Dim aSel3 As String = String.Empty

                    If Nodes(Nad).SelectSingleNode("desc") IsNot Nothing Then
                        aSel = Nodes(Nad).SelectSingleNode("desc").InnerText & Space(150)
                    Else
                        aSel = Space(150)
                    End If
                    ' A missing awNumber or time node leaves that part empty, so each row still
                    ' has three "^"-separated parts.
                    If Nodes(Nad).SelectSingleNode("awNumber") IsNot Nothing Then aSel2 = Nodes(Nad).SelectSingleNode("awNumber").InnerText
                    If Nodes(Nad).SelectSingleNode("time") IsNot Nothing Then aSel3 = Nodes(Nad).SelectSingleNode("time").InnerText
                    lstFollowUP.Items.Add(aSel & "^" & aSel2 & "^" & aSel3)
                Next
            End If

            Nodes = Nothing
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
            Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Focus highlighting for each control: Enter, and here also DropDown, sets Tab_On, and Leave
    ''' restores Tab_Off.
    ''' </summary>
    Private Sub cmbLab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLab.Enter
        Try
            cmbLab.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmbLab_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLab.DropDown
        Try
            cmbLab.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up prices for the labour code before "-" in the chosen entry and puts the third "~"
    ''' field of the reply into txtLab. When ACLink is Nothing, the rate already in txtLab is kept.
    ''' </summary>
    Private Sub cmbLab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLab.SelectedIndexChanged
        Try
            If Not Created Then Exit Sub
            Dim rStr As String = String.Empty
            PopAPCust()
            If ACLink IsNot Nothing Then
                ACLink.APGetPrices(Trim(field(cmbLab.Text, "-", 1)), String.Empty, Cust1, Cust2, rStr)
                txtLab.Text = field(rStr, "~", 3)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbLab_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLab.Leave
        Try
            cmbLab.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstFollowUP_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFollowUP.Enter
        Try
            lstFollowUP.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstFollowUP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFollowUP.Leave
        Try
            lstFollowUP.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstRepCats_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRepCats.Enter
        Try
            lstRepCats.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstRepCats_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRepCats.Leave
        Try
            lstRepCats.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstRes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRes.Enter
        Try
            lstRes.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstRes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRes.Leave
        Try
            lstRes.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstRes2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRes2.Enter
        Try
            lstRes2.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstRes2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRes2.Leave
        Try
            lstRes2.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking removes a job from lstSelWork, so it drops out of the next cmdCalc.
    ''' </summary>
    Private Sub lstSelWork_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSelWork.MouseDoubleClick
        Try
            If lstSelWork.Items.Count > 0 AndAlso lstSelWork.SelectedIndex <> -1 Then lstSelWork.Items.RemoveAt(lstSelWork.SelectedIndex)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelWork_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelWork.Enter
        Try
            lstSelWork.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelWork_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelWork.Leave
        Try
            lstSelWork.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtLab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLab.Enter
        Try
            txtLab.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtLab_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLab.Leave
        Try
            txtLab.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the toolbar item that follows each button shown or hidden together with that button.
    ''' </summary>
    Private Sub ToolStripButtons_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.VisibleChanged, cmdCancel.VisibleChanged, cmdGetParts.VisibleChanged, cmdCalc.VisibleChanged
        Try
            Dim Index As Integer = ToolStrip1.Items.IndexOf(sender)
            ToolStrip1.Items(Index + 1).Visible = ToolStrip1.Items(Index).Visible
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
