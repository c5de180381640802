' Responds to a grid event message by loading the selected row's details into the data-query
' panel. Only message 1 acts. It then does more only when the form title is "Data Query
' Maintenance" and optIncomp is checked. Values come from RepD or TmpA, depending on UseFilters,
' at columns looked up through NewIndex. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports XArrayDBObject
Imports System.Math
Imports System.Data.SqlClient

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "CR 3763 - 07/04/2011 - Vehicle Related Issues"

    Private Sub grdPref_PostEvent(ByVal MsgId As Integer)
        'This Event generates in the c1FlexGridEx control in C1GridEx.vb
        Try

            If MsgId = 1 Then

                ' Text2 is cleared on every message 1, even when the checks below end the handler
                ' early.
                Text2.Text = String.Empty


                If Me.Text = "Data Query Maintenance" And optIncomp.Checked = True Then
                    Dim Row = grdPref.GetRow
                    ' A row of -1 ends the handler before any array is read.
                    If Row = -1 Then Exit Sub
                    If UseFilters = False Then
                        ' Rows beyond the array's upper bound, or with an empty NewIndex(11)
                        ' value, leave the panel hidden.
                        If RepD.UpperBound(1) < grdPref.GetRow Then Exit Sub
                        If RepD(grdPref.GetRow, NewIndex(11)) = "" Then Exit Sub
                    Else
                        If TmpA.UpperBound(1) < grdPref.GetRow Then Exit Sub
                        If TmpA(grdPref.GetRow, NewIndex(11)) = String.Empty Then Exit Sub
                    End If
                    Text1.Text = String.Empty

                    If UseFilters = False Then
                        Text1.Text = RepD(grdPref.GetRow, NewIndex(6))
                        txtID.Text = RepD(grdPref.GetRow, NewIndex(13))


                        ' The label joins the column values in the order NewIndex 0, 1, 2, 3, 5,
                        ' 4.
                        lblVeh.Text = "Vehicle Details :  " & RepD(grdPref.GetRow, NewIndex(0)) & "  -  " _
                        & RepD(grdPref.GetRow, NewIndex(1)) & " " & RepD(grdPref.GetRow, NewIndex(2)) & " " _
                        & RepD(grdPref.GetRow, NewIndex(3)) & " " & RepD(grdPref.GetRow, NewIndex(5)) & " " _
                        & RepD(grdPref.GetRow, NewIndex(4))

                    Else
                        Text1.Text = TmpA(grdPref.GetRow, NewIndex(6))
                        txtID.Text = TmpA(grdPref.GetRow, NewIndex(13))


                        lblVeh.Text = "Vehicle Details :  " & TmpA(grdPref.GetRow, NewIndex(0)) & "  -  " _
                        & TmpA(grdPref.GetRow, NewIndex(1)) & " " & TmpA(grdPref.GetRow, NewIndex(2)) & " " _
                        & TmpA(grdPref.GetRow, NewIndex(3)) & " " & TmpA(grdPref.GetRow, NewIndex(5)) & " " _
                        & TmpA(grdPref.GetRow, NewIndex(4))

                    End If

                    frmDQ.Visible = True

                    frmDQ.BringToFront()

                    ' Left is set directly, while Top and Width pass through TwipIt.
                    frmDQ.Left = 3

                    frmDQ.Top = TwipIt(15)

                    frmDQ.Width = TwipIt(13800)
                End If  'If Me.Text = "Data Query Maintenance" And optIncomp.Checked = True Then

            End If

        Catch ex As Exception
            ' Any error is passed to E7000 with the module and method name.
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally

        End Try

    End Sub

#End Region

End Class
End Namespace
