' Builds the VIN information button hosted over the VRM grid, fetches VRM history flags, loads the
' manufacturer index and vehicle XML into ManufList and VehMdAr, and drives the product group,
' sub-group and product tree selections of the main form. SetVinButton fills the shared list al,
' and grdVRMnew_Paint walks that list on every repaint. PopMFGNew reads a cached version and
' manufacturer string from vni.dl, refreshes the cache from the web service when the version
' differs and the network is up, then loads one of several XML files into VObjXml and walks its
' "b" elements. When that load ends in an XmlException, PopMFGNew downloads again and calls
' RebuildPopMFGNew, which repeats the same steps without that handler. Option Compare Text makes
' =, <>, InStr and Replace in this file compare case-insensitively.
Option Compare Text

Imports System.IO
Imports System.Threading.Thread
Imports System.Data.Sql
Imports System.Text
Imports System.Drawing
Imports System.Xml
Imports System.Windows.Forms

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Rebuilds the VIN panel from scratch: it empties al, disposes the old panels and adds a new
    ''' panel only when the decoded VIN has a non-empty first "^" field. The bare Catch swallows
    ''' every error, so a failure simply leaves the grid without a button.
    ''' </summary>
    Private Sub SetVinButton()
        Try
            WriteAClog("SetVinButton - Start")

            frmVin.VRMPassThrough = ACDATASET

            Dim vinstr As String = frmVin.DecodeVIN()
            Dim ControlObject As New Panel

            al.Clear()
            ' Runs backwards because disposing a child control removes it from grdVRMnew.Controls
            ' and shifts the later indexes, so a forward loop would skip entries.
            For i As Integer = grdVRMnew.Controls.Count - 1 To 0 Step -1
                If TypeOf grdVRMnew.Controls(i) Is Panel Then grdVRMnew.Controls(i).Dispose()
            Next
            ' Removes any remaining non-Panel children too, but without disposing them.
            grdVRMnew.Controls.Clear()

            If Field(vinstr, "^", 1) <> "" Then
                ControlObject.BackColor = Color.SteelBlue
                ' The panel ends up with the VRMHighlight back colour, because it is assigned
                ' last.
                ControlObject.BackColor = ACColours.VRMHighlight.BackColor

                Dim lbl As New Label
                lbl.Text = "VIN"
                lbl.ForeColor = ACColours.VRMHighlight.ForeColor
                lbl.Width = 30
                ControlObject.Controls.Add(lbl)

                Dim vinbut As New Button
                vinbut.Text = ""
                vinbut.FlatStyle = FlatStyle.Flat
                vinbut.FlatAppearance.BorderSize = 0
                vinbut.BackColor = ACColours.VRMHighlight.BackColor
                vinbut.ForeColor = ACColours.VRMHighlight.ForeColor
                vinbut.Image = My.Resources.info
                vinbut.Top = lbl.Top
                vinbut.Width = 16
                vinbut.Height = 16
                ' The button sits 5 pixels right of the label; a new label has Left 0 and Width 30
                ' here, so the button's Left is 35.
                vinbut.Left = (lbl.Left + lbl.Width + 5)
                AddHandler vinbut.Click, AddressOf Vin_Click

                ControlObject.Controls.Add(vinbut)

                vinbut.BringToFront()
                ' Adding the panel to al is what lets grdVRMnew_Paint keep it positioned; a
                ' control that is only added to the panel and not to al is never updated.
                al.Add(New HostedControl(grdVRMnew, ControlObject, 10, 1))

                grdVRMnew.Refresh()
            End If
            WriteAClog("SetVinButton - End")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Every repaint of grdVRMnew calls UpdatePosition on each entry that SetVinButton put in al.
    ''' </summary>
    Private Sub grdVRMnew_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grdVRMnew.Paint
        For Each h As HostedControl In al
            h.UpdatePosition()
        Next h
    End Sub

    Private Sub Vin_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The dataset is handed over again at click time, so frmVin uses ACDATASET as it is when
        ' the button is pressed.
        frmVin.VRMPassThrough = ACDATASET

        ' Places frmVin to the right of the grid and 70 pixels below its top, in screen
        ' coordinates; a grid at screen (100, 200) with width 400 gives Left 500 and Top 270.
        Dim pos As Point = grdVRMnew.PointToScreen(New Point(0, 0))

        frmVin.Show()
        frmVin.Left = pos.X + grdVRMnew.Width
        frmVin.Top = pos.Y + 70
    End Sub

    Private Sub GetVRMHistory()
        Try
            'Added flashing help symbol
            WriteAClog("GetVRMHistory - Start")
            ' Resets the icon and series label first, so values from an earlier VRM don't remain
            ' if the lookup fails or returns nothing.
            pnlIcon1.Visible = False
            lblMrkSeries.Text = ""

            Dim ds As DataSet
            ' Query "274" gets code^VRM^key, where the VRM is the part of cmbVrm.Text before the
            ' first "-", trimmed and upper-cased.
            ds = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode & "^" & UCase(Trim(Field(cmbVrm.Text, "-", 1))) & "^" & SYBEMEXKey, "274")

            If ds.Tables.Count > 0 Then
                ' Only exactly one row in the first table shows the flashing icon; zero rows or
                ' several rows leave it hidden.
                If ds.Tables(0).Rows.Count = 1 Then
                    pnlIcon1.Visible = True
                    FlashyButton1.FlasStart()
                End If

                If Not ds.Tables(1) Is Nothing Then
                    If ds.Tables(1).Rows.Count > 0 Then
                        ' Strips the selected model text from the first series value,
                        ' case-insensitively; a value "Focus ST" with lstSelMod "focus" leaves
                        ' "ST".
                        lblMrkSeries.Text = Trim(Replace(ds.Tables(1).Rows(0).Item(0), lstSelMod.Text, ""))
                    End If
                End If

                ' pnlIcon2 is only ever made visible here and never hidden, unlike pnlIcon1.
                If MOTHistory <> 0 Then
                    If VRMAcc = VRMAccountType.Dual OrElse VRMAcc = VRMAccountType.HP Then
                        pnlIcon2.Visible = True
                    End If
                End If
            End If

            WriteAClog("GetVRMHistory - End")
        Catch ex As Exception
            WriteAClog("GetVRMHistory - " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Hovering opens the product group drop-down and clears its value only while HoverProdGrp is
    ''' 1.
    ''' </summary>
    Private Sub C1DropDownControl1_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles ddlProdGrp.MouseHover
        If HoverProdGrp = 1 Then
            ddlProdGrp.OpenDropDown()
            ddlProdGrp.Value = ""
        End If
    End Sub

    Private Sub PopMFGNew()
        Dim methodName As Object
        Dim sr As StreamReader = Nothing
        Dim sw As StreamWriter = Nothing
        Try
            Dim sToday As String = String.Empty
            Dim Manufacturers As String = String.Empty
            Dim vehverfn As String = String.Empty

            WriteAClog("PopMFGNew - 1")
            Manufacturers = String.Empty
            ' vni.dl holds the vehicle index version on its first line and the encrypted
            ' manufacturer string on its second.
            If File.Exists(Path & "vni.dl") Then
                sr = OpenReader(Path & "vni.dl")
                vehverfn = sr.ReadLine
                Manufacturers = sr.ReadLine
                CloseReader(sr, True)

                Manufacturers = Enc.Decr(Manufacturers, True)
            End If
            WriteAClog("PopMFGNew - 2")
            If Not NetDown Then

                ' The web service is called only when the cached version differs from VehVer;
                ' query "8" supplies the "vnv" and "vni" columns of its first row.
                If vehverfn <> VehVer Then
                    Dim vehicleDS As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, "8")
                    ' With zero rows returned, the old version and manufacturer values are still
                    ' written back to vni.dl unchanged.
                    If vehicleDS.Tables(0).Rows.Count > 0 Then
                        vehverfn = CStr(vehicleDS.Tables(0).Rows(0).Item("vnv"))
                        Manufacturers = CStr(vehicleDS.Tables(0).Rows(0).Item("vni"))
                    End If


                    WriteAClog("PopMFGNew - 2.2")
                    ' Encrypted for storage, then decrypted again so Manufacturers stays plain
                    ' text for the matching loop below.
                    Manufacturers = Enc.Encr(Manufacturers, True)
                    WriteAClog("PopMFGNew - 2.3")
                    sw = OpenWriter(Path & "vni.dl", False)
                    sw.WriteLine(vehverfn)
                    sw.WriteLine(Manufacturers)
                    CloseWriter(sw, True)
                    Manufacturers = Enc.Decr(Manufacturers, True)
                End If
            End If
            WriteAClog("PopMFGNew - 3")
            sToday = String.Empty
            Dim rt As Integer = -1
            Dim ActionTaken As Boolean = False

            ' ManufList is emptied before the rebuild, but VehMdAr is not cleared here; it is only
            ' resized as rows are added.
            ManufList.Clear()


            ' Downloads the base vehicle XML first when it is missing, so the Load below has a
            ' file to read.
            If Not File.Exists(Path & "actmpvn.xml") Then
                DownlMMI(True)
            End If
            WriteAClog("PopMFGNew - 4")
            If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" And RunPrileriaOwnData And Not File.Exists(Path & "actmpvnua.xml") Then
                DownlMMI(True)
            End If


            Try
                WriteAClog("PopMFGNew - 5")
                ' USECVDATA takes precedence; the code prefix and RunPrileriaOwnData decide only
                ' when it is off.
                VObjXml = New XmlDocument
                If USECVDATA = True Then
                    VObjXml.Load(Path & "actmpvncv.xml")
                Else
                    If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then
                        If RunPrileriaOwnData = True Then
                            VObjXml.Load(Path & "actmpvnUA.xml")
                        Else
                            VObjXml.Load(Path & "actmpvn.xml")
                        End If
                    Else
                        VObjXml.Load(Path & "actmpvn.xml")
                    End If
                End If

                WriteAClog("PopMFGNew - 6")
            Catch Ex As Exception
                ' Fallback path: the error text goes into VRMErr, Enc.DecrXml runs when the source
                ' file exists, and the file "ACm" is loaded instead; if that load also fails, the
                ' exception reaches the outer handlers.
                WriteAClog("PopMFGNew - 7")
                VRMErr = "Parse error = " & Ex.Message
                VObjXml = Nothing
                If USECVDATA = True Then
                    If IO.File.Exists(Path & "ACtmpvncv.xml") Then
                        Enc.DecrXml()
                    End If
                Else
                    If IO.File.Exists(Path & "ACtmpvn.xml") Then
                        Enc.DecrXml()
                    End If
                End If
                VObjXml = New XmlDocument
                VObjXml.Load(Path & "ACm")
            End Try
            WriteAClog("PopMFGNew - 8")
            ' Only a document containing an ACData element is walked; the first attribute of each
            ' "b" element is taken as the manufacturer name.
            If VObjXml.GetElementsByTagName("ACData").Count > 0 Then
                Mf = VObjXml.GetElementsByTagName("b")
                Dim i As Integer

                ' Collapses consecutive equal names. With names Ford, Ford, Kia: Ford sets sToday
                ' and fills row 0, the second Ford matches and adds nothing, and Kia fills row 1.
                ' A name that appears again later, not next to itself, gets another row.
                For i = 0 To Mf.Count - 1

                    ActionTaken = True 'if data found return true

                    If Trim(sToday) = String.Empty Then
                        sToday = Mf(i).Attributes(0).InnerText
                        ' A name is left out of ManufList when it occurs anywhere inside the
                        ' Manufacturers string as a substring, ignoring case.
                        If InStr(UCase(Manufacturers), UCase(Mf(i).Attributes(0).InnerText)) = 0 Then
                            ManufList.Add(Mf(i).Attributes(0).InnerText)
                        End If
                        rt += 1
                        ' Grows the array to rows 0 to rt and columns 0 to 1, then stores the name
                        ' in column 0 of the new row.
                        VehMdAr.ReDim(0, rt, 0, 1)
                        VehMdAr(rt, 0) = Mf(i).Attributes(0).InnerText
                    End If
                    If Mf(i).Attributes(0).InnerText <> Trim(sToday) Then
                        sToday = Mf(i).Attributes(0).InnerText
                        If InStr(UCase(Manufacturers), UCase(Mf(i).Attributes(0).InnerText)) = 0 Then
                            ManufList.Add(Mf(i).Attributes(0).InnerText)
                        End If
                        rt += 1
                        VehMdAr.ReDim(0, rt, 0, 1)
                        VehMdAr(rt, 0) = Mf(i).Attributes(0).InnerText
                    End If
                Next i
            End If
            WriteAClog("PopMFGNew - 9")
            If Not NetDown Then
                ' When online and no "b" element was read, the index is downloaded again, the user
                ' is told to restart, and End stops the whole application at once.
                If Not ActionTaken = True Then
                    Try
                        File.Delete(Path & "dlmmi")
                    Catch ex As Exception
                    End Try
                    DownlMMI(True)
                    If SYBEMEXCode = "EPS" Then
                        MsgBox("Vehicle Index now downloaded.  Please re-start EPS.   ", MsgBoxStyle.Information, "Vehicle Index")
                    Else
                        MsgBox("Vehicle Index now downloaded.  Please re-start Autocat Plus.   ", MsgBoxStyle.Information, "Vehicle Index")
                    End If
                    End
                End If
            End If

        Catch ex As XmlException
            ' An XmlException that gets this far comes, for example, from the "ACm" fallback load.
            ' The current file is renamed with a 12-hour hhmmss suffix, so at 2:05:09 PM it
            ' becomes "ACtmpvn.xml020509", before a new download and a rebuild.
            If File.Exists(Path & "ACtmpvn.xml") Then
                Rename(Path & "ACtmpvn.xml", Path & "ACtmpvn.xml" & Format(Date.Now, "hhmmss", False))
            End If
            DownlMMI(True)
            ' RebuildPopMFGNew has no XmlException handler of its own, so a second parse failure
            ' goes to its general handler and does not start another download and rebuild.
            RebuildPopMFGNew()

        Catch ex As Exception
            ' methodName is joined with the current method name to label the error passed to
            ' E7000.
            E7000(methodName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Both streams are passed to the close helpers here as well, so a reader or writer
            ' left open when an exception interrupted the steps above is handled too.
            CloseReader(sr, False)
            CloseWriter(sw, False)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats PopMFGNew step for step, apart from its log labels and the missing XmlException
    ''' handler, so any change to the loading or grouping logic has to be made in both methods.
    ''' </summary>
    Private Sub RebuildPopMFGNew()
        Dim methodName As Object
        Dim sr As StreamReader = Nothing
        Dim sw As StreamWriter = Nothing
        Try
            Dim sToday As String = String.Empty
            Dim Manufacturers As String = String.Empty
            Dim vehverfn As String = String.Empty

            WriteAClog("RebuildPopMFGNew - 1")
            Manufacturers = String.Empty
            If File.Exists(Path & "vni.dl") Then
                sr = OpenReader(Path & "vni.dl")
                vehverfn = sr.ReadLine
                Manufacturers = sr.ReadLine
                CloseReader(sr, True)

                Manufacturers = Enc.Decr(Manufacturers, True)
            End If
            WriteAClog("RebuildPopMFGNew - 2")
            If Not NetDown Then

                ' Same version check as PopMFGNew: the service is called only when vni.dl's
                ' version differs from VehVer.
                If vehverfn <> VehVer Then
                    Dim vehicleDS As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, "8")
                    If vehicleDS.Tables(0).Rows.Count > 0 Then
                        vehverfn = CStr(vehicleDS.Tables(0).Rows(0).Item("vnv"))
                        Manufacturers = CStr(vehicleDS.Tables(0).Rows(0).Item("vni"))
                    End If


                    WriteAClog("RebuildPopMFGNew - 2.2")
                    Manufacturers = Enc.Encr(Manufacturers, True)
                    WriteAClog("RebuildPopMFGNew - 2.3")
                    sw = OpenWriter(Path & "vni.dl", False)
                    sw.WriteLine(vehverfn)
                    sw.WriteLine(Manufacturers)
                    CloseWriter(sw, True)
                    Manufacturers = Enc.Decr(Manufacturers, True)
                End If
            End If
            WriteAClog("RebuildPopMFGNew - 3")
            sToday = String.Empty
            Dim rt As Integer = -1
            Dim ActionTaken As Boolean = False

            ManufList.Clear()


            If Not File.Exists(Path & "actmpvn.xml") Then
                DownlMMI(True)
            End If
            WriteAClog("RebuildPopMFGNew - 4")
            If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" And RunPrileriaOwnData And Not File.Exists(Path & "actmpvnua.xml") Then
                DownlMMI(True)
            End If


            Try
                WriteAClog("RebuildPopMFGNew - 5")
                VObjXml = New XmlDocument
                If USECVDATA = True Then
                    VObjXml.Load(Path & "actmpvncv.xml")
                Else
                    If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then
                        If RunPrileriaOwnData = True Then
                            VObjXml.Load(Path & "actmpvnUA.xml")
                        Else
                            VObjXml.Load(Path & "actmpvn.xml")
                        End If
                    Else
                        VObjXml.Load(Path & "actmpvn.xml")
                    End If
                End If

                WriteAClog("RebuildPopMFGNew - 6")
            Catch Ex As Exception
                WriteAClog("RebuildPopMFGNew - 7")
                VRMErr = "Parse error = " & Ex.Message
                VObjXml = Nothing
                If USECVDATA = True Then
                    If IO.File.Exists(Path & "ACtmpvncv.xml") Then
                        Enc.DecrXml()
                    End If
                Else
                    If IO.File.Exists(Path & "ACtmpvn.xml") Then
                        Enc.DecrXml()
                    End If
                End If
                VObjXml = New XmlDocument
                VObjXml.Load(Path & "ACm")
            End Try
            WriteAClog("RebuildPopMFGNew - 8")
            If VObjXml.GetElementsByTagName("ACData").Count > 0 Then
                Mf = VObjXml.GetElementsByTagName("b")
                Dim i As Integer

                ' Same grouping as PopMFGNew: one VehMdAr row per run of equal consecutive names,
                ' and ManufList gets the names not found inside Manufacturers.
                For i = 0 To Mf.Count - 1

                    ActionTaken = True 'if data found return true

                    If Trim(sToday) = String.Empty Then
                        sToday = Mf(i).Attributes(0).InnerText
                        If InStr(UCase(Manufacturers), UCase(Mf(i).Attributes(0).InnerText)) = 0 Then
                            ManufList.Add(Mf(i).Attributes(0).InnerText)
                        End If
                        rt += 1
                        VehMdAr.ReDim(0, rt, 0, 1)
                        VehMdAr(rt, 0) = Mf(i).Attributes(0).InnerText
                    End If
                    If Mf(i).Attributes(0).InnerText <> Trim(sToday) Then
                        sToday = Mf(i).Attributes(0).InnerText
                        If InStr(UCase(Manufacturers), UCase(Mf(i).Attributes(0).InnerText)) = 0 Then
                            ManufList.Add(Mf(i).Attributes(0).InnerText)
                        End If
                        rt += 1
                        VehMdAr.ReDim(0, rt, 0, 1)
                        VehMdAr(rt, 0) = Mf(i).Attributes(0).InnerText
                    End If
                Next i
            End If
            WriteAClog("RebuildPopMFGNew - 9")
            If Not NetDown Then
                ' As in PopMFGNew, an empty result while online ends the application after the
                ' download and message.
                If Not ActionTaken = True Then
                    Try
                        File.Delete(Path & "dlmmi")
                    Catch ex As Exception
                    End Try
                    DownlMMI(True)
                    If SYBEMEXCode = "EPS" Then
                        MsgBox("Vehicle Index now downloaded.  Please re-start EPS.   ", MsgBoxStyle.Information, "Vehicle Index")
                    Else
                        MsgBox("Vehicle Index now downloaded.  Please re-start Autocat Plus.   ", MsgBoxStyle.Information, "Vehicle Index")
                    End If
                    End
                End If
            End If
        Catch ex As Exception
            E7000(methodName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            CloseReader(sr, False)
            CloseWriter(sw, False)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the vehicle array to a fresh one with a single two-column row and replaces ManufList
    ''' with a new empty list. It also clears the four selection texts and rebuilds the service
    ''' addresses through ServerUrl.
    ''' </summary>
    Private Sub ClearfrmMain()

        VehMdAr = xArrayCOM.newXArrayDB
        VehMdAr.Clear()
        VehMdAr.ReDim(0, 0, 0, 1)
        ManufList = New List(Of String)
        lstSelMod.Text = ""
        lstSelSmod.Text = ""
        lstSelEng.Text = ""
        lstSelYear.Text = ""
        VrmUrlini = ServerUrl("https://vrm.vehicledata.example/vrmlookup/vrmlookup.asmx/Find?")
        MainUrl = ServerUrl("https://www.partscatalogue.example/ACWeb/acweb.asmx/")
        PicUrl = ServerUrl("https://www.partscatalogue.example/ACWeb/images/")
        PDFUrl = ServerUrl("https://www.partscatalogue.example/ACWeb/PDF/")
        MiscUrl = ServerUrl("https://www.partscatalogue.example/acwebv8misc/acwebv8misc.asmx/")
        MainV8Url = ServerUrl("https://www.partscatalogue.example/acv8/")
    End Sub
    ''' <summary>
    ''' Rebinds lstSubGrp to the sub-products of the chosen product group, and keeps lstMulti
    ''' disabled while it does so.
    ''' </summary>
    Private Sub lstPrgGrp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPrgGrp.SelectedIndexChanged
        Dim methodName As Object
        Try
            Dim v As String = String.Empty
            lstMulti.Enabled = False
            ' An empty product group returns before DataSource is cleared, so lstSubGrp keeps its
            ' previous items; lstMulti is re-enabled on this path, on the normal path and in the
            ' error handler.
            If lstPrgGrp.Text.Trim = String.Empty Then
                lstPrgGrp.BackColor = Tab_Off
                lstMulti.Enabled = True
                Exit Sub
            End If

            Dim q As String = String.Empty
            lstSubGrp.DataSource = Nothing

            Dim strDataFilter As StringBuilder = New StringBuilder
            Dim DV As DataView
            Dim dt As DataTable

            If RunBackupURL Then
                With strDataFilter
                    .Append("Product = '")
                    ' Doubling single quotes keeps the RowFilter literal valid: "O'Brien" becomes
                    ' "Product = 'O''Brien'".
                    .Append(Replace(lstPrgGrp.Text, "'", "''"))
                    .Append("'")
                End With

                DV = New DataView(Globals.ProdCodesDt) With {.RowFilter = strDataFilter.ToString}
                ' The string given to ToTable is the new table's name, not a column list, so the
                ' table keeps every column of ProdCodesDt; DisplayMember then chooses which one is
                ' shown.
                dt = DV.ToTable("SubProduct")
                lstSubGrp.Sorted = True
                lstSubGrp.DisplayMember = "SubProduct"
                lstSubGrp.DataSource = dt

            Else
                With strDataFilter
                    .Append("Product = '")
                    .Append(Replace(lstPrgGrp.Text, "'", "''"))
                    .Append("'")
                End With

                DV = New DataView(Globals.ProdCodesDt) With {.RowFilter = strDataFilter.ToString}
                dt = DV.ToTable("SubProduct")
                lstSubGrp.Sorted = True
                lstSubGrp.DisplayMember = "SubProduct"
                lstSubGrp.DataSource = dt
            End If
            ' Tag records the text that lstSubGrp shows straight after binding.
            lstSubGrp.Tag = lstSubGrp.Text
            lstMulti.Enabled = True
            ' A single matching sub-group is selected automatically.
            If lstSubGrp.Items.Count = 1 Then
                lstSubGrp.SelectedIndex = 0
            End If

        Catch ex As Exception
            lstMulti.Enabled = True
            E7000(methodName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the rows of ACDATASET's ProductTreeSelection table as check marks on tvSubGrp. Node
    ''' keys have the form "code~SubGrpCode" and "code~ProdCode". Any error is swallowed and leaves
    ''' the tree partly checked.
    ''' </summary>
    Private Sub CheckProductTree()

        Dim row As DataRow
        Dim strDataFilter As StringBuilder
        Dim foundNodes() As TreeNode

        ' aSubGrp is not reset for each row, so a row with an empty ProdDesc reuses the
        ' descriptions from the last row that had them.
        Dim aSubGrp() As String = {""}
        Dim sProdGpCode As String = String.Empty
        Try

            If ACDATASET IsNot Nothing Then
                For Each row In ACDATASET.Tables("ProductTreeSelection").Rows
                    strDataFilter = New StringBuilder
                    strDataFilter.Append(row("SubGrpCode"))
                    strDataFilter.Append("~SubGrpCode")

                    '2.2.161 FIND METHOD DOES NOT LIKE WILDCARD SO USING LINQ
                    Dim foundNodeLVL3 As TreeNode = tvSubGrp.Nodes.Find(strDataFilter.ToString, False).FirstOrDefault()

                    If foundNodeLVL3 IsNot Nothing Then
                        If row("ProdCode") <> "" Then
                            Dim aProdCode() As String = row.Item("ProdCode").ToString.Split("^"c)
                            If row.Item("ProdDesc") <> "" Then aSubGrp = row.Item("ProdDesc").ToString.Split("^"c)
                            For Each sProdGpCode In aProdCode
                                'look for products that need checking
                                strDataFilter = New StringBuilder
                                strDataFilter.Append(sProdGpCode)
                                strDataFilter.Append("~ProdCode")
                                ' Searches every descendant of the sub-group node, at any depth,
                                ' for a key such as "ABCD~ProdCode".
                                foundNodes = foundNodeLVL3.Nodes.Find(strDataFilter.ToString, True)
                                If foundNodes.Length > 0 Then
                                    For Each foundNode In foundNodes
                                        ' AndAlso binds tighter than OrElse, so every code other
                                        ' than SSSS and FLXM is checked. SSSS and FLXM nodes are
                                        ' checked only when their lower-cased text is among the
                                        ' ProdDesc entries, a case-sensitive array match.
                                        If sProdGpCode.ToUpper <> "SSSS" AndAlso sProdGpCode.ToUpper <> "FLXM" OrElse aSubGrp.Contains(foundNode.Text.ToLower) Then
                                            foundNode.Checked = True
                                            ChildNodeChecked(foundNode, True)
                                        End If
                                    Next
                                End If

                            Next sProdGpCode
                        Else
                            ' A row without product codes checks the whole sub-group node and all
                            ' of its children.
                            foundNodeLVL3.Checked = True
                            CheckAllChildNodes(foundNodeLVL3, True)
                        End If
                    End If
                Next
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Adds the current sub-group to lstMulti only once. It keeps lstSubProd in step with entries
    ''' of the form "SubGroup^ProductGroup", such as "Filters^Engine".
    ''' </summary>
    Private Sub AddtoMultiList()
        Dim methodName As Object
        Try
            If lstSubGrp.Items.Count = 0 Then Exit Sub
            If Trim(lstSubGrp.Text) = String.Empty Then Exit Sub
            ' The duplicate test looks only at the sub-group text, so the same sub-group name
            ' under a second product group is not added again.
            If Not lstMulti.Items.Contains(lstSubGrp.Text) Then
                lstMulti.Items.Add(lstSubGrp.Text)
                lstSubProd.Add(lstSubGrp.Text & "^" & lstPrgGrp.Text)
            End If
            ' Focus goes back to lstSubGrp so the user can go on picking sub-groups.
            lstSubGrp.Focus()

        Catch ex As Exception
            E7000(methodName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a sub-group does the same as the add action and sends it to the
    ''' multi-selection list.
    ''' </summary>
    Private Sub lstSubGrp_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstSubGrp.DoubleClick
        AddtoMultiList()
    End Sub

End Class
End Namespace
