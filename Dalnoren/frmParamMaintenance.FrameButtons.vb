Option Compare Text

Imports System.Xml
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.IO

Namespace Dalnoren
Partial Public Class frmParamMaintenance
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim ow As StreamWriter = Nothing
        Dim added As Integer
        Dim oldAsc As Integer
        Dim strEnc As String
        Dim newAsc As Integer
        Try
            If Trim(txtUname.Text) = String.Empty Then
                MsgBox("Please enter a valid User Name.       ", MsgBoxStyle.Information, "User Name")
                txtUname.Focus()
                Exit Sub
            ElseIf Trim(txtPword.Text) = String.Empty Then
                MsgBox("Please enter a valid Password.       ", MsgBoxStyle.Information, "Password")
                txtPword.Focus()
                Exit Sub
            ElseIf Trim(txtVrmuname.Text) = String.Empty Then
                MsgBox("Please enter a valid VRM User Name.       ", MsgBoxStyle.Information, "VRM User name")
                txtVrmuname.Focus()
                Exit Sub
            ElseIf Trim(txtVrmPword.Text) = String.Empty Then
                MsgBox("Please enter a valid VRM Password.       ", MsgBoxStyle.Information, "VRM Password")
                txtVrmPword.Focus()
                Exit Sub
            Else
                List1.Items.Clear()
                List1.Items.Add("UserName=" & txtUname.Text)
                List1.Items.Add("Password=" & txtPword.Text)
                List1.Items.Add(txtVrmuname.Text)
                List1.Items.Add(txtVrmPword.Text)
                If Strings.Right(txtVrmPath.Text, 1) <> "\" Then txtVrmPath.Text = txtVrmPath.Text & "\"
                List1.Items.Add("VrmPath=" & txtVrmPath.Text)
                List2.Items.Clear()
                Cursor = Cursors.WaitCursor
                Dim strLine As String = String.Empty
                For a As Integer = 0 To List1.Items.Count - 1
                    Dim iLen As Integer = Len(List1.Items(a))
                    strLine = String.Empty
                    For i As Integer = 1 To iLen
                        oldAsc = Asc(Mid(List1.Items(a), i, 1)) + 2 : If Val(oldAsc) < 90 Then
                            newAsc = 18 + oldAsc : added = newAsc - 6
                        Else
                            newAsc = oldAsc - 16 : added = newAsc - 4
                        End If
                        strEnc = (Chr(oldAsc) & Chr(newAsc) & Chr(added))
                        strLine = strLine & strEnc
                    Next i
                    List2.Items.Add(strLine)
                Next a
                ow = OpenWriter(Path & Trim(Branch) & "conf.dat", False)
                For i As Integer = 0 To List2.Items.Count - 1
                    ow.WriteLine(List2.Items(i))
                Next i
                CloseWriter(ow, True)
                If SYBEMEXCode = "EPS" Then
                    MsgBox("Now complete, please re-start EPS.    ", MsgBoxStyle.Information, "Complete")
                Else
                    MsgBox("Now complete, please re-start Autocat Plus.    ", MsgBoxStyle.Information, "Complete")
                End If
                Me.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Cursor = Cursors.Default
            CloseWriter(ow, True)
        End Try
    End Sub

    Private Sub cmdSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSI.Click
        Try

            lstSI.Items.Clear()
            lstSIF.Items.Clear()

            cmbSI.Items.Clear()
            cmbSIDes.Items.Clear()

            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=43"
            Dim Xd As New XmlDocument
            Dim XmlNodeSet As XmlNodeList
            Dim strErr As String = String.Empty

            If GetRemoteXML(XmlUrl, Xd, strErr, 0) Then

                SinfAR.Clear()
                SinfAR.ReDim(0, 0, 0, 4)
                If Xd.ChildNodes(1).ChildNodes.Count > 0 Then    ' message found
                    XmlNodeSet = Xd.GetElementsByTagName("AC")
                    SinfAR.ReDim(0, XmlNodeSet.Count, 0, 4)
                    For iNode As Integer = 0 To XmlNodeSet.Count - 1
                        SinfAR(iNode, 0) = [field](XmlNodeSet.Item(iNode).InnerText, "^", 1)
                        SinfAR(iNode, 1) = [field](XmlNodeSet.Item(iNode).InnerText, "^", 2)
                        If cmbSI.Items.Contains(SinfAR(iNode, 1)) = False Then cmbSI.Items.Add(SinfAR(iNode, 1))
                        SinfAR(iNode, 2) = [field](XmlNodeSet.Item(iNode).InnerText, "^", 3)
                        SinfAR(iNode, 3) = SinfAR(iNode, 1) & "^" & SinfAR(iNode, 2)
                    Next iNode
                End If
            Else
                VRMErr = "Parse error = " & strErr
            End If
            Xd = Nothing

            If SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL" Then
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & "EPS" & "&V=51"
            Else
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=51"
            End If
            Xd = New XmlDocument

            If GetRemoteXML(XmlUrl, Xd, strErr, 0) Then

                SinfARu.Clear()
                SinfARu.ReDim(0, 0, 0, 4)

                XmlNodeSet = Xd.GetElementsByTagName("AC")
                Dim iRow As Integer = -1

                For iNode As Integer = 0 To XmlNodeSet.Count - 1

                    Dim iField As Integer
                    Dim strWork As String = XmlNodeSet.Item(iNode).InnerText

                    iRow = iRow + 1 : SinfARu.ReDim(0, iRow, 0, 4)

                    For i As Integer = 1 To field_max(strWork, ",") + 1
                        iField = i - 1 : SinfARu(iRow, iField) = [field](strWork, ",", Val(i))
                    Next i
                Next iNode
            Else
                VRMErr = "Parse error = " & strErr
            End If

            '//show form
            fraSuppField.Visible = True : fraSuppField.BringToFront()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            txtMsg.Text = Replace(txtMsg.Text, "&", String.Empty) : txtMsg.Text = Replace(txtMsg.Text, "<", String.Empty)
            txtMsg.Text = Replace(txtMsg.Text, ">", String.Empty) : txtMsg.Text = Replace(txtMsg.Text, "/", String.Empty)
            txtMsg.Text = Replace(txtMsg.Text, "\", String.Empty) : txtMsg.Text = Replace(txtMsg.Text, "-", String.Empty)
            txtMsg.Text = Replace(txtMsg.Text, "=", String.Empty) : txtMsg.Text = Replace(txtMsg.Text, "#", String.Empty)
            If Trim(txtMsg.Text) = String.Empty Then
                MsgBox("Please enter a valid message          ", MsgBoxStyle.Information, "Message")
                txtMsg.Focus()
                Exit Sub
            End If
            lstMsg.Items.Add(Trim(txtMsg.Text)) : txtMsg.Text = String.Empty : txtMsg.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            If lstMsg.SelectedIndex > -1 Then
                If lstMsg.Items(lstMsg.SelectedIndex) <> String.Empty Then
                    If MsgBox("Are you sure you want to delete this message?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete message") = MsgBoxResult.Yes Then
                        lstMsg.Items.RemoveAt(lstMsg.SelectedIndex)
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdVeh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVeh.Click
        Dim ir As StreamReader = Nothing
        Dim Vnistring As String
        Try

            If IsNothing(VehMdAr) = False Then


                Vnistring = String.Empty
                If System.IO.File.Exists(Path & "vni.dl") Then
                    ir = OpenReader(Path & "vni.dl") : Vnistring = ir.ReadLine : Vnistring = ir.ReadLine : CloseReader(ir, True) : Vnistring = Enc.Decr(Vnistring, True)
                End If

                lstV.Items.Clear()
                For a As Integer = 0 To VehMdAr.UpperBound(1)
                    lstV.Items.Add(VehMdAr(a, 0))
                Next a

                For a As Integer = 0 To lstV.Items.Count - 1
                    If Trim(Vnistring) <> String.Empty Then
                        If InStr(UCase(Vnistring), UCase(lstV.Items(a)), CompareMethod.Text) = 0 Then
                            lstV.SetItemChecked(a, True)
                        Else
                            lstV.SetItemChecked(a, False)
                        End If
                    Else
                        lstV.SetItemChecked(a, True)
                    End If
                Next a

                If lstV.Items.Count > 0 Then Me.lstV.SelectedIndex = 0

                fraVeh.Visible = True
                fraVeh.BringToFront()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            CloseReader(ir, True)
        End Try
    End Sub

    Private Sub cmdTestNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestNet.Click
        Try
            '//test adress
            If Trim(txtWebAdd.Text) = String.Empty Then
                If lstWeb.SelectedIndex > -1 Then
                    If Trim(lstWeb.Items(lstWeb.SelectedIndex)) <> String.Empty Then
                        ShellEx("iexplore", ProcessWindowStyle.Maximized, Trim([field](lstWeb.Items(lstWeb.SelectedIndex), Chr(160), 2)), "", "open", 0)
                    Else
                        MsgBox("Please enter a valid Website Address to test          ", MsgBoxStyle.Information, "Website")
                    End If
                End If
            Else
                ShellEx("iexplore", ProcessWindowStyle.Maximized, txtWebAdd.Text, "", "open", 0)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdSprod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSprod.Click
        Try
            Using ofdPF As New OpenFileDialog
                With ofdPF
                    '//filter
                    .Filter = "Text Files (*.txt; *.csv)|*.txt;*.csv"
                    '//set default file
                    .FileName = String.Empty
                    If SelectedFile <> String.Empty AndAlso Directory.Exists(Mid(SelectedFile, 1, SelectedFile.LastIndexOf("\") + 1)) Then .InitialDirectory = Mid(SelectedFile, 1, SelectedFile.LastIndexOf("\") + 1)
                    .ShowDialog()
                End With
                '//assign selection
                SelectedFile = ofdPF.FileName
            End Using

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        Dim ir As StreamReader = Nothing
        Dim ow As StreamWriter = Nothing
        Dim strLine As String
        Try
            '//validation
            If Trim(cmbLPSupp.Text) = String.Empty Then
                MsgBox("Please select a valid supplier to load prices against   ", MsgBoxStyle.Information, "Load Price File")
                cmbLPSupp.Focus() : Exit Sub
            End If
            If SelectedFile = String.Empty Then
                MsgBox("Please select a valid pricing file to Load    ", MsgBoxStyle.Information, "Load Price File")
                Exit Sub
            End If
            If InStr(UCase(SelectedFile), ".CSV") = 0 And InStr(UCase(SelectedFile), ".TXT") = 0 Then
                MsgBox("Please select a valid Text or CSV format file to load    ", MsgBoxStyle.Information, "Invalid file")
                Exit Sub
            End If

            If Not Directory.Exists(Path & "pricefiles") Then Directory.CreateDirectory(Path & "pricefiles")


            cmdLoad.Enabled = False : cmdSprod.Enabled = False : cmdQuit.Enabled = False : Cursor = Cursors.WaitCursor
            PriceFileArr.Clear() : PriceFileArr.ReDim(0, 0, 0, 5)
            Dim b As Integer
            Label37.Text = "Current Record = 0"
            ir = OpenReader(SelectedFile)
            While Not ir.EndOfStream
                strLine = ir.ReadLine
                If Trim(strLine) <> String.Empty Then
                    b = b + 1
                    PriceFileArr.ReDim(0, b, 0, 5)
                    PriceFileArr(b, 0) = UCase([field](strLine, ",", 1))
                    PriceFileArr(b, 1) = Capitalise([field](strLine, ",", 2))
                    PriceFileArr(b, 2) = [field](strLine, ",", 3)
                    PriceFileArr(b, 3) = [field](strLine, ",", 4)
                    PriceFileArr(b, 4) = [field](strLine, ",", 5)
                    lblLine.Text = strLine
                    Label37.Text = "Current Record = " & b
                    DoingEvents = True : Application.DoEvents() : DoingEvents = False
                End If
            End While 'EOF
            CloseReader(ir, True)
            ow = OpenWriter(Path & "pfll.dl", False)
            ow.WriteLine(Now())
            CloseWriter(ow, True)


            Dim strWork As String
            Dim c As Integer = 0
            '//write to file 
            ow = OpenWriter(Path & "pricefiles\" & cmbLPSupp.Text & ".dl", False)
            For b = 0 To PriceFileArr.UpperBound(1)
                If Trim(PriceFileArr(b, 0)) <> String.Empty Then
                    strWork = PriceFileArr(b, 0) & "^" & PriceFileArr(b, 1) & "^" & PriceFileArr(b, 2) & "^" & PriceFileArr(b, 3) & "^" & PriceFileArr(b, 4)
                    ow.WriteLine(strWork) : c = c + 1
                End If
            Next b
            CloseWriter(ow, True)


            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "^" & c & "&V=196"
            GetRemoteXML(XmlUrl, Nothing, "", 0)
            Label35.Text = "Date last loaded                    =    " & Now()
            Label33.Text = "Current price records loaded =    " & c
            MsgBox("Please Quit and reload Autocat+ before using Price Information    ", MsgBoxStyle.Information, "Price file loaded")


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            CloseReader(ir, True) : CloseWriter(ow, True) : cmdLoad.Enabled = True : cmdSprod.Enabled = True : cmdQuit.Enabled = True : Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdSuppWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuppWeb.Click
        Try

            GetAllSupp()

            lstWeb.Items.Clear()
            For i As Integer = 0 To WebSadd.UpperBound(1)
                If Trim(WebSadd(i, 0)) <> String.Empty Then
                    lstWeb.Items.Add(Strings.Left(WebSadd(i, 0) & Chr(160) & Space(25), 25) & WebSadd(i, 1))
                End If
            Next i
            If lstWeb.Items.Count > 0 Then lstWeb.SelectedIndex = 0
            '//show form
            fraWeb.Visible = True : fraWeb.BringToFront()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Dim fileList() As String
            If Directory.Exists(Path & "pricefiles\") Then
                If MsgBox("Are you sure you want to clear all Pricing information?     ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Clear All") = MsgBoxResult.No Then Exit Sub
                fileList = Directory.GetFiles((Path & "pricefiles\"))
                For Each filePath As String In fileList
                    File.Delete(filePath)
                Next filePath
                MsgBox("All Pricing information has been removed      ", MsgBoxStyle.Information, "Pricing")
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdInsWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsWeb.Click
        Try
            '//Validation 
            If Trim(cmbSupp.Text) = String.Empty Then
                MsgBox("Please select a valid Supplier       ", MsgBoxStyle.Information, "Supplier") : Exit Sub
            ElseIf Trim(txtWebAdd.Text) = String.Empty Then
                MsgBox("Please enter a valid Website Address     ", MsgBoxStyle.Information, "Website") : Exit Sub
            End If
            '//insert supplier 
            WebSC = True
            lstWeb.Items.Add(Strings.Left(cmbSupp.Text & Chr(160) & Space(25), 25) & txtWebAdd.Text)
            txtWebAdd.Text = String.Empty

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
