' Collects a data query about the part and vehicle currently selected on frmMain, together with
' the caller's contact details, and sends it to a remote web service. Load restores the last
' contact details from a local file, copies the selected part row into grdPref, and fills VRMGrid
' with either the registration lookup or the make and model choices. The contact panel is shown
' first; btnNext checks it and brings the query panel forward, which enables cmdSend. Choosing a
' query type fills the supplier list, fetching it remotely if empty. cmdSend either hands HUB
' queries to CWREP or builds and posts a SOAP CreateQuery envelope, then writes the contact line
' back to disk. Option Compare Text makes every string comparison here, including Select Case and
' the code prefix checks, ignore case.
Option Compare Text

Imports Autocat.Globals
Imports C1.Win.C1FlexGrid
Imports System.Text.RegularExpressions
Imports System.IO

Namespace Dalnoren
Public Class frmDataQry
    ''' <summary>
    ''' Created and assigned only in Load when a registration is present, which is also the only
    ''' branch that sets OwnerDraw, so the style exists before VRMGrid_OwnerDrawCell runs.
    ''' </summary>
    Dim HighLightVRM As CellStyle
    ''' <summary>
    ''' Never assigned in this class; it fills the seventh caret-separated slot of the Cd element,
    ''' which keeps the later fields in their positions.
    ''' </summary>
    Dim ECPNum As String = ""
    ''' <summary>
    ''' Set in Load from frmMain's product group text; cmdSend sends it with every "&amp;" replaced
    ''' by "_".
    ''' </summary>
    Dim PrdGp As String = ""

    Private Sub frmDataQry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me, "", "", "")
        If File.Exists(Application.StartupPath & "\" & "cdv8" & Pcn) = True Then
            Dim lnTxtBoxData As String = ""
            Dim lnPathVariable As String = Application.StartupPath & "\" & "cdv8" & Pcn
            Dim lnFileReader As New StreamReader(lnPathVariable)

            lnTxtBoxData = lnFileReader.ReadLine()
            txtCConn.Text = GLOBALS.Field(lnTxtBoxData, "^", 1)
            txtCCno.Text = GLOBALS.Field(lnTxtBoxData, "^", 2)
            txtCemail.Text = GLOBALS.Field(lnTxtBoxData, "^", 3)
            txtCustc.Text = GLOBALS.Field(lnTxtBoxData, "^", 3)

            lnFileReader.Close()
            lnFileReader.Dispose()
        End If


        ' Keeps the contact panel in front until btnNext validates it and swaps the panels.
        Panel3.SendToBack()
        lblCustId.Text = GLOBALS.SYBEMEXCode
        lblOpcode.Text = GLOBALS.Oper

        ' Takes the second "·"-separated field, trimmed; for "Brakes · BRK" PrdGp becomes "BRK".
        PrdGp = Trim(GLOBALS.Field(frmMain.ddlProdGrp.Text, "·", 2))

        ' grdPref must be filled before sending, because cmdSend reads its first data row.
        GetPartDetails()
        ' A non-empty first "-" field of the registration combo means the vehicle came from a
        ' registration lookup, so its detail grid is shown with highlighted rows; otherwise the
        ' chosen make, model, engine and year are listed.
        If Trim(GLOBALS.Field(frmMain.cmbVrm.Text, "-", 1)) <> "" Then
            HighLightVRM = VRMGrid.Styles.Add("H")
            HighLightVRM.BackColor = Color.SteelBlue
            HighLightVRM.ForeColor = Color.White
            VRMGrid.DrawMode = DrawModeEnum.OwnerDraw
            PopulateVRMDetails()
        Else
            PopulateLookUpDetails()
        End If
        ' Only customer codes starting with FPST, in any case, get the HUB Query type, which
        ' cmdSend handles on its own path.
        If Strings.Left(GLOBALS.SYBEMEXCode, 4) = "FPST" Then
            cmbQuery.Items.Add("HUB Query")
        End If

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Each failed check focuses the box at fault and stops, so the panels swap only when all
        ' three pass; the email match ignores case.
        If txtCConn.Text = "" Then
            MsgBox("Please enter a valid contact name.", MsgBoxStyle.Information)
            txtCConn.Focus()
            Exit Sub
        End If
        If txtCCno.Text = "" Then
            MsgBox("Please enter a valid contact number.", MsgBoxStyle.Information)
            txtCCno.Focus()
            Exit Sub
        End If
        If txtCemail.Text <> txtCustc.Text Then
            MsgBox("Please confirm your e-mail address.", MsgBoxStyle.Information)
            txtCustc.Focus()
            Exit Sub
        End If
        ' Send stays disabled until the contact details pass; cmdSend disables it again once a
        ' normal query gets past its checks.
        cmdSend.Enabled = True
        Panel2.SendToBack()
        Panel3.BringToFront()
    End Sub
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a one-column table with one row per selection; the sub-model row is added only when
    ''' non-empty, so the table has four or five rows.
    ''' </summary>
    Private Sub PopulateLookUpDetails()

        Dim MyTable As New DataTable
        MyTable.Columns.Add(New DataColumn("Details", Type.GetType("System.String")))
        MyTable.Rows.Add(frmMain.ddCarList.Text)
        MyTable.Rows.Add(frmMain.lstSelMod.Text)
        If frmMain.lstSelSmod.Text <> "" Then MyTable.Rows.Add(frmMain.lstSelSmod.Text)
        MyTable.Rows.Add(frmMain.lstSelEng.Text)
        MyTable.Rows.Add(frmMain.lstSelYear.Text)

        VRMGrid.DataSource = MyTable

    End Sub
    Private Sub PopulateVRMDetails()
        lblVrm.Text = Trim(GLOBALS.Field(frmMain.cmbVrm.Text, "-", 1))
        ' VRMGrid is bound to the same DataSource object as frmMain.grdVRMnew, and its first
        ' column is then widened to 200.
        VRMGrid.DataSource = frmMain.grdVRMnew.DataSource
        VRMGrid.Cols(0).Width = 200
    End Sub

    ''' <summary>
    ''' Skips the header row and gives the highlight style to cells whose text equals one of the
    ''' listed labels, compared without case; all other cells keep their normal style.
    ''' </summary>
    Private Sub VRMGrid_OwnerDrawCell(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles VRMGrid.OwnerDrawCell
        If (e.Row = 0) Then
            Return
        End If
        Select Case e.Text
            Case "Transmission", "Engine No", "VIN", "Year of Manufacture", "Door Plan", "Date First Registered", "Colour", "Number of Gears", "BHP/KW", "Co2 Emission"
                e.Style = HighLightVRM
            Case Else
                Return

        End Select
    End Sub

    Private Sub txtDataLog_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataLog.TextChanged
        ' Shows the remaining count against a 245-character budget, e.g. 200 typed characters
        ' shows 45.
        lblcharLeft.Text = "Characters Left = " & 245 - txtDataLog.Text.Length
    End Sub

    ''' <summary>
    ''' Copies columns 1, 2, 3, 7 and 8 of frmMain's selected part row into a one-row table bound to
    ''' grdPref. Row 0 of a FlexGrid is the header, so r &gt; 0 means a data row is selected;
    ''' otherwise grdPref is left unbound and the section code is not read.
    ''' </summary>
    Private Sub GetPartDetails()
        Dim r As Integer = frmMain.flxCatParts.Row
        Dim MyTable As New DataTable
        With MyTable
            .Columns.Add(New DataColumn("Model Details", Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Years", Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Description", Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Part", Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Supplier", Type.GetType("System.String")))
        End With

        Dim aRow As DataRow = MyTable.NewRow()
        If r > 0 Then
            aRow(0) = frmMain.flxCatParts.Rows(r)(1)
            aRow(1) = frmMain.flxCatParts.Rows(r)(2)
            aRow(2) = frmMain.flxCatParts.Rows(r)(3)
            aRow(3) = frmMain.flxCatParts.Rows(r)(7)
            aRow(4) = frmMain.flxCatParts.Rows(r)(8)
            MyTable.Rows.Add(aRow)
            grdPref.AutoResize = True
            grdPref.DataSource = MyTable
        End If
        ' The "Sec" column is looked up by name, which needs the parts grid to have a bound data
        ' source.
        If frmMain.flxCatParts.DataSource IsNot Nothing And r > 0 Then
            lblSecCode.Text = frmMain.flxCatParts.Rows(r)("Sec")
        End If

    End Sub

    ''' <summary>
    ''' Guarded by Me.Created so index changes raised while the form is still being built do
    ''' nothing. The supplier list is filled only when empty, so the remote fetch runs at most once
    ''' per form unless the list is cleared.
    ''' </summary>
    Private Sub cmbQuery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbQuery.SelectedIndexChanged
        Dim _C_ As Object
        Try
            If Not Me.Created Then Exit Sub
            Dim XmlProc As String = ""
            Dim XmlNode As Xml.XmlNodeList
            Dim XmlDoc As Xml.XmlDocument
            Dim supp As String = String.Empty
            Dim i As Integer
            cmbSupplier.SelectedIndex = -1
            ' UPART codes get one fixed supplier and a locked box; the same step is repeated after
            ' the list is filled so it holds whether or not the list was already filled.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                SetCombo(cmbSupplier, "Prileria", False, False)
                cmbSupplier.Enabled = False
            End If
            txtDataLog.Enabled = True
            txtDataLog.Text = String.Empty
            txtDataLog.Focus()
            cmbLSR.Visible = False
            Label113.Visible = False

            ' HUB Query only relabels the supplier caption; the supplier and parts controls are
            ' left as they were.
            Select Case cmbQuery.Text
                Case "HUB Query"
                    Label111.Text = "This query will be used internally by Hubway"
                    Label111.Visible = True

                Case Else
                    Label111.Text = "Supplier (Query intended for)"
                    If cmbSupplier.Items.Count = 0 Then
                        cmbSupplier.Enabled = False
                        ' These two codes get one fixed supplier instead of the remote list.
                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                            cmbSupplier.Items.Add("Northway Motor Parts")
                            cmbSupplier.SelectedIndex = 0
                        Else
                            ' The remote reply is parsed as XML; each AC element adds the first
                            ' caret-separated field of its text as a supplier. A parse error is
                            ' kept in VRMErr, and any AC elements that were read are still added.
                            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & GLOBALS.UserName & "&Password=" & Enc.Encr(GLOBALS.Password, False) & "&MAMc=" & GLOBALS.SYBEMEXCode & "&V=50"
                            XmlDoc = New Xml.XmlDocument
                            GetRemoteXML(XmlUrl, XmlDoc, XmlProc, 0)
                            If XmlProc <> String.Empty Then VRMErr = "Parse error = " & XmlProc
                            XmlNode = XmlDoc.GetElementsByTagName("AC")
                            For i = 0 To XmlNode.Count - 1
                                supp = GLOBALS.Field(XmlNode(i).InnerText, "^", 1)
                                cmbSupplier.Items.Add(supp)
                            Next
                            XmlDoc = Nothing
                        End If
                        cmbSupplier.Enabled = True
                        If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                            SetCombo(cmbSupplier, "Prileria", False, False)
                            cmbSupplier.Enabled = False
                        End If
                    End If
                    ' Lost Sale shows the reason list, clears the supplier choice and hides the
                    ' parts grid; other types show the supplier box and parts grid.
                    If cmbQuery.Text = "Lost Sale" Then
                        cmbLSR.Items.Clear()
                        cmbLSR.Items.Add("Not On File")
                        cmbLSR.Items.Add("Price")
                        cmbLSR.Items.Add("Availability")
                        cmbLSR.Visible = True
                        Label113.Visible = True
                        SetCombo(cmbSupplier, String.Empty, False, False)
                        cmbSupplier.Visible = True
                        cmbSupplier.SelectedIndex = -1
                        Label111.Visible = True
                        grdPref.Visible = False
                    Else
                        cmbSupplier.Visible = True
                        Label111.Visible = True
                        grdPref.Visible = True
                    End If

            End Select
        Catch ex As Exception
            ' Errors are reported through E7000 with this method's name rather than raised to the
            ' caller.
            E7000(_C_ & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmDataQry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()

    End Sub

    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim _C_ As Object
        Dim SQL As String = String.Empty
        Dim V(3, 1) As String
        Dim XmlProc As String = String.Empty
        Dim Xmlbin As StreamWriter = Nothing
        Dim EmailTxt As String
        Dim Oper As String = String.Empty
        Dim fmake As String = String.Empty
        Dim fmodel As String = String.Empty
        Dim fsmod As String = String.Empty
        Dim Year1 As String = "0"
        Dim Engine1 As String = "0"
        Dim xstring As String

        Try
            ' HUB queries from FPST codes save the contact line, send the vehicle, part and
            ' contact data through CWREP and return before the query type, supplier and text
            ' checks below.
            If Strings.Left(SYBEMEXCode, 4) = "FPST" And cmbQuery.Text = "HUB Query" Then
                Dim savedpref As New StreamWriter(Application.StartupPath & "\" & "cdv8" & PCname)
                savedpref.WriteLine(txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & txtBranch.Text)
                savedpref.Close()
                savedpref.Dispose()
                Dim veh As String
                Dim prodgrp As String
                Dim suppname As String
                Dim secc As String
                Dim npart As String
                Dim lvrm As String
                Dim CustBranch As String
                Dim CustEmail As String
                Dim CustNo As String
                Dim CustConn As String

                Dim partRow As Row = frmMain.flxCatParts.Rows(frmMain.flxCatParts.Row)
                ' The vehicle is the registration's first "-" field followed by make, model,
                ' sub-model, engine and year, joined by commas.
                veh = Trim(GLOBALS.Field(lblVrm.Text, "-", 1)) & "," & Trim(frmMain.ddCarList.Text) & "," & Trim(frmMain.lstSelMod.Text) & "," & Trim(frmMain.lstSelSmod.Text) & "," & Trim(frmMain.lstSelEng.Text) & "," & Trim(frmMain.lstSelYear.Text)
                prodgrp = Replace(PrdGp, "&", "_")
                ' ProdCode fills the third caret slot and Supplier the fourth, after the vehicle
                ' and product group.
                suppname = partRow("ProdCode")
                lvrm = partRow("Supplier")
                secc = Trim(lblSecCode.Text)
                npart = partRow("Part Number")
                EmailTxt = Trim(txtDataLog.Text)
                ' Tabs become spaces and then runs of two or more spaces collapse to one, so
                ' "a<tab><tab>b" becomes "a b".
                EmailTxt = EmailTxt.Replace(vbTab, " ")
                EmailTxt = Regex.Replace(EmailTxt, " {2,}", " ")

                CustBranch = Trim(txtBranch.Text)
                CustEmail = Trim(txtCemail.Text)
                CustNo = Trim(txtCCno.Text)
                CustConn = Trim(txtCConn.Text)
                ACwebPrimaryAllServices.CWREP(UserName, Enc.Encr(Password, False), veh & "^" & prodgrp & "^" & suppname & "^" & lvrm & "^" & secc & "^" & npart, "", Pcn, CustBranch & "^" & CustEmail & "^" & CustNo & "^" & CustConn, Trim(EmailTxt), CStr(104), 0)
                MsgBox("Your query will be dealt with as soon as possible, Thank you for your query.        ", MsgBoxStyle.Information, "Update")
                Exit Sub
            End If
            ' Normal queries need a type, a supplier and non-blank text, checked in that order.
            If cmbQuery.Text.Trim = String.Empty Then
                MsgBox("Please select a data query type    ", MsgBoxStyle.Information, "Data Query")
                cmbQuery.Focus()
                Exit Sub
            End If
            If cmbSupplier.Text.Trim = String.Empty Then
                MsgBox("Please select the Supplier you want to send this data query to    ", MsgBoxStyle.Information, "Data Query")
                cmbSupplier.Focus()
                Exit Sub
            End If
            If txtDataLog.Text.Trim = String.Empty Then
                MsgBox("Please enter information in the query text box    ", MsgBoxStyle.Information, "Data Query")
                txtDataLog.Focus()
                Exit Sub
            End If

            ' When PromptOPC is 1 a blank operator code stops the send; for the customer codes
            ' listed next the prompted code is then replaced by PCname.
            If PromptOPC = 1 Then
                Oper = InputBox("Please enter your Operator Code   ", "Operator Code")
                If Oper.Trim = String.Empty Then
                    MsgBox("You must enter a valid Operator Code to Continue", MsgBoxStyle.Information, "Operator Code")
                    Exit Sub
                End If
            End If


            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                Oper = PCname
            Else
                If PromptOPC <> 1 Then Oper = GLOBALS.Oper
            End If
            fmake = frmMain.ddCarList.Text
            fmodel = frmMain.lstSelMod.Text
            fsmod = frmMain.lstSelSmod.Text
            Engine1 = frmMain.lstSelEng.Text
            Year1 = frmMain.lstSelYear.Text
            ' A blank year or engine is sent as "0".
            If frmMain.lstSelYear.Text = String.Empty Then Year1 = "0"
            If frmMain.lstSelEng.Text = String.Empty Then Engine1 = "0"
            If cmbLSR.Text = "Not On File" Then
                If txtDataLog.Text.Trim = String.Empty Then
                    MsgBox("Please enter valid Query text to continue.      ", MsgBoxStyle.Information, "Query text")
                    txtDataLog.Focus()
                    Exit Sub
                End If
            End If

            ' The contact line is saved and Send disabled before the remote call, so a failed post
            ' still keeps the details and cannot be resent by repeated clicks.
            Dim savefile As New StreamWriter(Application.StartupPath & "\" & "cdv8" & Pcn)
            savefile.WriteLine(txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & txtBranch.Text)
            savefile.Close()
            savefile.Dispose()
            cmdSend.Enabled = False

            ' When RunLocal is True nothing is posted and only the contact line below is written.
            If RunLocal = False Then
                EmailTxt = txtDataLog.Text
                EmailTxt = EmailTxt.Replace(vbTab, " ")
                EmailTxt = Regex.Replace(EmailTxt, " {2,}", " ")
                ' Every value placed in the envelope passes through XmlText, so characters such as
                ' "&" or "<" in user text cannot break the XML.
                xstring = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf
                xstring = xstring & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf
                xstring = xstring & "  <soap:Body>" & vbCrLf
                xstring = xstring & "    <CreateQuery xmlns=" & Chr(34) & "https://www.partsquery.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf
                xstring = xstring & "      <UserName>" & XmlText(UserName) & "</UserName>" & vbCrLf
                xstring = xstring & "      <Password>" & XmlText(Enc.Encr(Password, False)) & "</Password>" & vbCrLf
                xstring = xstring & "      <prfs>" & vbCrLf
                xstring = xstring & "        <Man>" & XmlText(fmake) & "</Man>" & vbCrLf
                xstring = xstring & "        <Model>" & XmlText(fmodel) & "</Model>" & vbCrLf
                xstring = xstring & "        <Smod>" & XmlText(fsmod) & "</Smod>" & vbCrLf
                xstring = xstring & "        <Yr>" & XmlText(Year1) & "</Yr>" & vbCrLf
                xstring = xstring & "        <Es>" & XmlText(Engine1) & "</Es>" & vbCrLf
                ' The query text and operator code travel together, joined by a caret.
                xstring = xstring & "        <Com>" & XmlText(EmailTxt & "^" & Oper) & "</Com>" & vbCrLf
                ' V is 2 for Lost Sale and 0 for every other type.
                If UCase(cmbQuery.Text) = "LOST SALE" Then
                    xstring = xstring & "        <V>" & "2" & "</V>" & vbCrLf
                Else
                    xstring = xstring & "        <V>" & "0" & "</V>" & vbCrLf
                End If
                xstring = xstring & "        <Sec>" & XmlText(lblSecCode.Text) & "</Sec>" & vbCrLf
                ' Rows(1) is the single data row added by GetPartDetails; row 0 is the header.
                xstring = xstring & "        <Part>" & XmlText(grdPref.Rows(1)("Part")) & "</Part>" & vbCrLf
                xstring = xstring & "        <Mc>" & XmlText(SYBEMEXCode) & "</Mc>" & vbCrLf

                ' Lost Sale joins product group and supplier with "^" and leaves the supplier out
                ' for FPST2 and FPST3; other types use "¬". With PrdGp "Oil & Filters" and
                ' supplier "X", a normal query sends "Oil _ Filters¬X".
                If UCase(cmbQuery.Text) = "LOST SALE" Then
                    If (SYBEMEXCode = "FPST2") Or (SYBEMEXCode = "FPST3") Then
                        xstring = xstring & "        <Nv>" & XmlText(Replace(PrdGp, "&", "_") & "^") & "</Nv>" & vbCrLf
                    Else
                        xstring = xstring & "        <Nv>" & XmlText(Replace(PrdGp, "&", "_") & "^" & Replace(cmbSupplier.Text, "&", "_")) & "</Nv>" & vbCrLf
                    End If
                Else
                    xstring = xstring & "        <Nv>" & XmlText(Replace(PrdGp, "&", "_") & "¬" & Replace(cmbSupplier.Text, "&", "_")) & "</Nv>" & vbCrLf
                End If
                ' Cd carries nine caret-separated fields; only the last differs, ClientName for
                ' the APLL codes and PCname for the rest.
                If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Then
                    xstring = xstring & "        <Cd>" & XmlText(grdPref.Rows(1)("Model Details") & "^" & lblVrm.Text & "^" & txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & cmbQuery.Text & "^" & ECPNum & "^" & txtBranch.Text & "^" & ClientName) & "</Cd>" & vbCrLf

                Else
                    xstring = xstring & "        <Cd>" & XmlText(grdPref.Rows(1)("Model Details") & "^" & lblVrm.Text & "^" & txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & cmbQuery.Text & "^" & ECPNum & "^" & txtBranch.Text & "^" & PCname) & "</Cd>" & vbCrLf
                End If

                xstring = xstring & "      </prfs>" & vbCrLf
                xstring = xstring & "    </CreateQuery>" & vbCrLf
                xstring = xstring & "  </soap:Body>" & vbCrLf
                xstring = xstring & "</soap:Envelope>"
                ' V holds four header name and value pairs passed to PostWS with the envelope.
                V(0, 0) = "Host"
                V(0, 1) = "www.partsquery.example"
                V(1, 0) = "Content-Type"
                V(1, 1) = "text/xml; charset=utf-8"
                V(2, 0) = "Content-Length"
                V(2, 1) = Len(xstring)
                V(3, 0) = "SOAPAction"
                V(3, 1) = "https://www.partsquery.example/services/ACWeb/CreateQuery"
                ' PostWS returns True on success; on failure the message quotes whatever it left
                ' in XmlProc.
                If PostWS(xstring, V, "https://www.partsquery.example/ACWeb/acweb.asmx", "POST", SQL, XmlProc, Nothing) = True Then
                    If UCase(cmbQuery.Text) = "LOST SALE" Then

                        MsgBox("Lost Sale Updated.                ", MsgBoxStyle.Information, "Update")
                    Else
                        MsgBox("Your data query will be dealt with as soon as possible, Thank you for your query.        ", MsgBoxStyle.Information, "Update")
                    End If

                Else
                    MsgBox("Please contact SYBEMEX Technical Support and quote : Create Query. " & XmlProc, MsgBoxStyle.OkOnly)
                End If
            End If

            ' The contact line is also written to the data path under "cd" plus PCname, whether or
            ' not the query was posted.
            Xmlbin = OpenWriter(Path & "cd" & PCname, False)
            Xmlbin.WriteLine(txtCConn.Text & "^" & txtCCno.Text & "^" & txtCemail.Text & "^" & txtBranch.Text)
            CloseWriter(Xmlbin, True)
        Catch ex As Exception
            E7000(_C_ & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Finally runs on every exit, including the early Exit Sub returns where Xmlbin is
            ' still Nothing.
            CloseWriter(Xmlbin, False)

        End Try

    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string, and Escape replaces &amp;,
    ''' &lt;, &gt;, quotes and apostrophes with entities, so "A&amp;B" becomes "A&amp;amp;B".
    ''' </summary>
    Private Function XmlText(ByVal value As Object) As String
        Return System.Security.SecurityElement.Escape(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' F2 and F5 go through PerformClick, which does nothing while the button is disabled, so F2
    ''' cannot send before Next has enabled Send.
    ''' </summary>
    Private Sub frmDataQry_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                cmdSend.PerformClick()
            Case Keys.F5
                btnNext.PerformClick()
            Case Keys.Escape
                Me.Dispose()
        End Select

    End Sub
End Class
End Namespace
