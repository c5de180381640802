' Fills the alternative-parts grid for one catalogue part from one of three sources, chosen by
' SYBEMEXCode. The sources are a remote XML enquiry, the in-memory VALLEROArray, or the ACLink
' component. Each source's reply is parsed into rows of the ApartGrd array, and UpdateTdbGrid then
' copies that array into tdbAPartInfo. Option Compare Text makes every string test here
' case-insensitive, so a code of "eps" takes the same branch as "EPS".
Option Compare Text
Imports System.Xml
Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Apart Pricing"
    ''' <summary>
    ''' Fills ApartGrd and tdbAPartInfo with alternative parts for CatPart. SYBEMEXCode picks the
    ''' source: the remote enquiry for EPS, FPST2 and FPST3, a search of VALLEROArray for ECPLPL, or
    ''' ACLink otherwise. An exception goes to E7000, and the grid keeps whatever it showed before
    ''' the failure.
    ''' </summary>
    Private Sub GetApartPrices(ByVal CatPart As String, ByVal PrefSupp As String)
        Try
            Dim WPart As String
            Dim APartInfo As String = String.Empty
            Dim Account As String = String.Empty
            Dim AccName As String = String.Empty
            Dim KCpyLines As String = String.Empty

            ' ApartGrd is created on first use and reused after that; later calls only reset its
            ' bounds.
            If ApartGrd Is Nothing Then
                ApartGrd = xArrayCOM.newXArrayDB()
            End If

            ' Data rows are dropped from the display grid before any source is queried, so only
            ' the fixed header rows stay until UpdateTdbGrid runs again.
            tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
            ' Resets the row bounds so that AppendRows starts a fresh list. Columns 0 to 14 are
            ' kept, so every index GetAPartCol returns must fall in that range.
            ApartGrd.ReDim(-1, -1, 0, 14)

            ' NSN and ECPL also enter this branch, but neither inner test matches them. For those
            ' codes no rows are added, and the empty array is still sorted and shown.
            If SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then

                ' The flag is raised only while DoEvents pumps pending messages, so code that
                ' reads DoingEvents can tell the pump is running.
                DoingEvents = True
                System.Windows.Forms.Application.DoEvents()
                DoingEvents = False

                If SYBEMEXCode = "EPS" Then

                    WriteECPlog("ADP Partlookup Start    - " & CatPart)
                    ' ADP only sends the enquiry. A zero rc means it succeeded, and the reply is
                    ' then loaded separately from XmlUrl by GetRemoteXML.
                    rc = ADP("<ENQUIRY><SYSID>" & VALLEROSysID & _
                             "</SYSID><PWD>" & ECPpwd & _
                             "</PWD><PCID>" & PCname & _
                             "</PCID><PART>" & CatPart & _
                             "</PART></ENQUIRY>", 1)


                    WriteECPlog("ADP Partlookup Finished - " & CatPart)
                    If rc = 0 Then

                        KObjXml = New XmlDocument
                        Dim XmlErr As String = String.Empty
                        If GetRemoteXML(XmlUrl, KObjXml, XmlErr, 0) = True Then
                            If KObjXml.GetElementsByTagName("ENQRESP").Count <> 0 Then
                                ' ACC and CUST are read with Item(0). If either tag is absent from
                                ' the reply, InnerText is read on Nothing and the outer handler
                                ' receives the exception.
                                Account = KObjXml.GetElementsByTagName("ACC").Item(0).InnerText
                                AccName = KObjXml.GetElementsByTagName("CUST").Item(0).InnerText
                                MForm.lblCustAccount.Text = Account & " - " & AccName
                                Dim aNode As XmlNodeList = KObjXml.GetElementsByTagName("PART")

                                For cnt As Integer = 0 To aNode.Count - 1

                                    ApartGrd.AppendRows(1)
                                    Dim RowCnt As Integer = ApartGrd.UpperBound(1)

                                    ' Each PART text is a '|'-separated record. Pieces 1, 2, 18,
                                    ' 15, 16, 17, 3, 4 and 14 go to logical columns 0 and 2 to 9,
                                    ' while column 1 takes the caller's PrefSupp.
                                    ApartGrd(RowCnt, GetAPartCol(0)) = field(aNode.Item(cnt).InnerText, "|", 1)
                                    ApartGrd(RowCnt, GetAPartCol(1)) = PrefSupp
                                    ApartGrd(RowCnt, GetAPartCol(2)) = field(aNode.Item(cnt).InnerText, "|", 2)
                                    ApartGrd(RowCnt, GetAPartCol(3)) = field(aNode.Item(cnt).InnerText, "|", 18)
                                    ApartGrd(RowCnt, GetAPartCol(4)) = field(aNode.Item(cnt).InnerText, "|", 15)
                                    ApartGrd(RowCnt, GetAPartCol(5)) = field(aNode.Item(cnt).InnerText, "|", 16)
                                    ApartGrd(RowCnt, GetAPartCol(6)) = field(aNode.Item(cnt).InnerText, "|", 17)
                                    ApartGrd(RowCnt, GetAPartCol(7)) = field(aNode.Item(cnt).InnerText, "|", 3)
                                    ApartGrd(RowCnt, GetAPartCol(8)) = field(aNode.Item(cnt).InnerText, "|", 4)
                                    ApartGrd(RowCnt, GetAPartCol(9)) = field(aNode.Item(cnt).InnerText, "|", 14)

                                Next
                                ' An empty reply still produces one row, so the grid can show "No
                                ' Parts Found" instead of staying blank.
                                If aNode.Count = 0 Then
                                    ApartGrd.AppendRows(1)
                                    Dim RowCnt As Integer = ApartGrd.UpperBound(1)
                                    ApartGrd(RowCnt, GetAPartCol(0)) = "No Parts Found"
                                End If

                            End If
                        Else
                            ' On a load failure the user sees the message, and VRMErr keeps it
                            ' with a prefix for later reporting.
                            MsgBox(XmlErr, MsgBoxStyle.Exclamation)
                            VRMErr = "Parse error = " & XmlErr
                        End If
                        ' KObjXml is a shared field, so clearing it stops later code from reading
                        ' this enquiry's reply.
                        KObjXml = Nothing
                    End If
                ElseIf SYBEMEXCode = "ECPLPL" Then
                    Dim RowNo As Integer = -1
                    Dim RowCnt As Integer = -1

                    ' Find returns the first row at or after the start row whose column 0 equals
                    ' CatPart, or a negative value when none is left.
                    RowNo = VALLEROArray.Find(0, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    ' Each pass restarts the search one row past the last match. Every matching
                    ' row is therefore added once, and the loop ends when Find goes negative.
                    Do Until RowNo < 0
                        ApartGrd.AppendRows(1)
                        RowCnt = ApartGrd.UpperBound(1)
                        ApartGrd(RowCnt, GetAPartCol(0)) = VALLEROArray(RowNo, 1)
                        ' Columns this source has no data for are filled with constants, "1" for
                        ' column 1 and "0" for the others.
                        ApartGrd(RowCnt, GetAPartCol(1)) = "1"
                        ApartGrd(RowCnt, GetAPartCol(2)) = VALLEROArray(RowNo, 3)
                        ApartGrd(RowCnt, GetAPartCol(3)) = VALLEROArray(RowNo, 2)
                        ApartGrd(RowCnt, GetAPartCol(4)) = "0"
                        ApartGrd(RowCnt, GetAPartCol(5)) = "0"
                        ApartGrd(RowCnt, GetAPartCol(6)) = "0"
                        ApartGrd(RowCnt, GetAPartCol(7)) = VALLEROArray(RowNo, 4)
                        ApartGrd(RowCnt, GetAPartCol(8)) = "0"
                        ApartGrd(RowCnt, GetAPartCol(9)) = VALLEROArray(RowNo, 5)
                        ApartGrd(RowCnt, GetAPartCol(10)) = "0"
                        ApartGrd(RowCnt, GetAPartCol(11)) = "0"
                        RowNo = VALLEROArray.Find(RowNo + 1, 0, CatPart, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    Loop
                End If
                ' The sort uses physical column 9 as an integer, not GetAPartCol(9), in descending
                ' order. For example, values "3", "10" and "0" end up ordered 10, 3, 0.
                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 9, SortOrder.XORDER_DESCEND, DataType.XTYPE_INTEGER)
                UpdateTdbGrid(tdbAPartInfo, Me.ApartGrd)
                SetRow(tdbAPartInfo, 1, False, False)

            ElseIf SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                ' The FPST path uses FPSuname and FPSpwd instead of VALLEROSysID and ECPpwd. It
                ' skips the log, the account label and the sort.
                Dim RowCnt As Integer
                Dim cnt As Integer
                rc = ADP("<ENQUIRY><SYSID>" & FPSuname & _
                         "</SYSID><PWD>" & FPSpwd & _
                         "</PWD><PCID>" & PCname & _
                         "</PCID><PART>" & CatPart & _
                         "</PART></ENQUIRY>", 1)
                If rc = 0 Then

                    KObjXml = New XmlDocument
                    Dim XmlErr As String = String.Empty
                    If GetRemoteXML(XmlUrl, KObjXml, XmlErr, 0) = True Then
                        If KObjXml.GetElementsByTagName("ENQRESP").Count > 0 Then

                            Dim Node2 As XmlNodeList = KObjXml.GetElementsByTagName("PART")
                            For cnt = 0 To Node2.Count - 1

                                ApartGrd.AppendRows(1)
                                RowCnt = ApartGrd.UpperBound(1)

                                ' Only the text before the first '(' of piece 1 is kept, trimmed.
                                ' For example, "AB123 (X)|..." yields "AB123".
                                ApartGrd(RowCnt, GetAPartCol(0)) = Trim(field(field(Node2.Item(cnt).InnerText, "|", 1), "(", 1))
                                ' Columns 1 and 2 come from ExhArr, not from the reply. They hold
                                ' the same two values on every row, taken from row 0 and from the
                                ' current GrdExh row.
                                ApartGrd(RowCnt, GetAPartCol(1)) = ExhArr(0, GetExhCol(2))    '2 for local
                                ApartGrd(RowCnt, GetAPartCol(2)) = ExhArr(GetRow(GrdExh), GetExhCol(6))
                                ApartGrd(RowCnt, GetAPartCol(3)) = field(Node2.Item(cnt).InnerText, "|", 18)
                                ApartGrd(RowCnt, GetAPartCol(4)) = field(Node2.Item(cnt).InnerText, "|", 12)
                                ApartGrd(RowCnt, GetAPartCol(5)) = field(Node2.Item(cnt).InnerText, "|", 20)
                                ApartGrd(RowCnt, GetAPartCol(6)) = field(Node2.Item(cnt).InnerText, "|", 11)
                                ApartGrd(RowCnt, GetAPartCol(7)) = field(Node2.Item(cnt).InnerText, "|", 14)
                                ApartGrd(RowCnt, GetAPartCol(8)) = field(Node2.Item(cnt).InnerText, "|", 16)
                                ApartGrd(RowCnt, GetAPartCol(9)) = field(Node2.Item(cnt).InnerText, "|", 15)
                                ApartGrd(RowCnt, GetAPartCol(10)) = field(Node2.Item(cnt).InnerText, "|", 13)

                            Next
                            If Node2.Count = 0 Then
                                ApartGrd.AppendRows(1)
                                RowCnt = ApartGrd.UpperBound(1)
                                ApartGrd(RowCnt, GetAPartCol(0)) = "No Parts Found"
                            End If

                        End If
                    Else
                        MsgBox(XmlErr, MsgBoxStyle.Exclamation)
                        VRMErr = "Parse error = " & XmlErr
                    End If
                    KObjXml = Nothing
                End If
                UpdateTdbGrid(tdbAPartInfo, Me.ApartGrd)
                SetRow(tdbAPartInfo, 1, False, False)

            Else
                ' PopAPCust runs before Cust1 and Cust2 are read here and passed to APGetPrices.
                PopAPCust()
                If Cust1 <> String.Empty Then
                    ' A slash starts a new caption line. For example, "Trade/Retail" shows as
                    ' "Trade" on one line and "/Retail" on the next.
                    tdbAPartInfo.Cols(4).Caption = Cust1.Replace("/", vbCrLf & "/")
                End If
                If Cust2 <> String.Empty Then
                    tdbAPartInfo.Cols(5).Caption = Cust2.Replace("/", vbCrLf & "/")
                End If
                Dim NoOf As Byte = 0
TryNow:
                Try
                    ACLink.APGetPrices(CatPart, PrefSupp, Cust1, Cust2, APartInfo)
                Catch bad As Exception
                    ' Only error 462 triggers a retry, and only after RestartACLink succeeds. NoOf
                    ' limits this to one retry. Any other failure is swallowed and leaves
                    ' APartInfo empty, so no rows are added.
                    If Err.Number = 462 And NoOf < 1 Then
                        If RestartACLink() Then
                            NoOf += CByte(1)
                            GoTo TryNow
                        End If
                    End If
                End Try
                If Trim(APartInfo) <> String.Empty Then

                    ' The loop ends only because TrimField removes the first '^' record from
                    ' APartInfo on each pass.
                    Do Until APartInfo = String.Empty
                        Dim cnt As Integer = 0
                        WPart = TrimField(APartInfo, "^")   'get 1st part
                        Dim RowCnt As Integer
                        ApartGrd.AppendRows(1)
                        RowCnt = ApartGrd.UpperBound(1)
                        ApartGrd(RowCnt, GetAPartCol(0)) = field(WPart, "~", 1)
                        ApartGrd(RowCnt, GetAPartCol(1)) = field(WPart, "~", 2)
                        ' The '~' pieces are not taken in column order. Pieces 3 and 4 fill
                        ' columns 4 and 5, piece 5 fills column 3, and piece 7 fills column 8.
                        ApartGrd(RowCnt, GetAPartCol(4)) = field(WPart, "~", 3)
                        ApartGrd(RowCnt, GetAPartCol(5)) = field(WPart, "~", 4)
                        ApartGrd(RowCnt, GetAPartCol(3)) = field(WPart, "~", 5)
                        ApartGrd(RowCnt, GetAPartCol(6)) = field(WPart, "~", 6)
                        ' An empty piece 8 becomes "0", so column 7 always holds a number.
                        If field(WPart, "~", 8) = String.Empty Then
                            ApartGrd(RowCnt, GetAPartCol(7)) = "0"
                        Else
                            ApartGrd(RowCnt, GetAPartCol(7)) = field(WPart, "~", 8)
                        End If
                        ApartGrd(RowCnt, GetAPartCol(8)) = field(WPart, "~", 7)
                        ' Each piece after a "(T)" marker adds the number found between its first
                        ' "!" and the next "@". For example, "x(T)a!3@b(T)c!2@d" adds 3 and 2,
                        ' giving 5. Values that are non-numeric, zero or negative are skipped.
                        For i As Integer = 2 To field_max(WPart, "(T)") + 1
                            KCpyLines = field(WPart, "(T)", i)
                            KCpyLines = field(KCpyLines, "!", 2)
                            KCpyLines = field(KCpyLines, "@", 1)
                            If Val(KCpyLines) > 0 Then
                                ' Val can return a fraction, and CInt rounds the running total.
                                ' For example, 2.5 becomes 2, following banker's rounding.
                                cnt = CInt(cnt + Val(KCpyLines))
                            End If
                        Next

                        ' "(TO)" pieces are added into the same cnt total, so column 9 holds the
                        ' combined count from both marker types.
                        For i As Integer = 2 To field_max(WPart, "(TO)") + 1
                            KCpyLines = field(WPart, "(TO)", i)
                            KCpyLines = field(KCpyLines, "!", 2)
                            KCpyLines = field(KCpyLines, "@", 1)
                            If Val(KCpyLines) > 0 Then
                                cnt = CInt(cnt + Val(KCpyLines))
                            End If
                        Next
                        ApartGrd(RowCnt, GetAPartCol(9)) = CStr(cnt)
                        ApartGrd(RowCnt, GetAPartCol(10)) = field(WPart, "~", 13)
                        ApartGrd(RowCnt, GetAPartCol(11)) = field(WPart, "~", 14)
                    Loop
                End If
                ' Column 8 is narrowed and column 9 is shown as "Comp" only when UseCompCol is
                ' set. Otherwise both columns keep their current layout.
                If UseCompCol = True Then
                    tdbAPartInfo.Cols(8).Width = CInt(TwipIt(2400))
                    tdbAPartInfo.Cols(9).Caption = "Comp"
                    tdbAPartInfo.Cols(9).Visible = True
                    tdbAPartInfo.Cols(9).Width = CInt(TwipIt(550))
                End If
                UpdateTdbGrid(tdbAPartInfo, Me.ApartGrd)
                SetRow(tdbAPartInfo, 1, False, False)
            End If
        Catch ex As Exception
            ' The method name is appended to ModuleName so the report names where it failed. The
            ' display grid was already cleared, and UpdateTdbGrid is not reached after a failure,
            ' so rows filled before the exception are not shown.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region

End Class
End Namespace
