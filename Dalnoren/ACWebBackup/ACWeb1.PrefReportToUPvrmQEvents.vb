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
        Public Event PrefReportCompleted As PrefReportCompletedEventHandler
        
        '''<remarks/>
        Public Event PrefUnusedCompleted As PrefUnusedCompletedEventHandler
        
        '''<remarks/>
        Public Event VersionCheckCompleted As VersionCheckCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveParamCompleted As SaveParamCompletedEventHandler
        
        '''<remarks/>
        Public Event LoadParamsCompleted As LoadParamsCompletedEventHandler
        
        '''<remarks/>
        Public Event LoadParamCompleted As LoadParamCompletedEventHandler
        
        '''<remarks/>
        Public Event SendEMailCompleted As SendEMailCompletedEventHandler
        
        '''<remarks/>
        Public Event SendEMailATCompleted As SendEMailATCompletedEventHandler
        
        '''<remarks/>
        Public Event UpACParamsCompleted As UpACParamsCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdatePrefsCompleted As UpdatePrefsCompletedEventHandler
        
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
    End Class
    
End Namespace
