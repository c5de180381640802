Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, on the pattern of the
' generated ones in the sibling folders.
Namespace Dalnoren.AcwebBackupV8
    
    Public Delegate Sub GetPartsDataLV8KeyVer4CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLV8KeyVer4CompletedEventArgs)
    Public Delegate Sub GetPartsDataLV8KeyVer51CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLV8KeyVer51CompletedEventArgs)

    Public Class GetPartsDataLV8KeyVer4CompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    Public Class GetPartsDataLV8KeyVer51CompletedEventArgs
        Inherits WebServiceCompletedEventArgs(Of System.Data.DataSet)
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class
End Namespace
