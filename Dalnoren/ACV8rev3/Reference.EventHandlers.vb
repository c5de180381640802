Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, on the pattern of the
' generated ones in the sibling folders.
Namespace Dalnoren.ACV8rev3
    
    Public Delegate Sub ACGetSPrefCompletedEventHandler(ByVal sender As Object, ByVal e As ACGetSPrefCompletedEventArgs)
    Public Delegate Sub GetActNoteCompletedEventHandler(ByVal sender As Object, ByVal e As GetActNoteCompletedEventArgs)
    Public Delegate Sub GetConsumableUserCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumableUserCompletedEventArgs)
    Public Delegate Sub GetCrefCompletedEventHandler(ByVal sender As Object, ByVal e As GetCrefCompletedEventArgs)
    Public Delegate Sub GetLoginDECCompletedEventHandler(ByVal sender As Object, ByVal e As GetLoginDECCompletedEventArgs)
    Public Delegate Sub GetPartsDataLCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLCompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGV8CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGV8CompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGV8APCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGV8APCompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGV8CompCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGV8CompCompletedEventArgs)
    Public Delegate Sub GetPartsDataLMultiPGV8Ver2CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLMultiPGV8Ver2CompletedEventArgs)
    Public Delegate Sub GetPartsDataLV8CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLV8CompletedEventArgs)
    Public Delegate Sub GetPartsDataLV8KeyAPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLV8KeyAPCompletedEventArgs)
    Public Delegate Sub GetPartsDataLV8KeyCompCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLV8KeyCompCompletedEventArgs)
    Public Delegate Sub GetPartsDataLV8KeyVer5CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLV8KeyVer5CompletedEventArgs)
    Public Delegate Sub GetPartsDataLV8KeyVer6CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataLV8KeyVer6CompletedEventArgs)
    Public Delegate Sub GetPartsDataMMICompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataMMICompletedEventArgs)
    Public Delegate Sub GetPartsDataMMIYRCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataMMIYRCompletedEventArgs)
    Public Delegate Sub GetPartsSecLFTMultiPGEPSV8CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsSecLFTMultiPGEPSV8CompletedEventArgs)
    Public Delegate Sub GetPartsSecLFTV8CompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsSecLFTV8CompletedEventArgs)
    Public Delegate Sub GetRSSFeedsCompletedEventHandler(ByVal sender As Object, ByVal e As GetRSSFeedsCompletedEventArgs)
    Public Delegate Sub GetSecInfoV8CompletedEventHandler(ByVal sender As Object, ByVal e As GetSecInfoV8CompletedEventArgs)
    Public Delegate Sub GetSecOthFTProdCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetSecOthFTProdCodeCompletedEventArgs)
    Public Delegate Sub TimeoutTestCompletedEventHandler(ByVal sender As Object, ByVal e As TimeoutTestCompletedEventArgs)
End Namespace
