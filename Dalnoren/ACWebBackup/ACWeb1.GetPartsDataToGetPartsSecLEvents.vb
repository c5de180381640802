' Adds twenty-one public events to the partial SOAP client class ACWeb1, which gets its HTTP
' transport from SoapHttpClientProtocol. Each event is typed by its own delegate, so a handler
' must match that delegate's signature to be attached with AddHandler or Handles. Option Strict
' Off lets the class's parts use late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACWebBackup
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' In Visual Basic, RaiseEvent on an event with no attached handlers does nothing, so
        ''' callers may subscribe only to the events they need.
        ''' </summary>
        Public Event GetPartsDataCompleted As GetPartsDataCompletedEventHandler
        
        Public Event GetPartsData3Completed As GetPartsData3CompletedEventHandler
        
        Public Event GetPartsData4Completed As GetPartsData4CompletedEventHandler
        
        Public Event GetPartsDataLJuneCompleted As GetPartsDataLJuneCompletedEventHandler
        
        ''' <summary>
        ''' These four zFTS events each have their own delegate type, so a handler written for one
        ''' cannot be attached to another unless the signatures match.
        ''' </summary>
        Public Event zFTSRepairTimeTypesCompleted As zFTSRepairTimeTypesCompletedEventHandler
        
        Public Event zFTSRepairTimeSubNodesCompleted As zFTSRepairTimeSubNodesCompletedEventHandler
        
        Public Event zFTSGetRepairTimeInfosCompleted As zFTSGetRepairTimeInfosCompletedEventHandler
        
        Public Event zFTSRepairTasksWithInfosCompleted As zFTSRepairTasksWithInfosCompletedEventHandler
        
        Public Event GetPartsDataSUPPCompleted As GetPartsDataSUPPCompletedEventHandler
        
        ''' <summary>
        ''' The four MultiPG events differ only by suffix, and each keeps its own handler list, so
        ''' subscribing to one does not receive the others.
        ''' </summary>
        Public Event GetPartsDataLMultiPGCompleted As GetPartsDataLMultiPGCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGCOMPCompleted As GetPartsDataLMultiPGCOMPCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGwebCompleted As GetPartsDataLMultiPGwebCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGwebCOMPCompleted As GetPartsDataLMultiPGwebCOMPCompletedEventHandler
        
        Public Event GetPartsDataLCOMPCompleted As GetPartsDataLCOMPCompletedEventHandler
        
        Public Event GetPartsDataLCompleted As GetPartsDataLCompletedEventHandler
        
        Public Event GetPartsDataLAPCompleted As GetPartsDataLAPCompletedEventHandler
        
        Public Event GetPartsDataLUPCompleted As GetPartsDataLUPCompletedEventHandler
        
        Public Event GetPartsDataLECPCompleted As GetPartsDataLECPCompletedEventHandler
        
        Public Event GetPartsDataLECPTESTCompleted As GetPartsDataLECPTESTCompletedEventHandler
        
        Public Event GetPartsSecCompleted As GetPartsSecCompletedEventHandler
        
        Public Event GetPartsSecLCompleted As GetPartsSecLCompletedEventHandler
        
    End Class
    
End Namespace
