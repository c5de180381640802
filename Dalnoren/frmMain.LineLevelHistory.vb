' Two form helpers: one collects every sub-group entry of a product group from the PrsGAr array,
' and one fetches line-level part history for the current vehicle from a remote service and
' appends it to the ACHistory table. Both run on the form's shared state.
Option Compare Text
Imports System.Reflection
Imports C1.Win.C1FlexGrid
Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Returns "column2^column3" for each PrsGAr row whose column 0 equals ProdGrp with "* "
    ''' removed, e.g. "* Brakes" is searched as "Brakes". On error it returns Nothing rather than an
    ''' empty list.
    ''' </summary>
    Private Function GetProdSGrps(ByVal ProdGrp As String) As System.Collections.Generic.List(Of String)
        Dim strMsg As Object = Nothing
        Dim RtnList As New System.Collections.Generic.List(Of String)

        Try
            Dim i As Integer, ExFlag As Boolean = False
            Dim Part As String = String.Empty
            i = -1
            i = PrsGAr.Find(0, 0, Replace(ProdGrp, "* ", "", 1), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If i >= 0 Then
                RtnList.Add(PrsGAr(i, 2) & "^" & PrsGAr(i, 3))
                ' Each pass resumes the search one row after the last match and stops when Find
                ' returns -1 or the index passes the array's upper bound.
                Do Until ExFlag = True
                    i = i + 1
                    If i > PrsGAr.UpperBound(1) Then Exit Do
                    i = PrsGAr.Find(i, 0, Replace(ProdGrp, "* ", "", 1), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                    If i = -1 Then
                        ExFlag = True
                    Else
                        RtnList.Add(PrsGAr(i, 2) & "^" & PrsGAr(i, 3))
                    End If
                Loop
            End If
            Return RtnList

        Catch ex As Exception
            lstMulti.Enabled = True
            Call E7000(strMsg & System.Reflection.MethodInfo.GetCurrentMethod().Name, ex, "", False)
            Return Nothing
        End Try

    End Function

    Private Sub GetLineLevelHistory()

        Dim dsInt As DataSet, dtCH As DataRow
        Try
            ' The request key is SYBEMEXCode^registration^lblInfo text, where the registration is
            ' the text before the first "-" in cmbVrm; 275 selects the query.
            dsInt = ACwebPrimaryAllServices.GetCustDatQ(UserName, Encr(Password, False), SYBEMEXCode & "^" & Trim(field(cmbVrm.Text, "-", 1)) & "^" & lblInfo.Text, 275)

            If dsInt.Tables.Count > 0 Then
                If dsInt.Tables(0).Rows.Count > 0 Then
                    For Each dr As DataRow In dsInt.Tables(0).Rows
                        If Not IsDBNull(dr.Item(0)) Then
                            ' Rows whose first caret field is empty are skipped.
                            If field(dr.Item(0), "^", 1) = "" Then Continue For
                            dtCH = ACDATASET.Tables("ACHistory").NewRow
                            dtCH("Catalogue Part") = field(dr.Item(0), "^", 2)
                            ' A "Ž" in the stored part number is turned back into "*".
                            dtCH("Autopart Part") = field(dr.Item(0), "^", 1).ToString().Replace("Ž", "*")
                            dtCH("Description") = Capitalise(field(dr.Item(0), "^", 4))
                            ' CDate throws on an unparsable date; the catch below then ends the
                            ' loop, but rows already added stay in the table.
                            dtCH("Date") = CDate(field(dr.Item(0), "^", 5)).ToString("MMM dd yyyy")
                            dtCH("Sub Group") = field(dr.Item(0), "^", 7)
                            dtCH("ProdCode") = field(dr.Item(0), "^", 3)
                            dtCH("SubProdCode") = field(dr.Item(0), "^", 6)
                            dtCH("Reg") = UCase(Trim(field(cmbVrm.Text, "-", 1)))
                            dtCH("MKSeries") = lblMrkSeries.Text
                            ' "L" marks rows that came from this line-level fetch.
                            dtCH("ACDone") = "L"
                            ACDATASET.Tables("ACHistory").Rows.Add(dtCH)

                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            Call WriteAClog("GetLineLevelHistory - " & ex.Message)
        End Try

    End Sub

End Class
End Namespace
