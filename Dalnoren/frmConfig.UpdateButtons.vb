Option Compare Text

Imports System.IO
Imports System.Xml
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Text
Imports XArrayDBObject
Imports Microsoft.VisualBasic
Imports XArrayDBObject.XArrayDB
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command

Namespace Dalnoren

Partial Public Class frmConfig
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Declarations"

#End Region

#Region "Controls"

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            Dim subg As String
            Dim sectn As String
            Dim i As Integer

            If (lstSubGrp.SelectedIndex < 0) Then
                MsgBox("Please select a valid sub group to remove.    ", MsgBoxStyle.Information, "Sub group")
                lstSubGrp.Focus()
                Exit Sub
            End If

            lstCurSubGrp.Items.Clear()

            subg = Field(lstSubGrp.Items(lstSubGrp.SelectedIndex), "^", 2)
            sectn = Trim(Field(lstSubGrp.Items(lstSubGrp.SelectedIndex), "^", 1))

            i = -1

            i = PrsGAr.Find(0, 1, subg, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)

            If i >= 0 Then
                Do Until i < 0
                    If PrsGAr(i, 2) = sectn Then
                        PrsGAr.DeleteRows(i, 1)
                        lstSubGrp.Items.RemoveAt(lstSubGrp.SelectedIndex)
                        i = -1
                    Else
                        i += 1
                        If i <= PrsGAr.UpperBound(1) Then
                            i = PrsGAr.Find(i, 1, subg, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        Else
                            i = -1
                        End If
                    End If
                Loop
            Else
                i = -1
                i = PrsGAr.Find(0, 1, Strings.Right(subg, 2), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                Do Until i < 0
                    If PrsGAr(i, 2) = sectn Then
                        PrsGAr.DeleteRows(i, 1)
                        lstSubGrp.Items.RemoveAt(lstSubGrp.SelectedIndex)
                        i = -1
                    Else
                        i += 1
                        If i <= PrsGAr.UpperBound(1) Then
                            i = PrsGAr.Find(i, 1, Strings.Right(subg, 2), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        Else
                            i = -1
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Call WriteAClog("cmdRemove_Click ERROR - " & ex.Message)
        End Try

    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            Dim url As String
            Dim m_xmlr As String
            Dim err As String = String.Empty
            Dim errS As String = String.Empty
            Dim headers(3, 1) As String
            Dim pref As Integer
            Dim i As Integer
            Dim subgp As String

            url = MainUrl
            url = Field(url, "//", 2)
            url = "https://" & Field(url, "/", 2) & "/acweb/"
            Cursor = Cursors.WaitCursor

            subgp = String.Empty
            If optSupp.Checked = False Then
                For i = 0 To PrsGAr.UpperBound(1)
                    If PrsGAr(i, 2) = cmbSubGroup.Text Then
                        subgp = PrsGAr(i, 3)
                        Exit For
                    End If
                Next i
            End If

            If RunLocal = False Then

                m_xmlr = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf
                m_xmlr = m_xmlr + "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf
                m_xmlr = m_xmlr + "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf
                m_xmlr = m_xmlr + "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf
                m_xmlr = m_xmlr + "  <soap:Body>" & vbCrLf
                m_xmlr = m_xmlr + "    <UpdatePrefsNew xmlns=" & Chr(34) & "https://www.catalogue-service.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf
                m_xmlr = m_xmlr + "      <prfs>" & vbCrLf
                m_xmlr = m_xmlr + "        <CustomerID>" & SYBEMEXCode & "</CustomerID>" & vbCrLf

                m_xmlr = m_xmlr + "        <Prefs>" & vbCrLf
                If optSupp.Checked Then
                    For i = 0 To SuppAr.UpperBound(1)
                        pref = 99
                        If IsNumeric(SuppAr(i, NewIndex(3))) Then
                            pref = CInt(SuppAr(i, NewIndex(3)))
                        Else
                            If UCase(SuppAr(i, NewIndex(3))) <> "X" Then
                                pref = Strings.Left(SuppAr(i, NewIndex(3)), 1)
                                SuppAr(i, NewIndex(4)) = Field(SuppAr(i, NewIndex(4)), "|", 1) & "|" & Strings.Right(SuppAr(i, NewIndex(3)), 1)
                            End If
                        End If
                        subgp = SuppAr(i, NewIndex(7))
                        m_xmlr = m_xmlr + "          <SuppPrefs>" & vbCrLf
                        m_xmlr = m_xmlr + "           <SecCode>" & System.Security.SecurityElement.Escape(CStr(SuppAr(i, NewIndex(0)))) & "</SecCode>" & vbCrLf
                        m_xmlr = m_xmlr + "           <SPref>" & pref & "</SPref>" & vbCrLf
                        m_xmlr = m_xmlr + "           <SubGp>" & System.Security.SecurityElement.Escape(CStr(subgp)) & "</SubGp>" & vbCrLf
                        m_xmlr = m_xmlr + "           <PS>" & System.Security.SecurityElement.Escape(CStr(SuppAr(i, NewIndex(4)))) & "</PS>" & vbCrLf
                        m_xmlr = m_xmlr + "          </SuppPrefs>" & vbCrLf
                    Next i
                Else
                    For i = 0 To PrefAr.UpperBound(1)
                        pref = 99
                        If IsNumeric(PrefAr(i, 3)) Then
                            pref = CInt(PrefAr(i, 3))
                        Else
                            If UCase(PrefAr(i, 3)) <> "X" Then
                                pref = Strings.Left(PrefAr(i, 3), 1)
                                PrefAr(i, 4) = Field(PrefAr(i, 4), "|", 1) & "|" & Strings.Right(PrefAr(i, 3), 1)
                            End If
                        End If

                        m_xmlr = m_xmlr + "          <SuppPrefs>" & vbCrLf
                        m_xmlr = m_xmlr + "           <SecCode>" & PrefAr(i, 0) & "</SecCode>" & vbCrLf
                        m_xmlr = m_xmlr + "           <SPref>" & pref & "</SPref>" & vbCrLf
                        m_xmlr = m_xmlr + "           <SubGp>" & subgp & "</SubGp>" & vbCrLf
                        m_xmlr = m_xmlr + "           <PS>" & PrefAr(i, 4) & "</PS>" & vbCrLf
                        m_xmlr = m_xmlr + "          </SuppPrefs>" & vbCrLf
                    Next i
                End If

                m_xmlr = m_xmlr + "        </Prefs>" & vbCrLf
                m_xmlr = m_xmlr + "      </prfs>" & vbCrLf
                m_xmlr = m_xmlr + "    </UpdatePrefsNew>" & vbCrLf
                m_xmlr = m_xmlr + "  </soap:Body>" & vbCrLf
                m_xmlr = m_xmlr + "</soap:Envelope>" & vbCrLf

                headers(0, 0) = "Host"
                headers(0, 1) = "www.catalogue-service.example"
                headers(1, 0) = "Content-Type"
                headers(1, 1) = "text/xml; charset=utf-8"
                headers(2, 0) = "Content-Length"
                headers(2, 1) = m_xmlr.Length
                headers(3, 0) = "SOAPAction"
                headers(3, 1) = "https://www.catalogue-service.example/services/ACWeb/UpdatePrefsNew"

                If PostWS(m_xmlr, headers, "https://www.catalogue-service.example/ACWeb/acweb.asmx", "POST", err, errS, Nothing) = True Then
                    DoingEvents = True
                    System.Windows.Forms.Application.DoEvents()
                    DoingEvents = False
                    LoadPreference(True)
                    LoadSuppInfo()
                    If File.Exists(Path & "srf.dl") Then
                        File.Delete(Path & "srf.dl")
                    End If
                    MsgBox("Preference update complete.        ", MsgBoxStyle.Information, "Update")

                Else
                    MsgBox("Please contact SYBEMEX Technical Support and quote : Supplier Preference Update. " & errS)
                End If
                cmbPrgGrp.Focus()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Call WriteAClog("cmdUpdate_Click ERROR - " & ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub cmdUpdateG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateG.Click
        Try
            Dim m_xmlr As String
            Dim err As String = String.Empty
            Dim errS As String = String.Empty

            Dim i As Integer
            Dim j As Integer
            Dim pg As String
            Dim hdr1 As String
            Dim hdr2 As String
            Dim spt As String
            Dim headers(3, 1) As String
            Dim gotone As Boolean
            Dim url As String

            gotone = False
            For i = 0 To lstProdGrp.Items.Count - 1
                If lstProdGrp.GetItemChecked(i) Then
                    gotone = True
                    Exit For
                End If
            Next i
            If gotone = False Then
                MsgBox("You must select at least one product group to continue     ", MsgBoxStyle.Information, "Product group")
                lstProdGrp.Focus()
                Exit Sub
            End If

            cmdUpdateG.Enabled = False

            'Get the latest
            XmlUrl = MainUrl & "ACDelPGUser?SYBEMEXCode=" & SYBEMEXCode
            Call GetRemoteXML(XmlUrl, Nothing, "", 0)
            DoingEvents = True
            System.Windows.Forms.Application.DoEvents()
            DoingEvents = False

            url = MainUrl
            url = Field(url, "//", 2)
            url = "https://" & Field(url, "/", 2) & "/acweb/"

            m_xmlr = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf
            m_xmlr = m_xmlr + "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & vbCrLf
            m_xmlr = m_xmlr + "xmlns:xsd =" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & vbCrLf
            m_xmlr = m_xmlr + "xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf
            m_xmlr = m_xmlr + "  <soap:Body>" & vbCrLf
            m_xmlr = m_xmlr + "    <ACUpPGUser xmlns=" & Chr(34) & "https://www.catalogue-service.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf
            m_xmlr = m_xmlr + "      <prfs>" & vbCrLf
            m_xmlr = m_xmlr + "        <pgs>" & vbCrLf

            For i = 0 To lstProdGrp.Items.Count - 1
                If lstProdGrp.GetItemChecked(i) Then
                    hdr1 = String.Empty
                    hdr2 = String.Empty
                    spt = String.Empty
                    pg = Field(lstProdGrp.Items(i), "^", 2)
                    j = -1
                    j = PrsGAr.Find(0, 1, pg, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    Do Until j < 0
                        hdr1 = PrsGAr(j, 1) & "^" & PrsGAr(j, 0)
                        hdr2 = PrsGAr(j, 3) & "^" & PrsGAr(j, 2)
                        spt = PrsGAr(j, 4)

                        m_xmlr = m_xmlr + "          <pg>" & vbCrLf
                        m_xmlr = m_xmlr + "            <a>" & hdr1 & "</a>" & vbCrLf
                        m_xmlr = m_xmlr + "            <b>" & hdr2 & "^" & spt & "</b>" & vbCrLf
                        m_xmlr = m_xmlr + "            <mamcode>" & SYBEMEXCode & "</mamcode>" & vbCrLf
                        m_xmlr = m_xmlr + "            <c>" & Format(i + 1, "000") & "</c>" & vbCrLf
                        m_xmlr = m_xmlr + "          </pg>" & vbCrLf

                        j = j + 1
                        If j <= PrsGAr.UpperBound(1) Then
                            j = PrsGAr.Find(j, 1, pg, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        Else
                            j = -1
                        End If
                    Loop
                End If
            Next i

            m_xmlr = m_xmlr + "        </pgs>" & vbCrLf
            m_xmlr = m_xmlr + "      </prfs>" & vbCrLf
            m_xmlr = m_xmlr + "    </ACUpPGUser>" & vbCrLf
            m_xmlr = m_xmlr + "  </soap:Body>" & vbCrLf
            m_xmlr = m_xmlr + "</soap:Envelope>" & vbCrLf

            m_xmlr = m_xmlr.Replace("&", "&amp;")

            headers(0, 0) = "Host"
            headers(0, 1) = "www.catalogue-service.example"
            headers(1, 0) = "Content-Type"
            headers(1, 1) = "text/xml; charset=utf-8"
            headers(2, 0) = "Content-Length"
            headers(2, 1) = Len(m_xmlr)
            headers(3, 0) = "SOAPAction"
            headers(3, 1) = "https://www.catalogue-service.example/services/ACWeb/ACUpPGUser"

            If PostWS(m_xmlr, headers, "https://www.catalogue-service.example/ACWeb/acweb.asmx", "POST", err, errS, Nothing) Then
                DoingEvents = True
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False
                Call ProdGroup(MainLstPrgGrp)
                DoingEvents = True
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False
                MsgBox("User groups have been updated.         ", MsgBoxStyle.Information, "Complete")
            Else
                MsgBox("Please contact SYBEMEX Technical Support and quote : Supplier Preference Update. " & errS)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Call WriteAClog("cmdUpdateG_Click ERROR - " & ex.Message)
        Finally
            cmdUpdateG.Enabled = True
        End Try

    End Sub

    Private Sub cmdUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUse.Click
        Try
            Dim i As Integer

            'This is here as we prob reach the primary sale on a other page
            If InStr(UCase(Me.Text), "SUPPLIER PREFERENCES") <> 0 Then Exit Sub

            If PrefAr.UpperBound(1) = -1 Then Exit Sub
            If PrefAr(GetRow(grdPref), NewIndex(0)) = String.Empty Then
                MsgBox("Please select a valid Supplier to select from.   ", MsgBoxStyle.Information, "Select Supplier")
                Exit Sub
            End If

            If grdPref.Rows.Selected.Count > 4 Then
                MsgBox("You have selected " & grdPref.Rows.Selected.Count & " suppliers, the maximum is Four.  Please re-select")
                Exit Sub
            End If

            If PrefAr.UpperBound(1) = 0 Then
                grdPref.Rows.Selected.Add(grdPref.Row)
            End If

            OtherSec = String.Empty
            OtherSupp = String.Empty
            For i = 0 To grdPref.Rows.Selected.Count - 1
                If i > 4 Then Exit For

                OtherSec = OtherSec & PrefAr(grdPref.Rows.Selected(i).DataIndex, NewIndex(0)) & ","
                OtherSupp = OtherSupp & PrefAr(grdPref.Rows.Selected(i).DataIndex, NewIndex(2)) & ","
            Next i

            If Strings.Right(OtherSec, 1) = "," Then
                OtherSec = Strings.Left(OtherSec, Len(OtherSec) - 1)
                OtherSupp = Strings.Left(OtherSupp, Len(OtherSupp) - 1)
            End If

            If Trim(OtherSec) = String.Empty Then
                MsgBox("Please select a valid alternative supplier      ", MsgBoxStyle.Information, "Alternative Supplier")
                Exit Sub
            End If

            cmdQuit.PerformClick()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Call WriteAClog("cmdUse_Click ERROR - " & ex.Message)
        End Try

    End Sub

    Private Sub cmdUserGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserGroups.Click
        'This button relates to the dropdown on the first tab of configration screen Customer configration
        Dim sr As StreamReader = Nothing
        Dim sw As StreamWriter = Nothing
        Try
            Dim l As String
            Dim xNodes As XmlNodeList
            Dim i As Integer
            Dim xErr As String = String.Empty
            frmGroup.Left = TwipIt(30)
            frmGroup.Top = 0
            cmdQuit.Visible = False
            optProd.Enabled = False
            optSupp.Enabled = False
            If optProd.Checked Then
                cmbPrgGrp.Visible = False
                cmbSubGroup.Visible = False
                cmbSortBy.Visible = False
            Else
                cmbSupp.Visible = False
            End If
            LoadGRP = True
            LoadPrg(False)
            LoadAllSubGrp()
            LoadGRP = False

            AllPrg = xArrayCOM.newXArrayDB
            AllPrg.Clear()
            AllPrg.ReDim(0, 0, 0, 4)
            If File.Exists(Path & "aprd.dl") Then
                If Field(FileDateTime(Path & "aprd.dl"), " ", 1) <> Field(Now(), " ", 1) Then File.Delete(Path & "aprd.dl")
            End If
            i = -1
            If File.Exists(Path & "Aprd.dl") Then
                sr = OpenReader(Path & "aprd.dl")
                Do While Not sr.EndOfStream
                    l = sr.ReadLine
                    i += 1
                    l = Decr(l)
                    AllPrg(i, 0) = Field(l, "^", 1)
                    AllPrg(i, 1) = Field(l, "^", 2)
                    AllPrg(i, 2) = Field(l, "^", 3)
                    AllPrg(i, 3) = Field(l, "^", 4)
                    AllPrg.AppendRows(1)
                Loop
                CloseReader(sr)
            Else
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=42"
                VObjXml = New XmlDocument()
                Call GetRemoteXML(XmlUrl, VObjXml, xErr, 0)
                If xErr <> String.Empty Then
                    VRMErr = "Parse error = " & xErr
                End If
                If VObjXml.ChildNodes(1).ChildNodes.Count <> 0 Then
                    xNodes = VObjXml.GetElementsByTagName("AC")
                    AllPrg.ReDim(0, xNodes.Count, 0, 4)
                    For i = 0 To xNodes.Count - 1
                        AllPrg(i, 0) = Field(xNodes.Item(i).InnerText, "^", 1)
                        AllPrg(i, 1) = Field(xNodes.Item(i).InnerText, "^", 2)
                        AllPrg(i, 2) = Field(xNodes.Item(i).InnerText, "^", 3)
                        AllPrg(i, 3) = Field(xNodes.Item(i).InnerText, "^", 4)
                    Next i
                End If
                VObjXml = Nothing
                sw = OpenWriter(Path & "Aprd.dl", False)
                For i = 0 To AllPrg.UpperBound(1)
                    sw.WriteLine(Encr(AllPrg(i, 0) & "^" & AllPrg(i, 1) & "^" & AllPrg(i, 2) & "^" & AllPrg(i, 3)))
                Next i
                CloseWriter(sw)
            End If
            AllPrg.QuickSort(AllPrg.LowerBound(1), AllPrg.UpperBound(1), 3, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)

            cmdAdv_Click(cmdAdv, Nothing)

            frmGroup.Visible = True

            lstProdGrp.SelectedIndex = -1

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Call WriteAClog("cmdUserGroups_Click ERROR - " & ex.Message)
        End Try

    End Sub

#End Region

#Region "Drop down"

    Private Sub cmb_DropDown(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs) Handles cmbSupp.DropDown, cmbPrgGrp.DropDown, cmbSortBy.DropDown, cmbSubGroup.DropDown
        Try
            sender.BackColor = Tab_On
            If (sender Is cmbSupp) AndAlso optSupp.Checked Then
                lstSupp.Visible = True
                lstSupp.Height = TwipIt(6885)
                lstSupp.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Call WriteAClog("cmb_DropDown ERROR - " & ex.Message)
        End Try
    End Sub

#End Region

End Class

End Namespace
