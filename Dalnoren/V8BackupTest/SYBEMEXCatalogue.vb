' Wraps a remote SOAP catalogue service in a client class. Each method sends credentials and query
' fields and returns a DataSet. Every remote operation appears in three forms: a blocking function
' that calls Invoke and casts the first result, a pair of Async overloads that call InvokeAsync
' with a cached completion callback, and a private completion method that raises the matching
' Completed event. The constructor reads the endpoint from application settings. The shadowed Url
' and UseDefaultCredentials properties share one private flag, which decides whether a later
' change of URL turns default credentials off. CancelAsync stops pending asynchronous calls by the
' userState object they were started with.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.V8BackupTest
    
    ''' <summary>
    ''' The binding name ties this class to one SOAP binding of the service description. Every
    ''' operation attribute below uses the same request and response namespace, so the wrapper and
    ''' parameter elements Invoke writes are qualified by it. DesignerCategory("code") makes the
    ''' designer treat this component-derived class as plain code rather than opening a design
    ''' surface, and DebuggerStepThrough makes the debugger step over its members rather than into
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatalogueSoap", [Namespace]:="https://www.partscatalogue.example/services/ACWebV8/")>  _
    Public Class SYBEMEXCatalogue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for GetPartsDataMMI. Like every field in this run, it starts
        ''' as Nothing, is assigned on the first call to the userState overload of its Async method,
        ''' and is then reused. Adding an operation therefore means adding one such field, one
        ''' event, one completion method and the guarded assignment together.
        ''' </summary>
        Private GetPartsDataMMIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataMMIYROperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRSSFeedsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyVer5OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyVer6OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyVer6APIVer2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ManageOfflineUsersOperationCompleted As System.Threading.SendOrPostCallback
        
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
        
        Private GetConsumableUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ManagePrefsZAOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFieldSplittingOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials should be left alone when Url changes. It becomes
        ''' True when a caller assigns UseDefaultCredentials through this class, or when the
        ''' constructor finds a non-local endpoint. It is False only after construction against a
        ''' local endpoint, and while it is False, moving Url from a local to a non-local address
        ''' turns default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Points the proxy at the endpoint stored in application settings and sets the credential
        ''' flag from that endpoint before any request can be made.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below, not just the base property.
            ' At this moment the flag is still False, so the setter's credential check compares
            ' the base URL as it stood before this assignment with the configured one.
            Me.Url = My.MySettings.Default.Autocat_V8BackupTest_SYBEMEXCatalogue
            ' A local endpoint gets default credentials switched on, while a remote one does not.
            ' The helper throws rather than returning False if the configured string is not an
            ' absolute URL, so a bad setting makes construction fail.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the UseDefaultCredentials assignment, because that shadowed
                ' setter marks the flag True. Resetting it here records that the constructor, not
                ' a caller, chose the credentials, so a later move to a remote URL can undo the
                ' choice.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is True from the start. Later Url changes then
                ' never touch UseDefaultCredentials, which keeps whatever value the base class or
                ' a caller gives it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing endpoints can also adjust credentials. Code
        ''' holding this object through a SoapHttpClientProtocol or other base-typed reference sets
        ''' the base Url directly and skips that adjustment, because Shadows does not override.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must pass: the current URL is local, the flag is still False,
                ' and the new URL is not local. Example: built against localhost on port 8080,
                ' then set to a remote host, all three pass and credentials are switched off.
                ' Moving to localhost on port 9000 fails the third test and leaves them on.
                ' Because AndAlso short-circuits, the new value is parsed only when the first two
                ' tests pass, and a malformed value then throws before MyBase.Url changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property rather than Me.UseDefaultCredentials. Going through
                    ' the shadowed setter would mark the flag True and stop later URL changes from
                    ' adjusting credentials.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the check, since the check needs the old URL
                ' that MyBase.Url still holds.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment made through this class counts as an
        ''' explicit choice that later Url changes must respect.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' The flag is set even when the value does not change. So a caller who sets True
                ' and then moves to a remote host keeps True, instead of having the Url setter
                ' clear it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised from its private completion method after an asynchronous
        ''' call finishes. For every event, VB also creates a hidden field named after the event
        ''' with the suffix Event, which the completion methods test for Nothing before building
        ''' arguments.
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
        
        Public Event GetFieldSplittingCompleted As GetFieldSplittingCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call: the calling thread waits for the whole HTTP round trip. A SOAP fault
        ''' arrives as a SoapException and a transport failure as a WebException, not as a return
        ''' value. In Wrapped literal style each argument becomes a child element named after its
        ''' parameter, so renaming a parameter changes what the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataMMI", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMI(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String) As System.Data.DataSet
            ' Invoke matches this array to the signature by position, so the six items must stay
            ' in the order UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft. Swapping two
            ' strings still compiles, but the values are then sent under each other's element
            ' names.
            Dim results() As Object = Me.Invoke("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft})
            ' Invoke returns the response values as an object array whose first item is the
            ' function result. CType yields Nothing when that item is Nothing, so callers should
            ' test the DataSet before reading its tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Several such calls in flight at once then cannot be told
        ''' apart by UserState in the Completed handler.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String)
            Me.GetPartsDataMMIAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns at once; the outcome arrives later through
        ''' GetPartsDataMMICompleted. The userState comes back unchanged in the event arguments and
        ''' is the key CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal userState As Object)
            ' Builds the delegate on the first asynchronous call and reuses it afterwards, so
            ' OnGetPartsDataMMIOperationCompleted is the one target for GetPartsDataMMI
            ' completions on this instance.
            If (Me.GetPartsDataMMIOperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIOperationCompleted = AddressOf Me.OnGetPartsDataMMIOperationCompleted
            End If
            ' InvokeAsync takes the same positional array as the blocking call. The callback is
            ' posted through the synchronization context current when the call began, so in a UI
            ' program the event handlers run on the thread that started the request.
            Me.InvokeAsync("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft}, Me.GetPartsDataMMIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base class's completion notice into the typed GetPartsDataMMICompleted event.
        ''' A failed call reaches this method with Error set instead of throwing, so handlers must
        ''' inspect Error and Cancelled before using the result.
        ''' </summary>
        Private Sub OnGetPartsDataMMIOperationCompleted(ByVal arg As Object)
            ' Not binds more loosely than Is, so this reads Not (field Is Nothing). The event
            ' arguments are built only when at least one handler is attached, which avoids an
            ' allocation when nobody listens.
            If (Not (Me.GetPartsDataMMICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on exactly as the base class
                ' recorded them. On success, Results holds the DataSet at index 0, in the same
                ' place the blocking call reads it.
                RaiseEvent GetPartsDataMMICompleted(Me, New GetPartsDataMMICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Differs from GetPartsDataMMI only by a trailing StYr string and its own action. The two
        ''' are separate SOAP operations, not one call with an optional argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataMMIYR", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMIYR(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String) As System.Data.DataSet
            ' Seven items, with StYr last. Passing Nothing for StYr still calls this operation and
            ' never falls back to the six-item one.
            Dim results() As Object = Me.Invoke("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload below with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String)
            Me.GetPartsDataMMIYRAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the outcome is delivered through GetPartsDataMMIYRCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal userState As Object)
            If (Me.GetPartsDataMMIYROperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIYROperationCompleted = AddressOf Me.OnGetPartsDataMMIYROperationCompleted
            End If
            ' The array must match the blocking call item for item. The list is written out
            ' separately in both places, so an edit to one has to be repeated in the other.
            Me.InvokeAsync("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr}, Me.GetPartsDataMMIYROperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetPartsDataMMIYRCompleted only when a handler is attached, passing on the same
        ''' four values the base class reports.
        ''' </summary>
        Private Sub OnGetPartsDataMMIYROperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataMMIYRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataMMIYRCompleted(Me, New GetPartsDataMMIYRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends no MMIKey. Instead it carries StYr, EdYr and four vehicle strings after Subpg and
        ''' ft. Every argument here, EngS included, is a String, so any formatting of numbers is
        ''' left to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataL", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' There are eleven items. SYBEMEXCode is third, ahead of the vehicle fields.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            ' The first response value cast to DataSet; it may be Nothing if the response carried
            ' no result.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily caches its callback, then starts the eleven-item request without blocking.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            ' Must keep the blocking call's order, because InvokeAsync also maps the array to the
            ' signature by position.
            Me.InvokeAsync("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the outcome of GetPartsDataLAsync to GetPartsDataLCompleted handlers, if any
        ''' are attached.
        ''' </summary>
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the two credential strings. The declared return type is still DataSet, so the
        ''' response must hold a serialised DataSet for the cast to succeed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetRSSFeeds", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRSSFeeds(ByVal UserName As String, ByVal PassWord As String) As System.Data.DataSet
            ' Two items, UserName then PassWord.
            Dim results() As Object = Me.Invoke("GetRSSFeeds", New Object() {UserName, PassWord})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String)
            Me.GetRSSFeedsAsync(UserName, PassWord, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the two-item request asynchronously, using the cached GetRSSFeeds callback.
        ''' </summary>
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal userState As Object)
            If (Me.GetRSSFeedsOperationCompleted Is Nothing) Then
                Me.GetRSSFeedsOperationCompleted = AddressOf Me.OnGetRSSFeedsOperationCompleted
            End If
            ' Same two-item array as the blocking call.
            Me.InvokeAsync("GetRSSFeeds", New Object() {UserName, PassWord}, Me.GetRSSFeedsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetRSSFeedsCompleted when at least one handler is attached.
        ''' </summary>
        Private Sub OnGetRSSFeedsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRSSFeedsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRSSFeedsCompleted(Me, New GetRSSFeedsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares GetPartsDataL's eleven-string signature and order exactly; only the operation
        ''' name and action differ. A call site can switch between them by name alone, but each
        ''' reaches its own SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' Eleven items in the same order as GetPartsDataL: credentials, SYBEMEXCode, Subpg,
            ' ft, the two years, then Manuf, Model, SModel, EngS.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLV8Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the outcome arrives through GetPartsDataLV8Completed.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8OperationCompleted = AddressOf Me.OnGetPartsDataLV8OperationCompleted
            End If
            ' Positional array identical to the blocking call's.
            Me.InvokeAsync("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLV8OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the base completion values to GetPartsDataLV8Completed handlers, if any.
        ''' </summary>
        Private Sub OnGetPartsDataLV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8Completed(Me, New GetPartsDataLV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends the GetPartsDataLV8 list with V8Key and IgnoreEngS as the twelfth and thirteenth
        ''' items. IgnoreEngS is a String, not a Boolean, so its text is sent exactly as the caller
        ''' gives it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyVer5", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer5(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Thirteen items. The first eleven keep GetPartsDataLV8's order, so code built for
            ' that call can add the two new strings at the end.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer5Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use, then sends the thirteen-item request without waiting.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer5OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer5OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer5OperationCompleted
            End If
            ' Same order as the blocking call, ending with V8Key and IgnoreEngS.
            Me.InvokeAsync("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer5OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetPartsDataLV8KeyVer5Completed when a handler is attached.
        ''' </summary>
        Private Sub OnGetPartsDataLV8KeyVer5OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8KeyVer5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer5Completed(Me, New GetPartsDataLV8KeyVer5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same thirteen-string signature and order as GetPartsDataLV8KeyVer5, under its own
        ''' action. A caller moving between the two changes only the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyVer6", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer6(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Thirteen items, identical in order to the Ver5 request.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer6Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form reporting through GetPartsDataLV8KeyVer6Completed.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer6OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer6OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer6OperationCompleted
            End If
            ' Positional array repeated from the blocking call.
            Me.InvokeAsync("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer6OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the four completion values on to handlers, if any are attached.
        ''' </summary>
        Private Sub OnGetPartsDataLV8KeyVer6OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8KeyVer6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer6Completed(Me, New GetPartsDataLV8KeyVer6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Compared with GetPartsDataLV8KeyVer6, the fourth item is ProdCodes where Ver6 has Subpg,
        ''' and a fourteenth string, V7Key, follows IgnoreEngS.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GemBqbdvLepfIA7CeuCzz2DMKHtt3", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer6APIVer2(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal ProdCodes As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal V7Key As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GemBqbdvLepfIA7CeuCzz2DMKHtt3", New Object() {UserName, PassWord, SYBEMEXCode, ProdCodes, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, V7Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer6APIVer2Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal ProdCodes As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal V7Key As String)
            Me.GetPartsDataLV8KeyVer6APIVer2Async(UserName, PassWord, SYBEMEXCode, ProdCodes, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, V7Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use and starts the fourteen-item request asynchronously;
        ''' the outcome arrives through GetPartsDataLV8KeyVer6APIVer2Completed.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer6APIVer2Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal ProdCodes As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal V7Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer6APIVer2OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer6APIVer2OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer6APIVer2OperationCompleted
            End If
            Me.InvokeAsync("GemBqbdvLepfIA7CeuCzz2DMKHtt3", New Object() {UserName, PassWord, SYBEMEXCode, ProdCodes, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, V7Key}, Me.GetPartsDataLV8KeyVer6APIVer2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetPartsDataLV8KeyVer6APIVer2Completed only when a handler is attached.
        ''' </summary>
        Private Sub OnGetPartsDataLV8KeyVer6APIVer2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8KeyVer6APIVer2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer6APIVer2Completed(Me, New GetPartsDataLV8KeyVer6APIVer2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends eight strings: the credentials, SYBEMEXCode, MCPwdHash, VRMCode, VRMPwdHash, Email
        ''' and finally Type. The two hash parameters are passed through as given; nothing in this
        ''' class computes them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/ManageOfflineUsers", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ManageOfflineUsers(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal MCPwdHash As String, ByVal VRMCode As String, ByVal VRMPwdHash As String, ByVal Email As String, ByVal Type As String) As System.Data.DataSet
            ' Eight items in signature order, with Type last.
            Dim results() As Object = Me.Invoke("ManageOfflineUsers", New Object() {UserName, PassWord, SYBEMEXCode, MCPwdHash, VRMCode, VRMPwdHash, Email, Type})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub ManageOfflineUsersAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal MCPwdHash As String, ByVal VRMCode As String, ByVal VRMPwdHash As String, ByVal Email As String, ByVal Type As String)
            Me.ManageOfflineUsersAsync(UserName, PassWord, SYBEMEXCode, MCPwdHash, VRMCode, VRMPwdHash, Email, Type, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form reporting through ManageOfflineUsersCompleted.
        ''' </summary>
        Public Overloads Sub ManageOfflineUsersAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal MCPwdHash As String, ByVal VRMCode As String, ByVal VRMPwdHash As String, ByVal Email As String, ByVal Type As String, ByVal userState As Object)
            If (Me.ManageOfflineUsersOperationCompleted Is Nothing) Then
                Me.ManageOfflineUsersOperationCompleted = AddressOf Me.OnManageOfflineUsersOperationCompleted
            End If
            ' Same eight-item order as the blocking call.
            Me.InvokeAsync("ManageOfflineUsers", New Object() {UserName, PassWord, SYBEMEXCode, MCPwdHash, VRMCode, VRMPwdHash, Email, Type}, Me.ManageOfflineUsersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the outcome of the asynchronous call to ManageOfflineUsersCompleted handlers, if
        ''' any.
        ''' </summary>
        Private Sub OnManageOfflineUsersOperationCompleted(ByVal arg As Object)
            If (Not (Me.ManageOfflineUsersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ManageOfflineUsersCompleted(Me, New ManageOfflineUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes GetPartsDataLV8KeyVer5's thirteen items plus one trailing string, fourteen in all,
        ''' under its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyAP", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyAP(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' The extra string goes last, after IgnoreEngS, so the first thirteen positions match
            ' the Ver5 request.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String)
            Me.GetPartsDataLV8KeyAPAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use, then sends the fourteen-item request without blocking.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyAPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyAPOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyAPOperationCompleted
            End If
            ' Positional array repeated from the blocking call.
            Me.InvokeAsync("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode}, Me.GetPartsDataLV8KeyAPOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetPartsDataLV8KeyAPCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnGetPartsDataLV8KeyAPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8KeyAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyAPCompleted(Me, New GetPartsDataLV8KeyAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This sends the credentials plus SYBEMEXCode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/ACGetSPref", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Three items, in the same leading order the GetPartsDataL family uses: UserName,
            ' PassWord, SYBEMEXCode.
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            Me.ACGetSPrefAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the outcome arrives through ACGetSPrefCompleted.
        ''' </summary>
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            ' Same three-item array as the blocking call.
            Me.InvokeAsync("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the base completion values to ACGetSPrefCompleted handlers, if any.
        ''' </summary>
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the two credential strings followed by Pn as the third string, with no
        ''' SYBEMEXCode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetCref", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String) As System.Data.DataSet
            ' Three items; Pn takes the position that SYBEMEXCode holds in ACGetSPref.
            Dim results() As Object = Me.Invoke("GetCref", New Object() {UserName, PassWord, Pn})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String)
            Me.GetCrefAsync(UserName, PassWord, Pn, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use and starts the three-item request asynchronously.
        ''' </summary>
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String, ByVal userState As Object)
            If (Me.GetCrefOperationCompleted Is Nothing) Then
                Me.GetCrefOperationCompleted = AddressOf Me.OnGetCrefOperationCompleted
            End If
            ' Positional array matching the blocking call.
            Me.InvokeAsync("GetCref", New Object() {UserName, PassWord, Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetCrefCompleted when at least one handler is attached.
        ''' </summary>
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' In this operation EngS is a Double, while the GetPartsDataLV8 family sends it as a
        ''' String. It is serialized culture-invariantly, so 1.6 goes out as "1.6" even under a
        ''' locale that writes "1,6". The parameter order also differs from that family: SybemexCode
        ''' comes tenth here, but third there.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GeuIjunnRoqOKXP8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTV8(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' There are fourteen items, in signature order: SubPg first after the credentials,
            ' then vehicle fields, EngS, years, SybemexCode, Sec, FT, V8Key, IgnoreEngS.
            Dim results() As Object = Me.Invoke("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' EngS is a Double in this overload too. A VB caller passing Nothing sends 0, because a
        ''' value-type parameter cannot carry Nothing.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsSecLFTV8Async(UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use, then sends the fourteen-item request without blocking.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTV8OperationCompleted
            End If
            ' Array order repeats the blocking call's, with EngS in seventh place as a Double.
            Me.InvokeAsync("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS}, Me.GetPartsSecLFTV8OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the four completion values to GetPartsSecLFTV8Completed handlers, if any.
        ''' </summary>
        Private Sub OnGetPartsSecLFTV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsSecLFTV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTV8Completed(Me, New GetPartsSecLFTV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends twelve items: credentials, ProdG, Manuf, Model, SModel, EngS as a Double in
        ''' seventh place, StYr, EdYr, SybemexCode tenth, Ft and V8Key. Unlike GetPartsSecLFTV8 it
        ''' has no Sec and no IgnoreEngS, and ProdG takes the third position where that call has
        ''' SubPg.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' EngS goes out in the same Double encoding described for GetPartsSecLFTV8; passing
            ' Nothing from VB sends 0.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form reporting through GetPartsDataLMultiPGV8Completed.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8OperationCompleted
            End If
            ' Same twelve-item order as the blocking call.
            Me.InvokeAsync("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetPartsDataLMultiPGV8Completed only when a handler is attached.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Completed(Me, New GetPartsDataLMultiPGV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same twelve-item signature and order as GetPartsDataLMultiPGV8, under its own action;
        ''' switching between them changes only the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8Ver2", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Ver2(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve items, EngS seventh as a Double and SybemexCode tenth.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Ver2Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use and starts the request asynchronously.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8Ver2OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8Ver2OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8Ver2OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8Ver2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the outcome to GetPartsDataLMultiPGV8Ver2Completed handlers, if any.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGV8Ver2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGV8Ver2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Ver2Completed(Me, New GetPartsDataLMultiPGV8Ver2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Although its name shares a stem with GetPartsSecLFTV8, this operation follows the
        ''' twelve-item GetPartsDataLMultiPGV8 shape: ProdG third, no Sec and no IgnoreEngS.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsSecLFTMultiPGEPSV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTMultiPGEPSV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve items; EngS is a Double in seventh place.
            Dim results() As Object = Me.Invoke("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsSecLFTMultiPGEPSV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the outcome arrives through GetPartsSecLFTMultiPGEPSV8Completed.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTMultiPGEPSV8OperationCompleted
            End If
            Me.InvokeAsync("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the completion event when at least one handler is attached.
        ''' </summary>
        Private Sub OnGetPartsSecLFTMultiPGEPSV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsSecLFTMultiPGEPSV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTMultiPGEPSV8Completed(Me, New GetPartsSecLFTMultiPGEPSV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetPartsDataLMultiPGV8's twelve items plus one trailing string, thirteen in all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8AP", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8AP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' The extra string follows V8Key, so the first twelve positions match
            ' GetPartsDataLMultiPGV8.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String)
            Me.GetPartsDataLMultiPGV8APAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use, then sends the thirteen-item request without blocking.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8APOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8APOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8APOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode}, Me.GetPartsDataLMultiPGV8APOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the four completion values to GetPartsDataLMultiPGV8APCompleted handlers, if any.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGV8APOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGV8APCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8APCompleted(Me, New GetPartsDataLMultiPGV8APCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The second parameter is spelled Password, with a lower-case w. Element names come from
        ''' parameter names and XML names are case-sensitive, so this request carries a Password
        ''' element rather than the PassWord element most operations send. Sdte and Edte are plain
        ''' strings, so their format is up to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetSecInfoV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecInfoV8(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' Four items: UserName, Password, Sdte, Edte.
            Dim results() As Object = Me.Invoke("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            Me.GetSecInfoV8Async(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form reporting through GetSecInfoV8Completed.
        ''' </summary>
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            If (Me.GetSecInfoV8OperationCompleted Is Nothing) Then
                Me.GetSecInfoV8OperationCompleted = AddressOf Me.OnGetSecInfoV8OperationCompleted
            End If
            Me.InvokeAsync("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoV8OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetSecInfoV8Completed when a handler is attached.
        ''' </summary>
        Private Sub OnGetSecInfoV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSecInfoV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecInfoV8Completed(Me, New GetSecInfoV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two strings named UName and pword, so its request elements differ from the
        ''' UserName and PassWord names most operations use, even though the values sit in the same
        ''' two positions.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetLoginDEC", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal pword As String) As System.Data.DataSet
            ' Two items, UName then pword.
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, pword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String)
            Me.GetLoginDECAsync(UName, pword, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use and starts the two-item request asynchronously.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String, ByVal userState As Object)
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, pword}, Me.GetLoginDECOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the outcome to GetLoginDECCompleted handlers, if any.
        ''' </summary>
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments, yet still expects a DataSet as the first response value. How long
        ''' the blocking form waits is governed by the inherited Timeout property, not by anything
        ''' in this method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/TimeoutTest", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TimeoutTest() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array, because VB array bounds give the upper
            ' index and -1 leaves no elements. The request therefore contains only the empty
            ' operation wrapper.
            Dim results() As Object = Me.Invoke("TimeoutTest", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub TimeoutTestAsync()
            Me.TimeoutTestAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form reporting through TimeoutTestCompleted.
        ''' </summary>
        Public Overloads Sub TimeoutTestAsync(ByVal userState As Object)
            If (Me.TimeoutTestOperationCompleted Is Nothing) Then
                Me.TimeoutTestOperationCompleted = AddressOf Me.OnTimeoutTestOperationCompleted
            End If
            ' Uses the same zero-length array as the blocking call.
            Me.InvokeAsync("TimeoutTest", New Object(-1) {}, Me.TimeoutTestOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises TimeoutTestCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnTimeoutTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.TimeoutTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TimeoutTestCompleted(Me, New TimeoutTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same thirteen-string signature and order as GetPartsDataLV8KeyVer5 and Ver6, under its
        ''' own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyComp", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyComp(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Thirteen items, ending with V8Key and IgnoreEngS.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyCompAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use, then sends the request without blocking.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyCompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyCompOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyCompOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyCompOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the outcome to GetPartsDataLV8KeyCompCompleted handlers, if any.
        ''' </summary>
        Private Sub OnGetPartsDataLV8KeyCompOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8KeyCompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyCompCompleted(Me, New GetPartsDataLV8KeyCompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same twelve-item shape as GetPartsDataLMultiPGV8, with EngS as a Double, under its own
        ''' action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8Comp", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Comp(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve items; SybemexCode is tenth, not third as in the string-only GetPartsDataL
            ' family.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8CompAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form reporting through GetPartsDataLMultiPGV8CompCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8CompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8CompOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8CompOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8CompOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the completion event when a handler is attached.
        ''' </summary>
        Private Sub OnGetPartsDataLMultiPGV8CompOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGV8CompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8CompCompleted(Me, New GetPartsDataLMultiPGV8CompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends eleven items with neither SYBEMEXCode nor V8Key. The vehicle fields are named Mfg,
        ''' Modl and Smod, and Engs uses a lower-case s, so their element names differ from the
        ''' Manuf, Model, SModel and EngS names other operations send.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetSecOthFTProdCode", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFTProdCode(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' Engs is a Double in eighth place, after the three vehicle strings and before StYr,
            ' EdYr and FT.
            Dim results() As Object = Me.Invoke("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            Me.GetSecOthFTProdCodeAsync(UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use and starts the eleven-item request asynchronously.
        ''' </summary>
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            If (Me.GetSecOthFTProdCodeOperationCompleted Is Nothing) Then
                Me.GetSecOthFTProdCodeOperationCompleted = AddressOf Me.OnGetSecOthFTProdCodeOperationCompleted
            End If
            Me.InvokeAsync("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTProdCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the outcome to GetSecOthFTProdCodeCompleted handlers, if any.
        ''' </summary>
        Private Sub OnGetSecOthFTProdCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSecOthFTProdCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecOthFTProdCodeCompleted(Me, New GetSecOthFTProdCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends ten items, and the last two are value types: a Double in ninth place and an
        ''' Integer in tenth. Neither can be left out; passing Nothing for either from VB sends 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetActNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActNote(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer) As System.Data.DataSet
            ' Ten items in signature order. The Integer is written as plain decimal digits, so 42
            ' goes out as "42".
            Dim results() As Object = Me.Invoke("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer)
            Me.GetActNoteAsync(UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form reporting through GetActNoteCompleted.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer, ByVal userState As Object)
            If (Me.GetActNoteOperationCompleted Is Nothing) Then
                Me.GetActNoteOperationCompleted = AddressOf Me.OnGetActNoteOperationCompleted
            End If
            ' Same ten-item order as the blocking call.
            Me.InvokeAsync("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr}, Me.GetActNoteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetActNoteCompleted only when at least one handler is attached.
        ''' </summary>
        Private Sub OnGetActNoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetActNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetActNoteCompleted(Me, New GetActNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three-string shape as ACGetSPref, under its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetConsumableUser", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetConsumableUser(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Three items: UserName, PassWord, SYBEMEXCode.
            Dim results() As Object = Me.Invoke("GetConsumableUser", New Object() {UserName, PassWord, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetConsumableUserAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            Me.GetConsumableUserAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use, then sends the three-item request without blocking.
        ''' </summary>
        Public Overloads Sub GetConsumableUserAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.GetConsumableUserOperationCompleted Is Nothing) Then
                Me.GetConsumableUserOperationCompleted = AddressOf Me.OnGetConsumableUserOperationCompleted
            End If
            Me.InvokeAsync("GetConsumableUser", New Object() {UserName, PassWord, SYBEMEXCode}, Me.GetConsumableUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the outcome to GetConsumableUserCompleted handlers, if any.
        ''' </summary>
        Private Sub OnGetConsumableUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumableUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumableUserCompleted(Me, New GetConsumableUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends nine strings: credentials, SYBEMEXCode, BrandName, PrefLevel, PrefixSuffix, Order,
        ''' Groups and Type. PrefLevel and Order are strings, so any numeric values travel as text
        ''' in whatever form the caller supplies.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/ManagePrefsZA", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ManagePrefsZA(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal BrandName As String, ByVal PrefLevel As String, ByVal PrefixSuffix As String, ByVal Order As String, ByVal Groups As String, ByVal Type As String) As System.Data.DataSet
            ' Nine items; Type is last here, as it is in ManageOfflineUsers.
            Dim results() As Object = Me.Invoke("ManagePrefsZA", New Object() {UserName, PassWord, SYBEMEXCode, BrandName, PrefLevel, PrefixSuffix, Order, Groups, Type})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub ManagePrefsZAAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal BrandName As String, ByVal PrefLevel As String, ByVal PrefixSuffix As String, ByVal Order As String, ByVal Groups As String, ByVal Type As String)
            Me.ManagePrefsZAAsync(UserName, PassWord, SYBEMEXCode, BrandName, PrefLevel, PrefixSuffix, Order, Groups, Type, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form reporting through ManagePrefsZACompleted.
        ''' </summary>
        Public Overloads Sub ManagePrefsZAAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal BrandName As String, ByVal PrefLevel As String, ByVal PrefixSuffix As String, ByVal Order As String, ByVal Groups As String, ByVal Type As String, ByVal userState As Object)
            If (Me.ManagePrefsZAOperationCompleted Is Nothing) Then
                Me.ManagePrefsZAOperationCompleted = AddressOf Me.OnManagePrefsZAOperationCompleted
            End If
            ' Same nine-item order as the blocking call.
            Me.InvokeAsync("ManagePrefsZA", New Object() {UserName, PassWord, SYBEMEXCode, BrandName, PrefLevel, PrefixSuffix, Order, Groups, Type}, Me.ManagePrefsZAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ManagePrefsZACompleted when a handler is attached.
        ''' </summary>
        Private Sub OnManagePrefsZAOperationCompleted(ByVal arg As Object)
            If (Not (Me.ManagePrefsZACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ManagePrefsZACompleted(Me, New ManagePrefsZACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the credentials, like GetRSSFeeds, but under its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetFieldSplitting", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFieldSplitting(ByVal UserName As String, ByVal PassWord As String) As System.Data.DataSet
            ' Two items, UserName then PassWord.
            Dim results() As Object = Me.Invoke("GetFieldSplitting", New Object() {UserName, PassWord})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetFieldSplittingAsync(ByVal UserName As String, ByVal PassWord As String)
            Me.GetFieldSplittingAsync(UserName, PassWord, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback on first use and starts the request asynchronously.
        ''' </summary>
        Public Overloads Sub GetFieldSplittingAsync(ByVal UserName As String, ByVal PassWord As String, ByVal userState As Object)
            If (Me.GetFieldSplittingOperationCompleted Is Nothing) Then
                Me.GetFieldSplittingOperationCompleted = AddressOf Me.OnGetFieldSplittingOperationCompleted
            End If
            Me.InvokeAsync("GetFieldSplitting", New Object() {UserName, PassWord}, Me.GetFieldSplittingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the outcome to GetFieldSplittingCompleted handlers, if any.
        ''' </summary>
        Private Sub OnGetFieldSplittingOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFieldSplittingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFieldSplittingCompleted(Me, New GetFieldSplittingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancellation is matched against the userState object given to an Async overload. To
        ''' cancel one particular request, a caller must start it with its own userState and pass
        ''' that same object here.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host is localhost in any letter case and the port is 1024 or
        ''' above. A localhost URL on port 8080 gives True. A localhost URL with no port gives
        ''' False, as does a numeric loopback address on port 8080, because only the host name is
        ''' compared.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before any parsing, so an unset URL never counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string,
            ' and that exception reaches the constructor or the Url setter, whichever called this
            ' helper.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the URL names no port, Uri.Port supplies the scheme default, 80 for http and
            ' 443 for https, so a localhost URL without a port fails the 1024 test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any host other than localhost, or any port below 1024, ends here.
            Return false
        End Function
    End Class
    
End Namespace
