Option Compare Text

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Backup server"
    Private Sub SwitchToBackup()
        ' The SOAP services go to the backup server as the page calls do; Timer4 brings the primary
        ' back.
        If OrigMainUrl = "" Then OrigMainUrl = MainUrl
        If BackupURL <> "" Then
            ACwebPrimaryAllServices.Url = ServerUrl(BackupURL.TrimEnd("/"c))
            PicUrl = Replace(BackupURL, "acweb.asmx/", "images/")
        End If
        LastPriCheck = Format(Now, "HH:mm:ss", False)
        RunBackupVRMURL = True
    End Sub
#End Region

#Region "POS link"
    ''' <summary>
    ''' Takes the registration that the POS keeps in the link and looks it up as if typed.
    ''' </summary>
    Private Sub VRMApart()
        If UseArnC Or UseQuickCo Then Exit Sub
        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then Exit Sub
        Try
            Try
                Dim chk As String = ACLink.LastVRM
            Catch ex As Exception
                If RestartACLink() = False Then Exit Sub
            End Try
            If Trim(ACLink.LastVRM) <> String.Empty Then
                cmbVrm.Text = ACLink.LastVRM
                cmbVRM_Leave(cmbVrm, EventArgs.Empty)
            End If
        Catch ex As Exception
            E7000("frmMain/" & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the current registration and vehicle back to the POS link.
    ''' </summary>
    Private Sub VRMAPSet()
        If UseArnC Or UseQuickCo Then Exit Sub
        Try
            If ApartLink And Trim(field(cmbVrm.Text, "-", 1)) <> String.Empty Then
                ACLink.LastVRM = Trim(field(cmbVrm.Text, "-", 1))
            End If
            Dim APLink As String = String.Empty
            If ACDATASET.Tables("VRMc").Rows.Count > 0 Then
                Dim v As DataRow = ACDATASET.Tables("VRMc").Rows(0)
                APLink = Trim(field(cmbVrm.Text, "-", 1)) & "~" & v("SYBEMEXMake") & "~" & v("SYBEMEXModel") & "~" & v("Fuel") & "~" & v("SybemexEngSize") & "~" & _
                    v("Transmission") & "~" & v("VIN") & "~" & v("EngineNo") & "~" & v("DateRegistered") & "~" & v("BodyPlan") & "~" & v("Imported") & "~~~~" & _
                    v("Colour") & "~~~" & v("Scrapped") & "~" & v("Exported") & "~" & v("Weight") & "~" & v("Wheelplan") & "~" & Strings.Right(v("YearOfManufacture"), 4) & "~" & _
                    v("Make") & "~" & v("Model") & "~" & v("EngineSize") & "~" & v("MaMSModel")
            ElseIf Trim(ddCarList.Text) <> String.Empty Then
                APLink = "~" & ddCarList.Text & "~" & lstSelMod.Text & "~" & lstSelSmod.Text & "~" & lstSelEng.Text & "~~~~~~~~~~~~~~~~~" & lstSelYear.Text
            End If
            If PVQji <> 0 AndAlso APLink <> String.Empty Then ACLink.APPassVeh(APLink)
            ACLink.LastVRM = String.Empty
            ACLink.vDets = String.Empty
        Catch ex As Exception
            E7000("frmMain/" & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

#Region "Shortcuts"
    ''' <summary>
    ''' Fills the shortcut bar with the account's shortcuts, or the server's default ones, each
    ''' looking up its product codes; when the server lists none, the standard product shortcuts.
    ''' </summary>
    Private Sub SetupPreview()
        Try
            tlpShortcuts.Controls.Clear()
            Dim Shortcuts As New List(Of String)
            If CustomerShortcutsList IsNot Nothing AndAlso CustomerShortcutsList.Count > 0 Then
                For Each s In CustomerShortcutsList
                    Shortcuts.Add(s.ShortcutName & "~" & s.ProductCodes & "~" & s.ShortcutIcon & "~" & s.IsCustom)
                Next
            ElseIf DefaultShortcutsList IsNot Nothing Then
                For Each s In DefaultShortcutsList.Where(Function(n) n.IsDefault = True)
                    Shortcuts.Add(s.ShortcutName & "~" & s.ProductCodes & "~" & s.ShortcutIcon & "~" & False)
                Next
            End If
            For Each s As String In Shortcuts
                AddShortcut(s, field(s, "~", 1), AddressOf PerformShortCutLookup)
            Next
            If Shortcuts.Count = 0 Then
                AddShortcut("Discs", "Discs", AddressOf btnDiscs_Click)
                AddShortcut("Pads", "Pads", AddressOf btnPads_Click)
                AddShortcut("Filters", "Filters", AddressOf btnFilters_Click)
                AddShortcut("Oils", "Oils", AddressOf btnOils_Click)
                AddShortcut("Exhaust", "Exhaust", AddressOf btnExhausts_Click)
                AddShortcut("Plugs", "Plugs", AddressOf btnPlugs_Click)
                AddShortcut("Wipers", "Wipers", AddressOf btnWipers_Click)
                AddShortcut("Batteries", "Batteries", AddressOf btnBatteries_Click)
                AddShortcut("Springs", "Springs", AddressOf btnSprings_Click)
                AddShortcut("Suspension", "Suspension", AddressOf btnSuspension_Click)
                AddShortcut("Alternators", "Alternators", AddressOf btnAltsStart_Click)
                AddShortcut("Belts", "Belts", AddressOf btnBeltChain_Click)
                AddShortcut("Bulbs", "Bulbs", AddressOf btnBulbs_Click)
                AddShortcut("Clutches", "Clutches", AddressOf btnClutches_Click)
                AddShortcut("Ignition", "Ignition", AddressOf btnIgnition_Click)
                AddShortcut("Mountings", "Mountings", AddressOf btnMountings_Click)
                AddShortcut("Thermostats", "Thermostats", AddressOf btnTStatCaps_Click)
                AddShortcut("Wheel Bearings", "Wheel Bearings", AddressOf btnWheelBrgs_Click)
                AddShortcut("Water Pumps", "Water Pumps", AddressOf btnWtrPumps_Click)
                AddShortcut("CV Joints", "CV Joints", AddressOf btnCVJoints_Click)
            End If
            ' The buttons share the row in equal columns.
            tlpShortcuts.ColumnStyles.Clear()
            tlpShortcuts.ColumnCount = tlpShortcuts.Controls.Count
            For i As Integer = 1 To tlpShortcuts.ColumnCount
                tlpShortcuts.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / tlpShortcuts.ColumnCount))
            Next
        Catch ex As Exception
            WriteAClog("SetupPreview - " & ex.Message)
        End Try
    End Sub

    Private Sub AddShortcut(ByVal Name As String, ByVal Caption As String, ByVal Handler As EventHandler)
        Dim btn As New Button With {.Name = Name, .Text = Caption, .Dock = DockStyle.Fill, .FlatStyle = FlatStyle.Flat, .BackColor = Color.White, .Margin = New Padding(1)}
        AddHandler btn.Click, Handler
        tlpShortcuts.Controls.Add(btn)
    End Sub

    Private Sub PerformShortCutLookup(ByVal sender As Object, ByVal e As EventArgs)
        ' A shortcut button is named "name~product codes~icon~custom".
        Dim Parts() As String = CType(sender, Control).Name.Split("~"c)
        ShortCutLookup = True
        PerformShortCutLookup(Parts(1), Parts(0), True)
    End Sub
