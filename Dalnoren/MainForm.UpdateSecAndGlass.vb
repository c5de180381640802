Option Compare Text

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Form Level Variables"
#End Region

    Private Sub getUpdateSec()    'build new section data
        Dim cdrdr As IO.StreamReader = Nothing
        Dim cdwtr As IO.StreamWriter = Nothing
        Try
            Dim VobjNode As Xml.XmlNodeList
            Dim iAcui As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
            Dim iLastDateNs As String = "00"
            Dim iLastDateCr As String = "00"
            Dim ilineC As String
            Dim iNR As Integer = -1
            Dim I As Integer
            iAcui.Clear()
            iAcui.ReDim(0, 0, 0, 4)
            If XX = "800" Then
                iNR += 2
                iAcui.ReDim(0, iNR, 0, 4)
                iAcui(iNR - 1, 1) = "     By changing your screen resolution to 1024x768 or above "
                iAcui(iNR, 1) = "     you will see key fields (Fuel type, Body style etc.)"
                iAcui(iNR - 1, 3) = "Preferred"
                iAcui(iNR, 3) = "Preferred"
            End If
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" Then
                iNR += 3
                iAcui.ReDim(0, iNR, 0, 61)
                iAcui(iNR - 2, 1) = String.Empty
                iAcui(iNR - 1, 1) = "   ** OEM and aftermarket cross-references available  - click the X-Ref icon **"
            End If
            If IO.File.Exists(Path & "cr.dl") Then
                cdrdr = OpenReader(Path & "cr.dl")
                If Not cdrdr.EndOfStream Then
                    iLastDateCr = cdrdr.ReadLine
                End If
                If iLastDateCr = Format(Now, "yyyyMMdd", False) Then ' date when datafile last called
                    If iNR = -1 Then iNR += 1
                    iAcui.ReDim(0, iNR, 0, 4)
                    iAcui(iNR, 1) = "                                  Latest Cross References Loaded"
                    Do While Not cdrdr.EndOfStream
                        ilineC = cdrdr.ReadLine
                        If Trim(ilineC) <> String.Empty Then
                            iNR += 1
                            iAcui.ReDim(0, iNR, 0, 4)
                            iAcui(iNR, 1) = ilineC
                        End If
                    Loop
                End If
                CloseReader(cdrdr, True)
            End If
            If iLastDateCr <> Format(Now, "yyyyMMdd", False) And NetDown = False Then 'get online data
                XmlUrl = MainURL & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=101"
                VObjXml = New Xml.XmlDocument
                Dim VRMRes As String = String.Empty
                If GetRemoteXML(XmlUrl, VObjXml, VRMRes, 0) Then
                    If VObjXml.ChildNodes(1).ChildNodes.Count > 0 Then
                        cdwtr = OpenWriter(Path & "cr.dl", False)
                        cdwtr.WriteLine(Format(Now, "yyyyMMdd", False))
                        VobjNode = VObjXml.GetElementsByTagName("AC")
                        iNR += 1
                        iAcui.ReDim(0, iNR, 0, 4)
                        iAcui(iNR, 1) = "                                  Latest Cross References Loaded"
                        For I = 0 To VobjNode.Count - 1
                            If Trim(VobjNode(I).InnerText) <> String.Empty Then
                                iNR += 1
                                iAcui.ReDim(0, iNR, 0, 4)
                                iAcui(iNR, 1) = VobjNode(I).InnerText
                                cdwtr.WriteLine(VobjNode(I).InnerText)
                            End If
                        Next I
                        CloseWriter(cdwtr, True)
                    End If
                Else
                    VRMErr = "Parse error = " & VRMRes
                End If
                VObjXml = Nothing
            End If
            If IO.File.Exists(Path & "ns.dl") Then
                cdrdr = OpenReader(Path & "ns.dl")
                If Not cdrdr.EndOfStream Then
                    iLastDateNs = cdrdr.ReadLine
                End If
                If iLastDateNs = Format(Now, "yyyyMMdd", False) Then ' date when datafile last called
                    Do While Not cdrdr.EndOfStream
                        iNR += 1
                        iAcui.ReDim(0, iNR, 0, 4)
                        ilineC = cdrdr.ReadLine()
                        iAcui(iNR, 0) = field(ilineC, "^", 1)
                        iAcui(iNR, 1) = field(ilineC, "^", 2)
                        iAcui(iNR, 2) = field(ilineC, "^", 3)
                        iAcui(iNR, 3) = field(ilineC, "^", 4)
                    Loop
                End If
                CloseReader(cdrdr, True)
            End If
            If iLastDateNs <> Format(Now, "yyyyMMdd", False) And NetDown = False Then 'get online data
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    XmlUrl = MainURL & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=61"
                Else
                    XmlUrl = MainURL & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=24"
                End If
                VObjXml = New Xml.XmlDocument
                Dim VRMRes As String = String.Empty
                If GetRemoteXML(XmlUrl, VObjXml, VRMRes, 0) Then
                    If VObjXml.ChildNodes(1).ChildNodes.Count > 0 Then
                        cdwtr = OpenWriter(Path & "ns.dl", False)
                        cdwtr.WriteLine(Format(Now, "yyyyMMdd", False))
                        VobjNode = VObjXml.GetElementsByTagName("AC")
                        iNR += 1
                        iAcui.ReDim(0, iNR, 0, 4)
                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                            iAcui(iNR, 1) = "                                  DATA RECENTLY UPDATED"
                            cdwtr.WriteLine("^" & iAcui(iNR, 1))
                        Else
                            iAcui(iNR, 1) = "                                  DATA UPDATED TODAY"
                            cdwtr.WriteLine("^" & iAcui(iNR, 1))
                        End If
                        For I = 0 To VobjNode.Count - 1
                            iNR += 1
                            iAcui.ReDim(0, iNR, 0, 4)
                            iAcui(iNR, 0) = field(VobjNode(I).InnerText, "^", 1)
                            iAcui(iNR, 1) = field(Replace(VobjNode(I).InnerText, ",,", ","), "^", 2)
                            iAcui(iNR, 2) = field(VobjNode(I).InnerText, "^", 3)
                            iAcui(iNR, 3) = "Preferred"
                            cdwtr.WriteLine(iAcui(iNR, 0) & "^" & iAcui(iNR, 1) & "^" & iAcui(iNR, 2) & "^" & iAcui(iNR, 3))
                        Next
                        VobjNode = VObjXml.GetElementsByTagName("AC1")
                        For I = 0 To VobjNode.Count - 1
                            iNR += 1
                            iAcui.ReDim(0, iNR, 0, 4)
                            iAcui(iNR, 0) = field(VobjNode(I).InnerText, "^", 1)
                            iAcui(iNR, 1) = field(Replace(VobjNode(I).InnerText, ",,", ","), "^", 2)
                            iAcui(iNR, 2) = field(VobjNode(I).InnerText, "^", 3)
                            iAcui(iNR, 3) = String.Empty
                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then iAcui(iNR, 3) = "Preferred"
                            cdwtr.WriteLine(iAcui(iNR, 0) & "^" & iAcui(iNR, 1) & "^" & iAcui(iNR, 2) & "^" & iAcui(iNR, 3))
                        Next
                        CloseWriter(cdwtr, True)
                    End If
                Else
                    VRMErr = "Parse error = " & VRMRes
                End If
                VObjXml = Nothing
            End If
            If iAcui.UpperBound(1) > 0 Then
                tdbParts.Cols(0).Caption = "Section"
                tdbParts.Cols(1).Caption = "Description"
                tdbParts.Cols(2).Caption = "Supplier Name"
                tdbParts.Cols(0).Width = TwipIt(72)
                tdbParts.Cols(1).Width = TwipIt(400)
                tdbParts.Cols(2).Width = TwipIt(400)
                With tdbParts.Styles.Highlight
                    .ForeColor = Color.White
                    .BackColor = Color.FromArgb(51, 153, 255)
                End With
                PrtGrd.ReDim(0, iAcui.UpperBound(1), 0, 61)
                For iNR = 0 To iAcui.UpperBound(1)
                    PrtGrd(iNR, 0) = iAcui(iNR, 0)
                    PrtGrd(iNR, 1) = iAcui(iNR, 1)
                    PrtGrd(iNR, 2) = iAcui(iNR, 2)
                    If iAcui(iNR, 3) <> String.Empty Then
                        PrtGrd(iNR, 41) = "X^X^X^X"
                        PrtGrd(iNR, 54) = "X"
                    End If
                Next
                UpdateTdbGrid(tdbParts, PrtGrd)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(cdwtr, False)
            CloseReader(cdrdr, False)
        End Try
    End Sub

    Private Sub GLSelMod()
        Try
            lblGlass.Text = "Please select a model derivative"
            lblGlass.Top = TwipIt(2000)
            GrdGlass.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.Normal
            GlassArr.Clear()
            GrdGlass.Visible = False
            GrdGlass.Cols(0).Visible = True
            GrdGlass.Cols(0).Caption = "Model Derivative"
            GrdGlass.Cols(1).Visible = False
            GrdGlass.Cols(2).Visible = False
            GrdGlass.Cols(3).Visible = False
            GrdGlass.Cols(4).Visible = False
            GrdGlass.Cols(5).Visible = False
            XmlUrl = MainURL & "XGETMGC?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&GLC=" & GlassC1
            Dim VobjNode As Xml.XmlNodeList
            Dim r As Integer = -1
            Dim VObjXml As Xml.XmlDocument
            VObjXml = New Xml.XmlDocument
            Dim VRMRes As String = String.Empty
            If GetRemoteXML(XmlUrl, VObjXml, VRMRes, 0) Then
                r = -1
                If VObjXml.GetElementsByTagName("AC").Count > 0 Then
                    VobjNode = VObjXml.GetElementsByTagName("AC")
                    If VobjNode.Count > 0 Then
                        GlassArr.ReDim(0, VobjNode.Count - 1, 0, 1)
                        For r = 0 To VobjNode.Count - 1
                            GlassArr(r, 0) = field(VobjNode.Item(r).InnerText, "^", 2)
                            GlassArr(r, 1) = field(VobjNode.Item(r).InnerText, "^", 1)
                        Next
                    End If
                End If
            Else
                VRMErr = "Parse error = " & VRMRes
            End If
            VobjNode = Nothing
            VObjXml = Nothing
            If r > 1 Then
                GrdGlass.Top = TwipIt(2500)
                GrdGlass.Height = TwipIt(2500)
                GrdGlass.Cols(0).Width = TwipIt(9000)
                UpdateTdbGrid(GrdGlass, GlassArr)
                SetRow(GrdGlass, 0, False, False)
                GrdGlass.Visible = True
            ElseIf r = -1 Then
                MsgBox("No valid Glass code from VRM         ", MsgBoxStyle.Information, "Glass Code")
                cmdGcancel_Click(cmdGcancel, New System.EventArgs)
                Exit Sub
            ElseIf r = 1 Then
                SetRow(GrdGlass, 0, False, False)
                Application.DoEvents()
                GrdGlass_PostEvent(1)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdGlass_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrdGlass.MouseClick
        Try
            GrdGlass_PostEvent(1)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GrdGlass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrdGlass.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = ""
                GrdGlass_PostEvent(1)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
