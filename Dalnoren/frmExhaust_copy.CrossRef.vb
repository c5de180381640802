' Fetches remote XML for an exhaust part and turns it into cross-reference rows, section and image
' details, and a product-info grid. GetExSec fills the shared Sec, dt and CurImg fields, and
' PopProdInfo later uses Sec to pick its supplier row. GetCrossRef reads whatever is already in
' the shared XmlUrl. Option Compare Text makes the = and InStr string tests here ignore case.
' Exceptions go to E7000 rather than being rethrown.
Option Compare Text
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports System.Math
Imports System.Threading
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Command

Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Adds one array row per child node of every AC to AC6 element found, splitting each child's
    ''' text on "^".
    ''' </summary>
    Private Sub GetCrossRef()
        Try
            Dim Ri As Integer
            Dim XArrDB As XArrayDBObject.XArrayDB
            XArrDB = xArrayCOM.newXArrayDB
            XArrDB.ReDim(-1, -1, 0, 9)
            ' Overwrites the shared XmlUrl with its formatted form, so later readers of XmlUrl see
            ' that value.
            XmlUrl = FormatUrl(XmlUrl)
            Dim XDoc As New System.Xml.XmlDocument
            Dim VRMxmlstr As String = String.Empty
            If GetRemoteXML(XmlUrl, XDoc, VRMxmlstr, 0) = True Then
                Dim NodeList As System.Xml.XmlNodeList
                If XDoc.GetElementsByTagName("AC").Count > 0 Or XDoc.GetElementsByTagName("AC1").Count > 0 Or XDoc.GetElementsByTagName("AC2").Count > 0 Or XDoc.GetElementsByTagName("AC3").Count > 0 Or XDoc.GetElementsByTagName("AC4").Count > 0 Or XDoc.GetElementsByTagName("AC5").Count > 0 Or XDoc.GetElementsByTagName("AC6").Count > 0 Then
                    ' Reads AC, then AC1 to AC6.
                    For l As Integer = 0 To 6
                        If l = 0 Then
                            NodeList = XDoc.GetElementsByTagName("AC")
                        Else
                            NodeList = XDoc.GetElementsByTagName("AC" & l)
                        End If
                        For i As Integer = 0 To NodeList.Count - 1
                            ' Sm is a shared field, so after the loops it still holds the children
                            ' of the last node read.
                            Sm = NodeList.Item(i).ChildNodes
                            For j As Integer = 0 To Sm.Count - 1
                                XArrDB.AppendRows(1)
                                Ri = XArrDB.UpperBound(1)
                                ' Columns 0, 1 and 2 take fields 1, 2 and 3 of the "^"-separated
                                ' text; only columns 0 and 2 pass through Capitalise.
                                XArrDB(Ri, 0) = Capitalise(field(Sm.Item(j).InnerText, "^", 1))
                                XArrDB(Ri, 1) = field(Sm.Item(j).InnerText, "^", 2)
                                XArrDB(Ri, 2) = Capitalise(field(Sm.Item(j).InnerText, "^", 3))
                                ' Column 7 is a sort key: "1" plus the brand for PRILERIA or
                                ' POWERTRAIN in column 0 or 2, otherwise "9" plus the brand.
                                ' "Acme" gives "9Acme" and "Prileria" gives "1Prileria", so
                                ' preferred brands sort first.
                                XArrDB(Ri, 7) = "9" & XArrDB(Ri, 2)
                                Select Case UCase(XArrDB(Ri, 0))
                                    Case "PRILERIA"
                                        XArrDB(Ri, 7) = "1" & XArrDB(Ri, 2)
                                End Select
                                Select Case UCase(XArrDB(Ri, 0))
                                    Case "POWERTRAIN"
                                        XArrDB(Ri, 7) = "1" & XArrDB(Ri, 2)
                                End Select
                                Select Case UCase(XArrDB(Ri, 2))
                                    Case "PRILERIA"
                                        XArrDB(Ri, 7) = "1" & XArrDB(Ri, 2)
                                End Select
                                Select Case UCase(XArrDB(Ri, 2))
                                    Case "POWERTRAIN"
                                        XArrDB(Ri, 7) = "1" & XArrDB(Ri, 2)
                                End Select
                                XArrDB(Ri, 3) = Capitalise(field(Sm.Item(j).InnerText, "^", 4))
                                XArrDB(Ri, 6) = Capitalise(field(Sm.Item(j).InnerText, "^", 5))
                                ' Column 5 is set to "1" only when column 6 is non-blank after
                                ' trimming.
                                If Trim(XArrDB(Ri, 6)) <> String.Empty Then XArrDB(Ri, 5) = "1"
                                ' Column 8 joins columns 1 and 2 with no separator, so "123" and
                                ' "Acme" give "123Acme".
                                XArrDB(Ri, 8) = XArrDB(Ri, 1) & XArrDB(Ri, 2)
                            Next j
                        Next i
                    Next l
                End If
                NodeList = Nothing
                XDoc = Nothing
            Else
                ' On a failed fetch no rows are added, and VRMErr keeps the raw response text.
                VRMErr = "Parse error = " & VRMxmlstr
            End If
            Ri = XArrDB.UpperBound(1)
        Catch objException As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, objException, "", False)
        End Try
    End Sub


    Private Sub GetExSec()
        Try
            WriteAClog(" Get exhaust sec start   - " & DateAndTime.Timer)
            ' Because of Option Compare Text, a prefix such as "upart" also matches. UPMSURL is
            ' used only when the own-data flag is set as well.
            If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                XmlUrl = UPMSURL & "GetExhaust?Prt=" & txtExhaust.Text
            Else
                XmlUrl = MainUrl & "GetExhaust?Prt=" & txtExhaust.Text
            End If
            ' Clearing these first means a failed fetch or a missing AC element leaves them empty.
            ' The normalisation below then changes nothing, because an empty Sec matches no case.
            dt = String.Empty
            Sec = String.Empty
            CurImg = String.Empty

            Dim XDoc As New System.Xml.XmlDocument

            Dim VRMxmlstr As String = String.Empty
            If GetRemoteXML(XmlUrl, XDoc, VRMxmlstr, 0) = True Then
                If XDoc.GetElementsByTagName("AC").Count > 0 Then
                    Dim NodeList As System.Xml.XmlNodeList = XDoc.GetElementsByTagName("AC")
                    ' Each AC node overwrites all three fields, so only the last node's
                    ' "~"-separated values remain.
                    For i As Integer = 0 To NodeList.Count - 1
                        Sec = field(NodeList.Item(i).InnerText, "~", 1)
                        dt = field(NodeList.Item(i).InnerText, "~", 2)
                        CurImg = field(NodeList.Item(i).InnerText, "~", 3)
                    Next

                End If

            Else
                VRMErr = "Parse error = " & VRMxmlstr
            End If
            XDoc = Nothing

            WriteAClog(" txtprtfly end   - " & DateAndTime.Timer)
            If UCase(Sec) = "BOS" Or UCase(Sec) = "TIO" Or UCase(Sec) = "GXE" Then
                ' For BOS, TIO and GXE the name becomes a bare gif file name. With Sec "BOS",
                ' "img\BOS/pipe" becomes "img\BOS/pipe.gif", then "BOS/pipe.gif" after the
                ' backslash step, then "pipe.gif".
                If InStr(UCase(CurImg), ".GIF") = 0 Then
                    CurImg = CurImg & ".gif"
                End If
                If InStr(CurImg, "\") > 0 Then
                    CurImg = field(CurImg, "\", 2)
                End If
                If InStr(CurImg, Sec) > 0 Then
                    CurImg = field(CurImg, "/", 2)
                End If
            End If
            If UCase(Sec) = "WAL" Then
                If InStr(CurImg, "/") > 0 Then
                    ' For WAL, the "/" segment chosen by field_max plus one replaces the name. A
                    ' name without "/" is left unchanged.
                    CurImg = field(CurImg, "/", field_max(CurImg, "/") + 1)
                End If
            End If


        Catch objException As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, objException, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the supplier values for the current Sec beside their labels from Dets, with two
    ''' value-label pairs per grid row.
    ''' </summary>
    Private Sub PopProdInfo(ByRef Arn As XArrayDBObject.XArrayDB, ByVal Dets As String)
        Try
            Dim i As Integer
            Dim k As Integer
            Dim Ky As String
            Dim value As String
            Dim dt As New DataTable
            With dt
                .Columns.Add(New DataColumn("Col1", Type.GetType("System.String")))
                .Columns.Add(New DataColumn("Col2", Type.GetType("System.String")))
                .Columns.Add(New DataColumn("Col3", Type.GetType("System.String")))
                .Columns.Add(New DataColumn("Col4", Type.GetType("System.String")))
            End With

            k = 1
            Dim drNew As DataRow = dt.NewRow

            Dim suppRi As Int32
            ' Finds the SuppInfo row whose column 0 equals the shared Sec, so Sec must already
            ' hold the wanted section.
            suppRi = SuppInfo.Find(0, 0, Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)

            ' Position i in Dets matches column i of the SuppInfo row. Blank positions are skipped
            ' but still advance i, which keeps the two aligned. For Dets "A^^B^C", row 1 gets
            ' value 1, "A", value 3, "B", and row 2 gets value 4, "C".
            For i = 1 To field_max(Dets, "^")
                If Trim(field(Dets, "^", i)) <> "" Then
                    Ky = field(Dets, "^", i)
                    value = SuppInfo(suppRi, i)
                    ' Lookup of a DataRow column by name ignores case, so "col1" reaches "Col1". k
                    ' goes 1 then 3, and each pair fills a value column followed by its label
                    ' column.
                    drNew("col" & k) = value
                    drNew("col" & k + 1) = Ky
                    k = k + 2
                    If k >= 5 Then
                        k = 1
                        dt.Rows.Add(drNew)
                        drNew = dt.NewRow
                    End If

                End If
            Next i

            ' Adds a half-filled last row. A freshly started row still has DBNull in its first
            ' column, so it is dropped.
            If Not IsDBNull(drNew(0)) Then dt.Rows.Add(drNew)
            GrdPrtInfo.DataSource = dt
            GrdPrtInfo.Cols(1).Style = FontBoldStyle
            GrdPrtInfo.Cols(3).Style = FontBoldStyle

        Catch objException As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, objException, "", False)
        End Try
    End Sub

End Class
End Namespace
