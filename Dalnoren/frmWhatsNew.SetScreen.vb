Option Compare Text
Imports System.Xml

Namespace Dalnoren
Partial Public Class frmWhatsNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Function SetScreen() As Boolean
        Dim i As Integer
        Dim moXmlDoc As XmlDocument
        Dim moXmlNodes As XmlNodeList
        Dim Ans As String = String.Empty

        Try

            SetScreen = True
            Select Case ScrType

                Case 0 'WHATS NEW SCREEN
                    Me.Text = "Whats New"
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = TwipIt(11775)
                    WnewBr.Height = TwipIt(7100)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()
                    ToolStrip1.Top = TwipIt(7200)
                    cmdUserg.Visible = True
                    cmdPrint.Visible = True
                    Me.Height = TwipIt(8600)
                    Me.Width = TwipIt(12000)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                    WnewBr.Navigate("https://www.catalogue-vendor.example/download/acplus_v7int.mht")
                    XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & PCname & "&Mchn=WNEW"
                    GetRemoteXML(XmlUrl, moXmlDoc, "", 0)
                    CentreMe(Me)

                Case 1 'Main Screen
                    imgAutocat.Top = 0
                    imgAutocat.Left = 0
                    Image1.Visible = False
                    imgAutocat.Visible = True
                    If SYBEMEXCode = "EPS" Then
                        imgVallero.Visible = True
                        imgVallero.Top = TwipIt(5)
                        imgVallero.Left = 0
                        imgAutocat.Visible = False
                        Image1.Visible = False

                    End If

                    lblCustAc1.Text = SYBEMEXCode
                    lblCustAc1.BringToFront()
                    If InStr(UCase(MainUrl), "AUTOCATPLUS") = 0 Then
                        lblServer1.Text = "Manchester - " & Field(MainUrl, "/", 3)
                    Else
                        lblServer1.Text = "Primary - " & Field(MainUrl, "/", 3)
                    End If
                    If RunBackupURL = True Then
                        lblServer1.Text = "Backup - " & Field(MainUrl, "/", 3)
                    End If

                    lblServer1.BringToFront()

                    If VrmSupplier = "BB" Then
                        lblVrm1.Text = "Kestrel : "
                    ElseIf InStr(VrmUrlini, "vrm") > 0 Then
                        lblVrm1.Text = VrmSupplier & " : VI "
                    Else
                        lblVrm1.Text = VrmSupplier & " : "
                    End If
                    lblVrm1.BringToFront()
                    If RunBackupVRMURL = True Then
                        lblVrm1.Text &= "Backup - " & Field(BackupVRMURL, "/", 3)
                    Else
                        lblVrm1.Text &= "Primary - " & Field(VrmUrlini, "/", 3)
                    End If

                    If Trim(Branch) <> String.Empty Then lblVrmPath2.Text = Branch Else lblVrmPath2.Text = "Stand Alone"
                    lblVrmPath9.Text = String.Empty
                    lblVrmPath2.BringToFront()
                    If Trim(APVer) <> String.Empty Then
                        lblVrmPath9.Text = APVer & "  (" & RunEurope & ")"
                    Else
                        lblVrmPath9.Text = "(" & RunEurope & ")"
                    End If
                    lblVrmPath5.Text = ACPVer & "       " & AutocatConfig.AutocatBuildDate
                    lblVrmPath1.Text = VRMPath
                    lblVrmPath6.Text = ParPath
                    lblVrmPath11.Text = Pcn
                    lblVrmPath13.Text = ClientName
                    lblCustAc0.Visible = True
                    lblCustAc1.Visible = True
                    lblServer0.Visible = True
                    lblServer1.Visible = True
                    lblServer0.BringToFront()
                    lblCustAc0.BringToFront()
                    lblVrm0.Visible = True
                    lblVrm1.Visible = True
                    lblVrm0.BringToFront()
                    lblVrm1.BringToFront()
                    lblVrmPath15.Text = GetCurrentRes()
                    lblVrmPath17.Text = APServer & "," & APDbase

                    For i = 0 To 17
                        lblVrmPath(i).Visible = True
                        lblVrmPath(i).BringToFront()
                    Next

                    lblCatType.Visible = False

                    If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                        imgUpart.Visible = True
                        imgUpart.Top = TwipIt(5)
                        imgUpart.Left = 0
                        imgAutocat.Visible = False
                        Image1.Visible = False
                    End If

                    CentreMe(Me)
                    Prileriaise(Me)

                Case 2 'CD On the move
                    cmdQuit.Enabled = False
                    Me.Height = TwipIt(6500)
                    imgAutocat.Top = 0
                    imgAutocat.Left = 0
                    Image1.Visible = False
                    imgAutocat.Visible = True
                    lblServer3.Visible = True
                    lblServer3.Top = TwipIt(4390)
                    lblServer3.Left = TwipIt(1530)
                    lblServer4.Top = TwipIt(3390)
                    lblServer4.Left = TwipIt(2800)
                    lblServer4.Visible = True
                    CentreMe(Me)
                    SetScreen = False

                Case 3 'Any web page
                    Me.Text = "Technical Note"
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = TwipIt(11760)
                    WnewBr.Height = TwipIt(7200)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()

                    cmdRunBackup.Visible = False
                    ToolStrip1.Top = TwipIt(7200)
                    cmdUserg.Visible = False
                    cmdPrint.Visible = True
                    CmdEmail.Visible = True

                    Me.Height = TwipIt(8600)
                    Me.Width = TwipIt(11980)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                    If RunLarge = True Then
                        Me.Height = TwipIt(11090)
                        Me.Width = TwipIt(15390)
                        ToolStrip1.Top = Me.Height - TwipIt(1350)
                        WnewBr.Width = Me.Width - TwipIt(100)
                        WnewBr.Height = Me.Height - TwipIt(1400)
                    End If
                    If InStr(NoteUrl, ";") = 0 Then
                        WnewBr.Navigate(NoteUrl)
                    Else
                        cmdNext.Visible = True
                        cmdPrev.Visible = True
                        cmdPrev.Enabled = False
                        lblpdfDoc.Text = NoteUrl
                        PDFCnt = 1

                        WnewBr.Navigate(Field(Field(NoteUrl, ";", 1), ".pdf", 1) & "/index.html")
                    End If
                    CentreMe(Me)
                    WnewBr.Dock = DockStyle.Fill

                    Me.FormBorderStyle = FormBorderStyle.Sizable
                    Me.MaximizeBox = True

                    cmdBackup.Visible = False

                Case 4 'Supplier WebSite (REGULAR)
                    Me.Text = "Supplier WebSite"
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = TwipIt(11760)
                    WnewBr.Height = TwipIt(8040)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()
                    ToolStrip1.Top = TwipIt(7200)
                    cmdUserg.Visible = False
                    Me.Height = TwipIt(8600)
                    Me.Width = TwipIt(11980)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                    WnewBr.Navigate(NoteUrl)
                    If RunLarge = True Then
                        Me.Height = TwipIt(12530)
                        Me.Width = TwipIt(17300)
                        WnewBr.Width = Me.Width - TwipIt(80)
                        WnewBr.Height = Me.Height - TwipIt(500)
                    End If
                    CentreMe(Me)

                Case 5 'EPS HELP GUIDE
                    Me.Text = "EPS Help Guide"
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Navigate(NoteUrl)
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = TwipIt(15030)
                    WnewBr.Height = TwipIt(8420)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()
                    cmdPrint.Visible = False
                    cmdUserg.Visible = False
                    Me.Height = TwipIt(9800)
                    Me.Width = TwipIt(15250)
                    Me.Top = TwipIt(1)
                    Me.Left = TwipIt(1)
                    ToolStrip1.Top = Me.Height - TwipIt(1350)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False

                    CentreMe(Me)

                Case 6 'NEW WEBPAGE
                    Me.Text = "Inside Harbour Parts"
                    If InStr(NoteUrl, "lubricants") <> 0 Then
                        Me.Text = "Lubricants"
                    End If
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Navigate(NoteUrl)
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = TwipIt(15030)
                    WnewBr.Height = TwipIt(8420)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()
                    cmdPrint.Visible = False
                    cmdUserg.Visible = False
                    Me.Height = TwipIt(9800)
                    Me.Width = TwipIt(15250)
                    Me.Top = TwipIt(1)
                    Me.Left = TwipIt(1)
                    ToolStrip1.Top = Me.Height - TwipIt(1350)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False

                    CentreMe(Me)

                Case 7 ' In House System
                    Me.Text = "Brookfield Motor Factors"
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Navigate(NoteUrl)
                    Me.Height = screenHeight - TwipIt(500)
                    Me.Width = screenWidth
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = Me.Width - TwipIt(220)
                    WnewBr.Height = Me.Height - TwipIt(1500)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()
                    cmdPrint.Visible = False
                    cmdUserg.Visible = False
                    Me.Top = TwipIt(1)
                    Me.Left = TwipIt(1)
                    ToolStrip1.Top = Me.Height - TwipIt(1350)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                    CentreMe(Me)

                Case 8 'Autocat+ Hints And Tips - WebSite
                    Me.Text = "Autocat+ Hints And Tips"
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = TwipIt(11775)
                    WnewBr.Height = TwipIt(7100)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()
                    ToolStrip1.Top = TwipIt(7200)
                    cmdUserg.Visible = False
                    cmdPrint.Visible = False
                    Me.Height = TwipIt(8600)
                    Me.Width = TwipIt(12000)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                    WnewBr.Navigate("https://www.software-vendor.example/autocatdemos")
                    XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & PCname & "&Mchn=HINTS"
                    GetRemoteXML(XmlUrl, moXmlDoc, "", 0)
                    CentreMe(Me)

                Case 9 ' Select one Supplier
                    Me.Text = "Select one supplier"
                    imgAutocat.Visible = False
                    lstSupp.Top = TwipIt(1300)
                    lstSupp.Left = TwipIt(1)
                    lstSupp.Width = Me.Width - 16
                    lstSupp.Height = Me.Height
                    lstSupp.Visible = True
                    lstSupp.BringToFront()
                    ToolStrip1.Visible = False
                    cmdQuit.Enabled = False
                    cmdQuit.Visible = False
                    cmdPrint.Visible = False
                    cmdPrint.Enabled = False
                    cmdUserg.Visible = False
                    cmdUserg.Enabled = False
                    Dim SParts As Integer
                    lstSupp.Items.Clear()
                    lstSupp.Height = TwipIt(5500)

                    lblOnes.Visible = True
                    lblOnes.Top = TwipIt(200)
                    lblOnes.Left = TwipIt(100)
                    lblOnes1.Visible = True
                    lblOnes1.Top = TwipIt(6700)
                    lblOnesSelect.Visible = True
                    lblOnesSelect.Top = TwipIt(7100)
                    lblOnesSelect.Left = TwipIt(1750)

                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "^" & NoEngSec & "&V=81"
                    Dim NodeString As XmlDocument = New XmlDocument
                    Ans = String.Empty
                    GetRemoteXML(XmlUrl, NodeString, Ans, 0)
                    If Ans <> String.Empty Then
                        VRMErr = "Parse error = " & Ans
                    End If
                    moXmlNodes = NodeString.GetElementsByTagName("AC")

                    For SParts = 0 To moXmlNodes.Count - 1
                        If Not lstSupp.Items.Contains(Strings.Left(Field(moXmlNodes(SParts).InnerText, "^", 1) & Space(30), 30) & Field(moXmlNodes(SParts).InnerText, "^", 3) & Space(200) & "^" & Field(moXmlNodes(SParts).InnerText, "^", 2)) Then
                            lstSupp.Items.Add(Strings.Left(Field(moXmlNodes(SParts).InnerText, "^", 1) & Space(30), 30) & Field(moXmlNodes(SParts).InnerText, "^", 3) & Space(200) & "^" & Field(moXmlNodes(SParts).InnerText, "^", 2))
                        End If
                    Next SParts
                    moXmlNodes = Nothing
                    CentreMe(Me)

                Case 10 ' NEW SMS MESSENGER IN SIDEBAR
                    frmSMS.Top = TwipIt(2865)
                    frmSMS.Left = 0
                    frmSMS.Visible = True
                    frmSMS.BringToFront()
                    CentreMe(Me)
                    cmdSend.Visible = True
                    cmdUserg.Visible = False
                    cmdPrint.Visible = False
                    ToolStrip1.BringToFront()

                Case 11 'Product News
                    Me.Text = "Brookfield Motor Factors - Product News"
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Navigate(NoteUrl)
                    Me.Height = screenHeight - TwipIt(500)
                    Me.Width = screenWidth
                    DoingEvents = True : Application.DoEvents() : DoingEvents = False
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = Me.Width - TwipIt(220)
                    WnewBr.Height = Me.Height - TwipIt(1800)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()
                    ToolStrip1.Top = Me.Height - TwipIt(1500)
                    cmdUserg.Visible = False
                    Me.Top = TwipIt(1)
                    Me.Left = TwipIt(1)
                    CentreMe(Me)

                Case 12 'Associated Sales+
                    Me.Text = "Brookfield Motor Factors - Associated Sales"
                    Me.FormBorderStyle = FormBorderStyle.FixedDialog
                    imgAutocat.Visible = False
                    WnewBr.Navigate(NoteUrl)
                    Me.Height = screenHeight - TwipIt(500)
                    Me.Width = screenWidth
                    DoingEvents = True : Application.DoEvents() : DoingEvents = False
                    WnewBr.Left = 0
                    WnewBr.Top = 0
                    WnewBr.Width = Me.Width - TwipIt(220)
                    WnewBr.Height = Me.Height - TwipIt(1800)
                    WnewBr.Visible = True
                    WnewBr.BringToFront()
                    ToolStrip1.Top = Me.Height - TwipIt(1500)
                    cmdPrint.Visible = False
                    cmdUserg.Visible = False
                    cmdAPPrint.Visible = True
                    Me.Top = TwipIt(1)
                    Me.Left = TwipIt(1)
                    CentreMe(Me)

                Case 13 'Autocat + Disclaimer
                    Me.Text = "Autocat+ Disclaimer"
                    lblDisc.Text = "Corvel Software accept no liability for any loss, damage or consequential loss or damage caused by the use of any data contained on Autocat which is based on the " &
                                  "Suppliers' originally provided data." & vbCrLf & vbCrLf &
                              "The Supplier is wholly responsible for keeping Corvel Software as up to date as possible with changes or updates to their catalogue data, for each of their own product ranges included on the Autocat system." & vbCrLf & vbCrLf &
                              "Corvel will not be held responsible for any product liability issues arising from catalogue inaccuracies, incorrect part fitments, missing or out of date information contained on Autocat+, originating from data provided to Corvel by the Supplier. This also includes any data supplied to Corvel Software on their behalf by any intermediary company, software house or by any other catalogue data management company or data provider associated with the Supplier; both directly or indirectly." & vbCrLf & vbCrLf &
                              "Brands, product names and company Logo's that may be included on all Corvel Autocat electronic catalogue systems are Trademarks or Registered Trademarks of their respective holders and are included for display purposes only."

                    cmdUserg.Visible = False
                    cmdPrint.Visible = False
                    CmdEmail.Visible = False
                    PicDisc.Visible = True
                    PicDisc.Top = TwipIt(1)
                    PicDisc.Left = 0
                    PicDisc.BringToFront()
                    lblDisc.Visible = True
                    lblDisc.Left = 0
                    lblDisc.Top = TwipIt(2940)
                    lblDisc.Width = PicDisc.Width
                    lblDisc.Height = TwipIt(3630)
                    ToolStrip1.BringToFront()
                    Me.BackColor = Color.White
                    XmlUrl = MainUrl & "UpTm?MAMC=" & SYBEMEXCode & "&Tm=" & PCname & "&Mchn=DISC"
                    GetRemoteXML(XmlUrl, moXmlDoc, "", 0)

                    CentreMe(Me)
                    PicDisc.Image = My.Resources.nl7
                    cmdBackup.Visible = False

                Case 14 'SERVER  Stats
                    imgAutocat.Visible = True
                    If Strings.Left(UserName, 5) = "UPART" Then
                        Me.BackColor = Color.White
                        imgAutocat.Visible = False
                        imgUpart.Visible = True
                        imgUpart.Top = TwipIt(5)
                        imgUpart.Left = 0
                    End If

                    Me.Text = "Server Status"
                    lblCustAc2.Visible = True
                    lblCustAc2.Text = "Primary Server - Initiating Connection..."
                    imgAutocat.Image = My.Resources.nl7
                    pnlSplash.Visible = True
                    pnlSplash.BringToFront()

                    pnlSplash.Top = TwipIt(2550)
                    pnlSplash.Left = 0
                    Me.Width = pnlSplash.Width
                    imgAutocat.Width = pnlSplash.Width
                    cmdRunBackup.Visible = True
                    cmdRunBackup.Left = 2
                    cmdRunBackup.Top = TwipIt(6000)
                    cmdRunBackup.BringToFront()

                    DoingEvents = True : Application.DoEvents() : DoingEvents = False
                    CentreMe(Me)
                    cmdBackup.Visible = False

                Case 15 'New LEGEND in Sidebar
                    Me.Text = "Autocat+ Legend"
                    pnlLegend.Top = 0
                    pnlLegend.Left = 0
                    pnlLegend.Visible = True
                    pnlLegend.BringToFront()
                    cmdUserg.Visible = False
                    cmdPrint.Visible = False
                    ToolStrip1.BringToFront()
                    CentreMe(Me)

                Case 17 'Select BRANCH for EMAIL
                    cmdUserg.Visible = False
                    cmdPrint.Visible = False
                    CmdEmail.Visible = False
                    cmdBackup.Visible = False
                    Me.Text = "Branch Selection"

                    lstQuickBranch.Width = Me.Width
                    lstQuickBranch.Height = TwipIt(4500)
                    lstQuickBranch.Top = 0
                    lstQuickBranch.Left = 0
                    lstQuickBranch.Visible = True
                    lstQuickBranch.BringToFront()
                    lstQuickBranch.Items.Add("Bellshill")
                    lstQuickBranch.Items.Add("Borehamwood")
                    lstQuickBranch.Items.Add("Manchester")
                    lstQuickBranch.Items.Add("Luton")
                    lstQuickBranch.Items.Add("Sunderland")
                    lstQuickBranch.Items.Add("Edinburgh")
                    lstQuickBranch.Items.Add("Bretton")
                    lstQuickBranch.Items.Add("Kirkcaldy")
                    lstQuickBranch.Items.Add("Burnley")
                    lstQuickBranch.Items.Add("Blackburn")
                    lstEmails.Items.Add("manager.one@branches.example")
                    lstEmails.Items.Add("trade.luton@branches.example")
                    lstEmails.Items.Add("sales.desk@branches.example")
                    lstEmails.Items.Add("manager.two@branches.example")
                    lstEmails.Items.Add("manager.three@branches.example")
                    lstEmails.Items.Add("manager.four@branches.example")
                    lstEmails.Items.Add("trade.borehamwood@branches.example")

                    lstEmails.Height = TwipIt(2000)
                    lstEmails.Top = TwipIt(4400)
                    lstEmails.Width = Me.Width
                    lstEmails.Visible = True
                    lstEmails.Left = TwipIt(1)
                    lstEmails.BringToFront()

                    chkVelvoto.Visible = True
                    chkVelvoto.Top = TwipIt(6780)
                    chkVelvoto.Enabled = False
                    chkVelvoto.Checked = True

                    lstEmails.SelectedIndex = 0
                    lstQuickBranch.SelectedIndex = 0

                    CentreMe(Me)

            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            Return False
        End Try
    End Function
End Class
End Namespace
