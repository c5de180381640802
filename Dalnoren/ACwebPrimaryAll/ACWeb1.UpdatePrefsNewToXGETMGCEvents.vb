Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACwebPrimaryAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event UpdatePrefsNewCompleted As UpdatePrefsNewCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateSuppWebCompleted As UpdateSuppWebCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateDataErrorsCompleted As UpdateDataErrorsCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateVrmErrorsCompleted As UpdateVrmErrorsCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateNoteCompleted As UpdateNoteCompletedEventHandler
        
        '''<remarks/>
        Public Event UpLogCompleted As UpLogCompletedEventHandler
        
        '''<remarks/>
        Public Event UPmscCompleted As UPmscCompletedEventHandler
        
        '''<remarks/>
        Public Event UPmsgCompleted As UPmsgCompletedEventHandler
        
        '''<remarks/>
        Public Event UPPWCompleted As UPPWCompletedEventHandler
        
        '''<remarks/>
        Public Event UPQueryCompleted As UPQueryCompletedEventHandler
        
        '''<remarks/>
        Public Event UpSINFCompleted As UpSINFCompletedEventHandler
        
        '''<remarks/>
        Public Event UpTmCompleted As UpTmCompletedEventHandler
        
        '''<remarks/>
        Public Event UpVrmCompleted As UpVrmCompletedEventHandler
        
        '''<remarks/>
        Public Event UpVRMerrCompleted As UpVRMerrCompletedEventHandler
        
        '''<remarks/>
        Public Event UPvrmQCompleted As UPvrmQCompletedEventHandler
        
        '''<remarks/>
        Public Event UseUniPartCompleted As UseUniPartCompletedEventHandler
        
        '''<remarks/>
        Public Event WebGetMfgCompleted As WebGetMfgCompletedEventHandler
        
        '''<remarks/>
        Public Event WebGetModelCompleted As WebGetModelCompletedEventHandler
        
        '''<remarks/>
        Public Event WebGetSubModelCompleted As WebGetSubModelCompletedEventHandler
        
        '''<remarks/>
        Public Event WebGetEngCompleted As WebGetEngCompletedEventHandler
        
        '''<remarks/>
        Public Event WebGetSInfoCompleted As WebGetSInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event XGGetSGMCompleted As XGGetSGMCompletedEventHandler
        
        '''<remarks/>
        Public Event XGGetGRPCompleted As XGGetGRPCompletedEventHandler
        
        '''<remarks/>
        Public Event XGETMGCCompleted As XGETMGCCompletedEventHandler
    End Class
    
End Namespace
