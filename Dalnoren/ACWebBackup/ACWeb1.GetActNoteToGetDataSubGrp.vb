' Exposes the operations of a remote SOAP web service as methods on a client proxy derived from
' SoapHttpClientProtocol. Each blocking method boxes its arguments into an object array in the
' order the service declares them. It calls Invoke with the operation name and casts element 0 of
' the returned array to the declared result type. Each pair of Async overloads funnels into the
' overload that takes userState; that overload creates a per-operation completion callback on
' first use, hands the arguments to InvokeAsync and returns at once. When the call ends, the
' matching On...OperationCompleted handler wraps the InvokeCompletedEventArgs in an
' operation-specific event args object and raises the matching Completed event, but only if
' someone has subscribed, so async callers must attach a handler before the reply comes back.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACWebBackup
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Passes Nothing as userState, so every call started through this overload carries the
        ''' same state and the Completed handler cannot tell such calls apart by UserState alone.
        ''' </summary>
        Public Overloads Sub ECPFileHandlingAsync(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String)
            Me.ECPFileHandlingAsync(UserName, Password, fName, ecpsec, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shared core of the ECPFileHandling async path; both overloads end here, so any change to
        ''' how the request is started belongs in this method only.
        ''' </summary>
        Public Overloads Sub ECPFileHandlingAsync(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String, ByVal userState As Object)
            ' The callback delegate field is filled only on the first async call and reused
            ' afterwards, so later calls skip the AddressOf allocation.
            If (Me.ECPFileHandlingOperationCompleted Is Nothing) Then
                Me.ECPFileHandlingOperationCompleted = AddressOf Me.OnECPFileHandlingOperationCompleted
            End If
            ' The object array is positional: UserName, Password, fName and ecpsec must stay in
            ' this order, because Invoke maps element 0 to the first parameter, element 1 to the
            ' second, and so on. userState comes back unchanged in the event args and is also the
            ' key that CancelAsync uses to find this pending call.
            Me.InvokeAsync("ECPFileHandling", New Object() {UserName, Password, fName, ecpsec}, Me.ECPFileHandlingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync calls this when the request finishes, succeeds, fails or is cancelled; the
        ''' event-based pattern runs it on the synchronization context captured when the call
        ''' started, such as the UI thread of a forms app.
        ''' </summary>
        Private Sub OnECPFileHandlingOperationCompleted(ByVal arg As Object)
            ' ECPFileHandlingCompletedEvent is the backing delegate VB creates for the
            ' ECPFileHandlingCompleted event; it is Nothing while no handler is attached, and in
            ' that case the result or error is dropped without notice.
            If (Not (Me.ECPFileHandlingCompletedEvent) Is Nothing) Then
                ' The framework hands the completion data over as Object, so it is cast back to
                ' InvokeCompletedEventArgs to reach Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The proxy itself is passed as sender, so one handler attached to several proxy
                ' instances can tell which one finished.
                RaiseEvent ECPFileHandlingCompleted(Me, New ECPFileHandlingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for the GetActNote operation. The attribute sets the SOAPAction header and
        ''' the XML namespace of request and response; Wrapped with Literal means the parameters are
        ''' written as child elements of one element named after the operation, named after the
        ''' parameters Mc, Sc and so on, so renaming a parameter changes what goes over the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetActNote", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActNote(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer) As System.Data.DataSet
            ' Invoke blocks the calling thread until the reply arrives and throws if the service
            ' returns a SOAP fault or the transport fails. Es and Yr are boxed as Double and
            ' Integer and written as XML numbers, so Es = 1.6 and Yr = 2004 go out as the text 1.6
            ' and 2004.
            Dim results() As Object = Me.Invoke("GetActNote", New Object() {Mc, Sc, Pr, Man, Model, Smod, Es, Yr})
            ' Element 0 of the response array holds the return value; it is deserialized into a
            ' DataSet whose tables and rows come from the server's reply.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetActNote without blocking and with no userState; the DataSet is delivered later
        ''' through GetActNoteCompleted.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer)
            Me.GetActNoteAsync(Mc, Sc, Pr, Man, Model, Smod, Es, Yr, Nothing)
        End Sub
        
        ''' <summary>
        ''' All eight query values are copied into the argument array here, so changing a variable
        ''' after this call returns does not alter the request already started.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer, ByVal userState As Object)
            ' Lazy setup of the shared completion callback, the same pattern every operation in
            ' this class follows.
            If (Me.GetActNoteOperationCompleted Is Nothing) Then
                Me.GetActNoteOperationCompleted = AddressOf Me.OnGetActNoteOperationCompleted
            End If
            ' The operation name string must match this proxy's method name exactly, since
            ' InvokeAsync uses it to find the SOAP metadata taken from the GetActNote attribute.
            Me.InvokeAsync("GetActNote", New Object() {Mc, Sc, Pr, Man, Model, Smod, Es, Yr}, Me.GetActNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActNoteOperationCompleted(ByVal arg As Object)
            ' Skips raising when nothing is subscribed to GetActNoteCompleted, so the DataSet from
            ' such a call is thrown away.
            If (Not (Me.GetActNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed args from the raw completion data so that a handler receives
                ' the GetActNote result as its own event args type.
                RaiseEvent GetActNoteCompleted(Me, New GetActNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for the GetAllPG operation, which takes no arguments and returns an array
        ''' of PGType deserialized from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetAllPG", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllPG() As PGType()
            ' New Object(-1) {} declares an upper bound of -1, giving an array of length 0, so the
            ' request body holds only the empty operation element.
            Dim results() As Object = Me.Invoke("GetAllPG", New Object(-1) {})
            ' CType needs the deserialized element 0 to be a PGType array; any other type raises
            ' InvalidCastException here, not inside Invoke.
            Return CType(results(0),PGType())
        End Function
        
        Public Overloads Sub GetAllPGAsync()
            ' Passes Nothing as the state object, so the GetAllPGCompleted event carries no caller
            ' data for this call.
            Me.GetAllPGAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAllPGAsync(ByVal userState As Object)
            ' Same lazy creation of the completion delegate; it is kept for the lifetime of this
            ' proxy instance.
            If (Me.GetAllPGOperationCompleted Is Nothing) Then
                Me.GetAllPGOperationCompleted = AddressOf Me.OnGetAllPGOperationCompleted
            End If
            ' No parameters are sent, so only the state object tells separate GetAllPG requests
            ' apart in the Completed handler.
            Me.InvokeAsync("GetAllPG", New Object(-1) {}, Me.GetAllPGOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllPGOperationCompleted(ByVal arg As Object)
            ' No GetAllPGCompleted subscriber means the PGType array is discarded when the call
            ' ends.
            If (Not (Me.GetAllPGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllPGCompleted(Me, New GetAllPGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for the GetAllPGECP operation; its shape matches GetAllPG (no arguments,
        ''' PGType array back), and the distinct operation name and SOAPAction are what make the
        ''' server treat it as a separate operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetAllPGECP", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllPGECP() As PGType()
            ' Empty argument array, as for GetAllPG; Invoke still posts a full SOAP envelope and
            ' waits for the reply.
            Dim results() As Object = Me.Invoke("GetAllPGECP", New Object(-1) {})
            Return CType(results(0),PGType())
        End Function
        
        Public Overloads Sub GetAllPGECPAsync()
            ' Forwards with Nothing as userState; result handling lives entirely in the
            ' GetAllPGECPCompleted subscribers.
            Me.GetAllPGECPAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAllPGECPAsync(ByVal userState As Object)
            If (Me.GetAllPGECPOperationCompleted Is Nothing) Then
                Me.GetAllPGECPOperationCompleted = AddressOf Me.OnGetAllPGECPOperationCompleted
            End If
            ' The GetAllPGECP name string selects the metadata from the attribute above; passing
            ' the GetAllPG name by mistake would call the other operation with no error.
            Me.InvokeAsync("GetAllPGECP", New Object(-1) {}, Me.GetAllPGECPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllPGECPOperationCompleted(ByVal arg As Object)
            ' Raises nothing unless a GetAllPGECPCompleted handler is attached at the moment the
            ' reply is processed.
            If (Not (Me.GetAllPGECPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllPGECPCompleted(Me, New GetAllPGECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetExhaust, which sends one string, Prt, and gets back a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetExhaust", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExhaust(ByVal Prt As String) As System.Data.DataSet
            ' A Nothing Prt is boxed as Nothing in the argument array, and the serializer leaves
            ' that element out or marks it nil instead of sending an empty string.
            Dim results() As Object = Me.Invoke("GetExhaust", New Object() {Prt})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetExhaustAsync(ByVal Prt As String)
            ' No state object is attached, so concurrent GetExhaust calls started this way look
            ' alike in the Completed handler.
            Me.GetExhaustAsync(Prt, Nothing)
        End Sub
        
        Public Overloads Sub GetExhaustAsync(ByVal Prt As String, ByVal userState As Object)
            If (Me.GetExhaustOperationCompleted Is Nothing) Then
                Me.GetExhaustOperationCompleted = AddressOf Me.OnGetExhaustOperationCompleted
            End If
            ' The single-element array carries Prt as the only argument; the reply comes back
            ' through OnGetExhaustOperationCompleted.
            Me.InvokeAsync("GetExhaust", New Object() {Prt}, Me.GetExhaustOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetExhaustOperationCompleted(ByVal arg As Object)
            ' Only a subscribed GetExhaustCompleted handler ever sees the DataSet or the error
            ' from an async GetExhaust call.
            If (Not (Me.GetExhaustCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetExhaustCompleted(Me, New GetExhaustCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetAllSupp, which takes no arguments and returns the whole reply as a
        ''' DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetAllSupp", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllSupp() As System.Data.DataSet
            ' Zero-length argument array, built the same way as for GetAllPG.
            Dim results() As Object = Me.Invoke("GetAllSupp", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetAllSuppAsync()
            Me.GetAllSuppAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAllSuppAsync(ByVal userState As Object)
            ' The completion delegate is created once and stored, so later GetAllSupp async calls
            ' reuse it.
            If (Me.GetAllSuppOperationCompleted Is Nothing) Then
                Me.GetAllSuppOperationCompleted = AddressOf Me.OnGetAllSuppOperationCompleted
            End If
            ' Returns as soon as the request has been started; the DataSet arrives through
            ' GetAllSuppCompleted.
            Me.InvokeAsync("GetAllSupp", New Object(-1) {}, Me.GetAllSuppOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllSuppOperationCompleted(ByVal arg As Object)
            ' Without a GetAllSuppCompleted subscriber the fetched DataSet is dropped.
            If (Not (Me.GetAllSuppCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllSuppCompleted(Me, New GetAllSuppCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetAllVehicles; the return type is XmlNode, so the reply is not mapped
        ''' to typed objects and callers walk the raw XML themselves.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetAllVehicles", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehicles() As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("GetAllVehicles", New Object(-1) {})
            ' Element 0 is cast to XmlNode; its child nodes are the XML content the server placed
            ' inside the result element.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetAllVehiclesAsync()
            ' Forwards to the state-taking overload with Nothing for userState.
            Me.GetAllVehiclesAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAllVehiclesAsync(ByVal userState As Object)
            If (Me.GetAllVehiclesOperationCompleted Is Nothing) Then
                Me.GetAllVehiclesOperationCompleted = AddressOf Me.OnGetAllVehiclesOperationCompleted
            End If
            ' Sends no parameters; the XmlNode result is delivered later through
            ' GetAllVehiclesCompleted.
            Me.InvokeAsync("GetAllVehicles", New Object(-1) {}, Me.GetAllVehiclesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllVehiclesOperationCompleted(ByVal arg As Object)
            ' Discards the XmlNode when no GetAllVehiclesCompleted handler is attached.
            If (Not (Me.GetAllVehiclesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllVehiclesCompleted(Me, New GetAllVehiclesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetAllVehicles2; same shape as GetAllVehicles (no arguments, raw
        ''' XmlNode back) but routed to a separate operation by its own name and SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetAllVehicles2", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehicles2() As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("GetAllVehicles2", New Object(-1) {})
            ' Returns the reply as an untyped XmlNode, exactly like GetAllVehicles.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetAllVehicles2Async()
            Me.GetAllVehicles2Async(Nothing)
        End Sub
        
        Public Overloads Sub GetAllVehicles2Async(ByVal userState As Object)
            If (Me.GetAllVehicles2OperationCompleted Is Nothing) Then
                Me.GetAllVehicles2OperationCompleted = AddressOf Me.OnGetAllVehicles2OperationCompleted
            End If
            ' Uses the GetAllVehicles2 name, so the request picks up this method's attribute
            ' rather than that of GetAllVehicles.
            Me.InvokeAsync("GetAllVehicles2", New Object(-1) {}, Me.GetAllVehicles2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllVehicles2OperationCompleted(ByVal arg As Object)
            ' No GetAllVehicles2Completed subscriber means the result is never seen.
            If (Not (Me.GetAllVehicles2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllVehicles2Completed(Me, New GetAllVehicles2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetAllVehiclesNEW, a third no-argument operation that returns an
        ''' XmlNode; which of the three is called is decided only by the operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetAllVehiclesNEW", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehiclesNEW() As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("GetAllVehiclesNEW", New Object(-1) {})
            ' The cast yields the raw XML node; no schema check happens on the client side.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetAllVehiclesNEWAsync()
            Me.GetAllVehiclesNEWAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAllVehiclesNEWAsync(ByVal userState As Object)
            ' Lazy creation of the GetAllVehiclesNEW completion delegate, kept in its own field so
            ' it never mixes with the other vehicle operations.
            If (Me.GetAllVehiclesNEWOperationCompleted Is Nothing) Then
                Me.GetAllVehiclesNEWOperationCompleted = AddressOf Me.OnGetAllVehiclesNEWOperationCompleted
            End If
            Me.InvokeAsync("GetAllVehiclesNEW", New Object(-1) {}, Me.GetAllVehiclesNEWOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllVehiclesNEWOperationCompleted(ByVal arg As Object)
            ' Result is dropped unless a GetAllVehiclesNEWCompleted handler is attached.
            If (Not (Me.GetAllVehiclesNEWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllVehiclesNEWCompleted(Me, New GetAllVehiclesNEWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetAuditLog; the credentials travel as the first two SOAP parameters,
        ''' UserName then Password, and the log comes back as a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetAuditLog", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAuditLog(ByVal UserName As String, ByVal Password As String) As System.Data.DataSet
            ' Both strings are placed in the argument array in the declared order; swapping them
            ' would send the password in the UserName element.
            Dim results() As Object = Me.Invoke("GetAuditLog", New Object() {UserName, Password})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetAuditLogAsync(ByVal UserName As String, ByVal Password As String)
            ' Forwards the credentials with Nothing as the state object.
            Me.GetAuditLogAsync(UserName, Password, Nothing)
        End Sub
        
        Public Overloads Sub GetAuditLogAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetAuditLogOperationCompleted Is Nothing) Then
                Me.GetAuditLogOperationCompleted = AddressOf Me.OnGetAuditLogOperationCompleted
            End If
            ' The credentials are copied into the argument array when the request is started;
            ' later changes to the caller's variables have no effect on it.
            Me.InvokeAsync("GetAuditLog", New Object() {UserName, Password}, Me.GetAuditLogOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAuditLogOperationCompleted(ByVal arg As Object)
            ' A GetAuditLog reply, or a fault such as rejected credentials, reaches the caller
            ' only through a subscribed GetAuditLogCompleted handler.
            If (Not (Me.GetAuditLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAuditLogCompleted(Me, New GetAuditLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetBuy, sending one string, Prt, and returning a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetBuy", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBuy(ByVal Prt As String) As System.Data.DataSet
            ' Single positional argument, the same request shape as GetExhaust but sent to the
            ' GetBuy operation.
            Dim results() As Object = Me.Invoke("GetBuy", New Object() {Prt})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetBuyAsync(ByVal Prt As String)
            Me.GetBuyAsync(Prt, Nothing)
        End Sub
        
        Public Overloads Sub GetBuyAsync(ByVal Prt As String, ByVal userState As Object)
            If (Me.GetBuyOperationCompleted Is Nothing) Then
                Me.GetBuyOperationCompleted = AddressOf Me.OnGetBuyOperationCompleted
            End If
            ' Starts GetBuy; the reply is routed through OnGetBuyOperationCompleted to
            ' GetBuyCompleted.
            Me.InvokeAsync("GetBuy", New Object() {Prt}, Me.GetBuyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetBuyOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when GetBuyCompleted has no handler.
            If (Not (Me.GetBuyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBuyCompleted(Me, New GetBuyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetBuyNew, which sends Prt plus an Integer Up and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetBuyNew", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBuyNew(ByVal Prt As String, ByVal Up As Integer) As System.Data.DataSet
            ' Up is boxed as Integer and written as an XML integer, so Up = 3 goes out as the text
            ' 3 after the Prt element.
            Dim results() As Object = Me.Invoke("GetBuyNew", New Object() {Prt, Up})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetBuyNewAsync(ByVal Prt As String, ByVal Up As Integer)
            ' Forwards Prt and Up with Nothing for userState.
            Me.GetBuyNewAsync(Prt, Up, Nothing)
        End Sub
        
        Public Overloads Sub GetBuyNewAsync(ByVal Prt As String, ByVal Up As Integer, ByVal userState As Object)
            If (Me.GetBuyNewOperationCompleted Is Nothing) Then
                Me.GetBuyNewOperationCompleted = AddressOf Me.OnGetBuyNewOperationCompleted
            End If
            ' The two-element array keeps the order Prt then Up, matching the parameter order in
            ' the GetBuyNew signature.
            Me.InvokeAsync("GetBuyNew", New Object() {Prt, Up}, Me.GetBuyNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetBuyNewOperationCompleted(ByVal arg As Object)
            ' The result is kept only if a GetBuyNewCompleted handler exists when the call ends.
            If (Not (Me.GetBuyNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBuyNewCompleted(Me, New GetBuyNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetCref, which sends one string, Pn, and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetCref", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal Pn As String) As System.Data.DataSet
            ' Pn is the sole element of the argument array and is written as the single child of
            ' the request element.
            Dim results() As Object = Me.Invoke("GetCref", New Object() {Pn})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetCrefAsync(ByVal Pn As String)
            Me.GetCrefAsync(Pn, Nothing)
        End Sub
        
        Public Overloads Sub GetCrefAsync(ByVal Pn As String, ByVal userState As Object)
            If (Me.GetCrefOperationCompleted Is Nothing) Then
                Me.GetCrefOperationCompleted = AddressOf Me.OnGetCrefOperationCompleted
            End If
            ' Starts GetCref without blocking; completion goes through
            ' OnGetCrefOperationCompleted.
            Me.InvokeAsync("GetCref", New Object() {Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            ' Skips the event when no GetCrefCompleted subscriber is attached.
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetCustDatQ; sends UserName, Password, MAMc and V, in that order, and
        ''' returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetCustDatQ", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustDatQ(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String) As System.Data.DataSet
            ' Four positional string arguments; their order in this array must match the order of
            ' the method's parameters.
            Dim results() As Object = Me.Invoke("GetCustDatQ", New Object() {UserName, Password, MAMc, V})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetCustDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String)
            ' Forwards all four strings with Nothing as userState.
            Me.GetCustDatQAsync(UserName, Password, MAMc, V, Nothing)
        End Sub
        
        Public Overloads Sub GetCustDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String, ByVal userState As Object)
            If (Me.GetCustDatQOperationCompleted Is Nothing) Then
                Me.GetCustDatQOperationCompleted = AddressOf Me.OnGetCustDatQOperationCompleted
            End If
            ' The argument array is built anew for each call, so several GetCustDatQ requests can
            ' be pending at once with different values.
            Me.InvokeAsync("GetCustDatQ", New Object() {UserName, Password, MAMc, V}, Me.GetCustDatQOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustDatQOperationCompleted(ByVal arg As Object)
            ' The DataSet reaches callers only through a subscribed GetCustDatQCompleted handler.
            If (Not (Me.GetCustDatQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustDatQCompleted(Me, New GetCustDatQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetData, which sends Modelx, PrdCodes, Ft and CurYr as strings and
        ''' returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetData", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetData(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String) As System.Data.DataSet
            ' CurYr is a String here, so a year is sent as text exactly as given, for example
            ' "2004", with no numeric check on the client.
            Dim results() As Object = Me.Invoke("GetData", New Object() {Modelx, PrdCodes, Ft, CurYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetDataAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String)
            ' Forwards the four query strings with Nothing for userState.
            Me.GetDataAsync(Modelx, PrdCodes, Ft, CurYr, Nothing)
        End Sub
        
        Public Overloads Sub GetDataAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String, ByVal userState As Object)
            If (Me.GetDataOperationCompleted Is Nothing) Then
                Me.GetDataOperationCompleted = AddressOf Me.OnGetDataOperationCompleted
            End If
            ' Starts GetData; the reply comes back through GetDataCompleted.
            Me.InvokeAsync("GetData", New Object() {Modelx, PrdCodes, Ft, CurYr}, Me.GetDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDataOperationCompleted(ByVal arg As Object)
            ' Without a GetDataCompleted subscriber the result is discarded.
            If (Not (Me.GetDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDataCompleted(Me, New GetDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetDataNew, which sends eight values and returns a DataSet; unlike
        ''' GetData, it takes the start and end years as separate strings and an engine value as
        ''' Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetDataNew", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataNew(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' EngS is boxed as Double and the rest as strings, all in the declared order; EngS =
            ' 1.8 is written as the text 1.8 between the SModel and StYr elements.
            Dim results() As Object = Me.Invoke("GetDataNew", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetDataNewAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String)
            ' Forwards all eight values with Nothing as the state object.
            Me.GetDataNewAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Nothing)
        End Sub
        
        Public Overloads Sub GetDataNewAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetDataNewOperationCompleted Is Nothing) Then
                Me.GetDataNewOperationCompleted = AddressOf Me.OnGetDataNewOperationCompleted
            End If
            ' Argument order here must stay in step with the signature; StYr and EdYr are both
            ' strings, so swapping them would not be caught at compile time.
            Me.InvokeAsync("GetDataNew", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode}, Me.GetDataNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDataNewOperationCompleted(ByVal arg As Object)
            ' The result is raised only when GetDataNewCompleted has a handler.
            If (Not (Me.GetDataNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDataNewCompleted(Me, New GetDataNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call for GetDataSubGrp; it takes the same four strings as GetData, so only the
        ''' operation name and SOAPAction decide which server operation answers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWeb/GetDataSubGrp", RequestNamespace:="https://www.vehicleparts.example/services/ACWeb/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataSubGrp(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String) As System.Data.DataSet
            ' Sends Modelx, PrdCodes, Ft and CurYr in the same order as GetData, but under the
            ' GetDataSubGrp operation name.
            Dim results() As Object = Me.Invoke("GetDataSubGrp", New Object() {Modelx, PrdCodes, Ft, CurYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetDataSubGrpAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String)
            ' Forwards the four strings with Nothing as userState.
            Me.GetDataSubGrpAsync(Modelx, PrdCodes, Ft, CurYr, Nothing)
        End Sub
        
        Public Overloads Sub GetDataSubGrpAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String, ByVal userState As Object)
            If (Me.GetDataSubGrpOperationCompleted Is Nothing) Then
                Me.GetDataSubGrpOperationCompleted = AddressOf Me.OnGetDataSubGrpOperationCompleted
            End If
            ' The GetDataSubGrp name string selects this method's attribute; using the GetData
            ' name here would silently call the other operation with the same arguments.
            Me.InvokeAsync("GetDataSubGrp", New Object() {Modelx, PrdCodes, Ft, CurYr}, Me.GetDataSubGrpOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDataSubGrpOperationCompleted(ByVal arg As Object)
            ' A GetDataSubGrp result or error is seen only if a GetDataSubGrpCompleted handler is
            ' attached.
            If (Not (Me.GetDataSubGrpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDataSubGrpCompleted(Me, New GetDataSubGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
