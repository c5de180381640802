Option Compare Text

Imports System.IO
Imports System.Xml
Imports System.Web
Imports System.Web.Services
Imports System.Net
Imports Autocat.Enc
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Grid Management"
    Private Sub AlterAPGridCols()
        Try
            Dim maker As String = Strings.Left(SYBEMEXCode, 4)
            flxAutoPartDets.AutoResize = True
            If VELDATIXStockCodes.Contains(SYBEMEXCode) Then
                flxAutoPartDets.Cols("Description").Caption = "Description/Brand"
                flxAutoPartDets.Cols("Cust1").Caption = "Cust1/Nett"
                flxAutoPartDets.Cols("Cust1").Width = 50
                flxAutoPartDets.Cols("Cust2").Caption = "Cust2/GM%"
                flxAutoPartDets.Cols("Cust2").Width = 50
                flxAutoPartDets.Cols(0).Visible = False
                flxAutoPartDets.Cols("SaleStatus").Visible = False
                flxAutoPartDets.Cols("Sort").Visible = False
                flxAutoPartDets.Cols("CatPart").Visible = False

                flxAutoPartDets.Cols(5).Visible = False
                flxAutoPartDets.Cols(8).Visible = False
                flxAutoPartDets.Cols(9).Visible = False
                flxAutoPartDets.Cols(12).Visible = False
                flxAutoPartDets.ScrollBars = ScrollBars.Horizontal
            ElseIf maker.ToUpper = "FPST" Then
                flxAutoPartDets.Cols("Part Number").Caption = "Part Nr"
                flxAutoPartDets.Cols("Description").Caption = "Brand"
                flxAutoPartDets.Cols("Free").Caption = "Description"
                flxAutoPartDets.Cols("Free").Width = 150
                flxAutoPartDets.Cols("Cust1").Caption = "Nett"
                flxAutoPartDets.Cols("Cust1").Width = 50
                flxAutoPartDets.Cols("Cust2").Caption = "GM%"
                flxAutoPartDets.Cols("Cust2").Width = 50
                flxAutoPartDets.Cols("Order Qty").Caption = "Surcharge"
                flxAutoPartDets.Cols("Min").Caption = "Brand Stock"
                flxAutoPartDets.Cols("Min").Width = 80
                flxAutoPartDets.Cols("Max").Caption = "Buddy Stock"
                flxAutoPartDets.Cols("Max").Width = 80
                flxAutoPartDets.Cols("Product Information").Caption = "Sheffield Stock"
                flxAutoPartDets.Cols("Qty").Width = 50
                flxAutoPartDets.Cols(0).Visible = False
                flxAutoPartDets.Cols("SaleStatus").Visible = False
                flxAutoPartDets.Cols("Sort").Visible = False
                flxAutoPartDets.Cols(5).Visible = False
                flxAutoPartDets.Cols(8).Visible = False
                flxAutoPartDets.Cols(9).Visible = False
                flxAutoPartDets.Cols(12).Visible = False
                flxAutoPartDets.ScrollBars = ScrollBars.Horizontal
            End If
        Catch ex As Exception
            WriteAClog("AlterAPGridCols - " & ex.Message)
        End Try
    End Sub
#End Region

#Region "ADP Connect"
    Private Sub ConnectToADP()
        Try
            If Not System.IO.File.Exists("c:\aconline\veldatix.csv") Then
                System.IO.File.Create("c:\aconline\veldatix.csv").Close()
            End If
            Dim wsdlurl As String
            If System.IO.File.Exists("c:\aconline\FPSwsdl.txt") Then
                Dim FPSwsdlDet As StreamReader
                FPSwsdlDet = System.IO.File.OpenText("c:\aconline\FPSwsdl.txt")
                wsdlurl = FPSwsdlDet.ReadLine
                FPSwsdlDet.Close()
            End If


            If FPSurl <> "" Then
                Dim tmp As String = Me.Text
                Me.Text = "Autocat " & AutocatVer & " (" & SYBEMEXCode & ") Connecting to ADP - Please Wait..."
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
                Dim responseStream As IO.Stream
                Dim request = CType(HttpWebRequest.Create(FPSurl), HttpWebRequest)
                Dim response = CType(request.GetResponse(), HttpWebResponse)
                responseStream = CType(response.GetResponseStream(), IO.Stream)
                responseStream.Close()
                response.Close()
                Me.Text = tmp
                Me.Text = "Autocat " & AutocatVer & " (" & SYBEMEXCode & ") ADP Connected (" & Pcn & ")"
            End If
        Catch
            Me.Text = "Autocat " & AutocatVer & " (" & SYBEMEXCode & ") ADP Connection Failed (" & Pcn & ")"
        End Try


    End Sub

#End Region

