' Wraps a SOAP parts-catalogue service as a client proxy whose 17 operations each have a blocking
' method and two Async overloads. The blocking method sends its arguments through Invoke and casts
' the first result to a DataSet. The Async overloads start the same call through InvokeAsync and
' report back through a matching Completed event. Each async path lazily creates and caches a
' SendOrPostCallback in a private field, and that callback turns the framework's
' InvokeCompletedEventArgs into the operation's own event arguments. The endpoint is read from
' application settings in the constructor, and the shadowed Url and UseDefaultCredentials
' properties share one flag that decides whether leaving a localhost endpoint turns default
' credentials off. Credentials travel as ordinary parameters on every call, and this class keeps
' no login state of its own.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACV8BP

Namespace Dalnoren.AcwebBackupV8rev1
    
    ''' <summary>
    ''' The binding attribute ties every SOAP method below to one named binding in one service
    ''' namespace, and each method attribute repeats that namespace for request and response.
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them, so set
    ''' breakpoints inside a method to stop here. DesignerCategory("code") makes the designer open
    ''' the class as code rather than as a component surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatalogueSoap", [Namespace]:="https://www.parts-catalogue.example/services/ACWebV8/")>  _
    Public Class SYBEMEXCatalogue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these SendOrPostCallback fields belongs to exactly one operation and starts as
        ''' Nothing. The first call to that operation's Async overload with a userState points it at
        ''' the matching On...OperationCompleted method, and later calls reuse the same delegate
        ''' instead of allocating a new one. Because the fields are only ever assigned that one
        ''' target, swapping them by hand would route completions to the wrong event.
        ''' </summary>
        Private GetPartsDataMMIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataMMIYROperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRSSFeedsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Ver5 and Ver6 get separate fields even though their parameter lists match, so their
        ''' completions raise different events and can be told apart.
        ''' </summary>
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
        
        ''' <summary>
        ''' The login operation uses the same lazy callback scheme as the catalogue queries. Nothing
        ''' here makes the other operations depend on calling it first.
        ''' </summary>
        Private GetLoginDECOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen deliberately. It is True once a caller
        ''' sets the shadowed UseDefaultCredentials property or the constructor starts on a
        ''' non-local URL. It is False only when the constructor itself turned default credentials
        ''' on for a localhost endpoint. The Url setter reads it to decide whether it may turn
        ''' default credentials back off when the endpoint moves away from localhost, so a caller's
        ''' own choice is never overridden.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets the endpoint and then decides the initial credential mode. A localhost endpoint on
        ''' a high port gets default Windows credentials automatically, and any other endpoint
        ''' leaves the base class setting untouched but marks it as explicit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter, not the base property. At this
            ' point useDefaultCredentialsSetExplicitly still holds its Boolean default of False. A
            ' settings value that cannot be parsed as an absolute URI makes
            ' IsLocalFileSystemWebService throw on the next line, so construction fails there.
            Me.Url = My.MySettings.Default.Autocat_AcwebBackupV8rev1_SYBEMEXCatalogue
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which sets the explicit flag to True as a
                ' side effect. The next line must therefore come after it to put the flag back to
                ' False; reversing the two would leave the automatic choice looking deliberate.
                Me.UseDefaultCredentials = true
                ' Marking the automatic choice as not explicit is what lets the Url setter later
                ' drop default credentials when the endpoint moves off localhost.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint, the base class value of UseDefaultCredentials is kept and
                ' treated as deliberate, so later Url changes never alter it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides rather than overrides the base Url. Code holding this object through a
        ''' SoapHttpClientProtocol or base-typed reference reaches the base property directly and
        ''' skips the credential adjustment below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writing MyBase.UseDefaultCredentials instead of Me.UseDefaultCredentials
                    ' keeps the explicit flag False. A later move back to localhost therefore does
                    ' not turn default credentials on again, because only the constructor does
                    ' that.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored after the credential check, so the check above always
                ' compares the old endpoint against the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only so that any set through this type records the choice as
        ''' explicit. Reads pass straight through to the base value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' The flag becomes True whatever value was assigned, even False. After any
                ' explicit set, the Url setter leaves credentials alone for the rest of this
                ' instance's life.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised only from its own On...OperationCompleted method, which
        ''' runs once per finished Async call. The sender is this proxy, and the arguments carry the
        ''' raw result array, any error, the cancelled flag and the caller's userState. Handlers
        ''' must be attached before the call completes; a completion with no handler attached is
        ''' dropped, errors included.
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
        
        ''' <summary>
        ''' Like the other events, this one fires only for the Async overloads. The blocking
        ''' GetLoginDEC returns its DataSet directly and raises nothing.
        ''' </summary>
        Public Event GetLoginDECCompleted As GetLoginDECCompletedEventHandler
        
        ''' <summary>
        ''' Use Literal with Wrapped parameter style means the request body is one element named
        ''' after the operation, with one child per parameter named after the parameter itself.
        ''' Renaming a parameter therefore changes the XML sent to the service. The first attribute
        ''' argument is the SOAPAction value sent with the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataMMI", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMI(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String) As System.Data.DataSet
            ' Invoke blocks the calling thread until the response arrives, and it throws on a SOAP
            ' fault or transport failure instead of returning. The object array must list the
            ' arguments in the same order as the method parameters, because the serializer matches
            ' them by position.
            Dim results() As Object = Me.Invoke("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft})
            ' Element 0 of the result array is the operation's return value. A response with no
            ' value gives Nothing, while anything that is not a DataSet fails this cast with
            ' InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as userState means the completed event's UserState is Nothing, so
        ''' callers that run several of these at once cannot tell the results apart or cancel one of
        ''' them through CancelAsync.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String)
            Me.GetPartsDataMMIAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is queued. The DataSet, or the error, arrives later
        ''' through GetPartsDataMMICompleted, and exceptions from the call surface there rather than
        ''' being thrown here.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal userState As Object)
            ' The delegate is created on first use and then cached, so every later call reuses the
            ' same callback instance.
            If (Me.GetPartsDataMMIOperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIOperationCompleted = AddressOf Me.OnGetPartsDataMMIOperationCompleted
            End If
            ' InvokeAsync follows the event-based async pattern. The callback is posted back
            ' through the synchronization context that was current when this method ran, which on
            ' a UI thread means the event fires on that UI thread.
            Me.InvokeAsync("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft}, Me.GetPartsDataMMIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the posted callback once the request finishes, fails or is cancelled. The same
        ''' argument shape is produced for all three outcomes, so handlers must check the error and
        ''' cancelled values before using the result.
        ''' </summary>
        Private Sub OnGetPartsDataMMIOperationCompleted(ByVal arg As Object)
            ' GetPartsDataMMICompletedEvent is the hidden delegate field that Visual Basic creates
            ' for the event. Checking it for Nothing skips building event arguments when no
            ' handler is attached, which also means the outcome is discarded.
            If (Not (Me.GetPartsDataMMICompletedEvent) Is Nothing) Then
                ' The posted state is always the framework's InvokeCompletedEventArgs for this
                ' kind of call, so the cast only restates its real type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed over unconverted, leaving any DataSet cast to
                ' the event argument type. Error, Cancelled and UserState are copied field for
                ' field.
                RaiseEvent GetPartsDataMMICompleted(Me, New GetPartsDataMMICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request as GetPartsDataMMI with StYr added as the last parameter. Because of the
        ''' wrapped style, callers cannot send StYr to the plain MMI operation and must use this
        ''' one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataMMIYR", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMIYR(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String) As System.Data.DataSet
            ' StYr is sent as text exactly as given; no year format or range is checked before
            ' sending.
            Dim results() As Object = Me.Invoke("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String)
            Me.GetPartsDataMMIYRAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal userState As Object)
            If (Me.GetPartsDataMMIYROperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIYROperationCompleted = AddressOf Me.OnGetPartsDataMMIYROperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr}, Me.GetPartsDataMMIYROperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataMMIYROperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataMMIYRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataMMIYRCompleted(Me, New GetPartsDataMMIYRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes SYBEMEXCode, Subpg, ft, a StYr to EdYr range and the Manuf, Model, SModel and EngS
        ''' fields as strings, with no MMIKey. EngS is a string here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataL", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' Order on the wire: credentials, SYBEMEXCode, Subpg, ft, years, then vehicle fields.
            ' The argument array must follow that exact order.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes nothing but the credentials, so it is the simplest call to test connectivity and
        ''' login against the configured endpoint.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetRSSFeeds", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRSSFeeds(ByVal UserName As String, ByVal PassWord As String) As System.Data.DataSet
            ' Like every blocking method here, a failure throws from Invoke, and no DataSet or
            ' Nothing is returned on error.
            Dim results() As Object = Me.Invoke("GetRSSFeeds", New Object() {UserName, PassWord})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String)
            Me.GetRSSFeedsAsync(UserName, PassWord, Nothing)
        End Sub
        
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal userState As Object)
            If (Me.GetRSSFeedsOperationCompleted Is Nothing) Then
                Me.GetRSSFeedsOperationCompleted = AddressOf Me.OnGetRSSFeedsOperationCompleted
            End If
            Me.InvokeAsync("GetRSSFeeds", New Object() {UserName, PassWord}, Me.GetRSSFeedsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRSSFeedsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRSSFeedsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRSSFeedsCompleted(Me, New GetRSSFeedsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter list and order match GetPartsDataL exactly; only the operation name and
        ''' SOAPAction differ, so switching between the two is a rename of the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataLV8", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLV8Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8OperationCompleted = AddressOf Me.OnGetPartsDataLV8OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8Completed(Me, New GetPartsDataLV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends the GetPartsDataLV8 list with V8Key and IgnoreEngS, both strings, appended after
        ''' EngS. IgnoreEngS is text, not Boolean, so the exact value expected is whatever the
        ''' service accepts; nothing here converts it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataLV8KeyVer5", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer5(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer5Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer5OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer5OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer5OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer5OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer5OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8KeyVer5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer5Completed(Me, New GetPartsDataLV8KeyVer5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identical parameters and order to GetPartsDataLV8KeyVer5. Only the operation name,
        ''' SOAPAction and completed event differ, so which one a caller picks decides which service
        ''' operation runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataLV8KeyVer6", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer6(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer6Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyVer6OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer6OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer6OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer6OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer6OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8KeyVer6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyVer6Completed(Me, New GetPartsDataLV8KeyVer6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as the Ver5 and Ver6 lists with CarWebCode added at the very end. The argument
        ''' array must keep it in last place.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataLV8KeyAP", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyAP(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String)
            Me.GetPartsDataLV8KeyAPAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String, ByVal userState As Object)
            If (Me.GetPartsDataLV8KeyAPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyAPOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyAPOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode}, Me.GetPartsDataLV8KeyAPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyAPOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLV8KeyAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLV8KeyAPCompleted(Me, New GetPartsDataLV8KeyAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes SYBEMEXCode besides the credentials.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/ACGetSPref", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' Only three values go out, so this is one of the shortest requests. The result is
            ' still returned as a DataSet like every other operation.
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            Me.ACGetSPrefAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            Me.InvokeAsync("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a single lookup value, Pn, after the credentials, with no vehicle or year filters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetCref", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetCref", New Object() {UserName, PassWord, Pn})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String)
            Me.GetCrefAsync(UserName, PassWord, Pn, Nothing)
        End Sub
        
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String, ByVal userState As Object)
            If (Me.GetCrefOperationCompleted Is Nothing) Then
                Me.GetCrefOperationCompleted = AddressOf Me.OnGetCrefOperationCompleted
            End If
            Me.InvokeAsync("GetCref", New Object() {UserName, PassWord, Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EngS is a Double here and is serialized as a number, whereas the GetPartsDataL family
        ''' sends it as text. The argument order also differs: SubPg comes before the vehicle
        ''' fields, and SybemexCode, Sec and FT come after the years. Callers moving between the two
        ''' families must reorder their arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GeuIjunnRoqOKXP8", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTV8(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' The operation string passed to Invoke here differs from the method name. The async
            ' overload below passes the same string, so any change to it has to be made in both
            ' places and in the attribute.
            Dim results() As Object = Me.Invoke("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Because EngS is Double in this overload, callers holding it as text must convert it
        ''' first, and a conversion failure happens before any request is sent.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsSecLFTV8Async(UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTV8OperationCompleted
            End If
            ' Uses the same operation string as the blocking call, so the two paths reach the same
            ' service operation.
            Me.InvokeAsync("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS}, Me.GetPartsSecLFTV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsSecLFTV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTV8Completed(Me, New GetPartsSecLFTV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The MultiPG family takes ProdG where the single-group methods take SubPg or Subpg, has
        ''' no Sec or IgnoreEngS parameter, and puts V8Key last. EngS is a Double, as in
        ''' GetPartsSecLFTV8.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' EngS is boxed into the object array as a Double and serialized as a number, so
            ' culture settings do not affect how it is written.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Completed(Me, New GetPartsDataLMultiPGV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter list and order as GetPartsDataLMultiPGV8; only the operation name,
        ''' SOAPAction and completed event differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8Ver2", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Ver2(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Ver2Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8Ver2OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8Ver2OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8Ver2OperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8Ver2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8Ver2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGV8Ver2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8Ver2Completed(Me, New GetPartsDataLMultiPGV8Ver2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares the GetPartsDataLMultiPGV8 parameter list exactly, so callers can switch between
        ''' the three MultiPG operations by changing only the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsSecLFTMultiPGEPSV8", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTMultiPGEPSV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsSecLFTMultiPGEPSV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            If (Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTMultiPGEPSV8OperationCompleted
            End If
            Me.InvokeAsync("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTMultiPGEPSV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsSecLFTMultiPGEPSV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsSecLFTMultiPGEPSV8Completed(Me, New GetPartsSecLFTMultiPGEPSV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The MultiPG parameter list with CarWebCode appended after V8Key, mirroring how
        ''' GetPartsDataLV8KeyAP extends the Ver5 list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8AP", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8AP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String)
            Me.GetPartsDataLMultiPGV8APAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String, ByVal userState As Object)
            If (Me.GetPartsDataLMultiPGV8APOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8APOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8APOperationCompleted
            End If
            Me.InvokeAsync("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode}, Me.GetPartsDataLMultiPGV8APOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8APOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartsDataLMultiPGV8APCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartsDataLMultiPGV8APCompleted(Me, New GetPartsDataLMultiPGV8APCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The second parameter is named Password here, while most operations use PassWord. Because
        ''' wrapped literal style names elements after parameters and XML names are case-sensitive,
        ''' this spelling is part of what the service receives and must not be made to match the
        ''' others.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetSecInfoV8", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecInfoV8(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' Sdte and Edte are sent as plain strings; no date parsing, format or ordering check
            ' happens on this side.
            Dim results() As Object = Me.Invoke("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            Me.GetSecInfoV8Async(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            If (Me.GetSecInfoV8OperationCompleted Is Nothing) Then
                Me.GetSecInfoV8OperationCompleted = AddressOf Me.OnGetSecInfoV8OperationCompleted
            End If
            Me.InvokeAsync("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecInfoV8OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSecInfoV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSecInfoV8Completed(Me, New GetSecInfoV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses UName and pword as parameter names, so the request elements differ from the
        ''' UserName and PassWord pair used elsewhere. Keep these names unchanged for the same wire
        ''' reason.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-catalogue.example/services/ACWebV8/GetLoginDEC", RequestNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.parts-catalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal pword As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, pword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String)
            Me.GetLoginDECAsync(UName, pword, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy-callback pattern. The returned DataSet reaches callers only
        ''' through GetLoginDECCompleted.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String, ByVal userState As Object)
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, pword}, Me.GetLoginDECOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips building event arguments when nothing is subscribed to GetLoginDECCompleted, so
        ''' the login result is discarded in that case.
        ''' </summary>
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base CancelAsync so cancellation is reachable through this type. Only a
        ''' call started with the same non-Nothing userState can be matched. A cancelled call still
        ''' completes through its On...OperationCompleted method, with Cancelled set in the
        ''' arguments.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL counts as a local endpoint: an absolute URI whose host is the text
        ''' localhost, in any letter case, and whose port is 1024 or higher. The constructor and the
        ''' Url setter both depend on this test.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False for Nothing before any parsing. The second test compares by reference
            ' with String.Empty, so only that instance is caught here, and any other string goes
            ' on to the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for relative or malformed text, and
            ' that exception propagates to the constructor or Url setter that called this method.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or localhost on a port below 1024, ends here with False.
            Return false
        End Function
    End Class
    
End Namespace
