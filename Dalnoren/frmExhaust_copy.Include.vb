' Event handlers for an exhaust form: opening an email dialog, adding the selected part to an
' estimate, and swapping one button for another. cmdInclude_Click builds a vehicle description
' from MForm's fields. It then reads the row GetRow returns for tdbAPartInfo from ApartGrd and,
' depending on UseArnC, UseAPGrid and SYBEMEXCode, copies it into the shared EstParts array, runs
' ACLink checks and marks the row "Sold". Under Option Compare Text, string tests such as = "Sold"
' ignore case, so "sold" also counts. Every handler sends exceptions to E7000, tagged with
' ModuleName plus the method name.
Option Compare Text
Option Explicit On

Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Globals"

#End Region

#Region "Form Control"

    ''' <summary>
    ''' ShowDialog blocks until frmEmail closes, so nothing on this form runs while the email window
    ''' is open.
    ''' </summary>
    Private Sub cmdEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim frmEmail As New frmEmail
            frmEmail.xType = 1 'Lookup
            frmEmail.ShowDialog()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Several early exits leave EstParts and the grid untouched: an already-sold row, an empty
    ''' ApartGrd, fewer than two ExhArr rows, or a failed ACLink check.
    ''' </summary>
    Private Sub cmdInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim strCarLine As String
        Dim strAPart As String
        Dim strUOP As String
        Dim j As Integer
        Dim strText As String
        Dim strFree As String

        Try

            Dim i As Integer
            strCarLine = String.Empty
            strAPart = String.Empty
            strUOP = String.Empty
            strText = String.Empty
            strFree = String.Empty

            ' Builds a space-separated vehicle line, e.g. "AB12CDE 2005 Ford Focus ". Car and
            ' model are always added, even when empty, and the result keeps a trailing space.
            If (Not MForm.txtVRM.Text = String.Empty) Then
                strCarLine = MForm.txtVRM.Text & " "
            End If

            If Not MForm.lstSelYear.Text = String.Empty Then
                strCarLine &= MForm.lstSelYear.Text & " "
            End If

            strCarLine &= MForm.ddCarList.Text & " " & MForm.lstSelMod.Text & " "

            If Not MForm.lstSelSmod.Text = String.Empty Then
                strCarLine &= MForm.lstSelSmod.Text & " "
            End If

            If Not MForm.lstSelEng.Text = String.Empty Then
                strCarLine &= MForm.lstSelEng.Text & " "
            End If

            ' EstParts persists between clicks, so rows accumulate; it is created only the first
            ' time.
            If Not EstParts Is Nothing Then

            Else
                EstParts = xArrayCOM.newXArrayDB
                ' A new EstParts starts with no rows and columns 0 to 13; each branch below
                ' appends its own row for this part.
                EstParts.ReDim(-1, -1, 0, 13)
            End If

            ' This branch runs no Sold check and no ACLink checks. UOM comes from the selected
            ' ExhArr row, not the part grid, and the grid row is not marked Sold.
            If (UseArnC) Then
                EstParts.AppendRows(1)
                i = EstParts.UpperBound(1)

                EstParts(i, 0) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))     'APART
                EstParts(i, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1))     'Part Desc
                EstParts(i, 2) = ExhArr(GetRow(GrdExh), GetExhCol(6))          'UOM
                EstParts(i, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3))     'Qty
                EstParts(i, 4) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2))     'Cost
                EstParts(i, 11) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(5))   'Status
                EstParts(i, 12) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(8))    'Line Num Spec

                tdbAPartInfo.Refresh()
                Exit Sub
            Else
                ' With neither flag set, nothing is added to EstParts; only "part~UOM~carline"
                ' from ExhArr goes to ACLink. DoEvents lets the UI process messages before
                ' returning.
                If Not UseAPGrid Then
                    If Not ACLink Is Nothing Then
                        ACLink.APPassPart(ExhArr(GetRow(GrdExh), GetExhCol(0)) & "~" & ExhArr(GetRow(GrdExh), GetExhCol(6)) & "~" & strCarLine)
                    End If
                    Application.DoEvents()
                    Exit Sub
                End If
            End If

            If ApartGrd Is Nothing Then Exit Sub
            If ApartGrd.UpperBound(1) < 0 Then Exit Sub

            ' The Sold marker lives in column 1 for EPS/ECPLPL and column 2 otherwise. These are
            ' the same columns set at the end, so a second click on the same row stops here.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                If ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1)) = "Sold" Then Exit Sub
            Else
                If ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2)) = "Sold" Then Exit Sub
            End If


            ' At least two ExhArr rows are required, because UpperBound(1) must be 1 or more.
            If ExhArr.UpperBound(1) < 1 Then Exit Sub

            strAPart = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))
            strUOP = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2))

            ' Val gives 0 for blank or non-numeric text, so such a quantity becomes "1".
            If Val(strUOP) = 0 Then
                strUOP = 1
            End If

            ' FPST2/FPST3 copy grid columns 0 to 10 one-to-one, skip the ACLink checks, and mark
            ' column 2 Sold.
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                EstParts.AppendRows(1)
                i = EstParts.UpperBound(1)

                EstParts(i, 0) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))
                EstParts(i, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1))
                EstParts(i, 2) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2))
                EstParts(i, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3))
                EstParts(i, 4) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(4))
                EstParts(i, 5) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(5))
                EstParts(i, 6) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(6))
                EstParts(i, 7) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(7))
                EstParts(i, 8) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(8))
                EstParts(i, 9) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(9))
                EstParts(i, 10) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(10))

                ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2)) = "Sold"

                tdbAPartInfo.Refresh()
                Exit Sub
            End If

            ' For EPS/ECPLPL, a part already in EstParts column 0 is merged: strUOP is added to
            ' that row's column 1 (e.g. 2 + 1 = 3) instead of appending a new row.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                If EstParts.UpperBound(1) >= 0 Then
                    i = -1
                    i = EstParts.Find(0, 0, strAPart, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    If i >= 0 Then
                        EstParts(i, 1) = Val(EstParts(i, 1)) + Val(strUOP)

                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                            ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1)) = "Sold"
                        End If

                        tdbAPartInfo.Refresh()

                        Me.cmdInclude.Enabled = True

                        Exit Sub
                    End If
                End If
            End If

            ' APDPCheck reports a problem through strText; any text is shown and the include is
            ' abandoned.
            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then
                ACLink.APDPCheck(strAPart, strUOP, strText)
                If strText <> String.Empty Then
                    MsgBox(strText)
                    Exit Sub
                End If

                ' Part codes starting with "*" skip the UOI and free-part checks. From APFreeChk,
                ' j = 2 sets the "B" suffix, and any other non-zero j aborts.
                If Microsoft.VisualBasic.Left(strAPart, 1) <> "*" Then
                    ACLink.APUoiCheck(strAPart, strUOP)
                    ACLink.APFreeChk(Branch, strAPart, strUOP, j)
                    If j = 2 Then
                        strFree = "B"
                    ElseIf j <> 0 Then
                        Exit Sub
                    End If
                End If

                ' A quantity above 100, e.g. 150, needs APPassword to succeed; j = 0 aborts.
                If Val(strUOP) > 100 Then
                    ACLink.APPassword("1023", j)
                    If j = 0 Then Exit Sub
                End If
            End If

            ' The row is appended before the branch, so both branches fill UpperBound(1).
            EstParts.AppendRows(1)
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then

                i = EstParts.UpperBound(1)

                EstParts(i, 0) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(0))
                EstParts(i, 1) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1))
                EstParts(i, 2) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2))
                EstParts(i, 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(3))
                ' Columns shift here: column 4 takes grid column 9, columns 5 to 9 take grid
                ' columns 4 to 8, and column 10 stays empty.
                EstParts(i, 4) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(9))
                EstParts(i, 5) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(4))
                EstParts(i, 6) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(5))
                EstParts(i, 7) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(6))
                EstParts(i, 8) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(7))
                EstParts(i, 9) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(8))
                EstParts(i, 11) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(11))
            Else
                EstParts(EstParts.UpperBound(1), 0) = strAPart
                EstParts(EstParts.UpperBound(1), 1) = "Exhaust Part"
                EstParts(EstParts.UpperBound(1), 2) = strUOP
                EstParts(EstParts.UpperBound(1), 3) = ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(4))
                ' Column 4 is quantity times the price in column 3, with two decimals, e.g. 2 ×
                ' 12.5 gives "25.00".
                EstParts(EstParts.UpperBound(1), 4) = Format(Val(EstParts(EstParts.UpperBound(1), 2)) * Val(EstParts(EstParts.UpperBound(1), 3)), "0.00", False)
            End If

            If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then
                ' Sends "part~qty[B]~carline", e.g. "X123~2B~AB12CDE 2005 Ford Focus ", where B
                ' flags a free part.
                ACLink.APPassPart(EstParts(EstParts.UpperBound(1), 0) & "~" & EstParts(EstParts.UpperBound(1), 2) & strFree & "~" & strCarLine)
                Application.DoEvents()
            End If

            ' Marking the row Sold is what stops a repeat click at the earlier Sold check from
            ' adding the part twice.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(1)) = "Sold"
            Else
                ApartGrd(GetRow(tdbAPartInfo), GetAPartCol(2)) = "Sold"
            End If


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Swaps buttons: hides the exhaust button and GrdPrtInfo1, then shows cmdCompInfo, captioned
    ''' "Info/7", in the same place.
    ''' </summary>
    Private Sub cmdExhaust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            cmdExhaust.Visible = False
            cmdCompInfo.Text = "Info/7"
            GrdPrtInfo1.Visible = False
            cmdCompInfo.Location = cmdExhaust.Location
            cmdCompInfo.Visible = True

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

#End Region

End Class
End Namespace
