' Fills the tdbAPartInfo grid with price and stock rows for one catalogue part, taking them from a
' different source depending on the form's flags and on SYBEMEXCode. The sources are the ArncAr or
' PriceFileArr arrays, an XML enquiry sent through ADP, the ECPArray array, or a delimited string
' returned by ACLink.APGetPrices. Every path writes rows into the form-level ApartGrd through the
' GetAPartCol column mapping, then hands ApartGrd to UpdateTdbGrid and selects row 1. ApartGrd is
' created on first use and emptied at the start of each call, so rows never carry over between
' lookups. Option Compare Text makes the file's string comparisons case-insensitive, so the
' SYBEMEXCode and "UPART" checks ignore letter case.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub GetApartPrices(ByVal CatPart As String, ByVal PrefSupp As String)
        Try
            Dim ArnCStkLocns As String = String.Empty
            Dim SplStr As String = String.Empty
            Dim MtchStr As String = String.Empty

            Dim stfind As Integer
            Dim rfind As Integer
            Dim ARow As Integer
            Dim ACnt As Integer
            Dim KXMl As System.Xml.XmlNodeList
            Dim AStr1 As String
            Dim AStr2 As String


            ' ApartGrd persists on the form and is created only when it does not exist yet.
            If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB
            ' The row bounds -1..-1 leave the array with no rows while keeping 16 columns (0..15).
            ' AppendRows can then add rows from index 0, and UpperBound(1) stays below 0 until a
            ' row is added, which the ">= 0" checks further down rely on.
            ApartGrd.ReDim(-1, -1, 0, 15)
            ' Cuts the visible grid back to its fixed header rows so no earlier lookup's rows
            ' remain if this call adds none.
            tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed

            If UseArnC Then
                stfind = -1
                rfind = -1

                If Trim(CatPart) = String.Empty Then
                Else
                    ' An empty or blank CatPart leaves stfind at -1, so the loop below never runs.
                    If Not ArncAr Is Nothing Then stfind = ArncAr.Find(0, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                End If

                ' Each pass copies one matching ArncAr row, then searches again from the next
                ' index. This collects every row whose column 0 equals CatPart until Find returns
                ' a negative index.
                Do While stfind >= 0
                    ApartGrd.AppendRows(1)
                    rfind = ApartGrd.UpperBound(1)
                    ApartGrd.Value(rfind, GetAPartCol(0)) = ArncAr(stfind, 0)
                    ApartGrd.Value(rfind, GetAPartCol(1)) = ArncAr(stfind, 3)
                    ' The source's column 1 goes to display column 3 (Retail) and its column 4 to
                    ' display column 2 (Sell), both formatted with two decimals.
                    ApartGrd.Value(rfind, GetAPartCol(3)) = Format(ArncAr(stfind, 1), "0.00", False)
                    ApartGrd.Value(rfind, GetAPartCol(2)) = Format(ArncAr(stfind, 4), "0.00", False)
                    ApartGrd.Value(rfind, GetAPartCol(4)) = ArncAr(stfind, 2)
                    ApartGrd.Value(rfind, GetAPartCol(5)) = ArncAr(stfind, 6)
                    ApartGrd.Value(rfind, GetAPartCol(7)) = ArncAr(stfind, 5)
                    ApartGrd.Value(rfind, GetAPartCol(8)) = ArncAr(stfind, 7)

                    ' Stops the scan before Find would be asked to start past the last row. For
                    ' example, with rows 0..9 and a match at 9, stfind becomes -1 instead of
                    ' searching from 10.
                    If stfind + 1 > ArncAr.UpperBound(1) Then
                        stfind = -1
                    ElseIf Not ArncAr Is Nothing Then
                        stfind = ArncAr.Find(stfind + 1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    End If

                    ' On one specific machine name, the Branch and Supplier cells of the first
                    ' match are overwritten and the scan ends. That machine therefore sees at most
                    ' one row.
                    If UCase(PCname) = "TEST-PC-01" Then
                        ApartGrd.Value(rfind, GetAPartCol(5)) = "Autoparts"
                        ApartGrd.Value(rfind, GetAPartCol(7)) = "Test Supplies"
                        stfind = -1
                    End If
                Loop

                tdbAPartInfo.Cols(0).Caption = "Part"
                tdbAPartInfo.Cols(1).Caption = "Description"
                tdbAPartInfo.Cols(2).Caption = "Sell"
                tdbAPartInfo.Cols(3).Caption = "Retail"
                tdbAPartInfo.Cols(4).Caption = "Free"
                tdbAPartInfo.Cols(5).Caption = "Branch"
                tdbAPartInfo.Cols(7).Caption = "Brand Supplier"
                tdbAPartInfo.Cols(8).Caption = "Bin Loc"

                tdbAPartInfo.Cols(0).Width = TwipIt(1080)   'Part Number
                tdbAPartInfo.Cols(1).Width = TwipIt(2000)   'Desc
                tdbAPartInfo.Cols(2).Width = TwipIt(600)    'Sell
                tdbAPartInfo.Cols(3).Width = TwipIt(600)    'Retail
                tdbAPartInfo.Cols(4).Width = TwipIt(600)    'Free
                tdbAPartInfo.Cols(5).Width = TwipIt(2090)   'Branch
                tdbAPartInfo.Cols(7).Width = TwipIt(1970)   'Supplier
                tdbAPartInfo.Cols(8).Width = TwipIt(1700)   'Bin Loc

                ' Column 6 is hidden in this mode because no value is written to it.
                tdbAPartInfo.Cols(6).Visible = False
                tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(4).TextAlignFixed = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(5).TextAlignFixed = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(8).TextAlign = TextAlignEnum.LeftTop
                tdbAPartInfo.Cols(8).TextAlignFixed = TextAlignEnum.LeftTop

                ' UpdateTdbGrid is only called, and row 1 only selected, when at least one row was
                ' found. Otherwise the grid keeps just its header from the earlier reset.
                If ApartGrd.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    tdbAPartInfo.Row = 1
                End If
            ElseIf UsePriceFA Then
                stfind = -1
                rfind = -1

                If Trim(CatPart) = String.Empty Then
                Else
                    ' Same search pattern as the ArncAr branch, but it fills only columns 0 to 4
                    ' and leaves the grid's captions and widths as they are.
                    If Not PriceFileArr Is Nothing Then stfind = PriceFileArr.Find(0, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                End If

                Do While stfind >= 0
                    ApartGrd.AppendRows(1)
                    rfind = ApartGrd.UpperBound(1)
                    ApartGrd.Value(rfind, GetAPartCol(0)) = PriceFileArr(stfind, 0)
                    ApartGrd.Value(rfind, GetAPartCol(1)) = PriceFileArr(stfind, 1)
                    ApartGrd.Value(rfind, GetAPartCol(3)) = Format(PriceFileArr(stfind, 2), "0.00", False)
                    ApartGrd.Value(rfind, GetAPartCol(2)) = Format(PriceFileArr(stfind, 3), "0.00", False)
                    ApartGrd.Value(rfind, GetAPartCol(4)) = PriceFileArr(stfind, 4)

                    ' The same end-of-array guard as above, so Find is never started beyond the
                    ' last row.
                    If stfind + 1 > PriceFileArr.UpperBound(1) Then
                        stfind = -1
                    ElseIf Not PriceFileArr Is Nothing Then
                        stfind = PriceFileArr.Find(stfind + 1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    End If
                Loop

                If ApartGrd.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    tdbAPartInfo.Row = 1
                End If

            ElseIf SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Or
                SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                ' DoingEvents is true only while pending window messages are pumped. Handlers that
                ' run during DoEvents can check it to tell they are being re-entered.
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False

                If SYBEMEXCode = "EPS" Then
                    ' The log lines before and after the call bracket the request for CatPart, so
                    ' a missing "Finished" line shows the call did not return.
                    WriteECPlog("ADP Partlookup Start    - " & CatPart)
                    ' Sends an ENQUIRY XML with system id, password, PC id and part. Only a return
                    ' of 0 leads to ADPResp being parsed below.
                    rc = ADP("<ENQUIRY>" & "<SYSID>" & ECPSysID & "</SYSID>" & "<PWD>" & ECPpwd & "</PWD>" & "<PCID>" & PCname & "</PCID>" & "<PART>" & CatPart & "</PART>" & "</ENQUIRY>", 1)
                    WriteECPlog("ADP Partlookup Finished - " & CatPart)
                    If rc = 0 Then
                        KObjXml = New System.Xml.XmlDocument
                        ' With no resolver, LoadXml does not fetch any external DTDs or entities
                        ' the response might refer to.
                        KObjXml.XmlResolver = Nothing
                        AStr1 = String.Empty

                        Try
                            ' A malformed response is reported once in a message box. The
                            ' non-empty AStr1 then skips all parsing below.
                            KObjXml.LoadXml(ADPResp)
                        Catch Ex As Exception
                            AStr1 = Ex.Message
                            MsgBox(AStr1, MsgBoxStyle.Exclamation)
                        End Try

                        If AStr1 = String.Empty Then
                            If KObjXml.GetElementsByTagName("ENQRESP").Count <> 0 Then

                                ' Rows are only added when the response contains ENQRESP, ACC and
                                ' CUST. A reply lacking any of them leaves ApartGrd empty.
                                If KObjXml.GetElementsByTagName("ACC").Count <> 0 AndAlso KObjXml.GetElementsByTagName("CUST").Count <> 0 Then 'ACC Gives Actual Branch Name ***

                                    AStr1 = KObjXml.GetElementsByTagName("ACC").Item(0).InnerText
                                    AStr1 = KObjXml.GetElementsByTagName("CUST").Item(0).InnerText

                                    KXMl = KObjXml.GetElementsByTagName("PART")

                                    ' Each PART element's text is a "|"-separated record. Fields
                                    ' 1, 2, 18, 15, 16, 17, 3, 4 and 14 map to display columns 0
                                    ' to 9 as the trailing notes show. Column 1 is filled from
                                    ' PrefSupp rather than from the record.
                                    For ARow = 0 To KXMl.Count - 1
                                        ApartGrd.AppendRows(1)
                                        rfind = ApartGrd.UpperBound(1)

                                        ApartGrd.Value(rfind, GetAPartCol(0)) = field(KXMl.Item(ARow).InnerText, "|", 1)  'Part
                                        ApartGrd.Value(rfind, GetAPartCol(1)) = PrefSupp
                                        ApartGrd.Value(rfind, GetAPartCol(2)) = field(KXMl.Item(ARow).InnerText, "|", 2)  'sell
                                        ApartGrd.Value(rfind, GetAPartCol(3)) = field(KXMl.Item(ARow).InnerText, "|", 18)  'retail
                                        ApartGrd.Value(rfind, GetAPartCol(4)) = field(KXMl.Item(ARow).InnerText, "|", 15)  'My Stock
                                        ApartGrd.Value(rfind, GetAPartCol(5)) = field(KXMl.Item(ARow).InnerText, "|", 16)  'Branch
                                        ApartGrd.Value(rfind, GetAPartCol(6)) = field(KXMl.Item(ARow).InnerText, "|", 17)  'Branch avail
                                        ApartGrd.Value(rfind, GetAPartCol(7)) = field(KXMl.Item(ARow).InnerText, "|", 3)  'Cust 1
                                        ApartGrd.Value(rfind, GetAPartCol(8)) = field(KXMl.Item(ARow).InnerText, "|", 4)  'Cust 2
                                        ApartGrd.Value(rfind, GetAPartCol(9)) = field(KXMl.Item(ARow).InnerText, "|", 14)  'CNote

                                    Next

                                    ' A response with no PART elements still produces one row
                                    ' reading "No Parts Found", so the grid is not left blank.
                                    If KXMl.Count = 0 Then
                                        ApartGrd.AppendRows(1)
                                        rfind = ApartGrd.UpperBound(1)
                                        ApartGrd.Value(rfind, GetAPartCol(0)) = "No Parts Found"
                                    End If

                                End If
                            End If
                        End If

                        KObjXml = Nothing

                    End If
                ElseIf SYBEMEXCode = "ECPLPL" Then
                    stfind = -1
                    rfind = -1

                    If Not ECPArray Is Nothing Then
                        ' Unlike the other array branches, CatPart is not checked for blanks, and
                        ' there is no end-of-array guard before the next Find. The loop relies on
                        ' Find returning a negative index to stop.
                        stfind = ECPArray.Find(0, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

                        Do While stfind >= 0
                            ApartGrd.AppendRows(1)
                            rfind = ApartGrd.UpperBound(1)
                            ApartGrd.Value(rfind, GetAPartCol(0)) = ECPArray(stfind, 1)
                            ' Fixed "1" and "0" values fill the columns ECPArray does not supply,
                            ' so every display column holds a value.
                            ApartGrd.Value(rfind, GetAPartCol(1)) = "1"
                            ApartGrd.Value(rfind, GetAPartCol(2)) = ECPArray(stfind, 3)
                            ApartGrd.Value(rfind, GetAPartCol(3)) = ECPArray(stfind, 2)
                            ApartGrd.Value(rfind, GetAPartCol(4)) = "0"
                            ApartGrd.Value(rfind, GetAPartCol(5)) = "0"
                            ApartGrd.Value(rfind, GetAPartCol(6)) = "0"
                            ApartGrd.Value(rfind, GetAPartCol(7)) = ECPArray(stfind, 4)
                            ApartGrd.Value(rfind, GetAPartCol(8)) = "0"
                            ApartGrd.Value(rfind, GetAPartCol(9)) = ECPArray(stfind, 5)
                            ApartGrd.Value(rfind, GetAPartCol(10)) = "0"
                            ApartGrd.Value(rfind, GetAPartCol(11)) = "0"

                            stfind = ECPArray.Find(stfind + 1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        Loop
                    End If
                End If

                ' Rows from both the EPS and ECPLPL paths are sorted by column 9 as integers in
                ' descending order before display. The other codes in the outer condition reach
                ' this step with no rows and show nothing.
                If ApartGrd.UpperBound(1) >= 0 Then
                    ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), GetAPartCol(9), SortOrder.XORDER_DESCEND, DataType.XTYPE_INTEGER)
                    UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    tdbAPartInfo.Row = 1
                End If

                Exit Sub
            ElseIf SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then

                ' The PART element carries the part and the preferred supplier together. For
                ' example, CatPart "ABC1" and PrefSupp "XY" send "ABC1 (XY)".
                rc = ADP("<ENQUIRY>" & "<SYSID>" & FPSunameV8 & "</SYSID>" & "<PWD>" & FPSpwdV8 & "</PWD>" & "<PCID>" & PCname & "</PCID>" & "<PART>" & CatPart & " " & "(" & PrefSupp & ")" & "</PART>" & "</ENQUIRY>", 1)
                If rc = 0 Then

                    KObjXml = New System.Xml.XmlDocument
                    KObjXml.XmlResolver = Nothing
                    AStr1 = String.Empty

                    Try
                        KObjXml.LoadXml(ADPResp)
                    Catch Ex As Exception
                        AStr1 = Ex.Message
                        MsgBox(AStr1, MsgBoxStyle.Exclamation)
                    End Try

                    If AStr1 = String.Empty Then
                        If KObjXml.GetElementsByTagName("ENQRESP").Count <> 0 Then

                            KXMl = KObjXml.GetElementsByTagName("PART")

                            For ARow = 0 To KXMl.Count - 1
                                ApartGrd.AppendRows(1)
                                rfind = ApartGrd.UpperBound(1)

                                ApartGrd.Value(rfind, GetAPartCol(0)) = field(KXMl.Item(ARow).InnerText, "|", 1)  'Part
                                ' The description comes from ExhArr row 0 and the sell price from
                                ' the ExhArr row matching GrdExh's current row. Every returned
                                ' part therefore shows the same description and sell value.
                                ApartGrd.Value(rfind, GetAPartCol(1)) = ExhArr(0, GetExhCol(2))  'Desc
                                ApartGrd.Value(rfind, GetAPartCol(2)) = ExhArr(GetRow(GrdExh), GetExhCol(6))  'Sell
                                ' The record's field numbers differ from the EPS layout; each
                                ' trailing note gives the meaning used for display.
                                ApartGrd.Value(rfind, GetAPartCol(3)) = field(KXMl.Item(ARow).InnerText, "|", 18)  'Retail
                                ApartGrd.Value(rfind, GetAPartCol(4)) = field(KXMl.Item(ARow).InnerText, "|", 12)  'My
                                ApartGrd.Value(rfind, GetAPartCol(5)) = field(KXMl.Item(ARow).InnerText, "|", 20)  'Branch
                                ApartGrd.Value(rfind, GetAPartCol(6)) = field(KXMl.Item(ARow).InnerText, "|", 11)  'nEXT
                                ApartGrd.Value(rfind, GetAPartCol(7)) = field(KXMl.Item(ARow).InnerText, "|", 14)  'Cust1
                                ApartGrd.Value(rfind, GetAPartCol(8)) = field(KXMl.Item(ARow).InnerText, "|", 16)  'Bin
                                ApartGrd.Value(rfind, GetAPartCol(9)) = field(KXMl.Item(ARow).InnerText, "|", 15)  'Supp
                                ApartGrd.Value(rfind, GetAPartCol(10)) = field(KXMl.Item(ARow).InnerText, "|", 13)  'Cnote

                            Next

                            ' As in the EPS path, an empty PART list produces a single "No Parts
                            ' Found" row.
                            If KXMl.Count = 0 Then
                                ApartGrd.AppendRows(1)
                                rfind = ApartGrd.UpperBound(1)
                                ApartGrd.Value(rfind, GetAPartCol(0)) = "No Parts Found"
                            End If
                        End If

                        KObjXml = Nothing
                    End If

                    ' This refresh sits inside the rc = 0 check, so a failed ADP call leaves the
                    ' grid with only its header.
                    If ApartGrd.UpperBound(1) >= 0 Then
                        UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                        tdbAPartInfo.Row = 1
                    End If
                End If

                Exit Sub

            Else

                ' PopAPCust sets Cust1 and Cust2. They are used as column captions and are passed
                ' to APGetPrices.
                PopAPCust()

                If Cust1 = String.Empty Then
                Else
                    ' Each "/" starts a new caption line. For example, "ABC/DEF" shows as "ABC"
                    ' with "/DEF" under it.
                    tdbAPartInfo.Cols(4).Caption = Cust1.Replace("/", vbCrLf & "/")
                End If
                If Cust2 = String.Empty Then
                Else
                    tdbAPartInfo.Cols(5).Caption = Cust2.Replace("/", vbCrLf & "/")
                End If

                ArnCStkLocns = String.Empty
                ' Codes starting with "UPART" in any letter case send "C~O~B" as the starting
                ' value. All other codes send an empty string.
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    ArnCStkLocns = "C~O~B"
                End If

                ' ArnCStkLocns is read afterwards as the result: "^"-separated records, each made
                ' of "~"-separated fields. If it comes back empty, no rows are built.
                ACLink.APGetPrices(CatPart, PrefSupp, Cust1, Cust2, ArnCStkLocns)

                ' AStr2 marks the first record, which is the only one that gets the "a" prefix in
                ' column 15.
                AStr2 = "a"
                If Trim(ArnCStkLocns) = String.Empty Then
                Else

                    ' Sizes ApartGrd to one row per "^"-separated record and keeps the 0..15
                    ' column range set earlier, so rows are written by index rather than appended.
                    ApartGrd.ReDim(0, DCount(ArnCStkLocns, "^") - 1, ApartGrd.LowerBound(2), ApartGrd.UpperBound(2))

                    rfind = -1
                    ' The loop ends only because TrimField shortens ArnCStkLocns each pass. rfind
                    ' counts up from 0 in step with the records taken off.
                    Do While ArnCStkLocns <> String.Empty
                        rfind = rfind + 1
                        ACnt = 0
                        SplStr = TrimField(ArnCStkLocns, "^")

                        ApartGrd.Value(rfind, GetAPartCol(0)) = field(SplStr, "~", 1)
                        ApartGrd.Value(rfind, GetAPartCol(1)) = field(SplStr, "~", 2)
                        ApartGrd.Value(rfind, GetAPartCol(4)) = field(SplStr, "~", 3)
                        ApartGrd.Value(rfind, GetAPartCol(5)) = field(SplStr, "~", 4)
                        ' Field 5 goes to column 3 and is then read back, through raw index 3 of
                        ' ApartGrd, to build the column 15 sort key.
                        ApartGrd.Value(rfind, GetAPartCol(3)) = field(SplStr, "~", 5)

                        If AStr2 = "a" Then
                            ' Prefixing the first record's key with a letter places it above keys
                            ' that start with a digit in the descending string sort that
                            ' UseCompCol triggers. For example, "a12.50" ranks ahead of "99.00".
                            ApartGrd.Value(rfind, GetAPartCol(15)) = AStr2 & ApartGrd(rfind, 3)
                            AStr2 = String.Empty
                        Else
                            ApartGrd.Value(rfind, GetAPartCol(15)) = ApartGrd(rfind, 3)
                        End If

                        ApartGrd.Value(rfind, GetAPartCol(6)) = field(SplStr, "~", 6)
                        ' A missing field 8 is shown as "0" rather than left blank.
                        If field(SplStr, "~", 8) = String.Empty Then
                            ApartGrd.Value(rfind, GetAPartCol(7)) = "0"
                        Else
                            ApartGrd.Value(rfind, GetAPartCol(7)) = field(SplStr, "~", 8)
                        End If

                        ApartGrd.Value(rfind, GetAPartCol(8)) = field(SplStr, "~", 7)

                        ' Adds up the positive numbers found between "!" and "@" in each segment
                        ' after a "(T)" marker. For example, "...(T)X!3@a(T)Y!2@b" adds 3 + 2 = 5.
                        ' Text that Val cannot read as a number gives 0 and is skipped.
                        For ARow = 2 To field_max(SplStr, "(T)") + 1
                            MtchStr = field(SplStr, "(T)", ARow)
                            MtchStr = field(MtchStr, "!", 2)
                            MtchStr = field(MtchStr, "@", 1)
                            If Val(MtchStr) > 0 Then
                                ACnt += Val(MtchStr)
                            End If
                        Next

                        ' "(TO)" segments are added into the same ACnt total, so column 9 holds
                        ' the combined count for this record.
                        For ARow = 2 To field_max(SplStr, "(TO)") + 1
                            MtchStr = field(SplStr, "(TO)", ARow)
                            MtchStr = field(MtchStr, "!", 2)
                            MtchStr = field(MtchStr, "@", 1)
                            If Val(MtchStr) > 0 Then
                                ACnt += Val(MtchStr)
                            End If
                        Next

                        ApartGrd.Value(rfind, GetAPartCol(9)) = CStr(ACnt)
                        ApartGrd.Value(rfind, GetAPartCol(10)) = field(SplStr, "~", 13)
                        ApartGrd.Value(rfind, GetAPartCol(11)) = field(SplStr, "~", 14)
                    Loop

                End If

                ' With UseCompCol on, the combined count in column 9 is shown under "Comp". Rows
                ' are sorted by column 15 in descending order, which puts the "a"-prefixed first
                ' record at the top.
                If UseCompCol Then
                    tdbAPartInfo.Cols(8).Width = TwipIt(2400)
                    tdbAPartInfo.Cols(9).Caption = "Comp"
                    tdbAPartInfo.Cols(9).Visible = True
                    tdbAPartInfo.Cols(9).Width = TwipIt(550)
                    ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), GetAPartCol(15), SortOrder.XORDER_DESCEND, DataType.XTYPE_STRING)
                End If

                ' Display only happens when at least one record was parsed.
                If ApartGrd.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    tdbAPartInfo.Row = 1
                End If
            End If

        Catch ex As Exception
            ' The reported name joins ModuleName with this method's name, so the error shows where
            ' it happened.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
