' Wraps a SOAP web service in a client class whose methods each send one named operation and,
' except for SetConsumablesHistory, return a DataSet. Every operation comes in three forms: a
' blocking function that calls Invoke and casts the first result, an Async sub that starts
' InvokeAsync with a callback kept in a per-operation field, and a private handler that turns the
' finished call into a public Completed event. The constructor reads the endpoint from application
' settings. The Url and UseDefaultCredentials properties share one flag. Through it, credentials
' switched on automatically for a local endpoint are switched off again when the Url moves to
' another host.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWebSuppV8
    
    ''' <summary>
    ''' The binding name and namespace here, together with each method's SOAP action attribute,
    ''' decide the XML element names and SOAPAction header that the base class writes, so they have
    ''' to agree with what the server expects. Inheriting SoapHttpClientProtocol supplies Invoke,
    ''' InvokeAsync, CancelAsync, timeouts, the base Url and credential handling.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatalogueSoap", [Namespace]:="https://www.partscatalogue.example/services/ACWebV8/")>  _
    Public Class SYBEMEXCatalogue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one callback field for each asynchronous operation. Each stays Nothing until
        ''' its Async method first runs, then holds a delegate to the matching private handler, and
        ''' that delegate is reused for every later call on this instance.
        ''' </summary>
        Private GetPartsDataSUPPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetExDetsV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesFiltersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesSTAGINGOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesFiltersSTAGINGOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesLIVEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesLIVE_Ver2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetConsumablesHistoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesSearchLIVEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesFiltersLIVEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesSupplierOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumableButtonsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when UseDefaultCredentials was chosen by the caller or fixed by the constructor for
        ''' a non-local endpoint. False when the constructor switched credentials on automatically
        ''' for a local endpoint. Only the Url setter reads it, to decide whether it may undo that
        ''' automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint address comes from the application's settings, so pointing the client at
        ''' another server means changing that setting or assigning Url after construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This goes through the shadowing Url setter rather than MyBase.Url, so the
            ' local-endpoint credential rule applies from the very first assignment.
            Me.Url = Global.My.MySettings.Default.Autocat_ACWebSuppV8_SYBEMEXCatalogue
            ' For a localhost endpoint on a high port, the process's default network credentials
            ' are sent automatically. The flag is left False so that a later move to a remote
            ' address can withdraw them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This writes through the shadowing property, whose setter marks the choice as
                ' explicit. The next line must come after it to put the flag back to False;
                ' reversing the two lines would leave credentials locked on.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is True from the start. The Url setter therefore
                ' never changes credentials for this instance, even if it is later pointed at a
                ' local service and back.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This property shadows rather than overrides. Code that holds this object through a
        ''' SoapHttpClientProtocol or WebClientProtocol reference reaches the base property directly
        ''' and skips the credential rule below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are withdrawn only when all three conditions hold: the current
                ' address is local, credentials were switched on automatically, and the new
                ' address is not local. Example: after construction with host localhost and port
                ' 8080, UseDefaultCredentials is True and the flag is False. Setting a remote host
                ' turns credentials off; moving to localhost on port 9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase so the explicit flag stays False. Assigning
                    ' Me.UseDefaultCredentials instead would mark the choice as the caller's and
                    ' change later behaviour.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored last because the check above must compare against the
                ' previous address, not the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even one that repeats the current value, marks the
        ''' choice as the caller's. After that, the Url setter no longer changes credentials. The
        ''' same base-reference caveat as Url applies because this property also shadows.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is set before the flag. Both happen on every assignment, so
                ' reading the flag alone tells whether the caller has ever touched this property.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each operation has one event, raised only by its private handler when an Async call
        ''' finishes. The argument object is built from the results array, the error, the cancelled
        ''' flag and the userState given to the Async call.
        ''' </summary>
        Public Event GetPartsDataSUPPCompleted As GetPartsDataSUPPCompletedEventHandler
        
        Public Event GetExDetsV8Completed As GetExDetsV8CompletedEventHandler
        
        Public Event GetConsumablesCompleted As GetConsumablesCompletedEventHandler
        
        Public Event GetConsumablesFiltersCompleted As GetConsumablesFiltersCompletedEventHandler
        
        Public Event GetConsumablesSTAGINGCompleted As GetConsumablesSTAGINGCompletedEventHandler
        
        Public Event GetConsumablesFiltersSTAGINGCompleted As GetConsumablesFiltersSTAGINGCompletedEventHandler
        
        Public Event GetConsumablesLIVECompleted As GetConsumablesLIVECompletedEventHandler
        
        Public Event GetConsumablesLIVE_Ver2Completed As GetConsumablesLIVE_Ver2CompletedEventHandler
        
        ''' <summary>
        ''' Unlike the other events, this one is raised with a plain AsyncCompletedEventArgs,
        ''' because its operation returns nothing.
        ''' </summary>
        Public Event SetConsumablesHistoryCompleted As SetConsumablesHistoryCompletedEventHandler
        
        Public Event GetConsumablesSearchLIVECompleted As GetConsumablesSearchLIVECompletedEventHandler
        
        Public Event GetConsumablesFiltersLIVECompleted As GetConsumablesFiltersLIVECompletedEventHandler
        
        Public Event GetConsumablesSupplierCompleted As GetConsumablesSupplierCompletedEventHandler
        
        Public Event GetConsumableButtonsCompleted As GetConsumableButtonsCompletedEventHandler
        
        ''' <summary>
        ''' The action URI becomes the SOAPAction header. Literal use with Wrapped parameters writes
        ''' the arguments as child elements of one element named after the operation, and each child
        ''' takes its parameter's name. Renaming a parameter here therefore changes the XML that is
        ''' sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataSUPP", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataSUPP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' The array must list the arguments in the same order as the parameters, because the
            ' base class pairs values with parameter metadata by position. EngS is sent as a
            ' Double in XML number form, so a value such as 1.6 is written the same way whatever
            ' the machine's culture.
            Dim results() As Object = Me.Invoke("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            ' Invoke returns the response values with the return value first. A SOAP fault or
            ' transport failure is thrown from Invoke before this cast runs. If results(0) is
            ' Nothing, CType passes Nothing through and the function returns it.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so the Completed event reports Nothing as its
        ''' UserState and the call cannot be told apart from other stateless calls.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataSUPPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call and cached in the field. Later
            ' calls reuse it instead of allocating a new one for each request.
            If (Me.GetPartsDataSUPPOperationCompleted Is Nothing) Then
                Me.GetPartsDataSUPPOperationCompleted = AddressOf Me.OnGetPartsDataSUPPOperationCompleted
            End If
            ' This returns at once while the request runs in the background. The callback is
            ' posted through the synchronization context captured at this call, so in a Windows
            ' Forms or WPF program the Completed event runs on the thread that started the call.
            Me.InvokeAsync("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataSUPPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This receives the InvokeCompletedEventArgs object built by the base class and passes its
        ''' Results, Error, Cancelled and UserState into the operation-specific argument class.
        ''' </summary>
        Private Sub OnGetPartsDataSUPPOperationCompleted(ByVal arg As Object)
            ' This reads the hidden backing field that Visual Basic creates for the event, so the
            ' argument object is built only when at least one handler is subscribed. With no
            ' subscriber, the finished call's result and any error are dropped.
            If (Not (Me.GetPartsDataSUPPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataSUPPCompleted(Me, New GetPartsDataSUPPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as GetPartsDataSUPP, with three string arguments sent in the order SysNo,
        ''' Sec, SYBEMEXCode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetExDetsV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExDetsV8(ByVal SysNo As String, ByVal Sec As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' The positional order SysNo, Sec, SYBEMEXCode must be kept in this array. Swapping
            ' two of the strings still compiles, but the values would then be sent under each
            ' other's element names.
            Dim results() As Object = Me.Invoke("GetExDetsV8", New Object() {SysNo, Sec, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetExDetsV8Async(ByVal SysNo As String, ByVal Sec As String, ByVal SYBEMEXCode As String)
            ' The stateless overload forwards to the four-argument form, which does the callback
            ' setup.
            Me.GetExDetsV8Async(SysNo, Sec, SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub GetExDetsV8Async(ByVal SysNo As String, ByVal Sec As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' This callback field is separate from every other operation's, so a subscriber to
            ' GetExDetsV8Completed never sees completions of other operations.
            If (Me.GetExDetsV8OperationCompleted Is Nothing) Then
                Me.GetExDetsV8OperationCompleted = AddressOf Me.OnGetExDetsV8OperationCompleted
            End If
            Me.InvokeAsync("GetExDetsV8", New Object() {SysNo, Sec, SYBEMEXCode}, Me.GetExDetsV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetExDetsV8OperationCompleted(ByVal arg As Object)
            ' When nobody has subscribed, an error from the call, including a SOAP fault, goes
            ' unseen, because this handler is the only place an asynchronous failure surfaces.
            If (Not (Me.GetExDetsV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetExDetsV8Completed(Me, New GetExDetsV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single TableSelect string is sent as given. The client does no checking of its
        ''' value, so whatever the server accepts is decided entirely on the server side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumables", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumables(ByVal TableSelect As String) As System.Data.DataSet
            ' As with the other blocking calls, this waits on the calling thread until the reply
            ' arrives or the base class's Timeout elapses.
            Dim results() As Object = Me.Invoke("GetConsumables", New Object() {TableSelect})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesAsync(ByVal TableSelect As String)
            Me.GetConsumablesAsync(TableSelect, Nothing)
        End Sub
        
        ''' <summary>
        ''' The base class also uses userState as the key CancelAsync looks for. A caller that may
        ''' need to cancel one of several outstanding requests should give each request its own
        ''' object.
        ''' </summary>
        Public Overloads Sub GetConsumablesAsync(ByVal TableSelect As String, ByVal userState As Object)
            If (Me.GetConsumablesOperationCompleted Is Nothing) Then
                Me.GetConsumablesOperationCompleted = AddressOf Me.OnGetConsumablesOperationCompleted
            End If
            Me.InvokeAsync("GetConsumables", New Object() {TableSelect}, Me.GetConsumablesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesCompleted(Me, New GetConsumablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The four strings are sent in the order MainTier, Tier1, Tier2, TableSelect. The STAGING
        ''' variant has the same order. The LIVE variant puts Supplier in place of TableSelect in
        ''' the last position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumablesFilters", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesFilters(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String) As System.Data.DataSet
            ' The array order mirrors the parameter list exactly; adding a tier would need a
            ' matching change in both the signature and this array.
            Dim results() As Object = Me.Invoke("GetConsumablesFilters", New Object() {MainTier, Tier1, Tier2, TableSelect})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesFiltersAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String)
            Me.GetConsumablesFiltersAsync(MainTier, Tier1, Tier2, TableSelect, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumablesFiltersAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String, ByVal userState As Object)
            If (Me.GetConsumablesFiltersOperationCompleted Is Nothing) Then
                Me.GetConsumablesFiltersOperationCompleted = AddressOf Me.OnGetConsumablesFiltersOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesFilters", New Object() {MainTier, Tier1, Tier2, TableSelect}, Me.GetConsumablesFiltersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesFiltersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesFiltersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesFiltersCompleted(Me, New GetConsumablesFiltersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This has the same single-string signature as GetConsumables. Only the operation name in
        ''' the attribute and in the Invoke call differs, so a call routed to the wrong method still
        ''' compiles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumablesSTAGING", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesSTAGING(ByVal TableSelect As String) As System.Data.DataSet
            ' The first Invoke argument names the method of this class whose metadata the base
            ' class reads. Renaming the Visual Basic function without updating this string makes
            ' the call fail at run time.
            Dim results() As Object = Me.Invoke("GetConsumablesSTAGING", New Object() {TableSelect})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesSTAGINGAsync(ByVal TableSelect As String)
            Me.GetConsumablesSTAGINGAsync(TableSelect, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumablesSTAGINGAsync(ByVal TableSelect As String, ByVal userState As Object)
            If (Me.GetConsumablesSTAGINGOperationCompleted Is Nothing) Then
                Me.GetConsumablesSTAGINGOperationCompleted = AddressOf Me.OnGetConsumablesSTAGINGOperationCompleted
            End If
            ' InvokeAsync looks up metadata by the same name string, so the blocking and
            ' asynchronous forms must use the same text.
            Me.InvokeAsync("GetConsumablesSTAGING", New Object() {TableSelect}, Me.GetConsumablesSTAGINGOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesSTAGINGOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesSTAGINGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesSTAGINGCompleted(Me, New GetConsumablesSTAGINGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The tier parameters match GetConsumablesFilters one for one, so callers can switch
        ''' between the two by name alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumablesFiltersSTAGING", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesFiltersSTAGING(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String) As System.Data.DataSet
            ' The argument order follows the parameter list: MainTier, Tier1, Tier2, TableSelect.
            Dim results() As Object = Me.Invoke("GetConsumablesFiltersSTAGING", New Object() {MainTier, Tier1, Tier2, TableSelect})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesFiltersSTAGINGAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String)
            Me.GetConsumablesFiltersSTAGINGAsync(MainTier, Tier1, Tier2, TableSelect, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumablesFiltersSTAGINGAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String, ByVal userState As Object)
            If (Me.GetConsumablesFiltersSTAGINGOperationCompleted Is Nothing) Then
                Me.GetConsumablesFiltersSTAGINGOperationCompleted = AddressOf Me.OnGetConsumablesFiltersSTAGINGOperationCompleted
            End If
            ' The callback passed here is specific to the STAGING filters operation. Reusing
            ' another operation's field would raise the wrong event.
            Me.InvokeAsync("GetConsumablesFiltersSTAGING", New Object() {MainTier, Tier1, Tier2, TableSelect}, Me.GetConsumablesFiltersSTAGINGOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesFiltersSTAGINGOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesFiltersSTAGINGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesFiltersSTAGINGCompleted(Me, New GetConsumablesFiltersSTAGINGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The LIVE variant takes Supplier as its only key instead of TableSelect.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumablesLIVE", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesLIVE(ByVal Supplier As String) As System.Data.DataSet
            ' One-element array: the base class checks it against the single parameter described
            ' by the attribute.
            Dim results() As Object = Me.Invoke("GetConsumablesLIVE", New Object() {Supplier})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesLIVEAsync(ByVal Supplier As String)
            Me.GetConsumablesLIVEAsync(Supplier, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumablesLIVEAsync(ByVal Supplier As String, ByVal userState As Object)
            If (Me.GetConsumablesLIVEOperationCompleted Is Nothing) Then
                Me.GetConsumablesLIVEOperationCompleted = AddressOf Me.OnGetConsumablesLIVEOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesLIVE", New Object() {Supplier}, Me.GetConsumablesLIVEOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesLIVEOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesLIVECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesLIVECompleted(Me, New GetConsumablesLIVECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This adds MainTier and Tier1 after Supplier, in that order. It keeps its own callback,
        ''' event and argument class apart from GetConsumablesLIVE, so subscribing to one does not
        ''' report completions of the other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumablesLIVE_Ver2", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesLIVE_Ver2(ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String) As System.Data.DataSet
            ' Supplier goes first here but last in GetConsumablesFiltersLIVE, so arguments must be
            ' reordered when moving between the two.
            Dim results() As Object = Me.Invoke("GetConsumablesLIVE_Ver2", New Object() {Supplier, MainTier, Tier1})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesLIVE_Ver2Async(ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String)
            Me.GetConsumablesLIVE_Ver2Async(Supplier, MainTier, Tier1, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumablesLIVE_Ver2Async(ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal userState As Object)
            If (Me.GetConsumablesLIVE_Ver2OperationCompleted Is Nothing) Then
                Me.GetConsumablesLIVE_Ver2OperationCompleted = AddressOf Me.OnGetConsumablesLIVE_Ver2OperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesLIVE_Ver2", New Object() {Supplier, MainTier, Tier1}, Me.GetConsumablesLIVE_Ver2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesLIVE_Ver2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesLIVE_Ver2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesLIVE_Ver2Completed(Me, New GetConsumablesLIVE_Ver2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This is a Sub because the operation returns no value. The blocking form signals success
        ''' only by returning without an exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/SetConsumablesHistory", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetConsumablesHistory(ByVal SYBEMEXCode As String, ByVal PCName As String, ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String)
            ' The six strings are sent in the order SYBEMEXCode, PCName, Supplier, MainTier,
            ' Tier1, Tier2. Whatever Invoke returns is discarded.
            Me.Invoke("SetConsumablesHistory", New Object() {SYBEMEXCode, PCName, Supplier, MainTier, Tier1, Tier2})
        End Sub
        
        Public Overloads Sub SetConsumablesHistoryAsync(ByVal SYBEMEXCode As String, ByVal PCName As String, ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String)
            Me.SetConsumablesHistoryAsync(SYBEMEXCode, PCName, Supplier, MainTier, Tier1, Tier2, Nothing)
        End Sub
        
        Public Overloads Sub SetConsumablesHistoryAsync(ByVal SYBEMEXCode As String, ByVal PCName As String, ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal userState As Object)
            If (Me.SetConsumablesHistoryOperationCompleted Is Nothing) Then
                Me.SetConsumablesHistoryOperationCompleted = AddressOf Me.OnSetConsumablesHistoryOperationCompleted
            End If
            ' The asynchronous form sends the same six values in the same order and reports
            ' completion through the plain event arguments built below.
            Me.InvokeAsync("SetConsumablesHistory", New Object() {SYBEMEXCode, PCName, Supplier, MainTier, Tier1, Tier2}, Me.SetConsumablesHistoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetConsumablesHistoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetConsumablesHistoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' AsyncCompletedEventArgs is built directly, with no Results, because there is no
                ' return value to expose. Subscribers learn whether the call failed only by
                ' checking Error.
                RaiseEvent SetConsumablesHistoryCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This searches by Supplier and ProductDesc. The description text goes out unchanged, and
        ''' the XML serializer escapes characters such as ampersand and angle brackets.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumablesSearchLIVE", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesSearchLIVE(ByVal Supplier As String, ByVal ProductDesc As String) As System.Data.DataSet
            ' Two-element array in the order Supplier, ProductDesc, matching the parameter list.
            Dim results() As Object = Me.Invoke("GetConsumablesSearchLIVE", New Object() {Supplier, ProductDesc})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesSearchLIVEAsync(ByVal Supplier As String, ByVal ProductDesc As String)
            Me.GetConsumablesSearchLIVEAsync(Supplier, ProductDesc, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumablesSearchLIVEAsync(ByVal Supplier As String, ByVal ProductDesc As String, ByVal userState As Object)
            If (Me.GetConsumablesSearchLIVEOperationCompleted Is Nothing) Then
                Me.GetConsumablesSearchLIVEOperationCompleted = AddressOf Me.OnGetConsumablesSearchLIVEOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesSearchLIVE", New Object() {Supplier, ProductDesc}, Me.GetConsumablesSearchLIVEOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesSearchLIVEOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesSearchLIVECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesSearchLIVECompleted(Me, New GetConsumablesSearchLIVECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Supplier comes last, after the three tier strings, unlike GetConsumablesLIVE_Ver2 where
        ''' it comes first.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumablesFiltersLIVE", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesFiltersLIVE(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal Supplier As String) As System.Data.DataSet
            ' The base class uses the array order to write MainTier, Tier1, Tier2 and Supplier as
            ' child elements in that sequence.
            Dim results() As Object = Me.Invoke("GetConsumablesFiltersLIVE", New Object() {MainTier, Tier1, Tier2, Supplier})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesFiltersLIVEAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal Supplier As String)
            Me.GetConsumablesFiltersLIVEAsync(MainTier, Tier1, Tier2, Supplier, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumablesFiltersLIVEAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal Supplier As String, ByVal userState As Object)
            If (Me.GetConsumablesFiltersLIVEOperationCompleted Is Nothing) Then
                Me.GetConsumablesFiltersLIVEOperationCompleted = AddressOf Me.OnGetConsumablesFiltersLIVEOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesFiltersLIVE", New Object() {MainTier, Tier1, Tier2, Supplier}, Me.GetConsumablesFiltersLIVEOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesFiltersLIVEOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesFiltersLIVECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesFiltersLIVECompleted(Me, New GetConsumablesFiltersLIVECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up suppliers by SYBEMEXCode, the same code that SetConsumablesHistory records.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumablesSupplier", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesSupplier(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' The cast runs only after Invoke has returned. Transport and SOAP errors therefore
            ' surface as exceptions here, never as an empty DataSet.
            Dim results() As Object = Me.Invoke("GetConsumablesSupplier", New Object() {SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesSupplierAsync(ByVal SYBEMEXCode As String)
            Me.GetConsumablesSupplierAsync(SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumablesSupplierAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetConsumablesSupplierOperationCompleted Is Nothing) Then
                Me.GetConsumablesSupplierOperationCompleted = AddressOf Me.OnGetConsumablesSupplierOperationCompleted
            End If
            ' The code sent in the asynchronous form is the same single value as in the blocking
            ' form, under the same element name.
            Me.InvokeAsync("GetConsumablesSupplier", New Object() {SYBEMEXCode}, Me.GetConsumablesSupplierOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumablesSupplierOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesSupplierCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesSupplierCompleted(Me, New GetConsumablesSupplierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetConsumableButtons takes only Supplier and returns its rows as a DataSet in the same
        ''' way as the other lookups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumableButtons", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.[Description].SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumableButtons(ByVal Supplier As String) As System.Data.DataSet
            ' The single Supplier value is the only element inside the wrapped request.
            Dim results() As Object = Me.Invoke("GetConsumableButtons", New Object() {Supplier})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumableButtonsAsync(ByVal Supplier As String)
            Me.GetConsumableButtonsAsync(Supplier, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumableButtonsAsync(ByVal Supplier As String, ByVal userState As Object)
            If (Me.GetConsumableButtonsOperationCompleted Is Nothing) Then
                Me.GetConsumableButtonsOperationCompleted = AddressOf Me.OnGetConsumableButtonsOperationCompleted
            End If
            ' The callback is the cached delegate prepared just above, so the handler below runs
            ' once for each finished request.
            Me.InvokeAsync("GetConsumableButtons", New Object() {Supplier}, Me.GetConsumableButtonsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumableButtonsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumableButtonsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumableButtonsCompleted(Me, New GetConsumableButtonsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This forwards to the base class, which aborts the outstanding call started with the same
        ''' userState. That call is then reported through its Completed event with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False here before any parsing is attempted.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed address.
            ' That exception propagates to whichever constructor or Url setter asked.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The port comes from the Uri, so an address without an explicit port uses the scheme
            ' default: 80 for http and 443 for https, both below the 1024 threshold.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
