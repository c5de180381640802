' Looks up cross references for the part number typed in txtBuyPrt and shows them in tdbBuyG.
' GetCrossRef resets the shared result array MForm._BuyG and the grid, then strips punctuation
' from the entry. It builds a request URL whose shape depends on SYBEMEXCode, fetches XML through
' GetRemoteXML and turns each caret-delimited record into a row of MForm._BuyG, skipping
' duplicates. Codes NSN, EPS, ECPLPL and ECPL hand the parsing to NewECPXref, while other codes
' parse AC records here and, for UPART and UPARTE, AC1 records too. Rows are then sorted on a rank
' key, the grid is captioned and sized, and the array is loaded into tdbBuyG. Option Compare Text
' makes every = and <> string test below case-insensitive, including the SYBEMEXCode checks.
Option Compare Text

Imports System.Reflection

Namespace Dalnoren
Partial Public Class frmBuyersGuide
    Inherits Form

    ''' <summary>
    ''' Cleans the entered part number, fetches cross references for it and fills MForm._BuyG, then
    ''' sorts the rows and lays out tdbBuyG. The column layout depends on SYBEMEXCode.
    ''' </summary>
    Private Sub GetCrossRef()

        Dim CustPart As String = String.Empty

        Try
            Dim AC As System.Xml.XmlDocument
            Dim ACXRef As System.Xml.XmlNodeList

            Dim i2 As Integer
            Dim ipos As Integer
            Dim CrossRefCnt As Integer
            Dim newidx As Integer

            ' xArray, SuppNames and ProNames are working arrays passed only to NewECPXref. The
            ' local SuppNames shadows the global one, so the AC loop below has to write
            ' Globals.SuppNames explicitly.
            Dim xArray As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
            Dim SuppNames As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB
            Dim ProNames As XArrayDBObject.XArrayDB = Globals.xArrayCOM.newXArrayDB

            ' PartsFound counts appended rows and decides at the end between the placeholder row
            ' and the sort, and which total the label shows.
            Dim PartsFound As Integer = 0
            Dim SrchCust As String = String.Empty

            ' Each call starts from a fresh _BuyG with columns 0 to 10 and an empty row range,
            ' because the upper bound is -1. UpperBound(1) = -1 is the "no rows yet" test that the
            ' duplicate checks rely on.
            MForm._BuyG = Globals.xArrayCOM.newXArrayDB
            MForm._BuyG.ReDim(0, -1, 0, 10)
            ' Clears the grid down to its fixed header rows so old results never show beside new
            ' ones.
            tdbBuyG.Rows.Count = tdbBuyG.Rows.Fixed
            BuygTmp = xArrayCOM.newXArrayDB
            BuygTmp.ReDim(0, -1, 0, 10)
            lblBuyRFnd.Top = TwipIt(320)
            lblBuyRFnd.Text = "Total parts found = 0"
            lstDistinct.Items.Clear()
            cmbXrefSupp.Items.Clear()
            cmbXrefProd.Items.Clear()
            xArray.ReDim(0, -1, 0, 0)
            SuppNames.ReDim(0, -1, 0, 0)
            ProNames.ReDim(0, -1, 0, 0)
            tdbBuyG.Cols(1).Visible = True
            tdbBuyG.Cols(2).Visible = True
            ' Disabled so a second search can't start while this one runs; each exit path below
            ' enables it again.
            txtBuyPrt.Enabled = False

            Cursor = Cursors.WaitCursor
            ' Column 2 of the row selected in MForm.tdbParts names the customer whose rows get
            ' ranked higher below. With no selected row, SrchCust stays empty and that ranking is
            ' skipped.
            If MForm.tdbParts.Row >= 0 Then SrchCust = CStr(MForm.tdbParts(MForm.tdbParts.Row, 2))
            WriteAClog(" Display cross ref start   - " & Timer.ToString)
            ' Do AC cross references.

            If SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL" Then

                ' These codes take no wildcards at all, so any * ends the search here, before a
                ' request is made, with the cursor and text box restored.
                If InStr(txtBuyPrt.Text, "*") <> 0 Then
                    MsgBox("Please enter the full part number without wild cards      ",
                           MsgBoxStyle.Information, "Search")
                    txtBuyPrt.Enabled = True
                    Cursor = Cursors.Default

                    Exit Sub

                Else
                    CustPart = txtBuyPrt.Text
                End If

                ' Commas, dots, dashes, underscores, slashes, backslashes and spaces are dropped,
                ' so "AB-12 3/4" is sent as "AB1234".
                CustPart = Replace(CustPart, ",", String.Empty)
                CustPart = Replace(CustPart, ".", String.Empty)
                CustPart = Replace(CustPart, "-", String.Empty)
                CustPart = Replace(CustPart, "_", String.Empty)
                CustPart = Replace(CustPart, "/", String.Empty)
                CustPart = Replace(CustPart, "\", String.Empty)
                CustPart = Replace(CustPart, " ", String.Empty)

                If InStr(CustPart, "*") > 0 Then
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) &
                             "&MAMc=" & Replace(CustPart, "*", String.Empty) & "&V=109"
                Else
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" &
                             CustPart & "&V=106"
                End If
            Else
                ' The other codes get the same cleaning, but wildcards stay in the part number.
                CustPart = txtBuyPrt.Text
                CustPart = Replace(CustPart, ",", String.Empty)
                CustPart = Replace(CustPart, ".", String.Empty)
                CustPart = Replace(CustPart, "-", String.Empty)
                CustPart = Replace(CustPart, "_", String.Empty)
                CustPart = Replace(CustPart, "/", String.Empty)
                CustPart = Replace(CustPart, "\", String.Empty)
                CustPart = Replace(CustPart, " ", String.Empty)
                ' The length check counts the * itself, so "AB1*" (4 characters) is refused and
                ' "AB12*" (5) is accepted.
                If InStr(CustPart, "*") > 0 Then
                    If Len(CustPart) < 5 Then
                        MsgBox("You must enter at least 5 characters when using wild cards     ",
                               MsgBoxStyle.Information, "Wild Card")
                        txtBuyPrt.Enabled = True
                        Cursor = Cursors.Default

                        Exit Sub
                    End If
                End If
                ' Every code that starts with UPART appends "^UPART" to the part number.
                ' RunPrileriaOwnData only decides whether UPMSURL or MainUrl is the host.
                If Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "UPART" Then
                    'Use hosted own data or the main server
                    If RunPrileriaOwnData Then
                        XmlUrl = UPMSURL & "GetCref?Pn=" & CustPart & "^UPART"
                    Else
                        XmlUrl = MainUrl & "GetCref?Pn=" & CustPart & "^UPART"
                    End If

                Else
                    ' Any code that is neither ECP-style nor UPART-prefixed sends the bare cleaned
                    ' number to MainUrl.
                    XmlUrl = MainUrl & "GetCref?Pn=" & CustPart

                End If

            End If

            WriteAClog(" Display cross ref finish   - " & Timer.ToString)

            XmlUrl = FormatUrl(XmlUrl)

            AC = New System.Xml.XmlDocument
            Dim ParseError As String = String.Empty
            ' When GetRemoteXML returns False, only VRMErr is set. PartsFound stays 0, so the
            ' placeholder row is shown.
            If GetRemoteXML(XmlUrl, AC, ParseError, 0) Then

                ' A reply counts as having data if it holds any AC or AC1 to AC6 element.
                ' Otherwise nothing is parsed and PartsFound stays 0.
                If AC.GetElementsByTagName("AC").Count > 0 Or
                    AC.GetElementsByTagName("AC1").Count > 0 Or
                    AC.GetElementsByTagName("AC2").Count > 0 Or
                    AC.GetElementsByTagName("AC3").Count > 0 Or
                    AC.GetElementsByTagName("AC4").Count > 0 Or
                    AC.GetElementsByTagName("AC5").Count > 0 Or
                    AC.GetElementsByTagName("AC6").Count > 0 Then

                    ' Only AC elements are read in this pass; AC1 is read later, and only for
                    ' UPART and UPARTE.
                    ACXRef = AC.GetElementsByTagName("AC")

                    If SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL" Then
                        ' For ECP-style codes, NewECPXref does all the parsing and counting, given
                        ' PartsFound and the three local arrays.
                        NewECPXref(AC, PartsFound, xArray, ProNames, SuppNames)
                    Else

                        ' Each child of an AC element is one caret-delimited record. Field 1 goes
                        ' to column 0 (supplier), 2 to column 1 (cross reference), 3 to column 2
                        ' (cross reference supplier), 4 to column 3 (product) and 5 to column 6.
                        ' Field 7 is looked up in PrefAr2.
                        For i2 = 0 To ACXRef.Count - 1
                            Sm = ACXRef.Item(i2).ChildNodes
                            For ipos = 0 To Sm.Count - 1
                                newidx = -1

                                newidx = Globals.SuppNames.Find(0, 0, Capitalise(Field(Sm.Item(ipos).InnerText, "^", 3)),
                                                                XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ,
                                                                XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                                newidx = 1
                                If Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "UPART" Then
                                    newidx = 1
                                End If
                                If newidx >= 0 Then
                                    newidx = -1
                                    ' Find is skipped while _BuyG is empty. After that, a record
                                    ' whose field 2 is already in column 1 is not added again.
                                    If MForm._BuyG.UpperBound(1) <> -1 Then
                                        newidx = MForm._BuyG.Find(0, 1, Field(Sm.Item(ipos).InnerText, "^", 2),
                                                                  XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ,
                                                                  XArrayDBObject.XTYPE.XTYPE_DEFAULT)

                                    End If

                                    If newidx = -1 Then
                                        PartsFound += 1
                                        MForm._BuyG.AppendRows(1)
                                        newidx = MForm._BuyG.UpperBound(1)
                                        MForm._BuyG(newidx, 0) = Capitalise(Field(Sm.Item(ipos).InnerText, "^", 1))
                                        MForm._BuyG(newidx, 1) = Field(Sm.Item(ipos).InnerText, "^", 2)
                                        MForm._BuyG(newidx, 2) = Capitalise(Field(Sm.Item(ipos).InnerText, "^", 3))

                                        ' Rank key for sorting UPART results: "1" for in-house
                                        ' brands, "2" for the searched customer's rows and "9" for
                                        ' the rest, followed by the supplier name. For example,
                                        ' supplier Bosch gives "9Bosch" and Prileria gives
                                        ' "1Prileria", so an ascending sort puts Prileria first.
                                        MForm._BuyG(newidx, 7) = String.Concat("9", MForm._BuyG(newidx, 2))
                                        If UCase(MForm._BuyG(newidx, 0)) = "PRILERIA" Then _
                                            MForm._BuyG(newidx, 7) = String.Concat("1", MForm._BuyG(newidx, 2))
                                        If UCase(MForm._BuyG(newidx, 0)) = "POWERTRAIN" Then _
                                            MForm._BuyG(newidx, 7) = String.Concat("1", MForm._BuyG(newidx, 2))
                                        If UCase(MForm._BuyG(newidx, 2)) = "PRILERIA" Then _
                                            MForm._BuyG(newidx, 7) = String.Concat("1", MForm._BuyG(newidx, 2))
                                        If UCase(MForm._BuyG(newidx, 2)) = "POWERTRAIN" Then _
                                            MForm._BuyG(newidx, 7) = String.Concat("1", MForm._BuyG(newidx, 2))

                                        MForm._BuyG(newidx, 3) = Capitalise(Field(Sm.Item(ipos).InnerText, "^", 4))
                                        MForm._BuyG(newidx, 6) = Capitalise(Field(Sm.Item(ipos).InnerText, "^", 5))
                                        ' Column 5 becomes "1" only when field 5 is non-blank. It
                                        ' feeds the narrow untitled grid column 5 set up below.
                                        If (Trim(MForm._BuyG(newidx, 6)) <> String.Empty) Then _
                                            MForm._BuyG(newidx, 5) = "1"
                                        ' Column 8 joins the cross reference and its supplier. The
                                        ' AC1 pass uses this key to find rows that already exist.
                                        MForm._BuyG(newidx, 8) = String.Concat(MForm._BuyG(newidx, 1),
                                                                               MForm._BuyG(newidx, 2))
                                        MForm._BuyG(newidx, 9) = Field(Sm.Item(ipos).InnerText, "^", 7)
                                        CrossRefCnt = -1
                                        ' Column 9 briefly holds field 7, which is looked up in
                                        ' column 0 of PrefAr2. On a match it becomes "X^" plus the
                                        ' supplier and column 10 takes PrefAr2 column 3; otherwise
                                        ' it becomes "Z^" plus the supplier. Sorting column 9
                                        ' ascending then gives X rows, then the customer's Y rows,
                                        ' then Z rows, so "X^Acme" comes before "Y^Acme", which
                                        ' comes before "Z^Acme".
                                        CrossRefCnt = PrefAr2.Find(0, 0, MForm._BuyG(newidx, 9),
                                                                   XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ,
                                                                   XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                                        If CrossRefCnt >= 0 Then
                                            MForm._BuyG(newidx, 9) = String.Concat("X^", MForm._BuyG(newidx, 2))
                                            MForm._BuyG(newidx, 10) = PrefAr2(CrossRefCnt, 3)
                                        Else
                                            MForm._BuyG(newidx, 9) = String.Concat("Z^", MForm._BuyG(newidx, 2))
                                        End If

                                        ' A row that matches the searched customer moves to rank 2
                                        ' and to "Y^" only if it isn't already an in-house rank 1
                                        ' row.
                                        If Trim(SrchCust) <> String.Empty Then
                                            If UCase(MForm._BuyG(newidx, 3)) = UCase(SrchCust) Then
                                                If Microsoft.VisualBasic.Left(MForm._BuyG(newidx, 7), 1) <> "1" Then
                                                    MForm._BuyG(newidx, 7) = String.Concat("2", MForm._BuyG(newidx, 2))
                                                    MForm._BuyG(newidx, 9) = String.Concat("Y^", MForm._BuyG(newidx, 2))
                                                End If
                                            Else
                                                ' When a searched customer is set, Prileria rows
                                                ' that don't match it drop from rank 1 to rank 2,
                                                ' level with the customer's rows. Powertrain rows
                                                ' stay at 1.
                                                If UCase(MForm._BuyG(newidx, 2)) = "PRILERIA" Then _
                                                    MForm._BuyG(newidx, 7) = String.Concat("2", MForm._BuyG(newidx, 2))
                                                If UCase(MForm._BuyG(newidx, 0)) = "PRILERIA" Then _
                                                    MForm._BuyG(newidx, 7) = String.Concat("2", MForm._BuyG(newidx, 2))
                                            End If
                                        End If
                                    End If

                                End If
                            Next
                        Next

                        ' Only the exact codes UPART and UPARTE read AC1. Other UPART-prefixed
                        ' codes stop after the AC pass.
                        If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                            ACXRef = AC.GetElementsByTagName("AC1")
                            For i2 = 0 To ACXRef.Count - 1
                                Sm = ACXRef.Item(i2).ChildNodes
                                For ipos = 0 To Sm.Count - 1
                                    newidx = -1

                                    If MForm._BuyG.UpperBound(1) <> -1 Then
                                        ' An AC1 record is checked against column 8 twice: first
                                        ' as field 2 plus field 1, then as field 2 plus field 3.
                                        ' For "Acme^X100^Beta" the keys are "X100Acme" and then
                                        ' "X100Beta", so a part already listed under either
                                        ' supplier is skipped.
                                        newidx = MForm._BuyG.Find(0, 8, Field(Sm.Item(ipos).InnerText, "^", 2) &
                                                                  Field(Sm.Item(ipos).InnerText, "^", 1),
                                                                  XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ,
                                                                  XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                                        If newidx = -1 Then _
                                            newidx = MForm._BuyG.Find(0, 8, Field(Sm.Item(ipos).InnerText, "^", 2) &
                                                                      Field(Sm.Item(ipos).InnerText, "^", 3),
                                                                      XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ,
                                                                      XArrayDBObject.XTYPE.XTYPE_DEFAULT)

                                    End If

                                    If newidx = -1 Then

                                        PartsFound += 1
                                        MForm._BuyG.AppendRows(1)
                                        newidx = MForm._BuyG.UpperBound(1)
                                        MForm._BuyG(newidx, 0) = Capitalise(Field(Sm.Item(ipos).InnerText, "^", 1))
                                        MForm._BuyG(newidx, 1) = Field(Sm.Item(ipos).InnerText, "^", 2)
                                        MForm._BuyG(newidx, 2) = Capitalise(Field(Sm.Item(ipos).InnerText, "^", 3))

                                        MForm._BuyG(newidx, 3) = Capitalise(Field(Sm.Item(ipos).InnerText, "^", 4))
                                        ' In this pass the customer test runs before the in-house
                                        ' tests, so a row that is both ends at rank 1. Column 9 is
                                        ' set only for the customer's rows, and column 10 is never
                                        ' set here.
                                        MForm._BuyG(newidx, 7) = String.Concat("9", MForm._BuyG(newidx, 2))

                                        If Trim(SrchCust) <> String.Empty Then
                                            If UCase(MForm._BuyG(newidx, 3)) = UCase(SrchCust) Then
                                                MForm._BuyG(newidx, 7) = String.Concat("2", MForm._BuyG(newidx, 2))
                                                MForm._BuyG(newidx, 9) = String.Concat("Y^", MForm._BuyG(newidx, 2))
                                            End If
                                        End If

                                        If UCase(MForm._BuyG(newidx, 0)) = "PRILERIA" Then _
                                            MForm._BuyG(newidx, 7) = String.Concat("1", MForm._BuyG(newidx, 2))
                                        If UCase(MForm._BuyG(newidx, 0)) = "POWERTRAIN" Then _
                                            MForm._BuyG(newidx, 7) = String.Concat("1", MForm._BuyG(newidx, 2))
                                        If UCase(MForm._BuyG(newidx, 2)) = "PRILERIA" Then _
                                            MForm._BuyG(newidx, 7) = String.Concat("1", MForm._BuyG(newidx, 2))
                                        If UCase(MForm._BuyG(newidx, 2)) = "POWERTRAIN" Then _
                                            MForm._BuyG(newidx, 7) = String.Concat("1", MForm._BuyG(newidx, 2))

                                        MForm._BuyG(newidx, 6) = Capitalise(Field(Sm.Item(ipos).InnerText, "^", 5))
                                        If Trim(MForm._BuyG(newidx, 6)) <> String.Empty Then _
                                            MForm._BuyG(newidx, 5) = "1"

                                        MForm._BuyG(newidx, 8) = String.Concat(MForm._BuyG(newidx, 1),
                                                                               MForm._BuyG(newidx, 2))
                                    End If

                                Next

                            Next

                        End If
                    End If
                End If
            Else
                ' The parser message goes to VRMErr, and the flow carries on to show the
                ' placeholder row.
                VRMErr = "Parse error = " & ParseError
            End If

            ACXRef = Nothing
            AC = Nothing

            ' With no results, AppendRows on the empty range creates row 0, which holds the
            ' message so the grid is never blank.
            If PartsFound = 0 Then
                MForm._BuyG.AppendRows(1)
                MForm._BuyG(0, 0) = "No Cross Reference Information Found"
            Else
                ' ECP-style codes keep the order NewECPXref left. UPART and UPARTE sort on the
                ' rank key in column 7, so "1" rows come before "2" rows, which come before "9"
                ' rows, each in supplier-name order. All other codes sort on the X/Y/Z key in
                ' column 9.
                If SYBEMEXCode <> "NSN" And SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" And SYBEMEXCode <> "ECPL" Then
                    If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                        'Place searched supplier first
                        MForm._BuyG.QuickSort(MForm._BuyG.LowerBound(1), MForm._BuyG.UpperBound(1), 7,
                                              Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING)

                    Else
                        MForm._BuyG.QuickSort(MForm._BuyG.LowerBound(1), MForm._BuyG.UpperBound(1), 9,
                                              Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING)
                    End If

                End If
                ' "(All)" becomes the first filter entry, and only when there are results; both
                ' lists were cleared at the start.
                cmbXrefProd.Items.Add("(All)")
                cmbXrefSupp.Items.Add("(All)")

            End If

            'Build the grid,

            tdbBuyG.Cols(0).Caption = "Supplier Name"
            ' This default layout applies to every code. EPS then renames columns 0 to 3 and hides
            ' some of them.
            tdbBuyG.Cols(0).Width = TwipIt(2500)
            tdbBuyG.Cols(1).Caption = "Cross Reference"
            tdbBuyG.Cols(1).Width = TwipIt(2000)
            tdbBuyG.Cols(2).Caption = "Cross Reference Supplier Name"
            tdbBuyG.Cols(2).Visible = True
            tdbBuyG.Cols(2).Width = TwipIt(2800)
            tdbBuyG.Cols(3).Visible = False

            ' EPS hides columns 3 to 5 and widens the grid. Other codes show Product in column 3
            ' and a narrow untitled column 5 for the column 5 flag.
            If SYBEMEXCode = "EPS" Then
                tdbBuyG.Cols(0).Caption = "Reference Number"
                tdbBuyG.Cols(1).Caption = "Manufacturer Name"
                tdbBuyG.Cols(2).Caption = "Product Group"
                tdbBuyG.Cols(3).Caption = "Status"
                tdbBuyG.Cols(3).Visible = False
                tdbBuyG.Width = TwipIt(11000)
                tdbBuyG.Cols(4).Visible = False
                tdbBuyG.Cols(5).Visible = False
                tdbBuyG.Cols(2).Width = TwipIt(5800)
                tdbBuyG.Cols(1).Width = TwipIt(3000)
            Else
                tdbBuyG.Cols(3).Visible = True
                tdbBuyG.Cols(3).Caption = "Product"
                tdbBuyG.Cols(3).Width = TwipIt(2050)
                tdbBuyG.Cols(4).Visible = False
                tdbBuyG.Cols(5).Visible = True
                tdbBuyG.Cols(5).Width = TwipIt(290)
                tdbBuyG.Cols(5).Caption = String.Empty
            End If

            lblBuyRFnd.Text = "Total parts found = " & PartsFound.ToString
            tdbBuyG.Top = TwipIt(700)
            tdbBuyG.Left = TwipIt(140)
            tdbBuyG.Visible = True
            ' _BuyG must be complete and sorted before this point, because the grid is filled from
            ' it here.
            Globals.UpdateTdbGrid(tdbBuyG, MForm._BuyG)
            ' Selects the first row and puts focus on column 0.
            Globals.SetRow(tdbBuyG, 0, False, False)
            tdbBuyG.Col = 0
            ' NSN is treated as ECP-style for parsing and sorting, but here it joins the codes
            ' that increment SelectTopLine and call tdbBuyG_PostEvent(1).
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" And SYBEMEXCode <> "ECPL" Then
                SelectTopLine += 1
                tdbBuyG_PostEvent(1)

            End If
            txtBuyPrt.Enabled = True


            ' Leaving the Try still runs the Finally block, so the cursor is reset on this path as
            ' well.
            Exit Sub

        Catch ex As Exception
            txtBuyPrt.Enabled = True
            ' E7000 gets the module and method name. Tracing is then turned on only long enough to
            ' log the error number and description.
            E7000(ModuleName & MethodBase.GetCurrentMethod.Name, ex, "", False)
            UseTrace = True
            WriteAClog("GetCrossRef " & Err().Number & " - " & Err().Description)
            UseTrace = False
        Finally
            ' Restores the cursor on every path, including the early wildcard exits and the
            ' exception path.
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
