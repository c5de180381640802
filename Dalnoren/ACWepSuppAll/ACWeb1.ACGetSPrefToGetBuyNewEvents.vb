' Declares the public completion events of a SOAP client class that inherits
' SoapHttpClientProtocol; each event is typed by its own delegate, which fixes the signature a
' handler must have. Visual Basic allows only code inside this class, including its other partial
' parts, to raise these events, while outside code can only attach or detach handlers. Option
' Strict Off permits implicit narrowing conversions and late binding in this file.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' A handler added here with AddHandler stays attached until RemoveHandler, so repeated
        ''' adds run it more than once.
        ''' </summary>
        Public Event ACGetSPrefCompleted As ACGetSPrefCompletedEventHandler
        
        Public Event ACGetSuppPrefCompleted As ACGetSuppPrefCompletedEventHandler
        
        Public Event ACUpPGUserCompleted As ACUpPGUserCompletedEventHandler
        
        Public Event AddNewUserCompleted As AddNewUserCompletedEventHandler
        
        Public Event AUCDCompleted As AUCDCompletedEventHandler
        
        Public Event CheckVersionCompleted As CheckVersionCompletedEventHandler
        
        ''' <summary>
        ''' Independent of CheckVersionCompleted; subscribing to one does not deliver the other.
        ''' </summary>
        Public Event CheckVersionEPSCompleted As CheckVersionEPSCompletedEventHandler
        
        Public Event CreateNoteCompleted As CreateNoteCompletedEventHandler
        
        Public Event CreateNotePRTCompleted As CreateNotePRTCompletedEventHandler
        
        Public Event CreateQueryCompleted As CreateQueryCompletedEventHandler
        
        Public Event CWREPCompleted As CWREPCompletedEventHandler
        
        Public Event DelNoteCompleted As DelNoteCompletedEventHandler
        
        Public Event ECPFileHandlingCompleted As ECPFileHandlingCompletedEventHandler
        
        Public Event GetActNoteCompleted As GetActNoteCompletedEventHandler
        
        Public Event GetAllPGCompleted As GetAllPGCompletedEventHandler
        
        Public Event GetAllPGECPCompleted As GetAllPGECPCompletedEventHandler
        
        Public Event GetExhaustCompleted As GetExhaustCompletedEventHandler
        
        Public Event GetAllSuppCompleted As GetAllSuppCompletedEventHandler
        
        ''' <summary>
        ''' The three vehicle events are separate, each needing its own subscription.
        ''' </summary>
        Public Event GetAllVehiclesCompleted As GetAllVehiclesCompletedEventHandler

        Public Event GetAllVehicles2Completed As GetAllVehicles2CompletedEventHandler

        Public Event GetAllVehiclesNEWCompleted As GetAllVehiclesNEWCompletedEventHandler

        Public Event GetAuditLogCompleted As GetAuditLogCompletedEventHandler

        Public Event GetBuyCompleted As GetBuyCompletedEventHandler

        ''' <summary>
        ''' Distinct from GetBuyCompleted above.
        ''' </summary>
        Public Event GetBuyNewCompleted As GetBuyNewCompletedEventHandler
        
    End Class
    
End Namespace
