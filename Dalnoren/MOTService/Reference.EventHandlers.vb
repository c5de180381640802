Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, on the pattern of the
' generated ones in the sibling folders.
Namespace Dalnoren.MOTService
    
    Public Delegate Sub GetMotHistoryCompletedEventHandler(ByVal sender As Object, ByVal e As GetMotHistoryCompletedEventArgs)
    Public Delegate Sub InsertMOTRequestCompletedEventHandler(ByVal sender As Object, ByVal e As InsertMOTRequestCompletedEventArgs)
End Namespace
