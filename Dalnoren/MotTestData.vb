' Holds one test record as string values plus a list of notes; each property only reads or writes
' its private backing field, with no checking or conversion.
Namespace Dalnoren
Public Class MotTestData
    ''' <summary>
    ''' The date is stored as text in whatever format the caller supplies, so nothing here compares
    ''' or parses it.
    ''' </summary>
    Public Property CompetedDate() As String
        Get
            Return _CompetedDate
        End Get
        Set(ByVal value As String)
            _CompetedDate = value
        End Set
    End Property
    Private _CompetedDate As String
    Public Property TestResult() As String
        Get
            Return _TestResult
        End Get
        Set(ByVal value As String)
            _TestResult = value
        End Set
    End Property
    Private _TestResult As String
    Public Property ExpiryDate() As String
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As String)
            _ExpiryDate = value
        End Set
    End Property
    Private _ExpiryDate As String
    ''' <summary>
    ''' Empty or non-numeric readings are accepted as they are, so callers must parse them before
    ''' any arithmetic.
    ''' </summary>
    Public Property OdometerValue() As String
        Get
            Return _OdometerValue
        End Get
        Set(ByVal value As String)
            _OdometerValue = value
        End Set
    End Property
    Private _OdometerValue As String
    Public Property MotTestNumber() As String
        Get
            Return _MotTestNumber
        End Get
        Set(ByVal value As String)
            _MotTestNumber = value
        End Set
    End Property
    Private _MotTestNumber As String
    Public Property Notes() As List(Of RfrAndComments)
        Get
            Return _Notes
        End Get
        Set(ByVal value As List(Of RfrAndComments))
            _Notes = value
        End Set
    End Property
    ''' <summary>
    ''' With no initializer this stays Nothing until Notes is assigned, and the setter keeps the
    ''' caller's own list instance rather than a copy.
    ''' </summary>
    Private _Notes As List(Of RfrAndComments)
End Class
End Namespace
