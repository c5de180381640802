Option Compare Text

Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' The FPS part system's lines for the selected cross reference ("part~description~price~free^"
    ''' records from PartLookup) into the supplier-part grid.
    ''' </summary>
    Private Sub GetFPSPrices()
        Try
            If flxGrid.Rows.Count <= 1 Then Exit Sub
            Dim Response As String = String.Empty
            FPSAllServicesRev3.PartLookup("<PART>" & flxGrid.Rows(flxGrid.Row)("Cross Reference") & "</PART><ACC>" & FPSunameV8 & "</ACC>", Response)
            Dim Parts As DataTable = frmMain.ACDATASET.Tables("AutoPartParts")
            Parts.Rows.Clear()
            For Each Rec As String In Response.Split("^"c)
                If Trim(Rec) = String.Empty Then Continue For
                Dim f() As String = (Rec & "~~~").Split("~"c)
                Dim r As DataRow = Parts.NewRow
                r("Part Number") = f(0)
                r("Description") = f(1)
                r("Cust1") = f(2)
                r("Free") = f(3)
                Parts.Rows.Add(r)
            Next
            flxAutoPartDets.DataSource = Parts
        Catch ex As Exception
            WriteAClog("GetFPSPrices - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Include for FPS accounts: the chosen FPS line joins the list that frmEstimate posts, with the
    ''' vehicle, and is marked SOLD so it goes in once.
    ''' </summary>
    Private Sub FPSIncude()
        If flxAutoPartDets.Rows.Count <= flxAutoPartDets.Rows.Fixed Then Exit Sub
        If FPSIncluded Is Nothing Then
            FPSIncluded = New DataTable("FPSIncluded")
            For Each col As String In "Part Number|Description|Qty|Unit Price|Free|Branch|Supplier|Sec|CatPart|Product Line|OtherInfo|Vehicle|Status".Split("|"c)
                FPSIncluded.Columns.Add(col).DefaultValue = String.Empty
            Next
        End If
        Dim g As C1.Win.C1FlexGrid.Row = flxAutoPartDets.Rows(flxAutoPartDets.Row)
        If g("Qty") & "" = "SOLD" Then Exit Sub
        Dim x As C1.Win.C1FlexGrid.Row = flxGrid.Rows(flxGrid.Row)
        FPSIncluded.Rows.Add(g("Part Number"), g("Description"), "1", g("Cust1"), g("Free"), "", x("Cross Reference Supplier Name"), "", x("Cross Reference"), x("Product"), "", CurVRM & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear, "")
        g("Qty") = "SOLD"
    End Sub

End Class
End Namespace
