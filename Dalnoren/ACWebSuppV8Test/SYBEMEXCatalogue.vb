' Calls a remote SOAP catalogue service. Each public Function sends its arguments as a wrapped,
' literal SOAP request through the inherited Invoke and returns the first value in the reply as a
' DataSet; SetConsumablesHistory sends data and returns nothing. Each operation also has two Async
' overloads that start the same request with InvokeAsync and report back through a matching
' Completed event, via a callback delegate cached in a per-operation field. The endpoint comes
' from application settings at construction. The shadowed Url and UseDefaultCredentials properties
' share one flag, so default credentials are on for a localhost endpoint on a high port and off
' again when Url moves elsewhere, unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWebSuppV8Test
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding and XML namespace the service methods below
    ''' belong to. DebuggerStepThrough makes the debugger step over these members instead of into
    ''' them, so breakpoints inside them are the only way to stop here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatalogueSoap", [Namespace]:="https://www.vehicleparts.example/services/ACWebV8/")>  _
    Public Class SYBEMEXCatalogue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion callback for GetPartsDataSUPPAsync; it stays Nothing until the first
        ''' async call creates it, and then one delegate instance is reused for every later call.
        ''' </summary>
        Private GetPartsDataSUPPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazy, reused callback pattern as the field above, for GetExDetsV8Async; the fields
        ''' down to GetConsumableButtons follow it one per operation.
        ''' </summary>
        Private GetExDetsV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesFiltersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesSTAGINGOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesFiltersSTAGINGOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesLIVEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesLIVE_Ver2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SetConsumablesHistoryAsync; its handler raises a plain
        ''' AsyncCompletedEventArgs because that operation returns no data.
        ''' </summary>
        Private SetConsumablesHistoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesSearchLIVEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesFiltersLIVEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumablesSupplierOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumableButtonsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller (or the constructor for a non-local endpoint) has decided the
        ''' credentials setting; while False, the Url setter may switch default credentials off by
        ''' itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from settings and, for a localhost endpoint on port 1024 or above,
        ''' turns on default credentials without counting that as the caller's choice.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter; when the base Url is still Nothing or empty,
            ' the local test in that setter fails, so the only effect is the assignment.
            Me.Url = My.MySettings.Default.Autocat_ACWebSuppV8Test_SYBEMEXCatalogue
            ' IsLocalFileSystemWebService builds a System.Uri, so a malformed or relative setting
            ' throws UriFormatException here and the object is never constructed.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above: the shadowed UseDefaultCredentials setter has
                ' just set the flag to True, and this resets it so a later Url change can still
                ' undo the automatic setting.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves UseDefaultCredentials at the base value and marks
                ' the setting as decided, so later Url changes never touch credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving away from a local endpoint can also drop the default
        ''' credentials that were turned on only because of it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current Url is local, nobody set credentials
                ' explicitly, and the new Url is not local. For example, going from a localhost
                ' URL on port 8080 to a remote host turns credentials off, while a move from that
                ' URL to a localhost URL on port 9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the explicit flag stays False and a
                    ' later move back to a local Url does not turn credentials on again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The local test above reads MyBase.Url before this line, so the check compares
                ' the old endpoint with the new value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any write, even with the value already in place, marks credentials as chosen by the
        ''' caller; after that the Url setter never changes them.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when GetPartsDataSUPPAsync finishes; it fires only if a handler is attached when
        ''' the call completes, and calls made with no handler finish silently.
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
        ''' Uses the framework's AsyncCompletedEventArgs-based handler shape because
        ''' SetConsumablesHistory has no return value to carry.
        ''' </summary>
        Public Event SetConsumablesHistoryCompleted As SetConsumablesHistoryCompletedEventHandler
        
        Public Event GetConsumablesSearchLIVECompleted As GetConsumablesSearchLIVECompletedEventHandler
        
        Public Event GetConsumablesFiltersLIVECompleted As GetConsumablesFiltersLIVECompletedEventHandler
        
        Public Event GetConsumablesSupplierCompleted As GetConsumablesSupplierCompletedEventHandler
        
        Public Event GetConsumableButtonsCompleted As GetConsumableButtonsCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and Wrapped style mean the ten arguments travel as child elements of a
        ''' GetPartsDataSUPP element, in the order of the array below; reordering the array changes
        ''' which value the server receives for each name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetPartsDataSUPP", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataSUPP(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Blocks until the reply arrives; a SOAP fault comes back as a SoapException and an
            ' HTTP failure as a WebException from Invoke. EngS is boxed as a Double and serialised
            ' as a number, unlike the other string fields.
            Dim results() As Object = Me.Invoke("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            ' Only the first result element is used; a reply whose value is absent yields Nothing
            ' rather than an empty DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState; the completed event then carries
        ''' Nothing in UserState, so callers running several such requests cannot tell them apart.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataSUPPAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns at once; the result arrives later through
        ''' GetPartsDataSUPPCompleted, and the same userState can be given to CancelAsync to cancel
        ''' it.
        ''' </summary>
        Public Overloads Sub GetPartsDataSUPPAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Creates the callback on first use only; the delegate points at an instance method,
            ' so it is tied to this proxy object.
            If (Me.GetPartsDataSUPPOperationCompleted Is Nothing) Then
                Me.GetPartsDataSUPPOperationCompleted = AddressOf Me.OnGetPartsDataSUPPOperationCompleted
            End If
            ' InvokeAsync captures the current synchronization context, so the callback, and
            ' therefore the event, runs on that context where one exists (for example the UI
            ' thread of a Windows Forms caller).
            Me.InvokeAsync("GetPartsDataSUPP", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataSUPPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion object, checks for listeners, and re-raises it as
        ''' the operation's typed event args with the same results, error, cancel flag and user
        ''' state.
        ''' </summary>
        Private Sub OnGetPartsDataSUPPOperationCompleted(ByVal arg As Object)
            ' GetPartsDataSUPPCompletedEvent is the hidden delegate field VB creates for the
            ' event; testing it skips building event args when nobody listens.
            If (Not (Me.GetPartsDataSUPPCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs to this callback, so the
                ' cast only fails if the method is wired to some other caller.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the whole output array; the event args type, not this handler, is
                ' where the DataSet is picked out of it.
                RaiseEvent GetPartsDataSUPPCompleted(Me, New GetPartsDataSUPPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three string arguments sent in the order SysNo, Sec, SYBEMEXCode under a wrapping
        ''' GetExDetsV8 element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetExDetsV8", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExDetsV8(ByVal SysNo As String, ByVal Sec As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Synchronous call; the parameter names and the name "GetExDetsV8" given to Invoke
            ' must match the method name the attribute describes.
            Dim results() As Object = Me.Invoke("GetExDetsV8", New Object() {SysNo, Sec, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState to the four-argument overload below.
        ''' </summary>
        Public Overloads Sub GetExDetsV8Async(ByVal SysNo As String, ByVal Sec As String, ByVal SYBEMEXCode As String)
            Me.GetExDetsV8Async(SysNo, Sec, SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same start-and-return pattern as GetPartsDataSUPPAsync, using its own callback field so
        ''' each operation raises only its own event.
        ''' </summary>
        Public Overloads Sub GetExDetsV8Async(ByVal SysNo As String, ByVal Sec As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetExDetsV8OperationCompleted Is Nothing) Then
                Me.GetExDetsV8OperationCompleted = AddressOf Me.OnGetExDetsV8OperationCompleted
            End If
            Me.InvokeAsync("GetExDetsV8", New Object() {SysNo, Sec, SYBEMEXCode}, Me.GetExDetsV8OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetExDetsV8Completed with the base completion data; nothing happens when no
        ''' handler is attached.
        ''' </summary>
        Private Sub OnGetExDetsV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetExDetsV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetExDetsV8Completed(Me, New GetExDetsV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-argument operation: TableSelect is sent as the only child of the wrapping
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumables", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumables(ByVal TableSelect As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumables", New Object() {TableSelect})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Overload without userState; passes Nothing through.
        ''' </summary>
        Public Overloads Sub GetConsumablesAsync(ByVal TableSelect As String)
            Me.GetConsumablesAsync(TableSelect, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds OnGetConsumablesOperationCompleted once, then queues the request; errors
        ''' are not thrown here but reported through the event's Error property.
        ''' </summary>
        Public Overloads Sub GetConsumablesAsync(ByVal TableSelect As String, ByVal userState As Object)
            If (Me.GetConsumablesOperationCompleted Is Nothing) Then
                Me.GetConsumablesOperationCompleted = AddressOf Me.OnGetConsumablesOperationCompleted
            End If
            Me.InvokeAsync("GetConsumables", New Object() {TableSelect}, Me.GetConsumablesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesCompleted when a listener exists.
        ''' </summary>
        Private Sub OnGetConsumablesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesCompleted(Me, New GetConsumablesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings sent as MainTier, Tier1, Tier2, TableSelect; the STAGING and LIVE filter
        ''' variants below take the same tiers but differ in the last argument or action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumablesFilters", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesFilters(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumablesFilters", New Object() {MainTier, Tier1, Tier2, TableSelect})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the five-argument overload.
        ''' </summary>
        Public Overloads Sub GetConsumablesFiltersAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String)
            Me.GetConsumablesFiltersAsync(MainTier, Tier1, Tier2, TableSelect, Nothing)
        End Sub
        
        ''' <summary>
        ''' Argument array order here must stay identical to the synchronous GetConsumablesFilters
        ''' so both paths send the same request.
        ''' </summary>
        Public Overloads Sub GetConsumablesFiltersAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String, ByVal userState As Object)
            If (Me.GetConsumablesFiltersOperationCompleted Is Nothing) Then
                Me.GetConsumablesFiltersOperationCompleted = AddressOf Me.OnGetConsumablesFiltersOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesFilters", New Object() {MainTier, Tier1, Tier2, TableSelect}, Me.GetConsumablesFiltersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesFiltersCompleted with the same four pieces of base
        ''' data.
        ''' </summary>
        Private Sub OnGetConsumablesFiltersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesFiltersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesFiltersCompleted(Me, New GetConsumablesFiltersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same single TableSelect argument as GetConsumables, but sent under the
        ''' GetConsumablesSTAGING action and element, so the server handles it as a separate
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumablesSTAGING", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesSTAGING(ByVal TableSelect As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumablesSTAGING", New Object() {TableSelect})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetConsumablesSTAGINGAsync(ByVal TableSelect As String)
            Me.GetConsumablesSTAGINGAsync(TableSelect, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own callback field, so completion of this request raises
        ''' GetConsumablesSTAGINGCompleted and never GetConsumablesCompleted.
        ''' </summary>
        Public Overloads Sub GetConsumablesSTAGINGAsync(ByVal TableSelect As String, ByVal userState As Object)
            If (Me.GetConsumablesSTAGINGOperationCompleted Is Nothing) Then
                Me.GetConsumablesSTAGINGOperationCompleted = AddressOf Me.OnGetConsumablesSTAGINGOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesSTAGING", New Object() {TableSelect}, Me.GetConsumablesSTAGINGOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesSTAGINGCompleted when a listener is attached.
        ''' </summary>
        Private Sub OnGetConsumablesSTAGINGOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesSTAGINGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesSTAGINGCompleted(Me, New GetConsumablesSTAGINGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings in the order MainTier, Tier1, Tier2, TableSelect, under the
        ''' GetConsumablesFiltersSTAGING action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumablesFiltersSTAGING", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesFiltersSTAGING(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumablesFiltersSTAGING", New Object() {MainTier, Tier1, Tier2, TableSelect})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumablesFiltersSTAGINGAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String)
            Me.GetConsumablesFiltersSTAGINGAsync(MainTier, Tier1, Tier2, TableSelect, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the STAGING filters callback and queues the request with the caller's
        ''' userState.
        ''' </summary>
        Public Overloads Sub GetConsumablesFiltersSTAGINGAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal TableSelect As String, ByVal userState As Object)
            If (Me.GetConsumablesFiltersSTAGINGOperationCompleted Is Nothing) Then
                Me.GetConsumablesFiltersSTAGINGOperationCompleted = AddressOf Me.OnGetConsumablesFiltersSTAGINGOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesFiltersSTAGING", New Object() {MainTier, Tier1, Tier2, TableSelect}, Me.GetConsumablesFiltersSTAGINGOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesFiltersSTAGINGCompleted.
        ''' </summary>
        Private Sub OnGetConsumablesFiltersSTAGINGOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesFiltersSTAGINGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesFiltersSTAGINGCompleted(Me, New GetConsumablesFiltersSTAGINGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a Supplier string where the non-LIVE forms take TableSelect.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumablesLIVE", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesLIVE(ByVal Supplier As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumablesLIVE", New Object() {Supplier})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetConsumablesLIVEAsync(ByVal Supplier As String)
            Me.GetConsumablesLIVEAsync(Supplier, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the LIVE callback and queues the request; the call returns before any
        ''' reply.
        ''' </summary>
        Public Overloads Sub GetConsumablesLIVEAsync(ByVal Supplier As String, ByVal userState As Object)
            If (Me.GetConsumablesLIVEOperationCompleted Is Nothing) Then
                Me.GetConsumablesLIVEOperationCompleted = AddressOf Me.OnGetConsumablesLIVEOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesLIVE", New Object() {Supplier}, Me.GetConsumablesLIVEOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesLIVECompleted.
        ''' </summary>
        Private Sub OnGetConsumablesLIVEOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesLIVECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesLIVECompleted(Me, New GetConsumablesLIVECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends GetConsumablesLIVE with MainTier and Tier1; the three strings are sent as
        ''' Supplier, MainTier, Tier1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumablesLIVE_Ver2", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesLIVE_Ver2(ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumablesLIVE_Ver2", New Object() {Supplier, MainTier, Tier1})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetConsumablesLIVE_Ver2Async(ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String)
            Me.GetConsumablesLIVE_Ver2Async(Supplier, MainTier, Tier1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Own callback field, so its event is distinct from the plain LIVE operation's event.
        ''' </summary>
        Public Overloads Sub GetConsumablesLIVE_Ver2Async(ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal userState As Object)
            If (Me.GetConsumablesLIVE_Ver2OperationCompleted Is Nothing) Then
                Me.GetConsumablesLIVE_Ver2OperationCompleted = AddressOf Me.OnGetConsumablesLIVE_Ver2OperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesLIVE_Ver2", New Object() {Supplier, MainTier, Tier1}, Me.GetConsumablesLIVE_Ver2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesLIVE_Ver2Completed.
        ''' </summary>
        Private Sub OnGetConsumablesLIVE_Ver2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesLIVE_Ver2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesLIVE_Ver2Completed(Me, New GetConsumablesLIVE_Ver2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six strings are sent in the order SYBEMEXCode, PCName, Supplier, MainTier, Tier1, Tier2,
        ''' and no response value is read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/SetConsumablesHistory", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetConsumablesHistory(ByVal SYBEMEXCode As String, ByVal PCName As String, ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String)
            ' The return array from Invoke is discarded; a failure still surfaces as an exception
            ' from this call.
            Me.Invoke("SetConsumablesHistory", New Object() {SYBEMEXCode, PCName, Supplier, MainTier, Tier1, Tier2})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub SetConsumablesHistoryAsync(ByVal SYBEMEXCode As String, ByVal PCName As String, ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String)
            Me.SetConsumablesHistoryAsync(SYBEMEXCode, PCName, Supplier, MainTier, Tier1, Tier2, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the history write without waiting; the caller learns of success or failure only
        ''' through SetConsumablesHistoryCompleted.
        ''' </summary>
        Public Overloads Sub SetConsumablesHistoryAsync(ByVal SYBEMEXCode As String, ByVal PCName As String, ByVal Supplier As String, ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal userState As Object)
            If (Me.SetConsumablesHistoryOperationCompleted Is Nothing) Then
                Me.SetConsumablesHistoryOperationCompleted = AddressOf Me.OnSetConsumablesHistoryOperationCompleted
            End If
            Me.InvokeAsync("SetConsumablesHistory", New Object() {SYBEMEXCode, PCName, Supplier, MainTier, Tier1, Tier2}, Me.SetConsumablesHistoryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unlike the other handlers, this one passes only Error, Cancelled and UserState, since
        ''' the operation returns nothing.
        ''' </summary>
        Private Sub OnSetConsumablesHistoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetConsumablesHistoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' invokeArgs.Results is dropped here, so handlers of this event have no result
                ' data to read.
                RaiseEvent SetConsumablesHistoryCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two strings, Supplier then ProductDesc, sent under the GetConsumablesSearchLIVE action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumablesSearchLIVE", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesSearchLIVE(ByVal Supplier As String, ByVal ProductDesc As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumablesSearchLIVE", New Object() {Supplier, ProductDesc})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetConsumablesSearchLIVEAsync(ByVal Supplier As String, ByVal ProductDesc As String)
            Me.GetConsumablesSearchLIVEAsync(Supplier, ProductDesc, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the search callback and queues the request.
        ''' </summary>
        Public Overloads Sub GetConsumablesSearchLIVEAsync(ByVal Supplier As String, ByVal ProductDesc As String, ByVal userState As Object)
            If (Me.GetConsumablesSearchLIVEOperationCompleted Is Nothing) Then
                Me.GetConsumablesSearchLIVEOperationCompleted = AddressOf Me.OnGetConsumablesSearchLIVEOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesSearchLIVE", New Object() {Supplier, ProductDesc}, Me.GetConsumablesSearchLIVEOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesSearchLIVECompleted.
        ''' </summary>
        Private Sub OnGetConsumablesSearchLIVEOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesSearchLIVECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesSearchLIVECompleted(Me, New GetConsumablesSearchLIVECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same tier arguments as the other filter operations, but the fourth value is Supplier,
        ''' not TableSelect; the order MainTier, Tier1, Tier2, Supplier must be kept.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumablesFiltersLIVE", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesFiltersLIVE(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal Supplier As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumablesFiltersLIVE", New Object() {MainTier, Tier1, Tier2, Supplier})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetConsumablesFiltersLIVEAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal Supplier As String)
            Me.GetConsumablesFiltersLIVEAsync(MainTier, Tier1, Tier2, Supplier, Nothing)
        End Sub
        
        ''' <summary>
        ''' Own callback field, queued with the caller's userState.
        ''' </summary>
        Public Overloads Sub GetConsumablesFiltersLIVEAsync(ByVal MainTier As String, ByVal Tier1 As String, ByVal Tier2 As String, ByVal Supplier As String, ByVal userState As Object)
            If (Me.GetConsumablesFiltersLIVEOperationCompleted Is Nothing) Then
                Me.GetConsumablesFiltersLIVEOperationCompleted = AddressOf Me.OnGetConsumablesFiltersLIVEOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesFiltersLIVE", New Object() {MainTier, Tier1, Tier2, Supplier}, Me.GetConsumablesFiltersLIVEOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesFiltersLIVECompleted.
        ''' </summary>
        Private Sub OnGetConsumablesFiltersLIVEOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesFiltersLIVECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesFiltersLIVECompleted(Me, New GetConsumablesFiltersLIVECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up by SYBEMEXCode alone and returns the first reply value as a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumablesSupplier", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumablesSupplier(ByVal SYBEMEXCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumablesSupplier", New Object() {SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetConsumablesSupplierAsync(ByVal SYBEMEXCode As String)
            Me.GetConsumablesSupplierAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the supplier callback and queues the request.
        ''' </summary>
        Public Overloads Sub GetConsumablesSupplierAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetConsumablesSupplierOperationCompleted Is Nothing) Then
                Me.GetConsumablesSupplierOperationCompleted = AddressOf Me.OnGetConsumablesSupplierOperationCompleted
            End If
            Me.InvokeAsync("GetConsumablesSupplier", New Object() {SYBEMEXCode}, Me.GetConsumablesSupplierOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumablesSupplierCompleted.
        ''' </summary>
        Private Sub OnGetConsumablesSupplierOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumablesSupplierCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumablesSupplierCompleted(Me, New GetConsumablesSupplierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single Supplier argument under the GetConsumableButtons action; note the singular
        ''' "Consumable" in the action and method names must match exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.vehicleparts.example/services/ACWebV8/GetConsumableButtons", RequestNamespace:="https://www.vehicleparts.example/services/ACWebV8/", ResponseNamespace:="https://www.vehicleparts.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumableButtons(ByVal Supplier As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetConsumableButtons", New Object() {Supplier})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetConsumableButtonsAsync(ByVal Supplier As String)
            Me.GetConsumableButtonsAsync(Supplier, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the buttons callback and queues the request.
        ''' </summary>
        Public Overloads Sub GetConsumableButtonsAsync(ByVal Supplier As String, ByVal userState As Object)
            If (Me.GetConsumableButtonsOperationCompleted Is Nothing) Then
                Me.GetConsumableButtonsOperationCompleted = AddressOf Me.OnGetConsumableButtonsOperationCompleted
            End If
            Me.InvokeAsync("GetConsumableButtons", New Object() {Supplier}, Me.GetConsumableButtonsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as GetConsumableButtonsCompleted, the last of the per-operation
        ''' handlers.
        ''' </summary>
        Private Sub OnGetConsumableButtonsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumableButtonsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumableButtonsCompleted(Me, New GetConsumableButtonsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with this same userState; its Completed event
        ''' then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the String.Empty instance returns False before any Uri is built, which is
            ' what lets the constructor's Url assignment pass when the base Url is still unset.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string throws UriFormatException here, which propagates out
            ' of the Url setter or constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the URL gives no port, Uri.Port is the scheme default (80 for http, 443 for
            ' https), so such localhost addresses fall below 1024 and are not treated as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Reached for every remote host and for localhost on ports below 1024.
            Return false
        End Function
    End Class
    
End Namespace
