Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, on the pattern of the
' generated ones in the sibling folders.
Namespace Dalnoren
    
    Public Delegate Sub PartLookupCompletedEventHandler(ByVal sender As Object, ByVal e As PartLookupCompletedEventArgs)
    Public Delegate Sub PartLookupMsgCompletedEventHandler(ByVal sender As Object, ByVal e As PartLookupMsgCompletedEventArgs)
    Public Delegate Sub PartsPostCompletedEventHandler(ByVal sender As Object, ByVal e As PartsPostCompletedEventArgs)
    Public Delegate Sub PartsPostMsgCompletedEventHandler(ByVal sender As Object, ByVal e As PartsPostMsgCompletedEventArgs)
End Namespace
