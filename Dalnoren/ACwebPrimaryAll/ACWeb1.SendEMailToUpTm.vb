' Wraps the remote operations of one SOAP web service for client code. Most operations here come
' in three parts. A blocking function sends its arguments through Invoke and casts the first
' returned value. An asynchronous starter hands the same argument array to InvokeAsync. A private
' callback turns the framework's completion data into a typed completed event. A starter builds
' its callback delegate only on first use and keeps it in a per-operation field. Results reach the
' caller only through the matching Completed event, which is raised only when a handler is
' attached.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACwebPrimaryAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts LoadParam without blocking and returns at once. The three strings travel in the
        ''' order given. userState comes back unchanged in the completion event, so a caller can
        ''' tell overlapping requests apart. A non-Nothing userState must differ from the user state
        ''' of any call still pending on this instance, or InvokeAsync rejects the call.
        ''' </summary>
        Public Overloads Sub LoadParamAsync(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String, ByVal userState As Object)
            ' The delegate is created only on the first call. Later calls reuse the same instance,
            ' so this field never holds more than one callback for LoadParam.
            If (Me.LoadParamOperationCompleted Is Nothing) Then
                Me.LoadParamOperationCompleted = AddressOf Me.OnLoadParamOperationCompleted
            End If
            ' The operation name string must match the name of a method on this class that carries
            ' the SOAP method attribute. The framework reads the request element names, namespaces
            ' and parameter layout from that method, not from this array.
            Me.InvokeAsync("LoadParam", New Object() {UserName, Password, KeyCode}, Me.LoadParamOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the framework when the request ends, on the synchronization context that was
        ''' current when InvokeAsync started. In a forms application that is usually the UI thread,
        ''' so handlers may touch controls.
        ''' </summary>
        Private Sub OnLoadParamOperationCompleted(ByVal arg As Object)
            ' LoadParamCompletedEvent is the hidden field Visual Basic creates behind the
            ' LoadParamCompleted event. It is Nothing while no handler is attached, and then the
            ' outcome, including any error, is dropped without notice.
            If (Not (Me.LoadParamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. When Error is
                ' set or Cancelled is true, the results carry no usable reply, so handlers need to
                ' check those two first.
                RaiseEvent LoadParamCompleted(Me, New LoadParamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped style puts the arguments, as child elements, inside one request
        ''' element named after the operation in the request namespace. The reply is read from a
        ''' single wrapper element in the response namespace, and the first attribute argument is
        ''' sent as the SOAPAction value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/SendEMail", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEMail(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String) As String
            ' Blocks the calling thread until the reply arrives or the request fails. A SOAP fault
            ' surfaces as a SoapException and a transport failure as a WebException, so nothing is
            ' returned in those cases. The array order must follow the parameter order: swapping
            ' MailTo and Subject here would send the address as the subject.
            Dim results() As Object = Me.Invoke("SendEMail", New Object() {UserName, Password, MailTo, Subject, Body})
            ' Invoke returns the result first, followed by any out values. SendEMail has no out
            ' parameters, so index 0 is the only entry and holds the reply string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Short form with no user state. It only forwards to the six-argument overload, so the
        ''' delegate setup and the request building live in one place.
        ''' </summary>
        Public Overloads Sub SendEMailAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String)
            Me.SendEMailAsync(UserName, Password, MailTo, Subject, Body, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately, and the outcome arrives later through SendEMailCompleted. Failures
        ''' that the blocking SendEMail would throw show up instead as the Error value of that
        ''' event.
        ''' </summary>
        Public Overloads Sub SendEMailAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal userState As Object)
            If (Me.SendEMailOperationCompleted Is Nothing) Then
                Me.SendEMailOperationCompleted = AddressOf Me.OnSendEMailOperationCompleted
            End If
            ' The same five values, in the same order, as the blocking SendEMail, so both paths
            ' produce an identical request body.
            Me.InvokeAsync("SendEMail", New Object() {UserName, Password, MailTo, Subject, Body}, Me.SendEMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEMailOperationCompleted(ByVal arg As Object)
            ' If nobody subscribed to SendEMailCompleted, the finished call leaves no trace, since
            ' nothing else here keeps its result.
            If (Not (Me.SendEMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the whole results array, with the reply string at index
                ' 0, exactly as the blocking path reads it.
                RaiseEvent SendEMailCompleted(Me, New SendEMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The same request shape as SendEMail plus a sixth string, Attachm, which becomes one more
        ''' child element of the wrapped request. The proxy passes its content through without
        ''' inspecting it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/SendEMailAT", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEMailAT(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String) As String
            ' Six parameters give a six-element array. Both the count and the order must match the
            ' function's signature, or the values land in the wrong request elements.
            Dim results() As Object = Me.Invoke("SendEMailAT", New Object() {UserName, Password, MailTo, Subject, Body, Attachm})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SendEMailATAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String)
            ' Forwards with Nothing as user state, which cannot collide with a caller-chosen state
            ' object.
            Me.SendEMailATAsync(UserName, Password, MailTo, Subject, Body, Attachm, Nothing)
        End Sub
        
        Public Overloads Sub SendEMailATAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String, ByVal userState As Object)
            ' Uses its own delegate field, separate from SendEMail's, so completions of the two
            ' operations raise different events even when both run at once.
            If (Me.SendEMailATOperationCompleted Is Nothing) Then
                Me.SendEMailATOperationCompleted = AddressOf Me.OnSendEMailATOperationCompleted
            End If
            ' The array mirrors the blocking SendEMailAT, with Attachm last, so the asynchronous
            ' request matches the synchronous one field for field.
            Me.InvokeAsync("SendEMailAT", New Object() {UserName, Password, MailTo, Subject, Body, Attachm}, Me.SendEMailATOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEMailATOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEMailATCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' SendEMailATCompleted fires once per finished request, carrying the user state
                ' that was given when the request started.
                RaiseEvent SendEMailATCompleted(Me, New SendEMailATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Every operation from here to the end returns the shared DalnoRenResponse type except
        ''' UPmsg, which returns a DataSet. The reply is deserialised into that type from the
        ''' response wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpACParams", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpACParams(ByVal SybemexCode As String, ByVal PS As String) As DalnoRenResponse
            ' The reply is cast to DalnoRenResponse. A reply that deserialises to another type
            ' makes this cast throw.
            Dim results() As Object = Me.Invoke("UpACParams", New Object() {SybemexCode, PS})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Parameter order is SybemexCode then PS, and both the blocking and the asynchronous paths
        ''' keep it.
        ''' </summary>
        Public Overloads Sub UpACParamsAsync(ByVal SybemexCode As String, ByVal PS As String)
            Me.UpACParamsAsync(SybemexCode, PS, Nothing)
        End Sub
        
        ''' <summary>
        ''' With a userState, a caller can run several UpACParams requests on one instance and match
        ''' each UpACParamsCompleted event back to its request.
        ''' </summary>
        Public Overloads Sub UpACParamsAsync(ByVal SybemexCode As String, ByVal PS As String, ByVal userState As Object)
            If (Me.UpACParamsOperationCompleted Is Nothing) Then
                Me.UpACParamsOperationCompleted = AddressOf Me.OnUpACParamsOperationCompleted
            End If
            ' Two parameters give a two-element array, with SybemexCode at index 0 and PS at index
            ' 1.
            Me.InvokeAsync("UpACParams", New Object() {SybemexCode, PS}, Me.UpACParamsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpACParamsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpACParamsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the raw results, with the DalnoRenResponse at index 0.
                RaiseEvent UpACParamsCompleted(Me, New UpACParamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The single argument here is an object rather than strings. XmlSerializer writes its
        ''' public fields and properties as nested elements under one parameter element, so renaming
        ''' or retyping a public member of clsSuppPrefs changes the request that is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpdatePrefs", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePrefs(ByVal prfs As clsSuppPrefs) As DalnoRenResponse
            ' Even a single argument must go in an array, because Invoke always receives
            ' parameters as an object array, matched by position.
            Dim results() As Object = Me.Invoke("UpdatePrefs", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdatePrefsAsync(ByVal prfs As clsSuppPrefs)
            Me.UpdatePrefsAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' As with the other starters, the delegate is built once and then shared by every
        ''' UpdatePrefs request made through this instance.
        ''' </summary>
        Public Overloads Sub UpdatePrefsAsync(ByVal prfs As clsSuppPrefs, ByVal userState As Object)
            If (Me.UpdatePrefsOperationCompleted Is Nothing) Then
                Me.UpdatePrefsOperationCompleted = AddressOf Me.OnUpdatePrefsOperationCompleted
            End If
            Me.InvokeAsync("UpdatePrefs", New Object() {prfs}, Me.UpdatePrefsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePrefsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdatePrefsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdatePrefsCompleted(Me, New UpdatePrefsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as UpdatePrefs but with clsSuppPrefsNew and its own operation name. The name
        ''' passed to Invoke alone decides which request element and SOAPAction are sent, so the two
        ''' never interfere.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpdatePrefsNew", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePrefsNew(ByVal prfs As clsSuppPrefsNew) As DalnoRenResponse
            ' Serialising prfs happens inside Invoke, before any network traffic. A member that
            ' XmlSerializer cannot handle therefore fails here, with no request sent.
            Dim results() As Object = Me.Invoke("UpdatePrefsNew", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdatePrefsNewAsync(ByVal prfs As clsSuppPrefsNew)
            Me.UpdatePrefsNewAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion comes through UpdatePrefsNewCompleted, not UpdatePrefsCompleted, because each
        ''' operation has its own callback and event.
        ''' </summary>
        Public Overloads Sub UpdatePrefsNewAsync(ByVal prfs As clsSuppPrefsNew, ByVal userState As Object)
            If (Me.UpdatePrefsNewOperationCompleted Is Nothing) Then
                Me.UpdatePrefsNewOperationCompleted = AddressOf Me.OnUpdatePrefsNewOperationCompleted
            End If
            Me.InvokeAsync("UpdatePrefsNew", New Object() {prfs}, Me.UpdatePrefsNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePrefsNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdatePrefsNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdatePrefsNewCompleted(Me, New UpdatePrefsNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a clsSuppEmail object, serialised as the single parameter element of the
        ''' UpdateSuppWeb request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpdateSuppWeb", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateSuppWeb(ByVal prfs As clsSuppEmail) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UpdateSuppWeb", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateSuppWebAsync(ByVal prfs As clsSuppEmail)
            Me.UpdateSuppWebAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Forgetting to subscribe to UpdateSuppWebCompleted before calling this means the reply,
        ''' including any error, is lost.
        ''' </summary>
        Public Overloads Sub UpdateSuppWebAsync(ByVal prfs As clsSuppEmail, ByVal userState As Object)
            If (Me.UpdateSuppWebOperationCompleted Is Nothing) Then
                Me.UpdateSuppWebOperationCompleted = AddressOf Me.OnUpdateSuppWebOperationCompleted
            End If
            ' The object reference goes into the array as is. It is serialised when the request is
            ' written, so changing its members before then may change what is sent.
            Me.InvokeAsync("UpdateSuppWeb", New Object() {prfs}, Me.UpdateSuppWebOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateSuppWebOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateSuppWebCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateSuppWebCompleted(Me, New UpdateSuppWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another single-object operation. clsDataErrors is serialised into the request, and the
        ''' reply is a DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpdateDataErrors", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateDataErrors(ByVal prfs As clsDataErrors) As DalnoRenResponse
            ' Blocks like the other synchronous calls. A SOAP fault becomes a SoapException, not
            ' an error value inside the returned response.
            Dim results() As Object = Me.Invoke("UpdateDataErrors", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateDataErrorsAsync(ByVal prfs As clsDataErrors)
            Me.UpdateDataErrorsAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdateDataErrorsAsync(ByVal prfs As clsDataErrors, ByVal userState As Object)
            If (Me.UpdateDataErrorsOperationCompleted Is Nothing) Then
                Me.UpdateDataErrorsOperationCompleted = AddressOf Me.OnUpdateDataErrorsOperationCompleted
            End If
            ' Same one-element layout as the blocking UpdateDataErrors, so both paths send the
            ' same body.
            Me.InvokeAsync("UpdateDataErrors", New Object() {prfs}, Me.UpdateDataErrorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateDataErrorsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateDataErrorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateDataErrorsCompleted(Me, New UpdateDataErrorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors UpdateDataErrors but with clsVrmErrors and its own operation name, request
        ''' element and SOAPAction value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpdateVrmErrors", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateVrmErrors(ByVal prfs As clsVrmErrors) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UpdateVrmErrors", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateVrmErrorsAsync(ByVal prfs As clsVrmErrors)
            Me.UpdateVrmErrorsAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' A userState that is still pending on this instance, from this operation or any other,
        ''' cannot be reused here.
        ''' </summary>
        Public Overloads Sub UpdateVrmErrorsAsync(ByVal prfs As clsVrmErrors, ByVal userState As Object)
            If (Me.UpdateVrmErrorsOperationCompleted Is Nothing) Then
                Me.UpdateVrmErrorsOperationCompleted = AddressOf Me.OnUpdateVrmErrorsOperationCompleted
            End If
            Me.InvokeAsync("UpdateVrmErrors", New Object() {prfs}, Me.UpdateVrmErrorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateVrmErrorsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateVrmErrorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when at least one handler is attached to UpdateVrmErrorsCompleted.
                RaiseEvent UpdateVrmErrorsCompleted(Me, New UpdateVrmErrorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-object operation taking clsNotesUpdate. The object is serialised by its public
        ''' members into the UpdateNote request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpdateNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateNote(ByVal prfs As clsNotesUpdate) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UpdateNote", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateNoteAsync(ByVal prfs As clsNotesUpdate)
            Me.UpdateNoteAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts UpdateNote without blocking. The outcome arrives through UpdateNoteCompleted on
        ''' the starting context.
        ''' </summary>
        Public Overloads Sub UpdateNoteAsync(ByVal prfs As clsNotesUpdate, ByVal userState As Object)
            If (Me.UpdateNoteOperationCompleted Is Nothing) Then
                Me.UpdateNoteOperationCompleted = AddressOf Me.OnUpdateNoteOperationCompleted
            End If
            Me.InvokeAsync("UpdateNote", New Object() {prfs}, Me.UpdateNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateNoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateNoteCompleted(Me, New UpdateNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six string parameters, sent in the order SybemexCode, Br, Mid, ACv, s1, s2. The service
        ''' receives them as separately named elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpLog", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpLog(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String) As DalnoRenResponse
            ' The array order must match the signature. For example, with s1 and s2 swapped in
            ' this array, each value would arrive under the other's element name.
            Dim results() As Object = Me.Invoke("UpLog", New Object() {SybemexCode, Br, Mid, ACv, s1, s2})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpLogAsync(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String)
            Me.UpLogAsync(SybemexCode, Br, Mid, ACv, s1, s2, Nothing)
        End Sub
        
        ''' <summary>
        ''' The seven-argument form. Passing a distinct userState for each request lets
        ''' UpLogCompleted handlers tell simultaneous log uploads apart.
        ''' </summary>
        Public Overloads Sub UpLogAsync(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String, ByVal userState As Object)
            If (Me.UpLogOperationCompleted Is Nothing) Then
                Me.UpLogOperationCompleted = AddressOf Me.OnUpLogOperationCompleted
            End If
            ' Identical six-element layout to the blocking UpLog.
            Me.InvokeAsync("UpLog", New Object() {SybemexCode, Br, Mid, ACv, s1, s2}, Me.UpLogOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpLogCompleted(Me, New UpLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings, in the order UserName, Password, MAMc, Msc. The reply is a
        ''' DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UPmsc", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPmsc(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UPmsc", New Object() {UserName, Password, MAMc, Msc})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPmscAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String)
            Me.UPmscAsync(UserName, Password, MAMc, Msc, Nothing)
        End Sub
        
        ''' <summary>
        ''' As elsewhere, the delegate for UPmsc is created on the first asynchronous call and
        ''' reused afterwards.
        ''' </summary>
        Public Overloads Sub UPmscAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String, ByVal userState As Object)
            If (Me.UPmscOperationCompleted Is Nothing) Then
                Me.UPmscOperationCompleted = AddressOf Me.OnUPmscOperationCompleted
            End If
            ' Four elements at indexes 0 to 3, in the same order as the blocking UPmsc.
            Me.InvokeAsync("UPmsc", New Object() {UserName, Password, MAMc, Msc}, Me.UPmscOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPmscOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPmscCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPmscCompleted(Me, New UPmscCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UPmsg", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPmsg(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String) As System.Data.DataSet
            ' Unlike most operations here, the reply is a DataSet rather than a DalnoRenResponse.
            ' It is read back with its schema from the response body.
            Dim results() As Object = Me.Invoke("UPmsg", New Object() {UserName, Password, Mamc, Msgs, Mammsg})
            ' A DataSet reply is returned as the whole object, not as a DalnoRenResponse, so
            ' callers read its tables rather than response fields.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub UPmsgAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String)
            Me.UPmsgAsync(UserName, Password, Mamc, Msgs, Mammsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' The DataSet reply reaches UPmsgCompleted handlers inside the raw results array, at index
        ''' 0.
        ''' </summary>
        Public Overloads Sub UPmsgAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String, ByVal userState As Object)
            If (Me.UPmsgOperationCompleted Is Nothing) Then
                Me.UPmsgOperationCompleted = AddressOf Me.OnUPmsgOperationCompleted
            End If
            ' Five elements, with Mammsg last, matching the blocking UPmsg parameter order.
            Me.InvokeAsync("UPmsg", New Object() {UserName, Password, Mamc, Msgs, Mammsg}, Me.UPmsgOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPmsgOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPmsgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPmsgCompleted(Me, New UPmsgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings, sent as UserName, Password, SybemexCode, NPW. Keeping NPW last matters,
        ''' since position alone decides which request element each value fills.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UPPW", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPPW(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UPPW", New Object() {UserName, Password, SybemexCode, NPW})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPPWAsync(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String)
            Me.UPPWAsync(UserName, Password, SybemexCode, NPW, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts UPPW without blocking. Failures arrive as the Error value of UPPWCompleted
        ''' instead of being thrown here.
        ''' </summary>
        Public Overloads Sub UPPWAsync(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String, ByVal userState As Object)
            If (Me.UPPWOperationCompleted Is Nothing) Then
                Me.UPPWOperationCompleted = AddressOf Me.OnUPPWOperationCompleted
            End If
            Me.InvokeAsync("UPPW", New Object() {UserName, Password, SybemexCode, NPW}, Me.UPPWOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPPWOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPPWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPPWCompleted(Me, New UPPWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings sent as UserName, Password, Nid, MAMr. The reply is a DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UPQuery", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPQuery(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UPQuery", New Object() {UserName, Password, Nid, MAMr})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String)
            Me.UPQueryAsync(UserName, Password, Nid, MAMr, Nothing)
        End Sub
        
        ''' <summary>
        ''' A repeated non-Nothing userState, while an earlier request with it is still running,
        ''' makes InvokeAsync throw before anything is sent.
        ''' </summary>
        Public Overloads Sub UPQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String, ByVal userState As Object)
            If (Me.UPQueryOperationCompleted Is Nothing) Then
                Me.UPQueryOperationCompleted = AddressOf Me.OnUPQueryOperationCompleted
            End If
            Me.InvokeAsync("UPQuery", New Object() {UserName, Password, Nid, MAMr}, Me.UPQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPQueryOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPQueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPQueryCompleted(Me, New UPQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-object operation taking clsSupUpdate, serialised as the one parameter element of
        ''' UpSINF.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpSINF", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpSINF(ByVal prfs As clsSupUpdate) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UpSINF", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpSINFAsync(ByVal prfs As clsSupUpdate)
            Me.UpSINFAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares the lazy delegate pattern of the other starters, with a field used only by
        ''' UpSINF.
        ''' </summary>
        Public Overloads Sub UpSINFAsync(ByVal prfs As clsSupUpdate, ByVal userState As Object)
            If (Me.UpSINFOperationCompleted Is Nothing) Then
                Me.UpSINFOperationCompleted = AddressOf Me.OnUpSINFOperationCompleted
            End If
            Me.InvokeAsync("UpSINF", New Object() {prfs}, Me.UpSINFOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpSINFOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpSINFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpSINFCompleted(Me, New UpSINFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings, in the order MAMc, Tm, Mchn. The reply is a DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/UpTm", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpTm(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String) As DalnoRenResponse
            ' Three elements, so MAMc is at index 0, Tm at index 1 and Mchn at index 2, following
            ' the signature.
            Dim results() As Object = Me.Invoke("UpTm", New Object() {MAMc, Tm, Mchn})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpTmAsync(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String)
            Me.UpTmAsync(MAMc, Tm, Mchn, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. UpTmCompleted later reports the reply or the error, along with this
        ''' userState.
        ''' </summary>
        Public Overloads Sub UpTmAsync(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String, ByVal userState As Object)
            If (Me.UpTmOperationCompleted Is Nothing) Then
                Me.UpTmOperationCompleted = AddressOf Me.OnUpTmOperationCompleted
            End If
            Me.InvokeAsync("UpTm", New Object() {MAMc, Tm, Mchn}, Me.UpTmOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpTmOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpTmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The last event of the class. Like the others, it passes the framework's
                ' completion values through without changing them.
                RaiseEvent UpTmCompleted(Me, New UpTmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
