' Wraps a family of remote parts-data queries as typed client calls, all built on
' SoapHttpClientProtocol in one repeated pattern. Each operation has a blocking function that
' sends its arguments through Invoke and casts the first returned value to a DataSet, plus two
' Async overloads that lead into InvokeAsync. The Async path creates a completion delegate on
' first use and stores it in a per-operation field of the class. That delegate's handler copies
' the framework's InvokeCompletedEventArgs into an operation-specific args object and raises the
' matching Completed event. The operations differ only in the action URI, the leading arguments
' (SubPg or ProdG, in two cases preceded by UserName and PassWord) and whether a trailing MK
' string is sent.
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
        ''' The action URI is sent as the SOAPAction for this operation. RequestNamespace and
        ''' ResponseNamespace put the wrapper elements in the service namespace, and Literal use
        ''' sends plain schema-described XML. Wrapped style places all nine parameters inside one
        ''' element named after the method, so each parameter name becomes an XML element name and
        ''' renaming one changes what the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataSUPP", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataSUPP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Invoke finds the stub's metadata by the name passed here, so this string must equal
            ' the enclosing method's name. It blocks until the response arrives and throws on a
            ' SOAP fault or a transport failure rather than returning. Values are serialized in
            ' declared parameter order, SubPg at index 0 through Ft at index 8. EngS goes out as
            ' an invariant-culture xs:double, so 1.6 is written as 1.6 whatever the local culture
            ' is.
            Dim results() As Object = Me.Invoke("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' The response has a single return value, so results(0) holds the deserialized
            ' DataSet. CType gives Nothing when that value is null and throws InvalidCastException
            ' if it is any other type.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the stateful overload with userState set to Nothing, so Completed handlers
        ''' receive Nothing as UserState for calls started through this overload.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataSUPPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting; the outcome arrives only through the GetPartsDataSUPPCompleted
        ''' event. userState is handed back unchanged in the event args, so a caller can match a
        ''' completion to the request that started it.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call and then kept in the field, so
            ' every later call reuses it. The check takes no lock, so two threads arriving
            ' together could both assign it, but both assignments point at the same handler.
            If (Me.GetPartsDataSUPPOperationCompleted Is Nothing) Then
                Me.GetPartsDataSUPPOperationCompleted = AddressOf Me.OnGetPartsDataSUPPOperationCompleted
            End If
            ' Sends the same nine values in the same order as the blocking call. The framework
            ' calls the cached delegate through the synchronization context captured when the call
            ' starts, so a UI caller gets the event on its own thread.
            Me.InvokeAsync("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataSUPPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once when the asynchronous request ends, whether it succeeded, failed or was
        ''' cancelled. arg is typed Object because SendOrPostCallback passes a single untyped
        ''' argument.
        ''' </summary>
        Private Sub OnGetPartsDataSUPPOperationCompleted(ByVal arg As Object)
            ' GetPartsDataSUPPCompletedEvent is the hidden backing field Visual Basic generates
            ' for the GetPartsDataSUPPCompleted event. Testing it skips building the args when no
            ' handler is attached, and in that case the result, including any error, is discarded.
            If (Not (Me.GetPartsDataSUPPCompletedEvent) Is Nothing) Then
                ' The cast recovers the typed completion data; an argument of any other type would
                ' throw InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on as the whole array Invoke-style calls produce, so index 0
                ' again holds the DataSet when Error is Nothing and Cancelled is False.
                RaiseEvent GetPartsDataSUPPCompleted(Me, New GetPartsDataSUPPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal binding, but this operation sends eleven elements: UserName and
        ''' PassWord come first, then ProdG, then the eight fields Manuf through Ft shared by every
        ''' operation here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLMultiPG", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPG(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' UserName and PassWord travel as ordinary body elements at indexes 0 and 1, not as a
            ' SOAP header or through the Credentials property. The shared fields shift two places,
            ' so EngS sits at index 6 and Ft at index 10.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPG", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' A fault from the service has already surfaced as an exception from Invoke, so
            ' reaching this line means a response body was parsed.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Sends the credentials and filters with no user state, so handlers cannot tell
        ''' overlapping calls from this overload apart by UserState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' The field check, the InvokeAsync call and the handler below form one unit per operation.
        ''' Renaming the operation means changing the action URI, both name strings, the delegate
        ''' field, the handler and the event together.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' Created lazily for the same reason as in every other operation: one delegate per
            ' operation, shared by all of its calls.
            If (Me.GetPartsDataLMultiPGOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGOperationCompleted
            End If
            ' The eleven-element array must mirror the blocking call exactly; adding a parameter
            ' to one but not the other would make the two paths send different messages.
            Me.InvokeAsync("GetPartsDataLMultiPG", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsDataLMultiPG; it is reached only through the delegate
        ''' cached in GetPartsDataLMultiPGOperationCompleted.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGOperationCompleted(ByVal arg As Object)
            ' With no subscriber attached, the completion, including any Error, is dropped without
            ' notice.
            If (Not (Me.GetPartsDataLMultiPGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded unchanged; a subscriber should check them
                ' before using Results.
                RaiseEvent GetPartsDataLMultiPGCompleted(Me, New GetPartsDataLMultiPGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Matches GetPartsDataLMultiPG in shape, including the leading UserName and PassWord. Only
        ''' the action URI and the wrapper element name differ, so the request reaches a different
        ''' server-side operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLMultiPGCOMP", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGCOMP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' The method-name string, the action URI suffix and the function name all read
            ' GetPartsDataLMultiPGCOMP; if the string drifts from the function name, Invoke cannot
            ' find the stub metadata.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGCOMP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Same single-return contract as the other calls: index 0 holds the DataSet or
            ' Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Stateless entry point that passes Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGCOMPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGCOMPAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of GetPartsDataLMultiPGCOMP; the result is delivered only through
        ''' GetPartsDataLMultiPGCOMPCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGCOMPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' The first asynchronous call of this operation creates the delegate; later ones reuse
            ' it.
            If (Me.GetPartsDataLMultiPGCOMPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGCOMPOperationCompleted
            End If
            ' Argument order here must match the blocking call, credentials first and Ft last at
            ' index 10.
            Me.InvokeAsync("GetPartsDataLMultiPGCOMP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGCOMPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the boxed InvokeCompletedEventArgs once the request has finished or failed.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGCOMPOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field so the args object is built only when a handler is
            ' attached.
            If (Not (Me.GetPartsDataLMultiPGCOMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is the object given to the stateful overload, or Nothing when the
                ' stateless overload started the call.
                RaiseEvent GetPartsDataLMultiPGCOMPCompleted(Me, New GetPartsDataLMultiPGCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes ProdG first like the MultiPG calls but sends no UserName or PassWord elements, so
        ''' the wrapper holds nine children again.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLMultiPGweb", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGweb(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' ProdG is at index 0 and Ft at index 8; no credential values appear anywhere in this
            ' request.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGweb", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Casting Nothing yields Nothing, so a caller must allow for a null DataSet as well as
            ' an empty one.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGwebAsync(ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts GetPartsDataLMultiPGweb without blocking and reports through
        ''' GetPartsDataLMultiPGwebCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGwebOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGwebOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGwebOperationCompleted
            End If
            ' Same nine values, same order, plus the cached callback and the caller's userState.
            Me.InvokeAsync("GetPartsDataLMultiPGweb", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGwebOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Translates the framework completion into the operation's own event args type.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGwebOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGwebCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args are built from the four completion values only; the sent parameters are
                ' not included, so userState is the only way back to them.
                RaiseEvent GetPartsDataLMultiPGwebCompleted(Me, New GetPartsDataLMultiPGwebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine-parameter ProdG form with no credentials, like GetPartsDataLMultiPGweb, but bound
        ''' to the GetPartsDataLMultiPGwebCOMP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLMultiPGwebCOMP", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGwebCOMP(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' The name string must stay identical to the function name for Invoke to find this
            ' stub.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGwebCOMP", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Returns the DataSet carried as the single response value.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Convenience overload that supplies Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebCOMPAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGwebCOMPAsync(ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own delegate field and event, so callbacks for this operation never mix with
        ''' those of GetPartsDataLMultiPGweb.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebCOMPAsync(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' The delegate is created once and reused by every later call of this operation.
            If (Me.GetPartsDataLMultiPGwebCOMPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGwebCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGwebCOMPOperationCompleted
            End If
            ' Values are sent in declared order, ProdG first and Ft last.
            Me.InvokeAsync("GetPartsDataLMultiPGwebCOMP", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGwebCOMPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for GetPartsDataLMultiPGwebCOMP.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGwebCOMPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGwebCOMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when the asynchronous call began.
                RaiseEvent GetPartsDataLMultiPGwebCOMPCompleted(Me, New GetPartsDataLMultiPGwebCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends GetPartsDataLMultiPGwebCOMP with a tenth string, MK, which the wrapped binding
        ''' serializes as a final element named MK after Ft.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLMultiPGwebCOMPV7", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGwebCOMPV7(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal MK As String) As System.Data.DataSet
            ' MK takes index 9. The server receives it as one more child of the wrapper element,
            ' so the parameter name must stay MK.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGwebCOMPV7", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, MK})
            ' Even with the extra input the response still holds one return value, read from index
            ' 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes all ten values on unchanged, with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebCOMPV7Async(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal MK As String)
            Me.GetPartsDataLMultiPGwebCOMPV7Async(ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, MK, Nothing)
        End Sub
        
        ''' <summary>
        ''' Ten-value asynchronous form; MK is carried through to InvokeAsync in the same position
        ''' as in the blocking call.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGwebCOMPV7Async(ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal MK As String, ByVal userState As Object)
            ' Lazy one-time creation of this operation's completion delegate.
            If (Me.GetPartsDataLMultiPGwebCOMPV7OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGwebCOMPV7OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGwebCOMPV7OperationCompleted
            End If
            ' The array has ten entries here against nine in the otherwise matching
            ' GetPartsDataLMultiPGwebCOMPAsync.
            Me.InvokeAsync("GetPartsDataLMultiPGwebCOMPV7", New Object() {ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, MK}, Me.GetPartsDataLMultiPGwebCOMPV7OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the untyped completion argument into the GetPartsDataLMultiPGwebCOMPV7Completed
        ''' event.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGwebCOMPV7OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGwebCOMPV7CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded as received, so index 0 holds the DataSet on success.
                RaiseEvent GetPartsDataLMultiPGwebCOMPV7Completed(Me, New GetPartsDataLMultiPGwebCOMPV7CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns to the SubPg-first layout with nine parameters and no credentials, bound to the
        ''' GetPartsDataLCOMP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLCOMP", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLCOMP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' SubPg at index 0, EngS at index 4 as a Double, Ft at index 8.
            Dim results() As Object = Me.Invoke("GetPartsDataLCOMP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Same cast as every other blocking call here; a null response value comes back as
            ' Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Calls the stateful overload with Nothing.
        ''' </summary>
        Public Overloads Sub GetPartsDataLCOMPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLCOMPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetPartsDataLCOMP; completion is reported through
        ''' GetPartsDataLCOMPCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLCOMPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLCOMPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLCOMPOperationCompleted = AddressOf Me.OnGetPartsDataLCOMPOperationCompleted
            End If
            ' The same nine values as the blocking call, followed by the cached callback and
            ' userState.
            Me.InvokeAsync("GetPartsDataLCOMP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLCOMPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reached through GetPartsDataLCOMPOperationCompleted when the request ends.
        ''' </summary>
        Private Sub OnGetPartsDataLCOMPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLCOMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args type is specific to this operation, so a subscriber to another
                ' operation's event never receives this result.
                RaiseEvent GetPartsDataLCOMPCompleted(Me, New GetPartsDataLCOMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SubPg-first form with MK added at the end, making ten elements in the wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLCOMPv7", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLCOMPv7(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal MK As String) As System.Data.DataSet
            ' MK is sent at index 9, after Ft, exactly as in GetPartsDataLMultiPGwebCOMPV7, which
            ' differs only in sending ProdG where this sends SubPg.
            Dim results() As Object = Me.Invoke("GetPartsDataLCOMPv7", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, MK})
            ' Single-value response cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Ten-value forwarding overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLCOMPv7Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal MK As String)
            Me.GetPartsDataLCOMPv7Async(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, MK, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts GetPartsDataLCOMPv7 asynchronously with the caller's userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLCOMPv7Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal MK As String, ByVal userState As Object)
            If (Me.GetPartsDataLCOMPv7OperationCompleted Is Nothing) Then
                Me.GetPartsDataLCOMPv7OperationCompleted = AddressOf Me.OnGetPartsDataLCOMPv7OperationCompleted
            End If
            ' The ten-element array must keep MK last so both paths serialize the same message.
            Me.InvokeAsync("GetPartsDataLCOMPv7", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, MK}, Me.GetPartsDataLCOMPv7OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsDataLCOMPv7.
        ''' </summary>
        Private Sub OnGetPartsDataLCOMPv7OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLCOMPv7CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards all four completion values unchanged.
                RaiseEvent GetPartsDataLCOMPv7Completed(Me, New GetPartsDataLCOMPv7CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine-parameter SubPg-first operation bound to the GetPartsDataL action. Its parameter
        ''' list is the same one shared by the SUPP, LCOMP, LAP, LUP and LECP variants.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataL", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Values are sent in declared order; StYr and EdYr are strings and are passed exactly
            ' as given, with no format check here.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Returns the DataSet from index 0 of the response values.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Stateless overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form that reports through GetPartsDataLCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' One delegate per operation, created on first use.
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            ' Mirrors the blocking call's nine-value array.
            Me.InvokeAsync("GetPartsDataL", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked when GetPartsDataL finishes asynchronously.
        ''' </summary>
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers receive the response array, any Error, the Cancelled flag and the
                ' original userState.
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same nine-parameter layout as GetPartsDataL, sent to the GetPartsDataLAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLAP", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLAP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' The name string matches the function name so Invoke can resolve the stub.
            Dim results() As Object = Me.Invoke("GetPartsDataLAP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Single return value, cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLAPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts GetPartsDataLAP and returns at once.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLAPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLAPOperationCompleted = AddressOf Me.OnGetPartsDataLAPOperationCompleted
            End If
            ' Same nine values and order as the blocking call.
            Me.InvokeAsync("GetPartsDataLAP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLAPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsDataLAP.
        ''' </summary>
        Private Sub OnGetPartsDataLAPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when GetPartsDataLAPCompleted has at least one handler.
                RaiseEvent GetPartsDataLAPCompleted(Me, New GetPartsDataLAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same nine-parameter layout again, sent to the GetPartsDataLUP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLUP", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLUP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' EngS is boxed as a Double at index 4; special values go out in XML form, so positive
            ' infinity is written as INF.
            Dim results() As Object = Me.Invoke("GetPartsDataLUP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Returns the DataSet held at index 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Stateless overload that forwards Nothing.
        ''' </summary>
        Public Overloads Sub GetPartsDataLUPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLUPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetPartsDataLUP with the caller's userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLUPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLUPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLUPOperationCompleted = AddressOf Me.OnGetPartsDataLUPOperationCompleted
            End If
            ' Sends the same array the blocking call sends.
            Me.InvokeAsync("GetPartsDataLUP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLUPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsDataLUP.
        ''' </summary>
        Private Sub OnGetPartsDataLUPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLUPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the args from the four completion values and raises the event.
                RaiseEvent GetPartsDataLUPCompleted(Me, New GetPartsDataLUPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Final nine-parameter SubPg-first operation, bound to the GetPartsDataLECP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLECP", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLECP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' SubPg at index 0 through Ft at index 8, as in GetPartsDataL.
            Dim results() As Object = Me.Invoke("GetPartsDataLECP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' A null response value gives Nothing; any other type throws InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLECPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLECPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts GetPartsDataLECP without blocking; the result arrives through
        ''' GetPartsDataLECPCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLECPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLECPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLECPOperationCompleted = AddressOf Me.OnGetPartsDataLECPOperationCompleted
            End If
            ' Nine values in declared order, plus the cached callback and userState.
            Me.InvokeAsync("GetPartsDataLECP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLECPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsDataLECP.
        ''' </summary>
        Private Sub OnGetPartsDataLECPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLECPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with every operation here, an Error or Cancelled result still raises the
                ' event, so handlers must check those flags before reading Results.
                RaiseEvent GetPartsDataLECPCompleted(Me, New GetPartsDataLECPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
