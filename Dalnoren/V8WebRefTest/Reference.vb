' Calls a SOAP web service whose operations each return a DataSet. Every operation has a blocking
' method that passes its arguments to the base class's Invoke as an ordered array, and two Async
' overloads that start InvokeAsync and report through a Public event. Completion goes from the
' base class to a cached per-operation callback, then to a private handler that wraps the outcome
' in typed event args. The endpoint is read from application settings when the object is built.
' The shadowed Url and UseDefaultCredentials properties share one flag, so credentials switched on
' automatically for a localhost endpoint are switched off again when the URL moves elsewhere.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACV8BP

Namespace Dalnoren.V8WebRefTest
    
    ''' <summary>
    ''' The namespaces in these binding and method attributes are what the base class writes into
    ''' each request envelope and expects in each response, so they must match the service exactly.
    ''' Editing a method body alone never changes the wire format. DebuggerStepThrough makes the
    ''' debugger step over these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatalogueSoap", [Namespace]:="https://www.dalnorenplus.co.uk/services/ACWebV8/")>  _
    Public Class SYBEMEXCatalogue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached completion callback per operation, starting as Nothing. It is filled on the
        ''' first asynchronous call of that operation with the matching private
        ''' On...OperationCompleted handler, then handed to InvokeAsync unchanged on every later
        ''' call for the life of this object.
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
        
        ''' <summary>
        ''' Filled and read only by the GetPartsSecLFTV8 async overload and handed to its
        ''' InvokeAsync call.
        ''' </summary>
        Private GetPartsSecLFTV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8Ver2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsSecLFTMultiPGEPSV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8APOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecInfoV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLoginDECOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Belongs to the parameterless TimeoutTest operation. Like the other callback fields, it
        ''' is independent, so starting one operation asynchronously never affects another's
        ''' callback.
        ''' </summary>
        Private TimeoutTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyCompOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8CompOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecOthFTProdCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetActNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetConsumableUserOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on by the constructor for a local
        ''' endpoint. It becomes True in the constructor for any non-local endpoint and on every
        ''' assignment through the shadowed UseDefaultCredentials. The Url setter reverses
        ''' credentials only while this stays False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The base constructor runs first, then the endpoint is applied and credentials are chosen
        ''' for it. Nothing has to be called before the operations can be used.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigns through the shadowed Url property, so its setter runs. The endpoint can
            ' therefore be changed by editing the application settings without touching this code.
            Me.Url = My.MySettings.Default.Autocat_V8WebRefTest_SYBEMEXCatalogue
            ' Tests the new endpoint. A settings value that is not an absolute URI makes New Uri
            ' inside the test throw UriFormatException, so construction fails. A Nothing value
            ' counts as not local. For example, a localhost endpoint on port 8080 takes this
            ' branch, while the same host on the default port 80 does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Going through the shadowed property sets the flag to True as a side effect,
                ' which is why the next line has to follow it.
                Me.UseDefaultCredentials = true
                ' Marks the credentials as chosen automatically. If these two lines were swapped,
                ' the flag would stay True and a later move to a remote URL would keep sending
                ' default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any non-local endpoint leaves credentials at the base default and marks them as
                ' caller-owned. From then on, the Url setter never changes them for this object.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows instead of Overrides, so the credential handling runs only for callers holding a
        ''' SYBEMEXCatalogue reference. A base-typed reference sets the base Url directly, and
        ''' credentials are left as they were.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current URL is local, credentials were switched
                ' on automatically, and the new URL is not local. For example, with a localhost
                ' endpoint on port 8080 set by the constructor, assigning a URL on another host
                ' turns credentials off. Assigning localhost on port 9090 keeps them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property, not the shadowed one, so the flag stays False.
                    ' Once the URL is non-local, later assignments fail the first test. Moving
                    ' back to a localhost URL therefore does not switch credentials on again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check reads the previous endpoint from
                ' MyBase.Url. Assigning first would compare the new URL against itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows rather than Overrides, so the flag handling runs only when the proxy is used
        ''' through a SYBEMEXCatalogue reference. Code holding it as SoapHttpClientProtocol or
        ''' WebClientProtocol sets the base member directly and the flag is not updated.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, including False or the value already in place, makes the
                ' credentials caller-owned. After that, changing Url never touches them.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only for calls started with one of the Async overloads. It fires once per
        ''' finished call, and only if a handler is attached when the call completes. The handler
        ''' runs through the synchronization context that was current when the Async method was
        ''' called.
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
        
        ''' <summary>
        ''' Reports the parameterless TimeoutTest operation. Failures and cancellation arrive
        ''' through the same args as for every other event, not as an exception.
        ''' </summary>
        Public Event TimeoutTestCompleted As TimeoutTestCompletedEventHandler
        
        Public Event GetPartsDataLV8KeyCompCompleted As GetPartsDataLV8KeyCompCompletedEventHandler
        
        Public Event GetPartsDataLMultiPGV8CompCompleted As GetPartsDataLMultiPGV8CompCompletedEventHandler
        
        Public Event GetSecOthFTProdCodeCompleted As GetSecOthFTProdCodeCompletedEventHandler
        
        Public Event GetActNoteCompleted As GetActNoteCompletedEventHandler
        
        Public Event GetConsumableUserCompleted As GetConsumableUserCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataMMI", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMI(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String) As System.Data.DataSet
            ' The base class finds the operation's SOAP attribute from this method name and writes
            ' the array elements as request elements in the method's parameter order. A reordered
            ' array sends values under the wrong element names without any error here. SOAP faults
            ' and transport failures are thrown from this call as exceptions.
            Dim results() As Object = Me.Invoke("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft})
            ' With the wrapped style, the return value is the first and only result element, so it
            ' sits at index 0. A Nothing in that slot passes through CType as Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Every call started this way reports Nothing in its
        ''' completion args, so concurrent calls cannot be told apart by state, and CancelAsync has
        ''' no distinct object to target them with.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String)
            Me.GetPartsDataMMIAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal userState As Object)
            ' Creates the completion delegate only on the first asynchronous call. Later calls
            ' reuse the stored one, so no new delegate is allocated per request.
            If (Me.GetPartsDataMMIOperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIOperationCompleted = AddressOf Me.OnGetPartsDataMMIOperationCompleted
            End If
            ' Returns as soon as the request is started. The outcome, including any exception, is
            ' not thrown here but is delivered later through the callback as an
            ' InvokeCompletedEventArgs. The argument array follows the same order rule as the
            ' blocking call.
            Me.InvokeAsync("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft}, Me.GetPartsDataMMIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class when an asynchronous GetPartsDataMMI call finishes, whether it
        ''' succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnGetPartsDataMMIOperationCompleted(ByVal arg As Object)
            ' GetPartsDataMMICompletedEvent is the hidden delegate field VB creates for the event.
            ' When no handler is attached, the event args are never built and the outcome of the
            ' call is dropped.
            If (Not (Me.GetPartsDataMMICompletedEvent) Is Nothing) Then
                ' The base class always passes its own completion args in the untyped parameter,
                ' so the cast recovers them.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the raw results array, the error, the cancelled flag and the caller's
                ' userState into the typed args. On success the DataSet is at index 0 of Results.
                RaiseEvent GetPartsDataMMICompleted(Me, New GetPartsDataMMICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataMMIYR", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMIYR(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String) As System.Data.DataSet
            ' Same as GetPartsDataMMI with StYr appended, so the array has seven elements and StYr
            ' is the last.
            Dim results() As Object = Me.Invoke("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String)
            ' Forwards with a Nothing userState to the eight-parameter overload below.
            Me.GetPartsDataMMIYRAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal userState As Object)
            ' Uses its own cached callback field, separate from the GetPartsDataMMI one.
            If (Me.GetPartsDataMMIYROperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIYROperationCompleted = AddressOf Me.OnGetPartsDataMMIYROperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr}, Me.GetPartsDataMMIYROperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataMMIYROperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached to GetPartsDataMMIYRCompleted.
            If (Not (Me.GetPartsDataMMIYRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataMMIYRCompleted(Me, New GetPartsDataMMIYRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataL", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' Eleven elements in signature order, with SYBEMEXCode third and Subpg fourth. EngS is
            ' a String here, so whatever text the caller holds is sent unchanged, with no number
            ' formatting.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            ' Supplies Nothing as the twelfth argument, the userState.
            Me.GetPartsDataLAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            ' Initialises the cached GetPartsDataL callback on the first asynchronous call only.
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            ' Sends the same eleven-element array as the blocking GetPartsDataL.
            Me.InvokeAsync("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            ' Raises nothing, and drops the outcome, when no GetPartsDataLCompleted handler is
            ' attached.
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetRSSFeeds", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRSSFeeds(ByVal UserName As String, ByVal PassWord As String) As System.Data.DataSet
            ' Sends only the two credential strings, as a two-element array.
            Dim results() As Object = Me.Invoke("GetRSSFeeds", New Object() {UserName, PassWord})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String)
            ' Forwards with Nothing as userState.
            Me.GetRSSFeedsAsync(UserName, PassWord, Nothing)
        End Sub
        
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal userState As Object)
            If (Me.GetRSSFeedsOperationCompleted Is Nothing) Then
                Me.GetRSSFeedsOperationCompleted = AddressOf Me.OnGetRSSFeedsOperationCompleted
            End If
            ' Starts the GetRSSFeeds request and returns before it finishes.
            Me.InvokeAsync("GetRSSFeeds", New Object() {UserName, PassWord}, Me.GetRSSFeedsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRSSFeedsOperationCompleted(ByVal arg As Object)
            ' Raises GetRSSFeedsCompleted only when a handler is attached.
            If (Not (Me.GetRSSFeedsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRSSFeedsCompleted(Me, New GetRSSFeedsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLV8", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' Same eleven parameters in the same order as GetPartsDataL. Only the operation name
            ' passed here decides which service operation answers.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            ' Supplies Nothing as userState for the eleven-argument form.
            Me.GetPartsDataLV8Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            ' Initialises the cached GetPartsDataLV8 callback on the first asynchronous call only.
            If (Me.GetPartsDataLV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8OperationCompleted = AddressOf Me.OnGetPartsDataLV8OperationCompleted
            End If
            ' Sends the same eleven-element array as the blocking GetPartsDataLV8.
            Me.InvokeAsync("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8OperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLV8Completed handler is attached.
            If (Not (Me.GetPartsDataLV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8Completed(Me, New GetPartsDataLV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLV8KeyVer5", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer5(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' The GetPartsDataLV8 parameters plus V8Key and IgnoreEngS at indexes 11 and 12,
            ' thirteen elements in all. IgnoreEngS is a String, so the caller's text is sent as
            ' is, with no Boolean conversion.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            ' Supplies Nothing as the fourteenth argument, the userState.
            Me.GetPartsDataLV8KeyVer5Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            ' Initialises the cached Ver5 callback on the first asynchronous call only.
            If (Me.GetPartsDataLV8KeyVer5OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer5OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer5OperationCompleted
            End If
            ' Sends the same thirteen-element array as the blocking Ver5 method.
            Me.InvokeAsync("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer5OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer5OperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLV8KeyVer5Completed handler is attached.
            If (Not (Me.GetPartsDataLV8KeyVer5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer5Completed(Me, New GetPartsDataLV8KeyVer5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLV8KeyVer6", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer6(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Same thirteen parameters in the same order as Ver5. Calling one in place of the
            ' other sends identical data to a different service operation, and nothing here can
            ' detect the mix-up.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            ' Supplies Nothing as userState.
            Me.GetPartsDataLV8KeyVer6Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            ' Initialises the cached Ver6 callback on the first asynchronous call only.
            If (Me.GetPartsDataLV8KeyVer6OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer6OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer6OperationCompleted
            End If
            ' Sends the same thirteen-element array as the blocking Ver6 method.
            Me.InvokeAsync("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer6OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer6OperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLV8KeyVer6Completed handler is attached.
            If (Not (Me.GetPartsDataLV8KeyVer6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer6Completed(Me, New GetPartsDataLV8KeyVer6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLV8KeyAP", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyAP(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' The Ver5 parameter list with CarWebCode appended at index 13, fourteen elements in
            ' all.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String)
            ' Supplies Nothing as the fifteenth argument, the userState.
            Me.GetPartsDataLV8KeyAPAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String, ByVal userState As Object)
            ' Initialises the cached GetPartsDataLV8KeyAP callback on the first asynchronous call
            ' only.
            If (Me.GetPartsDataLV8KeyAPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyAPOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyAPOperationCompleted
            End If
            ' Sends the same fourteen-element array as the blocking GetPartsDataLV8KeyAP.
            Me.InvokeAsync("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode}, Me.GetPartsDataLV8KeyAPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyAPOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLV8KeyAPCompleted handler is attached.
            If (Not (Me.GetPartsDataLV8KeyAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyAPCompleted(Me, New GetPartsDataLV8KeyAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/ACGetSPref", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Three elements: the two credentials and SYBEMEXCode.
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            ' Supplies Nothing as userState.
            Me.ACGetSPrefAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' Initialises the cached ACGetSPref callback on the first asynchronous call only.
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            ' Sends the same three-element array as the blocking ACGetSPref.
            Me.InvokeAsync("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no ACGetSPrefCompleted handler is attached.
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetCref", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String) As System.Data.DataSet
            ' Three elements: the two credentials and Pn.
            Dim results() As Object = Me.Invoke("GetCref", New Object() {UserName, PassWord, Pn})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String)
            ' Supplies Nothing as userState.
            Me.GetCrefAsync(UserName, PassWord, Pn, Nothing)
        End Sub
        
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String, ByVal userState As Object)
            ' Initialises the cached GetCref callback on the first asynchronous call only.
            If (Me.GetCrefOperationCompleted Is Nothing) Then
                Me.GetCrefOperationCompleted = AddressOf Me.OnGetCrefOperationCompleted
            End If
            ' Sends the same three-element array as the blocking GetCref.
            Me.InvokeAsync("GetCref", New Object() {UserName, PassWord, Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetCrefCompleted handler is attached.
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The order differs from the GetPartsDataLV8Key operations: SubPg comes before Manuf, and
        ''' StYr, EdYr and SybemexCode come after EngS. Arguments passed in the other operations' order
        ''' land in the wrong elements. EngS is a Double here and is written in invariant XML form,
        ''' so 1.6 is sent as 1.6 even under a culture that uses a decimal comma.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GeuIjunnRoqOKXP8", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTV8(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Fourteen elements. Sec sits at index 10, between SybemexCode and FT, and is the one
            ' input the GetPartsDataLMultiPGV8 family does not take. EngS is boxed as a Double at
            ' index 6.
            Dim results() As Object = Me.Invoke("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            ' Supplies Nothing as the fifteenth argument, the userState.
            Me.GetPartsSecLFTV8Async(UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            ' Initialises the cached GetPartsSecLFTV8 callback on the first asynchronous call
            ' only.
            If (Me.GetPartsSecLFTV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTV8OperationCompleted
            End If
            ' Sends the same fourteen-element array, under the same operation name, as the
            ' blocking GetPartsSecLFTV8.
            Me.InvokeAsync("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS}, Me.GetPartsSecLFTV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTV8OperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsSecLFTV8Completed handler is attached.
            If (Not (Me.GetPartsSecLFTV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTV8Completed(Me, New GetPartsSecLFTV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLMultiPGV8", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve elements, with ProdG where the GetPartsDataL family has Subpg and with no
            ' IgnoreEngS. EngS is a Double, so callers holding it as text must parse it first. For
            ' example, Double.Parse of "1.6" under a German culture gives 16, while parsing with
            ' CultureInfo.InvariantCulture gives 1.6.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            ' Supplies Nothing as userState.
            Me.GetPartsDataLMultiPGV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Initialises the cached GetPartsDataLMultiPGV8 callback on the first asynchronous
            ' call only.
            If (Me.GetPartsDataLMultiPGV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8OperationCompleted
            End If
            ' Sends the same twelve-element array as the blocking GetPartsDataLMultiPGV8.
            Me.InvokeAsync("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8OperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLMultiPGV8Completed handler is attached.
            If (Not (Me.GetPartsDataLMultiPGV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Completed(Me, New GetPartsDataLMultiPGV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLMultiPGV8Ver2", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Ver2(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Same twelve parameters and types as GetPartsDataLMultiPGV8. Only the operation name
            ' differs.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            ' Supplies Nothing as userState.
            Me.GetPartsDataLMultiPGV8Ver2Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Initialises the cached Ver2 callback on the first asynchronous call only.
            If (Me.GetPartsDataLMultiPGV8Ver2OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8Ver2OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8Ver2OperationCompleted
            End If
            ' Sends the same twelve-element array as the blocking Ver2 method.
            Me.InvokeAsync("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8Ver2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8Ver2OperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLMultiPGV8Ver2Completed handler is attached.
            If (Not (Me.GetPartsDataLMultiPGV8Ver2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Ver2Completed(Me, New GetPartsDataLMultiPGV8Ver2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsSecLFTMultiPGEPSV8", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTMultiPGEPSV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Same twelve parameters and order as GetPartsDataLMultiPGV8, including the Double
            ' EngS at index 6.
            Dim results() As Object = Me.Invoke("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            ' Supplies Nothing as userState.
            Me.GetPartsSecLFTMultiPGEPSV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Initialises the cached GetPartsSecLFTMultiPGEPSV8 callback on the first asynchronous
            ' call only.
            If (Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTMultiPGEPSV8OperationCompleted
            End If
            ' Sends the same twelve-element array as the blocking method above.
            Me.InvokeAsync("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTMultiPGEPSV8OperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsSecLFTMultiPGEPSV8Completed handler is attached.
            If (Not (Me.GetPartsSecLFTMultiPGEPSV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTMultiPGEPSV8Completed(Me, New GetPartsSecLFTMultiPGEPSV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLMultiPGV8AP", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8AP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' The GetPartsDataLMultiPGV8 list with CarWebCode appended at index 12, thirteen
            ' elements in all.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String)
            ' Supplies Nothing as the fourteenth argument, the userState.
            Me.GetPartsDataLMultiPGV8APAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String, ByVal userState As Object)
            ' Initialises the cached GetPartsDataLMultiPGV8AP callback on the first asynchronous
            ' call only.
            If (Me.GetPartsDataLMultiPGV8APOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8APOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8APOperationCompleted
            End If
            ' Sends the same thirteen-element array as the blocking GetPartsDataLMultiPGV8AP.
            Me.InvokeAsync("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode}, Me.GetPartsDataLMultiPGV8APOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8APOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLMultiPGV8APCompleted handler is attached.
            If (Not (Me.GetPartsDataLMultiPGV8APCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8APCompleted(Me, New GetPartsDataLMultiPGV8APCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetSecInfoV8", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecInfoV8(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' Sdte and Edte are plain strings, so no date conversion or culture formatting happens
            ' here. Whatever text the caller builds is exactly what the service receives.
            Dim results() As Object = Me.Invoke("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            ' Supplies Nothing as userState.
            Me.GetSecInfoV8Async(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            ' Initialises the cached GetSecInfoV8 callback on the first asynchronous call only.
            If (Me.GetSecInfoV8OperationCompleted Is Nothing) Then
                Me.GetSecInfoV8OperationCompleted = AddressOf Me.OnGetSecInfoV8OperationCompleted
            End If
            ' Sends the same four-element array as the blocking GetSecInfoV8.
            Me.InvokeAsync("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecInfoV8OperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetSecInfoV8Completed handler is attached.
            If (Not (Me.GetSecInfoV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecInfoV8Completed(Me, New GetSecInfoV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetLoginDEC", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal pword As String) As System.Data.DataSet
            ' With literal wrapped style, request element names come from the parameter names.
            ' Renaming UName or pword, here or in any other method, changes the XML the service
            ' receives, even though the array is unchanged.
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, pword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String)
            ' Supplies Nothing as userState.
            Me.GetLoginDECAsync(UName, pword, Nothing)
        End Sub
        
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String, ByVal userState As Object)
            ' Initialises the cached GetLoginDEC callback on the first asynchronous call only.
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            ' Sends the same two-element array as the blocking GetLoginDEC.
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, pword}, Me.GetLoginDECOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetLoginDECCompleted handler is attached.
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/TimeoutTest", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TimeoutTest() As System.Data.DataSet
            ' In VB the bound in New Object(-1) is the upper index, so this is an empty array for
            ' an operation with no parameters. The blocking call waits up to the inherited Timeout
            ' property, 100000 milliseconds unless changed, and a slower reply surfaces as a
            ' WebException.
            Dim results() As Object = Me.Invoke("TimeoutTest", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub TimeoutTestAsync()
            ' The only state-less overload that takes no request data. It forwards Nothing as
            ' userState.
            Me.TimeoutTestAsync(Nothing)
        End Sub
        
        Public Overloads Sub TimeoutTestAsync(ByVal userState As Object)
            ' Initialises the cached TimeoutTest callback on the first asynchronous call only.
            If (Me.TimeoutTestOperationCompleted Is Nothing) Then
                Me.TimeoutTestOperationCompleted = AddressOf Me.OnTimeoutTestOperationCompleted
            End If
            ' Passes the same empty argument array as the blocking TimeoutTest.
            Me.InvokeAsync("TimeoutTest", New Object(-1) {}, Me.TimeoutTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnTimeoutTestOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no TimeoutTestCompleted handler is attached.
            If (Not (Me.TimeoutTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TimeoutTestCompleted(Me, New TimeoutTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLV8KeyComp", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyComp(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Same thirteen parameters and order as Ver5, with EngS and IgnoreEngS as strings.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            ' Supplies Nothing as userState.
            Me.GetPartsDataLV8KeyCompAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            ' Initialises the cached GetPartsDataLV8KeyComp callback on the first asynchronous
            ' call only.
            If (Me.GetPartsDataLV8KeyCompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyCompOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyCompOperationCompleted
            End If
            ' Sends the same thirteen-element array as the blocking GetPartsDataLV8KeyComp.
            Me.InvokeAsync("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyCompOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyCompOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLV8KeyCompCompleted handler is attached.
            If (Not (Me.GetPartsDataLV8KeyCompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyCompCompleted(Me, New GetPartsDataLV8KeyCompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetPartsDataLMultiPGV8Comp", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Comp(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Same twelve parameters and types as GetPartsDataLMultiPGV8, with the Double EngS at
            ' index 6.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            ' Supplies Nothing as userState.
            Me.GetPartsDataLMultiPGV8CompAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Initialises the cached GetPartsDataLMultiPGV8Comp callback on the first asynchronous
            ' call only.
            If (Me.GetPartsDataLMultiPGV8CompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8CompOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8CompOperationCompleted
            End If
            ' Sends the same twelve-element array as the blocking GetPartsDataLMultiPGV8Comp.
            Me.InvokeAsync("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8CompOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8CompOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetPartsDataLMultiPGV8CompCompleted handler is attached.
            If (Not (Me.GetPartsDataLMultiPGV8CompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8CompCompleted(Me, New GetPartsDataLMultiPGV8CompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetSecOthFTProdCode", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFTProdCode(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' Eleven elements under their own element names, Mamc, ProdCode, Mfg, Modl and Smod,
            ' rather than the Manuf, Model and SModel used elsewhere. Engs is a Double at index 7,
            ' and FT comes last.
            Dim results() As Object = Me.Invoke("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            ' Supplies Nothing as userState.
            Me.GetSecOthFTProdCodeAsync(UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            ' Initialises the cached GetSecOthFTProdCode callback on the first asynchronous call
            ' only.
            If (Me.GetSecOthFTProdCodeOperationCompleted Is Nothing) Then
                Me.GetSecOthFTProdCodeOperationCompleted = AddressOf Me.OnGetSecOthFTProdCodeOperationCompleted
            End If
            ' Sends the same eleven-element array as the blocking GetSecOthFTProdCode.
            Me.InvokeAsync("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTProdCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthFTProdCodeOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetSecOthFTProdCodeCompleted handler is attached.
            If (Not (Me.GetSecOthFTProdCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthFTProdCodeCompleted(Me, New GetSecOthFTProdCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetActNote", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActNote(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer) As System.Data.DataSet
            ' Ten elements, the only call with an Integer parameter. Yr is sent as a whole number,
            ' so 2005 goes out as 2005, and a year held as text must be converted by the caller
            ' first. Es is a Double at index 8.
            Dim results() As Object = Me.Invoke("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer)
            ' Supplies Nothing as userState.
            Me.GetActNoteAsync(UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr, Nothing)
        End Sub
        
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer, ByVal userState As Object)
            ' Initialises the cached GetActNote callback on the first asynchronous call only.
            If (Me.GetActNoteOperationCompleted Is Nothing) Then
                Me.GetActNoteOperationCompleted = AddressOf Me.OnGetActNoteOperationCompleted
            End If
            ' Sends the same ten-element array as the blocking GetActNote.
            Me.InvokeAsync("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr}, Me.GetActNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActNoteOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetActNoteCompleted handler is attached.
            If (Not (Me.GetActNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetActNoteCompleted(Me, New GetActNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.dalnorenplus.co.uk/services/ACWebV8/GetConsumableUser", RequestNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", ResponseNamespace:="https://www.dalnorenplus.co.uk/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumableUser(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Three elements in the same order as ACGetSPref, sent to a different operation.
            Dim results() As Object = Me.Invoke("GetConsumableUser", New Object() {UserName, PassWord, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetConsumableUserAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            ' Supplies Nothing as userState.
            Me.GetConsumableUserAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub GetConsumableUserAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' Initialises the cached GetConsumableUser callback on the first asynchronous call
            ' only.
            If (Me.GetConsumableUserOperationCompleted Is Nothing) Then
                Me.GetConsumableUserOperationCompleted = AddressOf Me.OnGetConsumableUserOperationCompleted
            End If
            ' Sends the same three-element array as the blocking GetConsumableUser.
            Me.InvokeAsync("GetConsumableUser", New Object() {UserName, PassWord, SYBEMEXCode}, Me.GetConsumableUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumableUserOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when no GetConsumableUserCompleted handler is attached.
            If (Not (Me.GetConsumableUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumableUserCompleted(Me, New GetConsumableUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is protected, so this Public member makes it callable from outside.
        ''' It targets the pending asynchronous call started with the same userState object. That
        ''' call still completes through its handler, with Cancelled set to True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL, or the String.Empty instance, returns False before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Needs an absolute URI. A relative or malformed value throws UriFormatException,
            ' which propagates to the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port reports the scheme's default port when none is written, so an http URL
            ' without a port counts as 80 and fails the 1024 test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
