Option Compare Text

Imports System.Xml

Namespace Dalnoren
Partial Public Class frmNewExhaustVer2
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' The catalogue lines that frmMain hands over (PartsList) into FullPrt, in the part grids' column
    ''' order with the line's section^product in column 18 (the supplier preference that Include looks
    ''' up), and from it into both part grids (Comp refills tdbParts2 from it), one row per list row in
    ''' the same order, so that a grid row's GetRow is its PartsList row.
    ''' </summary>
    Private Sub FillGrid()
        Try
            Dim Cols() As String = {"Model Details", "Years", "Description", "Part Number", "", "", "Supplier", "Pos", "FT", "Body", "CC", "Cyl", "Cam", "Valve", "Trans"}
            Dim Count As Integer = If(PartsList Is Nothing, 0, PartsList.Rows.Count)
            FullPrt.ReDim(0, Count - 1, 0, 18)
            For r As Integer = 0 To Count - 1
                For c As Integer = 0 To Cols.Length - 1
                    If Cols(c) <> "" Then FullPrt(r, c) = PartsList.Rows(r)(Cols(c))
                Next
                FullPrt(r, 18) = PartsList.Rows(r)("Sec") & "^" & PartsList.Rows(r)("ProdCode")
            Next
            UpdateTdbGrid(tdbParts, FullPrt)
            UpdateTdbGrid(tdbParts2, FullPrt)
            If tdbParts.Rows.Count > tdbParts.Rows.Fixed Then tdbParts.Row = tdbParts.Rows.Fixed
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The section, date and picture of the exhaust system in txtExhaust (GetExhaust, one
    ''' "section~date~picture" AC line); a section's own picture paths come down to the file name.
    ''' </summary>
    Private Sub GetExSec()
        Try
            Dim XMLDoc As New XmlDocument
            Dim ErrMsg As String = String.Empty
            XmlUrl = MainUrl & "GetExhaust?Prt=" & txtExhaust.Text
            If Not GetRemoteXML(XmlUrl, XMLDoc, ErrMsg, 0) Then
                VRMErr = "Parse error = " & ErrMsg
                Exit Sub
            End If
            dt = String.Empty
            Sec = String.Empty
            For Each Node As XmlNode In XMLDoc.GetElementsByTagName("AC")
                Sec = field(Node.InnerText, "~", 1)
                dt = field(Node.InnerText, "~", 2)
                CurImg = field(Node.InnerText, "~", 3)
            Next
            If Sec = "BOS" Or Sec = "TIO" Or Sec = "GXE" Then
                If InStr(CurImg, ".GIF") = 0 Then CurImg = CurImg & ".gif"
                If InStr(CurImg, "\") > 0 Then CurImg = field(CurImg, "\", 2)
                If InStr(CurImg, Sec) > 0 Then CurImg = field(CurImg, "/", 2)
            ElseIf Sec = "WAL" And InStr(CurImg, "/") > 0 Then
                CurImg = field(CurImg, "/", field_max(CurImg, "/") + 1)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
