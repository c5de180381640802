' Calls a remote SOAP service over HTTP for the client program, exposing most operations in three
' forms. The first is a blocking function that calls Invoke and casts the first returned object to
' the declared result type. The second is a pair of Async overloads that queue the same request
' through InvokeAsync. The third is a private handler that turns the base class's completion
' arguments into an operation-specific event. Every async overload that takes a userState stores
' its handler in a per-operation delegate field on first use and reuses it afterwards, and each
' handler raises its event only when something has subscribed. Arguments travel as object arrays
' whose order must follow the parameters of the matching blocking function, and replies come back
' as DataSet, String, VerInfo or response objects.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Queues the GetSuppPref request with SubGrp first and CustCode second. userState is
        ''' handed back unchanged in the completion event, so a caller running several lookups at
        ''' once can tell which one finished.
        ''' </summary>
        Public Overloads Sub GetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String, ByVal userState As Object)
            ' The delegate is built only on the first call and kept in the field, so later calls
            ' reuse one handler instead of allocating a new delegate each time.
            If (Me.GetSuppPrefOperationCompleted Is Nothing) Then
                Me.GetSuppPrefOperationCompleted = AddressOf Me.OnGetSuppPrefOperationCompleted
            End If
            ' InvokeAsync returns at once. The reply, a fault or a cancellation reaches
            ' OnGetSuppPrefOperationCompleted later through the delegate passed here.
            Me.InvokeAsync("GetSuppPref", New Object() {SubGrp, CustCode}, Me.GetSuppPrefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion from the base class and forwards it as GetSuppPrefCompleted,
        ''' carrying the raw result array, any error, the cancelled flag and the caller's userState.
        ''' </summary>
        Private Sub OnGetSuppPrefOperationCompleted(ByVal arg As Object)
            ' GetSuppPrefCompletedEvent is the hidden backing field Visual Basic creates for the
            ' GetSuppPrefCompleted event. It is Nothing while no handler is attached, so without
            ' subscribers the completion is dropped and no event arguments are built.
            If (Not (Me.GetSuppPrefCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync hands its callback an
                ' InvokeCompletedEventArgs. The parameter is typed Object only to fit the callback
                ' delegate's signature.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded next to Results, so a subscriber should check
                ' them before reading any result.
                RaiseEvent GetSuppPrefCompleted(Me, New GetSuppPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute sets the SOAPAction header, uses literal serialization, and wraps the
        ''' parameters in an element named after the operation in the request namespace. Both
        ''' strings must match the service's contract.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/GetTm", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTm() As System.Data.DataSet
            ' New Object(-1) {} has upper bound -1 and so zero elements, meaning the request body
            ' carries no parameters. Invoke blocks until the reply arrives and throws a
            ' SoapException if the service returns a fault.
            Dim results() As Object = Me.Invoke("GetTm", New Object(-1) {})
            ' With the wrapped style the return value is the first element of the result array. If
            ' the service sends no DataSet, CType of Nothing yields Nothing, so callers must allow
            ' for a null result.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, which leaves the completion event with no token to tell
        ''' overlapping GetTm calls apart.
        ''' </summary>
        Public Overloads Sub GetTmAsync()
            Me.GetTmAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetTmAsync(ByVal userState As Object)
            ' The handler field is shared by every GetTm call on this instance. It is filled once,
            ' and later calls only read it.
            If (Me.GetTmOperationCompleted Is Nothing) Then
                Me.GetTmOperationCompleted = AddressOf Me.OnGetTmOperationCompleted
            End If
            ' Zero parameters, as in the blocking GetTm. The same handler serves every pending
            ' GetTm call, and calls are told apart only by their userState.
            Me.InvokeAsync("GetTm", New Object(-1) {}, Me.GetTmOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTmOperationCompleted(ByVal arg As Object)
            ' Because the event is raised only when subscribed, a GetTmAsync call started before
            ' any handler is attached completes silently. Attach GetTmCompleted before starting
            ' the call.
            If (Not (Me.GetTmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result array is passed unopened, so casting its first element to DataSet is
                ' left to the event arguments or the subscriber.
                RaiseEvent GetTmCompleted(Me, New GetTmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same action and namespace layout as GetTm, with only the operation name changed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/GetYear", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetYear(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double) As System.Data.DataSet
            ' engs is a Double here, so it is serialized as a number, whereas GetYears sends its
            ' engs as text. For example, 1.6 goes out as a numeric value here and as the string
            ' "1.6" in GetYears.
            Dim results() As Object = Me.Invoke("GetYear", New Object() {mfg, modl, smod, engs})
            ' A missing DataSet in the reply becomes Nothing rather than an empty DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetYearAsync(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double)
            ' Forwards to the five-argument overload with Nothing as userState.
            Me.GetYearAsync(mfg, modl, smod, engs, Nothing)
        End Sub
        
        Public Overloads Sub GetYearAsync(ByVal mfg As String, ByVal modl As String, ByVal smod As String, ByVal engs As Double, ByVal userState As Object)
            ' The first GetYearAsync call on an instance creates the delegate, and every later
            ' call reuses it.
            If (Me.GetYearOperationCompleted Is Nothing) Then
                Me.GetYearOperationCompleted = AddressOf Me.OnGetYearOperationCompleted
            End If
            ' The array order must follow the blocking GetYear's parameter list. The base class
            ' matches array items to that method's parameters by position, so swapping modl and
            ' smod would send each value under the other's element name.
            Me.InvokeAsync("GetYear", New Object() {mfg, modl, smod, engs}, Me.GetYearOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetYearOperationCompleted(ByVal arg As Object)
            ' Builds GetYearCompletedEventArgs only when a subscriber exists. Otherwise the reply,
            ' or any error it carried, is discarded.
            If (Not (Me.GetYearCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetYearCompleted(Me, New GetYearCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The wrapped element is named GetYears, so this is a separate operation from GetYear even
        ''' though both take four arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/GetYears", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetYears(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String) As System.Data.DataSet
            ' The second parameter is named model here, not modl as in GetYear. Element names come
            ' from this function's parameter names, so the two operations send that argument under
            ' different names.
            Dim results() As Object = Me.Invoke("GetYears", New Object() {mfg, model, smod, engs})
            ' The first result element is cast to DataSet; a reply with no DataSet gives Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetYearsAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String)
            ' Convenience overload that supplies Nothing for userState.
            Me.GetYearsAsync(mfg, model, smod, engs, Nothing)
        End Sub
        
        Public Overloads Sub GetYearsAsync(ByVal mfg As String, ByVal model As String, ByVal smod As String, ByVal engs As String, ByVal userState As Object)
            ' Lazily binds OnGetYearsOperationCompleted once per instance.
            If (Me.GetYearsOperationCompleted Is Nothing) Then
                Me.GetYearsOperationCompleted = AddressOf Me.OnGetYearsOperationCompleted
            End If
            ' All four values are strings in the order mfg, model, smod, engs, matching the
            ' blocking GetYears.
            Me.InvokeAsync("GetYears", New Object() {mfg, model, smod, engs}, Me.GetYearsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetYearsOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to GetYearsCompleted, the completion ends here.
            If (Not (Me.GetYearsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetYearsCompleted(Me, New GetYearsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one string and returns one string, so whatever structure request or the reply
        ''' carries is not checked on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/PartLookup", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartLookup(ByVal request As String) As String
            ' The whole request travels as the single request element of the PartLookup wrapper.
            Dim results() As Object = Me.Invoke("PartLookup", New Object() {request})
            ' A reply with no value becomes Nothing, which differs from an empty string, so
            ' callers testing the result should handle both.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PartLookupAsync(ByVal request As String)
            ' Passes Nothing as userState to the two-argument overload.
            Me.PartLookupAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub PartLookupAsync(ByVal request As String, ByVal userState As Object)
            ' The handler delegate is created on the first PartLookupAsync call only.
            If (Me.PartLookupOperationCompleted Is Nothing) Then
                Me.PartLookupOperationCompleted = AddressOf Me.OnPartLookupOperationCompleted
            End If
            ' The completion for this call arrives through OnPartLookupOperationCompleted with the
            ' same userState given here.
            Me.InvokeAsync("PartLookup", New Object() {request}, Me.PartLookupOperationCompleted, userState)
        End Sub
        
        Private Sub OnPartLookupOperationCompleted(ByVal arg As Object)
            ' PartLookupCompleted is raised only if a handler is attached at the moment the call
            ' completes.
            If (Not (Me.PartLookupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PartLookupCompleted(Me, New PartLookupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same string-in, string-out shape as PartLookup, but a distinct operation and SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/PartsPost", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartsPost(ByVal request As String) As String
            ' Blocks the calling thread until the reply or a fault arrives.
            Dim results() As Object = Me.Invoke("PartsPost", New Object() {request})
            ' The first result element is the returned string, or Nothing when the reply carries
            ' none.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PartsPostAsync(ByVal request As String)
            ' Uses Nothing as userState.
            Me.PartsPostAsync(request, Nothing)
        End Sub
        
        Public Overloads Sub PartsPostAsync(ByVal request As String, ByVal userState As Object)
            ' Reuses one delegate for all PartsPostAsync calls on this instance.
            If (Me.PartsPostOperationCompleted Is Nothing) Then
                Me.PartsPostOperationCompleted = AddressOf Me.OnPartsPostOperationCompleted
            End If
            ' The request is sent as the only element of the PartsPost wrapper.
            Me.InvokeAsync("PartsPost", New Object() {request}, Me.PartsPostOperationCompleted, userState)
        End Sub
        
        Private Sub OnPartsPostOperationCompleted(ByVal arg As Object)
            ' Subscribers to PartsPostCompleted see Error and Cancelled before any result.
            If (Not (Me.PartsPostCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PartsPostCompleted(Me, New PartsPostCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameterless operation that returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/PrefReport", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PrefReport() As System.Data.DataSet
            ' Sends an empty parameter array, since New Object(-1) {} has no elements.
            Dim results() As Object = Me.Invoke("PrefReport", New Object(-1) {})
            ' A reply without a DataSet gives Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub PrefReportAsync()
            ' Supplies Nothing as userState.
            Me.PrefReportAsync(Nothing)
        End Sub
        
        Public Overloads Sub PrefReportAsync(ByVal userState As Object)
            ' The first PrefReportAsync call binds the handler, and later calls share it.
            If (Me.PrefReportOperationCompleted Is Nothing) Then
                Me.PrefReportOperationCompleted = AddressOf Me.OnPrefReportOperationCompleted
            End If
            ' No arguments are sent; overlapping calls are distinguished only by userState.
            Me.InvokeAsync("PrefReport", New Object(-1) {}, Me.PrefReportOperationCompleted, userState)
        End Sub
        
        Private Sub OnPrefReportOperationCompleted(ByVal arg As Object)
            ' The completion is discarded when PrefReportCompleted has no handlers.
            If (Not (Me.PrefReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PrefReportCompleted(Me, New PrefReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameterless DataSet operation with the same layout as PrefReport.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/PrefUnused", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PrefUnused() As System.Data.DataSet
            ' Zero-length argument array, so the wrapper element is sent empty.
            Dim results() As Object = Me.Invoke("PrefUnused", New Object(-1) {})
            ' Returns Nothing if the reply carries no DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub PrefUnusedAsync()
            ' Delegates with a Nothing userState.
            Me.PrefUnusedAsync(Nothing)
        End Sub
        
        Public Overloads Sub PrefUnusedAsync(ByVal userState As Object)
            ' Creates the completion delegate once and keeps it in PrefUnusedOperationCompleted.
            If (Me.PrefUnusedOperationCompleted Is Nothing) Then
                Me.PrefUnusedOperationCompleted = AddressOf Me.OnPrefUnusedOperationCompleted
            End If
            ' The result reaches the caller only through the PrefUnusedCompleted event.
            Me.InvokeAsync("PrefUnused", New Object(-1) {}, Me.PrefUnusedOperationCompleted, userState)
        End Sub
        
        Private Sub OnPrefUnusedOperationCompleted(ByVal arg As Object)
            ' Raises PrefUnusedCompleted only when a handler is attached.
            If (Not (Me.PrefUnusedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PrefUnusedCompleted(Me, New PrefUnusedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the DataSet and String operations, the reply is read by the XML serializer into a
        ''' VerInfo object from the response element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/VersionCheck", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCheck() As VerInfo
            ' Sends no arguments.
            Dim results() As Object = Me.Invoke("VersionCheck", New Object(-1) {})
            ' The cast succeeds because Invoke deserializes the first result into this function's
            ' declared return type, VerInfo. A reply without that element gives Nothing.
            Return CType(results(0),VerInfo)
        End Function
        
        Public Overloads Sub VersionCheckAsync()
            ' Calls the userState overload with Nothing.
            Me.VersionCheckAsync(Nothing)
        End Sub
        
        Public Overloads Sub VersionCheckAsync(ByVal userState As Object)
            ' Binds OnVersionCheckOperationCompleted on first use.
            If (Me.VersionCheckOperationCompleted Is Nothing) Then
                Me.VersionCheckOperationCompleted = AddressOf Me.OnVersionCheckOperationCompleted
            End If
            ' The VerInfo result is delivered later inside VersionCheckCompletedEventArgs.
            Me.InvokeAsync("VersionCheck", New Object(-1) {}, Me.VersionCheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionCheckOperationCompleted(ByVal arg As Object)
            ' Builds and raises the event only if a handler is attached.
            If (Not (Me.VersionCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersionCheckCompleted(Me, New VersionCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SaveParam sends UserName and Password as ordinary parameters in the body of every
        ''' request, next to Keycode and Dat. The answer comes back as a DalnoRenResponse object,
        ''' not a bare string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/SaveParam", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveParam(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String) As DalnoRenResponse
            ' The array order UserName, Password, Keycode, Dat must stay aligned with this
            ' function's parameters, because values are serialized by position under these
            ' parameter names.
            Dim results() As Object = Me.Invoke("SaveParam", New Object() {UserName, Password, Keycode, Dat})
            ' The response object is deserialized from the first result element, and a missing one
            ' yields Nothing.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub SaveParamAsync(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String)
            ' Passes Nothing as userState.
            Me.SaveParamAsync(UserName, Password, Keycode, Dat, Nothing)
        End Sub
        
        Public Overloads Sub SaveParamAsync(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String, ByVal userState As Object)
            ' Lazily creates the SaveParam completion delegate once per instance.
            If (Me.SaveParamOperationCompleted Is Nothing) Then
                Me.SaveParamOperationCompleted = AddressOf Me.OnSaveParamOperationCompleted
            End If
            ' Sends the same four values, in the same order, as the blocking SaveParam.
            Me.InvokeAsync("SaveParam", New Object() {UserName, Password, Keycode, Dat}, Me.SaveParamOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveParamOperationCompleted(ByVal arg As Object)
            ' Forwards the response only when SaveParamCompleted has a handler.
            If (Not (Me.SaveParamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveParamCompleted(Me, New SaveParamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a DataSet for UserName and Password. LoadParam, by contrast, adds KeyCode and
        ''' returns a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/LoadParams", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadParams(ByVal UserName As String, ByVal Password As String) As System.Data.DataSet
            ' The two credentials are the only arguments.
            Dim results() As Object = Me.Invoke("LoadParams", New Object() {UserName, Password})
            ' A reply without a DataSet becomes Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LoadParamsAsync(ByVal UserName As String, ByVal Password As String)
            ' Supplies Nothing as userState.
            Me.LoadParamsAsync(UserName, Password, Nothing)
        End Sub
        
        Public Overloads Sub LoadParamsAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            ' The handler delegate is bound on the first LoadParamsAsync call.
            If (Me.LoadParamsOperationCompleted Is Nothing) Then
                Me.LoadParamsOperationCompleted = AddressOf Me.OnLoadParamsOperationCompleted
            End If
            ' Argument order matches the blocking LoadParams.
            Me.InvokeAsync("LoadParams", New Object() {UserName, Password}, Me.LoadParamsOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadParamsOperationCompleted(ByVal arg As Object)
            ' The completion is dropped if nobody subscribed to LoadParamsCompleted.
            If (Not (Me.LoadParamsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadParamsCompleted(Me, New LoadParamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three string arguments, returning a single string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/LoadParam", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadParam(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String) As String
            ' KeyCode goes third, after the credentials, matching the parameter order.
            Dim results() As Object = Me.Invoke("LoadParam", New Object() {UserName, Password, KeyCode})
            ' Returns Nothing when the reply has no value, which is distinct from an empty string.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadParamAsync(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String)
            ' Forwards with a Nothing userState.
            Me.LoadParamAsync(UserName, Password, KeyCode, Nothing)
        End Sub
        
        Public Overloads Sub LoadParamAsync(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String, ByVal userState As Object)
            ' Shares one completion delegate across all LoadParamAsync calls.
            If (Me.LoadParamOperationCompleted Is Nothing) Then
                Me.LoadParamOperationCompleted = AddressOf Me.OnLoadParamOperationCompleted
            End If
            ' The result is delivered through LoadParamCompleted.
            Me.InvokeAsync("LoadParam", New Object() {UserName, Password, KeyCode}, Me.LoadParamOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadParamOperationCompleted(ByVal arg As Object)
            ' Raises LoadParamCompleted only when subscribed.
            If (Not (Me.LoadParamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadParamCompleted(Me, New LoadParamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five string arguments, with the message fields MailTo, Subject and Body following the
        ''' credentials. The outcome is returned as a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/SendEMail", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEMail(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String) As String
            ' Array order must match the parameter list, or Subject and Body would be sent under
            ' each other's element names.
            Dim results() As Object = Me.Invoke("SendEMail", New Object() {UserName, Password, MailTo, Subject, Body})
            ' The returned string, or Nothing if the reply carries none.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SendEMailAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String)
            ' Passes Nothing as userState.
            Me.SendEMailAsync(UserName, Password, MailTo, Subject, Body, Nothing)
        End Sub
        
        Public Overloads Sub SendEMailAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal userState As Object)
            ' Creates the SendEMail delegate once and reuses it.
            If (Me.SendEMailOperationCompleted Is Nothing) Then
                Me.SendEMailOperationCompleted = AddressOf Me.OnSendEMailOperationCompleted
            End If
            ' Sends the same five values as the blocking SendEMail.
            Me.InvokeAsync("SendEMail", New Object() {UserName, Password, MailTo, Subject, Body}, Me.SendEMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEMailOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler exists.
            If (Not (Me.SendEMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEMailCompleted(Me, New SendEMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like SendEMail, but with a sixth string, Attachm, placed after Body. Whatever the caller
        ''' puts in it travels as plain text inside the same request element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/SendEMailAT", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEMailAT(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String) As String
            ' Six arguments, in the order declared by this function.
            Dim results() As Object = Me.Invoke("SendEMailAT", New Object() {UserName, Password, MailTo, Subject, Body, Attachm})
            ' The returned string, or Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SendEMailATAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String)
            ' Forwards with a Nothing userState.
            Me.SendEMailATAsync(UserName, Password, MailTo, Subject, Body, Attachm, Nothing)
        End Sub
        
        Public Overloads Sub SendEMailATAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String, ByVal userState As Object)
            ' Binds OnSendEMailATOperationCompleted on first use.
            If (Me.SendEMailATOperationCompleted Is Nothing) Then
                Me.SendEMailATOperationCompleted = AddressOf Me.OnSendEMailATOperationCompleted
            End If
            ' Array order matches the blocking SendEMailAT, with Attachm last.
            Me.InvokeAsync("SendEMailAT", New Object() {UserName, Password, MailTo, Subject, Body, Attachm}, Me.SendEMailATOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEMailATOperationCompleted(ByVal arg As Object)
            ' Raises SendEMailATCompleted only when a handler is attached.
            If (Not (Me.SendEMailATCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEMailATCompleted(Me, New SendEMailATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UpACParams sends SybemexCode and PS in that order and answers with a DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/UpACParams", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpACParams(ByVal SybemexCode As String, ByVal PS As String) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UpACParams", New Object() {SybemexCode, PS})
            ' The first result element is cast to the response type, and Nothing comes back if the
            ' reply has none.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpACParamsAsync(ByVal SybemexCode As String, ByVal PS As String)
            ' Supplies Nothing as userState.
            Me.UpACParamsAsync(SybemexCode, PS, Nothing)
        End Sub
        
        Public Overloads Sub UpACParamsAsync(ByVal SybemexCode As String, ByVal PS As String, ByVal userState As Object)
            ' Creates the UpACParams delegate only once per instance.
            If (Me.UpACParamsOperationCompleted Is Nothing) Then
                Me.UpACParamsOperationCompleted = AddressOf Me.OnUpACParamsOperationCompleted
            End If
            ' Sends SybemexCode and PS in the same order as the blocking call.
            Me.InvokeAsync("UpACParams", New Object() {SybemexCode, PS}, Me.UpACParamsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpACParamsOperationCompleted(ByVal arg As Object)
            ' Forwards the completion only to existing subscribers.
            If (Not (Me.UpACParamsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpACParamsCompleted(Me, New UpACParamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single clsSuppPrefs argument is serialized by the XML serializer from its public
        ''' fields and properties into one element named prfs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/UpdatePrefs", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePrefs(ByVal prfs As clsSuppPrefs) As DalnoRenResponse
            ' The object is passed as it stands; nothing here checks or fills its members before
            ' sending.
            Dim results() As Object = Me.Invoke("UpdatePrefs", New Object() {prfs})
            ' Returns the response object, or Nothing if the reply has none.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdatePrefsAsync(ByVal prfs As clsSuppPrefs)
            ' Forwards with a Nothing userState.
            Me.UpdatePrefsAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdatePrefsAsync(ByVal prfs As clsSuppPrefs, ByVal userState As Object)
            ' Binds the UpdatePrefs handler on first use.
            If (Me.UpdatePrefsOperationCompleted Is Nothing) Then
                Me.UpdatePrefsOperationCompleted = AddressOf Me.OnUpdatePrefsOperationCompleted
            End If
            ' The prfs object is serialized when the request is sent.
            Me.InvokeAsync("UpdatePrefs", New Object() {prfs}, Me.UpdatePrefsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePrefsOperationCompleted(ByVal arg As Object)
            ' UpdatePrefsCompleted is raised only when subscribed.
            If (Not (Me.UpdatePrefsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdatePrefsCompleted(Me, New UpdatePrefsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as UpdatePrefs but takes clsSuppPrefsNew, so the two operations send
        ''' different types under the same element name, prfs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/UpdatePrefsNew", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePrefsNew(ByVal prfs As clsSuppPrefsNew) As DalnoRenResponse
            ' One argument, the clsSuppPrefsNew instance.
            Dim results() As Object = Me.Invoke("UpdatePrefsNew", New Object() {prfs})
            ' The response object from the first result element, or Nothing.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdatePrefsNewAsync(ByVal prfs As clsSuppPrefsNew)
            ' Passes Nothing as userState.
            Me.UpdatePrefsNewAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdatePrefsNewAsync(ByVal prfs As clsSuppPrefsNew, ByVal userState As Object)
            ' Creates the UpdatePrefsNew delegate once.
            If (Me.UpdatePrefsNewOperationCompleted Is Nothing) Then
                Me.UpdatePrefsNewOperationCompleted = AddressOf Me.OnUpdatePrefsNewOperationCompleted
            End If
            ' The result arrives through UpdatePrefsNewCompleted.
            Me.InvokeAsync("UpdatePrefsNew", New Object() {prfs}, Me.UpdatePrefsNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePrefsNewOperationCompleted(ByVal arg As Object)
            ' The completion is dropped if no handler is attached.
            If (Not (Me.UpdatePrefsNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdatePrefsNewCompleted(Me, New UpdatePrefsNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a clsSuppEmail under the parameter name prfs, the same element name the two
        ''' preference updates use.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/UpdateSuppWeb", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateSuppWeb(ByVal prfs As clsSuppEmail) As DalnoRenResponse
            ' The clsSuppEmail object is the only argument and is serialized from its public
            ' members.
            Dim results() As Object = Me.Invoke("UpdateSuppWeb", New Object() {prfs})
            ' The response object is cast from the first result element; Nothing is returned if
            ' the reply has none.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateSuppWebAsync(ByVal prfs As clsSuppEmail)
            ' Forwards to the two-argument overload with Nothing as userState.
            Me.UpdateSuppWebAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdateSuppWebAsync(ByVal prfs As clsSuppEmail, ByVal userState As Object)
            ' The delegate stored here is the only route by which an UpdateSuppWeb reply reaches
            ' code on this instance.
            If (Me.UpdateSuppWebOperationCompleted Is Nothing) Then
                Me.UpdateSuppWebOperationCompleted = AddressOf Me.OnUpdateSuppWebOperationCompleted
            End If
            ' InvokeAsync returns immediately; the response object arrives later through the
            ' delegate held in UpdateSuppWebOperationCompleted.
            Me.InvokeAsync("UpdateSuppWeb", New Object() {prfs}, Me.UpdateSuppWebOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
