' Declares the completion events of a SOAP client proxy and implements two remote operations,
' ACDelPGUser and ACGetPGUser, each in blocking and event-based asynchronous form. The blocking
' form passes the single code argument to Invoke and casts the first returned value to the
' declared result type. The asynchronous form lazily stores a callback delegate and hands it, with
' the argument and the caller's state, to InvokeAsync. When the call finishes, that callback turns
' the framework's completion arguments into a typed Completed event. An asynchronous result
' reaches callers only through a handler attached to the matching Completed event before the call
' finishes.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Shadows Event UpdateVrmErrorsCompleted As UpdateVrmErrorsCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UpdateNoteCompleted As UpdateNoteCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UpLogCompleted As UpLogCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UPmscCompleted As UPmscCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UPmsgCompleted As UPmsgCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UPPWCompleted As UPPWCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UPQueryCompleted As UPQueryCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UpSINFCompleted As UpSINFCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UpTmCompleted As UpTmCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UpVrmCompleted As UpVrmCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UpVRMerrCompleted As UpVRMerrCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UPvrmQCompleted As UPvrmQCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event UseUniPartCompleted As UseUniPartCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event WebGetMfgCompleted As WebGetMfgCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event WebGetModelCompleted As WebGetModelCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event WebGetSubModelCompleted As WebGetSubModelCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event WebGetEngCompleted As WebGetEngCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event WebGetSInfoCompleted As WebGetSInfoCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event XGGetSGMCompleted As XGGetSGMCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event XGGetGRPCompleted As XGGetGRPCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event XGETMGCCompleted As XGETMGCCompletedEventHandler
        
        '''<remarks/>
        Public Shadows Event XGETTCompleted As XGETTCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://parts-service.example/services/ACWeb/ACDelPGUser", RequestNamespace:="https://parts-service.example/services/ACWeb/", ResponseNamespace:="https://parts-service.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACDelPGUser(ByVal SYBEMEXCode As String) As DalnoRenResponse
            ' Invoke finds the web method by this name string, so the string must stay equal to
            ' the method's own name. The call blocks until the response arrives, and a SOAP fault
            ' surfaces as an exception.
            Dim results() As Object = Me.Invoke("ACDelPGUser", New Object() {SYBEMEXCode})
            ' Element 0 holds the deserialized return value. Under Option Strict the explicit
            ' CType is required, and it throws if the value has another type.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ACDelPGUserAsync(ByVal SYBEMEXCode As String)
            ' With Nothing as the state, handlers cannot tell this call apart from others by
            ' UserState.
            Me.ACDelPGUserAsync(SYBEMEXCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ACDelPGUserAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and reused for every later
            ' one.
            If (Me.ACDelPGUserOperationCompleted Is Nothing) Then
                Me.ACDelPGUserOperationCompleted = AddressOf Me.OnACDelPGUserOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback runs later with the outcome and this same
            ' userState.
            Me.InvokeAsync("ACDelPGUser", New Object() {SYBEMEXCode}, Me.ACDelPGUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnACDelPGUserOperationCompleted(ByVal arg As Object)
            ' ACDelPGUserCompletedEvent is the backing field Visual Basic generates for the event.
            ' When no handler is attached, the result is discarded, and so is any error.
            If (Not (Me.ACDelPGUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed unchanged into the typed
                ' arguments, through which handlers read the response.
                RaiseEvent ACDelPGUserCompleted(Me, New ACDelPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://parts-service.example/services/ACWeb/ACGetPGUser", RequestNamespace:="https://parts-service.example/services/ACWeb/", ResponseNamespace:="https://parts-service.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetPGUser(ByVal SybemexCode As String) As PGType()
            ' As in ACDelPGUser, the name string must match this method's name. The same request
            ' shape returns an array of PGType instead.
            Dim results() As Object = Me.Invoke("ACGetPGUser", New Object() {SybemexCode})
            ' Element 0 is cast to the array type. A value of any other type makes the cast throw.
            Return CType(results(0),PGType())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ACGetPGUserAsync(ByVal SybemexCode As String)
            ' Delegates with no state object, so UserState will be Nothing in the completion
            ' event.
            Me.ACGetPGUserAsync(SybemexCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ACGetPGUserAsync(ByVal SybemexCode As String, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous call and reused for every
            ' later one.
            If (Me.ACGetPGUserOperationCompleted Is Nothing) Then
                Me.ACGetPGUserOperationCompleted = AddressOf Me.OnACGetPGUserOperationCompleted
            End If
            ' The call starts in the background. The userState given here comes back unchanged in
            ' the completion arguments.
            Me.InvokeAsync("ACGetPGUser", New Object() {SybemexCode}, Me.ACGetPGUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetPGUserOperationCompleted(ByVal arg As Object)
            ' With no handler attached to ACGetPGUserCompleted, the completion, errors included,
            ' is silently dropped.
            If (Not (Me.ACGetPGUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the PGType array from these arguments; they should check Error and
                ' Cancelled first.
                RaiseEvent ACGetPGUserCompleted(Me, New ACGetPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