#Region "Options"
#Region "Estimates"
    Private Sub btnIncluded_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncluded.Click
        frmEstimate.ShowDialog()
    End Sub
#End Region
#End Region


    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim ver3 As Object, FileL As String = ""
        Dim carLines() As String
        Dim X As Object
        Dim verList3 As Object
        If Not System.IO.File.Exists(Path & "vr8") Then
            CheckVersion("0")
        Else
            verList3 = OpenReader(Path & "vr8")
            ver3 = verList3.ReadLine
            CloseReader(verList3, 1)
            CheckVersion(ver3)
        End If

        If ApartLink Then
            VRMAPSet()
        End If

        If System.IO.File.Exists(Path & "Acm") Then
            FileSystem.SetAttr(Path & "Acm", vbNormal)
            System.IO.File.Delete(Path & "Acm")
        End If

        carLines = Directory.GetFiles(Path, Pcn & "*.html")
        For X = 0 To carLines.Length - 1
            System.IO.File.Delete(carLines(X))
        Next X


        If NetDown Then
            acdatacon.Close()
        End If
        If System.IO.File.Exists(Path & "ecplog.txt") Then
            System.IO.File.Delete(Path & "ecplog.txt")
        End If
        CheckConnection()

        Dim bckURL As Object

        If Not RunBackupURL Then
            ' Without a stored version the backup address is asked for as an update.
            If System.IO.File.Exists(Path & "bckurlv.dl") Then
                Dim bckURLv2 As Object
                bckURLv2 = OpenReader(Path & "bckurlv.dl")
                bckURL = bckURLv2.ReadLine
                CloseReader(bckURLv2, 1)
            Else
                bckURL = "UPDATE"
            End If

                WriteAClog(" quit start   - " & Microsoft.VisualBasic.DateAndTime.Timer)
                'Super-Quick Version
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password, False) & "&MAMc=" & "&V=113"

                Dim bXML As Object = New XmlDocument()
                GetRemoteXML(XmlUrl, bXML, FileL, 0)
                WriteAClog(" quit end   - " & Microsoft.VisualBasic.DateAndTime.Timer)

                Dim XMNodeList As Object
                XMNodeList = bXML.GetElementsByTagName("AC1")
                If XMNodeList.Count > 0 Then
                    Dim bckURLv As Object = XMNodeList.Item(0).InnerText
                    If bckURL <> bckURLv Then
                        If bXML.ChildNodes(1).ChildNodes.Count Then
                            XMNodeList = bXML.GetElementsByTagName("AC")
                            If XMNodeList.Count > 0 Then
                                BackupURL = XMNodeList.Item(0).InnerText
                            End If
                        End If
                    End If
                    XMNodeList = Nothing
                    bXML = Nothing
                    Dim wrt As Object
                    wrt = OpenWriter(Path & "bckurl.dl", False)
                    wrt.WriteLine(BackupURL)
                    CloseWriter(wrt, True)
                    wrt = OpenWriter(Path & "bckurlv.dl", False)
                    wrt.WriteLine(bckURLv)
                    CloseWriter(wrt, True)
                End If
        Else
            RemoveLogin()
        End If
    End Sub

    Private Sub cmdVELDATIX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVELDATIX.Click
        'Link to VELDATIX
        If ApartLink Then
            If flxAutoPartDets.Rows.Count >= 2 Then
                If flxAutoPartDets.Rows(flxAutoPartDets.Row).Item(1) <> String.Empty Then
                    Dim APInfo As New Text.StringBuilder
                    Dim CarEngine As String = String.Empty
                    If Trim(field(cmbVrm.Text, "-", 1)) <> "" Then
                        APInfo.Append(Trim(field(cmbVrm.Text, "-", 1)) & " - ")
                        If NewApCols Then
                            CarEngine = "¥" & CurEngNumber
                        End If
                    End If
                    If lstSelYear.Text <> "" Then
                        APInfo.Append(lstSelYear.Text & " ")
                    End If
                    APInfo.Append(ddCarList.Text & " " & lstSelMod.Text & " ")
                    If lstSelSmod.Text <> "" Then
                        APInfo.Append(lstSelSmod.Text & " ")
                    End If
                    If lstSelEng.Text <> "" Then
                        APInfo.Append(lstSelEng.Text & " ")
                    End If
                    APInfo.Append(CarEngine)
                    Dim PartQty As String = flxAutoPartDets.Rows(flxAutoPartDets.Row).Item(3)
                    If PartQty = "" Then
                        PartQty = "1"
                    End If
                    ACLink.APPassPart(flxAutoPartDets.Rows(flxAutoPartDets.Row).Item(1) & "~" & PartQty & "~" & APInfo.ToString & "~~~~~~~~1")
                End If
            End If
        End If
    End Sub

End Class
End Namespace
