' Declares the public events that code holding an ACWeb1 instance can subscribe to. The class is
' partial, so these events join the rest of ACWeb1 as one type, which inherits
' SoapHttpClientProtocol for sending SOAP requests over HTTP. Option Strict Off allows late
' binding and implicit narrowing conversions throughout this file.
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
        ''' Each event takes its signature from its delegate type, so a handler attached with
        ''' AddHandler or a Handles clause must match that delegate. Raising an event that has no
        ''' handlers attached does nothing.
        ''' </summary>
        Public Event UseUniPartCompleted As UseUniPartCompletedEventHandler
        
        Public Event WebGetMfgCompleted As WebGetMfgCompletedEventHandler
        
        Public Event WebGetModelCompleted As WebGetModelCompletedEventHandler
        
        Public Event WebGetSubModelCompleted As WebGetSubModelCompletedEventHandler
        
        Public Event WebGetEngCompleted As WebGetEngCompletedEventHandler
        
        Public Event WebGetSInfoCompleted As WebGetSInfoCompletedEventHandler
        
        Public Event XGGetSGMCompleted As XGGetSGMCompletedEventHandler
        
        Public Event XGGetGRPCompleted As XGGetGRPCompletedEventHandler
        
        Public Event XGETMGCCompleted As XGETMGCCompletedEventHandler
        
        Public Event XGETTCompleted As XGETTCompletedEventHandler
        
        Public Event ACDelPGUserCompleted As ACDelPGUserCompletedEventHandler
        
        Public Event ACGetPGUserCompleted As ACGetPGUserCompletedEventHandler
        
        Public Event ACGetSPrefCompleted As ACGetSPrefCompletedEventHandler
        
        Public Event ACGetSuppPrefCompleted As ACGetSuppPrefCompletedEventHandler
        
        Public Event ACUpPGUserCompleted As ACUpPGUserCompletedEventHandler
        
        Public Event AddNewUserCompleted As AddNewUserCompletedEventHandler
        
        Public Event AUCDCompleted As AUCDCompletedEventHandler
        
        Public Event CheckVersionCompleted As CheckVersionCompletedEventHandler
        
        Public Event CheckVersionEPSCompleted As CheckVersionEPSCompletedEventHandler
        
        Public Event CreateNoteCompleted As CreateNoteCompletedEventHandler
        
        Public Event CreateNotePRTCompleted As CreateNotePRTCompletedEventHandler
        
        Public Event CreateQueryCompleted As CreateQueryCompletedEventHandler
        
        Public Event CWREPCompleted As CWREPCompletedEventHandler
        
        ''' <summary>
        ''' Events belong to an instance, so a handler attached to one ACWeb1 object hears nothing
        ''' raised by another.
        ''' </summary>
        Public Event DelNoteCompleted As DelNoteCompletedEventHandler
        
    End Class
    
End Namespace
