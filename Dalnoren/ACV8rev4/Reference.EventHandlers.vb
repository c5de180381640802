Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, on the pattern of the
' generated ones in the sibling folders.
Namespace Dalnoren.ACV8rev4
    
    Public Delegate Sub GetRSSFeedsCompletedEventHandler(ByVal sender As Object, ByVal e As GetRSSFeedsCompletedEventArgs)
    Public Delegate Sub GetSecInfoV8CompletedEventHandler(ByVal sender As Object, ByVal e As GetSecInfoV8CompletedEventArgs)
    Public Delegate Sub GetSecOthFTProdCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetSecOthFTProdCodeCompletedEventArgs)
    Public Delegate Sub ManageOfflineUsersCompletedEventHandler(ByVal sender As Object, ByVal e As ManageOfflineUsersCompletedEventArgs)
    Public Delegate Sub ManagePrefsZACompletedEventHandler(ByVal sender As Object, ByVal e As ManagePrefsZACompletedEventArgs)
    Public Delegate Sub TimeoutTestCompletedEventHandler(ByVal sender As Object, ByVal e As TimeoutTestCompletedEventArgs)
End Namespace
