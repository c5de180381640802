' Declares one public completion event per remote operation for a partial SOAP client proxy class,
' each typed by its own delegate, so any handler must match that delegate's signature. Option
' Strict Off allows late binding and implicit narrowing conversions in this file.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' These events are only declared here; handlers attached with AddHandler or Handles run
        ''' only when code in the class raises the event with RaiseEvent.
        ''' </summary>
        Public Event GetCrefCompleted As GetCrefCompletedEventHandler
        
        Public Event GetCustDatQCompleted As GetCustDatQCompletedEventHandler
        
        Public Event GetDataCompleted As GetDataCompletedEventHandler
        
        Public Event GetDataNewCompleted As GetDataNewCompletedEventHandler
        
        Public Event GetDataSubGrpCompleted As GetDataSubGrpCompletedEventHandler
        
        Public Event GetDatQCompleted As GetDatQCompletedEventHandler
        
        Public Event GetExDetsCompleted As GetExDetsCompletedEventHandler
        
        Public Event GetGroupsCompleted As GetGroupsCompletedEventHandler
        
        Public Event GetHOCodeCompleted As GetHOCodeCompletedEventHandler
        
        Public Event GetLoginDECCompleted As GetLoginDECCompletedEventHandler
        
        Public Event GetNewCompleted As GetNewCompletedEventHandler
        
        Public Event GetNoteCompleted As GetNoteCompletedEventHandler
        
        ''' <summary>
        ''' Each GetPartsData variant has its own event, so a handler attached to one variant is not
        ''' called when another variant completes.
        ''' </summary>
        Public Event GetPartsDataCompleted As GetPartsDataCompletedEventHandler
        
        Public Event GetPartsData3Completed As GetPartsData3CompletedEventHandler
        
        Public Event GetPartsData4Completed As GetPartsData4CompletedEventHandler
        
        Public Event GetPartsDataLJuneCompleted As GetPartsDataLJuneCompletedEventHandler
        
        Public Event zFTSRepairTimeTypesCompleted As zFTSRepairTimeTypesCompletedEventHandler
        
        Public Event zFTSRepairTimeSubNodesCompleted As zFTSRepairTimeSubNodesCompletedEventHandler
        
        Public Event zFTSGetRepairTimeInfosCompleted As zFTSGetRepairTimeInfosCompletedEventHandler
        
        Public Event zFTSRepairTasksWithInfosCompleted As zFTSRepairTasksWithInfosCompletedEventHandler
        
        Public Event GetPartsDataSUPPCompleted As GetPartsDataSUPPCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGCompleted As GetPartsDataLMultiPGCompletedEventHandler
        
        ''' <summary>
        ''' Because the class is Partial, these events belong to the same ACWeb1 type as its other
        ''' parts and share its SoapHttpClientProtocol base.
        ''' </summary>
        Public Event GetPartsDataLMultiPGCOMPCompleted As GetPartsDataLMultiPGCOMPCompletedEventHandler
        
    End Class
    
End Namespace
