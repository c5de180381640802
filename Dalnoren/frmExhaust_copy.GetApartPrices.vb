' Looks up supplier and stock lines for one part from whichever source the current settings
' select, builds them row by row in the XArrayDB buffer ApartGrd, and then copies that buffer into
' the tdbAPartInfo flex grid through UpdateTdbGrid. The buffer and the grid are both emptied
' first, so a lookup that finds nothing leaves an empty grid rather than the previous part's
' lines. Every source appends or fills rows through GetAPartCol column positions, and the grid is
' only refreshed when at least one row exists. Option Compare Text makes every string comparison
' here case-insensitive, so for example SYBEMEXCode values and the UPART prefix match in any
' letter case.
Option Compare Text

Imports C1.Win.C1Ribbon
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1RibbonForm

    ''' <summary>
    ''' Fills ApartGrd with supplier lines for CatPart and copies them into tdbAPartInfo. The source
    ''' is the ArncAr list, the price file array, an XML enquiry or ACLink, checked in that order by
    ''' UseArnC, UsePriceFA and SYBEMEXCode.
    ''' </summary>
    Private Sub GetApartPrices(ByVal CatPart As String, ByVal PrefSupp As String)
        ' Any exception in the lookup is passed to E7000 with the module and method name and is
        ' not rethrown, so the grid can be left with only some of its rows or formatting applied.
        Try
            Dim CustPrice As String = String.Empty
            Dim OnePrice As String = String.Empty
            Dim Posn As Integer
            Dim ErrStr As String = String.Empty
            Dim APartCol As Integer
            Dim AtPos As Integer
            Dim sFrom As String
            Dim sTo As String
            Dim qty As String = String.Empty
            Dim cp As String = String.Empty
            Dim QtyTotal As Integer

            ' ApartGrd is a form-level buffer that is created on first use and reused by later
            ' calls.
            If ApartGrd Is Nothing Then ApartGrd = xArrayCOM.newXArrayDB

            ' Row bounds of -1 to -1 leave the buffer with no rows and columns 0 to 15, so a later
            ' UpperBound(1) of 0 or more means some source added at least one line; cutting the
            ' grid back to its fixed rows clears the previous part's data.
            ApartGrd.ReDim(-1, -1, 0, 15)
            Me.tdbAPartInfo.Rows.Count = Me.tdbAPartInfo.Rows.Fixed

            ' Find searches column 0 for an exact string match from the given start row and
            ' returns a non-negative row while matches remain, which drives the loop below.
            If UseArnC Then
                Posn = -1
                AtPos = -1
                ' A blank or whitespace-only part, or a missing ArncAr, leaves Posn at -1 so the
                ' loop never runs and the grid stays empty.
                If Trim(CatPart) = String.Empty Then
                Else
                    If ArncAr Is Nothing Then
                    Else
                        Posn = ArncAr.Find(0, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    End If
                End If
                Do While Posn >= 0
                    ApartGrd.AppendRows(1)
                    AtPos = ApartGrd.UpperBound(1)
                    ' Source columns are reordered on the way in: source column 1 goes to buffer
                    ' column 3 and source column 4 to buffer column 2, both formatted to two
                    ' decimals, so 12.5 is stored as "12.50".
                    ApartGrd(AtPos, GetAPartCol(0)) = CStr(ArncAr(Posn, 0))
                    ApartGrd(AtPos, GetAPartCol(1)) = CStr(ArncAr(Posn, 3))
                    ApartGrd(AtPos, GetAPartCol(3)) = Format(ArncAr(Posn, 1), "0.00")
                    ApartGrd(AtPos, GetAPartCol(2)) = Format(ArncAr(Posn, 4), "0.00")
                    ApartGrd(AtPos, GetAPartCol(4)) = CStr(ArncAr(Posn, 2))
                    ApartGrd(AtPos, GetAPartCol(5)) = CStr(ArncAr(Posn, 6))
                    ApartGrd(AtPos, GetAPartCol(7)) = CStr(ArncAr(Posn, 5))
                    ApartGrd(AtPos, GetAPartCol(8)) = CStr(ArncAr(Posn, 7))

                    ' When the next start position passes the upper bound, the search stops
                    ' instead of calling Find again.
                    If Posn + 1 > ArncAr.UpperBound(1) Then
                        Posn = -1
                    Else
                        If ArncAr Is Nothing Then
                        Else
                            Posn = ArncAr.Find(Posn + 1, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        End If
                    End If
                    ' On the machine whose name matches this fixed PC name, the branch and
                    ' supplier columns are overwritten with fixed labels and Posn is forced to -1,
                    ' so only the first match is ever shown there.
                    If UCase(PCname) = "TEST-PC.EXAMPLE" Then
                        ApartGrd(AtPos, GetAPartCol(5)) = "Autoparts"
                        ApartGrd(AtPos, GetAPartCol(7)) = "Sample Supplies"
                        Posn = -1
                    End If
                Loop

                ' Captions, widths and alignment are set only in this source's branch; the price
                ' file branch reuses whatever the grid already has. Column 6 gets no caption and
                ' is hidden.
                Me.tdbAPartInfo.Cols(0).Caption = "Part"
                Me.tdbAPartInfo.Cols(1).Caption = "Description"
                Me.tdbAPartInfo.Cols(2).Caption = "Sell"
                Me.tdbAPartInfo.Cols(3).Caption = "Retail"
                Me.tdbAPartInfo.Cols(4).Caption = "Free"
                Me.tdbAPartInfo.Cols(5).Caption = "Branch"
                Me.tdbAPartInfo.Cols(7).Caption = "Brand Supplier"
                Me.tdbAPartInfo.Cols(8).Caption = "Bin Loc"

                Me.tdbAPartInfo.Cols(0).Width = TwipIt(1080)
                Me.tdbAPartInfo.Cols(1).Width = TwipIt(2000)
                Me.tdbAPartInfo.Cols(2).Width = TwipIt(600)
                Me.tdbAPartInfo.Cols(3).Width = TwipIt(600)
                Me.tdbAPartInfo.Cols(4).Width = TwipIt(600)
                Me.tdbAPartInfo.Cols(5).Width = TwipIt(2090)
                Me.tdbAPartInfo.Cols(7).Width = TwipIt(1970)
                Me.tdbAPartInfo.Cols(8).Width = TwipIt(1700)
                Me.tdbAPartInfo.Cols(6).Visible = False

                Me.tdbAPartInfo.Cols(4).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                Me.tdbAPartInfo.Cols(4).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                Me.tdbAPartInfo.Cols(5).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                Me.tdbAPartInfo.Cols(5).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                Me.tdbAPartInfo.Cols(8).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                Me.tdbAPartInfo.Cols(8).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop

                ' UpdateTdbGrid runs only when rows exist, and row 1 is then selected so the first
                ' data line is current.
                If ApartGrd.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(Me.tdbAPartInfo, ApartGrd)
                    Me.tdbAPartInfo.Row = 1
                End If

            ElseIf UsePriceFA Then
                ' Same search pattern as the ArncAr branch, but only five columns are copied, with
                ' source column 2 going to buffer column 3 and source column 3 to column 2, each
                ' formatted to two decimals.
                Posn = -1
                AtPos = -1
                If Trim(CatPart) = String.Empty Then
                Else
                    If PriceFileArr Is Nothing Then
                    Else
                        Posn = PriceFileArr.Find(0, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    End If
                End If
                Do While Posn >= 0
                    ApartGrd.AppendRows(1)
                    AtPos = ApartGrd.UpperBound(1)
                    ApartGrd(AtPos, GetAPartCol(0)) = CStr(PriceFileArr(Posn, 0))
                    ApartGrd(AtPos, GetAPartCol(1)) = CStr(PriceFileArr(Posn, 1))
                    ApartGrd(AtPos, GetAPartCol(3)) = Format(PriceFileArr(Posn, 2), "0.00")
                    ApartGrd(AtPos, GetAPartCol(2)) = Format(PriceFileArr(Posn, 3), "0.00")
                    ApartGrd(AtPos, GetAPartCol(4)) = CStr(PriceFileArr(Posn, 4))

                    ' Stopping at the upper bound keeps Find from being called with a start row
                    ' past the end of the array.
                    If Posn + 1 > PriceFileArr.UpperBound(1) Then
                        Posn = -1
                    Else
                        If PriceFileArr Is Nothing Then
                        Else
                            Posn = PriceFileArr.Find(Posn + 1, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        End If
                    End If
                Loop
                If ApartGrd.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(Me.tdbAPartInfo, ApartGrd)
                    Me.tdbAPartInfo.Row = 1
                End If
            Else
                ' NSN and ECPL also enter this group, but neither inner branch handles them, so
                ' for those codes the buffer stays empty and the grid keeps only its fixed rows.
                If SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                    ' DoEvents lets the form repaint before the enquiry call below, which returns
                    ' only when it is done.
                    Application.DoEvents()
                    If SYBEMEXCode = "EPS" Then
                        WriteECPlog("ADP Partlookup Start    - " & CatPart)
                        ' ADP sends the XML enquiry; a return of 0 means success, and only then is
                        ' the reply read from ADPResp. The log lines before and after bracket the
                        ' call.
                        rc = ADP("<ENQUIRY><SYSID>" & ECPSysID & "</SYSID><PWD>" & ECPpwd & "</PWD><PCID>" & PCname & "</PCID><PART>" & CatPart & "</PART></ENQUIRY>", 1)
                        WriteECPlog("ADP Partlookup Finished - " & CatPart)
                        If rc = 0 Then
                            KObjXml = New System.Xml.XmlDocument
                            ' Clearing XmlResolver means the reply is parsed without fetching any
                            ' external resource that it refers to.
                            KObjXml.XmlResolver = Nothing

                            Dim errmsg As String = String.Empty
                            ' A reply that cannot be parsed is shown to the user, and the
                            ' non-empty errmsg skips all row building; KObjXml is still released
                            ' afterwards.
                            Try
                                KObjXml.LoadXml(ADPResp)
                            Catch ex As Exception
                                errmsg = ex.Message
                                MsgBox(errmsg, MsgBoxStyle.Exclamation)
                            End Try

                            If errmsg = String.Empty Then
                                ' A reply without an ENQRESP element adds no rows, so the grid
                                ' remains empty.
                                If KObjXml.GetElementsByTagName("ENQRESP").Count = 0 Then
                                ElseIf Not KObjXml.GetElementsByTagName("ACC") Is Nothing AndAlso Not KObjXml.GetElementsByTagName("CUST") Is Nothing Then
                                    Dim XML_AC As String = KObjXml.GetElementsByTagName("ACC").Item(0).InnerText
                                    Dim XML_CS As String = KObjXml.GetElementsByTagName("CUST").Item(0).InnerText
                                    Dim NodeSet As Xml.XmlNodeList = KObjXml.GetElementsByTagName("PART")

                                    ' APartCol is reused here as the PART node index. Each node's
                                    ' text is split on "|" and the numbered fields are placed out
                                    ' of order, for example field 18 into column 3 and field 14
                                    ' into column 9, which is the column sorted on below.
                                    For APartCol = 0 To NodeSet.Count - 1
                                        ApartGrd.AppendRows(1)
                                        AtPos = ApartGrd.UpperBound(1)
                                        ApartGrd(AtPos, GetAPartCol(0)) = field(NodeSet.Item(APartCol).InnerText, "|", 1)
                                        ApartGrd(AtPos, GetAPartCol(1)) = PrefSupp
                                        ApartGrd(AtPos, GetAPartCol(2)) = field(NodeSet.Item(APartCol).InnerText, "|", 2)
                                        ApartGrd(AtPos, GetAPartCol(3)) = field(NodeSet.Item(APartCol).InnerText, "|", 18)
                                        ApartGrd(AtPos, GetAPartCol(4)) = field(NodeSet.Item(APartCol).InnerText, "|", 15)
                                        ApartGrd(AtPos, GetAPartCol(5)) = field(NodeSet.Item(APartCol).InnerText, "|", 16)
                                        ApartGrd(AtPos, GetAPartCol(6)) = field(NodeSet.Item(APartCol).InnerText, "|", 17)
                                        ApartGrd(AtPos, GetAPartCol(7)) = field(NodeSet.Item(APartCol).InnerText, "|", 3)
                                        ApartGrd(AtPos, GetAPartCol(8)) = field(NodeSet.Item(APartCol).InnerText, "|", 4)
                                        ApartGrd(AtPos, GetAPartCol(9)) = field(NodeSet.Item(APartCol).InnerText, "|", 14)
                                    Next APartCol

                                    ' When the reply has no PART nodes, a single placeholder row
                                    ' is added so the grid shows a message instead of staying
                                    ' blank.
                                    If NodeSet.Count = 0 Then
                                        ApartGrd.AppendRows(1)
                                        AtPos = ApartGrd.UpperBound(1)
                                        ApartGrd(AtPos, GetAPartCol(0)) = "No Parts Found"
                                    End If
                                End If
                            End If

                            KObjXml = Nothing
                        End If

                    ElseIf SYBEMEXCode = "ECPLPL" Then
                        Posn = -1
                        AtPos = -1
                        ' The in-memory ECPArray is matched on column 0, and each hit fills the
                        ' display columns from array columns 1 to 5, with fixed "1" or "0" in the
                        ' columns this source does not supply.
                        If Not ECPArray Is Nothing Then

                            Posn = ECPArray.Find(0, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)

                            Do While Posn >= 0
                                ApartGrd.AppendRows(1)
                                AtPos = ApartGrd.UpperBound(1)
                                ApartGrd(AtPos, GetAPartCol(0)) = ECPArray(Posn, 1)
                                ApartGrd(AtPos, GetAPartCol(1)) = "1"
                                ApartGrd(AtPos, GetAPartCol(2)) = ECPArray(Posn, 3)
                                ApartGrd(AtPos, GetAPartCol(3)) = ECPArray(Posn, 2)
                                ApartGrd(AtPos, GetAPartCol(4)) = "0"
                                ApartGrd(AtPos, GetAPartCol(5)) = "0"
                                ApartGrd(AtPos, GetAPartCol(6)) = "0"
                                ApartGrd(AtPos, GetAPartCol(7)) = ECPArray(Posn, 4)
                                ApartGrd(AtPos, GetAPartCol(8)) = "0"
                                ApartGrd(AtPos, GetAPartCol(9)) = ECPArray(Posn, 5)
                                ApartGrd(AtPos, GetAPartCol(10)) = "0"
                                ApartGrd(AtPos, GetAPartCol(11)) = "0"
                                Posn = ECPArray.Find(Posn + 1, 0, CatPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                            Loop

                        End If
                    End If
                    ' Both the EPS and ECPLPL paths sort the rows on column 9 in descending order,
                    ' compared as integers, before they are copied to the grid.
                    If ApartGrd.UpperBound(1) >= 0 Then
                        ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), GetAPartCol(9), SortOrder.XORDER_DESCEND, DataType.XTYPE_INTEGER)
                        UpdateTdbGrid(Me.tdbAPartInfo, ApartGrd)
                        Me.tdbAPartInfo.Row = 1
                    End If

                    Exit Sub
                ElseIf SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                    ' The enquiry's part text combines the part and the preferred supplier, for
                    ' example "ABC123 (XYZ)", and is sent with the FPS credentials instead of the
                    ' ECP ones.
                    rc = ADP("<ENQUIRY><SYSID>" & FPSuname & "</SYSID><PWD>" & FPSpwd & "</PWD><PCID>" & PCname & "</PCID><PART>" & CatPart & " " & "(" & PrefSupp & ")" & "</PART></ENQUIRY>", 1)
                    If rc = 0 Then
                        KObjXml = New System.Xml.XmlDocument
                        KObjXml.XmlResolver = Nothing

                        Dim errmsg As String = String.Empty
                        Try
                            KObjXml.LoadXml(ADPResp)
                        Catch ex As Exception
                            errmsg = ex.Message
                            MsgBox(errmsg, MsgBoxStyle.Exclamation)
                        End Try

                        If errmsg = String.Empty Then
                            If KObjXml.GetElementsByTagName("ENQRESP").Count = 0 Then
                            Else
                                Dim NodeSet As Xml.XmlNodeList = KObjXml.GetElementsByTagName("PART")

                                For APartCol = 0 To NodeSet.Count - 1
                                    ApartGrd.AppendRows(1)
                                    AtPos = ApartGrd.UpperBound(1)
                                    ApartGrd(AtPos, GetAPartCol(0)) = field(NodeSet.Item(APartCol).InnerText, "|", 1)
                                    ' Columns 1 and 2 are not taken from the reply. Column 1 comes
                                    ' from row 0 of ExhArr and column 2 from the ExhArr row that
                                    ' matches GrdExh's current row, so each part line repeats the
                                    ' same two values.
                                    ApartGrd(AtPos, GetAPartCol(1)) = ExhArr(0, GetExhCol(2))
                                    ApartGrd(AtPos, GetAPartCol(2)) = ExhArr(GetRow(GrdExh), GetExhCol(6))
                                    ApartGrd(AtPos, GetAPartCol(3)) = field(NodeSet.Item(APartCol).InnerText, "|", 18)
                                    ApartGrd(AtPos, GetAPartCol(4)) = field(NodeSet.Item(APartCol).InnerText, "|", 12)
                                    ApartGrd(AtPos, GetAPartCol(5)) = field(NodeSet.Item(APartCol).InnerText, "|", 20)
                                    ApartGrd(AtPos, GetAPartCol(6)) = field(NodeSet.Item(APartCol).InnerText, "|", 11)
                                    ApartGrd(AtPos, GetAPartCol(7)) = field(NodeSet.Item(APartCol).InnerText, "|", 14)
                                    ApartGrd(AtPos, GetAPartCol(8)) = field(NodeSet.Item(APartCol).InnerText, "|", 16)
                                    ApartGrd(AtPos, GetAPartCol(9)) = field(NodeSet.Item(APartCol).InnerText, "|", 15)
                                    ApartGrd(AtPos, GetAPartCol(10)) = field(NodeSet.Item(APartCol).InnerText, "|", 13)
                                Next APartCol

                                If NodeSet.Count = 0 Then
                                    ApartGrd.AppendRows(1)
                                    AtPos = ApartGrd.UpperBound(1)
                                    ApartGrd(AtPos, GetAPartCol(0)) = "No Parts Found"
                                End If
                            End If
                            KObjXml = Nothing
                        End If
                        ' The grid is filled only inside the rc = 0 path. A failed enquiry leaves
                        ' the grid as it was cleared at the start, and unlike the ECP group these
                        ' rows are not sorted.
                        If ApartGrd.UpperBound(1) >= 0 Then
                            UpdateTdbGrid(Me.tdbAPartInfo, ApartGrd)
                            Me.tdbAPartInfo.Row = 1
                        End If
                    End If
                    Exit Sub
                Else
                    ' Cust1 and Cust2 are read after PopAPCust and become the captions of columns
                    ' 4 and 5. Each "/" is moved onto a new line, so "A/B" shows as "A" above
                    ' "/B".
                    PopAPCust()
                    If Cust1 = String.Empty Then
                    Else
                        Me.tdbAPartInfo.Cols(4).Caption = Cust1.Replace("/", vbNewLine & "/")
                    End If
                    If Cust2 = String.Empty Then
                    Else
                        Me.tdbAPartInfo.Cols(5).Caption = Cust2.Replace("/", vbNewLine & "/")
                    End If

                    ' For codes starting with UPART, OnePrice is given a starting value before
                    ' APGetPrices. Afterwards the code treats OnePrice as a "^"-separated list of
                    ' records, one per supplier line.
                    If Strings.Left(SYBEMEXCode, 5) = "UPART" Then OnePrice = "C~O~B"
                    ACLink.Cust1 = Cust1
                    ACLink.Cust2 = Cust2
                    ACLink.APGetPrices(CatPart, PrefSupp, Cust1, Cust2, OnePrice)
                    ' PurChar is "a" only for the first record, so only that record's column 15
                    ' gets the "a" prefix. Column 15 is the sort key when UseCompCol is set.
                    Dim PurChar As String = "a"
                    If Trim(OnePrice) = String.Empty Then
                    Else
                        ' Rows are preallocated here and filled by index, not appended. The loop
                        ' depends on TrimField taking one "^" record off OnePrice on each pass
                        ' until nothing is left.
                        ApartGrd.ReDim(0, DCount(OnePrice, "^") - 1, ApartGrd.LowerBound(2), ApartGrd.UpperBound(2))
                        APartCol = -1

                        Do While OnePrice <> String.Empty
                            APartCol += 1

                            QtyTotal = 0

                            ' Each record is split on "~"; field 5 goes to column 3, field 7 to
                            ' column 8 and field 8 to column 7, and an empty field 8 is stored as
                            ' "0".
                            CustPrice = TrimField(OnePrice, "^")
                            ApartGrd(APartCol, GetAPartCol(0)) = field(CustPrice, "~", 1)
                            ApartGrd(APartCol, GetAPartCol(1)) = field(CustPrice, "~", 2)
                            ApartGrd(APartCol, GetAPartCol(4)) = field(CustPrice, "~", 3)
                            ApartGrd(APartCol, GetAPartCol(5)) = field(CustPrice, "~", 4)
                            ApartGrd(APartCol, GetAPartCol(3)) = field(CustPrice, "~", 5)
                            If PurChar = "a" Then
                                ApartGrd(APartCol, GetAPartCol(15)) = PurChar & ApartGrd(APartCol, 3)
                                PurChar = String.Empty
                            Else
                                ApartGrd(APartCol, GetAPartCol(15)) = ApartGrd(APartCol, 3)
                            End If
                            ApartGrd(APartCol, GetAPartCol(6)) = field(CustPrice, "~", 6)
                            If field(CustPrice, "~", 8) = String.Empty Then
                                ApartGrd(APartCol, GetAPartCol(7)) = "0"
                            Else
                                ApartGrd(APartCol, GetAPartCol(7)) = field(CustPrice, "~", 8)
                            End If
                            ApartGrd(APartCol, GetAPartCol(8)) = field(CustPrice, "~", 7)
                            ' Every segment after a "(T)" marker, and in the next loop after a
                            ' "(TO)" marker, is cut to the text between its "!" and the following
                            ' "@". For example, "X!5@Y" gives 5. Only positive values are added,
                            ' so missing or non-numeric quantities count as zero.
                            For Posn = 2 To field_max(CustPrice, "(T)") + 1
                                qty = field(CustPrice, "(T)", Posn)
                                qty = field(qty, "!", 2)
                                qty = field(qty, "@", 1)
                                If Val(qty) > 0 Then
                                    QtyTotal = QtyTotal + Val(qty)
                                End If
                            Next

                            For Posn = 2 To field_max(CustPrice, "(TO)") + 1
                                qty = field(CustPrice, "(TO)", Posn)
                                qty = field(qty, "!", 2)
                                qty = field(qty, "@", 1)
                                If Val(qty) > 0 Then
                                    QtyTotal = QtyTotal + Val(qty)
                                End If
                            Next

                            ' Column 9 receives the combined total of the "(T)" and "(TO)"
                            ' quantities, and fields 13 and 14 fill columns 10 and 11.
                            ApartGrd(APartCol, GetAPartCol(9)) = CStr(QtyTotal)
                            ApartGrd(APartCol, GetAPartCol(10)) = field(CustPrice, "~", 13)
                            ApartGrd(APartCol, GetAPartCol(11)) = field(CustPrice, "~", 14)
                        Loop
                    End If
                    ' With UseCompCol set, column 9 is shown as "Comp" and column 8 is widened,
                    ' and the rows are sorted on column 15 in descending order as strings before
                    ' display.
                    If UseCompCol Then
                        Me.tdbAPartInfo.Cols(8).Width = TwipIt(2400)
                        Me.tdbAPartInfo.Cols(9).Caption = "Comp"
                        Me.tdbAPartInfo.Cols(9).Visible = True
                        Me.tdbAPartInfo.Cols(9).Width = TwipIt(550)
                        ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), GetAPartCol(15), SortOrder.XORDER_DESCEND, DataType.XTYPE_STRING)
                    End If

                    If ApartGrd.UpperBound(1) >= 0 Then
                        UpdateTdbGrid(Me.tdbAPartInfo, ApartGrd)
                        Me.tdbAPartInfo.Row = 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' The method name is taken at run time, so the error report stays correct if the
            ' method is renamed.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
