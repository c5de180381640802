' Passes the part chosen in the catalogue to the linked application through ACLink and records the
' sale. When SYBEMEXCode starts with "APLL", the part comes from flxCatParts and is sent with a
' plug-based quantity and a vehicle description, and the method stops. Otherwise the current row
' of flxAutoPartDets is checked (quantity, free stock, password above 100), the user may be asked
' about printing the registration and catalogue notes, and a tilde-delimited string is sent
' through APPassPart. The row is then marked SOLD, two sale records go to the web service and a
' line is added to the "Included" table. Option Compare Text makes every string = and <> here
' case-insensitive, so "sold", "own" or "plug-fi" match too.
Option Compare Text

Imports Autocat.Globals
Imports System.IO.File
Imports System.Drawing.Printing
Imports EO.Pdf
Imports C1.C1Excel
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Text
Imports CFETAwebservices.CFETAwebservices
Imports XArrayDBObject.XArrayDBObject
Imports System.Linq
Imports WebServer.SybemexService

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    ''' <summary>
    ''' AddPrice only matters in the non-APLL path, where it adds column 6 of the detail row to the
    ''' string sent to ACLink. Any exception inside is caught and shown to the user, never rethrown.
    ''' </summary>
    Private Sub APInclude(Optional ByVal AddPrice As Boolean = False)

        Try
            WriteAClog("apinclude start")
            WriteAClog("ACLINK.OPER=" & ACLink.OpCode)

            Dim z As Object
            Dim MyString As New System.Text.StringBuilder

            Dim PartNum As String
            Dim Qty As Integer
            Dim PPrice As Double
            Dim ApplStr As String
            Dim SBack As Integer
            Dim SStr As String
            Dim VrmToPut As Boolean
            Dim BraShop As String
            Dim oiExtra As String
            Dim OutString As String
            Dim RECSNewString As String
            Dim RECSSaleAl As String
            Dim SearchKey1 As String
            Dim ProdLine As String
            Dim x As Integer
            Dim PJudge As String
            Dim rowCnt As Integer
            Dim noteRow As DataRow
            Dim SetFoc As Boolean
            Dim y As Integer
            Dim rowSelPart As C1.Win.C1FlexGrid.Row
            Dim cInc As Integer
            Dim tPart As String
            Dim cPlug As Integer
            Dim nn As Integer

            ' Sec, Note, ProdCode and the SYBEMEXKey columns always come from the current
            ' flxCatParts row, while the non-APLL path takes the part number and quantity from
            ' flxAutoPartDets, so both grids must be positioned on the same part.
            rowSelPart = flxCatParts.Rows(flxCatParts.Row)

            cInc = 0

            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then

                Dim disFile As String = ""

                PartNum = rowSelPart("Part Number")

                ' Vehicle description: registration (spaces removed in this path only), then year,
                ' make, model, sub-model and engine, each followed by a space. Empty year,
                ' sub-model or engine values are skipped.
                If Trim(field(cmbVRM.Text, "-", 1)) <> "" Then MyString.Append(Trim(field(cmbVRM.Text, "-", 1).Replace(" ", "")) & " - ")
                If lstSelYear.Text <> "" Then MyString.Append(lstSelYear.Text & " ")
                MyString.Append(ddCarList.Text & " " & lstSelMod.Text & " ")
                If lstSelSmod.Text <> "" Then MyString.Append(lstSelSmod.Text & " ")
                If lstSelEng.Text <> "" Then MyString.Append(lstSelEng.Text & " ")

                ' Adds CarWebKey after a "~" as a further field of the description.
                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    MyString.Append("~" & CarWebKey)
                End If

                'Part was sold to the client now we best find out how many from plug info.
                cPlug = 1
                ' Only "PLUG-FI" parts from a section other than "OWN" read a quantity from
                ' supplier info. All other parts keep cPlug at 1.
                If lblInfo.Text = "PLUG-FI" Then
                    If Not rowSelPart("SEC") = "OWN" Then

                        ' Looks up the part's Sec in SuppInfo. A negative result means it was not
                        ' found, so cPlug stays 1.
                        cInc = SuppInfo.Find(0, 0, rowSelPart("Sec"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)

                        If cInc >= 0 Then
                            ' The first supplier column whose text contains "PLUG" picks the
                            ' matching xinfo column of the part row. For example, a match in
                            ' column 3 reads "xinfo3". A non-numeric value there throws and is
                            ' reported by the Catch.
                            For nn = 1 To SuppInfo.UpperBound(2)
                                If SuppInfo(cInc, nn) IsNot Nothing Then
                                    If CStr(SuppInfo(cInc, nn)).ToUpper.Contains("PLUG") Then
                                        cPlug = rowSelPart("xinfo" & nn) 'get the unit on invoice quantity here for the plug
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                    End If
                End If

                ' For example, part "ABC1" with cPlug 4 sends "ABC1~4~" followed by the vehicle
                ' description.
                tPart = PartNum & "~" & cPlug & "~" & MyString.ToString

                ACLink.APPassPart(tPart)
                WriteAClog("APPassPart - " & tPart)
                ' Leaving here skips the closing log line and the final ForceForegroundWindow
                ' call.
                Exit Sub
            End If

            ' Needs a selected row, at least one row besides the first, and a bound data source.
            If flxAutoPartDets.Row > -1 AndAlso flxAutoPartDets.Rows.Count > 1 AndAlso IsNothing(flxAutoPartDets.DataSource) = False Then

                If flxAutoPartDets.Rows(flxAutoPartDets.Row)("Part Number").ToString.ToLower = "product not found" Then Exit Sub

                ' A Qty of "SOLD" marks a part already passed on, so the same row cannot be
                ' included twice.
                If flxAutoPartDets.Rows(flxAutoPartDets.Row)("Qty") <> "SOLD" Then

                    rowCnt = flxAutoPartDets.Row
                    PartNum = flxAutoPartDets.Rows(rowCnt)("Part Number")
                    oiExtra = ""
                    VrmToPut = True
                    ApplStr = ""
                    BraShop = ""
                    ' An empty Qty means 1. A non-integer is cleared and rejected. With UseARnC
                    ' any valid entry becomes 1.
                    If flxAutoPartDets.Rows(rowCnt)("Qty") <> "" Then
                        If Not Integer.TryParse(flxAutoPartDets.Rows(rowCnt)("Qty"), Qty) Then
                            flxAutoPartDets.Rows(rowCnt)("Qty") = ""
                            MsgBox("Invalid Entry", MsgBoxStyle.Exclamation)
                            Exit Sub
                        Else
                            If UseARnC Then Qty = "1"
                        End If
                    Else : Qty = "1"
                    End If

                    ' A missing or unparseable Cust1 price gives 0, so the Included line shows a
                    ' zero extended price.
                    If Not Double.TryParse(flxAutoPartDets.Rows(rowCnt)("Cust1"), PPrice) Then
                        PPrice = 0.0
                    End If

                    ' Unlike the APLL path, spaces stay in the registration here. With NewApCols,
                    ' "¥" and the engine number are appended at the very end of the description.
                    If Trim(field(cmbVRM.Text, "-", 1)) <> "" Then
                        MyString.Append(Trim(field(cmbVRM.Text, "-", 1)) & " - ")
                        If NewApCols Then
                            oiExtra = "¥" & CurEngNumber
                        End If
                    End If

                    If lstSelYear.Text <> "" Then MyString.Append(lstSelYear.Text & " ")
                    MyString.Append(ddCarList.Text & " " & lstSelMod.Text & " ")
                    If lstSelSmod.Text <> "" Then MyString.Append(lstSelSmod.Text & " ")
                    If lstSelEng.Text <> "" Then MyString.Append(lstSelEng.Text & " ")

                    If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                        MyString.Append("~" & CarWebKey)
                    End If

                    MyString.Append(oiExtra)

                    ' Part numbers starting with "*" skip the stock checks. An empty part number
                    ' would make Substring throw.
                    If PartNum.Substring(0, 1) <> "*" Then
                        ACLink.APUoiCheck(PartNum, Qty)
                        WriteAClog("APUoiCheck-" & PartNum & "-" & Qty.ToString)
                        ' SBack 2 adds "B" after the quantity (e.g. "5B"), and 0 carries on. Any
                        ' other value abandons the include after pumping messages and restoring
                        ' focus.
                        ACLink.APFreeChk(Branch, PartNum, Qty, SBack)
                        WriteAClog("APFreeChk-" & Branch & "-" & PartNum & "-" & Qty.ToString & "-" & SBack.ToString)
                        If SBack = 2 Then
                            BraShop = "B"
                        ElseIf Not SBack = 0 Then
                            DoingEvents = True
                            Application.DoEvents()
                            DoingEvents = False

                            ' This focus pattern repeats below: if OpCode is not "<APFOCUS>" the
                            ' form is forced to the foreground, otherwise OpCode is reset to Oper.
                            If Not ACLink.OpCode = "<APFOCUS>" Then
                                ForceForegroundWindow(Me.Handle.ToInt32)
                            Else
                                ACLink.OpCode = Oper
                            End If

                            Exit Sub
                        End If
                    End If

                    ' Quantities over 100 go through APPassword with "1023". A non-zero SBack
                    ' abandons the include.
                    If Qty > 100 Then
                        ACLink.APPassword("1023", SBack)
                        WriteAClog("APPassword-" & SBack.ToString)
                        If Not SBack = 0 Then
                            DoingEvents = True
                            Application.DoEvents()
                            DoingEvents = False

                            If Not ACLink.OpCode = "<APFOCUS>" Then
                                ForceForegroundWindow(Me.Handle.ToInt32)
                            Else
                                ACLink.OpCode = Oper
                            End If

                            Exit Sub
                        End If
                    End If

                    ' With PrnVrm the registration is left off the invoice unless the user answers
                    ' Yes. An empty VRM box means no question and no registration.
                    If PrnVrm Then
                        WriteAClog("apinclude - PrnVRM = True")
                        VrmToPut = False
                        If Trim(cmbVRM.Text) <> String.Empty Then
                            WriteAClog("apinclude - PrnVRM = True - Trim(cmbVrm.Text) <> String.Empty")
                            DoingEvents = True
                            Application.DoEvents()
                            DoingEvents = False

                            If Not ACLink.OpCode = "<APFOCUS>" Then
                                WriteAClog("apinclude - PrnVRM = True - Trim(cmbVrm.Text) <> String.Empty = ACLink.OpCode <> ""<APFOCUS>"" - Me.Handle.ToInt32")
                                ForceForegroundWindow(Me.Handle.ToInt32)
                            Else
                                WriteAClog("apinclude - PrnVRM = True - Trim(cmbVrm.Text) <> String.Empty = ACLink.OpCode = ""<APFOCUS>"" - Oper")
                                ACLink.OpCode = Oper
                            End If

                            If MsgBox("Do you want to Print the Registration (" & Trim(field(cmbVRM.Text, "-", 1)) & ") on the invoice?    ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Print VRM") = MsgBoxResult.Yes Then VrmToPut = True
                        End If
                    End If

                    OutString = String.Empty
                    ' After ShowNote runs, the rows of the flxCatNotes table are joined with CRLF.
                    ' On Yes, the breaks become " / " and the trailing one is dropped, so notes
                    ' "A" and "B" give "A / B".
                    If PrnNote = 1 Then
                        WriteAClog("apinclude - PrnNote = 1")
                        If rowSelPart("Note") = "1" Then
                            WriteAClog("apinclude - PrnNote = 1 - partRow(""Note"") = ""1""")
                            DoingEvents = True
                            Application.DoEvents()
                            DoingEvents = False

                            If Not ACLink.OpCode = "<APFOCUS>" Then
                                WriteAClog("apinclude - PrnNote = 1 - partRow(""Note"") = ""1"" - ACLink.OpCode <> ""<APFOCUS>"" DOES NOTHING")
                            Else
                                WriteAClog("apinclude - PrnNote = 1 - partRow(""Note"") = ""1"" - ACLink.OpCode = ""<APFOCUS>""")
                                ACLink.OpCode = Oper
                            End If
                            WriteAClog("msg to print catalogue note on invoice")
                            ShowNote(rowSelPart("Sec"), rowSelPart("Part Number"), ddCarList.Text, lstSelMod.Text, lstSelSmod.Text, lstSelEng.Text, lstSelYear.Text, False)
                            For Each noteRow In CType(flxCatNotes.DataSource, DataTable).Rows
                                OutString &= noteRow.Item("Note") & vbCrLf
                            Next

                            If MsgBox("Do you want to Print Catalogue note on the invoice?    ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Print note") = MsgBoxResult.Yes Then
                                WriteAClog("apinclude - PrnNote = 1 - partRow(""Note"") = ""1"" - Print Note On Invoice")
                                ShowNote(rowSelPart("Sec"), rowSelPart("Part Number"), ddCarList.Text, lstSelMod.Text, lstSelSmod.Text, lstSelEng.Text, lstSelYear.Text, True)
                                OutString = OutString.Replace(vbCrLf, " / ")
                                If OutString.LastIndexOf(" / ") >= 0 Then OutString = OutString.Remove(OutString.LastIndexOf(" / "))
                                ' SetFoc is True only for the EPS and ECPL codes after a Yes, and
                                ' always True after a No.
                                SetFoc = If(SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL", True, False)
                            Else
                                SetFoc = True
                            End If
                        End If
                    End If

                    ' Replaces any note text built above with a numbered list, shown in a message
                    ' box when NoteMsgBox is 1. With no note rows, LastIndexOf returns -1 and
                    ' Remove throws into the Catch.
                    If ShowNoteINC = 1 Then
                        WriteAClog("apinclude - ShowNoteINC = 1")
                        If rowSelPart("Note") = "1" Then
                            WriteAClog("apinclude - ShowNoteINC = 1 - partRow(""Note"") = ""1""")
                            ShowNote(rowSelPart("Sec"), rowSelPart("Part Number"), ddCarList.Text, lstSelMod.Text, lstSelSmod.Text, lstSelEng.Text, lstSelYear.Text, False)
                            pnlCatNote.Visible = True
                            If NoteMsgBox = 1 Then
                                WriteAClog("apinclude - ShowNoteINC = 1 - partRow(""Note"") = ""1"" - NoteMsgBox = 1")
                                OutString = ""
                                y = 0
                                For Each noteRow In CType(flxCatNotes.DataSource, DataTable).Rows
                                    y = y + 1
                                    OutString &= y & " - " & noteRow.Item("Note") & vbCrLf
                                Next
                                MsgBox(OutString, MsgBoxStyle.Information, "Catalog Note")
                                OutString = OutString.Replace(vbCrLf, " / ")
                                OutString = OutString.Remove(OutString.LastIndexOf(" / "))
                            End If
                        End If
                    End If

                    If CBool(AddPrice) = True Then
                        WriteAClog("apinclude - AddPrice = True")
                        ' The seven tildes place column 6 of the detail row in a fixed later
                        ' position of the string.
                        ApplStr = "~~~~~~~" & flxAutoPartDets.Rows(rowCnt)(6)
                    End If

                    ' There are four layouts. For example, part "X1", Qty 2, "B" flag, no note and
                    ' no VRM gives "X1~2B". A note without VRM gives "X1~2B~, note~" and drops
                    ' ApplStr.
                    RECSNewString = ""
                    If Not OutString = "" Then
                        WriteAClog("apinclude - CNote <> """"")
                        If VrmToPut Then
                            WriteAClog("apinclude - CNote <> """""" - PThisVRM = True")
                            RECSNewString = PartNum & "~" & Qty & BraShop & "~" & MyString.ToString & ", " & OutString & ApplStr
                        Else
                            WriteAClog("apinclude - CNote <> """""" - PThisVRM = False")
                            RECSNewString = PartNum & "~" & Qty & BraShop & "~, " & OutString & "~"
                        End If
                    Else
                        WriteAClog("apinclude - CNote = """"")
                        If VrmToPut Then
                            WriteAClog("apinclude - CNote = """""" - PThisVRM = True")
                            RECSNewString = PartNum & "~" & Qty & BraShop & "~" & MyString.ToString & ApplStr
                        Else
                            WriteAClog("apinclude - CNote = """""" - PThisVRM = False")
                            RECSNewString = PartNum & "~" & Qty & BraShop & ApplStr
                        End If
                    End If

                    ACLink.APPassPart(RECSNewString)
                    WriteAClog("apinclude - APPassPart - " & RECSNewString)

                    If Not ACLink.OpCode = "<APFOCUS>" Then
                        WriteAClog("apinclude - ACLink.OpCode <> ""<APFOCUS>""")
                    Else
                        WriteAClog("apinclude - ACLink.OpCode = ""<APFOCUS>""")
                        ACLink.OpCode = Oper
                    End If

                    WriteAClog("aplclude - " & PartNum & " = Sold")
                    ' Both columns are set to SOLD; the Qty value is what the check at the top
                    ' uses to block a second include.
                    flxAutoPartDets.Rows(flxAutoPartDets.Row)("SaleStatus") = "SOLD"
                    flxAutoPartDets.Rows(flxAutoPartDets.Row)("Qty") = "SOLD"

                    ' Product line is the first 20 characters of the description, trimmed.
                    ProdLine = Trim(Strings.Left(flxAutoPartDets.Rows(rowCnt)("Description"), 20))
                    ' If lblInfo.Text is found in PrsGAr, PJudge comes from column 2 of that row.
                    ' Otherwise it is the second "·"-separated field of the product group box.
                    x = PrsGAr.Find(0, 3, lblInfo.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If x >= 0 Then
                        WriteAClog("apinclude - x >= 0")
                        PJudge = PrsGAr(x, 2)
                    Else
                        WriteAClog("apinclude - x < 0")
                        PJudge = Trim(field(ddlProdGrp.Text, "·", 2))
                    End If

                    ' Caret-separated section, info and part, then the vehicle fields joined with
                    ' "~"; this is sent in front of RECSSaleAl.
                    SStr = rowSelPart("Sec") & "^" & lblInfo.Text & "^" & PartNum & "^" & ddCarList.Text & "~" & lstSelMod.Text & "~" & lstSelSmod.Text & "~" & lstSelEng.Text & "~" & lstSelYear.Text

                    ' Fields are "*"-separated, so "*" inside the part number becomes "Ž". The
                    ' date is a two-digit month followed by a four-digit year.
                    RECSSaleAl = "|" & SYBEMEXCode & "*" & Trim(field(cmbVRM.Text, "-", 1)) & "*" & _
                                PartNum.Replace("*", "Ž") & "*" & rowSelPart("Part Number") & "*" & rowSelPart("ProdCode") & "*" & _
                                ProdLine & "*" & lblInfo.Text & "^" & PJudge & "**" & _
                                Format(Now, "MMyyyy")

                    ' The "&" replacement applies only to this RECSALE string, not to the
                    ' RECSALENEW one built below.
                    RECSSaleAl = Strings.Replace(RECSSaleAl, "&", "amp;")

                    SearchKey1 = rowSelPart("Sec") & "^" & lblInfo.Text
                    ' SearchPref is column 1 of the PrefAr2 row matching "Sec^info", or empty when
                    ' there is no match.
                    z = PrefAr2.Find(0, 4, SearchKey1, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)

                    Dim SearchPref As String = String.Empty
                    If z > -1 Then SearchPref = PrefAr2(z, 1)

                    ' The fields are positional. Adding, removing or reordering one shifts every
                    ' later field. Only the part of SYBEMEXKeyV8 before its first "~" is sent.
                    Dim strbdr As New StringBuilder
                    strbdr.Append(SYBEMEXCode) : strbdr.Append("*")
                    strbdr.Append(Trim(field(cmbVRM.Text, "-", 1))) : strbdr.Append("*")
                    strbdr.Append(PartNum.Replace("*", "Ž")) : strbdr.Append("*")
                    strbdr.Append(rowSelPart("Part Number")) : strbdr.Append("*")
                    strbdr.Append(rowSelPart("Sec")) : strbdr.Append("*")
                    strbdr.Append(rowSelPart("ProdCode")) : strbdr.Append("*")
                    strbdr.Append(lblInfo.Text) : strbdr.Append("*")
                    strbdr.Append(Format(Now, "MMyyyy")) : strbdr.Append("*")
                    strbdr.Append(ProdLine) : strbdr.Append("*")
                    strbdr.Append(SYBEMEXKey) : strbdr.Append("*")
                    strbdr.Append(SYBEMEXKeyV8.Split("~")(0)) : strbdr.Append("*")
                    strbdr.Append(rowSelPart("SYBEMEXKey")) : strbdr.Append("*")
                    strbdr.Append(rowSelPart("SYBEMEXKeyV8")) : strbdr.Append("*")
                    strbdr.Append(SearchPref) : strbdr.Append("*")
                    strbdr.Append(flxAutoPartDets.Rows(flxAutoPartDets.Row)("Product Information")) : strbdr.Append("*")
                    strbdr.Append(VRMVinNo) : strbdr.Append("*")
                    strbdr.Append(VRMEngCode)

                    ' The legacy record and the new positional record are uploaded one after the
                    ' other under different type tags.
                    ACwebPrimaryAllServices.UpTm(SYBEMEXCode, SStr & RECSSaleAl, "RECSALE")
                    ACwebPrimaryAllServices.UpTm(SYBEMEXCode, strbdr.ToString, "RECSALENEW")

                    WriteAClog("apinclude - RECSALE")

                    ' The Included line stores the integer quantity, and Ext Price is Qty ×
                    ' PPrice; for example 3 × 12.5 gives 37.5.
                    Dim ndr As DataRow = ACDATASET.Tables("Included").NewRow
                    ndr("Part Number") = PartNum
                    ndr("Product Line") = ProdLine
                    ndr("Qty") = Qty
                    ndr("Unit Price") = PPrice
                    ndr("Ext Price") = Qty * PPrice
                    ACDATASET.Tables("Included").Rows.Add(ndr)
                    ' Focus goes back to the catalogue grid only when SetFocGrid is 1.
                    If SetFocGrid = 1 Then
                        WriteAClog("apinclude - SetFocGrid = 1")
                        flxCatParts.Focus()
                    End If

                    Refresh()
                End If
            End If
            WriteAClog("apinclude finish")
            ' Reached on normal completion and when the row guards skip the work, but not after
            ' any early Exit Sub.
            ForceForegroundWindow(Me.Handle.ToInt32)
            BringToFront()
        Catch ex As Exception
            ' Work done before the failure stays in place, such as a part already passed to ACLink
            ' or a row marked SOLD.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

End Class
End Namespace
