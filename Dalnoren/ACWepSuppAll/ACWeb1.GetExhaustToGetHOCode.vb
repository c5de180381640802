' Calls the operations of a remote SOAP web service. The class builds on the framework's
' SoapHttpClientProtocol. Each operation is offered three ways. A blocking function passes its
' arguments to Invoke and casts the first result element to a DataSet or an XmlNode. Async
' overloads store a callback delegate in a per-operation field the first time they run and then
' start InvokeAsync. A private completion handler turns the framework's InvokeCompletedEventArgs
' into an operation-specific event-args object and raises the matching Completed event. The async
' path returns nothing directly, so callers must attach a handler to that event before starting a
' call, or the result is discarded.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Connects the base class's completion callback to the GetAllPGECPCompleted event. The
        ''' base class passes its InvokeCompletedEventArgs typed as Object, so the handler must cast
        ''' it before reading any fields.
        ''' </summary>
        Private Sub OnGetAllPGECPOperationCompleted(ByVal arg As Object)
            ' GetAllPGECPCompletedEvent is the hidden delegate field that Visual Basic creates
            ' behind the event. It is Nothing while no handler is attached, so a finished call
            ' with no listener is dropped without building any event arguments.
            If (Not (Me.GetAllPGECPCompletedEvent) Is Nothing) Then
                ' The cast throws InvalidCastException if anything other than
                ' InvokeCompletedEventArgs arrives. The base class supplies that type for every
                ' call started through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A handler
                ' therefore gets back the caller's own userState, and it has to check Error and
                ' Cancelled before it trusts the result.
                RaiseEvent GetAllPGECPCompleted(Me, New GetAllPGECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute sets the SOAPAction header and the namespace of the request and response
        ''' wrapper elements, and these must agree with the service description or the server will
        ''' not recognise the call. With Literal use and Wrapped style, the parameters are sent as
        ''' child elements of one element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetExhaust", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExhaust(ByVal Prt As String) As System.Data.DataSet
            ' Invoke looks up the proxy method by the name given here, so this string must stay
            ' equal to the function's own name. The argument array is matched to that method's
            ' parameters by position, which here means one element with Prt at index 0. The call
            ' blocks until the response arrives, and SOAP faults or transport failures surface as
            ' exceptions thrown from this line.
            Dim results() As Object = Me.Invoke("GetExhaust", New Object() {Prt})
            ' Element 0 of the returned array holds the operation's return value. CType gives
            ' Nothing when the response carried no value, and it throws InvalidCastException if
            ' the value was deserialised as some other type.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as userState leaves no per-call value, so completions of overlapping
        ''' GetExhaust calls cannot be told apart in the handler.
        ''' </summary>
        Public Overloads Sub GetExhaustAsync(ByVal Prt As String)
            Me.GetExhaustAsync(Prt, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once without a result. The outcome arrives only through the
        ''' GetExhaustCompleted event, and failures are reported in the event's Error rather than
        ''' thrown here.
        ''' </summary>
        Public Overloads Sub GetExhaustAsync(ByVal Prt As String, ByVal userState As Object)
            ' The delegate is created once per proxy instance, on first use, and every later call
            ' reuses it instead of allocating a new one.
            If (Me.GetExhaustOperationCompleted Is Nothing) Then
                Me.GetExhaustOperationCompleted = AddressOf Me.OnGetExhaustOperationCompleted
            End If
            ' InvokeAsync records the synchronization context that is current at this point, so in
            ' a UI application the completion handler runs on the thread that started the call.
            ' The same userState is the value CancelAsync accepts to cancel this particular call.
            Me.InvokeAsync("GetExhaust", New Object() {Prt}, Me.GetExhaustOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' A failed or cancelled GetExhaust call still reaches this handler. Its outcome travels
        ''' inside the event arguments instead of being thrown.
        ''' </summary>
        Private Sub OnGetExhaustOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetExhaustCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed to GetExhaustCompletedEventArgs, not only
                ' element 0.
                RaiseEvent GetExhaustCompleted(Me, New GetExhaustCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAllSupp takes no parameters, so its wrapper element in the request is sent empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllSupp", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllSupp() As System.Data.DataSet
            ' In Visual Basic, New Object(-1) {} declares an upper bound of -1, which gives -1 + 1
            ' = 0 elements. That matches an operation with no parameters.
            Dim results() As Object = Me.Invoke("GetAllSupp", New Object(-1) {})
            ' The reply is deserialised as a DataSet, with the schema and rows that the service
            ' sends.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload below with no caller state.
        ''' </summary>
        Public Overloads Sub GetAllSuppAsync()
            Me.GetAllSuppAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAllSuppAsync(ByVal userState As Object)
            If (Me.GetAllSuppOperationCompleted Is Nothing) Then
                Me.GetAllSuppOperationCompleted = AddressOf Me.OnGetAllSuppOperationCompleted
            End If
            ' The async path sends the same empty argument array as the blocking call, so both
            ' paths produce the same request.
            Me.InvokeAsync("GetAllSupp", New Object(-1) {}, Me.GetAllSuppOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllSuppOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllSuppCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when a handler is attached. The userState given to GetAllSuppAsync
                ' comes back unchanged in the event arguments.
                RaiseEvent GetAllSuppCompleted(Me, New GetAllSuppCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAllVehicles returns XmlNode rather than a typed object. The response content is
        ''' handed back as raw XML, and callers must navigate it themselves.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllVehicles", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehicles() As System.Xml.XmlNode
            ' Zero-element argument array, the same as for GetAllSupp.
            Dim results() As Object = Me.Invoke("GetAllVehicles", New Object(-1) {})
            ' If the response element is empty, CType yields Nothing, so callers should check for
            ' Nothing before reading child nodes.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetAllVehiclesAsync()
            Me.GetAllVehiclesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same caching and dispatch sequence as the other async overloads. The only
        ''' input is userState, because the operation has no parameters.
        ''' </summary>
        Public Overloads Sub GetAllVehiclesAsync(ByVal userState As Object)
            If (Me.GetAllVehiclesOperationCompleted Is Nothing) Then
                Me.GetAllVehiclesOperationCompleted = AddressOf Me.OnGetAllVehiclesOperationCompleted
            End If
            Me.InvokeAsync("GetAllVehicles", New Object(-1) {}, Me.GetAllVehiclesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllVehiclesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllVehiclesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetAllVehiclesCompletedEventArgs receives the raw Results array, in which
                ' element 0 is expected to be an XmlNode.
                RaiseEvent GetAllVehiclesCompleted(Me, New GetAllVehiclesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAllVehicles2 has the same shape as GetAllVehicles, with no parameters and an XmlNode
        ''' result. Only its SOAPAction and wrapper element name differ, and the server decides what
        ''' each one returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllVehicles2", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehicles2() As System.Xml.XmlNode
            ' The name string must be "GetAllVehicles2" exactly. Passing "GetAllVehicles" here
            ' would make Invoke use the other method's attribute and send the other operation.
            Dim results() As Object = Me.Invoke("GetAllVehicles2", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetAllVehicles2Async()
            Me.GetAllVehicles2Async(Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached delegate field, separate from GetAllVehicles, so completions of the
        ''' two operations raise different events.
        ''' </summary>
        Public Overloads Sub GetAllVehicles2Async(ByVal userState As Object)
            If (Me.GetAllVehicles2OperationCompleted Is Nothing) Then
                Me.GetAllVehicles2OperationCompleted = AddressOf Me.OnGetAllVehicles2OperationCompleted
            End If
            Me.InvokeAsync("GetAllVehicles2", New Object(-1) {}, Me.GetAllVehicles2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllVehicles2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllVehicles2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllVehicles2Completed(Me, New GetAllVehicles2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAllVehiclesNEW is a third parameterless operation that returns XmlNode. Its name
        ''' carries upper-case NEW, and that exact spelling appears in the SOAPAction and the
        ''' wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllVehiclesNEW", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllVehiclesNEW() As System.Xml.XmlNode
            ' The case of the string matters. It has to match the function name GetAllVehiclesNEW,
            ' because Invoke looks methods up by this name.
            Dim results() As Object = Me.Invoke("GetAllVehiclesNEW", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetAllVehiclesNEWAsync()
            Me.GetAllVehiclesNEWAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetAllVehiclesNEWAsync(ByVal userState As Object)
            If (Me.GetAllVehiclesNEWOperationCompleted Is Nothing) Then
                Me.GetAllVehiclesNEWOperationCompleted = AddressOf Me.OnGetAllVehiclesNEWOperationCompleted
            End If
            ' The empty argument array mirrors the blocking call.
            Me.InvokeAsync("GetAllVehiclesNEW", New Object(-1) {}, Me.GetAllVehiclesNEWOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllVehiclesNEWOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllVehiclesNEWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllVehiclesNEWCompleted(Me, New GetAllVehiclesNEWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAuditLog sends UserName and Password as ordinary string elements in the message body.
        ''' They are separate from any Credentials configured on the proxy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAuditLog", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAuditLog(ByVal UserName As String, ByVal Password As String) As System.Data.DataSet
            ' The order is UserName at index 0 and Password at index 1. Swapping them would still
            ' send a well-formed request, but with each value under the other element name.
            Dim results() As Object = Me.Invoke("GetAuditLog", New Object() {UserName, Password})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetAuditLogAsync(ByVal UserName As String, ByVal Password As String)
            Me.GetAuditLogAsync(UserName, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' The credentials are placed into the argument array here, just as in the blocking call.
        ''' </summary>
        Public Overloads Sub GetAuditLogAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetAuditLogOperationCompleted Is Nothing) Then
                Me.GetAuditLogOperationCompleted = AddressOf Me.OnGetAuditLogOperationCompleted
            End If
            Me.InvokeAsync("GetAuditLog", New Object() {UserName, Password}, Me.GetAuditLogOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAuditLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAuditLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when GetAuditLogAsync started, carrying that
                ' call's userState.
                RaiseEvent GetAuditLogCompleted(Me, New GetAuditLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetBuy takes a single string, Prt, and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetBuy", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBuy(ByVal Prt As String) As System.Data.DataSet
            ' One-element array holding Prt. If Prt is Nothing, it is still placed in the array,
            ' and the serializer decides how to write it.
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
            Me.InvokeAsync("GetBuy", New Object() {Prt}, Me.GetBuyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetBuyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetBuyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBuyCompleted(Me, New GetBuyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetBuyNew adds an Integer parameter, Up, to the Prt string used by GetBuy, so the
        ''' request carries two child elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetBuyNew", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBuyNew(ByVal Prt As String, ByVal Up As Integer) As System.Data.DataSet
            ' Up is boxed into the Object array. For example, Prt "A" with Up 3 becomes {"A", 3},
            ' and the 3 is written as an XML integer element.
            Dim results() As Object = Me.Invoke("GetBuyNew", New Object() {Prt, Up})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetBuyNewAsync(ByVal Prt As String, ByVal Up As Integer)
            Me.GetBuyNewAsync(Prt, Up, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Integer is boxed in the same way on the async path, so both paths send the same
        ''' request.
        ''' </summary>
        Public Overloads Sub GetBuyNewAsync(ByVal Prt As String, ByVal Up As Integer, ByVal userState As Object)
            If (Me.GetBuyNewOperationCompleted Is Nothing) Then
                Me.GetBuyNewOperationCompleted = AddressOf Me.OnGetBuyNewOperationCompleted
            End If
            Me.InvokeAsync("GetBuyNew", New Object() {Prt, Up}, Me.GetBuyNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetBuyNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetBuyNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBuyNewCompleted(Me, New GetBuyNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetCref takes one string parameter, named Pn, and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetCref", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal Pn As String) As System.Data.DataSet
            ' Pn sits at index 0. The element name on the wire comes from the parameter name Pn,
            ' so renaming the parameter changes the request.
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
            ' Dispatches through GetCrefOperationCompleted, which is created on the first async
            ' call, as in the other operations.
            Me.InvokeAsync("GetCref", New Object() {Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetCustDatQ takes four strings, in the order UserName, Password, MAMc, V, and returns a
        ''' DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetCustDatQ", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustDatQ(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String) As System.Data.DataSet
            ' The array indices follow that order: UserName 0, Password 1, MAMc 2, V 3. Adding a
            ' parameter means editing the signature, this array and both async overloads together.
            Dim results() As Object = Me.Invoke("GetCustDatQ", New Object() {UserName, Password, MAMc, V})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetCustDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String)
            Me.GetCustDatQAsync(UserName, Password, MAMc, V, Nothing)
        End Sub
        
        Public Overloads Sub GetCustDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal V As String, ByVal userState As Object)
            If (Me.GetCustDatQOperationCompleted Is Nothing) Then
                Me.GetCustDatQOperationCompleted = AddressOf Me.OnGetCustDatQOperationCompleted
            End If
            ' The async overload builds the four-element array in the same order.
            Me.InvokeAsync("GetCustDatQ", New Object() {UserName, Password, MAMc, V}, Me.GetCustDatQOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustDatQOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustDatQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustDatQCompleted(Me, New GetCustDatQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetData and GetDataSubGrp take the same four strings, Modelx, PrdCodes, Ft and CurYr.
        ''' The only thing that sends a call to one or the other is the name in the attribute and in
        ''' Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetData", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetData(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String) As System.Data.DataSet
            ' When code is copied between GetData and GetDataSubGrp, both the SOAPAction and this
            ' name string must be changed. Otherwise the request still reaches the server, but as
            ' the other operation.
            Dim results() As Object = Me.Invoke("GetData", New Object() {Modelx, PrdCodes, Ft, CurYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetDataAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String)
            Me.GetDataAsync(Modelx, PrdCodes, Ft, CurYr, Nothing)
        End Sub
        
        Public Overloads Sub GetDataAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String, ByVal userState As Object)
            If (Me.GetDataOperationCompleted Is Nothing) Then
                Me.GetDataOperationCompleted = AddressOf Me.OnGetDataOperationCompleted
            End If
            ' Same four-element order as the blocking call.
            Me.InvokeAsync("GetData", New Object() {Modelx, PrdCodes, Ft, CurYr}, Me.GetDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDataCompleted(Me, New GetDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetDataNew takes eight parameters. Seven are strings, and EngS is a Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetDataNew", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataNew(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' Indices run from SubPg at 0 to SybemexCode at 7, with EngS at 4. An EngS of 1.6 is
            ' stored as a boxed Double and written as the XML number 1.6, whatever culture the
            ' client runs under, because the XML serializer formats numbers culture-invariantly.
            Dim results() As Object = Me.Invoke("GetDataNew", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetDataNewAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String)
            Me.GetDataNewAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The nine-argument overload adds userState after the eight operation parameters. That
        ''' value is not sent to the server.
        ''' </summary>
        Public Overloads Sub GetDataNewAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetDataNewOperationCompleted Is Nothing) Then
                Me.GetDataNewOperationCompleted = AddressOf Me.OnGetDataNewOperationCompleted
            End If
            ' The array must list all eight values in the signature's order, or the values land
            ' under the wrong element names.
            Me.InvokeAsync("GetDataNew", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode}, Me.GetDataNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDataNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDataNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDataNewCompleted(Me, New GetDataNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetDataSubGrp has the same signature as GetData but is a distinct server operation with
        ''' its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetDataSubGrp", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDataSubGrp(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String) As System.Data.DataSet
            ' The name string is GetDataSubGrp, so Invoke uses this method's attribute and not the
            ' one on GetData.
            Dim results() As Object = Me.Invoke("GetDataSubGrp", New Object() {Modelx, PrdCodes, Ft, CurYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetDataSubGrpAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String)
            Me.GetDataSubGrpAsync(Modelx, PrdCodes, Ft, CurYr, Nothing)
        End Sub
        
        Public Overloads Sub GetDataSubGrpAsync(ByVal Modelx As String, ByVal PrdCodes As String, ByVal Ft As String, ByVal CurYr As String, ByVal userState As Object)
            If (Me.GetDataSubGrpOperationCompleted Is Nothing) Then
                Me.GetDataSubGrpOperationCompleted = AddressOf Me.OnGetDataSubGrpOperationCompleted
            End If
            ' Dispatches through GetDataSubGrpOperationCompleted, which is separate from GetData's
            ' field.
            Me.InvokeAsync("GetDataSubGrp", New Object() {Modelx, PrdCodes, Ft, CurYr}, Me.GetDataSubGrpOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDataSubGrpOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDataSubGrpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDataSubGrpCompleted(Me, New GetDataSubGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetDatQ takes UserName, Password and V, the same as GetCustDatQ without MAMc.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetDatQ", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatQ(ByVal UserName As String, ByVal Password As String, ByVal V As String) As System.Data.DataSet
            ' V is at index 2 here but at index 3 in GetCustDatQ. The two arrays cannot be swapped
            ' for each other.
            Dim results() As Object = Me.Invoke("GetDatQ", New Object() {UserName, Password, V})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal V As String)
            Me.GetDatQAsync(UserName, Password, V, Nothing)
        End Sub
        
        Public Overloads Sub GetDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal V As String, ByVal userState As Object)
            If (Me.GetDatQOperationCompleted Is Nothing) Then
                Me.GetDatQOperationCompleted = AddressOf Me.OnGetDatQOperationCompleted
            End If
            ' The async path uses the same three-element order.
            Me.InvokeAsync("GetDatQ", New Object() {UserName, Password, V}, Me.GetDatQOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDatQOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDatQCompleted(Me, New GetDatQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetExDets takes two strings, SysNo and Sec, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetExDets", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExDets(ByVal SysNo As String, ByVal Sec As String) As System.Data.DataSet
            ' SysNo is at index 0 and Sec at index 1.
            Dim results() As Object = Me.Invoke("GetExDets", New Object() {SysNo, Sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetExDetsAsync(ByVal SysNo As String, ByVal Sec As String)
            Me.GetExDetsAsync(SysNo, Sec, Nothing)
        End Sub
        
        Public Overloads Sub GetExDetsAsync(ByVal SysNo As String, ByVal Sec As String, ByVal userState As Object)
            If (Me.GetExDetsOperationCompleted Is Nothing) Then
                Me.GetExDetsOperationCompleted = AddressOf Me.OnGetExDetsOperationCompleted
            End If
            ' Passes the same pair, followed by the caller's userState.
            Me.InvokeAsync("GetExDets", New Object() {SysNo, Sec}, Me.GetExDetsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetExDetsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetExDetsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetExDetsCompleted(Me, New GetExDetsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetGroups has nine parameters and returns XmlNode. Its second parameter is spelled
        ''' PassWord, with a capital W. Because wrapped literal elements take their names from the
        ''' parameters, that spelling appears in the request and differs from the Password used by
        ''' the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetGroups", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroups(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String) As System.Xml.XmlNode
            ' Index order runs from UserName 0 to fuel 8, with engs, a Double, at 6. For example,
            ' engs 2.0 is boxed at index 6 and sent as an XML double.
            Dim results() As Object = Me.Invoke("GetGroups", New Object() {UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetGroupsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String)
            Me.GetGroupsAsync(UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel, Nothing)
        End Sub
        
        ''' <summary>
        ''' The ten-argument overload places userState after fuel. Only the first nine values go
        ''' into the request array.
        ''' </summary>
        Public Overloads Sub GetGroupsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String, ByVal userState As Object)
            If (Me.GetGroupsOperationCompleted Is Nothing) Then
                Me.GetGroupsOperationCompleted = AddressOf Me.OnGetGroupsOperationCompleted
            End If
            ' The nine values are placed in the same order as in the blocking call.
            Me.InvokeAsync("GetGroups", New Object() {UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel}, Me.GetGroupsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetGroupsCompletedEventArgs receives the raw Results, in which element 0 is
                ' expected to be an XmlNode.
                RaiseEvent GetGroupsCompleted(Me, New GetGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetHOCode takes only SYBEMEXCode, the same kind of value that GetDataNew and GetGroups
        ''' receive among their other parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetHOCode", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHOCode(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' One-element array with SYBEMEXCode at index 0. Because Invoke matches by name, the
            ' string "GetHOCode" must stay equal to this function's name.
            Dim results() As Object = Me.Invoke("GetHOCode", New Object() {SYBEMEXCode})
            ' The reply is cast to a DataSet. It is Nothing if the response carried no value, and
            ' an InvalidCastException is thrown if it carried another type.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetHOCode without caller state by forwarding Nothing as userState to the
        ''' two-argument overload.
        ''' </summary>
        Public Overloads Sub GetHOCodeAsync(ByVal SYBEMEXCode As String)
            ' With userState Nothing, a handler cannot tell overlapping GetHOCode completions
            ' apart by UserState.
            Me.GetHOCodeAsync(SYBEMEXCode, Nothing)
        End Sub
        
    End Class
    
End Namespace
