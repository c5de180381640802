Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, on the pattern of the
' generated ones in the sibling folders.
Namespace Dalnoren
    
    ''' <summary>
    ''' The result of an Async call: Result is the first value the call returned, and reading it after
    ''' a failed or cancelled call throws.
    ''' </summary>
    Public Class WebServiceCompletedEventArgs(Of T)
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As T
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),T)
            End Get
        End Property
    End Class
    
    Public Delegate Sub PartLookupCompletedEventHandler(ByVal sender As Object, ByVal e As PartLookupCompletedEventArgs)
    Public Delegate Sub PartLookupMsgCompletedEventHandler(ByVal sender As Object, ByVal e As PartLookupMsgCompletedEventArgs)
    Public Delegate Sub PartsPostCompletedEventHandler(ByVal sender As Object, ByVal e As PartsPostCompletedEventArgs)
    Public Delegate Sub PartsPostMsgCompletedEventHandler(ByVal sender As Object, ByVal e As PartsPostMsgCompletedEventArgs)
End Namespace
