Imports System.Windows.Forms
Imports System.Xml

Namespace Dalnoren
Public Class frmFacetedSearch
    Dim ModuleName As String = "frmFacetedSearch/"

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Dim v1 As XmlNodeList
            Dim count As Integer
            Dim VXML As String
            List1.Items.Clear()
            List2.Items.Clear()
            Label1.Text = "Total count "
            ' The search text is trimmed and escaped into the MAMc parameter, so spaces or
            ' ampersands cannot break the query string. This first request uses V=903.
            XmlUrl = BackupURL & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password, False) & "&MAMc=" & System.Uri.EscapeDataString(Trim(Text1.Text)) & "&V=903"
            VObjXml = New XmlDocument
            VXML = ""
            If GetRemoteXML(XmlUrl, VObjXml, VXML, 0) Then
                ' ChildNodes(1) is the document's second top-level node. AC elements are read only
                ' when it has children, and the first caret-separated field of each is listed.
                If VObjXml.ChildNodes(1).ChildNodes.Count > 0 Then
                    v1 = VObjXml.GetElementsByTagName("AC")
                    For count = 0 To v1.Count - 1
                        List1.Items.Add(Field(v1(count).InnerText, "^", 1))
                    Next
                End If
            Else
                ' On failure the raw response is kept in VRMErr and List1 stays empty. The second
                ' query still runs.
                VRMErr = "Parse error = " & VXML
            End If
            VObjXml = Nothing
            ' The second request appends a caret and SYBEMEXCode to the search text and uses
            ' V=904.
            XmlUrl = BackupURL & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password, False) & "&MAMc=" & System.Uri.EscapeDataString(Trim(Text1.Text)) & "^" & SYBEMEXCode & "&V=904"
            VObjXml = New XmlDocument
            VXML = ""
            If GetRemoteXML(XmlUrl, VObjXml, VXML, 0) Then
                Dim strVal As String
                If VObjXml.ChildNodes(1).ChildNodes.Count > 0 Then
                    v1 = VObjXml.GetElementsByTagName("AC")
                    For count = 0 To v1.Count - 1
                        strVal = Field(v1(count).InnerText, "^", 1)
                        ' Unlike List1, List2 skips any value InList already finds, so each value
                        ' appears only once.
                        If Not InList(List2, strVal, False) Then
                            List2.Items.Add(strVal)
                        End If
                    Next
                End If
            Else
                VRMErr = "Parse error = " & VXML
            End If
            VObjXml = Nothing
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
