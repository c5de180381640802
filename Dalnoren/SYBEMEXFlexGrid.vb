' A C1FlexGrid whose double-click discards any exception the base handler throws.
Namespace Dalnoren
Public Class SYBEMEXFlexGrid
	Inherits C1.Win.C1FlexGrid.C1FlexGrid

	Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
		Try
			MyBase.OnDoubleClick(e)
		Catch
		End Try
	End Sub

End Class
End Namespace
