Namespace Dalnoren
''' <summary>
''' One advisory or failure note of an MOT test (the "rfrAndComments" nodes that frmMOTHistory
''' reads): its text and its type, such as ADVISORY or FAIL.
''' </summary>
Public Class RfrAndComments
    Public Property Text() As String
    Public Property Type() As String
End Class
End Namespace
