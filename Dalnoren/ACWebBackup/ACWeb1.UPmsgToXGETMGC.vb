' Calls remote SOAP operations as methods of a web service client, each sending its arguments
' packed into an object array and returning the first reply element cast to a DataSet, a
' DalnoRenResponse or a jagged string array. The blocking methods call Invoke and wait for the
' reply. The ...Async overloads call InvokeAsync and return at once; the shorter overload only
' forwards Nothing as userState. Completion runs through a private handler whose callback delegate
' is created on first use and cached in a field per operation. That handler wraps the library's
' InvokeCompletedEventArgs in the operation's own event args and raises its Completed event only
' when a handler is attached.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACWebBackup
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts the UPmsc operation without blocking. The library looks up the operation by the
        ''' name string passed to InvokeAsync, so a method named UPmsc with a SoapDocumentMethod
        ''' attribute must exist in this class or the call fails at run time. The four values are
        ''' sent in array order, so their order must match that method's parameters.
        ''' </summary>
        Public Overloads Sub UPmscAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String, ByVal userState As Object)
            ' The callback is built once and kept in the field. Later calls reuse the same
            ' SendOrPostCallback instead of allocating a new delegate for every request.
            If (Me.UPmscOperationCompleted Is Nothing) Then
                Me.UPmscOperationCompleted = AddressOf Me.OnUPmscOperationCompleted
            End If
            ' userState comes back unchanged in the event args, so a caller with several requests
            ' in flight can tell the replies apart. The same value can be passed to CancelAsync to
            ' cancel this request, which then finishes with Cancelled set to True.
            Me.InvokeAsync("UPmsc", New Object() {UserName, Password, MAMc, Msc}, Me.UPmscOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs through the SynchronizationContext captured when UPmscAsync was called. In a UI
        ''' application the event therefore fires on the thread that started the call; with no
        ''' context it fires on a pool thread.
        ''' </summary>
        Private Sub OnUPmscOperationCompleted(ByVal arg As Object)
            ' UPmscCompletedEvent is the backing field Visual Basic creates for the UPmscCompleted
            ' event, and it is Nothing while no handler is subscribed. In that case the reply,
            ' including any Error, is discarded without being raised.
            If (Not (Me.UPmscCompletedEvent) Is Nothing) Then
                ' The callback signature takes Object, but InvokeAsync always hands back an
                ' InvokeCompletedEventArgs, so this cast succeeds for callbacks the library makes.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the operation-specific
                ' args. Subscribers read the typed result from there rather than from the
                ' library's generic object array.
                RaiseEvent UPmscCompleted(Me, New UPmscCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute gives the SOAPAction header and the XML namespace of the request and
        ''' response wrapper elements. Literal use with Wrapped style places each parameter as a
        ''' child element named after the parameter, so renaming a parameter here changes the XML
        ''' sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPmsg", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPmsg(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String) As System.Data.DataSet
            ' Blocks until the reply arrives. A SOAP fault surfaces as a SoapException, and a
            ' transport failure surfaces as a WebException raised from Invoke. Neither is caught
            ' here.
            Dim results() As Object = Me.Invoke("UPmsg", New Object() {UserName, Password, Mamc, Msgs, Mammsg})
            ' With no ByRef parameters, the reply carries only the return value, so index 0 is the
            ' whole result. The DataSet is rebuilt from the reply XML and belongs to the caller.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Calls made through this overload cannot be told apart by
        ''' state in the completed event or cancelled individually with CancelAsync.
        ''' </summary>
        Public Overloads Sub UPmsgAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String)
            Me.UPmsgAsync(UserName, Password, Mamc, Msgs, Mammsg, Nothing)
        End Sub
        
        Public Overloads Sub UPmsgAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String, ByVal userState As Object)
            ' Same lazy caching as for UPmsc, but in the field for this operation. Each operation
            ' keeps its own callback, so its completion raises only its own event.
            If (Me.UPmsgOperationCompleted Is Nothing) Then
                Me.UPmsgOperationCompleted = AddressOf Me.OnUPmsgOperationCompleted
            End If
            ' Five values are sent, in the same order as the parameters of UPmsg. Swapping two
            ' entries would put each value under the wrong element name without raising a compile
            ' error.
            Me.InvokeAsync("UPmsg", New Object() {UserName, Password, Mamc, Msgs, Mammsg}, Me.UPmsgOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPmsgOperationCompleted(ByVal arg As Object)
            ' With no subscriber to UPmsgCompleted, a result or Error from this asynchronous call
            ' is dropped.
            If (Not (Me.UPmsgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPmsgCompleted(Me, New UPmsgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UPPW returns a DalnoRenResponse rather than a DataSet. The cast below therefore expects
        ''' the reply element to deserialize into that type. As with every call here, a missing
        ''' return element comes back as Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPPW", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPPW(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String) As DalnoRenResponse
            ' Four values go out, with SybemexCode and NPW after the credentials. The order must
            ' match the UPPW parameter list because the array is matched to it by position.
            Dim results() As Object = Me.Invoke("UPPW", New Object() {UserName, Password, SybemexCode, NPW})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPPWAsync(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String)
            ' Delegates to the overload that takes userState, passing Nothing.
            Me.UPPWAsync(UserName, Password, SybemexCode, NPW, Nothing)
        End Sub
        
        Public Overloads Sub UPPWAsync(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String, ByVal userState As Object)
            ' Fills the UPPW callback field on the first asynchronous call. Later calls reuse it.
            If (Me.UPPWOperationCompleted Is Nothing) Then
                Me.UPPWOperationCompleted = AddressOf Me.OnUPPWOperationCompleted
            End If
            Me.InvokeAsync("UPPW", New Object() {UserName, Password, SybemexCode, NPW}, Me.UPPWOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPPWOperationCompleted(ByVal arg As Object)
            ' Raises UPPWCompleted only when a handler is attached. Subscribers read the
            ' DalnoRenResponse from the wrapped Results.
            If (Not (Me.UPPWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPPWCompleted(Me, New UPPWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UPQuery is sent under its own SOAPAction but with the same request and response
        ''' namespaces as the other operations here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPQuery", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPQuery(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String) As DalnoRenResponse
            ' The arguments are sent in the order UserName, Password, Nid, MAMr, matching the
            ' method signature.
            Dim results() As Object = Me.Invoke("UPQuery", New Object() {UserName, Password, Nid, MAMr})
            ' The cast succeeds only if the reply element deserializes into DalnoRenResponse. Any
            ' other type throws InvalidCastException here rather than returning Nothing.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String)
            Me.UPQueryAsync(UserName, Password, Nid, MAMr, Nothing)
        End Sub
        
        Public Overloads Sub UPQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String, ByVal userState As Object)
            If (Me.UPQueryOperationCompleted Is Nothing) Then
                Me.UPQueryOperationCompleted = AddressOf Me.OnUPQueryOperationCompleted
            End If
            ' Returns at once. The reply reaches subscribers through OnUPQueryOperationCompleted
            ' and the UPQueryCompleted event.
            Me.InvokeAsync("UPQuery", New Object() {UserName, Password, Nid, MAMr}, Me.UPQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPQueryOperationCompleted(ByVal arg As Object)
            ' The check against the backing field keeps RaiseEvent from running when no handler is
            ' attached.
            If (Not (Me.UPQueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPQueryCompleted(Me, New UPQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the string-based operations, UpSINF sends one object. The XML serializer writes
        ''' its public members as child elements of the prfs element, so the shape of clsSupUpdate
        ''' determines the request body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpSINF", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpSINF(ByVal prfs As clsSupUpdate) As DalnoRenResponse
            ' A one-element array carrying the clsSupUpdate instance.
            Dim results() As Object = Me.Invoke("UpSINF", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpSINFAsync(ByVal prfs As clsSupUpdate)
            Me.UpSINFAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' The clsSupUpdate instance is serialized when the request is sent, not at this call. A
        ''' caller that changes the object before that point may change what is sent.
        ''' </summary>
        Public Overloads Sub UpSINFAsync(ByVal prfs As clsSupUpdate, ByVal userState As Object)
            If (Me.UpSINFOperationCompleted Is Nothing) Then
                Me.UpSINFOperationCompleted = AddressOf Me.OnUpSINFOperationCompleted
            End If
            Me.InvokeAsync("UpSINF", New Object() {prfs}, Me.UpSINFOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpSINFOperationCompleted(ByVal arg As Object)
            ' Skips creating UpSINFCompletedEventArgs when nothing listens to UpSINFCompleted.
            If (Not (Me.UpSINFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpSINFCompleted(Me, New UpSINFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UpTm sends MAMc, Tm and Mchn with no UserName or Password elements in the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpTm", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpTm(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String) As DalnoRenResponse
            ' Three values are sent in the order MAMc, Tm, Mchn. The order must match the
            ' parameter list.
            Dim results() As Object = Me.Invoke("UpTm", New Object() {MAMc, Tm, Mchn})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpTmAsync(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String)
            Me.UpTmAsync(MAMc, Tm, Mchn, Nothing)
        End Sub
        
        Public Overloads Sub UpTmAsync(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String, ByVal userState As Object)
            ' Creates the UpTm completion callback on first use.
            If (Me.UpTmOperationCompleted Is Nothing) Then
                Me.UpTmOperationCompleted = AddressOf Me.OnUpTmOperationCompleted
            End If
            Me.InvokeAsync("UpTm", New Object() {MAMc, Tm, Mchn}, Me.UpTmOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpTmOperationCompleted(ByVal arg As Object)
            ' Raises UpTmCompleted only when a handler is attached; otherwise the result is
            ' discarded.
            If (Not (Me.UpTmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpTmCompleted(Me, New UpTmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like UpTm, UpVrm carries no credential parameters. Only Br and VRM go into the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpVrm", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpVrm(ByVal Br As String, ByVal VRM As String) As DalnoRenResponse
            ' Br is sent first and VRM second.
            Dim results() As Object = Me.Invoke("UpVrm", New Object() {Br, VRM})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpVrmAsync(ByVal Br As String, ByVal VRM As String)
            Me.UpVrmAsync(Br, VRM, Nothing)
        End Sub
        
        Public Overloads Sub UpVrmAsync(ByVal Br As String, ByVal VRM As String, ByVal userState As Object)
            ' Caches the UpVrm callback delegate the first time an asynchronous call is made.
            If (Me.UpVrmOperationCompleted Is Nothing) Then
                Me.UpVrmOperationCompleted = AddressOf Me.OnUpVrmOperationCompleted
            End If
            Me.InvokeAsync("UpVrm", New Object() {Br, VRM}, Me.UpVrmOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpVrmOperationCompleted(ByVal arg As Object)
            ' Without an UpVrmCompleted subscriber, the reply and any Error are dropped.
            If (Not (Me.UpVrmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpVrmCompleted(Me, New UpVrmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UpVRMerr takes the most parameters here: six strings sent in declared order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpVRMerr", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpVRMerr(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String) As DalnoRenResponse
            ' The order is UserName, Password, MAMc, VRM, Uc, Cdets. Each value is written under
            ' the element named by the parameter in the same position.
            Dim results() As Object = Me.Invoke("UpVRMerr", New Object() {UserName, Password, MAMc, VRM, Uc, Cdets})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpVRMerrAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String)
            Me.UpVRMerrAsync(UserName, Password, MAMc, VRM, Uc, Cdets, Nothing)
        End Sub
        
        ''' <summary>
        ''' The seven-argument overload. The shorter overload forwards Nothing as the final
        ''' userState.
        ''' </summary>
        Public Overloads Sub UpVRMerrAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String, ByVal userState As Object)
            If (Me.UpVRMerrOperationCompleted Is Nothing) Then
                Me.UpVRMerrOperationCompleted = AddressOf Me.OnUpVRMerrOperationCompleted
            End If
            ' Returns at once. The reply reaches subscribers through OnUpVRMerrOperationCompleted
            ' and the UpVRMerrCompleted event.
            Me.InvokeAsync("UpVRMerr", New Object() {UserName, Password, MAMc, VRM, Uc, Cdets}, Me.UpVRMerrOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpVRMerrOperationCompleted(ByVal arg As Object)
            ' Raises UpVRMerrCompleted only when it has subscribers.
            If (Not (Me.UpVRMerrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpVRMerrCompleted(Me, New UpVRMerrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UPvrmQ takes the same four parameters as UPQuery and returns the same type, but it is
        ''' invoked by its own name and SOAPAction, so the two are separate remote operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPvrmQ", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPvrmQ(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String) As DalnoRenResponse
            ' The name string must be UPvrmQ, with that exact casing, because the library looks up
            ' the method by name.
            Dim results() As Object = Me.Invoke("UPvrmQ", New Object() {UserName, Password, Nid, MAMr})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPvrmQAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String)
            Me.UPvrmQAsync(UserName, Password, Nid, MAMr, Nothing)
        End Sub
        
        Public Overloads Sub UPvrmQAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String, ByVal userState As Object)
            ' Builds the UPvrmQ callback once and keeps it for later calls.
            If (Me.UPvrmQOperationCompleted Is Nothing) Then
                Me.UPvrmQOperationCompleted = AddressOf Me.OnUPvrmQOperationCompleted
            End If
            Me.InvokeAsync("UPvrmQ", New Object() {UserName, Password, Nid, MAMr}, Me.UPvrmQOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPvrmQOperationCompleted(ByVal arg As Object)
            ' Skips raising UPvrmQCompleted when nothing listens, so that result is not seen by
            ' anyone.
            If (Not (Me.UPvrmQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPvrmQCompleted(Me, New UPvrmQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UseUniPart sends SybemexCode alone, with no UserName or Password.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UseUniPart", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UseUniPart(ByVal SybemexCode As String) As System.Data.DataSet
            ' A one-element array holding only SybemexCode.
            Dim results() As Object = Me.Invoke("UseUniPart", New Object() {SybemexCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub UseUniPartAsync(ByVal SybemexCode As String)
            Me.UseUniPartAsync(SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts UseUniPart asynchronously. The DataSet arrives wrapped in
        ''' UseUniPartCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub UseUniPartAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.UseUniPartOperationCompleted Is Nothing) Then
                Me.UseUniPartOperationCompleted = AddressOf Me.OnUseUniPartOperationCompleted
            End If
            Me.InvokeAsync("UseUniPart", New Object() {SybemexCode}, Me.UseUniPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnUseUniPartOperationCompleted(ByVal arg As Object)
            ' Raises UseUniPartCompleted only when a handler is attached.
            If (Not (Me.UseUniPartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UseUniPartCompleted(Me, New UseUniPartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' WebGetMfg takes no arguments, so the wrapped request element has no children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/WebGetMfg", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetMfg() As System.Data.DataSet
            ' New Object(-1) {} declares an upper bound of -1, so the array has length -1 + 1 = 0
            ' and no parameters are sent.
            Dim results() As Object = Me.Invoke("WebGetMfg", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetMfgAsync()
            ' Passes Nothing as userState.
            Me.WebGetMfgAsync(Nothing)
        End Sub
        
        Public Overloads Sub WebGetMfgAsync(ByVal userState As Object)
            If (Me.WebGetMfgOperationCompleted Is Nothing) Then
                Me.WebGetMfgOperationCompleted = AddressOf Me.OnWebGetMfgOperationCompleted
            End If
            ' Also sends an empty argument array, because the operation takes no parameters.
            Me.InvokeAsync("WebGetMfg", New Object(-1) {}, Me.WebGetMfgOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetMfgOperationCompleted(ByVal arg As Object)
            ' Raises WebGetMfgCompleted only when a handler is attached.
            If (Not (Me.WebGetMfgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetMfgCompleted(Me, New WebGetMfgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' WebGetModel narrows by Manuf. WebGetSubModel and WebGetEng below take Manuf plus one and
        ''' then two more string parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/WebGetModel", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetModel(ByVal Manuf As String) As System.Data.DataSet
            ' One argument, Manuf, is sent.
            Dim results() As Object = Me.Invoke("WebGetModel", New Object() {Manuf})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetModelAsync(ByVal Manuf As String)
            Me.WebGetModelAsync(Manuf, Nothing)
        End Sub
        
        Public Overloads Sub WebGetModelAsync(ByVal Manuf As String, ByVal userState As Object)
            ' Creates the WebGetModel callback on the first asynchronous call.
            If (Me.WebGetModelOperationCompleted Is Nothing) Then
                Me.WebGetModelOperationCompleted = AddressOf Me.OnWebGetModelOperationCompleted
            End If
            Me.InvokeAsync("WebGetModel", New Object() {Manuf}, Me.WebGetModelOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetModelOperationCompleted(ByVal arg As Object)
            ' Raises WebGetModelCompleted only when it has subscribers.
            If (Not (Me.WebGetModelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetModelCompleted(Me, New WebGetModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Manuf and Model are sent as two elements in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/WebGetSubModel", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetSubModel(ByVal Manuf As String, ByVal Model As String) As System.Data.DataSet
            ' Two-element array with Manuf first and Model second, matching the parameter order.
            Dim results() As Object = Me.Invoke("WebGetSubModel", New Object() {Manuf, Model})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetSubModelAsync(ByVal Manuf As String, ByVal Model As String)
            Me.WebGetSubModelAsync(Manuf, Model, Nothing)
        End Sub
        
        Public Overloads Sub WebGetSubModelAsync(ByVal Manuf As String, ByVal Model As String, ByVal userState As Object)
            ' Caches the WebGetSubModel callback in its own field.
            If (Me.WebGetSubModelOperationCompleted Is Nothing) Then
                Me.WebGetSubModelOperationCompleted = AddressOf Me.OnWebGetSubModelOperationCompleted
            End If
            Me.InvokeAsync("WebGetSubModel", New Object() {Manuf, Model}, Me.WebGetSubModelOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetSubModelOperationCompleted(ByVal arg As Object)
            ' Raises WebGetSubModelCompleted only when a handler is attached.
            If (Not (Me.WebGetSubModelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetSubModelCompleted(Me, New WebGetSubModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings go out: Manuf, Model and SubModel, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/WebGetEng", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetEng(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String) As System.Data.DataSet
            ' The values must stay in the order Manuf, Model, SubModel to match the elements named
            ' by the method's parameters.
            Dim results() As Object = Me.Invoke("WebGetEng", New Object() {Manuf, Model, SubModel})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetEngAsync(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String)
            Me.WebGetEngAsync(Manuf, Model, SubModel, Nothing)
        End Sub
        
        Public Overloads Sub WebGetEngAsync(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String, ByVal userState As Object)
            ' Builds the WebGetEng callback once.
            If (Me.WebGetEngOperationCompleted Is Nothing) Then
                Me.WebGetEngOperationCompleted = AddressOf Me.OnWebGetEngOperationCompleted
            End If
            Me.InvokeAsync("WebGetEng", New Object() {Manuf, Model, SubModel}, Me.WebGetEngOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetEngOperationCompleted(ByVal arg As Object)
            ' Raises WebGetEngCompleted only when it has subscribers.
            If (Not (Me.WebGetEngCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetEngCompleted(Me, New WebGetEngCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' WebGetSInfo sends a single sec element and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/WebGetSInfo", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetSInfo(ByVal sec As String) As System.Data.DataSet
            ' One-element array holding sec.
            Dim results() As Object = Me.Invoke("WebGetSInfo", New Object() {sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetSInfoAsync(ByVal sec As String)
            Me.WebGetSInfoAsync(sec, Nothing)
        End Sub
        
        Public Overloads Sub WebGetSInfoAsync(ByVal sec As String, ByVal userState As Object)
            ' Creates the WebGetSInfo callback on the first asynchronous call.
            If (Me.WebGetSInfoOperationCompleted Is Nothing) Then
                Me.WebGetSInfoOperationCompleted = AddressOf Me.OnWebGetSInfoOperationCompleted
            End If
            Me.InvokeAsync("WebGetSInfo", New Object() {sec}, Me.WebGetSInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetSInfoOperationCompleted(ByVal arg As Object)
            ' Raises WebGetSInfoCompleted only when a handler is attached.
            If (Not (Me.WebGetSInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetSInfoCompleted(Me, New WebGetSInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XGGetSGM sends credentials plus CC and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/XGGetSGM", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XGGetSGM(ByVal UserName As String, ByVal Password As String, ByVal CC As String) As System.Data.DataSet
            ' Order is UserName, Password, CC.
            Dim results() As Object = Me.Invoke("XGGetSGM", New Object() {UserName, Password, CC})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub XGGetSGMAsync(ByVal UserName As String, ByVal Password As String, ByVal CC As String)
            Me.XGGetSGMAsync(UserName, Password, CC, Nothing)
        End Sub
        
        Public Overloads Sub XGGetSGMAsync(ByVal UserName As String, ByVal Password As String, ByVal CC As String, ByVal userState As Object)
            ' Caches the XGGetSGM callback for reuse.
            If (Me.XGGetSGMOperationCompleted Is Nothing) Then
                Me.XGGetSGMOperationCompleted = AddressOf Me.OnXGGetSGMOperationCompleted
            End If
            Me.InvokeAsync("XGGetSGM", New Object() {UserName, Password, CC}, Me.XGGetSGMOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGGetSGMOperationCompleted(ByVal arg As Object)
            ' Raises XGGetSGMCompleted only when it has subscribers.
            If (Not (Me.XGGetSGMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGGetSGMCompleted(Me, New XGGetSGMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The two XmlArrayItem attributes name the items at each level of the jagged reply. Outer
        ''' items are OneField elements, and inner strings (NestingLevel 1) are a elements. For
        ''' example, a reply holding OneField with children a x and a y becomes one inner array
        ''' {"x", "y"}.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/XGGetGRP", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XGGetGRP(ByVal UserName As String, ByVal Password As String, ByVal MGC As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"), System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' Sends UserName, Password and MGC in that order.
            Dim results() As Object = Me.Invoke("XGGetGRP", New Object() {UserName, Password, MGC})
            ' The reply element is already deserialized as String()() by the array attributes, so
            ' this cast only changes the static type. An absent reply element gives Nothing rather
            ' than an empty array.
            Return CType(results(0),String()())
        End Function
        
        Public Overloads Sub XGGetGRPAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String)
            Me.XGGetGRPAsync(UserName, Password, MGC, Nothing)
        End Sub
        
        Public Overloads Sub XGGetGRPAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal userState As Object)
            ' Builds the XGGetGRP callback on first use.
            If (Me.XGGetGRPOperationCompleted Is Nothing) Then
                Me.XGGetGRPOperationCompleted = AddressOf Me.OnXGGetGRPOperationCompleted
            End If
            Me.InvokeAsync("XGGetGRP", New Object() {UserName, Password, MGC}, Me.XGGetGRPOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGGetGRPOperationCompleted(ByVal arg As Object)
            ' Raises XGGetGRPCompleted only when a handler is attached. Subscribers read the
            ' jagged array from the wrapped Results.
            If (Not (Me.XGGetGRPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGGetGRPCompleted(Me, New XGGetGRPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XGETMGC takes the same credential pair as XGGetGRP, but its third parameter is GLC and
        ''' it returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/XGETMGC", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XGETMGC(ByVal UserName As String, ByVal Password As String, ByVal GLC As String) As System.Data.DataSet
            ' Sends UserName, Password and GLC in that order, and blocks until the reply arrives.
            Dim results() As Object = Me.Invoke("XGETMGC", New Object() {UserName, Password, GLC})
            ' Index 0 holds the return value. If the reply element is absent the result is
            ' Nothing, so callers should check for Nothing before using the DataSet's tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
    End Class
    
End Namespace
