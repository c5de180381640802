' Lets the user enter a user-defined catalogue application for a vehicle and post it as a SOAP
' request, and lets them list, filter, export and delete the applications already stored on the
' server. VehicleDets can be set before the form loads so that Load prefills the entry controls.
' The selection handlers cascade: make fills models, model fills sub-models and engine sizes,
' sub-model narrows the engine sizes, and product group fills sub groups. In list mode GetList
' fills NwDat, the filter combos copy matching rows into NwDatTMP for the grid, and delete reads
' row keys from whichever of the two arrays is bound. Option Compare Text makes the string = and
' <> comparisons in this file case-insensitive, so "(all)" matches "(All)".
Option Compare Text
Imports System.Xml
Imports AutoCAT
Imports C1.Win.C1FlexGrid
Imports System
Imports System.Text
Imports System.Security
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal


Namespace Dalnoren

Public Class frmUserCatDetails

    ''' <summary>
    ''' Prefix for the method name handed to E7000, so each caught exception is tagged with this
    ''' module and the failing method.
    ''' </summary>
    Private Const ModuleName As String = "frmUserCatDetails.vb/"
    ''' <summary>
    ''' Takes one "^"-delimited string with at least twelve parts, in this order: make, model,
    ''' sub-model, engine size, product code, sub product code, year range, model description, part
    ''' number, supplier, position and part description. A missing part raises
    ''' IndexOutOfRangeException from the setter.
    ''' </summary>
    Public WriteOnly Property VehicleDets() As String
        Set(ByVal Value As String)

            Make = Value.Split(New Char() {"^"})(0)
            Model = Value.Split(New Char() {"^"})(1)
            SModel = Value.Split(New Char() {"^"})(2)
            EngS = Value.Split(New Char() {"^"})(3)
            ProdCode = Value.Split(New Char() {"^"})(4)
            SProdCode = Value.Split(New Char() {"^"})(5)
            ' Part 6 holds the year range as month/yy pairs, e.g. "03/95-06/04". The text before
            ' "-" is split on "/" and the second piece is kept, giving "95".
            StartYear = Value.Split(New Char() {"^"})(6).Split(New Char() {"-"})(0).Split(New Char() {"/"})(1)
            ' Two-digit years 51 to 99 become 19xx and every other value becomes 20xx, so "95"
            ' gives "1995", "04" gives "2004" and "50" gives "2050". A non-numeric year throws
            ' from Integer.Parse.
            If Integer.Parse(StartYear) > 50 And Integer.Parse(StartYear) <= 99 Then
                StartYear = "19" & StartYear
            Else
                StartYear = "20" & StartYear
            End If
            ' An end year is only read when the range is longer than seven characters: "03/95" (5
            ' chars) has no end, while "03/95-06/04" (11 chars) does. Without an end year, EndYear
            ' keeps its previous value.
            If Len(Value.Split(New Char() {"^"})(6)) > 7 Then
                EndYear = Value.Split(New Char() {"^"})(6).Split(New Char() {"-"})(1).Split(New Char() {"/"})(1)
                If Integer.Parse(EndYear) > 50 And Integer.Parse(EndYear) <= 99 Then
                    EndYear = "19" & EndYear
                Else
                    EndYear = "20" & EndYear
                End If
            End If

            ModelDesc = Value.Split(New Char() {"^"})(7)
            PartNumber = Value.Split(New Char() {"^"})(8)
            Supplier = Value.Split(New Char() {"^"})(9)
            Pos = Value.Split(New Char() {"^"})(10)
            PartDsc = Value.Split(New Char() {"^"})(11)

        End Set
    End Property
    ''' <summary>
    ''' The fields below hold the parts unpacked by VehicleDets until Load copies them into the
    ''' controls.
    ''' </summary>
    Dim Make As String = String.Empty
    Dim Model As String = String.Empty
    Dim SModel As String = String.Empty
    Dim EngS As String = String.Empty
    Dim ProdCode As String = String.Empty
    Dim SProdCode As String = String.Empty
    Dim StartYear As String = String.Empty
    Dim EndYear As String = String.Empty
    Dim ModelDesc As String = String.Empty
    Dim PartNumber As String = String.Empty
    Dim Supplier As String = String.Empty
    Dim Pos As String = String.Empty
    Dim PartDsc As String = String.Empty
    ''' <summary>
    ''' True when the grid shows the filtered rows in NwDatTMP instead of NwDat. cmdDel uses it to
    ''' decide which array a grid row's DataIndex refers to.
    ''' </summary>
    Dim UseFilterData As Boolean
    ''' <summary>
    ''' NwDat holds every application downloaded by GetList. NwDatTMP holds the subset matching a
    ''' list filter. Both use the column layout given by NewIndex.
    ''' </summary>
    Dim NwDat As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    Dim NwDatTMP As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB()
    ''' <summary>
    ''' Set while GetListData resets the other filter combos, so that their SelectedIndexChanged
    ''' handlers return without starting a second filter pass.
    ''' </summary>
    Dim GettingData As Boolean

    Private Sub frmUserCatDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me, "", "", "")
        SetupScreen()
        ' Prefill only happens when VehicleDets was set. Setting lstMake.Text and then lstMod.Text
        ' depends on the selection handlers refilling the dependent lists, and those handlers
        ' return early while Me.Created is False.
        If Make <> String.Empty Then
            lstMake.Text = Make
            lstMod.Text = Model
            If SModel <> String.Empty Then
                If lstSMod.Items.Count > 0 Then
                    lstSMod.Text = SModel
                End If
            End If
            ' Index 0 of lstEng is the "(All)" entry added by the model handlers, so matching
            ' starts at 1. EngS is reformatted to one decimal ("2" becomes "2.0") so it matches
            ' the "0.0" text of the list items.
            For x = 1 To lstEng.Items.Count - 1
                If lstEng.Items(x).ToString = Double.Parse(EngS).ToString("0.0") Then
                    lstEng.SetItemChecked(x, True)
                End If
            Next
            Dim SelRow As DataRow = Nothing
            ' Single quotes in the code are doubled so that the DataTable filter expression stays
            ' well-formed. The row gives the product and sub-product names, which select the
            ' matching list entries.
            SelRow = ProdCodesDt.Select("SubProdCode = '" & SProdCode.Replace("'", "''") & "'").FirstOrDefault
            If SelRow IsNot Nothing Then
                lstPrgGrp.Text = SelRow.Item("Product")
                lstSubGrp.Text = SelRow.Item("SubProduct")
            End If

            txtYear.Text = StartYear
            txtEndYr.Text = EndYear
            txtModDet.Text = ModelDesc
            txtPrt.Text = PartNumber
            txtSupp.Text = Supplier
            cmbPos.Text = Pos
            txtDescription.Text = PartDsc
        End If

    End Sub

    ''' <summary>
    ''' Fills the make list from column 0 of VehMdAr, loads the fixed position choices and the
    ''' product groups, and sizes the form. Load calls it before prefilling, so the lists exist when
    ''' their Text is set.
    ''' </summary>
    Private Sub SetupScreen()
        Dim X As Integer

        Me.Text = "User Catalogue Details"
        frmUCAT.Top = TwipIt(30)
        frmUCAT.Left = TwipIt(30)
        frmUCAT.Visible = True

        lstMake.Items.Clear()
        'Makes
        For X = 0 To VehMdAr.UpperBound(1)
            lstMake.Items.Add(VehMdAr(X, 0))
        Next X
        lstPrgGrp.Items.Clear()
        cmbPos.Items.Clear()

        cmbPos.Items.Add("FR")
        cmbPos.Items.Add("RR")
        cmbPos.Items.Add("FR Inner")
        cmbPos.Items.Add("FR Outer")

        cmbPos.Items.Add("LH RR")
        cmbPos.Items.Add("RH RR")
        cmbPos.Items.Add("LH FR")
        cmbPos.Items.Add("RH FR")

        cmbPos.Items.Add("Inner")
        cmbPos.Items.Add("Lower")
        cmbPos.Items.Add("Outer")
        cmbPos.Items.Add("Upper")
        ProdGroup(lstPrgGrp)

        Me.Width = TwipIt(12225)
        tdbList.SelectionMode = SelectionModeEnum.ListBox
    End Sub

    ''' <summary>
    ''' Validates the entry fields in order and stops at the first failure, putting focus on that
    ''' control. It then builds the AUCD SOAP envelope by hand and posts it through PostWS. Every
    ''' value put into the XML goes through XmlValue.
    ''' </summary>
    Private Sub cmdSend_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Try
            Dim XtraParams(3, 1) As String
            Dim mString As String = String.Empty
            Dim mD As String = String.Empty
            Dim Enddate As String
            Dim TheList As String
            Dim PG As String = String.Empty, SG As String = String.Empty

            'perform vbChecks
            If txtYear.Text.Trim = String.Empty Then
                MsgBox("Please enter a valid Start year    ", MsgBoxStyle.Information, "Start Year")
                txtYear.Focus()
                Exit Sub
            End If

            If txtYear.Text.Length <> 4 Then
                MsgBox("Start year must be entered in full - example = 2000    ", MsgBoxStyle.Information, "Start Year")
                txtYear.Focus()
                Exit Sub
            End If

            If txtModDet.Text.Trim = String.Empty Then
                MsgBox("Please enter a valid Model Detail Description    ", MsgBoxStyle.Information, "Model Detail")
                txtModDet.Focus()
                Exit Sub
            End If

            If txtPrt.Text.Trim = String.Empty Then
                MsgBox("Please enter a valid Part Number    ", MsgBoxStyle.Information, "Part Number")
                txtPrt.Focus()
                Exit Sub
            End If

            If txtSupp.Text.Trim = String.Empty Then
                MsgBox("Please enter a valid Supplier Name    ", MsgBoxStyle.Information, "Supplier Name")
                txtSupp.Focus()
                Exit Sub
            End If

            If lstMake.Text = String.Empty Then
                MsgBox("Please Select a valid Make    ", MsgBoxStyle.Information, "Vehicle Make")
                lstMake.Focus()
                Exit Sub
            End If

            If lstMod.Text = String.Empty Then
                MsgBox("Please Select a valid Model    ", MsgBoxStyle.Information, "Vehicle Model")
                lstMod.Focus()
                Exit Sub
            End If

            If lstSubGrp.Text = String.Empty Then
                MsgBox("Please Select a valid sub Group    ", MsgBoxStyle.Information, "Sub Group")
                lstSubGrp.Focus()
                Exit Sub
            End If

            If lstEng.CheckedItems.Count = 0 Then
                MsgBox("Please Select a valid Engine size    ", MsgBoxStyle.Information, "Enigne Size")
                lstEng.Focus()
                Exit Sub
            End If

            Dim I As Integer = -1
            ' Finds the first PrsGAr row whose column 2 equals the chosen sub group. Its column 3
            ' becomes the sub group code and its column 1 the product group code. When no row
            ' matches, both codes are sent empty.
            I = PrsGAr.Find(0, 2, lstSubGrp.Items(lstSubGrp.SelectedIndex), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If I >= 0 Then
                SG = PrsGAr(I, 3)
                PG = PrsGAr(I, 1)
            End If

            If txtYear.Text.Trim <> String.Empty Then
                If IsNumeric(txtYear.Text) = False Then
                    MsgBox("Please enter a valid Year", MsgBoxStyle.Information, "Invalid")
                    txtYear.Focus()
                    Exit Sub
                End If
            End If

            ' A count of 1 means lstEng holds only "(All)", so the chosen model offered no sizes.
            ' This happens when the sizes depend on a sub-model that has not been picked yet.
            If lstEng.Items.Count = 1 Then
                MsgBox("This vehicle has no selected engine sizes, this vehicle may have a submodel, if so please select the sub model to display the correct engine sizes.     ", MsgBoxStyle.Information, "Invalid")
                lstSMod.Focus()
                Exit Sub
            End If


            ' Keeps the last two digits of each year, so "1995" and "2004" give "95-04". An empty
            ' end year gives "95-".
            Dim CurDate As String = Strings.Right(txtYear.Text, 2) & "-" & Strings.Right(txtEndYr.Text, 2)

            Enddate = txtEndYr.Text

            ' A blank end year is sent as "3000", so the application has no upper year bound.
            If Enddate.Trim = String.Empty Then
                Enddate = "3000"
            End If

            TheList = String.Empty
            ' Joins the checked sizes from index 1 on, skipping "(All)", as "1.6,2.0,". The
            ' trailing comma is then cut off. The sizes travel in xinfo3, while eng is always sent
            ' as "0".
            For X = 1 To lstEng.Items.Count - 1
                If lstEng.GetItemChecked(X) = True Then
                    TheList = TheList & lstEng.Items(X) & ","
                End If
            Next
            TheList = Strings.Left(TheList, TheList.Length - 1)
            Dim Asd As String = cmbPos.Text

            ' The "&" replacement is written back into txtModDet, so the user sees the changed
            ' text after sending.
            txtModDet.Text = Replace(txtModDet.Text, "&", "amp;")

            Dim sValue As String = ("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf & "  <soap:Body>" & vbCrLf & "    <AUCD xmlns=" & Chr(34) & "https://www.catalogue-service.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf)
            ' xinfo2 carries the second info box and the part description joined by "~". The model
            ' description and info fields go through Capitalise, and the part number is
            ' upper-cased.
            sValue = sValue & ("        <AdminUser>" & XmlValue(UserName) & "</AdminUser>" & vbCrLf & "        <AdminPW>" & XmlValue(Enc.Encr(Password, False)) & "</AdminPW>" & vbCrLf & "        <Mamcode>" & XmlValue(SYBEMEXCode) & "</Mamcode>" & vbCrLf & "        <Manuf>" & XmlValue(lstMake.Text) & "</Manuf>" & vbCrLf & "        <Model>" & XmlValue(lstMod.Text) & "</Model>" & vbCrLf & "        <SModel>" & XmlValue(lstSMod.Text) & "</SModel>" & vbCrLf & "        <ModDesc>" & XmlValue(Capitalise(txtModDet.Text)) & "</ModDesc>" & vbCrLf & "        <Years>" & XmlValue(CurDate) & "</Years>" & vbCrLf & "        <styr>" & XmlValue(txtYear.Text) & "</styr>" & vbCrLf & "        <edyr>" & XmlValue(Enddate) & "</edyr>" & vbCrLf & "        <eng>" & "0" & "</eng>" & vbCrLf & "        <prod>" & XmlValue(PG) & "</prod>" & vbCrLf & "        <subpg>" & XmlValue(SG) & "</subpg>" & vbCrLf & "        <partn>" & XmlValue(txtPrt.Text.ToUpper) & "</partn>" & vbCrLf & "        <xinfo1>" & XmlValue(Capitalise(txtInfo1.Text)) & "</xinfo1>" & vbCrLf & "        <xinfo2>" & XmlValue(Capitalise(txtInfo2.Text) & "~" & txtDescription.Text) & "</xinfo2>" & vbCrLf)
            sValue = sValue & ("        <xinfo3>" & XmlValue(TheList.Trim) & "</xinfo3>" & vbCrLf & "        <bsupp>" & XmlValue(txtSupp.Text) & "</bsupp>" & vbCrLf & "        <proddesc>" & XmlValue(Asd) & "</proddesc>" & vbCrLf & "    </AUCD>" & vbCrLf & "  </soap:Body>" & vbCrLf & "</soap:Envelope>")


            ' Each XtraParams row is a header name in column 0 and its value in column 1, handed
            ' to PostWS with the body. Content-Length is the character count of sValue.
            XtraParams(0, 0) = "Host"
            XtraParams(0, 1) = "www.catalogue-service.example"
            XtraParams(1, 0) = "Content-Type"
            XtraParams(1, 1) = "text/xml; charset=utf-8"
            XtraParams(2, 0) = "Content-Length"
            XtraParams(2, 1) = sValue.Length
            XtraParams(3, 0) = "SOAPAction"
            XtraParams(3, 1) = "https://www.catalogue-service.example/services/ACWeb/AUCD"

            ' On failure mD, which PostWS fills through its argument, is added to the support
            ' message. Focus returns to the make list in both cases, ready for the next entry.
            If PostWS(sValue, XtraParams, "https://www.catalogue-service.example/ACWeb/acweb.asmx", "POST", mString, mD, Nothing) = True Then
                MsgBox("User Application update complete.        ", MsgBoxStyle.Information, "Update")
            Else
                MsgBox("Please contact SYBEMEX Technical Support and quote : " & "User Application Update. " & mD)
            End If

            lstMake.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Nothing becomes an empty element. Any other value has &lt;, &gt;, &amp;, " and ' replaced by
    ''' XML entities, so user text cannot break the envelope.
    ''' </summary>
    Private Shared Function XmlValue(ByVal Value As String) As String
        If Value Is Nothing Then Return String.Empty
        Return SecurityElement.Escape(Value)
    End Function

    ''' <summary>
    ''' Nothing becomes an empty parameter. Any other value is percent-encoded with
    ''' Uri.EscapeDataString so that it can sit inside a query string.
    ''' </summary>
    Private Shared Function UrlValue(ByVal Value As String) As String
        If Value Is Nothing Then Return String.Empty
        Return Uri.EscapeDataString(Value)
    End Function

    Private Sub CmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdCancel.Click

        lstMod.Items.Clear()
        lstSMod.Items.Clear()
        ' Resetting the product group to its first entry raises lstPrgGrp_SelectedIndexChanged,
        ' which refills lstSubGrp for that group. The make list and the position box keep their
        ' current values.
        lstPrgGrp.SelectedIndex = 0
        lstEng.Items.Clear()

        txtYear.Text = String.Empty
        txtEndYr.Text = String.Empty
        txtModDet.Text = String.Empty
        txtPrt.Text = String.Empty
        txtSupp.Text = String.Empty
        txtInfo1.Text = String.Empty
        txtInfo2.Text = String.Empty
        txtInfo3.Text = String.Empty
        lstMake.Focus()
    End Sub

    ''' <summary>
    ''' Switches the form into list mode. The grid is bound to an empty NwDat, and the entry buttons
    ''' are swapped for delete, display and export. Nothing is downloaded until Display (or F2)
    ''' calls GetList.
    ''' </summary>
    Private Sub cmdList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdList.Click
        Try

            NwDat.Clear()
            ' ReDim with an upper row bound of -1 leaves the array with no rows, so the grid shows
            ' an empty list.
            NwDat.ReDim(0, -1, 0, 0)
            UpdateTdbGrid(tdbList, NwDat)
            tdbList.Refresh()
            tdbList.TopRow = tdbList.Rows.Fixed
            frmList.Visible = True
            frmList.Top = 0
            frmList.Left = 0
            frmList.BringToFront()
            cmdSend.Visible = False
            cmdList.Visible = False
            CmdCancel.Visible = False
            cmdDel.Visible = True
            cmdDisplay.Visible = True
            cmdExport.Visible = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' cmdDisplay is only visible in list mode. Quit there hides the list panel, hides the filter
    ''' combos and restores the entry buttons. In entry mode Quit disposes the form.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        If cmdDisplay.Visible = True Then
            frmList.Visible = False
            frmList.Top = 800
            frmList.Left = 800
            frmList.SendToBack()
            cmbLSub.Visible = False
            cmbLMake.Visible = False
            cmbLMod.Visible = False
            cmblPart.Visible = False
            cmdSend.Visible = True
            cmdList.Visible = True
            CmdCancel.Visible = True
            cmdDel.Visible = False
            cmdDisplay.Visible = False
            cmdExport.Visible = False
        Else
            Me.Dispose()
        End If
    End Sub

    Private Sub frmUserCatDetails_FormClosed(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Decides which array the selected grid rows index into, asks for confirmation, then sends one
    ''' update request per selected row. Each request carries that row's logical column 14, the
    ''' first "^" field of the downloaded record. The list is reloaded afterwards.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Try
            Dim X As Integer

            If tdbList.Row < 0 Then Exit Sub
            UseFilterData = False

            ' A filter combo holding a value other than "(All)" means the grid is bound to
            ' NwDatTMP. Each row's DataIndex must then be read from that array rather than from
            ' NwDat.
            If cmbLSub.Text <> String.Empty And cmbLSub.Text <> "(All)" Then
                UseFilterData = True
            End If
            If cmbLMake.Text <> String.Empty And cmbLMake.Text <> "(All)" Then
                UseFilterData = True
            End If
            If cmbLMod.Text <> String.Empty And cmbLMod.Text <> "(All)" Then
                UseFilterData = True
            End If
            If cmblPart.Text <> String.Empty And cmblPart.Text <> "(All)" Then
                UseFilterData = True
            End If

            If MsgBox("Are you sure you want to delete the selected items?       ", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Delete Lines") = MsgBoxResult.No Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            ' The list panel stays disabled while the requests run, so the selection cannot change
            ' under the loop. The Catch block enables it again if a request throws.
            frmList.Enabled = False
            For X = 0 To tdbList.Rows.Selected.Count - 1
                If UseFilterData = True Then
                    XmlUrl = MainUrl & "UpTm?MAMC=" & UrlValue(SYBEMEXCode) & "&Tm=" & UrlValue(NwDatTMP(tdbList.Rows.Selected(X).DataIndex, NewIndex(14))) & "&Mchn=USERC"
                    GetRemoteXML(XmlUrl, Nothing, "", 0)
                Else
                    XmlUrl = MainUrl & "UpTm?MAMC=" & UrlValue(SYBEMEXCode) & "&Tm=" & UrlValue(NwDat(tdbList.Rows.Selected(X).DataIndex, NewIndex(14))) & "&Mchn=USERC"
                    GetRemoteXML(XmlUrl, Nothing, "", 0)
                End If

            Next X
            frmList.Enabled = True

            ' Reloading clears the filter combos and rebinds the full NwDat, so any filter is
            ' dropped after a delete.
            GetList()
        Catch ex As Exception
            frmList.Enabled = True
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the user's applications as XML and splits each AC element's "^"-delimited text
    ''' into one NwDat row. It also resolves the sub group name and collects the distinct values for
    ''' the four filter combos. Any exception ends the load without a message, but the Finally block
    ''' still re-enables Display.
    ''' </summary>
    Private Sub GetList()
        Try
            cmdDisplay.Enabled = False
            Dim X As Integer
            Dim AcNumber As Integer
            Dim XMLString As String = String.Empty
            Dim VVMIXml As XmlNodeList
            Me.Cursor = Cursors.WaitCursor
            ' NewIndex(15) is physical column 5, so that column is hidden in the grid.
            tdbList.Cols(NewIndex(15)).Visible = False

            cmbLSub.Items.Clear()
            cmbLMake.Items.Clear()
            cmbLMod.Items.Clear()
            cmblPart.Items.Clear()
            cmbLSub.Items.Add("(All)")
            cmbLMake.Items.Add("(All)")
            cmbLMod.Items.Add("(All)")
            cmblPart.Items.Add("(All)")
            Label34.Text = "Applications Found : " & 0
            NwDat.Clear()
            ' Twenty-one columns (0 to 20) leave room for the physical columns 0 to 16 that
            ' NewIndex can return.
            NwDat.ReDim(0, -1, 0, 20)

            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UrlValue(UserName) & "&Password=" & UrlValue(Enc.Encr(Password, False)) & "&MAMc=" & UrlValue(SYBEMEXCode) & "&V=35"

            VObjXml = New XmlDocument
            GetRemoteXML(XmlUrl, VObjXml, XMLString, 0)
            If XMLString <> String.Empty Then
                VRMErr = "Parse error = " & XMLString
            End If
            ' A document element with no children is treated as no data, and the grid ends up
            ' empty. The array rows are sized from the number of AC elements before they are
            ' filled.
            If VObjXml.ChildNodes(1).ChildNodes.Count <> 0 Then
                VVMIXml = VObjXml.GetElementsByTagName("AC")
                NwDat.ReDim(0, VVMIXml.Count - 1, 0, 20)
                For X = 0 To VVMIXml.Count - 1
                    NwDat(X, NewIndex(1)) = [field](VVMIXml.Item(X).InnerText, "^", 3)
                    NwDat(X, NewIndex(2)) = [field](VVMIXml.Item(X).InnerText, "^", 4)
                    NwDat(X, NewIndex(3)) = [field](VVMIXml.Item(X).InnerText, "^", 5)
                    ' The description field comes back with "Amp;" where the sender had "&", and
                    ' it is turned back here.
                    NwDat(X, NewIndex(4)) = Replace([field](VVMIXml.Item(X).InnerText, "^", 6), "Amp;", "&")

                    NwDat(X, NewIndex(6)) = [field](VVMIXml.Item(X).InnerText, "^", 7)
                    ' Engine size is normalised with Val and "0.0", so "2" and "2.00" both show as
                    ' "2.0".
                    NwDat(X, NewIndex(7)) = Format(Val([field](VVMIXml.Item(X).InnerText, "^", 8)), "0.0", False)
                    NwDat(X, NewIndex(8)) = [field](VVMIXml.Item(X).InnerText, "^", 10)
                    NwDat(X, NewIndex(9)) = [field](VVMIXml.Item(X).InnerText, "^", 11)
                    NwDat(X, NewIndex(10)) = [field](VVMIXml.Item(X).InnerText, "^", 12)
                    NwDat(X, NewIndex(11)) = [field](VVMIXml.Item(X).InnerText, "^", 15)
                    NwDat(X, NewIndex(5)) = [field](VVMIXml.Item(X).InnerText, "^", 7)
                    NwDat(X, NewIndex(13)) = [field](VVMIXml.Item(X).InnerText, "^", 14)
                    ' Logical column 14 holds field 1, the key that cmdDel sends when a row is
                    ' deleted.
                    NwDat(X, NewIndex(14)) = [field](VVMIXml.Item(X).InnerText, "^", 1)

                    NwDat(X, NewIndex(12)) = [field](VVMIXml.Item(X).InnerText, "^", 14)


                    AcNumber = -1
                    ' Field 9 is looked up in column 3 of PrsGAr. On a match, the sub group name
                    ' in column 2 goes into logical column 0, which the sub group filter reads.
                    ' Without a match, that cell stays empty and is not offered as a filter value.
                    AcNumber = PrsGAr.Find(0, 3, [field](VVMIXml.Item(X).InnerText, "^", 9), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If AcNumber >= 0 Then
                        NwDat(X, NewIndex(0)) = CStr(PrsGAr(AcNumber, 2))
                    End If

                    ' InList keeps each combo free of duplicates, so a make shared by ten
                    ' applications is listed once.
                    If Not NwDat(X, NewIndex(0)) Is Nothing AndAlso InList(cmbLSub, NwDat(X, NewIndex(0)), False) = False Then
                        cmbLSub.Items.Add(NwDat(X, NewIndex(0)))
                    End If

                    'Load up other combo boxes
                    If Not NwDat(X, NewIndex(1)) Is Nothing AndAlso InList(cmbLMake, NwDat(X, NewIndex(1)), False) = False Then
                        cmbLMake.Items.Add(NwDat(X, NewIndex(1)))
                    End If
                    If Not NwDat(X, NewIndex(2)) Is Nothing AndAlso InList(cmbLMod, NwDat(X, NewIndex(2)), False) = False Then
                        cmbLMod.Items.Add(NwDat(X, NewIndex(2)))
                    End If
                    If Not NwDat(X, NewIndex(8)) Is Nothing AndAlso InList(cmblPart, NwDat(X, NewIndex(8)), False) = False Then
                        cmblPart.Items.Add(NwDat(X, NewIndex(8)))
                    End If

                Next
            End If
            VObjXml = Nothing


            UpdateTdbGrid(tdbList, NwDat)
            ' Selects the first row after the grid is bound.
            SetRow(tdbList, 0, False, False)
            tdbList.Rows(tdbList.Row).Selected = True

            tdbList.Refresh()
            tdbList.TopRow = tdbList.Rows.Fixed
            cmbLSub.Visible = True
            cmbLMake.Visible = True
            cmbLMod.Visible = True
            cmblPart.Visible = True

            ' UpperBound(1) is -1 for an empty array, so the label shows 0 in that case.
            Label34.Text = "Applications Found : " & NwDat.UpperBound(1) + 1
        Catch
        Finally
            cmdDisplay.Enabled = True
            Me.Cursor = Cursors.Arrow
        End Try


    End Sub

    ''' <summary>
    ''' Maps a logical column to its physical column in NwDat and NwDatTMP. Index 15 maps to 5,
    ''' indexes 5 to 14 move up by one, and all others are unchanged. For example, NewIndex(5) = 6,
    ''' NewIndex(14) = 15, NewIndex(15) = 5 and NewIndex(0) = 0.
    ''' </summary>
    Private Function NewIndex(ByVal Index As Byte) As Byte
        NewIndex = Index
        Try
            If Index = 15 Then
                NewIndex = 5
            ElseIf Index >= 5 And Index < 15 Then
                NewIndex = Index + 1
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

    Private Sub cmdDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click
        GetList()
    End Sub

    ''' <summary>
    ''' Each filter handler sets its combo's width, then filters unless GettingData shows that
    ''' GetListData itself changed the selection.
    ''' </summary>
    Private Sub cmbLSub_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLSub.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            cmbLSub.Width = TwipIt(1005)

            If GettingData = True Then Exit Sub
            GetListData(cmbLSub.Text, String.Empty, cmbLSub)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbLMake_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLMake.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            cmbLMake.Width = TwipIt(915)
            If GettingData = True Then Exit Sub
            ' This handler also sets UseFilterData. The other three filter handlers leave it
            ' alone, and cmdDel works it out again from the combo texts in any case.
            UseFilterData = True
            GetListData(cmbLMake.Text, String.Empty, cmbLMake)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbLMod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLMod.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            cmbLMod.Width = TwipIt(890)
            If GettingData = True Then Exit Sub
            GetListData(cmbLMod.Text, String.Empty, cmbLMod)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmblPart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblPart.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            cmblPart.Width = TwipIt(1170)
            If GettingData = True Then Exit Sub
            GetListData(cmblPart.Text, String.Empty, cmblPart)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the list on one column chosen by the combo's name: sub group is logical 0, make 1,
    ''' model 2, part 8. The other three combos are cleared first, so only one filter applies at a
    ''' time. Cmbl is not read.
    ''' </summary>
    Public Sub GetListData(ByVal Stext As String, ByVal Cmbl As String, ByRef cname As ComboBox)
        Try

            Me.Cursor = Cursors.WaitCursor
            GettingData = True
            'walk through the list and get the rows containing the selected values.
            'load these rows into the temp array then populate the grid - then load the list.
            Dim Fld As Byte
            If cname.Name = "cmbLSub" Then
                Fld = 0
                cmbLMake.SelectedIndex = -1
                cmbLMod.SelectedIndex = -1
                cmblPart.SelectedIndex = -1
            End If
            If cname.Name = "cmbLMake" Then
                Fld = 1
                cmbLSub.SelectedIndex = -1
                cmbLMod.SelectedIndex = -1
                cmblPart.SelectedIndex = -1
            End If
            If cname.Name = "cmbLMod" Then
                Fld = 2
                cmbLSub.SelectedIndex = -1
                cmbLMake.SelectedIndex = -1
                cmblPart.SelectedIndex = -1
            End If
            If cname.Name = "cmblPart" Then
                Fld = 8
                cmbLSub.SelectedIndex = -1
                cmbLMake.SelectedIndex = -1
                cmbLMod.SelectedIndex = -1
            End If
            ' "(All)" rebinds the full NwDat and leaves NwDatTMP as it was. The other combos have
            ' been cleared, so cmdDel will then read from NwDat.
            If Stext = "(All)" Then
                UpdateTdbGrid(tdbList, NwDat)
                tdbList.Refresh()
                SetRow(tdbList, 0, False, False)
                Me.Cursor = Cursors.Default
                GettingData = False
                Exit Sub
            Else
                NwDatTMP.Clear()
                ' NwDatTMP is rebuilt from empty on each pass. One row is appended per match and
                ' all columns are copied, so its layout matches NwDat.
                NwDatTMP.ReDim(0, -1, 0, 20)
                Dim RowCnt As Integer = -1
                Dim I As Integer
                Dim Y As Integer

                For I = 0 To NwDat.UpperBound(1)
                    ' A case-insensitive match on the chosen logical column; empty cells never
                    ' match a non-empty filter.
                    If NwDat(I, NewIndex(Fld)) = Stext Then
                        'Limit range of data
                        RowCnt += 1

                        NwDatTMP.AppendRows(1)
                        For Y = 0 To NwDat.UpperBound(2) 'Second Grid
                            NwDatTMP(RowCnt, Y) = NwDat(I, Y)
                        Next Y
                    End If
                Next I
                UpdateTdbGrid(tdbList, NwDatTMP)
                tdbList.Refresh()
                SetRow(tdbList, 0, False, False)
                GettingData = False
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Finds the Mf entry whose first attribute matches the chosen make and stores its child nodes
    ''' in Md. The distinct, trimmed first attributes of those children become the model list. The
    ''' model and sub-model handlers later index Md by lstMod.SelectedIndex, so they depend on Md
    ''' being set here first.
    ''' </summary>
    Private Sub lstMake_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMake.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub

            Dim X As Integer

            lstMod.Items.Clear()
            lstEng.Items.Clear()
            For X = 0 To Mf.Count - 1
                If UCase(Mf(X).Attributes(0).Value) = UCase(lstMake.Text) Then Exit For
            Next X

            Md = Mf(X).ChildNodes
            For X = 0 To Md.Count - 1
                If InList(lstMod, Trim(Md(X).Attributes.Item(0).Value), False) = False Then
                    lstMod.Items.Add(Trim(Md(X).Attributes.Item(0).Value))
                End If
            Next X
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the sub-model and engine-size lists for the chosen model. ECode picks which
    ''' attribute of the Md entry is read: index 1 when the entry has exactly two attributes,
    ''' otherwise index 2. "(All)" is always put at index 0 of lstEng.
    ''' </summary>
    Private Sub lstMod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMod.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            Dim X As Integer
            Dim Y As String
            Dim ECode As Integer
            lstSMod.Items.Clear()
            lstEng.Items.Clear()
            lstEng.Items.Add("(All)")

            ECode = 2

            If Md(lstMod.SelectedIndex).Attributes.Count = 2 Then

                ECode = 1

            End If


            ' The ECode attribute is read as "^"-separated pieces. A piece containing "~" names a
            ' sub-model in its second "~" part, and each name is added once.
            If Trim(Md(lstMod.SelectedIndex).Attributes(ECode).Value) <> String.Empty Then
                For X = 1 To field_max(Md(lstMod.SelectedIndex).Attributes.Item(ECode).Value, "~") + 1
                    Y = [field](Md(lstMod.SelectedIndex).Attributes.Item(ECode).Value, "^", X)
                    If InStr(Y, "~") > 0 Then
                        If [field](Y, "~", 2) <> String.Empty Then
                            If InList(lstSMod, Trim([field](Y, "~", 2)), False) = False Then
                                lstSMod.Items.Add([field](Y, "~", 2))
                            End If
                        End If
                    End If

                Next X

                ' When ECode is 2, the engine sizes come from attribute 1. Each comma part's first
                ' "^" field gives a size, zero values are skipped and the rest are shown as "0.0".
                For X = 1 To field_max(Md(lstMod.SelectedIndex).Attributes.Item(1).InnerText, ",") + 1
                    If ECode <> 1 Then
                        If Val([field]([field](Md(lstMod.SelectedIndex).Attributes.Item(1).Value, ",", X), "^", 1)) <> 0 Then
                            If InList(lstEng, [field]([field](Md(lstMod.SelectedIndex).Attributes.Item(1).Value, ",", X), "^", 1), False) = False Then
                                lstEng.Items.Add(Format(Val([field]([field](Md(lstMod.SelectedIndex).Attributes.Item(1).Value, ",", X), "^", 1)), "0.0", False))
                            End If
                        End If
                    End If
                Next X
            End If
            ' When the model has no sub-models, every comma part of attribute 1 is taken as an
            ' engine size. Formatted duplicates are skipped.
            If lstSMod.Items.Count <= 0 Then

                For X = 1 To field_max(Md(lstMod.SelectedIndex).Attributes.Item(1).Value, ",") + 1
                    If InList(lstEng, Format(Val([field](Md(lstMod.SelectedIndex).Attributes.Item(1).Value, ",", X)), "0.0", False), False) = False Then
                        lstEng.Items.Add(Format(Val([field](Md(lstMod.SelectedIndex).Attributes.Item(1).Value, ",", X)), "0.0", False))
                    End If


                Next X


            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the sub group list with column 2 of every PrsGAr row whose column 0 equals the chosen
    ''' product group. Each Find starts one row past the last hit, and the loop ends when Find
    ''' returns -1 or the start passes the last row.
    ''' </summary>
    Private Sub lstPrgGrp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPrgGrp.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            Dim I As Integer
            Dim MtCodeC As Boolean = False
            lstSubGrp.Items.Clear()
            I = -1
            I = PrsGAr.Find(0, 0, lstPrgGrp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If I >= 0 Then
                lstSubGrp.Items.Add(PrsGAr(I, 2))
                While MtCodeC = False
                    I = I + 1
                    If I > PrsGAr.UpperBound(1) Then Exit While
                    I = PrsGAr.Find(I, 0, lstPrgGrp.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If I = -1 Then
                        MtCodeC = True
                    Else
                        lstSubGrp.Items.Add(PrsGAr(I, 2))
                    End If
                End While

            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the engine sizes for the chosen sub-model from two sources. The first is each Sm
    ''' node whose first comma field equals the model name, which adds its second field. The second
    ''' is the ECode piece whose second "~" part equals the sub-model, whose first "~" part is a
    ''' comma list of sizes. Processing stops at the first matching piece.
    ''' </summary>
    Private Sub lstSMod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSMod.SelectedIndexChanged
        Try
            If Not Me.Created Then Exit Sub
            Dim X As Integer
            Dim Y As String
            Dim ECode As Integer
            Dim Z As Integer = 0
            If lstSMod.Items.Count > 0 Then
                lstEng.Items.Clear()
                lstEng.Items.Add("(All)")
                ECode = 2
                If Md(lstMod.SelectedIndex).Attributes.Count = 2 Then
                    ECode = 1
                End If
                DoingEvents = True
                ' Pending window messages are processed before the model's child nodes are read,
                ' with DoingEvents raised for the duration of the call.
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False
                Sm = Md(lstMod.SelectedIndex).ChildNodes

                For X = 0 To Sm.Count - 1

                    If Trim([field](Sm.Item(X).InnerText, ",", 1)) = lstMod.Text Then
                        If InList(lstEng, [field](Sm.Item(X).InnerText, ",", 2), False) = False Then
                            lstEng.Items.Add(Format(Val([field](Sm.Item(X).InnerText, ",", 2)), "0.0", False))
                        End If
                    End If

                Next X

                If field_max(Md(lstMod.SelectedIndex).Attributes.Item(ECode).Value, "~") > 0 Then

                    For X = 1 To field_max(Md(lstMod.SelectedIndex).Attributes.Item(ECode).Value, "~") + 1
                        Y = [field](Md(lstMod.SelectedIndex).Attributes.Item(ECode).Value, "^", X)
                        If InStr(Y, "~") > 0 Then
                            If [field](Y, "~", 2) = lstSMod.Text Then

                                Y = [field](Y, "~", 1)

                                For Z = 1 To field_max(Y, ",") + 1
                                    If InList(lstEng, Format(Val([field](Y, ",", Z)), "0.0", False), False) = False Then
                                        lstEng.Items.Add(Format(Val([field](Y, ",", Z)), "0.0", False))
                                    End If
                                Next Z
                                Exit For
                            End If
                        End If
                    Next X
                End If

            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try


    End Sub

    ''' <summary>
    ''' The function keys depend on the mode. F2 runs Display in list mode and Send otherwise, and
    ''' F3 runs Delete in list mode and Cancel otherwise. F4 opens the list, F5 exports and Escape
    ''' quits.
    ''' </summary>
    Private Sub frmUserCatDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F2
                If frmList.Visible = True Then
                    cmdDisplay.PerformClick()
                Else
                    cmdSend.PerformClick()
                End If

            Case Keys.F3
                If frmList.Visible = True Then
                    cmdDel.PerformClick()
                Else
                    CmdCancel.PerformClick()
                End If

            Case Keys.F4
                cmdList.PerformClick()
            Case Keys.F5
                cmdExport.PerformClick()
            Case Keys.Escape
                cmdQuit.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Item 0, "(All)", acts as a master checkbox: selecting it copies its checked state to every
    ''' other engine size.
    ''' </summary>
    Private Sub lstEng_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEng.SelectedValueChanged
        If lstEng.SelectedItem IsNot Nothing AndAlso lstEng.SelectedItem.ToString.ToUpper = "(ALL)" Then

            If lstEng.GetItemChecked(lstEng.SelectedIndex) = True Then
                For I = 1 To lstEng.Items.Count - 1
                    lstEng.SetItemChecked(I, True)
                Next

            Else ' False 
                For I = 1 To lstEng.Items.Count - 1
                    lstEng.SetItemChecked(I, False)
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the grid as it is currently shown, filtered or not, as a tab-delimited file named
    ''' UserCatDetails.txt in the application's startup folder. Each export overwrites that file.
    ''' Failures are logged through WriteAClog instead of E7000.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            tdbList.SaveGrid(Application.StartupPath & "\" & "UserCatDetails.txt", FileFormatEnum.TextTab)
            MsgBox("Notes exported to --> " & Application.StartupPath & "\" & "UserCatDetails.txt", MsgBoxStyle.Information, "Catalogue Note Maintenance")
        Catch ex As Exception
            WriteAClog("cmdExport_Click - " & ex.Message)
        End Try

    End Sub

End Class
End Namespace
