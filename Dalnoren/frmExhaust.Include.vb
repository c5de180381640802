' Handles two buttons on the exhaust form: one opens the email dialog, and the other includes the
' selected exhaust part in an estimate or passes it on through ACLink. The include handler first
' builds a vehicle description from the main form's selectors. It then takes one route, chosen by
' flags and SYBEMEXCode: a row in the "Included" table, a bare pass to ACLink, a VELDATIXIncluded
' row, or a row in EstParts. Cells are read through ApartGrd and ExhArr using GetRow with
' GetAPartCol or GetExhCol. On the VELDATIXIncluded and EstParts routes the grid row is marked
' "Sold", so a later click on it stops early. Option Compare Text makes the string comparisons
' below, such as those against "Sold" and the code values, case-insensitive.
Option Compare Text
Imports System.Data
Imports System.Data.OleDb

Namespace Dalnoren
Partial Public Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cmdEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEmail.Click
        Try
            frmEmail.ShowDialog()
        Catch ex As Exception
            ' Failures go to E7000 with the module and method name, so the click handler does not
            ' raise to the caller.
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInclude.Click
        Dim PartNumber As String = ""
        Dim strUOI As String = ""
        Dim strFreeP As String = ""
        Dim strPrompt As String = ""
        Dim inToPass As Integer
        Dim strOthInfo As String = ""
        Try
            ' A negative Row means no part is selected in the grid, so there is nothing to
            ' include.
            If tdbAPartInfo.Row < 0 Then Exit Sub
            ' strOthInfo collects the vehicle description. Each selector is added only when it has
            ' text, each followed by a space. For example, year "2005", car "Ford", model "Focus",
            ' an empty sub-model and engine "1.6" give "2005 Ford Focus 1.6 ".
            If Trim(field(MForm.cmbVrm.Text, "-", 1)) <> String.Empty Then
                strOthInfo = Trim(field(MForm.cmbVrm.Text, "-", 1)) & " - "
            End If
            If MForm.lstSelYear.Text <> String.Empty Then
                strOthInfo = strOthInfo & MForm.lstSelYear.Text & " "
            End If
            strOthInfo = strOthInfo & MForm.ddCarList.Text & " " & MForm.lstSelMod.Text & " "
            If MForm.lstSelSmod.Text <> String.Empty Then
                strOthInfo = strOthInfo & MForm.lstSelSmod.Text & " "
            End If
            If MForm.lstSelEng.Text <> String.Empty Then
                strOthInfo = strOthInfo & MForm.lstSelEng.Text & " "
            End If
            ' With NewApCols set, the engine number is appended after a ChrW(165) marker.
            If NewApCols Then
                strOthInfo = strOthInfo & ChrW(165) & CurEngNumber
            End If
            ' EstParts is created on the first include, and later includes append to or update
            ' this same array.
            If EstParts Is Nothing Then
                EstParts = xArrayCOM.newXArrayDB
                ' A new EstParts starts with no rows and columns 0 to 13.
                EstParts.ReDim(-1, -1, 0, 13)
            End If
            ' On the UseArnC route the part's cells are copied into the Included table and the
            ' handler returns. The quantity comes from column 6 of the exhaust grid row, and the
            ' rest from the parts grid. No Sold marking or ACLink checks happen here.
            If UseArnC Then
                Dim NewDR As DataRow
                NewDR = frmMain.ACDATASET.Tables("Included").NewRow
                NewDR("Part Number") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))
                NewDR("Product Line") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1))
                NewDR("Qty") = ExhArr(GetRow(GrdExh), GetExhCol(6))
                NewDR("Unit Price") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3))
                NewDR("Ext Price") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(8))
                NewDR("Branch") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(5))
                frmMain.ACDATASET.Tables("Included").Rows.Add(NewDR)
                Exit Sub
            End If
            ' Without the parts grid, only exhaust columns 0 and 6 plus the description are passed
            ' to ACLink as a "~"-separated string. This is skipped if ACLink is Nothing.
            If UseAPGrid = False Then
                If ACLink IsNot Nothing Then
                    ACLink.APPassPart(ExhArr(GetRow(GrdExh), GetExhCol(0)) & "~" & ExhArr(GetRow(GrdExh), GetExhCol(6)) & "~" & strOthInfo)
                End If
                ' DoingEvents is True only while Application.DoEvents pumps pending messages, and
                ' is cleared right after.
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
                Exit Sub
            End If
            If ApartGrd Is Nothing Then Exit Sub
            If ApartGrd.UpperBound(1) < 0 Then Exit Sub
            ' The status column is 1 for EPS/ELNOTRA and 2 for other codes. A row already marked
            ' Sold is not included twice.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ELNOTRA" Then
                If tdbAPartInfo.Rows(tdbAPartInfo.Row)(1) = "Sold" Then Exit Sub
            Else
                If tdbAPartInfo.Rows(tdbAPartInfo.Row)(2) = "Sold" Then Exit Sub
            End If
            If ExhArr.UpperBound(1) < 1 Then Exit Sub
            PartNumber = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))
            strUOI = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2))
            ' A quantity that is empty, non-numeric or zero becomes 1. For example, "" or "0"
            ' gives 1, while "2" stays 2.
            If Val(strUOI) = 0 Then strUOI = 1
            ' For FPST2/FPST3, parts columns 0–10 go into a VELDATIXIncluded row. OtherInfo holds
            ' the vehicle values joined by commas, then "~" and a piece of the customer account
            ' label. The row is then marked Sold in column 2, and the ACLink checks below are
            ' skipped.
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                Dim frdr As DataRow
                frdr = VELDATIXIncluded.NewRow
                frdr("Part Nr") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))
                frdr("Brand") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1))
                frdr("Qty") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2))
                frdr("Description") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3))
                frdr("Nett") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(4))
                frdr("GM%") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(5))
                frdr("Surcharge") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(6))
                frdr("Branch Stock") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(7))
                frdr("Buddy Stock") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(8))
                frdr("Sheffield Stock") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(9))
                frdr("Status") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(10))
                frdr("OtherInfo") = CurVRM & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim(field(frmMain.lblCustAccount.Text, "-", 1))
                VELDATIXIncluded.Rows.Add(frdr)
                tdbAPartInfo.Rows(tdbAPartInfo.Row)(2) = "Sold"
                tdbAPartInfo.Refresh()
                Exit Sub
            Else
                ' For EPS/ELNOTRA, a part already in column 0 of EstParts has its quantity raised
                ' instead of gaining a duplicate row. For example, 2 + 1 gives 3.
                If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ELNOTRA") AndAlso EstParts.UpperBound(1) >= 0 Then
                    Dim Indx As Integer
                    Indx = -1
                    Indx = EstParts.Find(0, 0, PartNumber, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                    If Indx >= 0 Then
                        EstParts(Indx, 1) = Val(EstParts(Indx, 1)) + Val(strUOI)
                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ELNOTRA" Then
                            tdbAPartInfo.Rows(tdbAPartInfo.Row)(1) = "Sold"
                        End If
                        tdbAPartInfo.Refresh()
                        cmdInclude.Enabled = True
                        Exit Sub
                    End If
                End If
                ' For other codes, APDPCheck may fill strPrompt. A non-empty prompt is shown and
                ' the include is abandoned.
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ELNOTRA" Then
                    ACLink.APDPCheck(PartNumber, strUOI, strPrompt)
                    If strPrompt <> String.Empty Then
                        MsgBox(strPrompt)
                        Exit Sub
                    End If
                    ' Part numbers starting with "*" skip the UOI and free-part checks.
                    If Strings.Left(PartNumber, 1) <> "*" Then

                        ACLink.APUoiCheck(PartNumber, strUOI)
                        ACLink.APFreeChk(Branch, PartNumber, strUOI, inToPass)
                        ' If inToPass is 2, "B" is added after the quantity passed later. Any
                        ' other non-zero value ends the include after pumping messages, and zero
                        ' carries on.
                        If inToPass = 2 Then
                            strFreeP = "B"
                        ElseIf inToPass Then
                            DoingEvents = True
                            Application.DoEvents()
                            DoingEvents = False
                            If ACLink.OpCode <> "<APFOCUS>" Then
                                ForceForegroundWindow(Handle.ToInt32)
                            Else
                                ACLink.OpCode = Oper
                            End If
                            Exit Sub
                        End If
                    End If
                    ' A quantity above 100 needs APPassword to succeed. A zero result abandons the
                    ' include.
                    If Val(strUOI) > 100 Then
                        ACLink.APPassword("1023", inToPass)
                        If inToPass = 0 Then Exit Sub
                    End If
                End If
                ' One row is appended, and its index is UpperBound(1), which the writes below use.
                EstParts.AppendRows(1)
                Dim tmpr As Integer
                ' The EPS/ELNOTRA layout is not in grid order. Column 4 takes parts column 9,
                ' columns 5–9 take parts columns 4–8, column 11 takes column 11, and column 10 is
                ' left unset.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ELNOTRA" Then
                    tmpr = EstParts.UpperBound(1)
                    EstParts(tmpr, 0) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))
                    EstParts(tmpr, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1))
                    EstParts(tmpr, 2) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2))
                    EstParts(tmpr, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3))
                    EstParts(tmpr, 4) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(9))
                    EstParts(tmpr, 5) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(4))
                    EstParts(tmpr, 6) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(5))
                    EstParts(tmpr, 7) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(6))
                    EstParts(tmpr, 8) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(7))
                    EstParts(tmpr, 9) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(8))
                    EstParts(tmpr, 11) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(11))
                Else
                    ' Ext Price is quantity times parts column 4, for example 2 × 45.50 = 91.
                    ' EstParts column 4 stores the same product formatted "0.00" (91.00).
                    Dim NewDR As DataRow
                    NewDR = frmMain.ACDATASET.Tables("Included").NewRow
                    NewDR("Part Number") = PartNumber
                    NewDR("Product Line") = "Exhaust Part"
                    NewDR("Qty") = strUOI
                    NewDR("Unit Price") = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(4))
                    NewDR("Ext Price") = strUOI * ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(4))
                    frmMain.ACDATASET.Tables("Included").Rows.Add(NewDR)
                    EstParts(EstParts.UpperBound(1), 0) = PartNumber
                    EstParts(EstParts.UpperBound(1), 1) = "Exhaust Part"
                    EstParts(EstParts.UpperBound(1), 2) = strUOI
                    EstParts(EstParts.UpperBound(1), 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(4))
                    EstParts(EstParts.UpperBound(1), 4) = Format(Val(EstParts(EstParts.UpperBound(1), 2)) * Val(EstParts(EstParts.UpperBound(1), 3)), "0.00", False)
                End If
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ELNOTRA" Then
                    ' This passes part~quantity plus the free flag~description, for example
                    ' "X1~2B~...". The sale record after it is sent only when a registration is
                    ' set.
                    ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & strFreeP & "~" & strOthInfo)
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                    Dim StrSend As String
                    Dim bits As String
                    Dim loc As Integer
                    Dim Val As String
                    If CurVRM <> "" Then
                        ' PrsGAr is searched in column 3 for the second "^" field of PartDets.
                        ' Column 2 of a matching row fills Val.
                        loc = PrsGAr.Find(0, 3, field(PartDets, "^", 2), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                        Val = ""
                        ' Only a match supplies a value; otherwise it stays empty.
                        If loc >= 0 Then
                            Val = PrsGAr(loc, 2)
                        End If
                        tmpr = GetRow(GrdExh)
                        StrSend = Sec & "^" & field(PartDets, "^", 2) & "^" & PartNumber & "^" & CurMake & "~" & CurModel & "~" & CurSMod & "~" & CurEng & "~" & CurYear
                        ' Fields are separated by "*". Any "*" inside the part number is replaced
                        ' with ChrW(381) so it cannot split a field. The record ends with the
                        ' month and year of Now.
                        bits = "|" & SYBEMEXCode & "*" & Trim(field(CurVRM, "-", 1)) & "*" & PartNumber.Replace("*", ChrW(381)) & "*" & ExhArr(tmpr, GetExhCol(0)) & "*" & field(PartDets, "^", 1) & "*" & ExhArr(tmpr, GetExhCol(1)) & "*" & field(PartDets, "^", 2) & "^" & Val & "**" & Format(Now, "MMyyyy", False)
                        ' Every "&" in the record becomes "amp;" before sending.
                        bits = Replace(bits, "&", "amp;")
                        ' The joined header and record are sent under "RECSALE".
                        ACwebPrimaryAllServices.UpTm(SYBEMEXCode, StrSend & bits, "RECSALE")
                    End If
                End If
                ' Marking the row Sold makes a repeat click on it exit at the status check above.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ELNOTRA" Then
                    tdbAPartInfo.Rows(tdbAPartInfo.Row)(1) = "Sold"
                Else
                    tdbAPartInfo.Rows(tdbAPartInfo.Row)(2) = "Sold"
                End If
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
                ' When OpCode is "<APFOCUS>", OpCode is reset to Oper instead of forcing this
                ' window forward.
                If ACLink.OpCode <> "<APFOCUS>" Then
                    ForceForegroundWindow(Handle.ToInt32)
                Else
                    ACLink.OpCode = Oper
                End If
            End If
            ' Only the EstParts route reaches here, because every other route returns earlier.
            ForceForegroundWindow(Handle.ToInt32)
            Me.BringToFront()
        Catch ex As Exception
            ' Errors are written to the log with the message, inner message and stack trace, and
            ' nothing is shown to the user.
            WriteAClog("cmdInclude_Click ERROR - " & ex.Message & ", Inner Exprction - " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "") & ", Stack Trace - " & ex.StackTrace)
        End Try

    End Sub
End Class
End Namespace
