' Finds which SuppInfo column holds bulletin text for a grid row's section and caches that column
' in the EngBHP table's PDF field. The row's Sec value picks both the EngBHP row and, through
' column 0 of SuppInfo, the SuppInfo row. A negative PDF value starts a scan, while "99" records
' that no column was found.
Option Compare Text

Imports Autocat.CommonRoutines
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports System.Security.AccessControl
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Command
Imports System.Xml.XPath
Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private WithEvents tmrNotify As Timer


    Private Sub frmMain_ForeColorChanged(sender As Object, e As System.EventArgs) Handles Me.ForeColorChanged

    End Sub

    Public Function ReturnPDFXinfoPostionLOCAL(ByVal Row As C1.Win.C1FlexGrid.Row) As Integer

        Dim PDFXinfoPosition As Integer = 0
        Dim PDFRow As DataRow
        Dim PDFCol As Integer
        Dim x As Integer = -1
        Dim Values As String = String.Empty

        If Not ACDATASET.Tables("EngBHP") Is Nothing Then

            ' Quotes are doubled so a Sec containing an apostrophe still forms a valid filter;
            ' only the first match is used.
            PDFRow = ACDATASET.Tables("EngBHP").Select("Sec = '" & Convert.ToString(Row.Item("Sec")).Replace("'", "''") & "'").FirstOrDefault

            If Not PDFRow Is Nothing Then

                ' A result of -1 means no SuppInfo row matches, which is cached as 99 below.
                x = SuppInfo.Find(0, 0, Row.Item("Sec"), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)

                If x > -1 Then
                    If Not IsDBNull(PDFRow.Item("PDF")) Then

                        ' 99 is the cached "no bulletin column" marker and yields 0.
                        If PDFRow.Item("PDF") = "99" Then

                            PDFXinfoPosition = 0

                        ElseIf PDFRow.Item("PDF") > -1 Then

                            ' A value of zero or more is a column found earlier, returned without
                            ' scanning.
                            PDFXinfoPosition = PDFRow.Item("PDF")

                        Else
                            ' Scans columns 1 to 20 for text containing "bulletin" in any case; if
                            ' column 3 holds "Service Bulletin", 3 is returned and stored.
                            PDFCol = 1

                            Do

                                Dim SuppText As String = CStr(SuppInfo.Item(x, PDFCol))

                                If SuppText IsNot Nothing Then
                                    If SuppText.ToLower.Contains("bulletin") Then
                                        PDFXinfoPosition = PDFCol
                                        PDFRow.Item("PDF") = PDFCol
                                        Exit Do
                                    End If
                                Else
                                    ' The scan continues after this, so a later match overwrites
                                    ' the 99.
                                    PDFRow.Item("PDF") = "99"
                                End If


                                PDFCol += 1

                            Loop Until PDFCol > 20

                            If PDFXinfoPosition = 0 Then PDFRow.Item("PDF") = "99"

                        End If

                    End If

                Else
                    PDFRow.Item("PDF") = "99"

                End If

            End If

        End If

        ' 0 also results when the table or EngBHP row is missing.
        Return PDFXinfoPosition

    End Function

    Private Sub frmMain_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged


    End Sub

    Private Sub frmMain_GiveFeedback(sender As System.Object, e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback

    End Sub

End Class
End Namespace
