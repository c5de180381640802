' Wraps a SOAP web service for client code. Each remote operation gets a blocking function, two
' async overloads and a private completion handler, and these share one lazily created callback
' field per operation. The blocking function passes the operation name and an argument array to
' the inherited Invoke. Invoke serialises a wrapped, literal request using the SoapDocumentMethod
' attribute, waits for the reply, and returns values whose first element is cast to a DataSet or
' XmlNode. The async overloads go through InvokeAsync with that shared callback, and the handler
' turns the library's InvokeCompletedEventArgs into an operation-specific completed event.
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
        ''' The first attribute argument becomes the SOAPAction header, and Wrapped style puts the
        ''' parameters inside a request element named after the operation in the given namespace.
        ''' Both must stay in step with the service description.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetDatQ", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatQ(ByVal UserName As String, ByVal Password As String, ByVal V As String) As System.Data.DataSet
            ' Invoke finds the attributed method by the name passed here, so the string must equal
            ' this function's name. The three values are written as UserName, Password and V
            ' elements in array order, and a SOAP fault or transport failure is thrown from this
            ' call.
            Dim results() As Object = Me.Invoke("GetDatQ", New Object() {UserName, Password, V})
            ' Element 0 holds the operation's return value. A nil result reaches the caller as
            ' Nothing, because CType of Nothing to a reference type yields Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Overload for callers that need no correlation token; it forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal V As String)
            Me.GetDatQAsync(UserName, Password, V, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once without waiting for the reply. The outcome arrives only through the
        ''' GetDatQCompleted event, so handlers must be attached before the reply comes back or the
        ''' result is lost.
        ''' </summary>
        Public Overloads Sub GetDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal V As String, ByVal userState As Object)
            ' The delegate is created on first use and then kept, so later async GetDatQ calls on
            ' this proxy instance reuse the same callback object.
            If (Me.GetDatQOperationCompleted Is Nothing) Then
                Me.GetDatQOperationCompleted = AddressOf Me.OnGetDatQOperationCompleted
            End If
            ' userState comes back unchanged in the completed event args. That lets a caller tell
            ' overlapping calls apart, or pass the same object to CancelAsync to cancel just this
            ' call.
            Me.InvokeAsync("GetDatQ", New Object() {UserName, Password, V}, Me.GetDatQOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs as the SendOrPostCallback given to InvokeAsync. The library posts it through the
        ''' AsyncOperation captured when the call started, so in a UI application handlers run on
        ''' the thread that began the call.
        ''' </summary>
        Private Sub OnGetDatQOperationCompleted(ByVal arg As Object)
            ' GetDatQCompletedEvent is the hidden backing field VB creates for the
            ' GetDatQCompleted event. When it is Nothing no handler is attached, and the result,
            ' including any error, is dropped without notice.
            If (Not (Me.GetDatQCompletedEvent) Is Nothing) Then
                ' The library hands this callback an InvokeCompletedEventArgs for calls started
                ' through InvokeAsync, which is the only place this handler is registered.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on as received. A faulted or
                ' cancelled call still raises the event, so handlers must check Error and
                ' Cancelled before reading the result.
                RaiseEvent GetDatQCompleted(Me, New GetDatQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only SysNo and Sec, with no user name or password elements, unlike GetDatQ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetExDets", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExDets(ByVal SysNo As String, ByVal Sec As String) As System.Data.DataSet
            ' Order matters: the serialiser maps array positions to parameter names. Swapping
            ' SysNo and Sec here would send each value under the other's element name.
            Dim results() As Object = Me.Invoke("GetExDets", New Object() {SysNo, Sec})
            ' A nil response becomes Nothing here, just as in GetDatQ.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub GetExDetsAsync(ByVal SysNo As String, ByVal Sec As String)
            Me.GetExDetsAsync(SysNo, Sec, Nothing)
        End Sub
        
        ''' <summary>
        ''' This is the only place the GetExDetsOperationCompleted field is set, so
        ''' OnGetExDetsOperationCompleted is reached only through async calls made via this overload
        ''' or the one above.
        ''' </summary>
        Public Overloads Sub GetExDetsAsync(ByVal SysNo As String, ByVal Sec As String, ByVal userState As Object)
            If (Me.GetExDetsOperationCompleted Is Nothing) Then
                Me.GetExDetsOperationCompleted = AddressOf Me.OnGetExDetsOperationCompleted
            End If
            ' The array must match the synchronous GetExDets signature, because InvokeAsync
            ' resolves the same attributed method by name to build the request.
            Me.InvokeAsync("GetExDets", New Object() {SysNo, Sec}, Me.GetExDetsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetExDets; it does nothing when no GetExDetsCompleted handler is
        ''' attached.
        ''' </summary>
        Private Sub OnGetExDetsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetExDetsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled flow through unchanged, so a failed GetExDets call shows up
                ' only in the event args, never as a thrown exception.
                RaiseEvent GetExDetsCompleted(Me, New GetExDetsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetGroups is the one operation here that returns an XmlNode instead of a DataSet, so
        ''' callers get the result as an XML node and must navigate it themselves. It sends its
        ''' password element as PassWord, while GetDatQ sends Password. XML names are
        ''' case-sensitive, so renaming either parameter changes the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetGroups", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroups(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String) As System.Xml.XmlNode
            ' Nine values go out in signature order. engs is a Double written as an xsd:double
            ' with invariant formatting, so 1.6 is sent as 1.6 even under a culture that uses a
            ' comma as the decimal separator.
            Dim results() As Object = Me.Invoke("GetGroups", New Object() {UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel})
            ' The response element is deserialised to an XmlNode before the cast; a nil result
            ' becomes Nothing.
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, keeping all nine arguments in the same order.
        ''' </summary>
        Public Overloads Sub GetGroupsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String)
            Me.GetGroupsAsync(UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full async form of GetGroups; the tenth parameter, userState, is not sent to the service
        ''' but only returned with the completed event.
        ''' </summary>
        Public Overloads Sub GetGroupsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String, ByVal userState As Object)
            If (Me.GetGroupsOperationCompleted Is Nothing) Then
                Me.GetGroupsOperationCompleted = AddressOf Me.OnGetGroupsOperationCompleted
            End If
            ' The nine-element array must mirror the synchronous GetGroups parameter list exactly,
            ' both in order and in count.
            Me.InvokeAsync("GetGroups", New Object() {UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel}, Me.GetGroupsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetGroupsCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnGetGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result in these args is still the raw object from the reply; the XmlNode
                ' cast happens in the event args type.
                RaiseEvent GetGroupsCompleted(Me, New GetGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SYBEMEXCode alone identifies the request; no credentials go with it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetHOCode", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHOCode(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Even with a single argument, the Wrapped style still builds a request element named
            ' GetHOCode with one child element named SYBEMEXCode.
            Dim results() As Object = Me.Invoke("GetHOCode", New Object() {SYBEMEXCode})
            ' A nil result is returned as Nothing rather than raising an error.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetHOCodeAsync(ByVal SYBEMEXCode As String)
            Me.GetHOCodeAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is filled on the first async GetHOCode call and reused for every
        ''' later one on this instance.
        ''' </summary>
        Public Overloads Sub GetHOCodeAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetHOCodeOperationCompleted Is Nothing) Then
                Me.GetHOCodeOperationCompleted = AddressOf Me.OnGetHOCodeOperationCompleted
            End If
            ' userState stays on the client; only SYBEMEXCode is serialised into the request.
            Me.InvokeAsync("GetHOCode", New Object() {SYBEMEXCode}, Me.GetHOCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetHOCode, reached through the callback stored above.
        ''' </summary>
        Private Sub OnGetHOCodeOperationCompleted(ByVal arg As Object)
            ' With no GetHOCodeCompleted subscriber, the completed result is discarded.
            If (Not (Me.GetHOCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetHOCodeCompleted(Me, New GetHOCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the two credentials and returns a DataSet. Its parameter names, UName and
        ''' PWord, become the element names, so they cannot be aligned with other operations'
        ''' spellings without changing the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetLoginDEC", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal PWord As String) As System.Data.DataSet
            ' UName is sent before PWord, matching the declared parameter order.
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, PWord})
            ' Whatever table layout the service returns is passed through unchanged; no check is
            ' made on its contents.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal PWord As String)
            Me.GetLoginDECAsync(UName, PWord, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of GetLoginDEC; the credentials travel in the request body just as in the
        ''' blocking call.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal PWord As String, ByVal userState As Object)
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            ' The same cached callback serves every pending GetLoginDEC call, and userState is
            ' what distinguishes them in the event.
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, PWord}, Me.GetLoginDECOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            ' Completion is dropped silently when GetLoginDECCompleted has no handlers.
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed login call arrives as a populated Error or an empty result, depending
                ' on how the service replied.
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the single Vid value and returns the reply as a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetNew", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNew(ByVal Vid As String) As System.Data.DataSet
            ' Invoke blocks the calling thread until the reply arrives or the proxy's timeout
            ' expires.
            Dim results() As Object = Me.Invoke("GetNew", New Object() {Vid})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetNewAsync(ByVal Vid As String)
            Me.GetNewAsync(Vid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern, kept in GetNewOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetNewAsync(ByVal Vid As String, ByVal userState As Object)
            If (Me.GetNewOperationCompleted Is Nothing) Then
                Me.GetNewOperationCompleted = AddressOf Me.OnGetNewOperationCompleted
            End If
            ' InvokeAsync returns immediately; any transport error is reported later through
            ' GetNewCompleted rather than thrown here.
            Me.InvokeAsync("GetNew", New Object() {Vid}, Me.GetNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetNew, registered only by the overload above.
        ''' </summary>
        Private Sub OnGetNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Result, error and cancellation state are passed to subscribers without being
                ' examined.
                RaiseEvent GetNewCompleted(Me, New GetNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mixes types: V and St are Integer and are written as xsd:int, while Mc and Pg are
        ''' strings. Under Option Strict Off a Long argument narrows implicitly, so passing
        ''' 3000000000 for V throws OverflowException before any request is built.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetNote", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNote(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String) As System.Data.DataSet
            ' Four values in signature order: Mc, V, St, Pg.
            Dim results() As Object = Me.Invoke("GetNote", New Object() {Mc, V, St, Pg})
            ' Returns Nothing when the reply carries a nil result.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetNoteAsync(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String)
            Me.GetNoteAsync(Mc, V, St, Pg, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Integer parameters are already converted when this overload is called, so overflow
        ''' also surfaces here synchronously, not in the event.
        ''' </summary>
        Public Overloads Sub GetNoteAsync(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String, ByVal userState As Object)
            If (Me.GetNoteOperationCompleted Is Nothing) Then
                Me.GetNoteOperationCompleted = AddressOf Me.OnGetNoteOperationCompleted
            End If
            ' The array order must match the synchronous GetNote declaration.
            Me.InvokeAsync("GetNote", New Object() {Mc, V, St, Pg}, Me.GetNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNoteOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when GetNoteCompleted has no handlers.
            If (Not (Me.GetNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNoteCompleted(Me, New GetNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetPartsData, GetPartsData3, GetPartsData4 and GetPartsDataLJune share the leading
        ''' SubPg, Manuf, Model, SModel, EngS and StYr parameters. GetPartsData and
        ''' GetPartsDataLJune take the same nine, GetPartsData3 drops Ft, and GetPartsData4 drops
        ''' both EdYr and Ft.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsData", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Ft comes last, after SybemexCode; EngS goes out as an xsd:double, and every other
            ' value is a string.
            Dim results() As Object = Me.Invoke("GetPartsData", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' A nil DataSet in the reply reaches the caller as Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Nine request values plus a userState that stays on the client.
        ''' </summary>
        Public Overloads Sub GetPartsDataAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataOperationCompleted Is Nothing) Then
                Me.GetPartsDataOperationCompleted = AddressOf Me.OnGetPartsDataOperationCompleted
            End If
            ' The argument list must keep the same nine-value order as the synchronous
            ' GetPartsData.
            Me.InvokeAsync("GetPartsData", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsData.
        ''' </summary>
        Private Sub OnGetPartsDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event fires whether the call succeeded, failed or was cancelled.
                RaiseEvent GetPartsDataCompleted(Me, New GetPartsDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Eight parameters: the same as GetPartsData without the trailing Ft. It has its own
        ''' SOAPAction and wrapper name, so it is a separate operation on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsData3", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData3(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' EdYr is still sent here, directly before SybemexCode.
            Dim results() As Object = Me.Invoke("GetPartsData3", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsData3Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String)
            Me.GetPartsData3Async(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is stored separately from GetPartsData's, so completions of the two
        ''' operations never share a handler.
        ''' </summary>
        Public Overloads Sub GetPartsData3Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetPartsData3OperationCompleted Is Nothing) Then
                Me.GetPartsData3OperationCompleted = AddressOf Me.OnGetPartsData3OperationCompleted
            End If
            ' The eight values must stay in the synchronous GetPartsData3 order.
            Me.InvokeAsync("GetPartsData3", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode}, Me.GetPartsData3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsData3; it is silent without subscribers.
        ''' </summary>
        Private Sub OnGetPartsData3OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsData3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsData3Completed(Me, New GetPartsData3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Seven parameters: it drops both EdYr and Ft, so SybemexCode directly follows StYr.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsData4", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData4(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' StYr is in position six and SybemexCode in position seven, which differs from the
            ' eight- and nine-argument variants.
            Dim results() As Object = Me.Invoke("GetPartsData4", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsData4Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String)
            Me.GetPartsData4Async(SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy-callback pattern, kept in GetPartsData4OperationCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsData4Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetPartsData4OperationCompleted Is Nothing) Then
                Me.GetPartsData4OperationCompleted = AddressOf Me.OnGetPartsData4OperationCompleted
            End If
            ' The seven-value array must mirror the synchronous GetPartsData4 order.
            Me.InvokeAsync("GetPartsData4", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode}, Me.GetPartsData4OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsData4.
        ''' </summary>
        Private Sub OnGetPartsData4OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsData4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsData4Completed(Me, New GetPartsData4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same nine parameters as GetPartsData but its own SOAPAction and wrapper element.
        ''' Identical arguments therefore reach a different service operation, and the two methods
        ''' cannot be merged on the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLJune", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLJune(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Argument order is identical to GetPartsData, ending with SybemexCode then Ft.
            Dim results() As Object = Me.Invoke("GetPartsDataLJune", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLJuneAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLJuneAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of GetPartsDataLJune, with a callback field separate from GetPartsData's.
        ''' </summary>
        Public Overloads Sub GetPartsDataLJuneAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLJuneOperationCompleted Is Nothing) Then
                Me.GetPartsDataLJuneOperationCompleted = AddressOf Me.OnGetPartsDataLJuneOperationCompleted
            End If
            ' The array must match the synchronous GetPartsDataLJune signature.
            Me.InvokeAsync("GetPartsDataLJune", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLJuneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPartsDataLJune.
        ''' </summary>
        Private Sub OnGetPartsDataLJuneOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLJuneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLJuneCompleted(Me, New GetPartsDataLJuneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the single VRM string and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/zFTSRepairTimeTypes", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTimeTypes(ByVal VRM As String) As System.Data.DataSet
            ' The string is sent as given, with no client-side trimming or format check.
            Dim results() As Object = Me.Invoke("zFTSRepairTimeTypes", New Object() {VRM})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeTypesAsync(ByVal VRM As String)
            Me.zFTSRepairTimeTypesAsync(VRM, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback delegate is cached on first use.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeTypesAsync(ByVal VRM As String, ByVal userState As Object)
            If (Me.zFTSRepairTimeTypesOperationCompleted Is Nothing) Then
                Me.zFTSRepairTimeTypesOperationCompleted = AddressOf Me.OnzFTSRepairTimeTypesOperationCompleted
            End If
            ' Only VRM goes into the request; userState stays on the client.
            Me.InvokeAsync("zFTSRepairTimeTypes", New Object() {VRM}, Me.zFTSRepairTimeTypesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for zFTSRepairTimeTypes.
        ''' </summary>
        Private Sub OnzFTSRepairTimeTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.zFTSRepairTimeTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zFTSRepairTimeTypesCompleted(Me, New zFTSRepairTimeTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the element names Ident and NodeId, while zFTSGetRepairTimeInfos sends ident and
        ''' nodeId. Because XML names are case-sensitive, parameter spellings in these two methods
        ''' must stay exactly as declared.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/zFTSRepairTimeSubNodes", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTimeSubNodes(ByVal Ident As String, ByVal NodeId As String) As System.Data.DataSet
            ' Ident is sent before NodeId.
            Dim results() As Object = Me.Invoke("zFTSRepairTimeSubNodes", New Object() {Ident, NodeId})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeSubNodesAsync(ByVal Ident As String, ByVal NodeId As String)
            Me.zFTSRepairTimeSubNodesAsync(Ident, NodeId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is stored in zFTSRepairTimeSubNodesOperationCompleted on the first async
        ''' call.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeSubNodesAsync(ByVal Ident As String, ByVal NodeId As String, ByVal userState As Object)
            If (Me.zFTSRepairTimeSubNodesOperationCompleted Is Nothing) Then
                Me.zFTSRepairTimeSubNodesOperationCompleted = AddressOf Me.OnzFTSRepairTimeSubNodesOperationCompleted
            End If
            ' The array order must match the synchronous zFTSRepairTimeSubNodes declaration.
            Me.InvokeAsync("zFTSRepairTimeSubNodes", New Object() {Ident, NodeId}, Me.zFTSRepairTimeSubNodesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for zFTSRepairTimeSubNodes.
        ''' </summary>
        Private Sub OnzFTSRepairTimeSubNodesOperationCompleted(ByVal arg As Object)
            If (Not (Me.zFTSRepairTimeSubNodesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zFTSRepairTimeSubNodesCompleted(Me, New zFTSRepairTimeSubNodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same two values as zFTSRepairTimeSubNodes, but under lower-case element names
        ''' and a different SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/zFTSGetRepairTimeInfos", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSGetRepairTimeInfos(ByVal ident As String, ByVal nodeId As String) As System.Data.DataSet
            ' ident is sent before nodeId, in declared order.
            Dim results() As Object = Me.Invoke("zFTSGetRepairTimeInfos", New Object() {ident, nodeId})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub zFTSGetRepairTimeInfosAsync(ByVal ident As String, ByVal nodeId As String)
            Me.zFTSGetRepairTimeInfosAsync(ident, nodeId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same cached-callback pattern as the other operations.
        ''' </summary>
        Public Overloads Sub zFTSGetRepairTimeInfosAsync(ByVal ident As String, ByVal nodeId As String, ByVal userState As Object)
            If (Me.zFTSGetRepairTimeInfosOperationCompleted Is Nothing) Then
                Me.zFTSGetRepairTimeInfosOperationCompleted = AddressOf Me.OnzFTSGetRepairTimeInfosOperationCompleted
            End If
            ' The two values must stay in the synchronous method's order.
            Me.InvokeAsync("zFTSGetRepairTimeInfos", New Object() {ident, nodeId}, Me.zFTSGetRepairTimeInfosOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for zFTSGetRepairTimeInfos.
        ''' </summary>
        Private Sub OnzFTSGetRepairTimeInfosOperationCompleted(ByVal arg As Object)
            If (Not (Me.zFTSGetRepairTimeInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zFTSGetRepairTimeInfosCompleted(Me, New zFTSGetRepairTimeInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four string parameters: RepID, Nid, vrates and LabourRates. Because none is numeric, the
        ''' client does no conversion, and rate values are sent exactly as the caller formatted
        ''' them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/zFTSRepairTasksWithInfos", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTasksWithInfos(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String) As System.Data.DataSet
            ' Array order must stay RepID, Nid, vrates, LabourRates to match the declaration.
            Dim results() As Object = Me.Invoke("zFTSRepairTasksWithInfos", New Object() {RepID, Nid, vrates, LabourRates})
            ' A nil result becomes Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTasksWithInfosAsync(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String)
            Me.zFTSRepairTasksWithInfosAsync(RepID, Nid, vrates, LabourRates, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of zFTSRepairTasksWithInfos; userState is returned with the completed event.
        ''' </summary>
        Public Overloads Sub zFTSRepairTasksWithInfosAsync(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String, ByVal userState As Object)
            If (Me.zFTSRepairTasksWithInfosOperationCompleted Is Nothing) Then
                Me.zFTSRepairTasksWithInfosOperationCompleted = AddressOf Me.OnzFTSRepairTasksWithInfosOperationCompleted
            End If
            ' InvokeAsync uses the synchronous method's metadata, so the array must list the same
            ' four values in the same order.
            Me.InvokeAsync("zFTSRepairTasksWithInfos", New Object() {RepID, Nid, vrates, LabourRates}, Me.zFTSRepairTasksWithInfosOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for zFTSRepairTasksWithInfos.
        ''' </summary>
        Private Sub OnzFTSRepairTasksWithInfosOperationCompleted(ByVal arg As Object)
            ' Without a zFTSRepairTasksWithInfosCompleted subscriber, the reply and any error are
            ' discarded.
            If (Not (Me.zFTSRepairTasksWithInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four completion values are forwarded unchanged; handlers must check Error
                ' and Cancelled before using the result.
                RaiseEvent zFTSRepairTasksWithInfosCompleted(Me, New zFTSRepairTasksWithInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
