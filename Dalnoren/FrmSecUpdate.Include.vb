' Copies the part row selected in tdbAPartInfo (backed by ApartGrd) into the EstParts estimate
' array and sends it through ACLink, then marks the source row "Sold". The flags UseArnC,
' UseAPGrid and SYBEMEXCode pick which path runs, and each path has its own column mapping and
' checks. Every ACLink call uses the same retry loop: it repeats only when the error number is 462
' and RestartACLink returns True. With Option Compare Text, the comparisons against "Sold", "EPS"
' and the other codes ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Adds the selected part row to EstParts, and which columns are copied and which link checks
    ''' run depend on UseArnC, UseAPGrid and SYBEMEXCode.
    ''' </summary>
    Private Sub cmdInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInclude.Click
        Try

            Dim r As Integer
            Dim rowcount As Integer
            Dim I As String = String.Empty
            Dim U As String = String.Empty
            Dim Dqty As String = String.Empty
            Dim VehInfo As String = String.Empty
            Dim S As String = String.Empty
            Dim DoneOk As Boolean

            ' VehInfo is built from the main form's vehicle boxes, and each part ends with a
            ' trailing space. Registration, year, submodel and engine are skipped when empty, but
            ' make and model are always added. For example, "AB12", "2010", "Ford" and "Focus"
            ' give "AB12 2010 Ford Focus ".
            If MForm.cmbVrmLast.Text <> String.Empty Then
                VehInfo = MForm.cmbVrmLast.Text & " "
            End If
            If MForm.cmbYear.Text <> String.Empty Then
                VehInfo = VehInfo & MForm.cmbYear.Text & " "
            End If
            VehInfo = VehInfo & MForm.cmbMake.Text & " " & MForm.cmbMod.Text & " "
            If MForm.cmbSubMod.Text <> String.Empty Then
                VehInfo = VehInfo & MForm.cmbSubMod.Text & " "
            End If
            If MForm.cmbEng.Text <> String.Empty Then
                VehInfo = VehInfo & MForm.cmbEng.Text & " "
            End If

            ' On this path the row is copied with no ACLink calls and no "Sold" marking, then the
            ' handler returns. ApartGrd column 1 fills both EstParts columns 1 and 2, and source
            ' column 2 goes to column 4.
            If UseArnC Then
                EstParts.AppendRows(1)
                rowcount = EstParts.UpperBound(1)
                EstParts(rowcount, 0) = ApartGrd(GetRow(tdbAPartInfo), 0)
                EstParts(rowcount, 1) = ApartGrd(GetRow(tdbAPartInfo), 1)
                EstParts(rowcount, 2) = ApartGrd(GetRow(tdbAPartInfo), 1)
                EstParts(rowcount, 3) = ApartGrd(GetRow(tdbAPartInfo), 3)
                EstParts(rowcount, 4) = ApartGrd(GetRow(tdbAPartInfo), 2)
                EstParts(rowcount, 11) = ApartGrd(GetRow(tdbAPartInfo), 5)
                EstParts(rowcount, 12) = ApartGrd(GetRow(tdbAPartInfo), 8)
                tdbAPartInfo.Refresh()
                Exit Sub
            End If

            If Not UseAPGrid Then
                DoneOk = False
                ' DoneOk is set True inside the Catch before the retry test. Any other error
                ' therefore ends the loop without a message, and the exception is swallowed.
                Do Until DoneOk = True
                    Try
                        ACLink.APPassPart(ApartGrd(GetRow(tdbAPartInfo), 0) & "~" & ApartGrd(GetRow(tdbAPartInfo), 6) & "~" & VehInfo)
                        DoneOk = True
                    Catch ex As Exception
                        DoneOk = True
                        If Err.Number = 462 And RestartACLink() Then
                            DoneOk = False
                        End If
                    End Try
                Loop
                'Calling Refresh Method directly will not allow processing of other Events. 
                'so it is best to call DoEvents right after Refresh Method.
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False

            Else
                If ApartGrd Is Nothing Then Exit Sub
                ' An UpperBound of -1 on dimension 1 means ApartGrd has no rows, so there is
                ' nothing to select.
                If ApartGrd.UpperBound(1) = -1 Then Exit Sub

                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then 'Will only allow parts for a single car
                    ' lblECPCar holds the registration of the first vehicle parts were added for;
                    ' it is set further down in this handler. Once it is filled, adding a part for
                    ' a different registration is refused.
                    If Trim(MForm.lblECPCar.Text) <> String.Empty Then
                        If MForm.cmbVrmLast.Text <> MForm.lblECPCar.Text Then
                            MsgBox("Original Vehicle has changed, you must Post/Cancel current items before changing the vehicle    ", MsgBoxStyle.Information, "Vehicle Change")
                            Exit Sub
                        End If
                    End If

                    ' The "Sold" status sits in column 1 for EPS/ECPLPL and in column 2 for the
                    ' other codes. This matches where the row is marked "Sold" near the end of the
                    ' handler, so an included row cannot be included again.
                    If ApartGrd(GetRow(tdbAPartInfo), 1) = "Sold" Then
                        Exit Sub
                    End If
                Else
                    If ApartGrd(GetRow(tdbAPartInfo), 2) = "Sold" Then
                        Exit Sub
                    End If
                End If

                I = ApartGrd(GetRow(tdbAPartInfo), 0)
                Dqty = ApartGrd(GetRow(tdbAPartInfo), 2)
                ' Val returns 0 for an empty or non-numeric value. For example, "" becomes 1 while
                ' "3" stays 3.
                If Val(Dqty) = 0 Then Dqty = 1 'Default labor cars wont have qty set so default to 1
                If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then 'They allow seperate lines without qty "1"
                    ' FPST2/FPST3 copy columns 0 to 10 one-for-one and skip all ACLink checks. The
                    ' row is marked "Sold" through UpdateTdbGrid rather than by setting a single
                    ' grid cell.
                    EstParts.AppendRows(1)
                    rowcount = EstParts.UpperBound(1)
                    EstParts(rowcount, 0) = ApartGrd(GetRow(tdbAPartInfo), 0)
                    EstParts(rowcount, 1) = ApartGrd(GetRow(tdbAPartInfo), 1)
                    EstParts(rowcount, 2) = ApartGrd(GetRow(tdbAPartInfo), 2)
                    EstParts(rowcount, 3) = ApartGrd(GetRow(tdbAPartInfo), 3)
                    EstParts(rowcount, 4) = ApartGrd(GetRow(tdbAPartInfo), 4)
                    EstParts(rowcount, 5) = ApartGrd(GetRow(tdbAPartInfo), 5)
                    EstParts(rowcount, 6) = ApartGrd(GetRow(tdbAPartInfo), 6)
                    EstParts(rowcount, 7) = ApartGrd(GetRow(tdbAPartInfo), 7)
                    EstParts(rowcount, 8) = ApartGrd(GetRow(tdbAPartInfo), 8)
                    EstParts(rowcount, 9) = ApartGrd(GetRow(tdbAPartInfo), 9)
                    EstParts(rowcount, 10) = ApartGrd(GetRow(tdbAPartInfo), 10)
                    'Save vehicle in lineNotes too
                    EstParts(rowcount, 13) = MForm.cmbVrmLast.Text & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim(field(MForm.lblECPCust.Text, "-", 1))
                    ApartGrd(GetRow(tdbAPartInfo), 2) = "Sold"
                    UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    Exit Sub
                ElseIf SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    If EstParts.UpperBound(1) >= 0 Then 'EPS allows Duplicate parts for same vehicle
                        rowcount = -1
                        If EstParts IsNot Nothing Then
                            ' An ascending string search for an exact match on EstParts column 0.
                            ' It returns a row index, or a negative value when the part is not yet
                            ' on the estimate.
                            rowcount = EstParts.Find(0, 0, I, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING)
                        End If
                        If rowcount >= 0 Then
                            ' A repeat of the same part adds to the existing line instead of
                            ' creating a new one. For example, an existing quantity of "2" plus a
                            ' Dqty of "1" gives 3.
                            EstParts(rowcount, 1) = Val(EstParts(rowcount, 1)) + Val(Dqty)
                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                                ApartGrd(GetRow(tdbAPartInfo), 1) = "Sold"
                            End If
                            ' Only the visible grid cell is updated here; ApartGrd was already
                            ' changed on the line above.
                            tdbAPartInfo.Item(tdbAPartInfo.Row, 1) = ApartGrd(GetRow(tdbAPartInfo), 1)
                            cmdInclude.Enabled = True
                            Exit Sub

                        End If
                    End If
                End If

                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then
                    DoneOk = False
                    Do Until DoneOk = True
                        Try
                            ' APDPCheck returns a message in U. Any non-empty text is shown to the
                            ' user and stops the include.
                            ACLink.APDPCheck(I, Dqty, U)
                            DoneOk = True
                        Catch ex As Exception
                            DoneOk = True
                            If Err.Number = 462 And RestartACLink() Then
                                DoneOk = False
                            End If
                        End Try
                    Loop
                    If U <> String.Empty Then
                        MsgBox(U) : Exit Sub
                    End If

                    ' Part numbers starting with "*" skip the unit and free-part checks.
                    If Strings.Left(I, 1) <> "*" Then
                        DoneOk = False
                        Do Until DoneOk = True
                            Try
                                ACLink.APUoiCheck(I, Dqty)
                                DoneOk = True
                            Catch ex As Exception
                                DoneOk = True
                                If Err.Number = 462 And RestartACLink() Then
                                    DoneOk = False
                                End If
                            End Try
                        Loop
                        DoneOk = False
                        Do Until DoneOk = True
                            Try
                                ACLink.APFreeChk(Branch, I, Dqty, r)
                                DoneOk = True
                            Catch ex As Exception
                                DoneOk = True
                                If Err.Number = 462 And RestartACLink() Then
                                    DoneOk = False
                                End If
                            End Try
                        Loop
                        ' APFreeChk's result in r picks the case. A value of 2 marks a free part:
                        ' S becomes "B" and is appended to the quantity sent later, so "1" is sent
                        ' as "1B". A value of 0 continues, and any other value stops the include.
                        If r = 2 Then 'Free Part
                            S = "B"
                        ElseIf r <> 0 Then
                            Exit Sub
                        End If
                    End If

                    If Val(Dqty) > 100 Then
                        DoneOk = False
                        ' r is reset so that a leftover 2 from APFreeChk is not taken as approval.
                        ' If APPassword fails without a retry, r stays 0 and the include is
                        ' stopped.
                        r = 0
                        Do Until DoneOk = True
                            Try
                                ACLink.APPassword("1023", r)
                                DoneOk = True
                            Catch ex As Exception
                                DoneOk = True
                                If Err.Number = 462 And RestartACLink() Then
                                    DoneOk = False
                                End If
                            End Try
                        Loop
                        If r = 0 Then Exit Sub
                    End If
                End If

                EstParts.AppendRows(1)  'Used by Generic Code
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    ' For EPS/ECPLPL the columns are shifted. EstParts column 4 takes source
                    ' column 9, columns 5 to 9 take source columns 4 to 8, and column 11 takes
                    ' column 11. Column 10 is left unset.
                    rowcount = EstParts.UpperBound(1)
                    EstParts(rowcount, 0) = ApartGrd(GetRow(tdbAPartInfo), 0)
                    EstParts(rowcount, 1) = ApartGrd(GetRow(tdbAPartInfo), 1)
                    EstParts(rowcount, 2) = ApartGrd(GetRow(tdbAPartInfo), 2)
                    EstParts(rowcount, 3) = ApartGrd(GetRow(tdbAPartInfo), 3)
                    EstParts(rowcount, 4) = ApartGrd(GetRow(tdbAPartInfo), 9)
                    EstParts(rowcount, 5) = ApartGrd(GetRow(tdbAPartInfo), 4)
                    EstParts(rowcount, 6) = ApartGrd(GetRow(tdbAPartInfo), 5)
                    EstParts(rowcount, 7) = ApartGrd(GetRow(tdbAPartInfo), 6)
                    EstParts(rowcount, 8) = ApartGrd(GetRow(tdbAPartInfo), 7)
                    EstParts(rowcount, 9) = ApartGrd(GetRow(tdbAPartInfo), 8)
                    EstParts(rowcount, 11) = ApartGrd(GetRow(tdbAPartInfo), 11)
                    'Save vehicle in lineNotes too
                    EstParts(rowcount, 13) = MForm.cmbVrmLast.Text & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim(field(MForm.lblECPCust.Text, "-", 1))
                    ' Recording the registration here locks later includes to this vehicle through
                    ' the check near the top.
                    MForm.lblECPCar.Text = MForm.cmbVrmLast.Text
                Else
                    ' Other codes store a fixed description, the part number, the quantity and the
                    ' unit price from source column 4. Column 4 gets quantity times price as text
                    ' with two decimals; for example, 2 and 12.5 give "25.00".
                    EstParts(EstParts.UpperBound(1), 1) = "Exhaust Part"
                    EstParts(EstParts.UpperBound(1), 0) = I
                    EstParts(EstParts.UpperBound(1), 2) = Dqty
                    EstParts(EstParts.UpperBound(1), 3) = ApartGrd(GetRow(tdbAPartInfo), 4)
                    EstParts(EstParts.UpperBound(1), 4) = Format(Val(EstParts(EstParts.UpperBound(1), 2)) * Val(EstParts(EstParts.UpperBound(1), 3)), "0.00", False)
                End If

                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then
                    DoneOk = False
                    Do Until DoneOk = True
                        Try
                            ' The text sent is part~quantity plus S~vehicle, for example
                            ' "X123~1B~AB12 2010 Ford Focus ". It reads back the row just
                            ' appended, so it must run after EstParts is filled.
                            ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & S & "~" & VehInfo)
                            DoneOk = True
                        Catch ex As Exception
                            DoneOk = True
                            If Err.Number = 462 And RestartACLink() Then
                                DoneOk = False
                            End If
                        End Try
                    Loop
                    'Calling Refresh Method directly will not allow processing of other Events. 
                    'so it is best to call DoEvents right after Refresh Method.
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False

                End If
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    ' Both the backing array and the displayed cell are set, so the grid shows
                    ' "Sold" without a full refresh.
                    ApartGrd(GetRow(tdbAPartInfo), 1) = "Sold"
                    tdbAPartInfo.Item(tdbAPartInfo.Row, 1) = "Sold"
                Else
                    ApartGrd(GetRow(tdbAPartInfo), 2) = "Sold"
                    tdbAPartInfo.Item(tdbAPartInfo.Row, 2) = "Sold"
                End If

                ' LabToUse holds two "^"-separated fields that are passed as part and quantity. It
                ' is cleared after sending so the same labour line is not sent again on the next
                ' include.
                If UseFitTimes Then
                    If LabToUse <> String.Empty Then
                        DoneOk = False
                        Do Until DoneOk = True
                            Try
                                ACLink.APPassPart(field(LabToUse, "^", 1) & "~" & field(LabToUse, "^", 2) & "~" & VehInfo)
                                DoneOk = True
                            Catch ex As Exception
                                DoneOk = True
                                If Err.Number = 462 And RestartACLink() Then
                                    DoneOk = False
                                End If
                            End Try
                        Loop
                        LabToUse = String.Empty
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are reported through E7000 with the module and method name and are not
            ' rethrown, so the click handler always returns normally.
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
