' Stand-in for ComponentOne's C1.Win.C1TrueDBGrid.C1TrueDBGrid: the code only tests controls against
' this type, and no form creates one, so it is a plain DataGridView.
Namespace C1.Win.C1TrueDBGrid

    Public Class C1TrueDBGrid
        Inherits DataGridView
    End Class

End Namespace
