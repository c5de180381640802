' Wraps a SOAP web service as a client class. Each remote operation gets a blocking method that
' packs its arguments into an object array in signature order, sends it through the base class's
' Invoke, and casts the first returned value to a DataSet. Each operation also gets a pair of
' Async overloads that start the same call without blocking, and a private completion handler that
' turns the base class's InvokeCompletedEventArgs into that operation's own Completed event. The
' completion delegates are created on the first async use and then reused for the life of the
' instance. The constructor reads the endpoint address from application settings, and the Url and
' UseDefaultCredentials properties share one private flag: default credentials that were switched
' on for a localhost endpoint are switched off again when the endpoint moves elsewhere, unless a
' caller set them explicitly.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACV8BP
    
    ''' <summary>
    ''' The binding attribute ties every SOAP method below to one named binding and XML namespace,
    ''' so the request and response namespaces on each method must agree with it.
    ''' DebuggerStepThrough makes the debugger step over these members rather than into them when
    ''' tracing a call. DesignerCategory("code") makes the IDE open the class as code rather than in
    ''' a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatalogueSoap", [Namespace]:="https://www.partsdata.example/services/ACWebV8/")>  _
    Public Class SYBEMEXCatalogue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion callback for GetPartsDataMMIAsync. It stays Nothing until the first
        ''' async call binds it to OnGetPartsDataMMIOperationCompleted, and every later async call
        ''' on this instance reuses that same delegate. Each SendOrPostCallback field below plays
        ''' the same role for the operation it is named after.
        ''' </summary>
        Private GetPartsDataMMIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataMMIYROperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRSSFeedsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyVer5OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyVer6OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for the APIVer2 call. That call's Invoke and InvokeAsync pass a
        ''' different operation literal, but this field is keyed to the method, not to that literal.
        ''' </summary>
        Private GetPartsDataLV8KeyVer6APIVer2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ManageOfflineUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyAPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ACGetSPrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCrefOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for GetPartsSecLFTV8Async. Its operation literal is also not the
        ''' method name.
        ''' </summary>
        Private GetPartsSecLFTV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8Ver2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsSecLFTMultiPGEPSV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8APOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecInfoV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLoginDECOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for TimeoutTestAsync, the one operation here whose request carries
        ''' no arguments.
        ''' </summary>
        Private TimeoutTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyCompOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8CompOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecOthFTProdCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetActNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumableUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ManagePrefsZAOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials is to be treated as a deliberate choice. The
        ''' constructor's localhost branch is the only place that sets it to False, and only while
        ''' it is False may the Url setter turn the credentials off. Any assignment through the
        ''' shadowing UseDefaultCredentials property sets it to True for good.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            ' The base constructor must run first so that the base Url and credential properties
            ' exist before the shadowing setters below read and write them.
            MyBase.New
            ' Assigning through Me.Url runs the shadowing setter while this flag still holds its
            ' default of False. The endpoint comes from the project's settings, so changing the
            ' deployed address is a settings change, not a code change.
            Me.Url = My.MySettings.Default.Autocat_ACV8BP_SYBEMEXCatalogue
            ' A localhost host on port 1024 or above is treated as a local host and gets the
            ' default credentials. Any other address leaves the credentials as the base class set
            ' them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowing UseDefaultCredentials setter, which
                ' sets useDefaultCredentialsSetExplicitly to True as a side effect.
                Me.UseDefaultCredentials = true
                ' Must come after the previous line: it overwrites the True that the setter just
                ' stored, so the credentials are recorded as chosen automatically and the Url
                ' setter may later withdraw them. Swapping the two lines would leave the flag True
                ' and pin the credentials on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set to True even though no credentials were
                ' assigned, so later Url changes never touch UseDefaultCredentials on this
                ' instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides. The credential tracking below runs only when the caller holds a
        ''' SYBEMEXCatalogue reference; setting Url through a base-class reference bypasses it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reads straight from the base class; all the extra behaviour lives in the setter.
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold for the credentials to be dropped: the current address
                ' is a high-port localhost one, the credentials came from the constructor rather
                ' than from a caller, and the new address is not such a localhost one. Because of
                ' AndAlso, the new value is parsed only when the first two tests pass. Example:
                ' built with localhost on port 8080 and then pointed at a remote host on port 80,
                ' UseDefaultCredentials goes from True to False. Pointed instead at localhost on
                ' port 9000, it stays True.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so useDefaultCredentialsSetExplicitly
                    ' stays False. Once the address is remote, the first test fails on every later
                    ' change, and moving back to localhost does not turn the credentials on again,
                    ' because only the constructor does that.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check needs the old address still held
                ' in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Passes the value straight to the base class, which then uses it for the HTTP
                ' requests made by Invoke and InvokeAsync.
                MyBase.UseDefaultCredentials = value
                ' Any assignment counts as explicit, even one that stores the value already held.
                ' From then on the Url setter leaves the credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by OnGetPartsDataMMIOperationCompleted once an async call finishes. Its args
        ''' carry the results, any error, the cancelled flag and the caller's userState. Handlers
        ''' run on the synchronization context that was current when the Async method was called,
        ''' for example the UI thread in a Windows Forms application. Each Completed event below
        ''' works the same way for its own operation.
        ''' </summary>
        Public Event GetPartsDataMMICompleted As GetPartsDataMMICompletedEventHandler
        
        Public Event GetPartsDataMMIYRCompleted As GetPartsDataMMIYRCompletedEventHandler
        
        Public Event GetPartsDataLCompleted As GetPartsDataLCompletedEventHandler
        
        Public Event GetRSSFeedsCompleted As GetRSSFeedsCompletedEventHandler
        
        Public Event GetPartsDataLV8Completed As GetPartsDataLV8CompletedEventHandler
        
        Public Event GetPartsDataLV8KeyVer5Completed As GetPartsDataLV8KeyVer5CompletedEventHandler
        
        Public Event GetPartsDataLV8KeyVer6Completed As GetPartsDataLV8KeyVer6CompletedEventHandler
        
        Public Event GetPartsDataLV8KeyVer6APIVer2Completed As GetPartsDataLV8KeyVer6APIVer2CompletedEventHandler
        
        Public Event ManageOfflineUsersCompleted As ManageOfflineUsersCompletedEventHandler
        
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
        
        Public Event ManagePrefsZACompleted As ManagePrefsZACompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. Invoke sends the six strings as a wrapped, literal document request and
        ''' waits for the reply. A SOAP fault or transport failure surfaces here as an exception,
        ''' not as a return value. In wrapped literal style each parameter name becomes the name of
        ''' a child element of the request, so renaming a parameter changes the message the server
        ''' receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataMMI", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMI(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String) As System.Data.DataSet
            ' The array must list the arguments in the same order as the method's parameters,
            ' because the base class matches them by position. Swapping two String entries would
            ' still compile but would send each value under the other's element.
            Dim results() As Object = Me.Invoke("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft})
            ' The reply value is the first element of results. If the response carries no value,
            ' the cast yields Nothing; a value of another type throws InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Convenience overload that forwards Nothing as userState, so handlers of
        ''' GetPartsDataMMICompleted see Nothing in UserState for calls started this way.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String)
            Me.GetPartsDataMMIAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the event args and is the value CancelAsync matches,
        ''' so give each outstanding call its own when several may run at once or when one must be
        ''' cancelled.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal userState As Object)
            ' The delegate is built on the first async call and kept in the field, so later calls
            ' reuse it.
            If (Me.GetPartsDataMMIOperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIOperationCompleted = AddressOf Me.OnGetPartsDataMMIOperationCompleted
            End If
            ' Returns at once while the request runs in the background. Unlike the blocking form,
            ' a fault or network error does not throw here; it arrives later in the event args'
            ' Error.
            Me.InvokeAsync("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft}, Me.GetPartsDataMMIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs that the base class passes to the callback; the cast
        ''' two lines down relies on that.
        ''' </summary>
        Private Sub OnGetPartsDataMMIOperationCompleted(ByVal arg As Object)
            ' GetPartsDataMMICompletedEvent is the hidden backing field that VB creates for the
            ' event, and it is Nothing while no handler is attached. In that case no args object
            ' is built and the outcome, including any error, goes unreported.
            If (Not (Me.GetPartsDataMMICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the four values out of the base args, in this order, into the
                ' operation-specific args type, which is what handlers receive.
                RaiseEvent GetPartsDataMMICompleted(Me, New GetPartsDataMMICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as GetPartsDataMMI plus StYr, appended as the seventh element in both the blocking
        ''' and the async argument arrays.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataMMIYR", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMIYR(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String) As System.Data.DataSet
            ' Seven elements in parameter order, with StYr last.
            Dim results() As Object = Me.Invoke("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String)
            Me.GetPartsDataMMIYRAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal userState As Object)
            ' Builds the GetPartsDataMMIYR callback once per instance; it is separate from the
            ' GetPartsDataMMI one, so the two operations never raise each other's events.
            If (Me.GetPartsDataMMIYROperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIYROperationCompleted = AddressOf Me.OnGetPartsDataMMIYROperationCompleted
            End If
            ' The argument array must match the one in the blocking form, element for element.
            Me.InvokeAsync("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr}, Me.GetPartsDataMMIYROperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataMMIYROperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetPartsDataMMIYRCompleted.
            If (Not (Me.GetPartsDataMMIYRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataMMIYRCompleted(Me, New GetPartsDataMMIYRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Eleven string arguments: the credentials, SYBEMEXCode, Subpg, ft, the StYr/EdYr pair,
        ''' then Manuf, Model, SModel and EngS. EngS is a String here, while the MultiPG methods
        ''' further down take it as a Double, so the two families send it in different XML types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataL", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' No MMIKey here; SYBEMEXCode moves up to third place, so code ported from the MMI
            ' calls needs its arguments reordered.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes the eleven arguments through unchanged and adds Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            ' Binds the callback for GetPartsDataL on first use.
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            ' The array order is the same as in the blocking call above; keep the two in step if a
            ' parameter is added.
            Me.InvokeAsync("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetPartsDataLCompleted.
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the two credentials, yet the reply is still read as a DataSet like every
        ''' other operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetRSSFeeds", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRSSFeeds(ByVal UserName As String, ByVal PassWord As String) As System.Data.DataSet
            ' Two-element array: UserName, then PassWord.
            Dim results() As Object = Me.Invoke("GetRSSFeeds", New Object() {UserName, PassWord})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String)
            Me.GetRSSFeedsAsync(UserName, PassWord, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy binding and background start as the other operations, with only the
        ''' credentials in the request.
        ''' </summary>
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal userState As Object)
            If (Me.GetRSSFeedsOperationCompleted Is Nothing) Then
                Me.GetRSSFeedsOperationCompleted = AddressOf Me.OnGetRSSFeedsOperationCompleted
            End If
            Me.InvokeAsync("GetRSSFeeds", New Object() {UserName, PassWord}, Me.GetRSSFeedsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRSSFeedsOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetRSSFeedsCompleted.
            If (Not (Me.GetRSSFeedsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRSSFeedsCompleted(Me, New GetRSSFeedsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter list and order as GetPartsDataL; only the operation named differs, so a
        ''' caller can switch between the two without reordering arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLV8", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' Eleven elements, identical in order to the GetPartsDataL array.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLV8Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full overload; userState is handed to the base class with the request and comes back
        ''' in the Completed args.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8OperationCompleted = AddressOf Me.OnGetPartsDataLV8OperationCompleted
            End If
            ' Starts the call in the background; errors come back through
            ' GetPartsDataLV8Completed, not as exceptions.
            Me.InvokeAsync("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetPartsDataLV8Completed.
            If (Not (Me.GetPartsDataLV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8Completed(Me, New GetPartsDataLV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends the GetPartsDataLV8 list with V8Key and IgnoreEngS, appended as the twelfth and
        ''' thirteenth elements. IgnoreEngS is passed as a String rather than a Boolean, so no
        ''' conversion happens on the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLV8KeyVer5", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer5(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Thirteen elements; V8Key and IgnoreEngS come after EngS.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer5Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' The thirteen arguments reach InvokeAsync in the same order as in the blocking form.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer5OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer5OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer5OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer5OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer5OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLV8KeyVer5Completed.
            If (Not (Me.GetPartsDataLV8KeyVer5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer5Completed(Me, New GetPartsDataLV8KeyVer5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same signature as GetPartsDataLV8KeyVer5 and GetPartsDataLV8KeyComp. The three differ
        ''' only in the operation named, so calling the wrong one compiles and sends without
        ''' complaint.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLV8KeyVer6", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer6(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' The array order is identical to GetPartsDataLV8KeyVer5's.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer6Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds this operation's own callback, separate from the Ver5 and Comp ones, so each
        ''' raises only its own event.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer6OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer6OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer6OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer6OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer6OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLV8KeyVer6Completed.
            If (Not (Me.GetPartsDataLV8KeyVer6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer6Completed(Me, New GetPartsDataLV8KeyVer6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other KeyVer methods, the fourth argument is ProdCodes instead of Subpg, and
        ''' V7Key is added as the fourteenth. The operation literal in the attribute, in Invoke and
        ''' in InvokeAsync is the same string in all three places, and it is not this method's name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GemBqbdvLepfIA7CeuCzz2DMKHtt3", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer6APIVer2(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal ProdCodes As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal V7Key As String) As System.Data.DataSet
            ' ProdCodes takes Subpg's usual fourth position; V7Key is the last of the fourteen
            ' elements.
            Dim results() As Object = Me.Invoke("GemBqbdvLepfIA7CeuCzz2DMKHtt3", New Object() {UserName, PassWord, SYBEMEXCode, ProdCodes, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, V7Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards all fourteen arguments plus Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer6APIVer2Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal ProdCodes As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal V7Key As String)
            Me.GetPartsDataLV8KeyVer6APIVer2Async(UserName, PassWord, SYBEMEXCode, ProdCodes, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, V7Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyVer6APIVer2Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal ProdCodes As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal V7Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer6APIVer2OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer6APIVer2OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer6APIVer2OperationCompleted
            End If
            ' Uses the same operation literal as the blocking call, so both paths reach one
            ' operation.
            Me.InvokeAsync("GemBqbdvLepfIA7CeuCzz2DMKHtt3", New Object() {UserName, PassWord, SYBEMEXCode, ProdCodes, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, V7Key}, Me.GetPartsDataLV8KeyVer6APIVer2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer6APIVer2OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLV8KeyVer6APIVer2Completed.
            If (Not (Me.GetPartsDataLV8KeyVer6APIVer2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer6APIVer2Completed(Me, New GetPartsDataLV8KeyVer6APIVer2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends eight strings: the credentials, SYBEMEXCode, MCPwdHash, VRMCode, VRMPwdHash, Email
        ''' and Type. Both hashes are sent exactly as the caller gives them; nothing here computes
        ''' or checks them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/ManageOfflineUsers", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ManageOfflineUsers(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal MCPwdHash As String, ByVal VRMCode As String, ByVal VRMPwdHash As String, ByVal Email As String, ByVal Type As String) As System.Data.DataSet
            ' VRMCode sits between the two hash values; keep that order, because the base class
            ' matches arguments by position.
            Dim results() As Object = Me.Invoke("ManageOfflineUsers", New Object() {UserName, PassWord, SYBEMEXCode, MCPwdHash, VRMCode, VRMPwdHash, Email, Type})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub ManageOfflineUsersAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal MCPwdHash As String, ByVal VRMCode As String, ByVal VRMPwdHash As String, ByVal Email As String, ByVal Type As String)
            Me.ManageOfflineUsersAsync(UserName, PassWord, SYBEMEXCode, MCPwdHash, VRMCode, VRMPwdHash, Email, Type, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call in the background and hands the eight values over in the same order.
        ''' </summary>
        Public Overloads Sub ManageOfflineUsersAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal MCPwdHash As String, ByVal VRMCode As String, ByVal VRMPwdHash As String, ByVal Email As String, ByVal Type As String, ByVal userState As Object)
            If (Me.ManageOfflineUsersOperationCompleted Is Nothing) Then
                Me.ManageOfflineUsersOperationCompleted = AddressOf Me.OnManageOfflineUsersOperationCompleted
            End If
            Me.InvokeAsync("ManageOfflineUsers", New Object() {UserName, PassWord, SYBEMEXCode, MCPwdHash, VRMCode, VRMPwdHash, Email, Type}, Me.ManageOfflineUsersOperationCompleted, userState)
        End Sub
        
        Private Sub OnManageOfflineUsersOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to ManageOfflineUsersCompleted.
            If (Not (Me.ManageOfflineUsersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ManageOfflineUsersCompleted(Me, New ManageOfflineUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The GetPartsDataLV8KeyVer5 argument list with CarWebCode appended as the fourteenth
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLV8KeyAP", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyAP(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' Fourteen elements; CarWebCode follows IgnoreEngS.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String)
            Me.GetPartsDataLV8KeyAPAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full overload; the fourteen arguments keep the same order here.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyAPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyAPOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyAPOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode}, Me.GetPartsDataLV8KeyAPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyAPOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLV8KeyAPCompleted.
            If (Not (Me.GetPartsDataLV8KeyAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyAPCompleted(Me, New GetPartsDataLV8KeyAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the credentials plus SYBEMEXCode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/ACGetSPref", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Three elements in parameter order; the reply is read from results(0) like every
            ' other operation.
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            Me.ACGetSPrefAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The smallest async request with a business argument: the credentials plus one code, with
        ''' userState passed through to the event.
        ''' </summary>
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            ' Starts the call in the background; a failure shows up in ACGetSPrefCompleted's
            ' Error, not here.
            Me.InvokeAsync("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to ACGetSPrefCompleted.
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three arguments: the credentials and Pn. Pn is sent as a String, so leading zeros or
        ''' other formatting the caller supplies reach the server unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetCref", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String) As System.Data.DataSet
            ' Pn is the third and last element.
            Dim results() As Object = Me.Invoke("GetCref", New Object() {UserName, PassWord, Pn})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String)
            Me.GetCrefAsync(UserName, PassWord, Pn, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the GetCref callback on first use and reuses it afterwards.
        ''' </summary>
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String, ByVal userState As Object)
            If (Me.GetCrefOperationCompleted Is Nothing) Then
                Me.GetCrefOperationCompleted = AddressOf Me.OnGetCrefOperationCompleted
            End If
            Me.InvokeAsync("GetCref", New Object() {UserName, PassWord, Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetCrefCompleted.
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The argument order differs from the GetPartsDataL family: SubPg comes third, then Manuf,
        ''' Model and SModel, EngS as a Double, the year range, SybemexCode tenth, then Sec, FT,
        ''' V8Key and IgnoreEngS. Like the APIVer2 method, its operation literal differs from the
        ''' method name and is repeated in the attribute and in both Invoke calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GeuIjunnRoqOKXP8", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTV8(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' EngS is a Double, so it cannot be Nothing; a caller that passes Nothing compiles and
            ' sends 0.
            Dim results() As Object = Me.Invoke("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsSecLFTV8Async(UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Fourteen arguments go to InvokeAsync in the same order as in the blocking call.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTV8OperationCompleted
            End If
            Me.InvokeAsync("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS}, Me.GetPartsSecLFTV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTV8OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetPartsSecLFTV8Completed.
            If (Not (Me.GetPartsSecLFTV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTV8Completed(Me, New GetPartsSecLFTV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ProdG takes the place of SubPg, EngS is a Double, and there is no IgnoreEngS. SybemexCode
        ''' comes tenth, after the year range.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLMultiPGV8", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve elements, with V8Key last. The Double EngS is boxed into the Object array and
            ' written as an XML number, so its text on the wire does not depend on the client's
            ' culture settings.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the GetPartsDataLMultiPGV8 callback on first use.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLMultiPGV8Completed.
            If (Not (Me.GetPartsDataLMultiPGV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Completed(Me, New GetPartsDataLMultiPGV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same twelve parameters, in the same order, as GetPartsDataLMultiPGV8 and
        ''' GetPartsDataLMultiPGV8Comp; only the operation named differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLMultiPGV8Ver2", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Ver2(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' The array is identical in order to GetPartsDataLMultiPGV8's, so arguments can be
            ' moved between the two without reordering.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Ver2Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call in the background with the twelve values and the caller's userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8Ver2OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8Ver2OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8Ver2OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8Ver2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8Ver2OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLMultiPGV8Ver2Completed.
            If (Not (Me.GetPartsDataLMultiPGV8Ver2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Ver2Completed(Me, New GetPartsDataLMultiPGV8Ver2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares the GetPartsDataLMultiPGV8 parameter list, not that of GetPartsSecLFTV8: there is
        ''' no Sec or IgnoreEngS argument, and ProdG replaces SubPg.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsSecLFTMultiPGEPSV8", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTMultiPGEPSV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve elements; SybemexCode is tenth, after the year range.
            Dim results() As Object = Me.Invoke("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsSecLFTMultiPGEPSV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full overload; its completion callback is kept apart from the GetPartsSecLFTV8 one.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTMultiPGEPSV8OperationCompleted
            End If
            Me.InvokeAsync("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTMultiPGEPSV8OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsSecLFTMultiPGEPSV8Completed.
            If (Not (Me.GetPartsSecLFTMultiPGEPSV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTMultiPGEPSV8Completed(Me, New GetPartsSecLFTMultiPGEPSV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The GetPartsDataLMultiPGV8 list with CarWebCode appended as the thirteenth element, the
        ''' same way GetPartsDataLV8KeyAP extends its own family.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLMultiPGV8AP", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8AP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' CarWebCode follows V8Key at the end of the array.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String)
            Me.GetPartsDataLMultiPGV8APAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Thirteen arguments go to InvokeAsync in the same order as in the blocking form.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8APOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8APOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8APOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode}, Me.GetPartsDataLMultiPGV8APOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8APOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLMultiPGV8APCompleted.
            If (Not (Me.GetPartsDataLMultiPGV8APCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8APCompleted(Me, New GetPartsDataLMultiPGV8APCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sdte and Edte are Strings, so no date formatting happens on the client and the caller's
        ''' text is sent unchanged. The password parameter is spelled Password here, which sets its
        ''' element name in the wrapped request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetSecInfoV8", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecInfoV8(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' Four elements: the credentials, then Sdte and Edte in that order.
            Dim results() As Object = Me.Invoke("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            Me.GetSecInfoV8Async(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call in the background; the two strings keep their order.
        ''' </summary>
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            If (Me.GetSecInfoV8OperationCompleted Is Nothing) Then
                Me.GetSecInfoV8OperationCompleted = AddressOf Me.OnGetSecInfoV8OperationCompleted
            End If
            Me.InvokeAsync("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecInfoV8OperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetSecInfoV8Completed.
            If (Not (Me.GetSecInfoV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecInfoV8Completed(Me, New GetSecInfoV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only a user name and a password, named UName and pword. In wrapped literal style
        ''' those names become the request's element names, so they differ from the UserName and
        ''' PassWord elements the other operations send.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetLoginDEC", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal pword As String) As System.Data.DataSet
            ' Two elements, in the order UName then pword.
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, pword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String)
            Me.GetLoginDECAsync(UName, pword, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the GetLoginDEC callback on first use and starts the request in the background.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String, ByVal userState As Object)
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, pword}, Me.GetLoginDECOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetLoginDECCompleted.
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and still returns the reply as a DataSet, so it can exercise a full
        ''' round trip without any credentials.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/TimeoutTest", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TimeoutTest() As System.Data.DataSet
            ' New Object(-1) {} declares an array whose upper bound is -1, which in VB means zero
            ' elements, so the request body carries only the operation element.
            Dim results() As Object = Me.Invoke("TimeoutTest", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so this call cannot be singled out from another one started
        ''' the same way.
        ''' </summary>
        Public Overloads Sub TimeoutTestAsync()
            Me.TimeoutTestAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the callback on first use; the argument array below is empty, as in the blocking
        ''' form.
        ''' </summary>
        Public Overloads Sub TimeoutTestAsync(ByVal userState As Object)
            If (Me.TimeoutTestOperationCompleted Is Nothing) Then
                Me.TimeoutTestOperationCompleted = AddressOf Me.OnTimeoutTestOperationCompleted
            End If
            Me.InvokeAsync("TimeoutTest", New Object(-1) {}, Me.TimeoutTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnTimeoutTestOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to TimeoutTestCompleted.
            If (Not (Me.TimeoutTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TimeoutTestCompleted(Me, New TimeoutTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same thirteen strings, in the same order, as GetPartsDataLV8KeyVer5 and
        ''' GetPartsDataLV8KeyVer6.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLV8KeyComp", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyComp(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Keep this order in step with the Ver5 and Ver6 arrays if the three are meant to stay
            ' interchangeable.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyCompAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call in the background and routes its completion to
        ''' GetPartsDataLV8KeyCompCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyCompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyCompOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyCompOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyCompOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyCompOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLV8KeyCompCompleted.
            If (Not (Me.GetPartsDataLV8KeyCompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyCompCompleted(Me, New GetPartsDataLV8KeyCompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same twelve parameters as GetPartsDataLMultiPGV8, with EngS as a Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetPartsDataLMultiPGV8Comp", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Comp(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve elements; V8Key last.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8CompAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full overload; its callback field is separate from the other MultiPG ones.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8CompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8CompOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8CompOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8CompOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8CompOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to
            ' GetPartsDataLMultiPGV8CompCompleted.
            If (Not (Me.GetPartsDataLMultiPGV8CompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8CompCompleted(Me, New GetPartsDataLMultiPGV8CompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses its own parameter names, Mamc, ProdCode, Mfg, Modl, Smod and Engs (a Double), which
        ''' also become the request's element names. It has no SybemexCode or V8Key; eleven
        ''' elements, with FT last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetSecOthFTProdCode", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFTProdCode(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' Engs sits eighth, after Smod and before the year range.
            Dim results() As Object = Me.Invoke("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            Me.GetSecOthFTProdCodeAsync(UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call in the background with the same eleven values.
        ''' </summary>
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetSecOthFTProdCodeOperationCompleted Is Nothing) Then
                Me.GetSecOthFTProdCodeOperationCompleted = AddressOf Me.OnGetSecOthFTProdCodeOperationCompleted
            End If
            Me.InvokeAsync("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTProdCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthFTProdCodeOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetSecOthFTProdCodeCompleted.
            If (Not (Me.GetSecOthFTProdCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthFTProdCodeCompleted(Me, New GetSecOthFTProdCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation with an Integer argument: Yr is a single year rather than a StYr/EdYr
        ''' range, and Es is a Double. Ten elements in all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetActNote", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActNote(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer) As System.Data.DataSet
            ' Yr is last. As value types, Es and Yr become 0 if the caller passes Nothing.
            Dim results() As Object = Me.Invoke("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer)
            Me.GetActNoteAsync(UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call in the background; the ten values keep their order.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer, ByVal userState As Object)
            If (Me.GetActNoteOperationCompleted Is Nothing) Then
                Me.GetActNoteOperationCompleted = AddressOf Me.OnGetActNoteOperationCompleted
            End If
            Me.InvokeAsync("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr}, Me.GetActNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActNoteOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetActNoteCompleted.
            If (Not (Me.GetActNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetActNoteCompleted(Me, New GetActNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same shape as ACGetSPref: the credentials plus SYBEMEXCode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/GetConsumableUser", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumableUser(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' The three-element array matches ACGetSPref's, so only the operation named tells the
            ' two requests apart.
            Dim results() As Object = Me.Invoke("GetConsumableUser", New Object() {UserName, PassWord, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumableUserAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            Me.GetConsumableUserAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the GetConsumableUser callback on first use and starts the request in the
        ''' background.
        ''' </summary>
        Public Overloads Sub GetConsumableUserAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetConsumableUserOperationCompleted Is Nothing) Then
                Me.GetConsumableUserOperationCompleted = AddressOf Me.OnGetConsumableUserOperationCompleted
            End If
            Me.InvokeAsync("GetConsumableUser", New Object() {UserName, PassWord, SYBEMEXCode}, Me.GetConsumableUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumableUserOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to GetConsumableUserCompleted.
            If (Not (Me.GetConsumableUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumableUserCompleted(Me, New GetConsumableUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine strings: the credentials, SYBEMEXCode, BrandName, PrefLevel, PrefixSuffix, Order,
        ''' Groups and Type. Type is last here, as it is in ManageOfflineUsers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWebV8/ManagePrefsZA", RequestNamespace:="https://www.partsdata.example/services/ACWebV8/", ResponseNamespace:="https://www.partsdata.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ManagePrefsZA(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal BrandName As String, ByVal PrefLevel As String, ByVal PrefixSuffix As String, ByVal Order As String, ByVal Groups As String, ByVal Type As String) As System.Data.DataSet
            ' The nine elements follow parameter order; Order and Groups are passed as single
            ' strings, with no parsing on the client.
            Dim results() As Object = Me.Invoke("ManagePrefsZA", New Object() {UserName, PassWord, SYBEMEXCode, BrandName, PrefLevel, PrefixSuffix, Order, Groups, Type})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub ManagePrefsZAAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal BrandName As String, ByVal PrefLevel As String, ByVal PrefixSuffix As String, ByVal Order As String, ByVal Groups As String, ByVal Type As String)
            Me.ManagePrefsZAAsync(UserName, PassWord, SYBEMEXCode, BrandName, PrefLevel, PrefixSuffix, Order, Groups, Type, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call in the background with the nine values and the caller's userState.
        ''' </summary>
        Public Overloads Sub ManagePrefsZAAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal BrandName As String, ByVal PrefLevel As String, ByVal PrefixSuffix As String, ByVal Order As String, ByVal Groups As String, ByVal Type As String, ByVal userState As Object)
            If (Me.ManagePrefsZAOperationCompleted Is Nothing) Then
                Me.ManagePrefsZAOperationCompleted = AddressOf Me.OnManagePrefsZAOperationCompleted
            End If
            Me.InvokeAsync("ManagePrefsZA", New Object() {UserName, PassWord, SYBEMEXCode, BrandName, PrefLevel, PrefixSuffix, Order, Groups, Type}, Me.ManagePrefsZAOperationCompleted, userState)
        End Sub
        
        Private Sub OnManagePrefsZAOperationCompleted(ByVal arg As Object)
            ' Skips building the args when no handler is attached to ManagePrefsZACompleted.
            If (Not (Me.ManagePrefsZACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ManagePrefsZACompleted(Me, New ManagePrefsZACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only forwards to the base class, which cancels the pending async call started with this
        ''' userState. That call's Completed event then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Keeps a Nothing address away from the Uri constructor, which throws on Nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes this constructor throw UriFormatException,
            ' which propagates out through the Url setter or the class constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The port test runs first; AndAlso skips the host comparison for any port below 1024.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
