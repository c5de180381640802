' Wraps a remote SOAP service as Visual Basic methods. Each method sends its arguments as a
' document-literal request and returns the first part of the reply cast to a DataSet. A blocking
' call goes through Invoke and returns on the calling thread. An async call goes through
' InvokeAsync with a cached SendOrPostCallback, whose private handler unpacks
' InvokeCompletedEventArgs and raises the operation's public Completed event with a typed argument
' object. The constructor reads the endpoint from application settings. One shared flag links the
' shadowing Url and UseDefaultCredentials properties, so that default credentials switched on for
' a localhost endpoint are switched off again when Url moves to another host, unless a caller has
' set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACV8rev3
    
    ''' <summary>
    ''' Proxy for the SYBEMEXCatalogueSoap binding. Each service operation has three public members: a
    ''' blocking function, and two Async overloads that end in a matching Completed event. Url and
    ''' credentials are held per instance and apply to every operation. DesignerCategory "code"
    ''' makes Visual Studio open the file as code rather than in the component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatalogueSoap", [Namespace]:="https://www.partscatalogue.example/services/ACWebV8/")>  _
    Public Class SYBEMEXCatalogue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each SendOrPostCallback field of this kind caches the completion delegate for one
        ''' operation. It stays Nothing until that operation's full Async overload first runs. From
        ''' then on it holds a delegate to the matching private On...OperationCompleted method for
        ''' the life of the proxy instance. Blocking calls never read it.
        ''' </summary>
        Private GetPartsDataMMIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataMMIYROperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRSSFeedsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyVer5OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyVer6OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyAPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ACGetSPrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsSecLFTV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8Ver2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsSecLFTMultiPGEPSV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8APOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecInfoV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLoginDECOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TimeoutTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyCompOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8CompOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecOthFTProdCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetActNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Last of the cached callbacks. Adding an operation means adding a field like this one, an
        ''' event, a blocking function, two Async overloads and a completion method, all built
        ''' around the same operation name string.
        ''' </summary>
        Private GetConsumableUserOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential choice is fixed and the Url setter must leave
        ''' UseDefaultCredentials alone. It is False only after the constructor found a localhost
        ''' endpoint and switched default credentials on by itself, and only until someone assigns
        ''' UseDefaultCredentials through this class.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Settles the endpoint and the initial credential mode before any call can be made. The
        ''' address comes from the application settings, so changing that setting affects every
        ''' proxy constructed afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowing Url setter. The base Url holds no address
            ' yet, so the setter's test on the old value fails and the value simply passes through
            ' to the base property.
            Me.Url = Global.My.MySettings.Default.Autocat_ACV8rev3_SYBEMEXCatalogue
            ' Example: a setting whose host is localhost and whose port is 8080 takes this branch.
            ' The same host on the default HTTP port 80 does not, because 80 is below the 1024
            ' limit applied by IsLocalFileSystemWebService.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigned through the shadowing property, whose setter marks the choice as
                ' explicit. The next line undoes that mark on purpose.
                Me.UseDefaultCredentials = true
                ' This line must stay after the assignment above. If the two were swapped, the
                ' flag would end up True and the Url setter would never switch default credentials
                ' off when the proxy is later pointed at another host.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For an endpoint that is not localhost, the flag is set True at once. Later Url
                ' changes then never alter UseDefaultCredentials by themselves, even if a later
                ' Url is a localhost one.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This property shadows the base Url; it does not override it. The credential rule below
        ''' runs only when the proxy is reached through a SYBEMEXCatalogue reference. Code that holds it
        ''' as SoapHttpClientProtocol or WebClientProtocol sets the base Url directly and skips the
        ''' rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are switched off only when all three conditions hold: the
                ' current address is localhost on port 1024 or higher, the constructor rather than
                ' a caller turned credentials on, and the new value is not such an address.
                ' Example: a proxy built for localhost port 5000 is then given a remote Url, and
                ' UseDefaultCredentials drops from True to False. AndAlso short-circuits, so the
                ' new value is parsed only when the first two conditions hold, and a malformed
                ' value then throws before anything is stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property rather than the shadow, so the flag stays False.
                    ' Only the constructor ever switches default credentials on, so moving back to
                    ' localhost later does not restore them.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored after the check because the first condition must see the old address.
                ' Storing first would make a move from localhost to a remote host test the remote
                ' address and skip the switch-off.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like Url, this property shadows rather than overrides. Only assignments made through a
        ''' SYBEMEXCatalogue reference set the flag; an assignment through a base-class reference
        ''' changes credentials without the Url setter knowing.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Every assignment marks the setting as the caller's choice, even one that repeats
                ' the current value. From then on the Url setter no longer changes it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' VB creates a hidden backing field for each event, named with an Event suffix, such as
        ''' GetPartsDataMMICompletedEvent. The On...OperationCompleted methods test that field
        ''' before raising. These events fire only for async calls and never for the blocking
        ''' functions.
        ''' </summary>
        Public Event GetPartsDataMMICompleted As GetPartsDataMMICompletedEventHandler
        
        Public Event GetPartsDataMMIYRCompleted As GetPartsDataMMIYRCompletedEventHandler
        
        Public Event GetPartsDataLCompleted As GetPartsDataLCompletedEventHandler
        
        Public Event GetRSSFeedsCompleted As GetRSSFeedsCompletedEventHandler
        
        Public Event GetPartsDataLV8Completed As GetPartsDataLV8CompletedEventHandler
        
        Public Event GetPartsDataLV8KeyVer5Completed As GetPartsDataLV8KeyVer5CompletedEventHandler
        
        Public Event GetPartsDataLV8KeyVer6Completed As GetPartsDataLV8KeyVer6CompletedEventHandler
        
        Public Event GetPartsDataLV8KeyAPCompleted As GetPartsDataLV8KeyAPCompletedEventHandler
        
        Public Event ACGetSPrefCompleted As ACGetSPrefCompletedEventHandler
        
        Public Event GetCrefCompleted As GetCrefCompletedEventHandler
        
        Public Event GetPartsSecLFTV8Completed As GetPartsSecLFTV8CompletedEventHandler
        
        Public Event GetPartsDataLMultiPGV8Completed As GetPartsDataLMultiPGV8CompletedEventHandler
        
        Public Event GetPartsDataLMultiPGV8Ver2Completed As GetPartsDataLMultiPGV8Ver2CompletedEventHandler
        
        Public Event GetPartsSecLFTMultiPGEPSV8Completed As GetPartsSecLFTMultiPGEPSV8CompletedEventHandler
        
        Public Event GetPartsDataLMultiPGV8APCompleted As GetPartsDataLMultiPGV8APCompletedEventHandler
        
        Public Event GetSecInfoV8Completed As GetSecInfoV8CompletedEventHandler
        
        Public Event GetLoginDECCompleted As GetLoginDECCompletedEventHandler
        
        Public Event TimeoutTestCompleted As TimeoutTestCompletedEventHandler
        
        Public Event GetPartsDataLV8KeyCompCompleted As GetPartsDataLV8KeyCompCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGV8CompCompleted As GetPartsDataLMultiPGV8CompCompletedEventHandler
        
        Public Event GetSecOthFTProdCodeCompleted As GetSecOthFTProdCodeCompletedEventHandler
        
        Public Event GetActNoteCompleted As GetActNoteCompletedEventHandler
        
        Public Event GetConsumableUserCompleted As GetConsumableUserCompletedEventHandler
        
        ''' <summary>
        ''' The first string is sent as the SOAPAction header. RequestNamespace and
        ''' ResponseNamespace fix the namespace of the wrapper elements. Literal with Wrapped puts
        ''' one element named after the operation in the body, with one child per parameter named
        ''' exactly as the Visual Basic parameter, so renaming MMIKey or Subpg here changes the XML
        ''' the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataMMI", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMI(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String) As System.Data.DataSet
            ' Invoke serializes this array against the method's parameter list by position, posts
            ' the request synchronously on the calling thread, and returns the deserialized reply
            ' parts. A SOAP fault surfaces as a SoapException and a transport failure as a
            ' WebException, and neither is caught here.
            Dim results() As Object = Me.Invoke("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft})
            ' Slot 0 holds the operation's return value, and with no ByRef parameters it is the
            ' only slot. If that value deserializes to Nothing, CType passes Nothing through, so
            ' callers must test the result before reading its tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so its Completed handler sees
        ''' UserState as Nothing and cannot tell concurrent calls of this kind apart.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String)
            Me.GetPartsDataMMIAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request has started. The DataSet or the error arrives later
        ''' through GetPartsDataMMICompleted, on the synchronization context that was current when
        ''' this method was called, such as the UI thread of a Windows Forms application.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal userState As Object)
            ' Creates the callback on first use only. Later async calls of this operation pass the
            ' same delegate instance to InvokeAsync.
            If (Me.GetPartsDataMMIOperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIOperationCompleted = AddressOf Me.OnGetPartsDataMMIOperationCompleted
            End If
            ' userState is stored with the pending call and handed back in the event arguments.
            ' While a call with a given non-Nothing userState is still pending, InvokeAsync
            ' rejects another call that uses the same object.
            Me.InvokeAsync("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft}, Me.GetPartsDataMMIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured context once the request ends, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnGetPartsDataMMIOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the finished call is dropped here, including any error it
            ' carries, and nothing else reports it.
            If (Not (Me.GetPartsDataMMICompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync passes InvokeCompletedEventArgs to its
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed across from the base
                ' arguments unchanged, so a handler must check Error and Cancelled itself before
                ' it uses the result.
                RaiseEvent GetPartsDataMMICompleted(Me, New GetPartsDataMMICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same six leading parameters as GetPartsDataMMI, in the same order, plus StYr
        ''' as a seventh element. StYr is a string, so whatever text the caller supplies is sent
        ''' without any year check on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataMMIYR", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMIYR(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String) As System.Data.DataSet
            ' StYr sits last in the array because it is the last parameter. The serializer pairs
            ' slots with parameters by position, not by name.
            Dim results() As Object = Me.Invoke("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Delegates to the full overload with Nothing as userState, so nothing links the later
        ''' event to this particular call.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String)
            Me.GetPartsDataMMIYRAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same start-now, report-later pattern as GetPartsDataMMIAsync but has its own
        ''' callback field and event, so handlers of the two operations never see each other's
        ''' results.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal userState As Object)
            If (Me.GetPartsDataMMIYROperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIYROperationCompleted = AddressOf Me.OnGetPartsDataMMIYROperationCompleted
            End If
            ' The seven values must stay in the same order as the blocking GetPartsDataMMIYR
            ' array, or the async path would send different XML from the blocking one.
            Me.InvokeAsync("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr}, Me.GetPartsDataMMIYROperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataMMIYROperationCompleted(ByVal arg As Object)
            ' Skips the work when GetPartsDataMMIYRCompleted has no subscribers; attaching a
            ' handler after the call has finished does not replay the result.
            If (Not (Me.GetPartsDataMMIYRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataMMIYRCompleted(Me, New GetPartsDataMMIYRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes eleven strings of the same type, so swapping StYr and EdYr, or Model and SModel,
        ''' at a call site still compiles and is sent as written. Only the position in the parameter
        ''' list decides which element a value lands in.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataL", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' Unlike the MMI operations there is no MMIKey: SYBEMEXCode moves to third place, and
            ' StYr, EdYr, Manuf, Model, SModel and EngS follow ft.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetPartsDataL with no userState; the DataSet comes back through
        ''' GetPartsDataLCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full overload carries an extra trailing userState so that one handler can match
        ''' completions to requests when several GetPartsDataL calls are in flight.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            ' Shares no callback with GetPartsDataLV8 even though the parameters are identical;
            ' each operation is routed to its own completion method by its own delegate.
            Me.InvokeAsync("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            ' Raising happens only while at least one handler is attached; otherwise the result is
            ' discarded.
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The argument object is created per completion, so a handler may keep it after
                ' returning without it being reused.
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the two leading strings, sent as elements named UserName and PassWord; no
        ''' other value shapes the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetRSSFeeds", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRSSFeeds(ByVal UserName As String, ByVal PassWord As String) As System.Data.DataSet
            ' Two slots, in parameter order; the reply's first part is taken as the DataSet.
            Dim results() As Object = Me.Invoke("GetRSSFeeds", New Object() {UserName, PassWord})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetRSSFeeds with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String)
            Me.GetRSSFeedsAsync(UserName, PassWord, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback for this operation is created on first use, like every other.
        ''' </summary>
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal userState As Object)
            If (Me.GetRSSFeedsOperationCompleted Is Nothing) Then
                Me.GetRSSFeedsOperationCompleted = AddressOf Me.OnGetRSSFeedsOperationCompleted
            End If
            ' The request goes out immediately; GetRSSFeedsCompleted later reports the DataSet, an
            ' error or cancellation.
            Me.InvokeAsync("GetRSSFeeds", New Object() {UserName, PassWord}, Me.GetRSSFeedsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRSSFeedsOperationCompleted(ByVal arg As Object)
            ' No handler means no report.
            If (Not (Me.GetRSSFeedsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRSSFeedsCompleted(Me, New GetRSSFeedsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes exactly the same eleven parameters, names and order as GetPartsDataL. Only the
        ''' operation name and SOAPAction differ, so the compiler cannot flag one called in place of
        ''' the other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' The slot order must match GetPartsDataL's as well, since both methods declare the
            ' same list.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as the state.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLV8Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached callback and event, GetPartsDataLV8Completed, separate from the
        ''' GetPartsDataL pair.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8OperationCompleted = AddressOf Me.OnGetPartsDataLV8OperationCompleted
            End If
            ' The same eleven values as the blocking call, passed in the same order.
            Me.InvokeAsync("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8OperationCompleted(ByVal arg As Object)
            ' The result is delivered only to handlers of GetPartsDataLV8Completed.
            If (Not (Me.GetPartsDataLV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8Completed(Me, New GetPartsDataLV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends the GetPartsDataLV8 list with V8Key and IgnoreEngS as the twelfth and thirteenth
        ''' elements. IgnoreEngS is declared as a string, not a Boolean, so its text is sent
        ''' verbatim and nothing here converts a True or False value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyVer5", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer5(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Thirteen slots; V8Key and IgnoreEngS must stay after EngS in the same relative order
            ' as the parameters.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload for GetPartsDataLV8KeyVer5.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer5Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares its signature with the Ver6 and Comp overloads, so overload resolution alone
        ''' cannot stop the wrong one from being picked; only the method name distinguishes them.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer5OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer5OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer5OperationCompleted
            End If
            ' The full array of thirteen values plus the cached callback and the caller's state.
            Me.InvokeAsync("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer5OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer5OperationCompleted(ByVal arg As Object)
            ' Raises GetPartsDataLV8KeyVer5Completed only if it is subscribed.
            If (Not (Me.GetPartsDataLV8KeyVer5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer5Completed(Me, New GetPartsDataLV8KeyVer5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Its signature is identical to GetPartsDataLV8KeyVer5 and GetPartsDataLV8KeyComp.
        ''' Choosing among the three only changes which operation name and SOAPAction are sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyVer6", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer6(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Same thirteen slots in the same order as Ver5.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with no userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer6Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Has its own callback field, so a Ver6 completion never reaches a Ver5 handler.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer6OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer6OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer6OperationCompleted
            End If
            ' Starts the thirteen-value request for GetPartsDataLV8KeyVer6.
            Me.InvokeAsync("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer6OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer6OperationCompleted(ByVal arg As Object)
            ' Delivers only when GetPartsDataLV8KeyVer6Completed has handlers.
            If (Not (Me.GetPartsDataLV8KeyVer6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer6Completed(Me, New GetPartsDataLV8KeyVer6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes Ver5's thirteen parameters plus CarWebCode in fourteenth place. CarWebCode must
        ''' stay last in both the signature and the array, because slots are matched to parameters
        ''' by position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyAP", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyAP(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' Fourteen slots; CarWebCode is the only one not present in the Ver5 array.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload; the handler sees UserState as Nothing.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String)
            Me.GetPartsDataLV8KeyAPAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full overload for the fourteen-parameter request.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyAPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyAPOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyAPOperationCompleted
            End If
            ' Sends all fourteen values with the lazily created callback.
            Me.InvokeAsync("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode}, Me.GetPartsDataLV8KeyAPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyAPOperationCompleted(ByVal arg As Object)
            ' Drops the completion when GetPartsDataLV8KeyAPCompleted has no subscribers.
            If (Not (Me.GetPartsDataLV8KeyAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyAPCompleted(Me, New GetPartsDataLV8KeyAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This takes the account values plus SYBEMEXCode. GetConsumableUser has the same signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/ACGetSPref", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' No check is made on SYBEMEXCode, so an empty string or Nothing is sent as given, and
            ' any validation is left to the caller or the service.
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode})
            ' The first reply part is cast to a DataSet, as in every operation here.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts ACGetSPref without a userState.
        ''' </summary>
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            Me.ACGetSPrefAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily builds the ACGetSPref callback and starts the call.
        ''' </summary>
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            Me.InvokeAsync("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            ' The event is raised only while ACGetSPrefCompleted has a handler.
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetCref", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String) As System.Data.DataSet
            ' Pn is the only operation-specific argument, and its element name is exactly Pn,
            ' matching the parameter.
            Dim results() As Object = Me.Invoke("GetCref", New Object() {UserName, PassWord, Pn})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload for GetCref.
        ''' </summary>
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String)
            Me.GetCrefAsync(UserName, PassWord, Pn, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload; pass a distinct userState per concurrent lookup so the handler can tell
        ''' which part number a result belongs to.
        ''' </summary>
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String, ByVal userState As Object)
            If (Me.GetCrefOperationCompleted Is Nothing) Then
                Me.GetCrefOperationCompleted = AddressOf Me.OnGetCrefOperationCompleted
            End If
            ' Three slots, with Pn last.
            Me.InvokeAsync("GetCref", New Object() {UserName, PassWord, Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            ' The completion reaches callers only through GetCrefCompleted handlers.
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here EngS is a Double, placed before StYr. In the GetPartsDataL family it is a string
        ''' near the end. XmlSerializer writes a Double with invariant formatting, so 1.6 is sent as
        ''' 1.6 whatever the local decimal separator. The element is SubPg here but Subpg elsewhere,
        ''' and SybemexCode here but SYBEMEXCode elsewhere. XML names are case-sensitive, so these spellings
        ''' must not be unified.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GeuIjunnRoqOKXP8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTV8(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the fourteen values unchanged, adding Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsSecLFTV8Async(UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' EngS stays a Double through the async path as well, so callers pass a number, not text.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTV8OperationCompleted
            End If
            Me.InvokeAsync("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS}, Me.GetPartsSecLFTV8OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured context and raises GetPartsSecLFTV8Completed if it is subscribed.
        ''' </summary>
        Private Sub OnGetPartsSecLFTV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsSecLFTV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTV8Completed(Me, New GetPartsSecLFTV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' First of four operations sharing this twelve-parameter list, with
        ''' GetPartsDataLMultiPGV8Ver2, GetPartsSecLFTMultiPGEPSV8 and GetPartsDataLMultiPGV8Comp.
        ''' ProdG takes the place of Subpg, and the element is spelled Ft rather than the ft used by
        ''' the GetPartsDataL family; element names are case-sensitive.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' A Double cannot be Nothing, so EngS always produces an element. Passing 0 sends 0
            ' rather than leaving the value out.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload for GetPartsDataLMultiPGV8.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload with userState; the callback is created once per proxy.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8OperationCompleted
            End If
            ' Twelve values with EngS in seventh place, matching the blocking call.
            Me.InvokeAsync("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8OperationCompleted(ByVal arg As Object)
            ' Raises GetPartsDataLMultiPGV8Completed only if it has a handler.
            If (Not (Me.GetPartsDataLMultiPGV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Completed(Me, New GetPartsDataLMultiPGV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter list as GetPartsDataLMultiPGV8, so the compiler cannot catch a call to
        ''' one made in place of the other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8Ver2", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Ver2(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' The slot order is identical to GetPartsDataLMultiPGV8.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetPartsDataLMultiPGV8Ver2 without a userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Ver2Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Its own callback and event keep Ver2 completions apart from the plain MultiPGV8 ones.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8Ver2OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8Ver2OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8Ver2OperationCompleted
            End If
            ' Sends the twelve values and returns at once.
            Me.InvokeAsync("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8Ver2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8Ver2OperationCompleted(ByVal arg As Object)
            ' The result goes only to GetPartsDataLMultiPGV8Ver2Completed handlers.
            If (Not (Me.GetPartsDataLMultiPGV8Ver2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Ver2Completed(Me, New GetPartsDataLMultiPGV8Ver2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares the MultiPGV8 twelve-parameter list and its Ft and SybemexCode spellings,
        ''' although its name resembles GetPartsSecLFTV8, which has a different list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsSecLFTMultiPGEPSV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTMultiPGEPSV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve slots in the shared MultiPGV8 order.
            Dim results() As Object = Me.Invoke("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsSecLFTMultiPGEPSV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload for GetPartsSecLFTMultiPGEPSV8.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTMultiPGEPSV8OperationCompleted
            End If
            ' Starts the request with the cached callback.
            Me.InvokeAsync("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTMultiPGEPSV8OperationCompleted(ByVal arg As Object)
            ' Delivers only if GetPartsSecLFTMultiPGEPSV8Completed is subscribed.
            If (Not (Me.GetPartsSecLFTMultiPGEPSV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTMultiPGEPSV8Completed(Me, New GetPartsSecLFTMultiPGEPSV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes MultiPGV8's twelve parameters plus CarWebCode, in the same way that
        ''' GetPartsDataLV8KeyAP extends Ver5.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8AP", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8AP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' CarWebCode goes in the thirteenth and last slot.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the thirteen values with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String)
            Me.GetPartsDataLMultiPGV8APAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload for the thirteen-parameter request.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8APOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8APOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8APOperationCompleted
            End If
            ' Sends all thirteen values.
            Me.InvokeAsync("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode}, Me.GetPartsDataLMultiPGV8APOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8APOperationCompleted(ByVal arg As Object)
            ' No handler means the completion is not reported.
            If (Not (Me.GetPartsDataLMultiPGV8APCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8APCompleted(Me, New GetPartsDataLMultiPGV8APCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The second parameter is named Password, not PassWord as in most operations. With literal
        ''' encoding that spelling is the element name sent, so its case must be kept. Sdte and Edte
        ''' are strings, sent exactly as the caller formats them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetSecInfoV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecInfoV8(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' Four slots, in parameter order.
            Dim results() As Object = Me.Invoke("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetSecInfoV8 without a userState.
        ''' </summary>
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            Me.GetSecInfoV8Async(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload for GetSecInfoV8.
        ''' </summary>
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            If (Me.GetSecInfoV8OperationCompleted Is Nothing) Then
                Me.GetSecInfoV8OperationCompleted = AddressOf Me.OnGetSecInfoV8OperationCompleted
            End If
            ' Passes the four values and the cached callback.
            Me.InvokeAsync("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecInfoV8OperationCompleted(ByVal arg As Object)
            ' Raises GetSecInfoV8Completed only when subscribed.
            If (Not (Me.GetSecInfoV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecInfoV8Completed(Me, New GetSecInfoV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The two arguments are sent as UName and pword elements, not UserName and PassWord.
        ''' Renaming them to match the other operations would change the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetLoginDEC", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal pword As String) As System.Data.DataSet
            ' Two slots, UName then pword.
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, pword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetLoginDEC with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String)
            Me.GetLoginDECAsync(UName, pword, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload for GetLoginDEC.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String, ByVal userState As Object)
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            ' Sends the two values and returns before the reply arrives.
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, pword}, Me.GetLoginDECOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            ' The result reaches callers only through GetLoginDECCompleted.
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments yet still yields a DataSet from the first reply part. The request
        ''' obeys the proxy's Timeout property like any other call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/TimeoutTest", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TimeoutTest() As System.Data.DataSet
            ' New Object(-1) {} is an empty array, since an upper bound of -1 means no elements,
            ' so the wrapper element is sent with no children.
            Dim results() As Object = Me.Invoke("TimeoutTest", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Parameterless form; starts TimeoutTest with Nothing as userState.
        ''' </summary>
        Public Overloads Sub TimeoutTestAsync()
            Me.TimeoutTestAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Only userState can vary between TimeoutTest async calls, so it alone lets a handler tell
        ''' them apart.
        ''' </summary>
        Public Overloads Sub TimeoutTestAsync(ByVal userState As Object)
            If (Me.TimeoutTestOperationCompleted Is Nothing) Then
                Me.TimeoutTestOperationCompleted = AddressOf Me.OnTimeoutTestOperationCompleted
            End If
            ' The same empty argument array as the blocking call.
            Me.InvokeAsync("TimeoutTest", New Object(-1) {}, Me.TimeoutTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnTimeoutTestOperationCompleted(ByVal arg As Object)
            ' Raises TimeoutTestCompleted only when it has a handler.
            If (Not (Me.TimeoutTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TimeoutTestCompleted(Me, New TimeoutTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Its signature is the third identical copy of the Ver5 and Ver6 list: thirteen strings
        ''' ending in V8Key and IgnoreEngS.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyComp", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyComp(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' The slot order matches GetPartsDataLV8KeyVer5.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload for GetPartsDataLV8KeyComp.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyCompAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload with its own cached callback.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyCompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyCompOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyCompOperationCompleted
            End If
            ' Sends the thirteen values.
            Me.InvokeAsync("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyCompOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyCompOperationCompleted(ByVal arg As Object)
            ' Delivers only to GetPartsDataLV8KeyCompCompleted handlers.
            If (Not (Me.GetPartsDataLV8KeyCompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyCompCompleted(Me, New GetPartsDataLV8KeyCompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The fourth operation with the MultiPGV8 twelve-parameter list; only the operation name
        ''' and SOAPAction set it apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8Comp", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Comp(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' The same twelve slots as GetPartsDataLMultiPGV8.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with no userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8CompAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload for GetPartsDataLMultiPGV8Comp.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8CompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8CompOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8CompOperationCompleted
            End If
            ' Sends the twelve values with the cached callback.
            Me.InvokeAsync("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8CompOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8CompOperationCompleted(ByVal arg As Object)
            ' Raises the Comp event only when it is subscribed.
            If (Not (Me.GetPartsDataLMultiPGV8CompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8CompCompleted(Me, New GetPartsDataLMultiPGV8CompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses its own spellings: Password, Mfg, Modl, Smod, an upper-case FT and Engs with a
        ''' lower-case s, instead of Manuf, Model, SModel and EngS. The element names follow these
        ''' spellings exactly, and Engs is a Double, so it is always sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetSecOthFTProdCode", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFTProdCode(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' Eleven slots, with Mamc and ProdCode before the Mfg group and FT last.
            Dim results() As Object = Me.Invoke("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload for GetSecOthFTProdCode.
        ''' </summary>
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            Me.GetSecOthFTProdCodeAsync(UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload for GetSecOthFTProdCode.
        ''' </summary>
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetSecOthFTProdCodeOperationCompleted Is Nothing) Then
                Me.GetSecOthFTProdCodeOperationCompleted = AddressOf Me.OnGetSecOthFTProdCodeOperationCompleted
            End If
            ' Sends the eleven values and returns at once.
            Me.InvokeAsync("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTProdCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthFTProdCodeOperationCompleted(ByVal arg As Object)
            ' The completion is reported only through GetSecOthFTProdCodeCompleted.
            If (Not (Me.GetSecOthFTProdCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthFTProdCodeCompleted(Me, New GetSecOthFTProdCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the only Integer parameter among these operations. Yr is sent as an xs:int, so the
        ''' element is always present and always a whole number. Es is a Double, and the other names
        ''' (Mc, Sc, Pr, Man, Smod) are sent exactly as spelled.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetActNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActNote(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer) As System.Data.DataSet
            ' Ten slots, ending with Es then Yr.
            Dim results() As Object = Me.Invoke("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts GetActNote without a userState.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer)
            Me.GetActNoteAsync(UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload for GetActNote.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer, ByVal userState As Object)
            If (Me.GetActNoteOperationCompleted Is Nothing) Then
                Me.GetActNoteOperationCompleted = AddressOf Me.OnGetActNoteOperationCompleted
            End If
            ' Sends the ten values with the cached callback.
            Me.InvokeAsync("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr}, Me.GetActNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActNoteOperationCompleted(ByVal arg As Object)
            ' Raises GetActNoteCompleted only if it has handlers.
            If (Not (Me.GetActNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetActNoteCompleted(Me, New GetActNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumableUser", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumableUser(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Three slots in the order UserName, PassWord, SYBEMEXCode.
            Dim results() As Object = Me.Invoke("GetConsumableUser", New Object() {UserName, PassWord, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload for GetConsumableUser.
        ''' </summary>
        Public Overloads Sub GetConsumableUserAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            Me.GetConsumableUserAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full overload; its callback is created on first use.
        ''' </summary>
        Public Overloads Sub GetConsumableUserAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetConsumableUserOperationCompleted Is Nothing) Then
                Me.GetConsumableUserOperationCompleted = AddressOf Me.OnGetConsumableUserOperationCompleted
            End If
            ' Sends the three values and returns before the reply.
            Me.InvokeAsync("GetConsumableUser", New Object() {UserName, PassWord, SYBEMEXCode}, Me.GetConsumableUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumableUserOperationCompleted(ByVal arg As Object)
            ' The last completion method; like the others, it drops the result when nobody is
            ' subscribed.
            If (Not (Me.GetConsumableUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumableUserCompleted(Me, New GetConsumableUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method only to forward to it unchanged. The pending call is found by
        ''' the same userState object that was passed to the Async overload.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as local for the credential rule. Only the host name
        ''' localhost, in any letter case, on a port of 1024 or above qualifies.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            ' Nothing and the empty string are reported as not local instead of reaching the Uri
            ' constructor.
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                Return false
            End If
            ' Parsing needs an absolute address. A relative or malformed string throws
            ' UriFormatException here, and that exception reaches whoever called the constructor
            ' or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
