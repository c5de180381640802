' Sends SOAP requests for a family of parts-data operations, each of which returns a
' System.Data.DataSet. For each operation, a blocking function passes the operation name and an
' ordered argument array to the base class Invoke and casts the first result. For most operations
' there is also a pair of Async overloads that pass the same array to InvokeAsync. Each such pair
' keeps its own completion delegate in a per-operation field, which is created on the first
' asynchronous call and then reused. That delegate's handler turns the base class
' InvokeCompletedEventArgs into an operation-specific args object and raises the matching
' Completed event. The operations can be called in any order; the only state shared between calls
' is those delegate fields and the event subscriptions.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACWebBackup
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute sets the SOAPAction header and the request and response wrapper
        ''' namespaces. With Literal use and the Wrapped style, each parameter is written as a child
        ''' element of one wrapper element named after the operation. The VB parameter names
        ''' therefore become element names, so renaming a parameter changes what is sent on the
        ''' wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataSUPP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataSUPP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Invoke finds this method's serialization metadata by the name string, so the string
            ' must match the function name exactly. The array is written in parameter order: nine
            ' elements, with EngS as a boxed Double at index 4. A SOAP fault or a transport error
            ' is thrown from this line rather than returned.
            Dim results() As Object = Me.Invoke("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' results holds the return value at index 0, followed by any out values. This
            ' operation has none, so the array has one element. The cast passes Nothing through
            ' unchanged when the service sends no DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Shorthand overload that attaches no user state. With Nothing as the state, several of
        ''' these calls can be pending at once, but a handler cannot tell their completions apart.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataSUPPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns without waiting. The DataSet or the error arrives only
        ''' through GetPartsDataSUPPCompleted, so subscribe before calling; otherwise the outcome is
        ''' dropped by the completion handler.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous GetPartsDataSUPP call
            ' and kept in the field. Every later call of this operation reuses that same callback.
            If (Me.GetPartsDataSUPPOperationCompleted Is Nothing) Then
                Me.GetPartsDataSUPPOperationCompleted = AddressOf Me.OnGetPartsDataSUPPOperationCompleted
            End If
            ' InvokeAsync uses the same name and argument order as the blocking Invoke. It
            ' completes through an AsyncOperation captured here, so the callback runs on the
            ' caller's synchronization context, such as a UI thread. A non-Nothing userState that
            ' a pending call is already using is rejected by the base class.
            Me.InvokeAsync("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataSUPPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each completed GetPartsDataSUPP call, whether the call succeeded, failed
        ''' or was cancelled.
        ''' </summary>
        Private Sub OnGetPartsDataSUPPOperationCompleted(ByVal arg As Object)
            ' GetPartsDataSUPPCompletedEvent is the delegate field that VB creates for the event.
            ' When it is Nothing, no handler is attached, and the result and any error are
            ' discarded without an exception.
            If (Not (Me.GetPartsDataSUPPCompletedEvent) Is Nothing) Then
                ' The base class passes the InvokeCompletedEventArgs it built for this call. The
                ' cast exposes its Results array, Error, the Cancelled flag, and the state given
                ' to the Async call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are copied into the typed args unchanged, so a failed call still
                ' raises the event with Error set. Handlers must check Error and Cancelled before
                ' relying on the result.
                RaiseEvent GetPartsDataSUPPCompleted(Me, New GetPartsDataSUPPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Unlike the SubPg operations, this one sends UserName and PassWord first and ProdG in
        ''' place of SubPg. That makes eleven wrapper child elements instead of nine.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLMultiPG", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPG(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Index layout: UserName 0, PassWord 1, ProdG 2, Manuf 3, Model 4, SModel 5, EngS 6,
            ' StYr 7, EdYr 8, SybemexCode 9, Ft 10. Shifting any one of them moves every later
            ' value under the wrong element name.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPG", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' As in every blocking call here, the DataSet is the first element of results, and a
            ' missing one comes back as Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state and keeps the eleven-argument order of the full
        ''' overload.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' This operation has its own completion field. A GetPartsDataLMultiPG completion therefore
        ''' raises only GetPartsDataLMultiPGCompleted and never another operation's event.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' One-time binding, as for GetPartsDataSUPP. Once set, the field is never cleared in
            ' this class, so the same delegate serves every later call on this instance.
            If (Me.GetPartsDataLMultiPGOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGOperationCompleted
            End If
            ' The order here must stay UserName, PassWord, ProdG, Manuf, Model, SModel, EngS,
            ' StYr, EdYr, SybemexCode, Ft. It has to match the signature of the blocking form, whose
            ' parameter names label the elements.
            Me.InvokeAsync("GetPartsDataLMultiPG", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this handler with the state it built for the call. Calling it
        ''' directly with any other argument type would fail at the cast below.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGOperationCompleted(ByVal arg As Object)
            ' If nobody subscribes between starting the call and its completion, the DataSet and
            ' any error are dropped at this check.
            If (Not (Me.GetPartsDataLMultiPGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState comes back unchanged, so a handler can match a completion to the call
                ' that started it. This matters when several GetPartsDataLMultiPG calls run at
                ' once with distinct states.
                RaiseEvent GetPartsDataLMultiPGCompleted(Me, New GetPartsDataLMultiPGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same eleven-element request as GetPartsDataLMultiPG; only the operation name
        ''' differs, and with it the SOAPAction and the wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLMultiPGCOMP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGCOMP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' When copying this line for another operation, change the name string and the
            ' argument list together. A name that matches no method carrying this attribute makes
            ' Invoke fail before anything is sent.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGCOMP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Callers that use the returned DataSet must allow for Nothing, which this cast passes
            ' through.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The only difference from calling the next overload directly is that no user state is
        ''' attached.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGCOMPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGCOMPAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns before the exchange with the service finishes. Failures of that exchange surface
        ''' later as Error in GetPartsDataLMultiPGCOMPCompleted, not as exceptions from this Sub.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGCOMPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' Lazily stores the handler delegate, so the first asynchronous call of this operation
            ' pays the allocation once.
            If (Me.GetPartsDataLMultiPGCOMPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGCOMPOperationCompleted
            End If
            ' Element for element, the array matches the blocking GetPartsDataLMultiPGCOMP call,
            ' with EngS still at index 6.
            Me.InvokeAsync("GetPartsDataLMultiPGCOMP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGCOMPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when InvokeAsync was called. If the call was started from a
        ''' UI thread, subscribed handlers run on that thread.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGCOMPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGCOMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the whole Results array. The DataSet is at its index 0, as
                ' in the blocking call.
                RaiseEvent GetPartsDataLMultiPGCOMPCompleted(Me, New GetPartsDataLMultiPGCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes ProdG as the first of nine parameters and sends no credentials. The count matches
        ''' the SubPg operations, but the first element is named ProdG rather than SubPg.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLMultiPGweb", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGweb(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Order: ProdG 0, Manuf 1, Model 2, SModel 3, EngS 4, StYr 5, EdYr 6, SybemexCode 7,
            ' Ft 8.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGweb", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Shorthand overload with a Nothing state, forwarding the nine arguments in the same
        ''' order.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGwebAsync(ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome arrives only through GetPartsDataLMultiPGwebCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' Builds this operation's completion delegate on first use and keeps it for later
            ' calls.
            If (Me.GetPartsDataLMultiPGwebOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGwebOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGwebOperationCompleted
            End If
            ' The array must stay identical in order to the blocking GetPartsDataLMultiPGweb call,
            ' because both are serialized against the same parameter names.
            Me.InvokeAsync("GetPartsDataLMultiPGweb", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGwebOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGwebOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the completed result of GetPartsDataLMultiPGweb is discarded
            ' here.
            If (Not (Me.GetPartsDataLMultiPGwebCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGwebCompleted(Me, New GetPartsDataLMultiPGwebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same parameter list as GetPartsDataLMultiPGweb. Only the operation name, and so
        ''' the SOAPAction and the wrapper element, tells the two apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLMultiPGwebCOMP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGwebCOMP(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Same nine-element order as GetPartsDataLMultiPGweb, starting with ProdG at index 0.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGwebCOMP", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state, so concurrent calls started this way cannot be told apart
        ''' in the completion event.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebCOMPAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGwebCOMPAsync(ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome arrives only through GetPartsDataLMultiPGwebCOMPCompleted; subscribe before
        ''' this call.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebCOMPAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGwebCOMPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGwebCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGwebCOMPOperationCompleted
            End If
            ' The operation name must match the blocking function, because the base class uses it
            ' to look up the metadata for the asynchronous call as well.
            Me.InvokeAsync("GetPartsDataLMultiPGwebCOMP", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGwebCOMPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGwebCOMPOperationCompleted(ByVal arg As Object)
            ' Drops the completion silently when no handler is attached.
            If (Not (Me.GetPartsDataLMultiPGwebCOMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGwebCOMPCompleted(Me, New GetPartsDataLMultiPGwebCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same nine parameters as GetPartsDataSUPP, with SubPg first and Ft last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLCOMP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLCOMP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Order: SubPg 0, Manuf 1, Model 2, SModel 3, EngS 4, StYr 5, EdYr 6, SybemexCode 7,
            ' Ft 8.
            Dim results() As Object = Me.Invoke("GetPartsDataLCOMP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLCOMPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Passes Nothing as the state, so several GetPartsDataLCOMP calls can be pending
            ' together.
            Me.GetPartsDataLCOMPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLCOMPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' Lazily binds the completion delegate, as the other operations do.
            If (Me.GetPartsDataLCOMPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLCOMPOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLCOMP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLCOMPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLCOMPOperationCompleted(ByVal arg As Object)
            ' With no subscriber to GetPartsDataLCOMPCompleted, the result is dropped here.
            If (Not (Me.GetPartsDataLCOMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLCOMPCompleted(Me, New GetPartsDataLCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetPartsDataSUPP, GetPartsDataLCOMP, GetPartsDataL, GetPartsDataLAP, GetPartsDataLUP,
        ''' GetPartsDataLECP and GetPartsDataLECPTEST all take the same nine parameters. Calling the
        ''' wrong one compiles and runs; only the operation name tells them apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataL", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' The operation name is the shortest in this family and is a prefix of several others.
            ' The match is on the whole string, so GetPartsDataL never resolves to GetPartsDataLAP
            ' or the like.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome of this call is delivered only through GetPartsDataLCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            ' The array order matches the blocking GetPartsDataL call.
            Me.InvokeAsync("GetPartsDataL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            ' Without a handler, the completion of GetPartsDataL is ignored.
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same nine parameters and order as GetPartsDataL; only the operation name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLAP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLAP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' As elsewhere, EngS travels as a Double at index 4, so it is serialized as a numeric
            ' element, unlike the string-typed year fields beside it.
            Dim results() As Object = Me.Invoke("GetPartsDataLAP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLAPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLAPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the result and any error come through GetPartsDataLAPCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLAPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLAPOperationCompleted = AddressOf Me.OnGetPartsDataLAPOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLAP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLAPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLAPOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the result of GetPartsDataLAP is discarded.
            If (Not (Me.GetPartsDataLAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLAPCompleted(Me, New GetPartsDataLAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same nine-parameter shape as GetPartsDataL; it is selected only by its operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLUP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLUP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Order matches GetPartsDataL: SubPg first, Ft last at index 8.
            Dim results() As Object = Me.Invoke("GetPartsDataLUP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLUPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLUPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState must be unique among pending calls, or the base class rejects
        ''' the call.
        ''' </summary>
        Public Overloads Sub GetPartsDataLUPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLUPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLUPOperationCompleted = AddressOf Me.OnGetPartsDataLUPOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLUP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLUPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLUPOperationCompleted(ByVal arg As Object)
            ' Drops the completion when GetPartsDataLUPCompleted has no handler.
            If (Not (Me.GetPartsDataLUPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLUPCompleted(Me, New GetPartsDataLUPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same nine parameters as GetPartsDataL; only the operation name and wrapper element
        ''' differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLECP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLECP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Argument order matches the blocking signature, SubPg through Ft.
            Dim results() As Object = Me.Invoke("GetPartsDataLECP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLECPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLECPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome arrives through GetPartsDataLECPCompleted on the caller's captured context.
        ''' </summary>
        Public Overloads Sub GetPartsDataLECPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLECPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLECPOperationCompleted = AddressOf Me.OnGetPartsDataLECPOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLECP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLECPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLECPOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the GetPartsDataLECP result is dropped here.
            If (Not (Me.GetPartsDataLECPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLECPCompleted(Me, New GetPartsDataLECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares its nine-parameter signature with GetPartsDataLECP. A call goes to the service
        ''' operation named in the attribute, never to its sibling.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLECPTEST", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLECPTEST(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' The name string must match the function name exactly, including case, for Invoke to
            ' find this method.
            Dim results() As Object = Me.Invoke("GetPartsDataLECPTEST", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLECPTESTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLECPTESTAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Like the other Async forms, this returns before the service replies; the result comes
        ''' through GetPartsDataLECPTESTCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLECPTESTAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLECPTESTOperationCompleted Is Nothing) Then
                Me.GetPartsDataLECPTESTOperationCompleted = AddressOf Me.OnGetPartsDataLECPTESTOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLECPTEST", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLECPTESTOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLECPTESTOperationCompleted(ByVal arg As Object)
            ' The completion is discarded when no handler is attached.
            If (Not (Me.GetPartsDataLECPTESTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLECPTESTCompleted(Me, New GetPartsDataLECPTESTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as the SubPg operations, except that the last parameter is Sec rather than
        ''' Ft, so the final wrapper child element is named Sec.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsSec", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSec(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String) As System.Data.DataSet
            ' Order: SubPg 0, Manuf 1, Model 2, SModel 3, EngS 4, StYr 5, EdYr 6, SybemexCode 7,
            ' Sec 8.
            Dim results() As Object = Me.Invoke("GetPartsSec", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String)
            ' Forwards with a Nothing state and keeps Sec in the last position.
            Me.GetPartsSecAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal userState As Object)
            ' The completion delegate is created once and reused for every later GetPartsSec call
            ' on this instance.
            If (Me.GetPartsSecOperationCompleted Is Nothing) Then
                Me.GetPartsSecOperationCompleted = AddressOf Me.OnGetPartsSecOperationCompleted
            End If
            ' Sec is sent last in this array, in the position Ft takes elsewhere. Reordering it
            ' would put the section value into the StYr, EdYr or SybemexCode element.
            Me.InvokeAsync("GetPartsSec", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec}, Me.GetPartsSecOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to GetPartsSecCompleted, the result and any error are ignored.
            If (Not (Me.GetPartsSecCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecCompleted(Me, New GetPartsSecCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same nine parameters as GetPartsSec, with Sec last. The call blocks the
        ''' calling thread until the response arrives or the base class Timeout expires.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsSecL", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecL(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String) As System.Data.DataSet
            ' The array follows the GetPartsSec order, so Sec travels at index 8.
            Dim results() As Object = Me.Invoke("GetPartsSecL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec})
            ' The DataSet is the first element of results; Nothing passes through the cast when
            ' the service sends none.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
    End Class
    
End Namespace
