' Builds the list of prices and supply details for one catalogue part and loads it into the
' tdbAPartInfo grid. Each source branch follows the same pattern. It resets ApartGrd, cuts
' tdbAPartInfo down to its fixed rows, and appends one ApartGrd row per matching record into the
' slots given by GetAPartGridCol. It may then sort the rows before passing ApartGrd to
' UpdateTdbGrid and selecting row 0 with SetRow. Form-level state picks the branch and feeds it:
' the Use flags, SYBEMEXCode, the in-memory arrays PrinerexAr, PriceFileArr, VALLEROArray and
' EPSPriority, the PriceArr cache and the ADP reply in ADPResp. Option Compare Text makes every =
' and InStr string test in the file case-insensitive, so "eps" matches "EPS".
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Xml

Namespace Dalnoren
Partial Public Class MainForm
    Inherits Form


#Region "GetApart Prices"

    ''' <summary>
    ''' Fills ApartGrd and then tdbAPartInfo for CatPart from the first source that applies:
    ''' UsePrineRex, UseSyvoFen, UsePriceFA, then by SYBEMEXCode either an ADP enquiry or an
    ''' ACLink price line. PrefSupp is used only in the FPST2/FPST3 enquiry and in APGetPrices.
    ''' </summary>
    Sub GetApartPrices(ByVal CatPart As String, ByVal PrefSupp As String)
        ' Any exception below, such as malformed XML or an out-of-range array read, goes to E7000,
        ' and the refresh at the end of that branch is skipped.
        Try

            Dim i, j, ArrRow, q As Integer
            Dim PrtSupp As String = String.Empty
            Dim rNodes As XmlNodeList
            ' ArrIdx stays -1 until a row is appended; the Prinerex, SyvoFen and PriceFA branches
            ' test it to decide whether to refresh the grid at all.
            Dim ArrIdx As Integer = -1
            Dim Fieldname As String = String.Empty
            Dim DeliveryTime As String = String.Empty
            Dim bGrpAway As Boolean
            Dim Ocp As Integer
            Dim VALLEROPriceLine As String = String.Empty
            Dim VALLEROCust As String = String.Empty
            Dim CustDets As String = String.Empty
            Dim cST As String = String.Empty
            Dim StartTime As String = String.Empty
            Dim FinTime As String = String.Empty
            Dim bFound As Boolean
            Dim bGetPrice As Boolean
            Dim PriceLine As String = String.Empty


            ' With DontShowQCBDR set, nothing is cleared, so tdbAPartInfo keeps whatever the
            ' previous part left in it.
            If DontShowQCBDR = True Then Exit Sub
            If UsePrineRex = True Then

                ' ApartGrd is created on first use and reused afterwards; ReDim resets it to the
                ' column range this source needs before rows are appended.
                If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB()
                ApartGrd.ReDim(-1, -1, 0, 15)

                ' Cutting tdbAPartInfo back to its fixed rows removes the previous part's lines
                ' before the new ones are loaded.
                tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
                ' A blank part number skips the search, so ArrIdx stays -1 and the grid is left
                ' showing only its fixed rows.
                If Trim(CatPart) <> String.Empty Then
                    'get start row in the Array for the required CatPart
                    i = PrinerexAr.Find(0, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    ' Find returns the row of the next CatPart match in column 0 at or after the
                    ' start row, or -1. The loop copies each match and then searches again from
                    ' the following row.
                    While i >= 0
                        ApartGrd.AppendRows(1)
                        ArrIdx = ApartGrd.UpperBound(1)
                        ' Source columns are not in grid order. PrinerexAr column 1 goes to slot 3
                        ' and column 4 to slot 2, both through Format with the "0.00" pattern.
                        ' Slot 6 is not filled by this branch.
                        ApartGrd(ArrIdx, GetAPartGridCol(0)) = CStr(PrinerexAr(i, 0))
                        ApartGrd(ArrIdx, GetAPartGridCol(1)) = CStr(PrinerexAr(i, 3))
                        ApartGrd(ArrIdx, GetAPartGridCol(3)) = Format(CStr(PrinerexAr(i, 1)), "0.00", False)
                        ApartGrd(ArrIdx, GetAPartGridCol(2)) = Format(CStr(PrinerexAr(i, 4)), "0.00", False)

                        ApartGrd(ArrIdx, GetAPartGridCol(4)) = CStr(PrinerexAr(i, 2))
                        ApartGrd(ArrIdx, GetAPartGridCol(5)) = CStr(PrinerexAr(i, 6))
                        ApartGrd(ArrIdx, GetAPartGridCol(7)) = CStr(PrinerexAr(i, 5))
                        ApartGrd(ArrIdx, GetAPartGridCol(8)) = CStr(PrinerexAr(i, 7))

                        ' The bound check keeps Find from being started past the last row. With
                        ' rows 0 to 9 and a match at 9, i becomes -1 and the loop ends.
                        If i + 1 > PrinerexAr.UpperBound(1) Then
                            i = -1
                        Else
                            i = PrinerexAr.Find(i + 1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        End If

                        ' On a PC named TEST-PC-01, slots 5 and 7 of the row just added get fixed
                        ' text, and i = -1 stops the loop after that single row.
                        If UCase(PCname) = "TEST-PC-01" Then
                            ApartGrd(ArrIdx, GetAPartGridCol(5)) = "Autoparts"
                            ApartGrd(ArrIdx, GetAPartGridCol(7)) = "Sample Supplies"
                            i = -1
                        End If
                    End While
                End If

                tdbAPartInfo.Row = 0
                ' UpdateTdbGrid and SetRow run only if at least one row was appended; otherwise
                ' the grid stays at its fixed rows.
                If ArrIdx >= 0 Then
                    Call UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    SetRow(tdbAPartInfo, 0, False, False)
                End If
                ' Each of the first three sources returns here, so none of the ADP or price-line
                ' code below runs for them.
                Exit Sub


            ElseIf UseSyvoFen = True Then
                If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB()

                VALLEROPriceLine = String.Empty
                ' This source uses columns 0 to 18, wider than the 0 to 15 used by the others.
                ApartGrd.ReDim(-1, -1, 0, 18)
                tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed

                If Trim(CatPart) <> String.Empty Then
                    'get start row in the Array for the required CatPart
                    i = PrinerexAr.Find(0, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)

                    While i >= 0
                        ' The line is rebuilt for each matching PrinerexAr row, so branch values
                        ' never carry over from one row to the next.
                        VALLEROPriceLine = String.Empty
                        ' Columns 8 to 17 of PrinerexAr hold one value per branch in this fixed
                        ' order. DeliveryTime holds the branch name here. The result looks like
                        ' "Manchester= 3^Blackburn= ^...".
                        For j = 8 To 17
                            DeliveryTime = String.Empty
                            Select Case j
                                Case 8
                                    DeliveryTime = "Manchester"
                                Case 9
                                    DeliveryTime = "Blackburn"
                                Case 10
                                    DeliveryTime = "Bellshill"
                                Case 11
                                    DeliveryTime = "Burnley"
                                Case 12
                                    DeliveryTime = "Bretton"
                                Case 13
                                    DeliveryTime = "Borehamwood"
                                Case 14
                                    DeliveryTime = "Edinburgh"
                                Case 15
                                    DeliveryTime = "Kirkcaldy"
                                Case 16
                                    DeliveryTime = "Luton"
                                Case 17
                                    DeliveryTime = "Sunderland"
                            End Select
                            VALLEROPriceLine &= DeliveryTime & "= " & PrinerexAr(i, j) & "^"
                        Next

                        ' field_max counts separators, and the +1 includes the empty field after
                        ' the last "^", which the non-empty test then drops. A branch is kept only
                        ' when its name appears anywhere in SyvofenBranchs (case-insensitive) and
                        ' it has a value. One grid row is added per kept branch, so a part listed
                        ' at three branches gives three rows.
                        For q = 1 To field_max(VALLEROPriceLine, "^") + 1
                            'we want to make sure that only branches we can sell to are displayed to the user
                            If InStr(UCase(SyvofenBranchs), UCase(Trim(field(field(VALLEROPriceLine, "^", Val(q)), "=", 1)))) <> 0 AndAlso Trim(field(field(VALLEROPriceLine, "^", Val(q)), "=", 2)) <> String.Empty Then
                                ' Every kept branch repeats part columns 0 to 7 of the same
                                ' PrinerexAr row. Only slot 12 (text before "=") and slot 11 (text
                                ' after "=", with the space written after the "=") differ between
                                ' them.
                                ApartGrd.AppendRows(1)
                                ArrIdx = ApartGrd.UpperBound(1)
                                ApartGrd(ArrIdx, GetAPartGridCol(0)) = CStr(PrinerexAr(i, 0))
                                ApartGrd(ArrIdx, GetAPartGridCol(1)) = CStr(PrinerexAr(i, 1))
                                ApartGrd(ArrIdx, GetAPartGridCol(2)) = CStr(PrinerexAr(i, 2))
                                ApartGrd(ArrIdx, GetAPartGridCol(3)) = CStr(PrinerexAr(i, 3))
                                ApartGrd(ArrIdx, GetAPartGridCol(4)) = CStr(PrinerexAr(i, 4))
                                ApartGrd(ArrIdx, GetAPartGridCol(5)) = CStr(PrinerexAr(i, 5))
                                ApartGrd(ArrIdx, GetAPartGridCol(7)) = CStr(PrinerexAr(i, 6))
                                ApartGrd(ArrIdx, GetAPartGridCol(8)) = CStr(PrinerexAr(i, 7))
                                ApartGrd(ArrIdx, GetAPartGridCol(12)) = field(field(VALLEROPriceLine, "^", Val(q)), "=", 1)
                                ApartGrd(ArrIdx, GetAPartGridCol(11)) = field(field(VALLEROPriceLine, "^", Val(q)), "=", 2)
                                ' A non-blank column 18 replaces the part number shown in slot 0
                                ' with that value.
                                If Trim(PrinerexAr(i, 18)) <> String.Empty Then
                                    ApartGrd(ArrIdx, GetAPartGridCol(0)) = CStr(PrinerexAr(i, 18))
                                End If
                                ' With SyvofenVelvotoBranch set, slot 3 takes column 5 instead.
                                ' Slot 5 becomes twice the number in raw column 3 of ApartGrd, so
                                ' 12.50 there gives 25 formatted with "0.00".
                                If SyvofenVelvotoBranch Then
                                    ApartGrd(ArrIdx, GetAPartGridCol(3)) = CStr(PrinerexAr(i, 5))
                                    ApartGrd(ArrIdx, GetAPartGridCol(5)) = Format(Val(ApartGrd(ArrIdx, 3)) * 2, "0.00", False)
                                End If


                            End If
                        Next
                        ' The same end-of-array guard as in the Prinerex branch ends the outer
                        ' loop after the last row.
                        If i + 1 > PrinerexAr.UpperBound(1) Then
                            i = -1
                        Else
                            i = PrinerexAr.Find(i + 1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        End If
                        ' The test-PC override writes into the last row appended for this
                        ' PrinerexAr row and then stops the search.
                        If UCase(PCname) = "TEST-PC-01" Then
                            ApartGrd(ArrIdx, GetAPartGridCol(5)) = "Autoparts"
                            ApartGrd(ArrIdx, GetAPartGridCol(7)) = "Sample Supplies"
                            i = -1
                        End If
                    End While
                End If

                ' Rows are ordered by column 11 read as integers, highest first, so branch values
                ' 3, 12 and 0 end up as 12, 3, 0.
                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 11, SortOrder.XORDER_DESCEND, DataType.XTYPE_INTEGER)
                tdbAPartInfo.Row = 0
                If ArrIdx >= 0 Then
                    Call UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    SetRow(tdbAPartInfo, 0, False, False)
                End If

                Exit Sub


            ElseIf UsePriceFA = True Then
                If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB()

                ApartGrd.ReDim(-1, -1, 0, 15)

                tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
                ' i and ArrIdx are reset here, so a blank CatPart leaves ArrIdx at -1 and the
                ' refresh below is skipped.
                i = -1
                ArrIdx = -1
                If Trim(CatPart) <> String.Empty Then
                    i = PriceFileArr.Find(0, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    While i >= 0
                        ApartGrd.AppendRows(1)
                        ArrIdx = ApartGrd.UpperBound(1)
                        ApartGrd(ArrIdx, GetAPartGridCol(0)) = CStr(PriceFileArr(i, 0))
                        ApartGrd(ArrIdx, GetAPartGridCol(1)) = CStr(PriceFileArr(i, 1))
                        ' PriceFileArr columns 2 and 3 go to slots 3 and 2, crossed over as in the
                        ' Prinerex mapping, and only slots 0 to 4 are filled.
                        ApartGrd(ArrIdx, GetAPartGridCol(3)) = Format(CStr(PriceFileArr(i, 2)), "0.00", False)
                        ApartGrd(ArrIdx, GetAPartGridCol(2)) = Format(CStr(PriceFileArr(i, 3)), "0.00", False)
                        ApartGrd(ArrIdx, GetAPartGridCol(4)) = CStr(PriceFileArr(i, 4))
                        If i + 1 > PriceFileArr.UpperBound(1) Then
                            i = -1
                        Else
                            i = PriceFileArr.Find(i + 1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        End If

                    End While
                End If
                tdbAPartInfo.Row = 0
                If ArrIdx >= 0 Then
                    Call UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    SetRow(tdbAPartInfo, 0, False, False)
                End If

                Exit Sub
            End If

            ' Only ADP and price-line sources remain. The file adpswitch.txt under Path, a blank
            ' part, or a label still reading "Waiting for ADP" (except for ECPLPL) each return
            ' before the grid is cleared.
            If File.Exists(Path & "adpswitch.txt") Then Exit Sub
            If Trim(CatPart) = String.Empty Then Exit Sub
            If SYBEMEXCode <> "ECPLPL" AndAlso lblVALLEROCust.Text = "Waiting for ADP" Then Exit Sub
            bGrpAway = False

            If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB()

            ApartGrd.ReDim(-1, -1, 0, 15)

            tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed

            ' For EPS and ECPL, when txtPrtFly does not hold exactly 8 characters, Sec must be
            ' found in column 0 of PrefAr2. If it is not found, the lookup goes ahead only while a
            ' form named frmBuyersGuide is open, and the exit leaves both grids already emptied.
            If Len(txtPrtFly.Text) <> 8 AndAlso (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL") Then
                ArrRow = -1
                ArrRow = PrefAr2.Find(0, 0, Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                If ArrRow = -1 Then
                    If FindFormByName("frmBuyersGuide") Is Nothing Then Exit Sub
                End If
            End If

            ' ECPLPL, NSN, EPS and ECPL share this branch. EPS and ECPL ask ADP directly, ECPLPL
            ' reads VALLEROArray, and both ECPLPL and NSN then add a row from the selected parts
            ' row.
            If SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then

                ' The label also acts as a busy flag: while it reads "Waiting for ADP", the guard
                ' above sends later non-ECPLPL calls straight back. DoEvents lets the form process
                ' pending messages before the ADP call.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then lblVALLEROCust.Text = "Waiting for ADP"
                Application.DoEvents()

                ' Ocp is the column read from TmpGrd or PrtGrd in the ECPLPL/NSN step below: 40
                ' normally, 45 when RunLarge is set.
                Ocp = 40
                If RunLarge Then Ocp = 45
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                    If lblVALLEROCust.Visible = False Then lblVALLEROCust.Visible = True
                    Call WriteECPlog("ADP Partlookup Start    - " & CatPart)
                    ' Only CatPart passes through SecurityElement.Escape, so characters such as &
                    ' or < in the part number become XML entities. ADP returns its status in rc,
                    ' and the reply is then read from ADPResp.
                    rc = ADP("<ENQUIRY><SYSID>" & VALLEROSysID & "</SYSID><PWD>" & ECPpwd & "</PWD><PCID>" & PCname & "</PCID><PART>" & System.Security.SecurityElement.Escape(CatPart) & "</PART></ENQUIRY>", 1)
                    Call WriteECPlog("ADP Partlookup Finished - " & CatPart)
                    ' With DisInc set, cmdInclude is disabled after each enquiry, whatever its
                    ' outcome.
                    If DisInc Then
                        cmdInclude.Enabled = False
                    End If
                    If rc = 0 Then
                        KObjXml = New XmlDocument()
                        ' Setting XmlResolver to Nothing stops LoadXml from fetching any DTD or
                        ' external entity named in the reply.
                        KObjXml.XmlResolver = Nothing
                        KObjXml.LoadXml(ADPResp)
                        ' An ENQRESP element marks a usable reply. ACC and CUST are read through
                        ' Item(0), so a reply lacking either ends in E7000.
                        If KObjXml.GetElementsByTagName("ENQRESP").Count > 0 Then
                            VALLEROCust = KObjXml.GetElementsByTagName("ACC").Item(0).InnerText
                            CustDets = KObjXml.GetElementsByTagName("CUST").Item(0).InnerText
                            lblVALLEROCust.Text = VALLEROCust & " - " & CustDets
                            lblVALLEROCust.Visible = True
                            rNodes = KObjXml.GetElementsByTagName("PART")
                            ' Each PART element's text is a "|"-separated record whose fields are
                            ' used out of order; for example, field 18 goes to slot 3 and fields
                            ' 15 to 17 go to slots 4 to 6. ArrIdx is the node index here and
                            ' ArrRow is the new grid row.
                            For ArrIdx = 0 To rNodes.Count - 1
                                ApartGrd.AppendRows(1)
                                ArrRow = ApartGrd.UpperBound(1)
                                ApartGrd(ArrRow, GetAPartGridCol(0)) = field(rNodes.Item(ArrIdx).InnerText, "|", 1)
                                ApartGrd(ArrRow, GetAPartGridCol(1)) = "1"
                                ' Slot 1 defaults to "1" and takes ProdInfo(0, 4) instead when
                                ' that is positive, but only when txtPrtFly is not 8 characters
                                ' long and frmBuyersGuide is closed.
                                If Len(txtPrtFly.Text) <> 8 AndAlso FindFormByName("frmBuyersGuide") Is Nothing Then
                                    If Val(ProdInfo(0, 4)) > 0 Then
                                        ApartGrd(ArrRow, GetAPartGridCol(1)) = ProdInfo(0, 4)
                                    End If
                                End If
                                ApartGrd(ArrRow, GetAPartGridCol(2)) = field(rNodes.Item(ArrIdx).InnerText, "|", 2)
                                ApartGrd(ArrRow, GetAPartGridCol(3)) = field(rNodes.Item(ArrIdx).InnerText, "|", 18)
                                ApartGrd(ArrRow, GetAPartGridCol(4)) = field(rNodes.Item(ArrIdx).InnerText, "|", 15)
                                ApartGrd(ArrRow, GetAPartGridCol(5)) = field(rNodes.Item(ArrIdx).InnerText, "|", 16)
                                ApartGrd(ArrRow, GetAPartGridCol(6)) = field(rNodes.Item(ArrIdx).InnerText, "|", 17)
                                ApartGrd(ArrRow, GetAPartGridCol(7)) = field(rNodes.Item(ArrIdx).InnerText, "|", 3)
                                ApartGrd(ArrRow, GetAPartGridCol(8)) = field(rNodes.Item(ArrIdx).InnerText, "|", 10)
                                ApartGrd(ArrRow, GetAPartGridCol(9)) = field(rNodes.Item(ArrIdx).InnerText, "|", 4)
                                ApartGrd(ArrRow, GetAPartGridCol(10)) = field(rNodes.Item(ArrIdx).InnerText, "|", 13)
                                ApartGrd(ArrRow, GetAPartGridCol(11)) = field(rNodes.Item(ArrIdx).InnerText, "|", 14)
                                ApartGrd(ArrRow, GetAPartGridCol(12)) = field(rNodes.Item(ArrIdx).InnerText, "|", 11)
                            Next
                            ' A reply with no PART elements still gives one row whose slot 0 reads
                            ' "No Parts Found", so the grid shows a message instead of nothing.
                            If rNodes.Count = 0 Then
                                ApartGrd.AppendRows(1)
                                ArrRow = ApartGrd.UpperBound(1)
                                ApartGrd(ArrRow, GetAPartGridCol(0)) = "No Parts Found"
                            End If
                        Else
                            If rc = 112 Then
                                lblVALLEROCust.Text = "No ADP session found - 112"
                            Else
                                lblVALLEROCust.Text = "Nothing returned"
                            End If
                            ' A window title containing "NOT Connected" takes precedence over the
                            ' message just set.
                            If InStr(Me.Text, "NOT Connected") <> 0 Then
                                lblVALLEROCust.Text = "Not Connected to ADP"
                            End If
                        End If
                        ' In every outcome the label's text replaces "Waiting for ADP", which
                        ' releases the busy guard for the next call.
                        KObjXml = Nothing
                    Else
                        ' 112 and 107 have their own messages. Any other non-zero code shows
                        ' "Nothing returned", so later calls are not held at the busy check.
                        lblVALLEROCust.Text = "Nothing returned"
                        If rc = 112 Then
                            lblVALLEROCust.Text = "No ADP session found - 112"
                        End If
                        If rc = 107 Then lblVALLEROCust.Text = "Product not found"
                    End If
                Else 'vallero D/B lookup
                    ' ECPLPL searches VALLEROArray by column 0 first, and by column 1 only when
                    ' column 0 has no match. The follow-on searches use column 0 from the next row
                    ' on, and slots with no source data get "0".
                    If SYBEMEXCode = "ECPLPL" Then
                        ArrRow = -1
                        ArrIdx = -1
                        ArrRow = VALLEROArray.Find(0, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        If ArrRow = -1 Then
                            ArrRow = VALLEROArray.Find(0, 1, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        End If
                        While ArrRow >= 0
                            ApartGrd.AppendRows(1)
                            ArrIdx = ApartGrd.UpperBound(1)
                            ApartGrd(ArrIdx, GetAPartGridCol(0)) = VALLEROArray(ArrRow, 1)
                            ApartGrd(ArrIdx, GetAPartGridCol(1)) = "1"
                            ApartGrd(ArrIdx, GetAPartGridCol(2)) = VALLEROArray(ArrRow, 3)
                            ApartGrd(ArrIdx, GetAPartGridCol(3)) = VALLEROArray(ArrRow, 2)
                            ApartGrd(ArrIdx, GetAPartGridCol(4)) = "0"
                            ApartGrd(ArrIdx, GetAPartGridCol(5)) = "0"
                            ApartGrd(ArrIdx, GetAPartGridCol(6)) = "0"
                            ApartGrd(ArrIdx, GetAPartGridCol(7)) = VALLEROArray(ArrRow, 4)
                            ApartGrd(ArrIdx, GetAPartGridCol(8)) = "0"
                            ApartGrd(ArrIdx, GetAPartGridCol(9)) = VALLEROArray(ArrRow, 5)
                            ApartGrd(ArrIdx, GetAPartGridCol(10)) = "0"
                            ApartGrd(ArrIdx, GetAPartGridCol(11)) = "0"
                            ArrRow = VALLEROArray.Find(ArrRow + 1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        End While
                    End If

                    ' Both ECPLPL and NSN then add one row taken from the selected tdbParts row:
                    ' column Ocp of TmpGrd when FiltArray is set, or of PrtGrd otherwise, and only
                    ' when that cell is not empty.
                    If FiltArray Then
                        If TmpGrd(GetRow(tdbParts), Ocp) <> String.Empty Then
                            ApartGrd.AppendRows(1)
                            ArrRow = ApartGrd.UpperBound(1)
                            ApartGrd(ArrRow, GetAPartGridCol(0)) = CStr(TmpGrd(GetRow(tdbParts), Ocp))
                            ApartGrd(ArrRow, GetAPartGridCol(1)) = CStr(TmpGrd(GetRow(tdbParts), 3))
                        End If
                    Else
                        If PrtGrd(GetRow(tdbParts), Ocp) <> String.Empty Then
                            ApartGrd.AppendRows(1)
                            ArrRow = ApartGrd.UpperBound(1)
                            ApartGrd(ArrRow, GetAPartGridCol(0)) = CStr(PrtGrd(GetRow(tdbParts), Ocp))
                        End If
                    End If
                End If

                ' ECPLPL keeps rows in the order they were appended; the other codes in this
                ' branch are sorted.
                If SYBEMEXCode <> "ECPLPL" Then

                    'for EPS Second supplier and price priority per 3 digit supplier code
                    If EPSPriority(0, 0) <> String.Empty Then
                        For ArrIdx = ApartGrd.LowerBound(1) To ApartGrd.UpperBound(1)
                            ApartGrd(ArrIdx, GetAPartGridCol(15)) = "9"
                            ArrRow = EPSPriority.Find(0, 0, Strings.Left(ApartGrd(ArrIdx, GetAPartGridCol(0)), 3), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If ArrRow >= 0 Then
                                While ArrRow <> -1
                                    If Strings.Right(ApartGrd(ArrIdx, GetAPartGridCol(0)), 1) = EPSPriority(ArrRow, 2) Then
                                        ApartGrd(ArrIdx, GetAPartGridCol(15)) = EPSPriority(ArrRow, 1)
                                    End If
                                    If ArrRow + 1 > EPSPriority.UpperBound(1) Then
                                        ArrRow = -1
                                    Else
                                        ArrRow = EPSPriority.Find(ArrRow + 1, 0, Strings.Left(ApartGrd(ArrIdx, GetAPartGridCol(0)), 3), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                                    End If
                                End While
                            End If
                        Next
                        ' An ascending integer sort on column 15 puts priority 1 first and the
                        ' unmatched 9s last.
                        ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 15, SortOrder.XORDER_ASCEND, DataType.XTYPE_INTEGER)
                    Else
                        ' With no priority table loaded (blank first cell), rows are sorted by
                        ' column 11 as integers, highest first.
                        ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 11, SortOrder.XORDER_DESCEND, DataType.XTYPE_INTEGER)
                    End If
                End If

                ' This branch refreshes the grid even when nothing was appended, unlike the first
                ' three sources.
                tdbAPartInfo.Row = 0
                Call UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                SetRow(tdbAPartInfo, 0, False, False)
            ElseIf SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then


                Call WriteFPSlog("ADP Partlookup Start    - " & CatPart)
                ' The PART text is the part followed by PrefSupp in brackets, so "ABC123" with
                ' supplier "XYZ" is sent as "ABC123 (XYZ)".
                rc = ADP("<ENQUIRY><SYSID>" & FPSuname & "</SYSID><PWD>" & FPSpwd & "</PWD><PCID>" & PCname & "</PCID><PART>" & CatPart & " " & "(" & PrefSupp & ")" & "</PART></ENQUIRY>", 1)
                Call WriteFPSlog("ADP Partlookup Finished - " & CatPart)

                If rc = 0 Then
                    KObjXml = New XmlDocument()
                    KObjXml.XmlResolver = Nothing
                    KObjXml.LoadXml(ADPResp)
                    If KObjXml.GetElementsByTagName("ENQRESP").Count > 0 Then
                        VALLEROCust = KObjXml.GetElementsByTagName("ACC").Item(0).InnerText
                        CustDets = KObjXml.GetElementsByTagName("CUST").Item(0).InnerText
                        lblVALLEROCust.Text = VALLEROCust & " - " & CustDets
                        ' On success the label is moved to 15 units above ToolStrip1 at the left
                        ' edge before it is shown.
                        lblVALLEROCust.Top = ToolStrip1.Top - 15
                        lblVALLEROCust.Left = 1
                        lblVALLEROCust.Visible = True
                        rNodes = KObjXml.GetElementsByTagName("PART")
                        For ArrIdx = 0 To rNodes.Count - 1
                            ApartGrd.AppendRows(1)
                            ArrRow = ApartGrd.UpperBound(1)

                            ' Slot 0 keeps the first "|" field up to any "(", trimmed, so "ABC123
                            ' (XYZ)|..." shows as "ABC123".
                            ApartGrd(ArrRow, GetAPartGridCol(0)) = Trim(field(field(rNodes.Item(ArrIdx).InnerText, "|", 1), "(", 1))

                            ' Slot 1 comes from column 7 of the array behind tdbParts at its
                            ' selected row: ResGrd when UseRes is set, else TmpGrd when FiltArray
                            ' is set, else PrtGrd.
                            If UseRes Then
                                ApartGrd(ArrRow, GetAPartGridCol(1)) = ResGrd(GetRow(tdbParts), 7)
                            ElseIf FiltArray Then
                                ApartGrd(ArrRow, GetAPartGridCol(1)) = TmpGrd(GetRow(tdbParts), 7)
                            Else
                                ApartGrd(ArrRow, GetAPartGridCol(1)) = PrtGrd(GetRow(tdbParts), 7)
                            End If
                            ApartGrd(ArrRow, GetAPartGridCol(2)) = "1"
                            ApartGrd(ArrRow, GetAPartGridCol(3)) = field(rNodes.Item(ArrIdx).InnerText, "|", 18)
                            ApartGrd(ArrRow, GetAPartGridCol(4)) = field(rNodes.Item(ArrIdx).InnerText, "|", 12)
                            ApartGrd(ArrRow, GetAPartGridCol(5)) = field(rNodes.Item(ArrIdx).InnerText, "|", 20)
                            ApartGrd(ArrRow, GetAPartGridCol(6)) = field(rNodes.Item(ArrIdx).InnerText, "|", 11)

                            ApartGrd(ArrRow, GetAPartGridCol(7)) = field(rNodes.Item(ArrIdx).InnerText, "|", 14)
                            ApartGrd(ArrRow, GetAPartGridCol(8)) = field(rNodes.Item(ArrIdx).InnerText, "|", 16)

                            ApartGrd(ArrRow, GetAPartGridCol(9)) = field(rNodes.Item(ArrIdx).InnerText, "|", 15)
                            ApartGrd(ArrRow, GetAPartGridCol(10)) = field(rNodes.Item(ArrIdx).InnerText, "|", 13)
                        Next
                        If rNodes.Count = 0 Then
                            ApartGrd.AppendRows(1)
                            ArrRow = ApartGrd.UpperBound(1)
                            ApartGrd(ArrRow, GetAPartGridCol(0)) = "No Parts Found"
                        End If
                    Else
                        If rc = 112 Then
                            lblVALLEROCust.Text = "No ADP session found - 112"
                        Else
                            lblVALLEROCust.Text = "Nothing returned"
                        End If
                    End If
                    KObjXml = Nothing
                Else
                    ' Unlike the EPS path, codes other than 112 and 107 leave the label unchanged.
                    If rc = 112 Then
                        lblVALLEROCust.Text = "No ADP session found - 112"
                    End If
                    If rc = 107 Then lblVALLEROCust.Text = "Product not found"
                End If

                ' Rows stay in reply order, since this branch does no sort.
                tdbAPartInfo.Row = 0
                Call UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                SetRow(tdbAPartInfo, 0, False, False)

                'For all other ADP based suppliers
            Else

                ' custorig holds Cust1 from before PopAPCust refreshes the customer pair, so a
                ' change of customer can be detected below.
                Dim custorig As String = Cust1
                ' TestTraceLINE collects timer readings through the steps and is written to the
                ' log at the end only when TestTrace is set.
                TestTraceLINE &= "," & DateAndTime.Timer
                PopAPCust()
                TestTraceLINE &= "," & DateAndTime.Timer

                WriteAClog("POPCUST - " & Cust1 & " - " & Cust2)


                ' bGetPrice is True only when CachePrice is False, and only then is PriceArr
                ' searched for a stored price line.
                If CachePrice = False Then
                    bGetPrice = True
                Else : bGetPrice = False
                End If
                ' A changed Cust1 clears the whole cache: PriceArr is emptied and redimensioned,
                ' and no stored line is used on this call.
                If custorig <> Cust1 Then
                    PriceArr.Clear()
                    PriceArr.ReDim(1, 1, 0, 2)
                    bGetPrice = False
                End If

                'Set the heading for the columns.
                If Cust1 <> String.Empty Then tdbAPartInfo.Cols(GetAPartGridCol(4)).Caption = Cust1.Replace("/", vbCrLf & "/")
                If Cust2 <> String.Empty Then tdbAPartInfo.Cols(GetAPartGridCol(5)).Caption = Cust2.Replace("/", vbCrLf & "/")
                ' UPART codes pass "C~O~B" as the incoming price line; for every other code
                ' PriceLine starts empty.
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then PriceLine = "C~O~B"

                'AskSybeMex for a new price
                TestTraceLINE &= "," & DateAndTime.Timer
                '=================================================================================================
                ' Step 2 - Get the pricing Back from ADP For this CatPart
                '=================================================================================================

                bFound = False

                If bGetPrice Then
                    j = 0
                    ' The search starts at row 1, so j > 0 marks a cache hit.
                    j = PriceArr.Find(1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If j > 0 Then
                        bFound = True
                    End If
                End If
                ' With frmBuyersGuide open, the cache is bypassed and prices are always fetched.
                If FindFormByName("frmBuyersGuide") IsNot Nothing Then bFound = False

                If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                    bGetPrice = False
                End If

                If bFound = False Then
                    ' On a miss, APGetPrices is given the part, PrefSupp, both customers and
                    ' PriceLine. The resulting line is stored as a (CatPart, PriceLine) row so a
                    ' later call for the same part and customer can reuse it.
                    ACLink.APGetPrices(CatPart, PrefSupp, Cust1, Cust2, PriceLine)
                    TestTraceLINE &= "," & CatPart & "," & DateAndTime.Timer
                    WriteAClog("GETPRICE - " & CatPart & ", " & PrefSupp & ", " & Cust1 & ", " & Cust2 & ", " & PriceLine)
                    PriceArr.AppendRows(1)
                    j = PriceArr.UpperBound(1)
                    PriceArr(j, 0) = CatPart
                    PriceArr(j, 1) = PriceLine
                Else
                    PriceLine = String.Empty
                    j = 0
                    ' On a hit, the match is found again and its stored line is parsed in place of
                    ' a fresh fetch.
                    j = PriceArr.Find(1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    PriceLine = PriceArr(j, 1)
                    TestTraceLINE &= "," & CatPart & "," & DateAndTime.Timer

                    WriteAClog("GETPRICE - CACHED " & CatPart & ", " & PrefSupp & ", " & Cust1 & ", " & Cust2 & ", " & PriceLine)
                End If

                If bGrpAway = True Then
                    FinTime = Format(Now, "HH:mm:ss", False)
                    If DateDiff("s", StartTime, FinTime) >= 3 Then

                        Dim iFile As StreamWriter = OpenWriter(cST, True)
                        iFile.WriteLine("FinishGetPrice=" & FinTime)
                        CloseWriter(iFile, True)
                    Else
                        File.Delete(cST)
                    End If

                End If
                '=================================================================================================
                ' Step 3 - Break Apart the Price Line and add the input Qty
                '=================================================================================================
                Dim tmpSupp As String = "a"
                If Trim(PriceLine) <> String.Empty Then

                    ' TrimField has to shorten PriceLine for this loop to end: each pass takes the
                    ' text up to the next "^" as one supplier entry, so "A~...^B~..." gives two
                    ' rows.
                    While PriceLine <> String.Empty
                        Dim _stockCol As Integer = 0
                        PrtSupp = TrimField(PriceLine, "^")

                        ApartGrd.AppendRows(1)
                        ArrIdx = ApartGrd.UpperBound(1)
                        ' Within an entry, fields are "~"-separated. Fields 3 and 4 fill the
                        ' customer slots 4 and 5 captioned above, and field 5 fills slot 3.
                        ApartGrd(ArrIdx, GetAPartGridCol(0)) = field(PrtSupp, "~", 1)
                        ApartGrd(ArrIdx, GetAPartGridCol(1)) = field(PrtSupp, "~", 2)
                        ApartGrd(ArrIdx, GetAPartGridCol(4)) = field(PrtSupp, "~", 3)
                        ApartGrd(ArrIdx, GetAPartGridCol(5)) = field(PrtSupp, "~", 4)
                        ApartGrd(ArrIdx, GetAPartGridCol(3)) = field(PrtSupp, "~", 5)
                        'to stop page rebuilding due to supplier change
                        If tmpSupp = "a" Then
                            ApartGrd(ArrIdx, GetAPartGridCol(15)) = tmpSupp & ApartGrd(ArrIdx, GetAPartGridCol(3))
                            tmpSupp = String.Empty
                        Else
                            ApartGrd(ArrIdx, GetAPartGridCol(15)) = ApartGrd(ArrIdx, GetAPartGridCol(3))
                        End If
                        ApartGrd(ArrIdx, GetAPartGridCol(6)) = field(PrtSupp, "~", 6)
                        ' An empty field 8 is shown as "0" in slot 7.
                        If field(PrtSupp, "~", 8) = String.Empty Then
                            ApartGrd(ArrIdx, GetAPartGridCol(7)) = "0"
                        Else
                            ApartGrd(ArrIdx, GetAPartGridCol(7)) = field(PrtSupp, "~", 8)
                        End If
                        ApartGrd(ArrIdx, GetAPartGridCol(8)) = field(PrtSupp, "~", 7)
                        ApartGrd(ArrIdx, GetAPartGridCol(9)) = field(PrtSupp, "~", 13)
                        ApartGrd(ArrIdx, GetAPartGridCol(10)) = field(PrtSupp, "~", 14)

                        'adding up stock numbers for in job location and showing it on the screen
                        Dim iField As String = "(T)"
                        ' Stock is summed over each "(T)" section, and then each "(TO)" section.
                        ' For each piece after a marker, the text after "!" and before "@" is
                        ' added when positive, so "(T)X!3@...(TO)Y!2@" puts 5 in slot 11.
                        For j = 2 To field_max(PrtSupp, iField) + 1
                            Fieldname = field(PrtSupp, "(T)", j)
                            Fieldname = field(Fieldname, "!", 2)
                            Fieldname = field(Fieldname, "@", 1)
                            If Val(Fieldname) > 0 Then
                                _stockCol = _stockCol + Val(Fieldname)
                            End If

                        Next

                        iField = "(TO)"
                        For j = 2 To field_max(PrtSupp, iField) + 1
                            Fieldname = field(PrtSupp, "(TO)", j)
                            Fieldname = field(Fieldname, "!", 2)
                            Fieldname = field(Fieldname, "@", 1)
                            If Val(Fieldname) > 0 Then
                                _stockCol = _stockCol + Val(Fieldname)
                            End If
                        Next

                        ApartGrd(ArrIdx, GetAPartGridCol(11)) = CStr(_stockCol)

                        ' Slot 2 takes ProdInfo(0, 1) when ProdInfo(0, 0) is "NO OF PLUGS" in any
                        ' case and the value is numeric. Only the FiltArray path first checks that
                        ' ProdInfo exists and has rows.
                        If UseRes Then
                            If UCase(ProdInfo(0, 0)) = "NO OF PLUGS" Then
                                If IsNumeric(ProdInfo(0, 1)) Then
                                    ApartGrd(ArrIdx, GetAPartGridCol(2)) = CStr(ProdInfo(0, 1))
                                End If
                            End If
                        ElseIf FiltArray Then
                            If ProdInfo IsNot Nothing AndAlso ProdInfo.UpperBound(1) >= 0 Then
                                If UCase(ProdInfo(0, 0)) = "NO OF PLUGS" Then
                                    If IsNumeric(ProdInfo(0, 1)) Then
                                        ApartGrd(ArrIdx, GetAPartGridCol(2)) = CStr(ProdInfo(0, 1))
                                    End If
                                End If
                            End If
                        Else
                            If UCase(ProdInfo(0, 0)) = "NO OF PLUGS" Then
                                If IsNumeric(ProdInfo(0, 1)) Then
                                    ApartGrd(ArrIdx, GetAPartGridCol(2)) = CStr(ProdInfo(0, 1))
                                End If
                            End If
                        End If
                    End While
                End If

                ' The finish is logged whether or not any price entries were parsed.
                WriteAClog("GETAPARTPRICES - FINISHED")


                '=================================================================================================
                ' Step 4 - Sort the Array by the supplier column of the returned Prices
                '=================================================================================================
                If ApartGrd.UpperBound(1) > 0 Then
                    ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 15, SortOrder.XORDER_DESCEND, DataType.XTYPE_STRING)
                End If

                '=================================================================================================
                ' Step 5 - Transfer the Array to the Extra info grid
                '=================================================================================================
                tdbAPartInfo.Row = 0
                ' Tag holds "donotedit" only while UpdateTdbGrid and SetRow run, and is emptied
                ' straight after.
                tdbAPartInfo.Tag = "donotedit"
                Call UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                SetRow(tdbAPartInfo, 0, False, False)
                tdbAPartInfo.Tag = String.Empty
                TestTraceLINE &= "," & DateAndTime.Timer

                If TestTrace Then WriteAClog(TestTraceLINE)
            End If
        Catch EX As Exception
            ' The error report names the failing method by prefixing ModuleName to the name found
            ' by reflection.
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, EX, "", False)
        End Try

    End Sub


#End Region

End Class 'MainForm
End Namespace
