Imports System.ComponentModel

' The completion delegates and event arguments of the proxy's Async calls, on the pattern of the
' generated ones in the sibling folders.
Namespace Dalnoren.ACWebSuppV8Test
    
    Public Delegate Sub GetConsumableButtonsCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumableButtonsCompletedEventArgs)
    Public Delegate Sub GetConsumablesCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesCompletedEventArgs)
    Public Delegate Sub GetConsumablesFiltersCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesFiltersCompletedEventArgs)
    Public Delegate Sub GetConsumablesFiltersLIVECompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesFiltersLIVECompletedEventArgs)
    Public Delegate Sub GetConsumablesFiltersSTAGINGCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesFiltersSTAGINGCompletedEventArgs)
    Public Delegate Sub GetConsumablesLIVECompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesLIVECompletedEventArgs)
    Public Delegate Sub GetConsumablesLIVE_Ver2CompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesLIVE_Ver2CompletedEventArgs)
    Public Delegate Sub GetConsumablesSearchLIVECompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesSearchLIVECompletedEventArgs)
    Public Delegate Sub GetConsumablesSTAGINGCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesSTAGINGCompletedEventArgs)
    Public Delegate Sub GetConsumablesSupplierCompletedEventHandler(ByVal sender As Object, ByVal e As GetConsumablesSupplierCompletedEventArgs)
    Public Delegate Sub GetExDetsV8CompletedEventHandler(ByVal sender As Object, ByVal e As GetExDetsV8CompletedEventArgs)
    Public Delegate Sub GetPartsDataSUPPCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartsDataSUPPCompletedEventArgs)
    Public Delegate Sub SetConsumablesHistoryCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
End Namespace
