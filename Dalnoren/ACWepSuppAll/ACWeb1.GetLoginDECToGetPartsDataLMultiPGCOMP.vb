' Client-side proxy for a SOAP web service. Each remote operation has a blocking function that
' sends its arguments and casts the first returned value to a DataSet. It also has Async subs that
' send the same values without waiting. The Async path keeps one completion delegate per operation
' in a field that is filled on first use, hands it to InvokeAsync with the caller's userState, and
' that delegate then raises the operation's Completed event with the results, error, cancel flag
' and state. Argument arrays are positional, so their order and count must match each operation's
' parameter list. Option Strict Off permits late binding and implicit narrowing in this file,
' while Option Explicit On still requires every variable to be declared.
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
        ''' Starts GetHOCode without blocking. SYBEMEXCode is sent under that exact element name, so its
        ''' spelling and case are part of the contract with the service.
        ''' </summary>
        Public Overloads Sub GetHOCodeAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The callback field starts as Nothing. The first async call fills it, and every later
            ' call reuses that same delegate instead of building a new one each time.
            If (Me.GetHOCodeOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so completions are routed back through the
                ' same proxy object that started the call.
                Me.GetHOCodeOperationCompleted = AddressOf Me.OnGetHOCodeOperationCompleted
            End If
            ' InvokeAsync returns at once. The one-element array becomes the only child of the
            ' request element. userState comes back untouched in the completion arguments, so a
            ' caller with several calls in flight can tell them apart or pass it to CancelAsync.
            Me.InvokeAsync("GetHOCode", New Object() {SYBEMEXCode}, Me.GetHOCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once the request finishes, whether it succeeded, failed or was cancelled. arg is
        ''' the completion object the base class builds for the callback given to InvokeAsync.
        ''' </summary>
        Private Sub OnGetHOCodeOperationCompleted(ByVal arg As Object)
            ' GetHOCodeCompletedEvent is the backing field Visual Basic creates for the
            ' GetHOCodeCompleted event. It is Nothing while no handler is attached, and in that
            ' case the outcome, any error included, is discarded without notice.
            If (Not (Me.GetHOCodeCompletedEvent) Is Nothing) Then
                ' The base class passes an InvokeCompletedEventArgs to callbacks registered
                ' through InvokeAsync, so this narrowing cast matches what arrives here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed over one by one. A server
                ' fault or network failure reaches the handler in Error instead of being thrown
                ' from GetHOCodeAsync, so handlers see failures only through the event.
                RaiseEvent GetHOCodeCompleted(Me, New GetHOCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped binding: the request is one element named after the operation
        ''' in the request namespace, with one child per parameter named after that parameter. The
        ''' reply is unwrapped the same way, so renaming UName or PWord here changes the XML the
        ''' service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetLoginDEC", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal PWord As String) As System.Data.DataSet
            ' Invoke blocks the calling thread until the reply has been read, and a SOAP fault
            ' returned by the service surfaces here as a SoapException. The two values travel as
            ' ordinary body elements, UName first and PWord second.
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, PWord})
            ' Index 0 holds the operation's return value. CType passes Nothing through, so a reply
            ' without a DataSet gives the caller Nothing rather than an exception.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Shorthand for the three-argument overload with a Nothing userState. Completions from
        ''' several calls made this way carry no state to tell them apart.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal PWord As String)
            Me.GetLoginDECAsync(UName, PWord, Nothing)
        End Sub
        
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal PWord As String, ByVal userState As Object)
            ' Same lazy wiring as every other operation. Each operation has its own callback
            ' field, so GetLoginDEC completions never reach the handler of another operation.
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            ' The array repeats the UName, PWord order of the blocking call. Swapping them would
            ' still compile, because both are strings, but each value would go out under the other
            ' element name.
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, PWord}, Me.GetLoginDECOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the base-class callback to the public GetLoginDECCompleted event by wrapping the
        ''' generic completion data in this operation's own event-args type.
        ''' </summary>
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the reply, including any login failure reported in Error, is
            ' dropped.
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One-parameter operation: the single string Vid is sent under that exact element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetNew", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNew(ByVal Vid As String) As System.Data.DataSet
            ' Example: GetNew("42") sends a request whose only child is a Vid element with text
            ' 42, waits, and returns the DataSet from the reply or Nothing.
            Dim results() As Object = Me.Invoke("GetNew", New Object() {Vid})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the two-argument overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetNewAsync(ByVal Vid As String)
            Me.GetNewAsync(Vid, Nothing)
        End Sub
        
        ''' <summary>
        ''' First use stores OnGetNewOperationCompleted in GetNewOperationCompleted. Later calls go
        ''' straight to InvokeAsync.
        ''' </summary>
        Public Overloads Sub GetNewAsync(ByVal Vid As String, ByVal userState As Object)
            If (Me.GetNewOperationCompleted Is Nothing) Then
                Me.GetNewOperationCompleted = AddressOf Me.OnGetNewOperationCompleted
            End If
            ' Several GetNew calls can be outstanding at once. Only the userState passed here lets
            ' a handler match each completion to its request.
            Me.InvokeAsync("GetNew", New Object() {Vid}, Me.GetNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same relay as the other completion subs, specialised to GetNewCompleted and
        ''' GetNewCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNewCompleted(Me, New GetNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mixed types: V and St are Integers and are written as numbers, while Mc and Pg stay
        ''' strings even when they hold digits.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNote(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String) As System.Data.DataSet
            ' Order is Mc, V, St, Pg. For example, GetNote("A1", 3, 0, "12") builds a four-element
            ' array whose second and third entries are the boxed Integers 3 and 0, each serialized
            ' under its parameter's element name.
            Dim results() As Object = Me.Invoke("GetNote", New Object() {Mc, V, St, Pg})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as userState keeps the public signature short. The five-argument
        ''' overload does the actual work.
        ''' </summary>
        Public Overloads Sub GetNoteAsync(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String)
            Me.GetNoteAsync(Mc, V, St, Pg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Integer arguments are boxed into the Object array. A value outside Integer range is
        ''' rejected by the compiler at the call site under these options only if it is a constant,
        ''' so callers converting from Long must stay within Integer range.
        ''' </summary>
        Public Overloads Sub GetNoteAsync(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String, ByVal userState As Object)
            If (Me.GetNoteOperationCompleted Is Nothing) Then
                Me.GetNoteOperationCompleted = AddressOf Me.OnGetNoteOperationCompleted
            End If
            ' The array must mirror the blocking GetNote call exactly, because both paths resolve
            ' the same operation and read parameter names from its declaration.
            Me.InvokeAsync("GetNote", New Object() {Mc, V, St, Pg}, Me.GetNoteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetNoteCompleted only when a handler is attached. The state object from
        ''' GetNoteAsync comes back unchanged in UserState.
        ''' </summary>
        Private Sub OnGetNoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNoteCompleted(Me, New GetNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine values, and EngS is the only number. Because it is a Double, a value such as 1.6
        ''' goes out as a decimal rather than being rounded, while StYr and EdYr travel as text and
        ''' any formatting of them is up to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsData", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Positions are fixed: SubPg at index 0, EngS at 4, SybemexCode at 7 and Ft at 8.
            ' Swapping two string arguments compiles fine but sends each value under the wrong
            ' element.
            Dim results() As Object = Me.Invoke("GetPartsData", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards all nine values unchanged and adds a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps the same nine-value parameter list as the blocking call, plus userState, which is
        ''' never sent to the service.
        ''' </summary>
        Public Overloads Sub GetPartsDataAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataOperationCompleted Is Nothing) Then
                Me.GetPartsDataOperationCompleted = AddressOf Me.OnGetPartsDataOperationCompleted
            End If
            ' userState is passed beside the array, not inside it, so it never reaches the service
            ' and only comes back in the completion arguments.
            Me.InvokeAsync("GetPartsData", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the outcome to GetPartsDataCompleted. Nothing is raised when no handler is
        ''' attached.
        ''' </summary>
        Private Sub OnGetPartsDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataCompleted(Me, New GetPartsDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Eight parameters. The blocking form and both async forms must keep this same list,
        ''' because each builds its own array against this declaration.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsData3", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData3(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' Same leading values as GetPartsData but without Ft, so the array is one shorter and
            ' ends with SybemexCode.
            Dim results() As Object = Me.Invoke("GetPartsData3", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode})
            ' The reply is unwrapped exactly as for GetPartsData, with the DataSet or Nothing at
            ' index 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the eight values with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsData3Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String)
            Me.GetPartsData3Async(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Fills GetPartsData3OperationCompleted on first use. Its callback is kept apart from
        ''' GetPartsData's, so the two operations never share completion events.
        ''' </summary>
        Public Overloads Sub GetPartsData3Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetPartsData3OperationCompleted Is Nothing) Then
                Me.GetPartsData3OperationCompleted = AddressOf Me.OnGetPartsData3OperationCompleted
            End If
            ' The eight-element array ends with SybemexCode, matching the blocking GetPartsData3
            ' call.
            Me.InvokeAsync("GetPartsData3", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode}, Me.GetPartsData3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays to GetPartsData3Completed using GetPartsData3CompletedEventArgs.
        ''' </summary>
        Private Sub OnGetPartsData3OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsData3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsData3Completed(Me, New GetPartsData3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Seven parameters: StYr is still present, but SybemexCode follows it directly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsData4", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData4(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' This operation has no EdYr and no Ft, so SybemexCode moves up to seventh place. Reusing
            ' the nine-value array from another parts call would not match this signature.
            Dim results() As Object = Me.Invoke("GetPartsData4", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode})
            ' Returns the first result cast to DataSet. An empty or nil reply yields Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the seven values with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsData4Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String)
            Me.GetPartsData4Async(SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate setup as the other operations, using this operation's own field.
        ''' </summary>
        Public Overloads Sub GetPartsData4Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.GetPartsData4OperationCompleted Is Nothing) Then
                Me.GetPartsData4OperationCompleted = AddressOf Me.OnGetPartsData4OperationCompleted
            End If
            ' Seven entries, with SybemexCode at index 6. This must stay aligned with the blocking
            ' GetPartsData4 call.
            Me.InvokeAsync("GetPartsData4", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode}, Me.GetPartsData4OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays to GetPartsData4Completed and does nothing when that event has no subscriber.
        ''' </summary>
        Private Sub OnGetPartsData4OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsData4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsData4Completed(Me, New GetPartsData4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the nine values of GetPartsData in the same order. Only the operation name and
        ''' SOAP action distinguish the two calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLJune", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLJune(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' The operation string is what routes the request. If it were copied from GetPartsData
            ' unchanged, the call would reach that operation and its result instead.
            Dim results() As Object = Me.Invoke("GetPartsDataLJune", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the nine values with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLJuneAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLJuneAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' On the first call, OnGetPartsDataLJuneOperationCompleted is stored in
        ''' GetPartsDataLJuneOperationCompleted, and that delegate is reused afterwards.
        ''' </summary>
        Public Overloads Sub GetPartsDataLJuneAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLJuneOperationCompleted Is Nothing) Then
                Me.GetPartsDataLJuneOperationCompleted = AddressOf Me.OnGetPartsDataLJuneOperationCompleted
            End If
            ' Same array layout as GetPartsData: EngS at index 4 and Ft last at index 8.
            Me.InvokeAsync("GetPartsDataLJune", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLJuneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays to GetPartsDataLJuneCompleted with the operation's own event-args type.
        ''' </summary>
        Private Sub OnGetPartsDataLJuneOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLJuneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLJuneCompleted(Me, New GetPartsDataLJuneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One string parameter, VRM, sent under that exact element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/zFTSRepairTimeTypes", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTimeTypes(ByVal VRM As String) As System.Data.DataSet
            ' Example: zFTSRepairTimeTypes("AB12") sends one VRM element with that text and
            ' returns the DataSet from the reply.
            Dim results() As Object = Me.Invoke("zFTSRepairTimeTypes", New Object() {VRM})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the two-argument overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeTypesAsync(ByVal VRM As String)
            Me.zFTSRepairTimeTypesAsync(VRM, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily wires zFTSRepairTimeTypesOperationCompleted, then queues the call.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeTypesAsync(ByVal VRM As String, ByVal userState As Object)
            If (Me.zFTSRepairTimeTypesOperationCompleted Is Nothing) Then
                Me.zFTSRepairTimeTypesOperationCompleted = AddressOf Me.OnzFTSRepairTimeTypesOperationCompleted
            End If
            ' Returns immediately. The result arrives only through zFTSRepairTimeTypesCompleted.
            Me.InvokeAsync("zFTSRepairTimeTypes", New Object() {VRM}, Me.zFTSRepairTimeTypesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the outcome of the asynchronous zFTSRepairTimeTypes call to its Completed event.
        ''' </summary>
        Private Sub OnzFTSRepairTimeTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.zFTSRepairTimeTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zFTSRepairTimeTypesCompleted(Me, New zFTSRepairTimeTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Ident and NodeId are capitalised here. XML element names are case-sensitive, so these
        ''' names must match what this operation expects, even though zFTSGetRepairTimeInfos below
        ''' uses lower-case ident and nodeId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/zFTSRepairTimeSubNodes", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTimeSubNodes(ByVal Ident As String, ByVal NodeId As String) As System.Data.DataSet
            ' Ident is first and NodeId second. Both are strings, so swapping them would compile
            ' and send each value under the other name.
            Dim results() As Object = Me.Invoke("zFTSRepairTimeSubNodes", New Object() {Ident, NodeId})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards both values with a Nothing userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeSubNodesAsync(ByVal Ident As String, ByVal NodeId As String)
            Me.zFTSRepairTimeSubNodesAsync(Ident, NodeId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Wires this operation's own completion delegate on first use.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeSubNodesAsync(ByVal Ident As String, ByVal NodeId As String, ByVal userState As Object)
            If (Me.zFTSRepairTimeSubNodesOperationCompleted Is Nothing) Then
                Me.zFTSRepairTimeSubNodesOperationCompleted = AddressOf Me.OnzFTSRepairTimeSubNodesOperationCompleted
            End If
            ' Queues the two-element request without blocking.
            Me.InvokeAsync("zFTSRepairTimeSubNodes", New Object() {Ident, NodeId}, Me.zFTSRepairTimeSubNodesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays to zFTSRepairTimeSubNodesCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnzFTSRepairTimeSubNodesOperationCompleted(ByVal arg As Object)
            If (Not (Me.zFTSRepairTimeSubNodesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zFTSRepairTimeSubNodesCompleted(Me, New zFTSRepairTimeSubNodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same two values as zFTSRepairTimeSubNodes but sends them under the lower-case
        ''' element names ident and nodeId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/zFTSGetRepairTimeInfos", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSGetRepairTimeInfos(ByVal ident As String, ByVal nodeId As String) As System.Data.DataSet
            ' The two-element array follows the ident, nodeId order of the declaration above.
            Dim results() As Object = Me.Invoke("zFTSGetRepairTimeInfos", New Object() {ident, nodeId})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the three-argument overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub zFTSGetRepairTimeInfosAsync(ByVal ident As String, ByVal nodeId As String)
            Me.zFTSGetRepairTimeInfosAsync(ident, nodeId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same fill-once delegate pattern as every other operation.
        ''' </summary>
        Public Overloads Sub zFTSGetRepairTimeInfosAsync(ByVal ident As String, ByVal nodeId As String, ByVal userState As Object)
            If (Me.zFTSGetRepairTimeInfosOperationCompleted Is Nothing) Then
                Me.zFTSGetRepairTimeInfosOperationCompleted = AddressOf Me.OnzFTSGetRepairTimeInfosOperationCompleted
            End If
            ' Completion is reported through zFTSGetRepairTimeInfosCompleted, never through a
            ' return value.
            Me.InvokeAsync("zFTSGetRepairTimeInfos", New Object() {ident, nodeId}, Me.zFTSGetRepairTimeInfosOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Copies results, error, cancel flag and user state into
        ''' zFTSGetRepairTimeInfosCompletedEventArgs.
        ''' </summary>
        Private Sub OnzFTSGetRepairTimeInfosOperationCompleted(ByVal arg As Object)
            If (Not (Me.zFTSGetRepairTimeInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zFTSGetRepairTimeInfosCompleted(Me, New zFTSGetRepairTimeInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings. vrates and LabourRates are passed as text, so any numeric formatting, such
        ''' as the decimal separator, is fixed by the caller before the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/zFTSRepairTasksWithInfos", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTasksWithInfos(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String) As System.Data.DataSet
            ' Order is RepID, Nid, vrates, LabourRates, and each value is serialized under its
            ' parameter's name.
            Dim results() As Object = Me.Invoke("zFTSRepairTasksWithInfos", New Object() {RepID, Nid, vrates, LabourRates})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the four values with a Nothing userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTasksWithInfosAsync(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String)
            Me.zFTSRepairTasksWithInfosAsync(RepID, Nid, vrates, LabourRates, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily wires zFTSRepairTasksWithInfosOperationCompleted, then starts the call.
        ''' </summary>
        Public Overloads Sub zFTSRepairTasksWithInfosAsync(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String, ByVal userState As Object)
            If (Me.zFTSRepairTasksWithInfosOperationCompleted Is Nothing) Then
                Me.zFTSRepairTasksWithInfosOperationCompleted = AddressOf Me.OnzFTSRepairTasksWithInfosOperationCompleted
            End If
            ' The array must stay in the same order as the blocking zFTSRepairTasksWithInfos call.
            Me.InvokeAsync("zFTSRepairTasksWithInfos", New Object() {RepID, Nid, vrates, LabourRates}, Me.zFTSRepairTasksWithInfosOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays to zFTSRepairTasksWithInfosCompleted and stays silent without a subscriber.
        ''' </summary>
        Private Sub OnzFTSRepairTasksWithInfosOperationCompleted(ByVal arg As Object)
            If (Not (Me.zFTSRepairTasksWithInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zFTSRepairTasksWithInfosCompleted(Me, New zFTSRepairTasksWithInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another nine-value parts operation with the same parameter list as GetPartsData, reached
        ''' under its own operation name and SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataSUPP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataSUPP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' EngS is boxed as a Double at index 4, and Ft is last at index 8.
            Dim results() As Object = Me.Invoke("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the nine values with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataSUPPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Wires GetPartsDataSUPPOperationCompleted on first use, then reuses it.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataSUPPOperationCompleted Is Nothing) Then
                Me.GetPartsDataSUPPOperationCompleted = AddressOf Me.OnGetPartsDataSUPPOperationCompleted
            End If
            ' userState stays on the client side. Only the nine-element array is sent.
            Me.InvokeAsync("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataSUPPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays to GetPartsDataSUPPCompleted using GetPartsDataSUPPCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetPartsDataSUPPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataSUPPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataSUPPCompleted(Me, New GetPartsDataSUPPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Eleven parameters. UserName and PassWord lead, and ProdG takes the first search
        ''' position, so EngS sits at index 6 instead of index 4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLMultiPG", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPG(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Example layout: UserName at 0, PassWord at 1, ProdG at 2, EngS at 6, SybemexCode at
            ' 9, Ft at 10. A value missing from the middle of the array would shift every later
            ' value under the wrong element.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPG", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards all eleven values with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLMultiPGAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Adds userState as a twelfth parameter. It is not part of the request.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGOperationCompleted
            End If
            ' Uses the same eleven-element order as the blocking GetPartsDataLMultiPG call.
            Me.InvokeAsync("GetPartsDataLMultiPG", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLMultiPGOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays to GetPartsDataLMultiPGCompleted and does nothing when no handler is attached.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGCompleted(Me, New GetPartsDataLMultiPGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same eleven parameters and order as GetPartsDataLMultiPG. Only the operation name and
        ''' SOAP action send the request to the other operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetPartsDataLMultiPGCOMP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGCOMP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Blocks until the reply arrives. A SOAP fault is thrown as SoapException, and a reply
            ' without a DataSet returns Nothing.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGCOMP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the eleven values of the blocking call, with UserName and PassWord first.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGCOMPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            ' Forwards all eleven values with a Nothing userState, so a completion started this
            ' way carries no state to match it to its call.
            Me.GetPartsDataLMultiPGCOMPAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub
        
    End Class
    
End Namespace
