Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACwebPrimaryAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event ACGetSPrefCompleted As ACGetSPrefCompletedEventHandler
        
        '''<remarks/>
        Public Event ACGetSuppPrefCompleted As ACGetSuppPrefCompletedEventHandler
        
        '''<remarks/>
        Public Event ACUpPGUserCompleted As ACUpPGUserCompletedEventHandler
        
        '''<remarks/>
        Public Event AddNewUserCompleted As AddNewUserCompletedEventHandler
        
        '''<remarks/>
        Public Event AUCDCompleted As AUCDCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckVersionCompleted As CheckVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckVersionEPSCompleted As CheckVersionEPSCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateNoteCompleted As CreateNoteCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateNotePRTCompleted As CreateNotePRTCompletedEventHandler
        
        '''<remarks/>
        Public Event VehicleProductLookupCompleted As VehicleProductLookupCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateQueryCompleted As CreateQueryCompletedEventHandler
        
        '''<remarks/>
        Public Event CWREPCompleted As CWREPCompletedEventHandler
        
        '''<remarks/>
        Public Event DelNoteCompleted As DelNoteCompletedEventHandler
        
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
    End Class
    
End Namespace
