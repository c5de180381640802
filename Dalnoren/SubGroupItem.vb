' Holds a sub-group's code and name as a pair that the constructor sets together and the two
' properties read or replace one at a time.
Namespace Dalnoren
Public Class SubGroupItem
    Private _SubGrpCode As String
    Private _SubGrpName As String

    ''' <summary>
    ''' Stores both arguments as given without checks, so either value may be Nothing or empty.
    ''' </summary>
    Sub New(ByVal code As String, ByVal name As String)
        _SubGrpCode = code
        _SubGrpName = name
    End Sub

    Property SubGrpCode() As String
        Get
            Return _SubGrpCode
        End Get
        Set(ByVal Value As String)
            _SubGrpCode = Value
        End Set
    End Property

    Property SubGrpName() As String
        Get
            Return _SubGrpName
        End Get
        Set(ByVal Value As String)
            _SubGrpName = Value
        End Set
    End Property

End Class
End Namespace
