Namespace Dalnoren
Public Class CustomWebClient
    Inherits System.Net.WebClient

    Private Timeout As Integer = 1200

    Public Property RequestTimeout As Integer
        Get
            Return Timeout
        End Get
        Set(ByVal value As Integer)
            Timeout = value
        End Set
    End Property

    ''' <summary>
    ''' Timeout is held in seconds and converted to milliseconds here. With the default 1200 every
    ''' request gets 1,200,000 ms, which is 20 minutes.
    ''' </summary>
    Protected Overrides Function GetWebRequest(ByVal uri As Uri) As System.Net.WebRequest
        Try
            Dim objWebRequest As System.Net.WebRequest = MyBase.GetWebRequest(uri)
            objWebRequest.Timeout = Timeout * 1000
            Return objWebRequest
        Catch ex As Exception
            ' Any failure while building the request is logged and the exception is then passed
            ' on to the caller.
            Call Globals.E7000("CustomWebClient/" & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            Throw
        End Try
    End Function
End Class
End Namespace
