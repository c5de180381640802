' Declares the public completion events of ACWeb1, a web service client that inherits
' SoapHttpClientProtocol and so exchanges SOAP messages over HTTP. Callers subscribe to these
' events with AddHandler or WithEvents. Option Strict Off allows late binding and implicit
' narrowing conversions anywhere in this file.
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
        ''' Each event takes its signature from the delegate type named beside it, so a handler's
        ''' parameters are changed in that delegate, not here. Only code inside ACWeb1, in any of
        ''' its partial files, can raise these events with RaiseEvent; outside code can only add or
        ''' remove handlers.
        ''' </summary>
        Public Event GetSInfoCompleted As GetSInfoCompletedEventHandler
        
        Public Event GetSPrefCompleted As GetSPrefCompletedEventHandler
        
        Public Event GetSPrefAllCompleted As GetSPrefAllCompletedEventHandler
        
        Public Event GetStEndYearCompleted As GetStEndYearCompletedEventHandler
        
        Public Event GetSubGrpCompleted As GetSubGrpCompletedEventHandler
        
        Public Event GetAllSuppWEBCompleted As GetAllSuppWEBCompletedEventHandler
        
        Public Event GetSuppCompleted As GetSuppCompletedEventHandler
        
        Public Event GetSuppDetailsCompleted As GetSuppDetailsCompletedEventHandler
        
        Public Event GetSuppNewCompleted As GetSuppNewCompletedEventHandler
        
        Public Event GetSuppPrefCompleted As GetSuppPrefCompletedEventHandler
        
        Public Event GetTmCompleted As GetTmCompletedEventHandler
        
        Public Event GetYearCompleted As GetYearCompletedEventHandler
        
        Public Event GetYearsCompleted As GetYearsCompletedEventHandler
        
        Public Event PartLookupCompleted As PartLookupCompletedEventHandler
        
        Public Event PartsPostCompleted As PartsPostCompletedEventHandler
        
        Public Event PrefReportCompleted As PrefReportCompletedEventHandler
        
        Public Event PrefUnusedCompleted As PrefUnusedCompletedEventHandler
        
        Public Event VersionCheckCompleted As VersionCheckCompletedEventHandler
        
        Public Event SaveParamCompleted As SaveParamCompletedEventHandler
        
        Public Event LoadParamsCompleted As LoadParamsCompletedEventHandler
        
        Public Event LoadParamCompleted As LoadParamCompletedEventHandler
        
        Public Event SendEMailCompleted As SendEMailCompletedEventHandler
        
        Public Event SendEMailATCompleted As SendEMailATCompletedEventHandler
        
        Public Event UpACParamsCompleted As UpACParamsCompletedEventHandler
        
        ''' <summary>
        ''' A new event here needs its delegate type declared where this namespace, or the imported
        ''' Dalnoren.ACWepSuppAll namespace, can resolve it.
        ''' </summary>
        Public Event UpdatePrefsCompleted As UpdatePrefsCompletedEventHandler
        
    End Class
    
End Namespace
