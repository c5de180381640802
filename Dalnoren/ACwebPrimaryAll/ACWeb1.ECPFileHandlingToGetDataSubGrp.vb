' Sends SOAP requests to a remote parts web service and returns its replies, either by blocking or
' through completion events. Each remote operation has the same three pieces. A blocking function
' packs its arguments in declaration order into an object array, passes it to the inherited
' Invoke, and casts element 0 of the reply. Two Async overloads start the same call without
' blocking, and a private handler turns the library's completion data into a typed event. Each
' operation's callback field is created on its first async call and reused by later calls on the
' same proxy instance, and every call goes through the endpoint settings inherited from
' SoapHttpClientProtocol.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACwebPrimaryAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute sets the SOAPAction header and the XML namespaces of the request and reply
        ''' wrapper elements. With Wrapped style the parameters become child elements of one element
        ''' named after the operation, and Literal use sends them without SOAP encoding type
        ''' attributes. These strings have to agree with the service's own binding, so edit them
        ''' only together with the service description.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/ECPFileHandling", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ECPFileHandling(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String) As String
            ' Invoke maps the array to the parameters by position, so the element order here must
            ' match the signature exactly. It blocks until the reply arrives, and on a SOAP fault
            ' it throws SoapException instead of returning.
            Dim results() As Object = Me.Invoke("ECPFileHandling", New Object() {UserName, Password, fName, ecpsec})
            ' Element 0 of the reply array holds the operation's return value. If the reply
            ' carries none, CType of Nothing yields a Nothing string rather than raising an error.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Shorthand that passes Nothing as the user state, so the completion handler cannot tell
        ''' concurrent calls of this operation apart by their state.
        ''' </summary>
        Public Overloads Sub ECPFileHandlingAsync(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String)
            Me.ECPFileHandlingAsync(UserName, Password, fName, ecpsec, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed unchanged to the completion event and is also the token the
        ''' inherited CancelAsync looks calls up by. Callers that need to cancel or tell calls apart
        ''' should pass a distinct object per outstanding call.
        ''' </summary>
        Public Overloads Sub ECPFileHandlingAsync(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String, ByVal userState As Object)
            ' The delegate is built only on the first async call and kept in the field, so later
            ' calls reuse it instead of allocating a new one each time.
            If (Me.ECPFileHandlingOperationCompleted Is Nothing) Then
                Me.ECPFileHandlingOperationCompleted = AddressOf Me.OnECPFileHandlingOperationCompleted
            End If
            ' InvokeAsync returns at once. The completion callback is posted through the
            ' synchronization context current at this point, so under a UI or ASP.NET context the
            ' handler runs on that context rather than on a worker thread.
            Me.InvokeAsync("ECPFileHandling", New Object() {UserName, Password, fName, ecpsec}, Me.ECPFileHandlingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished ECPFileHandlingAsync call, whether it succeeded, failed or
        ''' was cancelled. A failure is not thrown here but travels in the event arguments.
        ''' </summary>
        Private Sub OnECPFileHandlingOperationCompleted(ByVal arg As Object)
            ' ECPFileHandlingCompletedEvent is the backing delegate Visual Basic creates for the
            ' ECPFileHandlingCompleted event. It is Nothing while no handler is attached, and in
            ' that case the finished call's outcome is discarded.
            If (Not (Me.ECPFileHandlingCompletedEvent) Is Nothing) Then
                ' The callback argument is the InvokeCompletedEventArgs the library built for the
                ' finished call; the cast only recovers its real type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the same object array the blocking Invoke would have returned, with
                ' the string reply at index 0. Error, Cancelled and UserState are passed along
                ' unchanged.
                RaiseEvent ECPFileHandlingCompleted(Me, New ECPFileHandlingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding settings as the other operations; only the SOAPAction differs, and it must
        ''' match the service's GetActNote operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetActNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActNote(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer) As System.Data.DataSet
            ' Eight values go out in this order. Es is written as an XML double and Yr as an XML
            ' int. Under Option Strict Off a caller may pass the string "1.6" for Es and have it
            ' converted using the current culture, while a string such as "n/a" throws
            ' InvalidCastException before any request is sent.
            Dim results() As Object = Me.Invoke("GetActNote", New Object() {Mc, Sc, Pr, Man, Model, Smod, Es, Yr})
            ' The reply is read into a new DataSet with its tables and schema. A reply that
            ' deserializes to something else makes this CType throw InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Delegates to the full overload with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer)
            Me.GetActNoteAsync(Mc, Sc, Pr, Man, Model, Smod, Es, Yr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same eight values as GetActNote plus the user state returned in the completion
        ''' event.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer, ByVal userState As Object)
            ' Lazy one-time creation of the GetActNote callback, shared by every later async call
            ' on this instance.
            If (Me.GetActNoteOperationCompleted Is Nothing) Then
                Me.GetActNoteOperationCompleted = AddressOf Me.OnGetActNoteOperationCompleted
            End If
            ' This array is built separately from the one in GetActNote, so any change to the
            ' parameter order must be made in both places or the two paths will send different
            ' requests.
            Me.InvokeAsync("GetActNote", New Object() {Mc, Sc, Pr, Man, Model, Smod, Es, Yr}, Me.GetActNoteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the library's completion data for a GetActNote call into the
        ''' GetActNoteCompleted event.
        ''' </summary>
        Private Sub OnGetActNoteOperationCompleted(ByVal arg As Object)
            ' When no handler is subscribed, the completed call's DataSet or error is dropped.
            If (Not (Me.GetActNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet, if any, is at index 0 of Results. When Error is set, treat the
                ' result as absent.
                RaiseEvent GetActNoteCompleted(Me, New GetActNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A parameterless operation that returns a typed array rather than a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllPG", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllPG() As PGType()
            ' New Object(-1) {} is an array with upper bound -1, meaning zero elements, because
            ' the operation sends an empty wrapper element.
            Dim results() As Object = Me.Invoke("GetAllPG", New Object(-1) {})
            ' The XML serializer has already built the PGType array, so the cast only unboxes it.
            ' CType passes Nothing through, so callers that index the result should check for
            ' Nothing as well as for zero length.
            Return CType(results(0),PGType())
        End Function
        
        ''' <summary>
        ''' Starts GetAllPG without a user state.
        ''' </summary>
        Public Overloads Sub GetAllPGAsync()
            Me.GetAllPGAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Any object given as userState comes back unchanged in GetAllPGCompleted.
        ''' </summary>
        Public Overloads Sub GetAllPGAsync(ByVal userState As Object)
            ' The GetAllPG callback field is filled on first use only.
            If (Me.GetAllPGOperationCompleted Is Nothing) Then
                Me.GetAllPGOperationCompleted = AddressOf Me.OnGetAllPGOperationCompleted
            End If
            ' The empty argument array mirrors the blocking call. Nothing is sent except the
            ' operation wrapper.
            Me.InvokeAsync("GetAllPG", New Object(-1) {}, Me.GetAllPGOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetAllPGCompleted after an async GetAllPG call ends.
        ''' </summary>
        Private Sub OnGetAllPGOperationCompleted(ByVal arg As Object)
            ' The check against the event's backing delegate avoids building event arguments
            ' nobody will read.
            If (Not (Me.GetAllPGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The PGType array sits at index 0 of Results, as it would in the blocking call.
                RaiseEvent GetAllPGCompleted(Me, New GetAllPGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A separate SOAPAction from GetAllPG, although the call and reply shapes are identical.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllPGECP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllPGECP() As PGType()
            ' No parameters are sent, so the request body is only the empty operation element.
            Dim results() As Object = Me.Invoke("GetAllPGECP", New Object(-1) {})
            ' The same element type as GetAllPG, which lets callers treat both lists alike once
            ' they are returned.
            Return CType(results(0),PGType())
        End Function
        
        ''' <summary>
        ''' Starts GetAllPGECP with no user state.
        ''' </summary>
        Public Overloads Sub GetAllPGECPAsync()
            Me.GetAllPGECPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own callback field, so GetAllPG and GetAllPGECP calls running at the same time
        ''' raise their own events and do not mix results.
        ''' </summary>
        Public Overloads Sub GetAllPGECPAsync(ByVal userState As Object)
            ' Created on first use and reused afterwards.
            If (Me.GetAllPGECPOperationCompleted Is Nothing) Then
                Me.GetAllPGECPOperationCompleted = AddressOf Me.OnGetAllPGECPOperationCompleted
            End If
            ' Starts the request in the background, with the reply delivered through
            ' OnGetAllPGECPOperationCompleted.
            Me.InvokeAsync("GetAllPGECP", New Object(-1) {}, Me.GetAllPGECPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of an async GetAllPGECP call to its event.
        ''' </summary>
        Private Sub OnGetAllPGECPOperationCompleted(ByVal arg As Object)
            ' No subscribers means the outcome is discarded.
            If (Not (Me.GetAllPGECPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is true only for a call stopped through CancelAsync with this call's
                ' user state.
                RaiseEvent GetAllPGECPCompleted(Me, New GetAllPGECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An operation keyed by a single part string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetExhaust", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExhaust(ByVal Prt As String) As System.Data.DataSet
            ' A one-element array holding Prt, matched to the single Prt parameter.
            Dim results() As Object = Me.Invoke("GetExhaust", New Object() {Prt})
            ' The returned DataSet is whatever tables the service sent. Nothing here checks its
            ' table count or names.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' A single-argument async start with no user state.
        ''' </summary>
        Public Overloads Sub GetExhaustAsync(ByVal Prt As String)
            Me.GetExhaustAsync(Prt, Nothing)
        End Sub
        
        ''' <summary>
        ''' Passes Prt and userState through to InvokeAsync.
        ''' </summary>
        Public Overloads Sub GetExhaustAsync(ByVal Prt As String, ByVal userState As Object)
            ' The GetExhaust callback delegate is created once per proxy instance.
            If (Me.GetExhaustOperationCompleted Is Nothing) Then
                Me.GetExhaustOperationCompleted = AddressOf Me.OnGetExhaustOperationCompleted
            End If
            ' The argument array must match the blocking GetExhaust exactly for both paths to send
            ' the same request.
            Me.InvokeAsync("GetExhaust", New Object() {Prt}, Me.GetExhaustOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the completion of an async GetExhaust call into GetExhaustCompleted.
        ''' </summary>
        Private Sub OnGetExhaustOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached.
            If (Not (Me.GetExhaustCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error carries the exception the blocking call would have thrown, such as a
                ' SoapException for a fault.
                RaiseEvent GetExhaustCompleted(Me, New GetExhaustCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A parameterless operation returning a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllSupp", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllSupp() As System.Data.DataSet
            ' Zero-length argument array, because the operation takes no input.
            Dim results() As Object = Me.Invoke("GetAllSupp", New Object(-1) {})
            ' The DataSet returned by the service, or Nothing when the reply carries no value.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Async start without user state.
        ''' </summary>
        Public Overloads Sub GetAllSuppAsync()
            Me.GetAllSuppAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is returned in GetAllSuppCompleted and identifies this call to CancelAsync.
        ''' </summary>
        Public Overloads Sub GetAllSuppAsync(ByVal userState As Object)
            ' One-time creation of the GetAllSupp callback.
            If (Me.GetAllSuppOperationCompleted Is Nothing) Then
                Me.GetAllSuppOperationCompleted = AddressOf Me.OnGetAllSuppOperationCompleted
            End If
            ' Returns before the request completes, and the handler runs once when it ends.
            Me.InvokeAsync("GetAllSupp", New Object(-1) {}, Me.GetAllSuppOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of an async GetAllSupp call.
        ''' </summary>
        Private Sub OnGetAllSuppOperationCompleted(ByVal arg As Object)
            ' Does nothing unless GetAllSuppCompleted has at least one handler.
            If (Not (Me.GetAllSuppCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the four completion fields into the typed arguments without inspecting
                ' them.
                RaiseEvent GetAllSuppCompleted(Me, New GetAllSuppCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns raw XML rather than a DataSet or typed array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllVehicles", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehicles() As System.Xml.XmlNode
            ' No parameters, so the array is empty.
            Dim results() As Object = Me.Invoke("GetAllVehicles", New Object(-1) {})
            ' The reply element comes back as an XmlNode with no mapping to a class, so callers
            ' must read its child elements and attributes themselves.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        ''' <summary>
        ''' Starts GetAllVehicles with no user state.
        ''' </summary>
        Public Overloads Sub GetAllVehiclesAsync()
            Me.GetAllVehiclesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form of GetAllVehicles, carrying a caller-supplied user state.
        ''' </summary>
        Public Overloads Sub GetAllVehiclesAsync(ByVal userState As Object)
            ' Fills the callback field on first use.
            If (Me.GetAllVehiclesOperationCompleted Is Nothing) Then
                Me.GetAllVehiclesOperationCompleted = AddressOf Me.OnGetAllVehiclesOperationCompleted
            End If
            ' Starts the empty-argument request in the background.
            Me.InvokeAsync("GetAllVehicles", New Object(-1) {}, Me.GetAllVehiclesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetAllVehiclesCompleted when an async GetAllVehicles call ends.
        ''' </summary>
        Private Sub OnGetAllVehiclesOperationCompleted(ByVal arg As Object)
            ' No handler means no event arguments are built.
            If (Not (Me.GetAllVehiclesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Index 0 of Results holds the XmlNode, or Nothing if the call failed.
                RaiseEvent GetAllVehiclesCompleted(Me, New GetAllVehiclesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A distinct SOAPAction from GetAllVehicles, although the call and reply shapes are the
        ''' same.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllVehicles2", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehicles2() As System.Xml.XmlNode
            ' Sends an empty argument list.
            Dim results() As Object = Me.Invoke("GetAllVehicles2", New Object(-1) {})
            ' Raw XML node, to be parsed by the caller just as the result of GetAllVehicles is.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        ''' <summary>
        ''' No-state async start.
        ''' </summary>
        Public Overloads Sub GetAllVehicles2Async()
            Me.GetAllVehicles2Async(Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps its own callback field, separate from the other vehicle list calls.
        ''' </summary>
        Public Overloads Sub GetAllVehicles2Async(ByVal userState As Object)
            ' Created on first use.
            If (Me.GetAllVehicles2OperationCompleted Is Nothing) Then
                Me.GetAllVehicles2OperationCompleted = AddressOf Me.OnGetAllVehicles2OperationCompleted
            End If
            ' The background request reports back through OnGetAllVehicles2OperationCompleted.
            Me.InvokeAsync("GetAllVehicles2", New Object(-1) {}, Me.GetAllVehicles2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of an async GetAllVehicles2 call.
        ''' </summary>
        Private Sub OnGetAllVehicles2OperationCompleted(ByVal arg As Object)
            ' Exits quietly without subscribers.
            If (Not (Me.GetAllVehicles2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the library's completion data in the typed GetAllVehicles2 event
                ' arguments.
                RaiseEvent GetAllVehicles2Completed(Me, New GetAllVehicles2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The third parameterless vehicle list operation, with its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllVehiclesNEW", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehiclesNEW() As System.Xml.XmlNode
            ' Empty argument array.
            Dim results() As Object = Me.Invoke("GetAllVehiclesNEW", New Object(-1) {})
            ' Returned as an XmlNode, like the other vehicle list calls.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        ''' <summary>
        ''' Starts GetAllVehiclesNEW without state.
        ''' </summary>
        Public Overloads Sub GetAllVehiclesNEWAsync()
            Me.GetAllVehiclesNEWAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern: a lazily created callback, then a background request.
        ''' </summary>
        Public Overloads Sub GetAllVehiclesNEWAsync(ByVal userState As Object)
            ' The first async call on the instance sets the field.
            If (Me.GetAllVehiclesNEWOperationCompleted Is Nothing) Then
                Me.GetAllVehiclesNEWOperationCompleted = AddressOf Me.OnGetAllVehiclesNEWOperationCompleted
            End If
            ' Sends the empty argument list without waiting for the reply.
            Me.InvokeAsync("GetAllVehiclesNEW", New Object(-1) {}, Me.GetAllVehiclesNEWOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetAllVehiclesNEWCompleted for a finished async call.
        ''' </summary>
        Private Sub OnGetAllVehiclesNEWOperationCompleted(ByVal arg As Object)
            ' Dropped when no handler is attached.
            If (Not (Me.GetAllVehiclesNEWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the four completion values through unchanged.
                RaiseEvent GetAllVehiclesNEWCompleted(Me, New GetAllVehiclesNEWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first of the calls that send credentials.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAuditLog", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAuditLog(ByVal UserName As String, ByVal Password As String) As System.Data.DataSet
            ' UserName and Password are sent in the request body as ordinary child elements, in
            ' this order, next to any other parameters. Swapping them in the array would send each
            ' value under the other's name.
            Dim results() As Object = Me.Invoke("GetAuditLog", New Object() {UserName, Password})
            ' The reply DataSet. Nothing here checks whether the credentials were accepted, so any
            ' such outcome shows only in what the service returns or in a fault thrown by Invoke.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Credentials-only async start with no user state.
        ''' </summary>
        Public Overloads Sub GetAuditLogAsync(ByVal UserName As String, ByVal Password As String)
            Me.GetAuditLogAsync(UserName, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' The credentials are captured in the argument array at call time, so changing the
        ''' caller's variables afterwards does not affect the request.
        ''' </summary>
        Public Overloads Sub GetAuditLogAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            ' One-time callback creation.
            If (Me.GetAuditLogOperationCompleted Is Nothing) Then
                Me.GetAuditLogOperationCompleted = AddressOf Me.OnGetAuditLogOperationCompleted
            End If
            ' Sends the two-element credential array in the background.
            Me.InvokeAsync("GetAuditLog", New Object() {UserName, Password}, Me.GetAuditLogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of an async GetAuditLog call.
        ''' </summary>
        Private Sub OnGetAuditLogOperationCompleted(ByVal arg As Object)
            ' Skipped when nobody subscribes.
            If (Not (Me.GetAuditLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error holds any fault from the service; the DataSet is at index 0 of Results
                ' otherwise.
                RaiseEvent GetAuditLogCompleted(Me, New GetAuditLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-part-string lookup returning a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetBuy", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBuy(ByVal Prt As String) As System.Data.DataSet
            ' One element, Prt.
            Dim results() As Object = Me.Invoke("GetBuy", New Object() {Prt})
            ' Cast of the reply element to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' No-state async start.
        ''' </summary>
        Public Overloads Sub GetBuyAsync(ByVal Prt As String)
            Me.GetBuyAsync(Prt, Nothing)
        End Sub
        
        ''' <summary>
        ''' Forwards Prt and userState.
        ''' </summary>
        Public Overloads Sub GetBuyAsync(ByVal Prt As String, ByVal userState As Object)
            ' Lazy callback creation.
            If (Me.GetBuyOperationCompleted Is Nothing) Then
                Me.GetBuyOperationCompleted = AddressOf Me.OnGetBuyOperationCompleted
            End If
            ' Same single-element array as the blocking GetBuy.
            Me.InvokeAsync("GetBuy", New Object() {Prt}, Me.GetBuyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetBuyCompleted.
        ''' </summary>
        Private Sub OnGetBuyOperationCompleted(ByVal arg As Object)
            ' No handler, no event.
            If (Not (Me.GetBuyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the completion values into the typed arguments.
                RaiseEvent GetBuyCompleted(Me, New GetBuyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like GetBuy, but with an extra integer sent alongside the part string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetBuyNew", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBuyNew(ByVal Prt As String, ByVal Up As Integer) As System.Data.DataSet
            ' Up is written as an XML int. For example Prt "X1" with Up 3 sends a Prt element
            ' holding X1 followed by an Up element holding 3. Under Option Strict Off, a Double
            ' argument such as 2.5 is rounded with banker's rounding to 2 before it is sent.
            Dim results() As Object = Me.Invoke("GetBuyNew", New Object() {Prt, Up})
            ' Returns the DataSet from element 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetBuyNew with no user state.
        ''' </summary>
        Public Overloads Sub GetBuyNewAsync(ByVal Prt As String, ByVal Up As Integer)
            Me.GetBuyNewAsync(Prt, Up, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full async form, where Up goes through the same implicit conversion as in the
        ''' blocking call.
        ''' </summary>
        Public Overloads Sub GetBuyNewAsync(ByVal Prt As String, ByVal Up As Integer, ByVal userState As Object)
            ' Callback created on first use.
            If (Me.GetBuyNewOperationCompleted Is Nothing) Then
                Me.GetBuyNewOperationCompleted = AddressOf Me.OnGetBuyNewOperationCompleted
            End If
            ' Two-element array in the same order as the blocking call.
            Me.InvokeAsync("GetBuyNew", New Object() {Prt, Up}, Me.GetBuyNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of an async GetBuyNew call.
        ''' </summary>
        Private Sub OnGetBuyNewOperationCompleted(ByVal arg As Object)
            ' Returns early without subscribers.
            If (Not (Me.GetBuyNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps Results, Error, Cancelled and UserState.
                RaiseEvent GetBuyNewCompleted(Me, New GetBuyNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Lookup keyed by the single string Pn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetCref", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal Pn As String) As System.Data.DataSet
            ' One-element array holding Pn.
            Dim results() As Object = Me.Invoke("GetCref", New Object() {Pn})
            ' DataSet reply, or Nothing if none was sent.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Async start without state.
        ''' </summary>
        Public Overloads Sub GetCrefAsync(ByVal Pn As String)
            Me.GetCrefAsync(Pn, Nothing)
        End Sub
        
        ''' <summary>
        ''' Forwards Pn and userState.
        ''' </summary>
        Public Overloads Sub GetCrefAsync(ByVal Pn As String, ByVal userState As Object)
            ' One-time delegate creation.
            If (Me.GetCrefOperationCompleted Is Nothing) Then
                Me.GetCrefOperationCompleted = AddressOf Me.OnGetCrefOperationCompleted
            End If
            ' The background request reports through OnGetCrefOperationCompleted.
            Me.InvokeAsync("GetCref", New Object() {Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetCrefCompleted.
        ''' </summary>
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            ' Does nothing without handlers.
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data through.
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes credentials plus two further strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetCustDatQ", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustDatQ(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String) As System.Data.DataSet
            ' The order UserName, Password, MAMc, V must match the signature. Because all four are
            ' strings, a mistaken swap would still compile and would silently send the wrong
            ' values.
            Dim results() As Object = Me.Invoke("GetCustDatQ", New Object() {UserName, Password, MAMc, V})
            ' DataSet reply from element 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Async start with no user state.
        ''' </summary>
        Public Overloads Sub GetCustDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String)
            Me.GetCustDatQAsync(UserName, Password, MAMc, V, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same four strings plus userState.
        ''' </summary>
        Public Overloads Sub GetCustDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String, ByVal userState As Object)
            ' Lazy callback setup.
            If (Me.GetCustDatQOperationCompleted Is Nothing) Then
                Me.GetCustDatQOperationCompleted = AddressOf Me.OnGetCustDatQOperationCompleted
            End If
            ' Must keep the same four-element order as the blocking GetCustDatQ.
            Me.InvokeAsync("GetCustDatQ", New Object() {UserName, Password, MAMc, V}, Me.GetCustDatQOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of an async GetCustDatQ call.
        ''' </summary>
        Private Sub OnGetCustDatQOperationCompleted(ByVal arg As Object)
            ' Skipped without subscribers.
            If (Not (Me.GetCustDatQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the four completion fields.
                RaiseEvent GetCustDatQCompleted(Me, New GetCustDatQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A four-string query; CurYr is sent as text, not as a number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetData", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetData(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String) As System.Data.DataSet
            ' Modelx, PrdCodes, Ft and CurYr are sent in this order. GetDataSubGrp takes the same
            ' four names, so check which operation is meant before reusing an argument list.
            Dim results() As Object = Me.Invoke("GetData", New Object() {Modelx, PrdCodes, Ft, CurYr})
            ' DataSet reply.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' No-state async start.
        ''' </summary>
        Public Overloads Sub GetDataAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String)
            Me.GetDataAsync(Modelx, PrdCodes, Ft, CurYr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full async form of GetData.
        ''' </summary>
        Public Overloads Sub GetDataAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String, ByVal userState As Object)
            ' Callback created once.
            If (Me.GetDataOperationCompleted Is Nothing) Then
                Me.GetDataOperationCompleted = AddressOf Me.OnGetDataOperationCompleted
            End If
            ' Same four-element order as the blocking call.
            Me.InvokeAsync("GetData", New Object() {Modelx, PrdCodes, Ft, CurYr}, Me.GetDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetDataCompleted for a finished async call.
        ''' </summary>
        Private Sub OnGetDataOperationCompleted(ByVal arg As Object)
            ' Early exit without handlers.
            If (Not (Me.GetDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion values.
                RaiseEvent GetDataCompleted(Me, New GetDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' An eight-parameter query that mixes strings with one Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetDataNew", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataNew(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' EngS is the only numeric argument and is written as an XML double. StYr and EdYr
            ' stay strings, so no numeric range check between them happens here. Like every string
            ' parameter, SybemexCode is sent as given.
            Dim results() As Object = Me.Invoke("GetDataNew", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode})
            ' DataSet reply from element 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Eight-argument async start with no user state.
        ''' </summary>
        Public Overloads Sub GetDataNewAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String)
            Me.GetDataNewAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full async form, with the same eight values plus userState.
        ''' </summary>
        Public Overloads Sub GetDataNewAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            ' One-time callback creation.
            If (Me.GetDataNewOperationCompleted Is Nothing) Then
                Me.GetDataNewOperationCompleted = AddressOf Me.OnGetDataNewOperationCompleted
            End If
            ' The eight-element array has to stay in step with the blocking GetDataNew.
            Me.InvokeAsync("GetDataNew", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode}, Me.GetDataNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of an async GetDataNew call.
        ''' </summary>
        Private Sub OnGetDataNewOperationCompleted(ByVal arg As Object)
            ' Without handlers the result is discarded.
            If (Not (Me.GetDataNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data through unchanged.
                RaiseEvent GetDataNewCompleted(Me, New GetDataNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The same four parameters as GetData, but a different SOAPAction, so the service treats
        ''' it as a separate operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetDataSubGrp", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataSubGrp(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String) As System.Data.DataSet
            ' Sends Modelx, PrdCodes, Ft and CurYr in that order.
            Dim results() As Object = Me.Invoke("GetDataSubGrp", New Object() {Modelx, PrdCodes, Ft, CurYr})
            ' Returns the reply DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Async start with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetDataSubGrpAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String)
            Me.GetDataSubGrpAsync(Modelx, PrdCodes, Ft, CurYr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full async form of GetDataSubGrp.
        ''' </summary>
        Public Overloads Sub GetDataSubGrpAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String, ByVal userState As Object)
            ' The callback field is filled on the first async call and reused afterwards.
            If (Me.GetDataSubGrpOperationCompleted Is Nothing) Then
                Me.GetDataSubGrpOperationCompleted = AddressOf Me.OnGetDataSubGrpOperationCompleted
            End If
            ' Starts the request without blocking, and completion is routed to
            ' OnGetDataSubGrpOperationCompleted.
            Me.InvokeAsync("GetDataSubGrp", New Object() {Modelx, PrdCodes, Ft, CurYr}, Me.GetDataSubGrpOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
