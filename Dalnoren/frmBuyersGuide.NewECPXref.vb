' Builds cross-reference rows for the buyer's guide grid from the "AC" through "AC10" elements of
' an XML document, where each element's text is read as "^"-delimited fields. Rows go into
' MForm._BuyG in three passes: "Euro Car Parts" rows during the XML scan, then entries collected
' in ListResArr, then entries from List2Arr sorted by supplier. lstDistinct and the two XArrayDB
' lists carry dedupe keys between passes, and cmbXrefSupp and cmbXrefProd gain each new supplier
' and non-blank product. Option Compare Text makes every = and <> string test in this file
' case-insensitive.
Option Compare Text

Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmBuyersGuide
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Prtf is incremented once for each grid row appended and is passed back to the caller.
    ''' List1Arr, List2Arr and ListResArr are single-column XArrayDBs that this method grows and
    ''' reads, so their contents on entry take part in the dedupe checks.
    ''' </summary>
    Private Sub NewECPXref(ByRef ObjXml As Xml.XmlDocument, ByRef Prtf As Integer, ByRef List1Arr As XArrayDB, ByRef List2Arr As XArrayDB, ByRef ListResArr As XArrayDB)
        Try

            Dim xmlXref As Xml.XmlNodeList
            Dim sSaveString As String = String.Empty
            Dim lBRow As Integer

            ' Tags that are absent give an empty node list, so those passes add nothing.
            For lNLoop = 0 To 10
                If lNLoop = 0 Then
                    xmlXref = objXml.GetElementsByTagName("AC")
                Else
                    xmlXref = objXml.GetElementsByTagName("AC" & lNLoop)
                End If

                For lIdx = 0 To xmlXref.Count - 1
                    ' A record with field 5 equal to "2" and a non-blank field 1 may give a Euro
                    ' Car Parts row keyed on field 1, and it also queues fields 2 to 4 for the
                    ' second pass.
                    If Field(xmlXref(lIdx).InnerText, "^", 5) = "2" AndAlso Field(xmlXref(lIdx).InnerText, "^", 1) <> String.Empty Then
                        ' The key "part^EURO CAR PARTS" shares lstDistinct with the field 2^field
                        ' 3 keys. Once a part number has a Euro Car Parts row, the part gets no
                        ' second one from here or from the field 5 "3" branch.
                        If Not InList(lstDistinct, Field(xmlXref(lIdx).InnerText, "^", 1) & "^" & "EURO CAR PARTS") Then
                            Prtf = Prtf + 1
                            MForm._BuyG.AppendRows()
                            lBRow = MForm._BuyG.UpperBound(1)
                            MForm._BuyG(lBRow, 0) = Field(xmlXref.Item(lIdx).InnerText, "^", 1)
                            MForm._BuyG(lBRow, 1) = "Euro Car Parts"
                            MForm._BuyG(lBRow, 2) = Field(xmlXref.Item(lIdx).InnerText, "^", 4)
                            MForm._BuyG(lBRow, 6) = ""
                            MForm._BuyG(lBRow, 7) = "X"
                            If Not InList(cmbXrefSupp, "Euro Car Parts") Then cmbXrefSupp.Items.Add("Euro Car Parts")
                            If Trim(MForm._BuyG(lBRow, 2)) <> String.Empty Then
                                If Not InList(cmbXrefProd, MForm._BuyG(lBRow, 2)) Then cmbXrefProd.Items.Add(MForm._BuyG(lBRow, 2))
                            End If
                            lstDistinct.Items.Add(Field(xmlXref(lIdx).InnerText, "^", 1) & "^" & "EURO CAR PARTS")
                        End If
                        If Not InList(lstDistinct, Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 3)) Then
                            lstDistinct.Items.Add(Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 3))
                            ' The array grows by one row and the new slot is written at the new
                            ' upper bound.
                            ListResArr.ReDim(0, ListResArr.UpperBound(1) + 1, 0, 0)
                            ListResArr(ListResArr.UpperBound(1), 0) = Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 3) & "^" & Field(xmlXref(lIdx).InnerText, "^", 4)
                        End If
                    End If

                    ' Because of Option Compare Text, "ab12" and "AB12" count as equal here.
                    If Field(xmlXref(lIdx).InnerText, "^", 1) = Field(xmlXref(lIdx).InnerText, "^", 2) Then
                        If Not InList(lstDistinct, Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 3)) Then
                            ' A triple is skipped if its pair key is in lstDistinct or if the full
                            ' triple is already in ListResArr.
                            If ListResArr.Find(0, 0, Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 3) & "^" & Field(xmlXref(lIdx).InnerText, "^", 4)) = -1 Then
                                ListResArr.ReDim(0, ListResArr.UpperBound(1) + 1, 0, 0)
                                ListResArr(ListResArr.UpperBound(1), 0) = Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 3) & "^" & Field(xmlXref(lIdx).InnerText, "^", 4)
                            End If
                        End If
                    Else
                        ' The dedupe key joins fields 2 and 3 with a "^" separator, for example "123"
                        ' & "BOSCH" gives "123^BOSCH".
                        If List1Arr.Find(0, 0, Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 3)) = -1 Then
                            ' List2Arr holds the same record as field 3^field 2^field 4 so that
                            ' the later sort orders rows by field 3.
                            List1Arr.ReDim(0, List1Arr.UpperBound(1) + 1, 0, 0)
                            List1Arr(List1Arr.UpperBound(1), 0) = Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 3)
                            List2Arr.ReDim(0, List2Arr.UpperBound(1) + 1, 0, 0)
                            List2Arr(List2Arr.UpperBound(1), 0) = Field(xmlXref(lIdx).InnerText, "^", 3) & "^" & Field(xmlXref(lIdx).InnerText, "^", 2) & "^" & Field(xmlXref(lIdx).InnerText, "^", 4)
                        End If
                    End If

                    ' A field 5 value of "3" with an empty field 3 gives the same Euro Car Parts
                    ' row as the "2" branch and uses the same key.
                    If Field(xmlXref(lIdx).InnerText, "^", 5) = "3" AndAlso Field(xmlXref(lIdx).InnerText, "^", 3) = String.Empty Then
                        If Not InList(lstDistinct, Field(xmlXref(lIdx).InnerText, "^", 1) & "^" & "EURO CAR PARTS") Then
                            Prtf = Prtf + 1
                            MForm._BuyG.AppendRows()
                            lBRow = MForm._BuyG.UpperBound(1)
                            MForm._BuyG(lBRow, 0) = Field(xmlXref.Item(lIdx).InnerText, "^", 1)
                            MForm._BuyG(lBRow, 1) = "Euro Car Parts"
                            MForm._BuyG(lBRow, 2) = Field(xmlXref.Item(lIdx).InnerText, "^", 4)
                            MForm._BuyG(lBRow, 6) = ""
                            MForm._BuyG(lBRow, 7) = "X"
                            If Not InList(cmbXrefSupp, "Euro Car Parts") Then cmbXrefSupp.Items.Add("Euro Car Parts")
                            If Trim(MForm._BuyG(lBRow, 2)) <> String.Empty Then
                                If Not InList(cmbXrefProd, MForm._BuyG(lBRow, 2)) Then cmbXrefProd.Items.Add(MForm._BuyG(lBRow, 2))
                            End If
                            lstDistinct.Items.Add(Field(xmlXref(lIdx).InnerText, "^", 1) & "^" & "EURO CAR PARTS")
                        End If
                    End If
                Next
            Next

            ' The second pass turns each collected triple into a row, with field 1 in column 0,
            ' field 2 in column 1 and field 3 in column 2.
            For lNLoop = 0 To ListResArr.UpperBound(1)
                sSaveString = ListResArr(lNLoop, 0)
                ' Three empty fields joined make "^^", so records with nothing in fields 2 to 4
                ' produce no row.
                If Trim(sSaveString) <> String.Empty And Trim(sSaveString) <> "^^" Then
                    Prtf = Prtf + 1
                    MForm._BuyG.AppendRows()
                    lBRow = MForm._BuyG.UpperBound(1)
                    MForm._BuyG(lBRow, 0) = Field(sSaveString, "^", 1)
                    MForm._BuyG(lBRow, 1) = Field(sSaveString, "^", 2)
                    MForm._BuyG(lBRow, 2) = Field(sSaveString, "^", 3)
                    MForm._BuyG(lBRow, 6) = ""
                    MForm._BuyG(lBRow, 7) = "X"
                    If Not InList(cmbXrefSupp, "Euro Car Parts") Then cmbXrefSupp.Items.Add("Euro Car Parts")
                    If Trim(MForm._BuyG(lBRow, 2)) <> String.Empty Then
                        If Not InList(cmbXrefProd, MForm._BuyG(lBRow, 2)) Then cmbXrefProd.Items.Add(MForm._BuyG(lBRow, 2))
                    End If
                End If
            Next lNLoop

            ' This is a string sort in ascending order on column 0, so the entries are ordered by
            ' supplier text first and then by part.
            List2Arr.QuickSort(List2Arr.LowerBound(1), List2Arr.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            For lNLoop = 0 To List2Arr.UpperBound(1)
                sSaveString = List2Arr(lNLoop, 0)
                If Trim(sSaveString) <> String.Empty And Trim(sSaveString) <> "^^" Then
                    Prtf = Prtf + 1
                    MForm._BuyG.AppendRows()
                    lBRow = MForm._BuyG.UpperBound(1)
                    ' The stored order is undone here: field 2 holds the part and goes to column
                    ' 0, and field 1 holds the supplier and goes to column 1.
                    MForm._BuyG(lBRow, 0) = Field(sSaveString, "^", 2)
                    MForm._BuyG(lBRow, 1) = Field(sSaveString, "^", 1)
                    ' Supplier names up to four characters are kept as they are, and longer ones
                    ' go through Capitalise. For example, "NGK" (3 characters) is unchanged, while
                    ' "BOSCH" (5) is passed to Capitalise.
                    If Len(MForm._BuyG(lBRow, 1)) > 4 Then MForm._BuyG(lBRow, 1) = Capitalise(MForm._BuyG(lBRow, 1))
                    MForm._BuyG(lBRow, 2) = Field(sSaveString, "^", 3)
                    MForm._BuyG(lBRow, 6) = ""
                    MForm._BuyG(lBRow, 7) = "X"
                    If Not InList(cmbXrefSupp, "Euro Car Parts") Then cmbXrefSupp.Items.Add("Euro Car Parts")
                    If Trim(MForm._BuyG(lBRow, 2)) <> String.Empty Then
                        If Not InList(cmbXrefProd, MForm._BuyG(lBRow, 2)) Then cmbXrefProd.Items.Add(MForm._BuyG(lBRow, 2))
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any exception stops the remaining passes and is reported through E7000 with the
            ' module and method name. Rows already appended and the Prtf count stay as they are.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


End Class
End Namespace
