' Wraps remote SOAP operations as methods of a client proxy. Each operation has a blocking
' function that calls Invoke with its arguments packed in order into an object array, then casts
' the first returned value. Async overloads call InvokeAsync instead and report back later through
' a completed event for that operation. The short Async overload forwards Nothing as userState to
' the full one. On first use the full overload stores a callback delegate in a field and reuses it
' afterwards; that callback repackages InvokeCompletedEventArgs into typed event args and raises
' the event only when a handler is attached.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACWebBackup
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts a PartsPost call without blocking, with the single request string as the only
        ''' message part. The string "PartsPost" must match a method of this class that carries
        ''' SoapDocumentMethodAttribute. InvokeAsync looks that method up by name and reads the SOAP
        ''' action and element layout from its attribute, not from this Sub.
        ''' </summary>
        Public Overloads Sub PartsPostAsync(ByVal request As String, ByVal userState As Object)
            ' The delegate is created once per proxy instance and kept in the field, so later
            ' calls reuse it. Without this test every call would build a fresh delegate, though
            ' the behaviour would stay the same.
            If (Me.PartsPostOperationCompleted Is Nothing) Then
                Me.PartsPostOperationCompleted = AddressOf Me.OnPartsPostOperationCompleted
            End If
            ' Returns at once. The result, any SOAP fault or transport exception, and the cancel
            ' flag all arrive later in OnPartsPostOperationCompleted instead of being thrown here.
            ' userState reaches the event args unchanged and is the value CancelAsync takes to
            ' cancel this call.
            Me.InvokeAsync("PartsPost", New Object() {request}, Me.PartsPostOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The protocol posts this callback through the synchronization context captured when
        ''' InvokeAsync was called. In a forms application, handlers therefore run on the thread
        ''' that started the call.
        ''' </summary>
        Private Sub OnPartsPostOperationCompleted(ByVal arg As Object)
            ' PartsPostCompletedEvent is the hidden field Visual Basic creates for the
            ' PartsPostCompleted event, and it is Nothing while no handler is attached. In that
            ' case the result and any error are dropped without notice.
            If (Not (Me.PartsPostCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync hands its callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values pass through unchanged. Turning the untyped Results array into a
                ' typed result is left to PartsPostCompletedEventArgs.
                RaiseEvent PartsPostCompleted(Me, New PartsPostCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first attribute argument is sent as the SOAPAction header. With Literal use and
        ''' Wrapped style, the request is a single PrefReport element in the request namespace. The
        ''' reply is read from PrefReportResponse, whose PrefReportResult child becomes results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/PrefReport", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PrefReport() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array: an upper bound of -1 gives 0 elements,
            ' which matches an operation with no parameters. Invoke blocks until the reply
            ' arrives. It throws SoapException for a SOAP fault and WebException for a transport
            ' failure.
            Dim results() As Object = Me.Invoke("PrefReport", New Object(-1) {})
            ' CType to a reference type lets Nothing through, so an absent result element yields
            ' Nothing. A result of any other type raises InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Sends Nothing as userState, so several calls made through this overload carry the same
        ''' token and their completed events cannot be told apart by UserState.
        ''' </summary>
        Public Overloads Sub PrefReportAsync()
            Me.PrefReportAsync(Nothing)
        End Sub
        
        Public Overloads Sub PrefReportAsync(ByVal userState As Object)
            ' Each operation has its own delegate field. If two operations shared one field,
            ' whichever ran first would fix the callback, and the other's completions would raise
            ' the wrong event.
            If (Me.PrefReportOperationCompleted Is Nothing) Then
                Me.PrefReportOperationCompleted = AddressOf Me.OnPrefReportOperationCompleted
            End If
            ' Sends the same empty parameter array as the blocking PrefReport, so both paths
            ' produce an identical request body.
            Me.InvokeAsync("PrefReport", New Object(-1) {}, Me.PrefReportOperationCompleted, userState)
        End Sub
        
        Private Sub OnPrefReportOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, nothing happens here. The DataSet that arrived at index 0
            ' of Results is then discarded.
            If (Not (Me.PrefReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet sits at index 0 of the Results array passed along, just as in the
                ' blocking path.
                RaiseEvent PrefReportCompleted(Me, New PrefReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PrefUnused is a second operation with no arguments that returns a DataSet. It differs
        ''' from PrefReport only in the action and element names this attribute supplies.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/PrefUnused", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PrefUnused() As System.Data.DataSet
            ' XmlSerializer rebuilds the DataSet from the PrefUnusedResult element before Invoke
            ' returns, so the cast below sees a finished object.
            Dim results() As Object = Me.Invoke("PrefUnused", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub PrefUnusedAsync()
            Me.PrefUnusedAsync(Nothing)
        End Sub
        
        Public Overloads Sub PrefUnusedAsync(ByVal userState As Object)
            ' Initialised only on the first PrefUnusedAsync call. Repeated or overlapping calls
            ' then share this one delegate and are told apart by their userState values.
            If (Me.PrefUnusedOperationCompleted Is Nothing) Then
                Me.PrefUnusedOperationCompleted = AddressOf Me.OnPrefUnusedOperationCompleted
            End If
            Me.InvokeAsync("PrefUnused", New Object(-1) {}, Me.PrefUnusedOperationCompleted, userState)
        End Sub
        
        Private Sub OnPrefUnusedOperationCompleted(ByVal arg As Object)
            ' Guarding on the event field rather than raising outright keeps an unhandled
            ' completion cheap: no event args object is built.
            If (Not (Me.PrefUnusedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PrefUnusedCompleted(Me, New PrefUnusedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' VerInfo comes from the VersionCheckResult element through XmlSerializer. Its
        ''' serializable public members determine what is read from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/VersionCheck", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCheck() As VerInfo
            ' Sends no arguments, the same as PrefReport and PrefUnused.
            Dim results() As Object = Me.Invoke("VersionCheck", New Object(-1) {})
            ' An empty VersionCheckResult arrives here as Nothing. Callers reading VerInfo members
            ' need to test for that first.
            Return CType(results(0),VerInfo)
        End Function
        
        Public Overloads Sub VersionCheckAsync()
            Me.VersionCheckAsync(Nothing)
        End Sub
        
        Public Overloads Sub VersionCheckAsync(ByVal userState As Object)
            If (Me.VersionCheckOperationCompleted Is Nothing) Then
                Me.VersionCheckOperationCompleted = AddressOf Me.OnVersionCheckOperationCompleted
            End If
            ' The same empty argument array as the blocking VersionCheck. Either path can be used
            ' without changing what the service receives.
            Me.InvokeAsync("VersionCheck", New Object(-1) {}, Me.VersionCheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersionCheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.VersionCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersionCheckCompleted(Me, New VersionCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four string parts go out as children UserName, Password, Keycode and Dat of the
        ''' SaveParam element. The credentials are ordinary body parameters on each call, and
        ''' nothing in this proxy keeps them between calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/SaveParam", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveParam(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String) As DalnoRenResponse
            ' Array position, not variable name, decides which element each value fills. Swapping
            ' Keycode and Dat here would send the key under Dat while the compiler stays silent.
            Dim results() As Object = Me.Invoke("SaveParam", New Object() {UserName, Password, Keycode, Dat})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards all four strings unchanged, with Nothing as the token.
        ''' </summary>
        Public Overloads Sub SaveParamAsync(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String)
            Me.SaveParamAsync(UserName, Password, Keycode, Dat, Nothing)
        End Sub
        
        Public Overloads Sub SaveParamAsync(ByVal UserName As String, ByVal Password As String, ByVal Keycode As String, ByVal Dat As String, ByVal userState As Object)
            If (Me.SaveParamOperationCompleted Is Nothing) Then
                Me.SaveParamOperationCompleted = AddressOf Me.OnSaveParamOperationCompleted
            End If
            ' Must list the four strings in the same order as the blocking SaveParam, because
            ' InvokeAsync serializes this array against that method's parameter list.
            Me.InvokeAsync("SaveParam", New Object() {UserName, Password, Keycode, Dat}, Me.SaveParamOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveParamOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveParamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveParamCompleted(Me, New SaveParamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' LoadParams sends only UserName and Password and expects a DataSet back, where LoadParam
        ''' below adds KeyCode and returns a single string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/LoadParams", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadParams(ByVal UserName As String, ByVal Password As String) As System.Data.DataSet
            ' Two parts in the order UserName, Password.
            Dim results() As Object = Me.Invoke("LoadParams", New Object() {UserName, Password})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LoadParamsAsync(ByVal UserName As String, ByVal Password As String)
            Me.LoadParamsAsync(UserName, Password, Nothing)
        End Sub
        
        Public Overloads Sub LoadParamsAsync(ByVal UserName As String, ByVal Password As String, ByVal userState As Object)
            If (Me.LoadParamsOperationCompleted Is Nothing) Then
                Me.LoadParamsOperationCompleted = AddressOf Me.OnLoadParamsOperationCompleted
            End If
            ' The two credentials are copied into a new array on every call, so later changes to
            ' the caller's variables do not affect a request already queued.
            Me.InvokeAsync("LoadParams", New Object() {UserName, Password}, Me.LoadParamsOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadParamsOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadParamsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadParamsCompleted(Me, New LoadParamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply's LoadParamResult element is read as a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/LoadParam", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadParam(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String) As String
            Dim results() As Object = Me.Invoke("LoadParam", New Object() {UserName, Password, KeyCode})
            ' An absent result gives Nothing. Visual Basic's = operator treats that as equal to an
            ' empty string, but calling a member such as Length on it throws.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadParamAsync(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String)
            Me.LoadParamAsync(UserName, Password, KeyCode, Nothing)
        End Sub
        
        Public Overloads Sub LoadParamAsync(ByVal UserName As String, ByVal Password As String, ByVal KeyCode As String, ByVal userState As Object)
            If (Me.LoadParamOperationCompleted Is Nothing) Then
                Me.LoadParamOperationCompleted = AddressOf Me.OnLoadParamOperationCompleted
            End If
            ' Three parts in the order UserName, Password, KeyCode, the same order as the blocking
            ' LoadParam.
            Me.InvokeAsync("LoadParam", New Object() {UserName, Password, KeyCode}, Me.LoadParamOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadParamOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadParamCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadParamCompleted(Me, New LoadParamCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five strings go out in the order UserName, Password, MailTo, Subject, Body. The reply is
        ''' a single string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/SendEMail", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEMail(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String) As String
            ' Any failure to reach the service or a SOAP fault surfaces as an exception here
            ' rather than in the returned string.
            Dim results() As Object = Me.Invoke("SendEMail", New Object() {UserName, Password, MailTo, Subject, Body})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SendEMailAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String)
            Me.SendEMailAsync(UserName, Password, MailTo, Subject, Body, Nothing)
        End Sub
        
        Public Overloads Sub SendEMailAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal userState As Object)
            If (Me.SendEMailOperationCompleted Is Nothing) Then
                Me.SendEMailOperationCompleted = AddressOf Me.OnSendEMailOperationCompleted
            End If
            ' Same five-element order as the blocking SendEMail.
            Me.InvokeAsync("SendEMail", New Object() {UserName, Password, MailTo, Subject, Body}, Me.SendEMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string reply at index 0 of Results reaches SendEMailCompletedEventArgs
                ' untouched.
                RaiseEvent SendEMailCompleted(Me, New SendEMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SendEMailAT matches SendEMail with Attachm appended as a sixth string. They are separate
        ''' operations with separate action names, so adding an argument to SendEMail would not
        ''' reach this one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/SendEMailAT", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEMailAT(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String) As String
            ' Attachm must stay last. The service maps it by element name, and this array supplies
            ' those names by position.
            Dim results() As Object = Me.Invoke("SendEMailAT", New Object() {UserName, Password, MailTo, Subject, Body, Attachm})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SendEMailATAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String)
            Me.SendEMailATAsync(UserName, Password, MailTo, Subject, Body, Attachm, Nothing)
        End Sub
        
        Public Overloads Sub SendEMailATAsync(ByVal UserName As String, ByVal Password As String, ByVal MailTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachm As String, ByVal userState As Object)
            If (Me.SendEMailATOperationCompleted Is Nothing) Then
                Me.SendEMailATOperationCompleted = AddressOf Me.OnSendEMailATOperationCompleted
            End If
            ' Six strings in the same order as the blocking SendEMailAT.
            Me.InvokeAsync("SendEMailAT", New Object() {UserName, Password, MailTo, Subject, Body, Attachm}, Me.SendEMailATOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEMailATOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEMailATCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEMailATCompleted(Me, New SendEMailATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is deserialized from UpACParamsResult into a DalnoRenResponse, which callers
        ''' inspect to learn the outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UpACParams", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpACParams(ByVal SybemexCode As String, ByVal PS As String) As DalnoRenResponse
            ' Two values in the order SybemexCode, PS. This operation takes no UserName or Password
            ' parameter.
            Dim results() As Object = Me.Invoke("UpACParams", New Object() {SybemexCode, PS})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpACParamsAsync(ByVal SybemexCode As String, ByVal PS As String)
            ' Forwards SybemexCode and PS, with Nothing as userState.
            Me.UpACParamsAsync(SybemexCode, PS, Nothing)
        End Sub
        
        Public Overloads Sub UpACParamsAsync(ByVal SybemexCode As String, ByVal PS As String, ByVal userState As Object)
            If (Me.UpACParamsOperationCompleted Is Nothing) Then
                Me.UpACParamsOperationCompleted = AddressOf Me.OnUpACParamsOperationCompleted
            End If
            ' SybemexCode then PS, with no credential parts, as in the blocking UpACParams.
            Me.InvokeAsync("UpACParams", New Object() {SybemexCode, PS}, Me.UpACParamsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpACParamsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpACParamsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpACParamsCompleted(Me, New UpACParamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The whole clsSuppPrefs object becomes one child element. XmlSerializer writes its public
        ''' fields and public read-write properties, so only those reach the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UpdatePrefs", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePrefs(ByVal prfs As clsSuppPrefs) As DalnoRenResponse
            ' One-element array holding the object reference, which is serialized when the request
            ' is written.
            Dim results() As Object = Me.Invoke("UpdatePrefs", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Passes prfs through with Nothing as the token.
        ''' </summary>
        Public Overloads Sub UpdatePrefsAsync(ByVal prfs As clsSuppPrefs)
            Me.UpdatePrefsAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdatePrefsAsync(ByVal prfs As clsSuppPrefs, ByVal userState As Object)
            If (Me.UpdatePrefsOperationCompleted Is Nothing) Then
                Me.UpdatePrefsOperationCompleted = AddressOf Me.OnUpdatePrefsOperationCompleted
            End If
            ' The object is serialized when InvokeAsync writes the request. Changing prfs from
            ' another thread while the call is pending can alter what is sent.
            Me.InvokeAsync("UpdatePrefs", New Object() {prfs}, Me.UpdatePrefsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePrefsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdatePrefsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdatePrefsCompleted(Me, New UpdatePrefsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes clsSuppPrefsNew instead of clsSuppPrefs and has its own action name, so each
        ''' object type goes to its own service operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UpdatePrefsNew", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePrefsNew(ByVal prfs As clsSuppPrefsNew) As DalnoRenResponse
            ' One parameter only. A Nothing prfs is still sent, as an empty or nil element, rather
            ' than being rejected here.
            Dim results() As Object = Me.Invoke("UpdatePrefsNew", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdatePrefsNewAsync(ByVal prfs As clsSuppPrefsNew)
            Me.UpdatePrefsNewAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdatePrefsNewAsync(ByVal prfs As clsSuppPrefsNew, ByVal userState As Object)
            If (Me.UpdatePrefsNewOperationCompleted Is Nothing) Then
                Me.UpdatePrefsNewOperationCompleted = AddressOf Me.OnUpdatePrefsNewOperationCompleted
            End If
            ' Same single-object array as the blocking UpdatePrefsNew.
            Me.InvokeAsync("UpdatePrefsNew", New Object() {prfs}, Me.UpdatePrefsNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePrefsNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdatePrefsNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdatePrefsNewCompleted(Me, New UpdatePrefsNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter keeps the name prfs, but its type is clsSuppEmail. The element name sent
        ''' is prfs, since Wrapped style takes element names from parameter names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UpdateSuppWeb", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateSuppWeb(ByVal prfs As clsSuppEmail) As DalnoRenResponse
            ' Wraps the clsSuppEmail instance as the only operation parameter.
            Dim results() As Object = Me.Invoke("UpdateSuppWeb", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateSuppWebAsync(ByVal prfs As clsSuppEmail)
            Me.UpdateSuppWebAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdateSuppWebAsync(ByVal prfs As clsSuppEmail, ByVal userState As Object)
            If (Me.UpdateSuppWebOperationCompleted Is Nothing) Then
                Me.UpdateSuppWebOperationCompleted = AddressOf Me.OnUpdateSuppWebOperationCompleted
            End If
            ' Completion is reported through UpdateSuppWebCompleted. The operation's own delegate
            ' field keeps it apart from the other prfs-based update calls.
            Me.InvokeAsync("UpdateSuppWeb", New Object() {prfs}, Me.UpdateSuppWebOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateSuppWebOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateSuppWebCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateSuppWebCompleted(Me, New UpdateSuppWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UpdateDataErrors", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateDataErrors(ByVal prfs As clsDataErrors) As DalnoRenResponse
            ' clsDataErrors travels as the single operation parameter. The DalnoRenResponse
            ' returned is the only signal of what the service did with it.
            Dim results() As Object = Me.Invoke("UpdateDataErrors", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateDataErrorsAsync(ByVal prfs As clsDataErrors)
            Me.UpdateDataErrorsAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdateDataErrorsAsync(ByVal prfs As clsDataErrors, ByVal userState As Object)
            ' Cached per proxy. Every UpdateDataErrorsAsync call on this instance reuses one
            ' delegate.
            If (Me.UpdateDataErrorsOperationCompleted Is Nothing) Then
                Me.UpdateDataErrorsOperationCompleted = AddressOf Me.OnUpdateDataErrorsOperationCompleted
            End If
            ' Same one-object array as UpdateDataErrors, sent without blocking the caller.
            Me.InvokeAsync("UpdateDataErrors", New Object() {prfs}, Me.UpdateDataErrorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateDataErrorsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateDataErrorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DalnoRenResponse that describes the outcome sits in Results and reaches the
                ' handler only through UpdateDataErrorsCompletedEventArgs.
                RaiseEvent UpdateDataErrorsCompleted(Me, New UpdateDataErrorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one clsVrmErrors object and receives a DalnoRenResponse, following the same layout
        ''' as UpdateDataErrors.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UpdateVrmErrors", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateVrmErrors(ByVal prfs As clsVrmErrors) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UpdateVrmErrors", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateVrmErrorsAsync(ByVal prfs As clsVrmErrors)
            Me.UpdateVrmErrorsAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdateVrmErrorsAsync(ByVal prfs As clsVrmErrors, ByVal userState As Object)
            If (Me.UpdateVrmErrorsOperationCompleted Is Nothing) Then
                Me.UpdateVrmErrorsOperationCompleted = AddressOf Me.OnUpdateVrmErrorsOperationCompleted
            End If
            ' Same single-object layout as the blocking UpdateVrmErrors.
            Me.InvokeAsync("UpdateVrmErrors", New Object() {prfs}, Me.UpdateVrmErrorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateVrmErrorsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateVrmErrorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateVrmErrorsCompleted(Me, New UpdateVrmErrorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a clsNotesUpdate under the element name prfs and returns a DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UpdateNote", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateNote(ByVal prfs As clsNotesUpdate) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UpdateNote", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateNoteAsync(ByVal prfs As clsNotesUpdate)
            Me.UpdateNoteAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpdateNoteAsync(ByVal prfs As clsNotesUpdate, ByVal userState As Object)
            If (Me.UpdateNoteOperationCompleted Is Nothing) Then
                Me.UpdateNoteOperationCompleted = AddressOf Me.OnUpdateNoteOperationCompleted
            End If
            ' Results, errors and cancellation come back through UpdateNoteCompleted rather than
            ' as a return value.
            Me.InvokeAsync("UpdateNote", New Object() {prfs}, Me.UpdateNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateNoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateNoteCompleted(Me, New UpdateNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UpLog", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpLog(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String) As DalnoRenResponse
            ' Six strings go out by position: SybemexCode, Br, Mid, ACv, s1, s2. Reordering the array
            ' silently sends each value under another parameter's element.
            Dim results() As Object = Me.Invoke("UpLog", New Object() {SybemexCode, Br, Mid, ACv, s1, s2})
            ' A DalnoRenResponse built from UpLogResult. If the element is empty, this is Nothing.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpLogAsync(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String)
            ' Forwards the six strings in declaration order, with Nothing as the token.
            Me.UpLogAsync(SybemexCode, Br, Mid, ACv, s1, s2, Nothing)
        End Sub
        
        Public Overloads Sub UpLogAsync(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String, ByVal userState As Object)
            If (Me.UpLogOperationCompleted Is Nothing) Then
                Me.UpLogOperationCompleted = AddressOf Me.OnUpLogOperationCompleted
            End If
            ' Must match the blocking UpLog's array element for element. Adding a parameter to one
            ' and not the other would leave the async path sending a body that no longer fits the
            ' method signature InvokeAsync reads.
            Me.InvokeAsync("UpLog", New Object() {SybemexCode, Br, Mid, ACv, s1, s2}, Me.UpLogOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpLogCompleted(Me, New UpLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsservice.example/services/ACWeb/UPmsc", RequestNamespace:="https://www.partsservice.example/services/ACWeb/", ResponseNamespace:="https://www.partsservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPmsc(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String) As DalnoRenResponse
            ' Four strings in the order UserName, Password, MAMc, Msc. The credentials lead here
            ' as in SaveParam, unlike UpLog, which starts with SybemexCode.
            Dim results() As Object = Me.Invoke("UPmsc", New Object() {UserName, Password, MAMc, Msc})
            ' Result comes from the UPmscResult element. Failures raise exceptions from Invoke
            ' before this cast runs.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPmscAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String)
            ' Supplies Nothing as userState. Completion arrives through the same UPmscCompleted
            ' path used by the overload that takes a token.
            Me.UPmscAsync(UserName, Password, MAMc, Msc, Nothing)
        End Sub
        
    End Class
    
End Namespace
