Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event GetSubGrpCompleted As GetSubGrpCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAllSuppWEBCompleted As GetAllSuppWEBCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSuppCompleted As GetSuppCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSuppDetailsCompleted As GetSuppDetailsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSuppNewCompleted As GetSuppNewCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSuppPrefCompleted As GetSuppPrefCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTmCompleted As GetTmCompletedEventHandler
        
        '''<remarks/>
        Public Event GetYearCompleted As GetYearCompletedEventHandler
        
        '''<remarks/>
        Public Event GetYearsCompleted As GetYearsCompletedEventHandler
        
        '''<remarks/>
        Public Event PartLookupCompleted As PartLookupCompletedEventHandler
        
        '''<remarks/>
        Public Event PartsPostCompleted As PartsPostCompletedEventHandler
        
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
        
    End Class
    
End Namespace
