Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each completion event takes its own delegate type, so a handler's signature must match
        ''' that delegate exactly. Attach handlers with AddHandler or a WithEvents field before
        ''' starting the lookup, because a handler attached afterwards can miss a call that has
        ''' already finished.
        ''' </summary>
        Public Event GetPartsDataLMultiPGwebCompleted As GetPartsDataLMultiPGwebCompletedEventHandler
        
        ''' <summary>
        ''' Kept apart from GetPartsDataLMultiPGwebCompleted, so a handler attached to one of these
        ''' two events is never called when the other is raised; code that wants both must attach to
        ''' each.
        ''' </summary>
        Public Event GetPartsDataLMultiPGwebCOMPCompleted As GetPartsDataLMultiPGwebCOMPCompletedEventHandler
        
        Public Event GetPartsDataLCOMPCompleted As GetPartsDataLCOMPCompletedEventHandler
        
        Public Event GetPartsDataLCompleted As GetPartsDataLCompletedEventHandler
        
        Public Event GetPartsDataLAPCompleted As GetPartsDataLAPCompletedEventHandler
        
        Public Event GetPartsDataLUPCompleted As GetPartsDataLUPCompletedEventHandler
        
        Public Event GetPartsDataLECPCompleted As GetPartsDataLECPCompletedEventHandler
        
        ''' <summary>
        ''' Distinct from GetPartsDataLECPCompleted despite the shared prefix, so subscribing to
        ''' only one of them leaves the other's completions unhandled.
        ''' </summary>
        Public Event GetPartsDataLECPTESTCompleted As GetPartsDataLECPTESTCompletedEventHandler
        
        Public Event GetPartsSecCompleted As GetPartsSecCompletedEventHandler
        
        ''' <summary>
        ''' GetPartsSecCompleted, GetPartsSecLCompleted and GetPartsSecLFTCompleted are three
        ''' separate events, and each needs its own handler of its own delegate type.
        ''' </summary>
        Public Event GetPartsSecLCompleted As GetPartsSecLCompletedEventHandler
        
        Public Event GetPartsSecLFTCompleted As GetPartsSecLFTCompletedEventHandler
        
        Public Event GetPGrpCompleted As GetPGrpCompletedEventHandler
        
        Public Event GetPLineCompleted As GetPLineCompletedEventHandler
        
        Public Event GetPrefNoteCompleted As GetPrefNoteCompletedEventHandler
        
        Public Event GetSecInfoCompleted As GetSecInfoCompletedEventHandler
        
        Public Event GetSecOthCompleted As GetSecOthCompletedEventHandler
        
        ''' <summary>
        ''' Separate from GetSecOthFTCompleted and GetSecOthCompleted, and each of these three
        ''' events keeps its own handler list.
        ''' </summary>
        Public Event GetSecOthFTECPCompleted As GetSecOthFTECPCompletedEventHandler
        
        Public Event GetSecOthFTCompleted As GetSecOthFTCompletedEventHandler
        
        Public Event GetSHistCompleted As GetSHistCompletedEventHandler
        
        Public Event GetSInfoCompleted As GetSInfoCompletedEventHandler
        
        Public Event GetSPrefCompleted As GetSPrefCompletedEventHandler
        
        ''' <summary>
        ''' Separate from GetSPrefCompleted, so a handler attached to that event is not called when
        ''' this one is raised.
        ''' </summary>
        Public Event GetSPrefAllCompleted As GetSPrefAllCompletedEventHandler
        
        ''' <summary>
        ''' In Visual Basic, raising an event with no handlers attached does nothing, so an event
        ''' here with no subscriber notifies no one and raises no error. RemoveHandler detaches a
        ''' handler only when given a delegate for the same method and target that was added.
        ''' </summary>
        Public Event GetStEndYearCompleted As GetStEndYearCompletedEventHandler
        
    End Class
    
End Namespace
