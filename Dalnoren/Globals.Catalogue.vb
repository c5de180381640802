Option Compare Text

Imports System.IO
Imports System.Xml

Namespace Dalnoren
Partial Public Module Globals

#Region " Product groups"
    ''' <summary>
    ''' The account's product groups: those of every sub-product it uses (GetCustDatQ 273), in the
    ''' order of the full list (GetAllPG). Each group's name goes into lst as the group lists show it;
    ''' PrgAr gets "name^code" per group and PrsGAr one row per sub-product: group name, group code,
    ''' sub-product name, sub-product code and its other products.
    ''' </summary>
    Public Sub ProdGroup(ByVal lst As ListBox)
        LoadProdGroups(lst, False)
    End Sub

    ''' <summary>
    ''' The default product groups, every group of the full list, loaded as ProdGroup loads the
    ''' account's own; the set-up lists show each as its name, padding, "^" and its code.
    ''' </summary>
    Public Sub LoadDefPGrp(ByVal lst As ListBox)
        LoadProdGroups(lst, True)
    End Sub

    Private Sub LoadProdGroups(ByVal lst As ListBox, ByVal Defaults As Boolean)
        Try
            Dim Doc As New XmlDocument
            Dim ErrMsg As String = String.Empty
            ' The account's sub-product codes, each with its other products.
            Dim Used As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If Not Defaults Then
                If Not GetRemoteXML(MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=273", Doc, ErrMsg, 0) Then
                    VRMErr = "Parse error = " & ErrMsg
                    Exit Sub
                End If
                For Each Line As XmlNode In Doc.GetElementsByTagName("AC")
                    Used(field(Line.InnerText, "^", 4)) = field(Line.InnerText, "^", 3)
                Next
            End If
            Doc = New XmlDocument
            If Not GetRemoteXML(MainUrl & If(SYBEMEXCode = "EPS", "GetAllPGECP", "GetAllPG"), Doc, ErrMsg, 0) Then
                VRMErr = "Parse error = " & ErrMsg
                Exit Sub
            End If
            Dim Groups As New List(Of String)
            PrsGAr = xArrayCOM.newXArrayDB
            PrsGAr.ReDim(0, -1, 0, 4)
            ' The default groups replace the account's in ProdCodesDt, the table the user group screen shows.
            If Defaults Then ProdCodesDt.Rows.Clear()
            For Each Grp As XmlElement In Doc.DocumentElement.ChildNodes
                ' The group is "code^name", each sub-product "code^name".
                Dim GrpCode As String = field(Grp.GetAttribute("a"), "^", 1)
                Dim GrpName As String = field(Grp.GetAttribute("a"), "^", 2)
                For Each SubGrp As XmlNode In Grp.ChildNodes
                    Dim SubCode As String = field(SubGrp.InnerText, "^", 1)
                    If Defaults OrElse Used.ContainsKey(SubCode) Then
                        Dim r As Integer = PrsGAr.UpperBound(1) + 1
                        PrsGAr.ReDim(0, r, 0, 4)
                        PrsGAr(r, 0) = GrpName
                        PrsGAr(r, 1) = GrpCode
                        PrsGAr(r, 2) = field(SubGrp.InnerText, "^", 2)
                        PrsGAr(r, 3) = SubCode
                        PrsGAr(r, 4) = If(Defaults, String.Empty, Used(SubCode))
                        If Defaults Then ProdCodesDt.Rows.Add(GrpName, GrpCode, PrsGAr(r, 2), SubCode, "", "")
                        If Not Groups.Contains(GrpName & "^" & GrpCode) Then Groups.Add(GrpName & "^" & GrpCode)
                    End If
                Next
            Next
            PrgAr = Groups.ToArray
            lst.Items.Clear()
            For Each Grp As String In PrgAr
                lst.Items.Add(If(Defaults, field(Grp, "^", 1) & Space(80) & "^" & field(Grp, "^", 2), field(Grp, "^", 1)))
            Next
            DefPgrp = Defaults
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The account's supplier preferences into PrefAr2, one row per supplier section: 0 section,
    ''' 1 preference (1 the first choice, 99 never shown), 2 sub-product code, 3 prefix, 4
    ''' "section^sub-product", the key a part line is looked up by. GetSPrefAll answers them; srf.dl
    ''' keeps the reply for later starts until Refresh, after an update, asks the server again.
    ''' </summary>
    Public Sub LoadPreference(ByVal Refresh As Boolean)
        Try
            Dim Doc As New XmlDocument
            Dim ErrMsg As String = String.Empty
            If Refresh OrElse Not File.Exists(Path & "srf.dl") Then
                ' ECPL shares the EPS preferences.
                If Not GetRemoteXML(MainUrl & "GetSPrefAll?SYBEMEXCode=" & If(SYBEMEXCode = "ECPL", "EPS", SYBEMEXCode), Doc, ErrMsg, 0) Then
                    VRMErr = "Parse error = " & ErrMsg
                    Exit Sub
                End If
                Doc.Save(Path & "srf.dl")
            Else
                Doc.Load(Path & "srf.dl")
            End If
            ' One element per supplier, holding "section^preference^sub-product^prefix^date^name"
            ' per section.
            Dim Secs As New List(Of String)
            For Each Supp As XmlNode In Doc.DocumentElement.ChildNodes
                For Each Sec As XmlNode In Supp.ChildNodes
                    Secs.Add(Sec.InnerText)
                Next
            Next
            PrefAr2 = xArrayCOM.newXArrayDB
            PrefAr2.ReDim(0, Secs.Count - 1, 0, 4)
            For i As Integer = 0 To Secs.Count - 1
                For c As Integer = 0 To 3
                    PrefAr2(i, c) = field(Secs(i), "^", c + 1)
                Next
                PrefAr2(i, 4) = field(Secs(i), "^", 1) & "^" & field(Secs(i), "^", 3)
            Next
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The makes and models of the vehicle index (actmpvn.xml), one "make^model" AC line each, as
    ''' the sales-system link's list Path &amp; "mkap.xml".
    ''' </summary>
    Public Sub GetMakeModelAP()
        Try
            Dim Index As New XmlDocument
            Index.Load(Path & "actmpvn.xml")
            Dim List As New XmlDocument
            List.AppendChild(List.CreateElement("ACData"))
            For Each Model As XmlElement In Index.SelectNodes("/*/b/m")
                List.DocumentElement.AppendChild(List.CreateElement("AC")).InnerText = CType(Model.ParentNode, XmlElement).GetAttribute("a") & "^" & Model.GetAttribute("a")
            Next
            List.Save(Path & "mkap.xml")
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Whether this PC has seen the What's New page of this version: the file Path &amp; PCname &amp;
    ''' "~wn" holds the version last seen. MarkSeen records this one as seen.
    ''' </summary>
    Public Function SeeWhatsNew(ByVal MarkSeen As Boolean) As Boolean
        Dim Marker As String = Path & PCname & "~wn"
        Try
            If MarkSeen Then File.WriteAllText(Marker, ACPVer)
            Return File.Exists(Marker) AndAlso File.ReadAllText(Marker) = ACPVer
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Return False
        End Try
    End Function

End Module
End Namespace
