Option Compare Text

Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>The FPS part system's lines for the selected cross reference (the ADP enquiry).</summary>
    Private Sub GetFPSPrices()
        GetVELDATIXPrices()
    End Sub

    ''' <summary>Include for FPS accounts: the chosen line joins the list that frmEstimate posts.</summary>
    Private Sub FPSIncude()
        VELDATIXIncude()
    End Sub

End Class
End Namespace
