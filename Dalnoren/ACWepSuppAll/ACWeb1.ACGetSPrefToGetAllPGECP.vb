' Client-side SOAP proxy methods that let the program call operations on a remote web service.
' Each operation has a blocking method that calls Invoke and casts element 0 of the returned
' array, plus two Async overloads that start the same request through InvokeAsync. The async path
' runs in three steps: the overload without a token forwards Nothing as userState, the full
' overload caches a callback delegate in a per-operation field and starts the request, and a
' private On...OperationCompleted handler later wraps the library's InvokeCompletedEventArgs in
' the operation's own event args and raises the matching Completed event. Results come back as
' jagged string arrays, DataSets, PGType arrays, a String or a DalnoRenResponse, depending on the
' operation. Option Strict Off would let implicit narrowing compile, but every result cast shown
' here is an explicit CType.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The action URI becomes the SOAPAction header. With Literal use and Wrapped style, the
        ''' arguments are written as child elements of an ACGetSPref wrapper in the request
        ''' namespace and are named after the VB parameters, so renaming SYBEMEXCode changes the XML
        ''' the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/ACGetSPref", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal SYBEMEXCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"),  _
        System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' Invoke blocks until the reply arrives and throws a SoapException when the service
            ' returns a fault. It matches the object array to the method's parameters by position,
            ' so the array must list the arguments in signature order.
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {SYBEMEXCode})
            ' Element 0 holds the return value. The two XmlArrayItem attributes give the jagged
            ' shape: each outer item is a OneField element, and its strings are its a children. So
            ' <OneField><a>x</a><a>y</a></OneField><OneField><a>z</a></OneField> becomes
            ' {{"x","y"},{"z"}}.
            Return CType(results(0),String()())
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the token. The raised event then carries
        ''' Nothing in UserState, so concurrent ACGetSPref completions cannot be told apart by
        ''' token.
        ''' </summary>
        Public Overloads Sub ACGetSPrefAsync(ByVal SYBEMEXCode As String)
            Me.ACGetSPrefAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts ACGetSPref without blocking. The outcome reaches the caller only through the
        ''' ACGetSPrefCompleted event, never as a return value.
        ''' </summary>
        Public Overloads Sub ACGetSPrefAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The SendOrPostCallback delegate is built on the first async call, and every later
            ' ACGetSPrefAsync call on this proxy reuses that same instance.
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            ' InvokeAsync captures the current synchronization context when the call starts, so
            ' the completion callback runs back on that context. The userState token can later be
            ' passed to CancelAsync to abort this particular request.
            Me.InvokeAsync("ACGetSPref", New Object() {SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for ACGetSPref. The argument is typed as Object only because
        ''' SendOrPostCallback takes an Object; in practice it is the library's
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            ' ACGetSPrefCompletedEvent is the hidden delegate field that VB creates for the
            ' ACGetSPrefCompleted event. When nobody has subscribed, the reply is dropped without
            ' notice, and so is any Error it carries.
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                ' The cast is needed because Results, Error, Cancelled and UserState can only be
                ' read through the InvokeCompletedEventArgs type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed over, not just element 0, together with the
                ' error, the cancel flag and the caller's token. Subscribers should check Error
                ' and Cancelled before they use the result.
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal binding as ACGetSPref, but with two arguments: SubGrp and CustCode
        ''' are written as sibling elements, in that order, under the ACGetSuppPref wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/ACGetSuppPref", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSuppPref(ByVal SubGrp As String, ByVal CustCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"),  _
        System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' Both arguments are strings, so swapping them in this array would still compile but
            ' would send each value under the other element name.
            Dim results() As Object = Me.Invoke("ACGetSuppPref", New Object() {SubGrp, CustCode})
            ' Same OneField/a jagged string shape as ACGetSPref. Callers should test the outer
            ' array for Nothing before they index into it.
            Return CType(results(0),String()())
        End Function
        
        ''' <summary>
        ''' Forwards both strings with a Nothing token, like the single-argument ACGetSPrefAsync
        ''' overload.
        ''' </summary>
        Public Overloads Sub ACGetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String)
            Me.ACGetSuppPrefAsync(SubGrp, CustCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of ACGetSuppPref; the outcome is reported only through
        ''' ACGetSuppPrefCompleted.
        ''' </summary>
        Public Overloads Sub ACGetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String, ByVal userState As Object)
            ' Creates the ACGetSuppPref callback delegate once; the field then stays set for the
            ' life of this proxy instance.
            If (Me.ACGetSuppPrefOperationCompleted Is Nothing) Then
                Me.ACGetSuppPrefOperationCompleted = AddressOf Me.OnACGetSuppPrefOperationCompleted
            End If
            ' The argument array is built when the call starts. Reassigning the caller's variables
            ' afterwards does not change the request in flight.
            Me.InvokeAsync("ACGetSuppPref", New Object() {SubGrp, CustCode}, Me.ACGetSuppPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSuppPrefOperationCompleted(ByVal arg As Object)
            ' With no subscriber on ACGetSuppPrefCompleted, the completed call's results and any
            ' error are discarded here.
            If (Not (Me.ACGetSuppPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new event args carry the raw Results array; they do not read element 0 at
                ' this point.
                RaiseEvent ACGetSuppPrefCompleted(Me, New ACGetSuppPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ACUpPGUser sends a whole clsProdGrp object. XmlSerializer writes its public read/write
        ''' members as nested elements under a prfs element, so changing that class's public members
        ''' changes the request body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/ACUpPGUser", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACUpPGUser(ByVal prfs As clsProdGrp) As DalnoRenResponse
            ' No argument check happens here; a Nothing prfs is handed to the serializer
            ' unchanged.
            Dim results() As Object = Me.Invoke("ACUpPGUser", New Object() {prfs})
            ' A SOAP fault throws inside Invoke, before this cast runs, so the cast only ever sees
            ' a successfully deserialized reply.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards prfs with a Nothing token.
        ''' </summary>
        Public Overloads Sub ACUpPGUserAsync(ByVal prfs As clsProdGrp)
            Me.ACUpPGUserAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of ACUpPGUser; the DalnoRenResponse arrives only through
        ''' ACUpPGUserCompleted.
        ''' </summary>
        Public Overloads Sub ACUpPGUserAsync(ByVal prfs As clsProdGrp, ByVal userState As Object)
            ' Builds the ACUpPGUser callback once and reuses it on later calls.
            If (Me.ACUpPGUserOperationCompleted Is Nothing) Then
                Me.ACUpPGUserOperationCompleted = AddressOf Me.OnACUpPGUserOperationCompleted
            End If
            ' The prfs object is serialized by the async machinery rather than on this line. Code
            ' that changes prfs before the request has gone out could therefore affect what is
            ' sent.
            Me.InvokeAsync("ACUpPGUser", New Object() {prfs}, Me.ACUpPGUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnACUpPGUserOperationCompleted(ByVal arg As Object)
            ' Checks whether the ACUpPGUserCompleted event has any handler; if not, the completion
            ' is dropped.
            If (Not (Me.ACUpPGUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the library's completion data as ACUpPGUserCompletedEventArgs for
                ' subscribers.
                RaiseEvent ACUpPGUserCompleted(Me, New ACUpPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' AddNewUser carries seven arguments. The admin name and password are sent as ordinary
        ''' elements in the SOAP body, alongside the new account's fields.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/AddNewUser", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddNewUser(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String) As DalnoRenResponse
            ' Flg is an Integer and is written as an xsd int; the other six values are strings.
            ' The order AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td must stay in step
            ' with the signature.
            Dim results() As Object = Me.Invoke("AddNewUser", New Object() {AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td})
            ' The service's answer for the new account comes back as a DalnoRenResponse cast from
            ' element 0.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards all seven values in the same order and adds a Nothing token.
        ''' </summary>
        Public Overloads Sub AddNewUserAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String)
            Me.AddNewUserAsync(AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of AddNewUser; the DalnoRenResponse arrives only through
        ''' AddNewUserCompleted.
        ''' </summary>
        Public Overloads Sub AddNewUserAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String, ByVal userState As Object)
            ' Lazy, one-time creation of the AddNewUser callback delegate.
            If (Me.AddNewUserOperationCompleted Is Nothing) Then
                Me.AddNewUserOperationCompleted = AddressOf Me.OnAddNewUserOperationCompleted
            End If
            ' This array must list the seven values in the same order as the synchronous
            ' AddNewUser, because both paths map them by position.
            Me.InvokeAsync("AddNewUser", New Object() {AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td}, Me.AddNewUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddNewUserOperationCompleted(ByVal arg As Object)
            ' With no subscriber on AddNewUserCompleted, the completion is ignored.
            If (Not (Me.AddNewUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The caller's token travels back unchanged in UserState so the caller can match
                ' this completion to its request.
                RaiseEvent AddNewUserCompleted(Me, New AddNewUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' AUCD has nineteen parameters, and each one becomes its own element in the wrapped
        ''' request, named exactly as declared.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/AUCD", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AUCD(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String) As DalnoRenResponse
            ' Each value is serialized by its VB type: styr and edyr as int, eng as decimal, and
            ' the rest as strings. Swapping two adjacent strings in this array compiles but sends
            ' the values under the wrong element names.
            Dim results() As Object = Me.Invoke("AUCD", New Object() {AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc})
            ' The single DalnoRenResponse from the reply is the only result; the nineteen inputs
            ' are not echoed back.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Relays the nineteen arguments in declaration order plus a Nothing token. Under Option
        ''' Strict Off, even reordering values of different types here could compile through
        ''' implicit conversion, so the order must be checked by eye.
        ''' </summary>
        Public Overloads Sub AUCDAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String)
            Me.AUCDAsync(AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of AUCD; the outcome is reported only through AUCDCompleted.
        ''' </summary>
        Public Overloads Sub AUCDAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String, ByVal userState As Object)
            ' Creates the AUCD callback once per proxy instance.
            If (Me.AUCDOperationCompleted Is Nothing) Then
                Me.AUCDOperationCompleted = AddressOf Me.OnAUCDOperationCompleted
            End If
            ' Same nineteen-element array as the synchronous AUCD, in the same order.
            Me.InvokeAsync("AUCD", New Object() {AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc}, Me.AUCDOperationCompleted, userState)
        End Sub
        
        Private Sub OnAUCDOperationCompleted(ByVal arg As Object)
            ' If no handler is attached to AUCDCompleted, the result and any error are discarded.
            If (Not (Me.AUCDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion data in AUCDCompletedEventArgs for subscribers.
                RaiseEvent AUCDCompleted(Me, New AUCDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CheckVersion and CheckVersionEPS have the same parameter and return type. In this code
        ''' they differ only in their action URI and wrapper element name, and those names are what
        ''' select the operation on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/CheckVersion", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersion(ByVal CV As String) As DalnoRenResponse
            ' The version string is the only argument. The service's answer comes back as a
            ' DalnoRenResponse, or as Nothing if the reply holds no result element.
            Dim results() As Object = Me.Invoke("CheckVersion", New Object() {CV})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards CV with a Nothing token.
        ''' </summary>
        Public Overloads Sub CheckVersionAsync(ByVal CV As String)
            Me.CheckVersionAsync(CV, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of CheckVersion; the response arrives only through
        ''' CheckVersionCompleted.
        ''' </summary>
        Public Overloads Sub CheckVersionAsync(ByVal CV As String, ByVal userState As Object)
            ' Builds the CheckVersion callback once and keeps it for later calls.
            If (Me.CheckVersionOperationCompleted Is Nothing) Then
                Me.CheckVersionOperationCompleted = AddressOf Me.OnCheckVersionOperationCompleted
            End If
            ' Sends CV as the single wrapped element, exactly as the synchronous call does.
            Me.InvokeAsync("CheckVersion", New Object() {CV}, Me.CheckVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVersionOperationCompleted(ByVal arg As Object)
            ' No subscriber on CheckVersionCompleted means the reply is dropped here.
            If (Not (Me.CheckVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array and status flags to CheckVersionCompletedEventArgs.
                RaiseEvent CheckVersionCompleted(Me, New CheckVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Posts the same CV string as CheckVersion but with the CheckVersionEPS action and wrapper
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/CheckVersionEPS", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersionEPS(ByVal CV As String) As DalnoRenResponse
            ' Sends a one-element argument array; the service reads it as the CV element.
            Dim results() As Object = Me.Invoke("CheckVersionEPS", New Object() {CV})
            ' Element 0 is cast to DalnoRenResponse and returned to the caller.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards CV with a Nothing token.
        ''' </summary>
        Public Overloads Sub CheckVersionEPSAsync(ByVal CV As String)
            Me.CheckVersionEPSAsync(CV, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of CheckVersionEPS, reported through CheckVersionEPSCompleted.
        ''' </summary>
        Public Overloads Sub CheckVersionEPSAsync(ByVal CV As String, ByVal userState As Object)
            ' One-time creation of the CheckVersionEPS callback delegate.
            If (Me.CheckVersionEPSOperationCompleted Is Nothing) Then
                Me.CheckVersionEPSOperationCompleted = AddressOf Me.OnCheckVersionEPSOperationCompleted
            End If
            ' The operation name passed here must match the method that carries the
            ' CheckVersionEPS attribute, because InvokeAsync looks the binding up by that name.
            Me.InvokeAsync("CheckVersionEPS", New Object() {CV}, Me.CheckVersionEPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVersionEPSOperationCompleted(ByVal arg As Object)
            ' Without a handler on CheckVersionEPSCompleted, the completion is silently ignored.
            If (Not (Me.CheckVersionEPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands results, error, cancel flag and token to the subscribers.
                RaiseEvent CheckVersionEPSCompleted(Me, New CheckVersionEPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CreateNote and CreateNotePRT both send a clsNotes object under an element named prfs;
        ''' only the action and the wrapper name tell them apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/CreateNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateNote(ByVal prfs As clsNotes) As DalnoRenResponse
            ' The clsNotes object is serialized as nested elements from its public members.
            Dim results() As Object = Me.Invoke("CreateNote", New Object() {prfs})
            ' The reply's DalnoRenResponse is returned after the cast.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards the note object with a Nothing token.
        ''' </summary>
        Public Overloads Sub CreateNoteAsync(ByVal prfs As clsNotes)
            Me.CreateNoteAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of CreateNote, reported through CreateNoteCompleted.
        ''' </summary>
        Public Overloads Sub CreateNoteAsync(ByVal prfs As clsNotes, ByVal userState As Object)
            ' Creates the CreateNote callback once per proxy.
            If (Me.CreateNoteOperationCompleted Is Nothing) Then
                Me.CreateNoteOperationCompleted = AddressOf Me.OnCreateNoteOperationCompleted
            End If
            ' Same single-element argument array as the synchronous CreateNote.
            Me.InvokeAsync("CreateNote", New Object() {prfs}, Me.CreateNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateNoteOperationCompleted(ByVal arg As Object)
            ' Drops the completion when CreateNoteCompleted has no handler.
            If (Not (Me.CreateNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds CreateNoteCompletedEventArgs from the library's completion data.
                RaiseEvent CreateNoteCompleted(Me, New CreateNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same payload type and binding style as CreateNote, sent under the CreateNotePRT action
        ''' and wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/CreateNotePRT", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateNotePRT(ByVal prfs As clsNotes) As DalnoRenResponse
            ' The prfs element name stays the same as in CreateNote because the parameter name is
            ' the same.
            Dim results() As Object = Me.Invoke("CreateNotePRT", New Object() {prfs})
            ' Returns the DalnoRenResponse taken from element 0.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards the note object with a Nothing token.
        ''' </summary>
        Public Overloads Sub CreateNotePRTAsync(ByVal prfs As clsNotes)
            Me.CreateNotePRTAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of CreateNotePRT.
        ''' </summary>
        Public Overloads Sub CreateNotePRTAsync(ByVal prfs As clsNotes, ByVal userState As Object)
            ' One-time creation of the CreateNotePRT callback delegate.
            If (Me.CreateNotePRTOperationCompleted Is Nothing) Then
                Me.CreateNotePRTOperationCompleted = AddressOf Me.OnCreateNotePRTOperationCompleted
            End If
            ' The callback field named here must be the CreateNotePRT one; sharing CreateNote's
            ' field would raise the wrong event.
            Me.InvokeAsync("CreateNotePRT", New Object() {prfs}, Me.CreateNotePRTOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateNotePRTOperationCompleted(ByVal arg As Object)
            ' No subscriber means the CreateNotePRT completion is discarded.
            If (Not (Me.CreateNotePRTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises CreateNotePRTCompleted with the wrapped completion data.
                RaiseEvent CreateNotePRTCompleted(Me, New CreateNotePRTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CreateQuery sends a user name and password as plain string elements, followed by a
        ''' clsQuery object serialized under prfs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/CreateQuery", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateQuery(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery) As DalnoRenResponse
            ' Argument order is UserName, Password, prfs; the first two are both strings, so
            ' swapping them would still compile.
            Dim results() As Object = Me.Invoke("CreateQuery", New Object() {UserName, Password, prfs})
            ' A fault throws inside Invoke; otherwise element 0 is returned as DalnoRenResponse.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards the three arguments with a Nothing token.
        ''' </summary>
        Public Overloads Sub CreateQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery)
            Me.CreateQueryAsync(UserName, Password, prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of CreateQuery, reported through CreateQueryCompleted.
        ''' </summary>
        Public Overloads Sub CreateQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery, ByVal userState As Object)
            ' Builds the CreateQuery callback once.
            If (Me.CreateQueryOperationCompleted Is Nothing) Then
                Me.CreateQueryOperationCompleted = AddressOf Me.OnCreateQueryOperationCompleted
            End If
            ' Same three-element array, in the same order, as the synchronous call.
            Me.InvokeAsync("CreateQuery", New Object() {UserName, Password, prfs}, Me.CreateQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateQueryOperationCompleted(ByVal arg As Object)
            ' Without a handler on CreateQueryCompleted, the result is ignored.
            If (Not (Me.CreateQueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion data on in CreateQueryCompletedEventArgs.
                RaiseEvent CreateQueryCompleted(Me, New CreateQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CWREP takes eight strings and an Integer Lim and returns a DataSet. The reply's inline
        ''' schema decides the tables and columns, so callers should look up columns by name and
        ''' check that they exist.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/CWREP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CWREP(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer) As System.Data.DataSet
            ' Lim is last and is the only non-string argument, serialized as an xsd int; the other
            ' eight positions must keep their declared order.
            Dim results() As Object = Me.Invoke("CWREP", New Object() {UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim})
            ' Element 0 is cast to a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the nine arguments plus a Nothing token.
        ''' </summary>
        Public Overloads Sub CWREPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer)
            Me.CWREPAsync(UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of CWREP; the DataSet arrives through CWREPCompleted.
        ''' </summary>
        Public Overloads Sub CWREPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer, ByVal userState As Object)
            ' Creates the CWREP callback once per proxy.
            If (Me.CWREPOperationCompleted Is Nothing) Then
                Me.CWREPOperationCompleted = AddressOf Me.OnCWREPOperationCompleted
            End If
            ' Same nine-element array as the synchronous CWREP.
            Me.InvokeAsync("CWREP", New Object() {UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim}, Me.CWREPOperationCompleted, userState)
        End Sub
        
        Private Sub OnCWREPOperationCompleted(ByVal arg As Object)
            ' With no subscriber on CWREPCompleted, the DataSet and any error are dropped.
            If (Not (Me.CWREPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in CWREPCompletedEventArgs.
                RaiseEvent CWREPCompleted(Me, New CWREPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' DelNote sends a clsDelNote object under an element named note, not prfs, because the
        ''' element name follows the parameter name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/DelNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DelNote(ByVal note As clsDelNote) As DalnoRenResponse
            ' Single-element argument array holding the clsDelNote instance.
            Dim results() As Object = Me.Invoke("DelNote", New Object() {note})
            ' The service's DalnoRenResponse for the delete is returned after the cast.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Forwards the note with a Nothing token.
        ''' </summary>
        Public Overloads Sub DelNoteAsync(ByVal note As clsDelNote)
            Me.DelNoteAsync(note, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of DelNote.
        ''' </summary>
        Public Overloads Sub DelNoteAsync(ByVal note As clsDelNote, ByVal userState As Object)
            ' One-time creation of the DelNote callback delegate.
            If (Me.DelNoteOperationCompleted Is Nothing) Then
                Me.DelNoteOperationCompleted = AddressOf Me.OnDelNoteOperationCompleted
            End If
            ' Same single-element array as the synchronous DelNote.
            Me.InvokeAsync("DelNote", New Object() {note}, Me.DelNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnDelNoteOperationCompleted(ByVal arg As Object)
            ' No handler on DelNoteCompleted means the completion is discarded.
            If (Not (Me.DelNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises DelNoteCompleted with the wrapped completion data.
                RaiseEvent DelNoteCompleted(Me, New DelNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ECPFileHandling is the only operation in this part of the class that returns a plain
        ''' String; it takes four string arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/ECPFileHandling", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ECPFileHandling(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String) As String
            ' All four arguments are strings, so a positional mistake here would compile and send
            ' values under the wrong element names.
            Dim results() As Object = Me.Invoke("ECPFileHandling", New Object() {UserName, Password, fName, ecpsec})
            ' Element 0 is cast straight to String.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the four strings with a Nothing token.
        ''' </summary>
        Public Overloads Sub ECPFileHandlingAsync(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String)
            Me.ECPFileHandlingAsync(UserName, Password, fName, ecpsec, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of ECPFileHandling, reported through ECPFileHandlingCompleted.
        ''' </summary>
        Public Overloads Sub ECPFileHandlingAsync(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String, ByVal userState As Object)
            ' Creates the ECPFileHandling callback once.
            If (Me.ECPFileHandlingOperationCompleted Is Nothing) Then
                Me.ECPFileHandlingOperationCompleted = AddressOf Me.OnECPFileHandlingOperationCompleted
            End If
            ' Same four-element array as the synchronous call.
            Me.InvokeAsync("ECPFileHandling", New Object() {UserName, Password, fName, ecpsec}, Me.ECPFileHandlingOperationCompleted, userState)
        End Sub
        
        Private Sub OnECPFileHandlingOperationCompleted(ByVal arg As Object)
            ' Without a handler, the returned string and any error are lost.
            If (Not (Me.ECPFileHandlingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the results on in ECPFileHandlingCompletedEventArgs.
                RaiseEvent ECPFileHandlingCompleted(Me, New ECPFileHandlingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetActNote mixes six strings with a Double Es and an Integer Yr, which are serialized as
        ''' xsd double and xsd int, and it returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetActNote", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActNote(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer) As System.Data.DataSet
            ' Es and Yr come last, in that order; the six strings before them must keep the
            ' declared order.
            Dim results() As Object = Me.Invoke("GetActNote", New Object() {Mc, Sc, Pr, Man, Model, Smod, Es, Yr})
            ' The DataSet's shape comes from the reply, as with CWREP.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards the eight arguments plus a Nothing token.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer)
            Me.GetActNoteAsync(Mc, Sc, Pr, Man, Model, Smod, Es, Yr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of GetActNote.
        ''' </summary>
        Public Overloads Sub GetActNoteAsync(ByVal Mc As String, ByVal Sc As String, ByVal Pr As String, ByVal Man As String, ByVal Model As String, ByVal Smod As String, ByVal Es As Double, ByVal Yr As Integer, ByVal userState As Object)
            ' Builds the GetActNote callback once per proxy.
            If (Me.GetActNoteOperationCompleted Is Nothing) Then
                Me.GetActNoteOperationCompleted = AddressOf Me.OnGetActNoteOperationCompleted
            End If
            ' Same eight-element array as the synchronous GetActNote.
            Me.InvokeAsync("GetActNote", New Object() {Mc, Sc, Pr, Man, Model, Smod, Es, Yr}, Me.GetActNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActNoteOperationCompleted(ByVal arg As Object)
            ' If GetActNoteCompleted has no handler, the completion is dropped.
            If (Not (Me.GetActNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetActNoteCompleted with the library's completion data.
                RaiseEvent GetActNoteCompleted(Me, New GetActNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAllPG takes no arguments, so the wrapped request is an empty GetAllPG element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllPG", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllPG() As PGType()
            ' New Object(-1) {} declares an upper bound of -1 and so gives an array with zero
            ' elements, which matches the operation's empty parameter list.
            Dim results() As Object = Me.Invoke("GetAllPG", New Object(-1) {})
            ' The reply is deserialized into a PGType array; callers should check it for Nothing
            ' before they loop over it.
            Return CType(results(0),PGType())
        End Function
        
        ''' <summary>
        ''' Forwards a Nothing token.
        ''' </summary>
        Public Overloads Sub GetAllPGAsync()
            Me.GetAllPGAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of GetAllPG, reported through GetAllPGCompleted.
        ''' </summary>
        Public Overloads Sub GetAllPGAsync(ByVal userState As Object)
            ' Creates the GetAllPG callback once.
            If (Me.GetAllPGOperationCompleted Is Nothing) Then
                Me.GetAllPGOperationCompleted = AddressOf Me.OnGetAllPGOperationCompleted
            End If
            ' Sends the same empty argument array as the synchronous call.
            Me.InvokeAsync("GetAllPG", New Object(-1) {}, Me.GetAllPGOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllPGOperationCompleted(ByVal arg As Object)
            ' Without a handler, the PGType array is discarded.
            If (Not (Me.GetAllPGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in GetAllPGCompletedEventArgs.
                RaiseEvent GetAllPGCompleted(Me, New GetAllPGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAllPGECP has the same empty parameter list and PGType array result as GetAllPG, but a
        ''' different action and wrapper name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalogue.example/services/ACWeb/GetAllPGECP", RequestNamespace:="https://www.partscatalogue.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalogue.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllPGECP() As PGType()
            ' A zero-length argument array, as in GetAllPG.
            Dim results() As Object = Me.Invoke("GetAllPGECP", New Object(-1) {})
            ' Element 0 is cast to a PGType array.
            Return CType(results(0),PGType())
        End Function
        
        ''' <summary>
        ''' Forwards a Nothing token.
        ''' </summary>
        Public Overloads Sub GetAllPGECPAsync()
            Me.GetAllPGECPAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of GetAllPGECP.
        ''' </summary>
        Public Overloads Sub GetAllPGECPAsync(ByVal userState As Object)
            ' The callback delegate is created on first use, following the same pattern as the
            ' other operations.
            If (Me.GetAllPGECPOperationCompleted Is Nothing) Then
                Me.GetAllPGECPOperationCompleted = AddressOf Me.OnGetAllPGECPOperationCompleted
            End If
            ' Sends an empty argument array, and the outcome reaches the caller only through the
            ' callback stored in GetAllPGECPOperationCompleted.
            Me.InvokeAsync("GetAllPGECP", New Object(-1) {}, Me.GetAllPGECPOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
