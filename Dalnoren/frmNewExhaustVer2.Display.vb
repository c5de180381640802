' Handles the display-related buttons of an exhaust lookup form. The Display handler takes the
' system number from the selected tdbParts row and writes a one-image HTML page that both browser
' controls load. It then fills ExhArr either from a local query, when NetDown is set, or from a
' remote XML request, and copies ExhArr into GrdExh. It also fills the product info grids from the
' part row's xinfo fields. The other handlers show or hide the comparison panel, open the stock,
' feedback and email dialogs, and set the selection column of every exhaust row; they share sec,
' CurImg, ExhArr and the grids with the Display handler.
Option Compare Text
Imports C1.Win.C1FlexGrid
Namespace Dalnoren
Partial Public Class frmNewExhaustVer2
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Any exception from Dispose is passed to E7000 rather than raised out of the closing event.
    ''' </summary>
    Private Sub frmNewExhaust_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dispose()


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub


    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click

        Try
            ' When the comparison panel is showing, Quit only hides it; the form closes on a click
            ' made while the panel is hidden.
            If frmImgComp.Visible = True Then
                frmImgComp.Visible = False
            Else
                Me.Close()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False) 'If there's an error, show us 
        End Try

    End Sub


    Private Sub cmdDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplay.Click

        ' fp is declared outside the Try so that the Finally block can close it even when writing
        ' the HTML page throws.
        Dim fp As IO.StreamWriter = Nothing
        Try

            Dim strng As String
            Dim strng1 As String
            Dim strng2 As String
            Dim strng3 As String
            Dim i As Integer
            Dim RowCt As Integer
            strng = String.Empty
            strng1 = String.Empty
            strng2 = String.Empty
            strng3 = String.Empty
            Dim ExRws As DataRow

            Dim j As Integer
            Dim k As Integer
            ImageUsing = String.Empty
            ' The system number comes from column 3 of the current tdbParts row and is then looked
            ' up in PartsList.
            Me.txtExhaust.Text = tdbParts(tdbParts.Row, 3)
            ' The part row of the system now shown, whose information fills GrdPrtInfo below.
            ExRws = PartsList.Select("[Part Number] = '" & txtExhaust.Text & "'").FirstOrDefault()
            ' This exit comes before the button is disabled, and the Finally block still runs and
            ' re-enables the form.
            If tdbParts.Cols(3).Caption = String.Empty Then Exit Sub
            cmdDisplay.Enabled = False
            ' Esupp1 is reset to no rows with columns 0 to 4, and GrdPrtInfo is cut back to its
            ' fixed rows, so details from the previous system do not remain.
            Esupp1.ReDim(-1, -1, 0, 4)
            GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed

            ' The literal is the label text when no vehicle is set. With a vehicle set, CurImg is
            ' rebuilt only when field(CurImg, ".", 1) differs from the system number; the
            ' extension is .rle for WAL and .gif for other sections, and CurImg is left as it is
            ' for EEC.
            If lblVehDets.Text <> "Vehicle Details : ,  ,  ,  " Then
                If field(CurImg, ".", 1) <> txtExhaust.Text Then
                    If sec = "WAL" Then
                        CurImg = txtExhaust.Text & ".rle"
                    ElseIf sec = "EEC" Then

                    Else
                        CurImg = txtExhaust.Text & ".gif"
                    End If
                End If
            Else
                CurImg = String.Empty
            End If

            ' GetExSec runs before sec is tested below, so the checks that follow see any value it
            ' sets.
            If lblVehDets.Text = "Vehicle Details : ,  ,  ,  " Or lblVehDets.Text = "Vehicle details : " Then
                GetExSec()
            End If

            ' ExhArr is replaced by a new array with columns 0 to 10 and no rows, and GrdExh is
            ' cleared to its fixed rows.
            ExhArr = xArrayCOM.newXArrayDB
            ExhArr.ReDim(-1, -1, 0, 10)
            GrdExh.Rows.Count = GrdExh.Rows.Fixed
            ' For the codes EPS and ECPLPL, section EJM is handled as TIO, so it passes the
            ' section check and takes the TIO request URL.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                If sec = "EJM" Then
                    sec = "TIO"
                End If
            End If
            ' A section outside the five listed resets the count and blanks the browser. Only
            ' codes other than EPS, ECPLPL or those starting APLL stop here with a message; those
            ' codes carry on with the unlisted section.
            If sec <> "BOS" And sec <> "TIO" And sec <> "WAL" And sec <> "MTS" And sec <> "GXE" Then
                lblPFnd.Text = "Total parts found = 0"
                WebBrowser1.Navigate("about:blank")
                cmdDisplay.Enabled = True
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" And Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                    MsgBox("Exhaust system number not found.     ", MsgBoxStyle.Information, "System Number")
                    Exit Sub
                End If
            End If

            ' When ImageProp is 0, the image is wrapped in a body that blocks the context menu.
            ' For WAL the path adds the first two characters of CurImg as a folder, so "AB123.rle"
            ' becomes "wap/AB/AB123.rle".
            If NetDown = False Then

                fp = OpenWriter(Path & Pcn & "v.html", False)

                If sec = "WAL" Then
                    If ImageProp = 0 Then fp.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    fp.WriteLine("    <img src=" & Chr(34) & PicUrl & "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    ImageUsing = "wap" & "/" & Strings.Left(CurImg, 2) & "/" & CurImg
                    If ImageProp = 0 Then fp.WriteLine("</body>")
                Else
                    If ImageProp = 0 Then fp.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    ' BAM and BNX images sit directly under PicUrl, but ImageUsing still records
                    ' sec & "/" & CurImg.
                    If sec = "BAM" Or sec = "BNX" Then
                        fp.WriteLine("    <img src=" & Chr(34) & PicUrl & CurImg & Chr(34) & "></font></tr></td>")
                    Else
                        fp.WriteLine("    <img src=" & Chr(34) & PicUrl & sec & "/" & CurImg & Chr(34) & "></font></tr></td>")
                    End If
                    ImageUsing = sec & "/" & CurImg
                    If ImageProp = 0 Then fp.WriteLine("</body>")
                End If
                ' The writer is closed before both browsers navigate to the file, so they read the
                ' finished page. DoingEvents is set around DoEvents.
                CloseWriter(fp, True)
                DoingEvents = True
                Application.DoEvents()
                DoingEvents = False
                WebBrowser1.Navigate(Path & Pcn & "v.html")
                webCompO.Navigate(Path & Pcn & "v.html")
            End If


            ' strng is the supplier name written to column 2 of every row. It stays empty for any
            ' other section, and the remote EPS/ECPLPL branch overwrites it for each row.
            If UCase(sec) = "BOS" Then
                strng = "Bosal"
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then strng = "Northfield Motor Spares"
            End If

            If UCase(sec) = "TIO" Then
                strng = "Timax"
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then strng = "Northfield Motor Spares"
            End If

            If UCase(sec) = "WAP" Or UCase(sec) = "WAL" Then
                strng = "Walker"
            End If
            ' The count shows 0 until the end of the handler, where it is set from i.
            lblPFnd.Text = "Total parts found = 0"
            If NetDown Then
                ' The result is split into records on "#" and into fields on "~". Fields 2, 3 and
                ' 4 go to columns 0, 1 and 6. Local rows are marked selected with "1" in column 9
                ' and leave column 10 empty.
                strng3 = GetLocalData("SELECT part, [desc], quantity FROM Exhaustpart WITH (nolock) WHERE [section] = " & Qte(sec) & " AND systemno = " & Qte(txtExhaust.Text))
                If Trim(strng3) <> String.Empty Then
                    RowCt = field_max(strng3, "#")
                    For j = 0 To RowCt - 1
                        ExhArr.AppendRows(1)
                        k = ExhArr.UpperBound(1)
                        ExhArr(k, GetExhCol(0)) = field(field(strng3, "#", j + 1), "~", 2)
                        ExhArr(k, GetExhCol(1)) = field(field(strng3, "#", j + 1), "~", 3)
                        ExhArr(k, GetExhCol(2)) = strng
                        ExhArr(k, GetExhCol(3)) = "0.00"
                        ExhArr(k, GetExhCol(4)) = "0"
                        ExhArr(k, GetExhCol(5)) = "0"
                        ExhArr(k, GetExhCol(6)) = field(field(strng3, "#", j + 1), "~", 4)
                        ExhArr(k, GetExhCol(7)) = "N"
                        ExhArr(k, GetExhCol(9)) = "1"
                        i = i + 1
                    Next j
                End If
            Else
                ' The form is disabled during the remote request. The Finally block re-enables it
                ' as well, so an exception cannot leave it disabled.
                Me.Enabled = False
                ' EPS and ECPLPL use CWREP, or GetCustDatQ for TIO. Every other code uses
                ' GetExDets with the system number and section.
                If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                    If sec <> "TIO" Then
                        XmlUrl = MainUrl & "CWREP?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&Mamc=" & SYBEMEXCode & "&Sg=" & sec & "&Mfg=0&modl=0&Supp=" & Uri.EscapeDataString(Trim(txtExhaust.Text)) & "&V=8&Lim=0"
                    Else
                        XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & Uri.EscapeDataString(txtExhaust.Text) & "&V=46"
                    End If
                Else
                    XmlUrl = MainUrl & "GetExDets?SysNo=" & Uri.EscapeDataString(txtExhaust.Text) & "&Sec=" & sec
                End If
                Dim xDoc As New Xml.XmlDocument
                Dim strParse As String = String.Empty
                If GetRemoteXML(XmlUrl, xDoc, strParse, 0) = True Then
                    i = 0
                    ' Each AC element becomes one row, with child nodes 0, 1 and 2 going to
                    ' columns 0, 1 and 6.
                    If xDoc.GetElementsByTagName("AC").Count > 0 Then
                        Dim oNodeList As Xml.XmlNodeList = xDoc.GetElementsByTagName("AC")
                        Dim Count As Integer = oNodeList.Count
                        For j = 0 To Count - 1
                            ExhArr.AppendRows(1)
                            k = ExhArr.UpperBound(1)
                            ExhArr(k, GetExhCol(0)) = oNodeList.Item(j).ChildNodes(0).InnerText
                            ' For codes starting APLL in section BOS, a hyphen is inserted after
                            ' the third character, so "ABC1234" becomes "ABC-1234".
                            If Strings.Left(SYBEMEXCode, 4) = "APLL" And UCase(sec) = "BOS" Then
                                ExhArr(k, GetExhCol(0)) = Strings.Left(oNodeList.Item(j).ChildNodes(0).InnerText, 3) & "-" & Mid(oNodeList.Item(j).ChildNodes(0).InnerText, 4)
                            End If

                            ' For EPS or ECPLPL outside TIO, child 1 is split at "-": the text
                            ' before it goes to column 1, and the text after it becomes the
                            ' supplier name for this row and for later rows.
                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                                If sec <> "TIO" Then
                                    ExhArr(k, GetExhCol(1)) = Trim(field(oNodeList.Item(j).ChildNodes(1).InnerText, "-", 1))
                                    strng = Trim(field(oNodeList.Item(j).ChildNodes(1).InnerText, "-", 2))
                                Else
                                    ExhArr(k, GetExhCol(1)) = oNodeList.Item(j).ChildNodes(1).InnerText
                                End If
                            Else
                                ExhArr(k, GetExhCol(1)) = oNodeList.Item(j).ChildNodes(1).InnerText
                            End If
                            ExhArr(k, GetExhCol(2)) = strng
                            ExhArr(k, GetExhCol(3)) = "0.00"
                            ExhArr(k, GetExhCol(4)) = "0"
                            ExhArr(k, GetExhCol(5)) = "0"
                            ExhArr(k, GetExhCol(6)) = oNodeList.Item(j).ChildNodes(2).InnerText
                            ExhArr(k, GetExhCol(7)) = "N"
                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                                ' Only TIO under EPS or ECPLPL fills column 8, from child node 3.
                                If sec = "TIO" Then ExhArr(k, GetExhCol(8)) = oNodeList.Item(j).ChildNodes(3).InnerText
                            End If

                            ' Remote rows carry sec^EXHT-EX in column 10 and, unlike local rows,
                            ' leave the selection column 9 unset.
                            ExhArr(k, GetExhCol(10)) = sec & "^" & "EXHT-EX"
                            i = i + 1
                        Next
                    End If
                Else
                    ' On failure no rows are added and i stays 0; the parse message is kept in
                    ' VRMErr.
                    VRMErr = "Parse error = " & strParse
                End If
                xDoc = Nothing
                Me.Enabled = True
            End If
            ' GrdExh is only refilled when rows exist; otherwise it keeps the empty state set
            ' above.
            If ExhArr.UpperBound(1) >= 0 Then
                UpdateTdbGrid(Me.GrdExh, ExhArr)
                SetRow(GrdExh, 0, False, False)
            End If

            ' Joins xinfo1 to xinfo20 from the part row, each followed by "^". When no part row
            ' was found, dt is used instead.
            If Not (ExRws Is Nothing) Then
                For j = 1 To 20
                    strng2 = strng2 & (ExRws("xinfo" & j) & "^")
                Next
            End If

            If Trim(strng2) = String.Empty Then strng2 = Trim(dt)
            PopProdInfo(Esupp1, strng2)

            ' Both product info grids are filled from the same array.
            If Esupp1.UpperBound(1) >= 0 Then
                UpdateTdbGrid(Me.GrdPrtInfo, Esupp1)
                UpdateTdbGrid(Me.GrdPrtInfoO, Esupp1)
            End If

            lblPFnd.Text = "Total parts found = " & i
            ' The Tag records the system number that was last displayed.
            txtExhaust.Tag = txtExhaust.Text
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        Finally
            CloseWriter(fp, False)
            cmdDisplay.Enabled = True
            Me.Enabled = True
        End Try

    End Sub

    Private Sub cmdComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComp.Click
        Try
            ' FullPrt is loaded into tdbParts2 and row 1 is selected before the comparison panel
            ' is placed at TwipIt(10) and shown; the Quit button hides the panel again.
            If PartsList.Rows.Count >= 0 Then
                UpdateTdbGrid(Me.tdbParts2, FullPrt)
                SetRow(tdbParts2, 1, True, False)
                tdbParts2.Focus()
            End If
            frmImgComp.Top = CInt(TwipIt(10))
            frmImgComp.Left = CInt(TwipIt(10))
            frmImgComp.Visible = True
            frmImgComp.BringToFront()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False) 'If there's an error, show us 
        End Try

    End Sub


    Private Sub cmdStockMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStockMB.Click
        Try

            ' Nothing happens unless ApartGrd's upper bound is at least 1 and the current
            ' tdbAPartInfo row has a value in column 0, which is passed to APShowB214.
            If ApartGrd.UpperBound(1) < 1 Then Exit Sub
            If ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)) = String.Empty Then Exit Sub
            ACLink.APShowB214(ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)))


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False) 'If there's an error, show us 
        End Try

    End Sub


    Private Sub cmdFback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFback.Click
        Try
            Dim x As String
            Dim strng As String
            Dim CodeUsed As String
            CodeUsed = String.Empty
            Dim Rw As Integer
            Rw = -1
            x = String.Empty
            strng = String.Empty


            ' Rw stays -1 when PrsGAr is Nothing or no row's column 3 equals lblInfo's text, and
            ' CodeUsed then stays empty.
            If Not (PrsGAr Is Nothing) Then
                Rw = PrsGAr.Find(0, 3, MForm.lblInfo.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            End If

            If Rw >= 0 Then
                CodeUsed = PrsGAr(Rw, 0)
            End If
            Dim LogScr As New FrmLogDetails
            LogScr.xWhichScreen = 3
            ' The vehicle string is built only when VrmDets(0, 0) is blank; otherwise the
            ' registration is passed and x stays empty. Make "A", model "B", no sub-model, engine
            ' "C" and year "D" give "A^B^C^D".
            If Trim(VrmDets(0, 0)) = String.Empty Then
                x = CurMake & "^" & CurModel
                If Trim(CurSMod) <> String.Empty Then
                    x = x & "^" & Trim(CurSMod)
                End If
                x = x & "^" & Trim(CurEng)
                x = x & "^" & Trim(CurYear)
            Else
                LogScr.xRegN = Trim(MForm.cmbVrm.Text)
            End If

            If MForm.grdVRMnew.Visible Then
                LogScr.xUseVrm = True
            Else
                LogScr.xUseVrm = False
            End If


            Dim RunExactCallB As Boolean
            RunExactCallB = RunLarge

            ' Rows up to the upper bound send part data. A row beyond it sends blank fields.
            If GetRow(tdbAPartInfo) <= ApartGrd.UpperBound(1) Then
                ' The layout is "make, model^^column 3^column 0*x*CodeUsed*column 0*column 3",
                ' with the same star-separated slots kept empty in the blank case.
                strng = CurMake & ", " & CurModel & "^^" & ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3)) & "^" & ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)) & "*" & x & "*" & CodeUsed & "*" & ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0)) & "*" & ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3))
            Else
                strng = CurMake & ", " & CurModel & "^^" & String.Empty & "^" & String.Empty & "*" & x & "*" & CodeUsed & "*" & String.Empty & "*" & String.Empty
            End If

            LogScr.xDataDetails = strng

            ' Unlike x, this string always includes a sub-model slot, even when the sub-model is
            ' empty.
            LogScr.xVehDetails = CurMake & "^" & CurModel & "^" & CurSMod & "^" & CurEng & "^" & CurYear
            LogScr.ShowDialog()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False) 'If there's an error, show us 
        End Try

    End Sub


    Private Sub cmdEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEmail.Click
        Try


            ' The email form is shown modally, so this handler waits until it is closed.
            Dim frm As New frmEmail
            frm.ShowDialog()


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False) 'If there's an error, show us 
        End Try
    End Sub

    Private Sub cmdAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAll.Click

        Try
            Dim i As Integer

            ' Sets column 9 to "1" in both ExhArr and GrdExh. The grid row is the array row plus
            ' the fixed-row count, so both must hold the same rows in the same order; with an
            ' upper bound of -1 the loop does not run.
            For i = 0 To ExhArr.UpperBound(1)
                ExhArr(i, GetExhCol(9)) = "1"
                GrdExh.Item(i + GrdExh.Rows.Fixed, GetExhCol(9)) = "1"
            Next i
            GrdExh.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False) 'If there's an error, show us 
        End Try


    End Sub

    Private Sub cmdNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNone.Click

        Try
            Dim i As Integer

            ' Clears the selection the same way, writing "0" to column 9 of every array row and
            ' its matching grid row.
            For i = 0 To ExhArr.UpperBound(1)
                ExhArr(i, GetExhCol(9)) = "0"
                GrdExh.Item(i + GrdExh.Rows.Fixed, GetExhCol(9)) = "0"
            Next i
            GrdExh.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False) 'If there's an error, show us 
        End Try

    End Sub


End Class
End Namespace
