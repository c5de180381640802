' Declares the public events of a SOAP HTTP client proxy class, which inherits
' SoapHttpClientProtocol and is split across partial files. Each event is typed by its own
' delegate, so the handler signature and argument type for each operation come from that delegate,
' not from this file. Nothing here raises the events. Subscribers attach through AddHandler or a
' WithEvents field. Option Strict Off allows implicit narrowing conversions and late binding in
' this file only.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACwebPrimaryAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Raising an event with no subscribers does nothing, because RaiseEvent skips a Nothing
        ''' delegate. Handlers run on whatever thread executes the RaiseEvent.
        ''' </summary>
        Public Event GetBuyNewCompleted As GetBuyNewCompletedEventHandler
        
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
        
        Public Event GetPartsDataCompleted As GetPartsDataCompletedEventHandler
        
        Public Event GetPartsData3Completed As GetPartsData3CompletedEventHandler
        
        Public Event GetPartsData4Completed As GetPartsData4CompletedEventHandler
        
        Public Event GetPartsDataLJuneCompleted As GetPartsDataLJuneCompletedEventHandler
        
        ''' <summary>
        ''' The z-prefixed events follow the same pattern as the others. Only their delegate types
        ''' tell them apart.
        ''' </summary>
        Public Event zFTSRepairTimeTypesCompleted As zFTSRepairTimeTypesCompletedEventHandler
        
        Public Event zFTSRepairTimeSubNodesCompleted As zFTSRepairTimeSubNodesCompletedEventHandler
        
        Public Event zFTSGetRepairTimeInfosCompleted As zFTSGetRepairTimeInfosCompletedEventHandler
        
        Public Event zFTSRepairTasksWithInfosCompleted As zFTSRepairTasksWithInfosCompletedEventHandler
        
        Public Event GetPartsDataSUPPCompleted As GetPartsDataSUPPCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGCompleted As GetPartsDataLMultiPGCompletedEventHandler
        
    End Class
    
End Namespace
