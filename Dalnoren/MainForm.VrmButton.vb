' Option Compare Text makes every = and <> string test in this file case-insensitive. The form
' part runs a registration-mark lookup. cmdVrm_Click cleans the typed mark, clears the parts,
' filter and product grids and hides the vehicle-selection combos. It then either reloads a mark
' already held in VrmAr or opens frmVRM and calls ShowVrm to fetch it, and afterwards restores the
' controls. When ApartLink is set it also requests the mark's history from the remote service,
' fills ApartHist and starts TimGen. VRMAPSet hands the mark and a tilde-delimited vehicle
' description to ACLink, and DoingVRMLookup blocks a second lookup while one is running.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Xml
Imports XArrayDBObject
Imports C1.Win.C1FlexGrid
Imports System.Reflection

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Code Modules "

    Private Sub cmdVrm_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles cmdVrm.Click

        Dim UseGlobalYear As Boolean
        Dim cntFltr As Integer
        Dim bOK As Boolean
        Dim XMLRet As String
        Dim XMLReply As XmlDocument
        Dim Nodes As XmlNodeList
        Dim CheckCompare As frmImageCompare
        Dim CheckForm As frmVRM

        XMLRet = String.Empty
        ' A click during a running lookup is ignored. Once inside the Try, the Finally block
        ' clears DoingVRMLookup on every exit, including the early Return and Exit Sub paths.
        If DoingVRMLookup Then Exit Sub
        Try
            ClearCart()
            ' Strips these punctuation characters one at a time, so "AB12+CDE*" becomes "AB12CDE"
            ' before any matching or request uses the text.
            If Trim(cmbVrmLast.Text) <> String.Empty Then
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "+", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "!", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "£", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "$", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "%", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "^", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "&", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "*", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, "(", String.Empty)
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, ")", String.Empty)
            End If
            DoingVRMLookup = True

            If Not RunLarge Then
                VRMGrid.Height = 274
            Else
                VRMGrid.Height = 393
            End If

            picWhatsn0.Visible = False
            cmdVIND.Visible = False

            CheckCompare = FindFormByName("frmImageCompare")
            If CheckCompare IsNot Nothing AndAlso CheckCompare.Visible Then
                cmdComp_Click(cmdComp, New EventArgs())
            End If

            ' Unless RedoVRM is set, the lookup only goes on when the active control is not a
            ' button, or when it is cmdPrintVRM and FrmLogDetails is not active.
            If Not RedoVRM Then
                If ActiveControl IsNot Nothing AndAlso TypeOf ActiveControl Is Button Then
                    If ActiveControl.Name <> "cmdPrintVRM" Then DoingVRMLookup = False : Return
                    If FormActive("FrmLogDetails") Then DoingVRMLookup = False : Return
                End If
            End If
            If Trim(cmbVrmLast.Text) = String.Empty Then
                DoingVRMLookup = False
                Exit Sub
            End If

            VRMGrid.Visible = False
            cmdMoreVRM.Visible = False
            mnuVRMq.Enabled = False

            bOK = False
            If ApartLink AndAlso ApartGrd IsNot Nothing Then
                ApartGrd.Clear()
                ApartGrd.ReDim(-1, -1, 0, 15)
                tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
                tdbAPartInfo.Refresh()
            End If

            ' PrtGrd is re-created with rows 0 to -1, so it holds no rows and has columns 1 to 61.
            ' TmpGrd keeps a single row 0 over the same columns.
            PrtGrd = xArrayCOM.newXArrayDB()
            PrtGrd.Clear()
            PrtGrd.ReDim(0, -1, 1, 61)

            TmpGrd.Clear()
            TmpGrd.ReDim(0, 0, 1, 61)

            tdbParts.Rows.Count = tdbParts.Rows.Fixed
            UseResGrd = False

            lstMulti.Items.Clear()

            WebBrowser1.Navigate("about:blank") 'Make sure we don't see old history as we load new VRM

            For cntFltr = 0 To cmbFilter.Count() - 1
                cmbFilter(cntFltr).Items.Clear()
            Next cntFltr

            ProdInfo.ReDim(0, -1, 0, 5)
            ProdInfo.Clear()
            GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed

            ' Spaces are removed only when the text has no hyphen, so "AB12 CDE" becomes
            ' "AB12CDE". Later code takes the part before the hyphen through field(..., "-", 1).
            If InStr(cmbVrmLast.Text, "-", CompareMethod.Text) = 0 Then
                cmbVrmLast.Text = Replace(cmbVrmLast.Text, " ", String.Empty)
            End If

            If Trim(cmbVrmLast.Text) <> String.Empty Then
                cmbVrmLast.Tag = cmbVrmLast.Text
                If ApartLink Then
                    tdbAPartInfo.Visible = False
                    cmdInclude.Visible = False
                End If

                cmbMake.Visible = False
                cmbMod.Visible = False
                cmbSubMod.Visible = False
                cmbEng.Visible = False
                cmbYear.Visible = False
                cmbPrgGrp.Enabled = False
                cmbSubGrp.Enabled = False

                UseGlobalYear = False

                If Not RedoVRM Then

                    ' Looks for a cached record whose first ^ field equals the mark. For non-UPART
                    ' codes the first match ends the search. For UPART codes Continue For skips a
                    ' match whose field 40 disagrees and keeps looking for another record with the
                    ' same mark.
                    For cntFltr = 0 To UBound(VrmAr)
                        If field(VrmAr(cntFltr), "^", 1) = Trim(field(cmbVrmLast.Text, "-", 1)) Then
                            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                                ' For UPART codes a record counts only when field 40 agrees with
                                ' RunPrileriaOwnData, and any other value in field 40 skips the
                                ' record.
                                If RunPrileriaOwnData And field(UCase(VrmAr(cntFltr)), "^", 40) = "TRUE" Then
                                    bOK = True : Exit For
                                ElseIf Not RunPrileriaOwnData And field(UCase(VrmAr(cntFltr)), "^", 40) = "FALSE" Then
                                    bOK = True : Exit For
                                Else
                                    Continue For
                                End If
                            Else
                                bOK = True : Exit For
                            End If
                        End If
                    Next cntFltr
                    ' When lvaus.txt exists under Path, a match on field 7 also counts, even if
                    ' the search above failed.
                    If IO.File.Exists(Path & "lvaus.txt") Then
                        For cntFltr = 0 To UBound(VrmAr)
                            If field(VrmAr(cntFltr), "^", 7) = Trim(field(cmbVrmLast.Text, "-", 1)) Then
                                bOK = True : Exit For
                            End If
                        Next cntFltr
                    End If
                Else
                    ' On a redo bOK stays False, so the cache is skipped and the mark is cut to
                    ' the text before the hyphen.
                    cmbVrmLast.Text = Trim(field(cmbVrmLast.Text, "-", 1))
                End If

                ' A cached hit reloads locally, unless a load is already running.
                If bOK Then
                    If Not LoadingVRM Then ReLoadVRM()
                Else
                    ' frmVRM opens only when online and not FoneVRM. ShowVrm still runs when
                    ' NetDown is set: with False when not FoneVRM, and with True only for FoneVRM
                    ' with code FOAS or FOAST and ApartLink set.
                    If Not RunLocal Then 'If vrm not in local DB - get from internet
                        If Not NetDown Then
                            If Not FoneVRM Then
                                Label11.Visible = False
                                Label19.Visible = False
                                lstPrgGrp.Visible = False
                                lstSubGrp.Visible = False
                                lstMulti.Visible = False
                                CheckForm = New frmVRM()
                                CheckForm.Top = Me.Top + 448
                                CheckForm.Left = Me.Left + 1889
                                CheckForm.fraVrm.Visible = True
                                CheckForm.Show()
                            End If
                        End If
                        If Not bOK Then
                            If Not FoneVRM Then
                                ShowVrm(False)
                            ElseIf UCase(SYBEMEXCode) = "FOAS" Or UCase(SYBEMEXCode) = "FOAST" Then
                                If ApartLink Then
                                    ShowVrm(True)
                                End If
                            End If
                        End If
                    End If
                End If

                ' Undoes the hiding done before the lookup, whichever path ran above.
                cmbSubGrp.SelectedIndex = -1
                If ApartLink Then
                    If UseAPGrid AndAlso Strings.Left(SYBEMEXCode, 4) <> "APLL" Then tdbAPartInfo.Visible = True
                    cmdInclude.Visible = True
                End If

                cmbMake.Visible = True
                cmbMod.Visible = True
                cmbSubMod.Visible = True
                cmbEng.Visible = True
                cmbYear.Visible = True
                cmbPrgGrp.Enabled = True
                cmbSubGrp.Enabled = True

                ' Closes the frmVRM shown above, found by name because CheckForm is only set on
                ' one branch.
                Dim TmpfrmVRM As frmVRM = FindFormByName("frmVRM")
                If TmpfrmVRM IsNot Nothing Then TmpfrmVRM.Close()

                Label11.Visible = True
                Label19.Visible = True
                lstPrgGrp.Visible = True
                lstSubGrp.Visible = True
                lstMulti.Visible = True

                cmdVIND.Left = VRMGrid.Left + 105
                ' cmdVIND is placed 105 to the right of VRMGrid's left edge, at a top that depends
                ' on XX.
                If XX = 800 Then    'Match Height to Browse btn
                    cmdVIND.Top = 352
                Else
                    cmdVIND.Top = 333
                End If
                cmdVIND.Visible = True
                cmdVIND.BringToFront()
                'If the screen is 1152 wide or less explorer
                'can't fit in any more icons so this icon is removed
                If Not RunLarge Then
                    picWhatsn1.Visible = False
                ElseIf XX <= "1152" Then
                    picWhatsn1.Visible = False
                End If
                If field(CurSRES, "x", 2) = "800" Then  ' Dont display icon if res is 800
                    picWhatsn1.Visible = False
                End If
                If CurSRES = "1280x768" Then
                    picWhatsn1.Visible = False
                End If
                If CurSRES = "1366x768" Then
                    picWhatsn1.Visible = False
                End If
            End If

            ' With TestTrace set, the lookup ends here without the history request.
            If TestTrace Then DoingVRMLookup = False : Exit Sub

            If ApartLink Then 'gather history list
                Label13.Text = String.Empty
                FlashHist = False
                FlashCnt = 0
                TimGen.Enabled = False
                cmdEPSDQ3.Visible = False

                WriteAClog(" VRM history start - " & Trim(field(cmbVrmLast.Text, "-", 1)) & "," & DateAndTime.Timer)
                ' Builds the history request: user name, password passed through Enc.Encr, and
                ' MAMc as code^mark^MAMKEY, where the mark is the text before the hyphen.
                XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & _
                               "&MAMc=" & SYBEMEXCode & "^" & Trim(field(cmbVrmLast.Text, "-", 1)) & _
                               "^" & Trim(VrmC.MAMKEY) & _
                               "&V=184"

                XMLReply = New XmlDocument()
                ' GetRemoteXML fills XMLReply and reports through XMLRet. An empty XMLRet is
                ' treated as success.
                GetRemoteXML(XmlUrl, XMLReply, XMLRet, 0)

                WriteAClog(" VRM history end " & Trim(field(cmbVrmLast.Text, "-", 1)) & "," & DateAndTime.Timer)
                ' ApartHist is reset to a single cell first, so a failed request leaves none of
                ' the previous vehicle's rows.
                ApartHist.Clear()
                ApartHist.ReDim(0, 0, 0, 0)
                If XMLRet = String.Empty Then
                    Nodes = XMLReply.GetElementsByTagName("AC")
                    ' Each AC node's text is ^-delimited and maps to columns 0 to 6 from fields 2,
                    ' 1, 4, 5, 7, 6, 3. Field 5 is cut to 11 characters, so "1234567890123" is
                    ' stored as "12345678901". A node with a blank field 1 leaves its row empty
                    ' but still sets FlashHist.
                    ApartHist.ReDim(0, Nodes.Count - 1, 0, 6)
                    For CCnt As Integer = 0 To Nodes.Count - 1
                        FlashHist = True
                        If Trim(field(Nodes.Item(CCnt).InnerText, "^", 1)) <> String.Empty Then
                            ApartHist(CCnt, 0) = field(Nodes.Item(CCnt).InnerText, "^", 2)
                            ApartHist(CCnt, 1) = field(Nodes.Item(CCnt).InnerText, "^", 1)
                            ApartHist(CCnt, 2) = field(Nodes.Item(CCnt).InnerText, "^", 4)
                            ApartHist(CCnt, 3) = Strings.Left(field(Nodes.Item(CCnt).InnerText, "^", 5), 11)
                            ApartHist(CCnt, 4) = field(Nodes.Item(CCnt).InnerText, "^", 7)
                            ApartHist(CCnt, 5) = field(Nodes.Item(CCnt).InnerText, "^", 6)
                            ApartHist(CCnt, 6) = field(Nodes.Item(CCnt).InnerText, "^", 3)
                        End If
                    Next CCnt

                    Nodes = XMLReply.GetElementsByTagName("AC1")
                    If Nodes.Count > 0 Then
                        ' Shows the first AC1 text after removing CurModel from it. Both are
                        ' upper-cased first, so the label ends up in capitals.
                        Label13.Text = XMLReply.GetElementsByTagName("AC1").Item(0).InnerText
                        If Trim(Label13.Text) <> String.Empty Then
                            Label13.Text = Trim(Replace(UCase(Label13.Text), UCase(CurModel), String.Empty))
                            Label13.Left = 0
                            Label13.Visible = True
                            ToolTip1.SetToolTip(Label13, Label13.Text)
                        End If
                    End If
                    XMLReply = Nothing
                End If

                ' Any AC node starts TimGen at 500 ms and shows cmdEPSDQ3 52 above cmdInclude. The
                ' small layout and XX = 1024 move it again.
                If FlashHist Then
                    TimGen.Interval = 500
                    TimGen.Enabled = True

                    cmdEPSDQ3.Visible = True
                    cmdEPSDQ3.Top = cmdInclude.Top - 52
                    cmdEPSDQ3.Left = cmdInclude.Left
                    cmdEPSDQ3.BringToFront()

                    If Not RunLarge Then
                        cmdEPSDQ3.Top = cmdDisplay.Top - 53
                        cmdEPSDQ3.Left = cmdClearMulti.Left
                    End If
                    If XX = "1024" Then
                        cmdEPSDQ3.Top = 211
                    End If
                End If
                Nodes = Nothing
                XMLReply = Nothing

                ' APLL always enables TimGen at 700 ms, whether or not any history came back.
                If SYBEMEXCode = "APLL" Then
                    TimGen.Enabled = True
                    TimGen.Interval = 700
                End If
            End If
        Catch ex As Exception
            ' Failures are reported through E7000 with the module and method name, passing the Err
            ' object.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, Err, "", False)
        Finally
            DoingVRMLookup = False
        End Try

    End Sub

    ''' <summary>
    ''' Sends the current vehicle to ACLink. The vehicle comes from VrmC details when SYBEMEXMake is
    ''' set, otherwise from the selection combos. ACLink's LastVRM and vDets are cleared at the end
    ''' of every run that gets past the first guard.
    ''' </summary>
    Private Sub VRMAPSet()
        Dim APLink As String

        Try
            ' Nothing is sent to ACLink when UseArnC or UseQuickCo is set.
            If UseArnC Or UseQuickCo Then Exit Sub

            Dim Tries As Byte

            If ApartLink And Trim(cmbVrmLast.Text) <> String.Empty Then
                Tries = 0
                ' Makes up to three attempts, and setting Tries to 3 ends the loop. Only error 462
                ' (the remote server machine is unavailable) retries, and only when RestartACLink
                ' succeeds. Any other error stops without retrying.
                While Tries < 3    'Three tries
                    Try
                        ACLink.LastVRM = Trim(field(cmbVrmLast.Text, "-", 1))
                        Tries = 3
                    Catch ex As Exception
                        If Err.Number = 462 Then
                            If RestartACLink() Then
                                Tries = Tries + 1
                            Else
                                Tries = 3
                            End If
                        Else
                            Tries = 3
                        End If
                    End Try
                End While
            End If
            APLink = String.Empty

            If Trim(VrmC.SYBEMEXMake) <> String.Empty Then
                ' Builds 26 tilde-separated fields: the mark before " -", then the VrmC values.
                ' EngineSize is formatted to one decimal, so 1.6 becomes "1.6", and only the last
                ' 4 characters of YOM are used, as field 22.
                APLink = field(cmbVrmLast.Text, " -", 1) & "~" & VrmC.SYBEMEXMake & "~" & VrmC.SYBEMEXModel & "~" & _
                       VrmC.Fuel & "~" & Format(VrmC.EngineSize, "0.0", False) & "~" & _
                       VrmC.Transmission & "~" & VrmC.VIN & "~" & VrmC.EngineNo & "~" & VrmC.FirstReg & "~" & VrmC.DoorPlan & "~" & _
                       VrmC.Import & "~" & VrmC.Keepers & "~" & VrmC.KeepersDate & "~" & VrmC.PlateChg & "~" & _
                       VrmC.Colour & "~" & VrmC.PrevColour & "~" & VrmC.PrevColourDate & "~" & _
                       VrmC.Scrap & "~" & VrmC.ExportDate & "~" & VrmC.Weight & "~" & _
                       VrmC.Wheelplan & "~" & Strings.Right(VrmC.YOM, 4) & "~" & _
                       VrmC.Make & "~" & VrmC.Model & "~" & VrmC.OrEngSize & "~" & _
                       VrmC.MaMSModel
            ElseIf Trim(cmbMake.Text) <> String.Empty Then
                ' The leading tilde leaves the mark empty. Make, model, sub-model and engine fill
                ' fields 2 to 5. Twenty-one tildes come before cmbYear, so the year lands in field
                ' 22, the same position as YOM above.
                APLink = "~" & cmbMake.Text & "~" & cmbMod.Text & "~" & cmbSubMod.Text & "~" & cmbEng.Text & _
                         "~" & "~~~~~~~~~~~~~~~~" & cmbYear.Text
            End If
            ' The vehicle is passed only when PVQji is non-zero and a description was built.
            If PVQji <> 0 AndAlso Trim(APLink) <> String.Empty Then
                ACLink.APPassVeh(APLink)
            End If
            ACLink.LastVRM = String.Empty
            ACLink.vDets = String.Empty
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub
#End Region

End Class
End Namespace
