Option Compare Text

Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class frmImage

    ''' <summary>
    ''' Drops the empty rows (every cell blank) below row 0 from the parts list that the main screen
    ''' shows: TmpGrd when it is filtered, else PrtGrd.
    ''' </summary>
    Private Sub CleanArray(ByVal Filtered As Boolean)
        Dim Grd As XArrayDB = If(Filtered, TmpGrd, PrtGrd)
        For r As Integer = Grd.UpperBound(1) To Grd.LowerBound(1) + 1 Step -1
            Dim Blank As Boolean = True
            For c As Integer = Grd.LowerBound(2) To Grd.UpperBound(2)
                If Trim(Grd(r, c) & "") <> String.Empty Then Blank = False : Exit For
            Next
            If Blank Then Grd.DeleteRows(r, 1)
        Next
    End Sub

End Class
End Namespace