#End Region

#Region "Invoice history"
    Private Sub GetIlinesTable()
        ' The POS invoice lines of the account: registration^supplier part^invoice.
        LoadCustTable("ILines", "Reg|Autopart Part|Invoice", 277)
    End Sub

    Private Sub GetIHeadsTable()
        ' The POS invoice heads: invoice^credit note, blank for a sale.
        LoadCustTable("IHeads", "Invoice|Credit", 278)
    End Sub

    Private Sub LoadCustTable(ByVal Name As String, ByVal Columns As String, ByVal V As Integer)
        Try
            If ACDATASET.Tables(Name) Is Nothing Then AddTable(Name, Columns)
            ACDATASET.Tables(Name).Rows.Clear()
            Dim ds As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, V)
            If ds.Tables.Count = 0 Then Exit Sub
            For Each r As DataRow In ds.Tables(0).Rows
                ACDATASET.Tables(Name).Rows.Add(CStr(r(0)).Split("^"c).Take(ACDATASET.Tables(Name).Columns.Count).ToArray)
            Next
        Catch ex As Exception
            WriteAClog("LoadCustTable " & Name & " - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The supplier parts of the history lines of a registration, each with the credit note its
    ''' invoice carries (blank for a sale).
    ''' </summary>
    Private Function BindAPDataTable(ByVal History As DataTable, ByVal Reg As String, ByVal EngNo As String) As DataTable
        Dim Result As New DataTable
        Result.Columns.Add("Autopart Part")
        Result.Columns.Add("Credit")
        If History Is Nothing OrElse ACDATASET.Tables("ILines") Is Nothing Then Return Result
        For Each h As DataRow In History.Rows
            Dim Credit As String = String.Empty
            For Each l As DataRow In ACDATASET.Tables("ILines").Select("Reg = '" & Replace(Reg, "'", "''") & "' and [Autopart Part] = '" & Replace(h("Autopart Part"), "'", "''") & "'")
                Dim Head As DataRow = ACDATASET.Tables("IHeads").Select("Invoice = '" & Replace(l("Invoice"), "'", "''") & "'").FirstOrDefault
                If Head IsNot Nothing AndAlso Head("Credit") <> "" Then Credit = Head("Credit")
            Next
            Result.Rows.Add(h("Autopart Part"), Credit)
        Next
        Return Result
    End Function

    Private Sub GetCodesTable()
        ' The product codes whose lines carry a plug quantity.
        Try
            PlugProdCodes = ACwebPrimaryAllServices.LoadParam(UserName, Enc.Encr(Password, False), "PlugProdCodes").Split(","c).ToList
        Catch ex As Exception
            WriteAClog("GetCodesTable - " & ex.Message)
        End Try
    End Sub
#End Region

#Region "FPS"
    ''' <summary>
    ''' The FPS part system's lines for the chosen catalogue part, through an ADP enquiry ("part
    ''' (supplier)"), into the supplier-part grid in the FPS columns; the reply's account shows in
    ''' lblCustAccount.
    ''' </summary>
    Private Sub GetFpsPart()
        If flxCatParts.Rows.Count <= 1 Then Exit Sub
        Dim cat As C1.Win.C1FlexGrid.Row = flxCatParts.Rows(flxCatParts.Row)
        Dim ap As DataTable = ACDATASET.Tables("AutoPartParts")
        Dim Msg As String = "Nothing returned"
        ap.Rows.Clear()
        lblCustAccount.Text = String.Empty
        Try
            rc = ADP("<ENQUIRY><SYSID>" & FPSunameV8 & "</SYSID><PWD>" & FPSpwdV8 & "</PWD><PCID>" & PCname & "</PCID><PART>" & cat("Part Number") & " (" & cat("Supplier") & ")</PART></ENQUIRY>", 1)
            If rc = 107 Then Msg = "Product not found"
            If rc = 0 Then
                Dim Resp As New Xml.XmlDocument
                Resp.LoadXml(ADPResp)
                If Resp.GetElementsByTagName("ENQRESP").Count > 0 Then
                    Msg = "No Parts Found"
                    lblCustAccount.Text = Resp.GetElementsByTagName("ACC")(0).InnerText & " - " & Resp.GetElementsByTagName("CUST")(0).InnerText
                    For Each p As Xml.XmlNode In Resp.GetElementsByTagName("PART")
                        Dim r As DataRow = ap.NewRow
                        r("Part Number") = Trim(field(field(p.InnerText, "|", 1), "(", 1))
                        r("Description") = cat("Supplier")
                        r("Qty") = "1"
                        r("Free") = field(p.InnerText, "|", 18)
                        r("Cust1") = field(p.InnerText, "|", 12)
                        r("Cust2") = field(p.InnerText, "|", 20)
                        r("Order Qty") = field(p.InnerText, "|", 11)
                        r("Min") = field(p.InnerText, "|", 14)
                        r("Max") = field(p.InnerText, "|", 16)
                        r("Product Information") = field(p.InnerText, "|", 15)
                        r("SaleStatus") = field(p.InnerText, "|", 13)
                        ap.Rows.Add(r)
                    Next
                End If
            End If
        Catch ex As Exception
            WriteAClog("GetFpsPart - " & ex.Message)
        End Try
        If ap.Rows.Count = 0 Then
            Dim r As DataRow = ap.NewRow
            r("Part Number") = Msg
            ap.Rows.Add(r)
        End If
        flxAutoPartDets.DataSource = ap
        AlterAPGridCols()
        If flxAutoPartDets.Rows.Count > 1 Then flxAutoPartDets.Row = 1
    End Sub

    Private Sub GetFPSPrices()
        GetFpsPart()
    End Sub

    Private Sub GetFPSAPPrices()
        GetFpsPart()
    End Sub

    ''' <summary>
    ''' Include for FPS accounts: the chosen FPS line joins the list that frmEstimate posts, with
    ''' the vehicle and the FPS account, and is marked SOLD.
    ''' </summary>
    Private Sub FPSIncude()
        If flxAutoPartDets.Rows.Count <= flxAutoPartDets.Rows.Fixed Then Exit Sub
        Dim g As C1.Win.C1FlexGrid.Row = flxAutoPartDets.Rows(flxAutoPartDets.Row)
        If g("Qty") & "" = "SOLD" OrElse lblCustAccount.Text = String.Empty Then Exit Sub
        FPSIncluded.Rows.Add(g("Part Number"), g("Description"), g("Qty"), g("Free"), g("Cust1"), g("Cust2"), g("Order Qty"), g("Min"), g("Max"), g("Product Information"), g("SaleStatus"),
                             CurVRM & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim(field(lblCustAccount.Text, "-", 1)))
        g("Qty") = "SOLD"
    End Sub
#End Region

End Class
End Namespace
