' Sends each catalogue query to a remote SOAP service and hands back the DataSet from the reply.
' Each public function packs its arguments, in declared order, into an Object array and passes it
' with an operation name to the inherited Invoke or InvokeAsync, which build the request, post it
' to Url and read the response. Blocking calls return the first result at once. Asynchronous calls
' return immediately and later reach a private handler through a SendOrPostCallback field that is
' created on first use. Url and UseDefaultCredentials are shadowed so they share one flag: default
' credentials turned on for a local endpoint are turned off again when Url moves to another host,
' unless the caller has set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACV8rev2
    
    ''' <summary>
    ''' SOAP client for the SYBEMEXCatalogue service. Every operation comes as four members: a blocking
    ''' function, two Async overloads, and a private completion handler that raises the matching
    ''' Completed event. Every operation returns a DataSet. The namespace strings here and in each
    ''' method attribute must match the service exactly, because literal XML is matched by namespace
    ''' and element name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SYBEMEXCatalogueSoap", [Namespace]:="https://www.partscatalogue.example/services/ACWebV8/")>  _
    Public Class SYBEMEXCatalogue
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each SendOrPostCallback field stays Nothing until the first asynchronous call of its own
        ''' operation, which binds it to the matching private handler. Later calls reuse that
        ''' delegate rather than building a new one per request.
        ''' </summary>
        Private GetPartsDataMMIOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound only by the GetPartsDataMMIYRAsync overload that takes userState, and never reset
        ''' to Nothing once set.
        ''' </summary>
        Private GetPartsDataMMIYROperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Separate from the GetPartsDataLV8 field even though the two operations take identical
        ''' arguments, so each completion reaches only its own event.
        ''' </summary>
        Private GetPartsDataLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRSSFeedsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Paired with GetPartsDataLV8KeyVer5Async, one of three operations that accept the same
        ''' thirteen strings.
        ''' </summary>
        Private GetPartsDataLV8KeyVer5OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyVer6OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyAPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ACGetSPrefOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCrefOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Bound by GetPartsSecLFTV8Async, whose operation literal differs from the method name.
        ''' </summary>
        Private GetPartsSecLFTV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8Ver2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsSecLFTMultiPGEPSV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8APOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecInfoV8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLoginDECOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used only by TimeoutTestAsync. As with its siblings, nothing in the class clears it
        ''' after the first call.
        ''' </summary>
        Private TimeoutTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLV8KeyCompOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartsDataLMultiPGV8CompOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSecOthFTProdCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetActNoteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while UseDefaultCredentials holds a value the constructor chose for a local
        ''' endpoint. Any assignment through the public UseDefaultCredentials property, or a
        ''' starting Url that is not local, makes it True, and from then on the Url setter leaves
        ''' credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Takes the endpoint from application settings, so the service address can change without
        ''' touching code. The credential flag is settled here, before any caller can reach the
        ''' properties.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigned through the shadowed setter, not through MyBase, so this first assignment
            ' passes the same credential check as every later one.
            Me.Url = My.MySettings.Default.Autocat_ACV8rev2_SYBEMEXCatalogue
            ' Local means host localhost on port 1024 or above, as tested by
            ' IsLocalFileSystemWebService. A settings value of localhost on port 8080 takes this
            ' branch; localhost on port 80 does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The public setter used here also sets the flag to True as a side effect, which
                ' is why the next line has to come after it.
                Me.UseDefaultCredentials = true
                ' Resets the flag after the setter above, marking True as the constructor's own
                ' choice. With the two lines swapped the flag would end True, and a later move to
                ' a remote Url would keep default credentials on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a starting Url that is not local, the flag is True at once, so the Url
                ' setter never changes credentials for this instance. UseDefaultCredentials keeps
                ' whatever value the base class gave it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base member rather than overriding it, so the credential check runs
        ''' only when the property is reached through a SYBEMEXCatalogue reference. Code holding the
        ''' object as its base type writes the base Url directly and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reads the base value unchanged; the getter adds no logic.
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old Url is local, the flag is still False,
                ' and the new value is not local. For example, construct with localhost:8080 and
                ' then assign a remote host: True, True, True, so credentials go off. Assign
                ' localhost:9000 instead and the third test fails, so they stay on. AndAlso stops
                ' at the first False, so the new value is parsed only when the first two tests
                ' pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes to MyBase so the flag stays False; the shadowed setter would flip it
                    ' to True. Nothing here turns credentials back on if Url later returns to
                    ' localhost, because by then the old Url is no longer local.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check reads the old value through
                ' MyBase.Url. When the first two tests pass and the new value is not an absolute
                ' URI, the System.Uri constructor throws before this line runs, and the old Url
                ' stays in place.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment by a caller, True or False, marks the choice as
        ''' explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Stores the value first, so the base class and the flag agree once the setter
                ' returns.
                MyBase.UseDefaultCredentials = value
                ' Only the constructor ever sets the flag back to False, and it runs once before
                ' callers can act. A single assignment here therefore opts the instance out of the
                ' automatic switch for good.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' For each event, VB creates a hidden backing field named after the event plus Event, such
        ''' as GetPartsDataMMICompletedEvent. The completion handlers test that field to find out
        ''' whether anyone has subscribed.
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
        
        ''' <summary>
        ''' Last of the completion events; each operation has exactly one, raised only by its own
        ''' handler.
        ''' </summary>
        Public Event GetActNoteCompleted As GetActNoteCompletedEventHandler
        
        ''' <summary>
        ''' In wrapped literal style each parameter becomes a child element named after it, so
        ''' renaming a parameter, or even changing its case, changes the XML the service receives.
        ''' The first attribute argument is the SOAPAction header value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataMMI", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMI(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String) As System.Data.DataSet
            ' Values go into the array in parameter order, because Invoke pairs entries with the
            ' method's parameters by position; MMIKey must stay third and SYBEMEXCode fourth.
            ' Invoke blocks until the reply arrives or Timeout expires, and a SOAP fault surfaces
            ' as an exception rather than a return value.
            Dim results() As Object = Me.Invoke("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft})
            ' Entry 0 holds the operation's return value. A null entry converts to Nothing, so
            ' callers should test the result before reading its tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState. Calls started this way cannot be told apart from one
        ''' another in the completion event or targeted one by one through CancelAsync.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String)
            Me.GetPartsDataMMIAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is started; the result comes later through
        ''' GetPartsDataMMICompleted. userState comes back unchanged in the event arguments and is
        ''' the object CancelAsync looks for.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal userState As Object)
            ' The delegate is created on the first call and reused afterwards. AddressOf Me ties
            ' it to this instance, so each client object raises only its own events.
            If (Me.GetPartsDataMMIOperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIOperationCompleted = AddressOf Me.OnGetPartsDataMMIOperationCompleted
            End If
            ' Same name literal and argument order as the blocking call. InvokeAsync captures the
            ' current synchronization context, so in a Windows Forms or WPF application the
            ' handler later runs on the thread that started the call.
            Me.InvokeAsync("GetPartsDataMMI", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft}, Me.GetPartsDataMMIOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes a plain Object because SendOrPostCallback passes one untyped argument; InvokeAsync
        ''' supplies an InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetPartsDataMMIOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the finished result, including any error, is dropped here and
            ' nothing else reports it.
            If (Not (Me.GetPartsDataMMICompletedEvent) Is Nothing) Then
                ' The cast depends on InvokeAsync posting this argument type to the callback bound
                ' in the Async overload.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed arguments.
                ' When Error is set or Cancelled is True, Results holds no usable DataSet, so
                ' handlers should check those two before reading the result.
                RaiseEvent GetPartsDataMMICompleted(Me, New GetPartsDataMMICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same action prefix and namespaces as GetPartsDataMMI; only the operation name at the end
        ''' of the action differs, and it must match the service's operation name character for
        ''' character.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataMMIYR", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataMMIYR(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String) As System.Data.DataSet
            ' Seven values: the six of GetPartsDataMMI followed by StYr. StYr therefore sits last
            ' here, unlike GetPartsDataL, where it follows ft and comes before EdYr.
            Dim results() As Object = Me.Invoke("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr})
            ' Same conversion as the other blocking calls: a missing result comes back as Nothing,
            ' not as an empty DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Differs from the next overload only by the trailing userState, which it fills with
        ''' Nothing.
        ''' </summary>
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String)
            Me.GetPartsDataMMIYRAsync(UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataMMIYRAsync(ByVal UserName As String, ByVal PassWord As String, ByVal MMIKey As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal userState As Object)
            ' Each operation keeps its own callback field, so a pending GetPartsDataMMIYR call
            ' never triggers the GetPartsDataMMI handler.
            If (Me.GetPartsDataMMIYROperationCompleted Is Nothing) Then
                Me.GetPartsDataMMIYROperationCompleted = AddressOf Me.OnGetPartsDataMMIYROperationCompleted
            End If
            ' StYr is a String, so the year reaches the service exactly as the caller typed it,
            ' apart from XML escaping. 2005 and 05 are sent as different text.
            Me.InvokeAsync("GetPartsDataMMIYR", New Object() {UserName, PassWord, MMIKey, SYBEMEXCode, Subpg, ft, StYr}, Me.GetPartsDataMMIYROperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataMMIYROperationCompleted(ByVal arg As Object)
            ' The subscriber check reads the event's hidden backing field. Detaching the last
            ' handler before the reply arrives means the result is discarded silently.
            If (Not (Me.GetPartsDataMMIYRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised as GetPartsDataMMIYRCompleted only; subscribers of sibling events are not
                ' notified.
                RaiseEvent GetPartsDataMMIYRCompleted(Me, New GetPartsDataMMIYRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action, the request namespace and the response namespace must all agree with the
        ''' class-level binding namespace, or the reply elements will not be recognised.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataL", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataL(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' Eleven strings: SYBEMEXCode third, then Subpg, ft, StYr and EdYr, then Manuf, Model,
            ' SModel and EngS. The array must mirror the parameter list above exactly, because a
            ' swap between two strings still compiles.
            Dim results() As Object = Me.Invoke("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' GetPartsDataLV8Async takes the same eleven strings, so a call sent to the wrong
        ''' operation compiles without warning.
        ''' </summary>
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            ' First use binds the handler; a second GetPartsDataLAsync made before the first
            ' completes shares the same delegate and is told apart only by userState.
            If (Me.GetPartsDataLOperationCompleted Is Nothing) Then
                Me.GetPartsDataLOperationCompleted = AddressOf Me.OnGetPartsDataLOperationCompleted
            End If
            ' userState travels alongside the request, not inside it; only the eleven values are
            ' serialized into the SOAP body.
            Me.InvokeAsync("GetPartsDataL", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLOperationCompleted(ByVal arg As Object)
            ' Handlers for GetPartsDataLCompleted run only if they were attached before the reply
            ' came back.
            If (Not (Me.GetPartsDataLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Runs on the context captured when InvokeAsync started. Where no context was
                ' captured, as in a console program, it runs on a thread-pool thread.
                RaiseEvent GetPartsDataLCompleted(Me, New GetPartsDataLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request body carries only the two parameter elements; no code or key values are
        ''' sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetRSSFeeds", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRSSFeeds(ByVal UserName As String, ByVal PassWord As String) As System.Data.DataSet
            ' The two credential values take the first two positions in every operation that has
            ' them. The second element is named PassWord here but Password in GetSecInfoV8,
            ' GetSecOthFTProdCode and GetActNote, and GetLoginDEC uses UName and pword, so each
            ' spelling must stay as declared.
            Dim results() As Object = Me.Invoke("GetRSSFeeds", New Object() {UserName, PassWord})
            ' Entry 0 is the only result read; the operation defines no output parameters that
            ' would add entries.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state, like every short overload in the class.
        ''' </summary>
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String)
            Me.GetRSSFeedsAsync(UserName, PassWord, Nothing)
        End Sub
        
        Public Overloads Sub GetRSSFeedsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal userState As Object)
            ' The lazy binding is not locked. Two threads starting the first call together may
            ' each create a delegate, and either one calls the same handler.
            If (Me.GetRSSFeedsOperationCompleted Is Nothing) Then
                Me.GetRSSFeedsOperationCompleted = AddressOf Me.OnGetRSSFeedsOperationCompleted
            End If
            ' Passes the same two-element array shape as the blocking call.
            Me.InvokeAsync("GetRSSFeeds", New Object() {UserName, PassWord}, Me.GetRSSFeedsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRSSFeedsOperationCompleted(ByVal arg As Object)
            ' Checks the GetRSSFeedsCompleted backing field before doing any work.
            If (Not (Me.GetRSSFeedsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments wrap the same Results array the blocking call would index at
                ' 0.
                RaiseEvent GetRSSFeedsCompleted(Me, New GetRSSFeedsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same eleven-string shape as GetPartsDataL; only the operation name in the action and in
        ''' the calls below tells the two apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String) As System.Data.DataSet
            ' The blocking and asynchronous paths each carry their own copy of the operation name
            ' literal, so editing one leaves the other sending the old name.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state, so the completion event receives Nothing in UserState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String)
            Me.GetPartsDataLV8Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal userState As Object)
            ' Bound to OnGetPartsDataLV8OperationCompleted and kept for the life of the instance.
            If (Me.GetPartsDataLV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8OperationCompleted = AddressOf Me.OnGetPartsDataLV8OperationCompleted
            End If
            ' Argument order matches GetPartsDataLV8 above position for position: SYBEMEXCode
            ' third, EngS eleventh.
            Me.InvokeAsync("GetPartsDataLV8", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS}, Me.GetPartsDataLV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8OperationCompleted(ByVal arg As Object)
            ' No subscriber means no event and no trace of the reply.
            If (Not (Me.GetPartsDataLV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, if set, holds the exception the blocking call would have thrown.
                RaiseEvent GetPartsDataLV8Completed(Me, New GetPartsDataLV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' V8Key and IgnoreEngS follow EngS, making thirteen strings. GetPartsDataLV8KeyVer6 and
        ''' GetPartsDataLV8KeyComp take the identical list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyVer5", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer5(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' IgnoreEngS is a String, not a Boolean, so whatever text the caller passes is sent
            ' unchanged; no check or conversion happens in this class.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            ' The DataSet comes back as deserialized from the response body, with the tables the
            ' service chose to return.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Thirteen strings plus nothing; the userState overload below adds a fourteenth argument
        ''' of type Object.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer5Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyVer5Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            ' The Ver5 field is distinct from the Ver6 and Comp fields, so results from the three
            ' never cross.
            If (Me.GetPartsDataLV8KeyVer5OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer5OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer5OperationCompleted
            End If
            ' V8Key twelfth and IgnoreEngS thirteenth, as in the blocking call.
            Me.InvokeAsync("GetPartsDataLV8KeyVer5", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer5OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer5OperationCompleted(ByVal arg As Object)
            ' Same guard as every handler: the backing field must be non-Nothing.
            If (Not (Me.GetPartsDataLV8KeyVer5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds GetPartsDataLV8KeyVer5CompletedEventArgs from the four values InvokeAsync
                ' reported.
                RaiseEvent GetPartsDataLV8KeyVer5Completed(Me, New GetPartsDataLV8KeyVer5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identical parameter list to GetPartsDataLV8KeyVer5; only the operation name in the
        ''' action and in the two literals below differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyVer6", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyVer6(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Same thirteen values in the same order as the Ver5 call, so changing the operation
            ' name is the only edit needed to move between them.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards to the userState overload with Nothing.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyVer6Async(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyVer6Async(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            ' Created once per client instance, on the first asynchronous Ver6 call.
            If (Me.GetPartsDataLV8KeyVer6OperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyVer6OperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyVer6OperationCompleted
            End If
            ' Passes the Ver6 literal; a copy-paste from the Ver5 overload that kept the Ver5
            ' literal would still compile.
            Me.InvokeAsync("GetPartsDataLV8KeyVer6", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyVer6OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyVer6OperationCompleted(ByVal arg As Object)
            ' Skips the cast and the event when nothing is attached.
            If (Not (Me.GetPartsDataLV8KeyVer6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only for Ver6 completions, never for Ver5 or Comp.
                RaiseEvent GetPartsDataLV8KeyVer6Completed(Me, New GetPartsDataLV8KeyVer6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same list as GetPartsDataLV8KeyVer5 with CarWebCode appended as the fourteenth value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyAP", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyAP(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' Code switching from the Ver5 call only needs to append one argument, because the
            ' first thirteen positions are unchanged.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Fourteen strings; the overload below adds userState as a fifteenth argument.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String)
            Me.GetPartsDataLV8KeyAPAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyAPAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal CarWebCode As String, ByVal userState As Object)
            ' Bound to the AP handler, separate from the Ver5 and Ver6 handlers.
            If (Me.GetPartsDataLV8KeyAPOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyAPOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyAPOperationCompleted
            End If
            ' CarWebCode last, matching the blocking call.
            Me.InvokeAsync("GetPartsDataLV8KeyAP", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, CarWebCode}, Me.GetPartsDataLV8KeyAPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyAPOperationCompleted(ByVal arg As Object)
            ' Checks the AP event's backing field.
            If (Not (Me.GetPartsDataLV8KeyAPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes UserState back so callers can match the reply to the request that started
                ' it.
                RaiseEvent GetPartsDataLV8KeyAPCompleted(Me, New GetPartsDataLV8KeyAPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the account values and SYBEMEXCode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/ACGetSPref", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' SYBEMEXCode is third here, the same position as in GetPartsDataL but not as in
            ' GetPartsDataMMI, where MMIKey takes third place and the code comes fourth.
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode})
            ' A fault from the service arrives as an exception from Invoke, never as a Nothing
            ' result.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' GetCrefAsync also takes three strings, so swapping the two calls compiles.
        ''' </summary>
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String)
            Me.ACGetSPrefAsync(UserName, PassWord, SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub ACGetSPrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' First ACGetSPrefAsync call binds the handler; later ones reuse it.
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            ' Three-element array matching the three parameters.
            Me.InvokeAsync("ACGetSPref", New Object() {UserName, PassWord, SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            ' Backing-field check for ACGetSPrefCompleted.
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed arguments carry the same four values as every other completion.
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three-string shape as ACGetSPref, but the third element is named Pn rather than
        ''' SYBEMEXCode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetCref", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCref(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String) As System.Data.DataSet
            ' Pn is the only lookup value. An empty or Nothing Pn is passed on without any check
            ' in this class.
            Dim results() As Object = Me.Invoke("GetCref", New Object() {UserName, PassWord, Pn})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String)
            Me.GetCrefAsync(UserName, PassWord, Pn, Nothing)
        End Sub
        
        Public Overloads Sub GetCrefAsync(ByVal UserName As String, ByVal PassWord As String, ByVal Pn As String, ByVal userState As Object)
            ' Bound once per instance for GetCref.
            If (Me.GetCrefOperationCompleted Is Nothing) Then
                Me.GetCrefOperationCompleted = AddressOf Me.OnGetCrefOperationCompleted
            End If
            ' Pn in third position, as in the blocking call.
            Me.InvokeAsync("GetCref", New Object() {UserName, PassWord, Pn}, Me.GetCrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCrefOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the reply is discarded.
            If (Not (Me.GetCrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised as GetCrefCompleted with UserState as given to the Async call.
                RaiseEvent GetCrefCompleted(Me, New GetCrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameter order differs from the GetPartsDataLV8 family: SubPg and the vehicle values
        ''' come before StYr, EdYr and SybemexCode. Because most parameters are strings, a call copied
        ''' from another operation still compiles with values in the wrong positions. EngS here is a
        ''' Double, which the XML serializer writes in invariant form whatever the current culture.
        ''' So 1.6 is sent as 1.6 even where the culture uses a decimal comma. Operations with a
        ''' String EngS send it exactly as the caller formatted it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GeuIjunnRoqOKXP8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTV8(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' The operation literal passed here is also used by the async overload and ends the
            ' action URI, and it differs from the Function's own name; all three copies are
            ' identical and have to change together. Sec and FT follow SybemexCode, then V8Key and
            ' IgnoreEngS close the list: fourteen values.
            Dim results() As Object = Me.Invoke("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS})
            ' Same single-result read as the other operations.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' EngS is still a Double here, so callers holding text must convert it before calling.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsSecLFTV8Async(UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLFTV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Sec As String, ByVal FT As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            ' Bound once for GetPartsSecLFTV8, independent of the operation literal used for
            ' sending.
            If (Me.GetPartsSecLFTV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTV8OperationCompleted
            End If
            ' EngS is boxed into the Object array as a Double. The XML serializer writes 2.0 as 2,
            ' NaN as NaN and positive infinity as INF.
            Me.InvokeAsync("GeuIjunnRoqOKXP8", New Object() {UserName, PassWord, SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Sec, FT, V8Key, IgnoreEngS}, Me.GetPartsSecLFTV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTV8OperationCompleted(ByVal arg As Object)
            ' Checks the GetPartsSecLFTV8Completed backing field.
            If (Not (Me.GetPartsSecLFTV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is named after the Function, not after the operation literal.
                RaiseEvent GetPartsSecLFTV8Completed(Me, New GetPartsSecLFTV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ProdG takes the place of the Subpg parameter used elsewhere, and SybemexCode follows EdYr.
        ''' EngS is a Double and is sent in invariant form. GetPartsDataLMultiPGV8Ver2,
        ''' GetPartsSecLFTMultiPGEPSV8 and GetPartsDataLMultiPGV8Comp share this exact signature, so
        ''' a wrong operation name is not caught at compile time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Twelve values ending with Ft and V8Key. Unlike GetPartsDataLV8KeyVer5 there is no
            ' IgnoreEngS, and no CarWebCode as in the AP variant.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            ' Returns Nothing if the reply carries no DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Separate field from the Ver2, EPS, AP and Comp variants.
            If (Me.GetPartsDataLMultiPGV8OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8OperationCompleted
            End If
            ' EngS seventh, as a boxed Double; StYr, EdYr and SybemexCode follow it in that order.
            Me.InvokeAsync("GetPartsDataLMultiPGV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8OperationCompleted(ByVal arg As Object)
            ' Guard on the event's hidden field.
            If (Not (Me.GetPartsDataLMultiPGV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only for this operation's completions.
                RaiseEvent GetPartsDataLMultiPGV8Completed(Me, New GetPartsDataLMultiPGV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One of the three operations that share GetPartsDataLMultiPGV8's signature; the action's
        ''' final segment is what selects it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8Ver2", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Ver2(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Same twelve values in the same order as GetPartsDataLMultiPGV8.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8Ver2Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8Ver2Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Bound on the first Ver2 asynchronous call.
            If (Me.GetPartsDataLMultiPGV8Ver2OperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8Ver2OperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8Ver2OperationCompleted
            End If
            ' Uses the Ver2 literal, matching the blocking call above.
            Me.InvokeAsync("GetPartsDataLMultiPGV8Ver2", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8Ver2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8Ver2OperationCompleted(ByVal arg As Object)
            ' Checks the Ver2 event's backing field.
            If (Not (Me.GetPartsDataLMultiPGV8Ver2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the four completion values into the Ver2 typed arguments.
                RaiseEvent GetPartsDataLMultiPGV8Ver2Completed(Me, New GetPartsDataLMultiPGV8Ver2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares its twelve-parameter signature with GetPartsDataLMultiPGV8; only the operation
        ''' name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsSecLFTMultiPGEPSV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsSecLFTMultiPGEPSV8(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' ProdG third and EngS seventh, as in the other multi-group calls.
            Dim results() As Object = Me.Invoke("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsSecLFTMultiPGEPSV8Async(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsSecLFTMultiPGEPSV8Async(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Bound once for this operation.
            If (Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted Is Nothing) Then
                Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted = AddressOf Me.OnGetPartsSecLFTMultiPGEPSV8OperationCompleted
            End If
            ' Same array shape as the blocking call.
            Me.InvokeAsync("GetPartsSecLFTMultiPGEPSV8", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsSecLFTMultiPGEPSV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsSecLFTMultiPGEPSV8OperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.GetPartsSecLFTMultiPGEPSV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised as GetPartsSecLFTMultiPGEPSV8Completed.
                RaiseEvent GetPartsSecLFTMultiPGEPSV8Completed(Me, New GetPartsSecLFTMultiPGEPSV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends the GetPartsDataLMultiPGV8 list with CarWebCode, the same way
        ''' GetPartsDataLV8KeyAP extends GetPartsDataLV8KeyVer5.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8AP", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8AP(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String) As System.Data.DataSet
            ' CarWebCode is the thirteenth and last value.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Thirteen arguments; the overload below adds userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String)
            Me.GetPartsDataLMultiPGV8APAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8APAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal CarWebCode As String, ByVal userState As Object)
            ' Bound to the AP multi-group handler.
            If (Me.GetPartsDataLMultiPGV8APOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8APOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8APOperationCompleted
            End If
            ' CarWebCode last, matching the blocking call.
            Me.InvokeAsync("GetPartsDataLMultiPGV8AP", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, CarWebCode}, Me.GetPartsDataLMultiPGV8APOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8APOperationCompleted(ByVal arg As Object)
            ' Checks the AP multi-group event's backing field.
            If (Not (Me.GetPartsDataLMultiPGV8APCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is returned unchanged for matching.
                RaiseEvent GetPartsDataLMultiPGV8APCompleted(Me, New GetPartsDataLMultiPGV8APCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The second element is named Password, with a lower-case w, and XML names are
        ''' case-sensitive, so it must not be aligned with the PassWord spelling used elsewhere.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetSecInfoV8", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecInfoV8(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String) As System.Data.DataSet
            ' Sdte and Edte are Strings, so their text format is whatever the caller builds; this
            ' class applies no culture or formatting to them.
            Dim results() As Object = Me.Invoke("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String)
            Me.GetSecInfoV8Async(UserName, Password, Sdte, Edte, Nothing)
        End Sub
        
        Public Overloads Sub GetSecInfoV8Async(ByVal UserName As String, ByVal Password As String, ByVal Sdte As String, ByVal Edte As String, ByVal userState As Object)
            ' Bound once for GetSecInfoV8.
            If (Me.GetSecInfoV8OperationCompleted Is Nothing) Then
                Me.GetSecInfoV8OperationCompleted = AddressOf Me.OnGetSecInfoV8OperationCompleted
            End If
            ' Four-element array in parameter order.
            Me.InvokeAsync("GetSecInfoV8", New Object() {UserName, Password, Sdte, Edte}, Me.GetSecInfoV8OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecInfoV8OperationCompleted(ByVal arg As Object)
            ' Guard on the GetSecInfoV8Completed backing field.
            If (Not (Me.GetSecInfoV8CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the four completion values.
                RaiseEvent GetSecInfoV8Completed(Me, New GetSecInfoV8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation whose parameters are named UName and pword; those names become its
        ''' element names, so renaming them to match other operations would change the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetLoginDEC", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal pword As String) As System.Data.DataSet
            ' Two values, in the same positions the other operations use for UserName and
            ' PassWord.
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, pword})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String)
            Me.GetLoginDECAsync(UName, pword, Nothing)
        End Sub
        
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal pword As String, ByVal userState As Object)
            ' Bound once for GetLoginDEC.
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            ' Same two-value array as the blocking call.
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, pword}, Me.GetLoginDECOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            ' Backing-field check for GetLoginDECCompleted.
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the four completion values.
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no parameters, so the request body holds only the empty wrapper element for the
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/TimeoutTest", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TimeoutTest() As System.Data.DataSet
            ' New Object(-1) {} declares an array with upper bound -1, which means zero elements,
            ' matching the empty parameter list. The wait is still bounded by the inherited
            ' Timeout property.
            Dim results() As Object = Me.Invoke("TimeoutTest", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub TimeoutTestAsync()
            Me.TimeoutTestAsync(Nothing)
        End Sub
        
        Public Overloads Sub TimeoutTestAsync(ByVal userState As Object)
            ' Bound on the first TimeoutTestAsync call.
            If (Me.TimeoutTestOperationCompleted Is Nothing) Then
                Me.TimeoutTestOperationCompleted = AddressOf Me.OnTimeoutTestOperationCompleted
            End If
            ' Sends the same empty array as the blocking call.
            Me.InvokeAsync("TimeoutTest", New Object(-1) {}, Me.TimeoutTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnTimeoutTestOperationCompleted(ByVal arg As Object)
            ' Guard on the TimeoutTestCompleted backing field.
            If (Not (Me.TimeoutTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A request that runs past Timeout ends here with Error set rather than with a
                ' result.
                RaiseEvent TimeoutTestCompleted(Me, New TimeoutTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Third operation with the thirteen-string list of GetPartsDataLV8KeyVer5.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLV8KeyComp", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLV8KeyComp(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String) As System.Data.DataSet
            ' Same order as the Ver5 and Ver6 calls; only the literal differs.
            Dim results() As Object = Me.Invoke("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String)
            Me.GetPartsDataLV8KeyCompAsync(UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLV8KeyCompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal SYBEMEXCode As String, ByVal Subpg As String, ByVal ft As String, ByVal StYr As String, ByVal EdYr As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As String, ByVal V8Key As String, ByVal IgnoreEngS As String, ByVal userState As Object)
            ' Own callback field, separate from Ver5 and Ver6.
            If (Me.GetPartsDataLV8KeyCompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLV8KeyCompOperationCompleted = AddressOf Me.OnGetPartsDataLV8KeyCompOperationCompleted
            End If
            ' Passes the Comp literal, matching the blocking call.
            Me.InvokeAsync("GetPartsDataLV8KeyComp", New Object() {UserName, PassWord, SYBEMEXCode, Subpg, ft, StYr, EdYr, Manuf, Model, SModel, EngS, V8Key, IgnoreEngS}, Me.GetPartsDataLV8KeyCompOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLV8KeyCompOperationCompleted(ByVal arg As Object)
            ' Checks the Comp event's backing field.
            If (Not (Me.GetPartsDataLV8KeyCompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only for Comp completions.
                RaiseEvent GetPartsDataLV8KeyCompCompleted(Me, New GetPartsDataLV8KeyCompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fourth member of the twelve-parameter multi-group signature; the action's last segment
        ''' selects it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetPartsDataLMultiPGV8Comp", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLMultiPGV8Comp(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String) As System.Data.DataSet
            ' Same twelve values in the same order as GetPartsDataLMultiPGV8.
            Dim results() As Object = Me.Invoke("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String)
            Me.GetPartsDataLMultiPGV8CompAsync(UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key, Nothing)
        End Sub
        
        Public Overloads Sub GetPartsDataLMultiPGV8CompAsync(ByVal UserName As String, ByVal PassWord As String, ByVal ProdG As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal V8Key As String, ByVal userState As Object)
            ' Bound once for this operation.
            If (Me.GetPartsDataLMultiPGV8CompOperationCompleted Is Nothing) Then
                Me.GetPartsDataLMultiPGV8CompOperationCompleted = AddressOf Me.OnGetPartsDataLMultiPGV8CompOperationCompleted
            End If
            ' EngS seventh as a boxed Double, as in the blocking call.
            Me.InvokeAsync("GetPartsDataLMultiPGV8Comp", New Object() {UserName, PassWord, ProdG, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, V8Key}, Me.GetPartsDataLMultiPGV8CompOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartsDataLMultiPGV8CompOperationCompleted(ByVal arg As Object)
            ' Guard on the backing field.
            If (Not (Me.GetPartsDataLMultiPGV8CompCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised as GetPartsDataLMultiPGV8CompCompleted.
                RaiseEvent GetPartsDataLMultiPGV8CompCompleted(Me, New GetPartsDataLMultiPGV8CompCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameter names Mamc, Mfg, Modl, Smod and Engs become element names that differ from the
        ''' Manuf, Model and SModel elements of other operations, and they must stay spelled as
        ''' declared. There is no V8Key or SybemexCode here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetSecOthFTProdCode", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSecOthFTProdCode(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String) As System.Data.DataSet
            ' Engs is eighth and a Double, written in invariant form; FT closes the eleven values.
            Dim results() As Object = Me.Invoke("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String)
            Me.GetSecOthFTProdCodeAsync(UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT, Nothing)
        End Sub
        
        Public Overloads Sub GetSecOthFTProdCodeAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal ProdCode As String, ByVal Mfg As String, ByVal Modl As String, ByVal Smod As String, ByVal Engs As Double, ByVal StYr As String, ByVal EdYr As String, ByVal FT As String, ByVal userState As Object)
            ' Bound once for GetSecOthFTProdCode.
            If (Me.GetSecOthFTProdCodeOperationCompleted Is Nothing) Then
                Me.GetSecOthFTProdCodeOperationCompleted = AddressOf Me.OnGetSecOthFTProdCodeOperationCompleted
            End If
            ' Same eleven-value order as the blocking call.
            Me.InvokeAsync("GetSecOthFTProdCode", New Object() {UserName, Password, Mamc, ProdCode, Mfg, Modl, Smod, Engs, StYr, EdYr, FT}, Me.GetSecOthFTProdCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSecOthFTProdCodeOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field.
            If (Not (Me.GetSecOthFTProdCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the four completion values.
                RaiseEvent GetSecOthFTProdCodeCompleted(Me, New GetSecOthFTProdCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Es is a Double and Yr an Integer, the only Integer parameter in the class; both are
        ''' written in invariant form, so Yr 2005 goes as 2005 with no group separator and Es 1.0 as
        ''' 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWebV8/GetActNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWebV8/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWebV8/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActNote(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer) As System.Data.DataSet
            ' Ten values; Es ninth and Yr tenth, after the string values.
            Dim results() As Object = Me.Invoke("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as state.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer)
            Me.GetActNoteAsync(UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr, Nothing)
        End Sub
        
        Public Overloads Sub GetActNoteAsync(ByVal UserName As String, ByVal Password As String, ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer, ByVal userState As Object)
            ' Bound once for GetActNote.
            If (Me.GetActNoteOperationCompleted Is Nothing) Then
                Me.GetActNoteOperationCompleted = AddressOf Me.OnGetActNoteOperationCompleted
            End If
            ' Es and Yr are boxed into the Object array with their numeric types intact.
            Me.InvokeAsync("GetActNote", New Object() {UserName, Password, Mc, Sc, Pr, Man, Model, Smod, Es, Yr}, Me.GetActNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActNoteOperationCompleted(ByVal arg As Object)
            ' Guard on the GetActNoteCompleted backing field.
            If (Not (Me.GetActNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the four completion values.
                RaiseEvent GetActNoteCompleted(Me, New GetActNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is Protected; this Shadows member makes it public. A cancelled call
        ''' ends with Cancelled set in its completion event, and the object passed here must be the
        ''' same userState object given to the Async call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides only whether the URL points to localhost on a port of 1024 or above; the name
        ''' says file system, but no file path is examined.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or the String.Empty instance, returns False before the Uri constructor,
            ' which would otherwise throw on them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other text must be an absolute URI; a relative or malformed value throws
            ' UriFormatException here, and the exception propagates to the caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any remote host, or localhost below port 1024, ends here.
            Return false
        End Function
    End Class
    
End Namespace
