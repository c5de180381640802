' Adds to the ACWeb1 SOAP client proxy a set of public completion events, one per operation name,
' each typed by its own handler delegate so callers can subscribe with AddHandler or a WithEvents
' field. Option Strict Off lets this file use late binding and implicit narrowing conversions.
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
        ''' Event names differ only by suffixes such as COMP, web, V7 or TEST, and each has a
        ''' separate delegate type, so a handler must match the signature of the exact event it
        ''' subscribes to.
        ''' </summary>
        Public Event GetPartsDataLMultiPGCOMPCompleted As GetPartsDataLMultiPGCOMPCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGwebCompleted As GetPartsDataLMultiPGwebCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGwebCOMPCompleted As GetPartsDataLMultiPGwebCOMPCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGwebCOMPV7Completed As GetPartsDataLMultiPGwebCOMPV7CompletedEventHandler
        
        Public Event GetPartsDataLCOMPCompleted As GetPartsDataLCOMPCompletedEventHandler
        
        Public Event GetPartsDataLCOMPv7Completed As GetPartsDataLCOMPv7CompletedEventHandler
        
        Public Event GetPartsDataLCompleted As GetPartsDataLCompletedEventHandler
        
        Public Event GetPartsDataLAPCompleted As GetPartsDataLAPCompletedEventHandler
        
        Public Event GetPartsDataLUPCompleted As GetPartsDataLUPCompletedEventHandler
        
        Public Event GetPartsDataLECPCompleted As GetPartsDataLECPCompletedEventHandler
        
        Public Event GetPartsDataLECPTESTCompleted As GetPartsDataLECPTESTCompletedEventHandler
        
        ''' <summary>
        ''' A Visual Basic RaiseEvent on an event with no subscribers does nothing and raises no
        ''' error, so leaving any of these unhandled is harmless.
        ''' </summary>
        Public Event GetPartsSecCompleted As GetPartsSecCompletedEventHandler
        
        Public Event GetPartsSecLCompleted As GetPartsSecLCompletedEventHandler
        
        Public Event GetPartsSecLFTCompleted As GetPartsSecLFTCompletedEventHandler
        
        Public Event GetPGrpCompleted As GetPGrpCompletedEventHandler
        
        Public Event GetPLineCompleted As GetPLineCompletedEventHandler
        
        Public Event GetPrefNoteCompleted As GetPrefNoteCompletedEventHandler
        
        Public Event GetSecInfoCompleted As GetSecInfoCompletedEventHandler
        
        Public Event GetSecOthCompleted As GetSecOthCompletedEventHandler
        
        Public Event GetSecOthFTECPCompleted As GetSecOthFTECPCompletedEventHandler
        
        Public Event GetSecOthFTCompleted As GetSecOthFTCompletedEventHandler
        
        ''' <summary>
        ''' Events belong to each instance, so a handler attached to one ACWeb1 object hears nothing
        ''' from another instance.
        ''' </summary>
        Public Event GetSHistCompleted As GetSHistCompletedEventHandler
        
    End Class
    
End Namespace
