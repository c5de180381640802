' Handles focus, key and drop-down events for the vehicle selection combos (registration,
' sub-model, year) and turns a typed year into a four-digit year. It also resets the form when the
' buyers' guide or image-compare views close, or when the user cancels. Entering a control sets
' its back colour to Tab_On and leaving sets Tab_Off; under the UPART and UPARTE codes the fore
' colour and bold font switch too. Leaving a combo stores its value in the shared Cur* fields, and
' a changed value starts the next lookup (GetEng, cmdVrm_Click). Exceptions are caught locally and
' passed to E7000 with the module and method name.
Option Compare Text
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Microsoft.VisualBasic.FileIO
Imports System.Xml.XPath
Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports System.Data.SqlClient
Imports System.Math
Imports C1.Win.C1List
Imports System.Drawing.Printing
Imports C1.Win.C1TrueDBGrid
Imports System.Reflection
Imports System.Web.Services.Protocols
Imports System.Net.Mail
Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "NEW Mamcart Code"
    Private Sub cmbSubMod_Enter(sender As Object, e As System.EventArgs) Handles cmbSubMod.Enter
        Try
            cmbSubMod.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSubMod_Leave(sender As Object, e As System.EventArgs) Handles cmbSubMod.Leave
        Try
            cmbSubMod.BackColor = Tab_Off
            ' GetEng runs only when the sub-model differs from the last one stored and the list
            ' has items, so tabbing through without a change skips the lookup; CurSMod must be
            ' updated after the comparison, not before.
            If cmbSubMod.Text <> CurSMod AndAlso cmbSubMod.Items.Count > 0 Then GetEng()
            CurSMod = cmbSubMod.Text
            ' Option Compare Text makes this code check case-insensitive. This holds for every
            ' SYBEMEXCode comparison in this file.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbSubMod.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVrmLast_DropDown(sender As Object, e As System.EventArgs) Handles cmbVrmLast.DropDown
        Try
            ' The registration list is reloaded each time it is opened, before the highlight is
            ' applied.
            LoadLastVrm(False)
            cmbVrmLast.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVrmLast_Enter(sender As Object, e As System.EventArgs) Handles cmbVrmLast.Enter
        Try
            cmbVrmLast.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbVrmLast.ForeColor = Color.White : SetFontBold(cmbVrmLast, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVrmLast_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbVrmLast.KeyPress
        Try
            ' Enter only starts a lookup when the part of the text that field takes with "-" as
            ' delimiter and index 1 differs from the same part of Tag. Unlike the Leave handler,
            ' this path does not update Tag.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(field(cmbVrmLast.Text, "-", 1)) <> Trim(field(cmbVrmLast.Tag, "-", 1)) Then
                    cmdVrm_Click(cmdVrm, New System.EventArgs)
                    frmSel.Visible = False
                    ' After a lookup the selection frame is hidden and AskVehChange is cleared;
                    ' DoEvents lets the form repaint before the handler returns.
                    AskVehChange = False
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbVrmLast_Leave(sender As Object, e As System.EventArgs) Handles cmbVrmLast.Leave
        Try
            cmbVrmLast.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbVrmLast.ForeColor = Color.Black : SetFontBold(cmbVrmLast, False)
            End If
            ' Tag holds the last registration looked up, so leaving without changing the leading
            ' segment does nothing. Tag is written before cmdVrm_Click so a later Enter or Leave
            ' sees the new value.
            If Trim(field(cmbVrmLast.Text, "-", 1)) <> Trim(field(cmbVrmLast.Tag, "-", 1)) Then
                cmbVrmLast.Tag = cmbVrmLast.Text : cmdVrm_Click(cmdVrm, New System.EventArgs)
                frmSel.Visible = False
                AskVehChange = False
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbYear_DropDown(sender As Object, e As System.EventArgs) Handles cmbYear.DropDown
        Try
            cmbYear.BackColor = Tab_On : If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbYear.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbYear_Enter(sender As Object, e As System.EventArgs) Handles cmbYear.Enter
        Try
            ' GetYears fills the year list on entry, so the list reflects the current vehicle
            ' selection.
            cmbYear.BackColor = Tab_On : GetYears()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbYear_Leave(sender As Object, e As System.EventArgs) Handles cmbYear.Leave
        Try
            cmbYear.BackColor = Tab_Off
            ' LastYrX is local and always starts empty, so the check in the non-numeric branch
            ' only matches an empty combo.
            Dim YrX As String = cmbYear.Text, LastYrX As String = String.Empty, YrNum As Double
            If IsNumeric(YrX) Then

                ' A four-digit number is kept as typed. Lengths 1, 3 and 5 are rejected, and
                ' shorter two-digit input is widened below.
                If Len(YrX) <> 4 Then

                    If Len(YrX) = 3 Or Len(YrX) = 1 Or Len(YrX) = 5 Then

                        MsgBox("You have entered an invalid year", vbExclamation, "Invalid Year")
                        cmbYear.Text = String.Empty : cmbYear.Focus() : Exit Sub

                    Else

                        YrNum = Val(YrX)

                        ' Two-digit years: below 50 add 2000 ("07" becomes 2007); 50 to 59
                        ' subtract 50 and then add 2000 ("55" becomes 2005); 60 and above add 1900
                        ' ("72" becomes 1972).
                        If YrNum < 50 Then
                            YrX = Val(YrX) + 2000
                        ElseIf YrNum > 49 Then

                            If CDbl(YrX) < 60 Then

                                YrX = Val(YrX) - 50 : YrX = Val(YrX) + 2000

                            Else : YrX = Val(YrX) + 1900
                            End If
                        End If
                    End If
                End If
            Else
                If cmbYear.Text = LastYrX Then
                    ' An empty entry clears CurYear and leaves without validation or SetCombo.
                    If Trim(cmbYear.Text) = String.Empty Then LastYrX = String.Empty : CurYear = String.Empty
                    Exit Sub
                End If

                LastYrX = String.Empty
                ' Non-numeric input must be a single character. A longer string is rejected, the
                ' combo is cleared and focus returns so the user must re-enter.
                If Len(YrX) > 1 Then MsgBox("You have entered an invalid year", vbExclamation, "Invalid Year") : cmbYear.Text = String.Empty : cmbYear.Focus() : Exit Sub
                YrX = UCase(Microsoft.VisualBasic.Left(YrX, 1))
                ' The letters I, O, Q, U and Z have no entry in the table below and are rejected.
                ' Each other listed letter maps to a fixed four-digit year, and T and W map to the
                ' same years as V and X.
                If YrX = "I" Or YrX = "O" Or YrX = "Q" Or YrX = "U" Or YrX = "Z" Then MsgBox("You have entered an invalid year", vbExclamation, "Invalid Year") : cmbYear.Text = String.Empty : cmbYear.Focus() : Exit Sub
                If YrX = "A" Then YrX = "1983"
                If YrX = "B" Then YrX = "1984"
                If YrX = "C" Then YrX = "1985"
                If YrX = "D" Then YrX = "1986"
                If YrX = "E" Then YrX = "1987"
                If YrX = "F" Then YrX = "1988"
                If YrX = "G" Then YrX = "1989"
                If YrX = "H" Then YrX = "1990"
                If YrX = "J" Then YrX = "1991"
                If YrX = "K" Then YrX = "1992"
                If YrX = "L" Then YrX = "1993"
                If YrX = "M" Then YrX = "1994"
                If YrX = "N" Then YrX = "1995"
                If YrX = "P" Then YrX = "1996"
                If YrX = "R" Then YrX = "1997"
                If YrX = "S" Then YrX = "1998"
                If YrX = "V" Then YrX = "1999"
                If YrX = "X" Then YrX = "2000"
                If YrX = "T" Or YrX = "W" Or YrX = "Y" Then
                    If YrX = "T" Then YrX = "1999"
                    If YrX = "W" Then YrX = "2000"
                    If YrX = "Y" Then YrX = "2001"
                End If
            End If
            ' All accepted paths reach this point with YrX set, either to the four-digit year or
            ' to an unmatched character. That value is selected in the list, shown in the combo
            ' and stored in CurYear.
            SetCombo(cmbYear, YrX, False, False)
            cmbYear.Text = YrX : CurYear = YrX
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbYear.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmdAddtoMulti_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddtoMulti.Click
        AddtoMultiList()
    End Sub
    Private Sub AddtoMultiList()
        Try
            ' Nothing is added when the subgroup list is empty or has no text selected.
            If lstSubGrp.Items.Count = 0 Then Exit Sub
            If Trim(lstSubGrp.Text) = String.Empty Then Exit Sub
            ' An entry is the subgroup text, 100 spaces, a caret and then the program group.
            ' InList is checked first so the same pair is not added twice.
            If InList(lstMulti, lstSubGrp.Text & Space(100) & "^" & lstPrgGrp.Text, False) = False Then
                lstMulti.Items.Add(lstSubGrp.Text & Space(100) & "^" & lstPrgGrp.Text)
            End If
            lstSubGrp.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the main form to normal after the buyers' guide. It blanks the browser, empties BuyG
    ''' to zero rows of five columns, re-enables the selection controls and then rebuilds the layout
    ''' and parts view.
    ''' </summary>
    Public Sub Close_BuyersGuide()
        Try
            WebBrowser1.Navigate("about:blank") : WebBrowser1.Visible = True : picCross.Visible = False : cmdFull.Visible = True
            ' ReDim with an upper row bound of -1 leaves the array with no rows.
            BuyG = xArrayCOM.newXArrayDB : BuyG.ReDim(0, -1, 0, 4)

            cmbVrmLast.Enabled = True : cmbMake.Enabled = True : cmbMod.Enabled = True : cmbSubMod.Enabled = True
            cmbEng.Enabled = True : cmbYear.Enabled = True : cmbPrgGrp.Enabled = True : cmbSubGrp.Enabled = True
            lstSupplier.Enabled = True : cmbVrmLast.Enabled = True : cmdCancel.Enabled = True : cmdFull.BringToFront() : cmdIMGRec.BringToFront() : lblTotRec.BringToFront()
            cmdFull.Enabled = False

            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then txtECPSC0.Enabled = True
            NewScreenLayout(XX) : Click_tdbParts()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Public Sub Close_ImageCompare()
        Try
            Frame1.Visible = True : cmdDisplay.Enabled = True : cmdCancel.Enabled = True : WebBrowser1.Visible = False : cmdComp.Text = "&Comp"

            cmdFull.Enabled = True : cmdPrint.Enabled = True : cmdComp.Enabled = True

            ' The form is looked up by name. Close is skipped when its Tag is "Closing", so a call
            ' made while that form is already closing does not close it again.
            Dim FmIC As frmImageCompare : FmIC = FindFormByName("FRMIMAGECOMPARE")

            If (Not FmIC Is Nothing) Then
                If FmIC.Tag <> "Closing" Then FmIC.Close()
            End If

            Dim F As Integer

            ' Sec is set to an empty string so the string comparisons below always have a value.
            If Sec Is Nothing Then Sec = ""

            ' With no current image, the image-compare selection is used instead.
            If Trim(CurImg) = String.Empty Then CurImg = ImgComp

            If Trim(CurImg) <> String.Empty Then
                If Sec <> "BOS" Then
                    ' The HTML file is only regenerated for the EPS and ECPLPL codes when Sec is
                    ' not "BOS". When Sec is found in PrefAr2, the current image is first taken
                    ' from column 14 of the selected APart grid row, prefixed with "ECP\".
                    If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                        If PrefAr2.Find(0, 0, Sec) <> -1 Then
                            CurImg = "ECP\" & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(14))
                            CreateImageFile(Path & Pcn & "v.html", True)
                        Else : CreateImageFile(Path & Pcn & "v.html", True)
                        End If
                    End If
                End If

                ' DoEvents lets pending work settle before the browser loads the file.
                System.Windows.Forms.Application.DoEvents()

                WebBrowser1.Navigate(Path & Pcn & "v.html")
            End If

            ' Both position settings are under the RunLarge condition because they share one
            ' single-line If.
            If RunLarge = True Then WebBrowser1.Top = 130 : WebBrowser1.Left = 788
            WebBrowser1.Visible = True : WebBrowser1.BringToFront() : cmdFull.BringToFront() : cmdIMGRec.BringToFront()
            If SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Then cmdFull.Visible = False
            ' The nested If is part of the first If's Then clause, so cmdRefresh is shown only
            ' when ApartLink is false and RunLarge is true.
            If ApartLink = False Then tdbAPartInfo.Visible = False : If RunLarge = True Then cmdRefresh.Visible = True
            If tdbParts.Enabled = False Then tdbParts.Enabled = True
            tdbParts.Focus() : tdbParts.BringToFront()
            cmdRefresh.BringToFront() : cmdDummy.BringToFront() : cmdComp.Enabled = True : cmdPrint.Enabled = True

            ' The thirteen filter combos are brought to the front so the browser does not cover
            ' them.
            For F = 0 To 12
                cmbFilter(F).BringToFront()
            Next
            cmdSearch.BringToFront()
            If cmdSolid.Visible = True Then cmdSolid.BringToFront()
            If cmdVented.Visible = True Then cmdVented.BringToFront()
            If cmbBrSup.Visible = True Then cmbBrSup.BringToFront()
            If cmdShowAll.Visible = True Then cmdShowAll.BringToFront()
            ' In large mode without the APart link, the filters are raised again after the other
            ' buttons. cmdDummy is placed just right of cmdRefresh, and cmdSearch is aligned to
            ' the parts grid.
            If RunLarge = True And ApartLink = False Then
                For F = 0 To 12
                    cmbFilter(F).BringToFront()
                Next
                cmdDummy.Top = cmdRefresh.Top : cmdDummy.Left = cmdRefresh.Left + 19 : cmdSearch.Top = tdbParts.Top + 3
            End If
            NewScreenLayout(XX)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Try
            Dim FR As frmHistory
            FR = FindFormByName("frmHistory") : If (Not FR Is Nothing) Then FR.Close()

            FlashHist = False : FlashCnt = 0 : cmdEPSDQ3.Visible = False
            CatPartH = String.Empty : CatPartAPH = String.Empty
            ' With the buyers' guide open, only the history state above is cleared and the rest of
            ' the reset is skipped.
            If (Not FindFormByName("frmBuyersGuide") Is Nothing) Then Exit Sub

            lstPrgGrp.SelectedIndex = (-1)

            cmdZoom_Click(cmdZoom, New System.EventArgs)

            ImageUsing = String.Empty : Label13.Text = String.Empty : txtWebS.Text = String.Empty : If txtECPSC0.Visible Then txtECPSC0.Text = String.Empty
            ' PrtGrd is replaced with a fresh array, and the parts grid is cut back to its fixed
            ' header rows.
            PrtGrd = xArrayCOM.newXArrayDB : PrtGrd.ReDim(0, 1, 1, 61) : tdbParts.Rows.Count = tdbParts.Rows.Fixed
            UseResGrd = False : UseRes = False
            BrSolid = False : BrVented = False
            cmbBrSup.Visible = False : cmdSolid.Visible = False : cmdVented.Visible = False : cmbBrSup.Visible = False
            cmdSolid.BackColor = SystemColors.Control : cmdVented.BackColor = SystemColors.Control : cmdShowAll.Visible = False
            ' Each working array is cleared and re-dimensioned to its empty shape. The parts-style
            ' arrays keep 61 columns, so later code can index columns 1 to 61 without resizing.
            SuppMatch.Clear() : SuppMatch.ReDim(0, 0, 0, 1) : TmpGrd.Clear() : TmpGrd.ReDim(0, 0, 1, 61)
            PrtGrd.Clear() : PrtGrd.ReDim(0, 0, 1, 61) : ResGrd.Clear() : ResGrd.ReDim(0, 0, 1, 61) : Tg.Clear() : Tg.ReDim(0, 0, 0, 6)

            ProdInfo.ReDim(0, -1, 0, 5) : GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed : PrnArray.ReDim(0, 0, 0, 6)

            cmdPrint.Enabled = False

            EstParts.Clear() : EstParts.ReDim(0, -1, 0, 13)

            ' The APart grid and array are reset only when the link is active and the array
            ' exists.
            If ApartLink AndAlso (Not ApartGrd Is Nothing) Then ApartGrd.ReDim(1, 0, 0, 15) : tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
            cmbVrmLast.SelectedIndex = (-1) : cmbVrmLast.Text = String.Empty

            lblTotRec.Text = "Total parts found = " : lstMulti.Items.Clear()
            Dim FmIC As frmImageCompare : FmIC = FindFormByName("frmImageCompare")
            ' Both statements depend on the form existing: the compare line is cleared, then
            ' cmdComp_Click is called to update the compare view.
            If (Not FmIC Is Nothing) Then FmIC._ImgCompLine = String.Empty : cmdComp_Click(cmdComp, New System.EventArgs)

            cmdFull.Enabled = False : cmdComp.Enabled = False : cmdPrint.Enabled = False

            cmbVrmLast.SelectedIndex = (-1) : cmbVrmLast.Tag = String.Empty : cmbMake.SelectedIndex = (-1) : cmbPrgGrp.SelectedIndex = (-1)
            cmbSubGrp.Items.Clear() : cmbMod.Items.Clear() : cmbMod.BackColor = Color.White : cmbSubMod.Items.Clear() : cmbEng.Items.Clear()
            lstSelEng.Items.Clear() : cmbEng.BackColor = Color.White : lstSelEng.Items.Clear() : lstSupplier.Items.Clear()

            lstSupplier.Visible = False : Frame9.Visible = False : Label16.Visible = False : cmbYear.Text = String.Empty : cmbYear.Items.Clear()

            Sec = "" : VRMGrid.Visible = False : cmdMoreVRM.Visible = False : mnuVRMq.Enabled = False : WebBrowser1.Navigate("about:blank")
            If (cmbVrmLast.Enabled = True) Then cmbVrmLast.Focus()
            lstPrgGrp.SelectedIndex = (-1) : lstSubGrp.Items.Clear() : VrmC.Clear()
            cmdVIND.Visible = False

            ' The shared Cur* selection values are cleared so the next Leave handlers treat any
            ' entry as a change.
            CurMake = "" : CurModel = "" : CurSMod = "" : CurEng = "" : CurYear = "" : CurFuel = "" : GlassC1 = "" : GlassC2 = ""
            Dim I As Integer

            For I = 0 To 12
                cmbFilter(I).Items.Clear()
            Next
            lblECPCust.Text = "" : lblECPCar.Text = "" : frmSel.Visible = False : AskVehChange = False

            SingleItemClick = True : txtPrtFly.Text = String.Empty : lblInfo.Text = String.Empty

            ' VrmDets is re-dimensioned to 37 rows of three columns. DoingVRMLookup is cleared so
            ' a new registration lookup can start.
            VrmDets.Clear() : VrmDets.ReDim(0, 36, 0, 2) : DoingVRMLookup = False

            If (ApartLink) Then
                ' The price array and cart are cleared only with the APart link active.
                PriceArr.Clear() : PriceArr.ReDim(1, 1, 0, 2) : ClearCart()
            End If

        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdClearMulti_Click(sender As System.Object, e As System.EventArgs) Handles cmdClearMulti.Click
        Try
            lstMulti.Items.Clear()
            ' Under the ECPL and EPS codes the product code list is cleared along with the
            ' multi-select list.
            If SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPS" Then lstProdCodeLevel.Items.Clear()
            cmbSubGrp.SelectedIndex = (-1) : lstSubGrp.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region

End Class
End Namespace
