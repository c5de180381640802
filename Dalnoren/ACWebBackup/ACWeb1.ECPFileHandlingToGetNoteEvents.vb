Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACWebBackup
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event ECPFileHandlingCompleted As ECPFileHandlingCompletedEventHandler
        
        '''<remarks/>
        Public Event GetActNoteCompleted As GetActNoteCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllPGCompleted As GetAllPGCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllPGECPCompleted As GetAllPGECPCompletedEventHandler
        
        '''<remarks/>
        Public Event GetExhaustCompleted As GetExhaustCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllSuppCompleted As GetAllSuppCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllVehiclesCompleted As GetAllVehiclesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllVehicles2Completed As GetAllVehicles2CompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllVehiclesNEWCompleted As GetAllVehiclesNEWCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAuditLogCompleted As GetAuditLogCompletedEventHandler
        
        '''<remarks/>
        Public Event GetBuyCompleted As GetBuyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetBuyNewCompleted As GetBuyNewCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCrefCompleted As GetCrefCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCustDatQCompleted As GetCustDatQCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDataCompleted As GetDataCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDataNewCompleted As GetDataNewCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDataSubGrpCompleted As GetDataSubGrpCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatQCompleted As GetDatQCompletedEventHandler
        
        '''<remarks/>
        Public Event GetExDetsCompleted As GetExDetsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetGroupsCompleted As GetGroupsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetHOCodeCompleted As GetHOCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLoginDECCompleted As GetLoginDECCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNewCompleted As GetNewCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNoteCompleted As GetNoteCompletedEventHandler
        
    End Class
    
End Namespace
