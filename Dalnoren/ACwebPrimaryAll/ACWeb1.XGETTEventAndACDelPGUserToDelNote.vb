' Client proxy methods that call operations of a SOAP web service over HTTP, each available as a
' blocking call and as an event-based asynchronous call. A synchronous method packs its arguments
' into an object array in parameter order, hands it with the operation name to the inherited
' Invoke, and casts element 0 of the returned array to the declared result type. The Async
' overloads pass the same array to InvokeAsync with a per-operation callback delegate, which is
' created on first use and kept in a field of ACWeb1 for later calls. When a response arrives,
' that callback wraps the generic completion arguments in an operation-specific event-args object
' and raises the matching Completed event, but only if a handler is attached. The callback fields
' and the events' backing fields are shared by every call made through one instance.
Option Strict Off
Option Explicit On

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
        
        Public Event XGETTCompleted As XGETTCompletedEventHandler
        
        ''' <summary>
        ''' The attribute sets the SOAP action the service dispatches on and the request and
        ''' response namespaces. Literal use sends plain XML with no encoding type data. Wrapped
        ''' style puts one element named after the operation in the body, with one child per
        ''' parameter named after that parameter. Changing a parameter name or namespace here
        ''' changes the XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/ACDelPGUser", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACDelPGUser(ByVal SYBEMEXCode As String) As DalnoRenResponse
            ' Invoke looks the operation up by this name among this class's methods that carry a
            ' SoapDocumentMethod attribute, so the string must match the method name. The array
            ' elements are matched to the parameters by position. The call blocks until the
            ' response is read; a SOAP fault surfaces as a SoapException and a transport failure
            ' as a WebException.
            Dim results() As Object = Me.Invoke("ACDelPGUser", New Object() {SYBEMEXCode})
            ' Element 0 holds the deserialized return value. A nil result leaves it Nothing, which
            ' CType passes through, so callers must expect a Nothing response. A value of another
            ' type makes CType throw InvalidCastException.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so completions of several pending
        ''' calls cannot be told apart by UserState.
        ''' </summary>
        Public Overloads Sub ACDelPGUserAsync(ByVal SYBEMEXCode As String)
            Me.ACDelPGUserAsync(SYBEMEXCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-Nothing userState travels with the call and returns as UserState in the completed
        ''' event. The base class tracks pending calls by this object, so reusing a state object
        ''' whose call is still pending raises ArgumentException.
        ''' </summary>
        Public Overloads Sub ACDelPGUserAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The callback delegate is built on the first async call and stored, so later calls
            ' reuse the same instance. Without this assignment the callback would be Nothing and
            ' no completion would reach OnACDelPGUserOperationCompleted.
            If (Me.ACDelPGUserOperationCompleted Is Nothing) Then
                Me.ACDelPGUserOperationCompleted = AddressOf Me.OnACDelPGUserOperationCompleted
            End If
            ' Returns at once while the request runs in the background. The callback is posted
            ' through the synchronization context captured here, so in a UI application the
            ' Completed event fires on the thread that started the call.
            Me.InvokeAsync("ACDelPGUser", New Object() {SYBEMEXCode}, Me.ACDelPGUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnACDelPGUserOperationCompleted(ByVal arg As Object)
            ' ACDelPGUserCompletedEvent is the backing field Visual Basic creates for the
            ' ACDelPGUserCompleted event, and it is Nothing when no handler is attached. In that
            ' case no event-args object is built and the result is dropped, although the server
            ' has still processed the request.
            If (Not (Me.ACDelPGUserCompletedEvent) Is Nothing) Then
                ' arg is the InvokeCompletedEventArgs that InvokeAsync hands to the callback. It
                ' carries the results array, any exception, the cancel flag and the caller's
                ' userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An exception from the call is not thrown here; it is carried in Error. Handlers
                ' must check Error and Cancelled before they use the results.
                RaiseEvent ACDelPGUserCompleted(Me, New ACDelPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This parameter is SybemexCode, while ACDelPGUser and ACGetSPref use SYBEMEXCode. XML element
        ''' names are case-sensitive, so each casing must stay as the service expects it for that
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/ACGetPGUser", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetPGUser(ByVal SybemexCode As String) As PGType()
            ' The response is deserialized into an array of PGType. A nil result makes it Nothing
            ' rather than an empty array, so test for Nothing before iterating.
            Dim results() As Object = Me.Invoke("ACGetPGUser", New Object() {SybemexCode})
            Return CType(results(0),PGType())
        End Function
        
        Public Overloads Sub ACGetPGUserAsync(ByVal SybemexCode As String)
            Me.ACGetPGUserAsync(SybemexCode, Nothing)
        End Sub
        
        Public Overloads Sub ACGetPGUserAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.ACGetPGUserOperationCompleted Is Nothing) Then
                Me.ACGetPGUserOperationCompleted = AddressOf Me.OnACGetPGUserOperationCompleted
            End If
            ' Element names on the wire come from the parameters of the synchronous ACGetPGUser,
            ' which InvokeAsync finds by this name, not from this overload's parameter names. Only
            ' the synchronous signature fixes the SybemexCode casing.
            Me.InvokeAsync("ACGetPGUser", New Object() {SybemexCode}, Me.ACGetPGUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetPGUserOperationCompleted(ByVal arg As Object)
            ' Same guard as the other callbacks. The event args receive the raw results array,
            ' whose element 0 holds the PGType array when the call succeeded.
            If (Not (Me.ACGetPGUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetPGUserCompleted(Me, New ACGetPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The result is a jagged string array. The XmlArrayItem attribute without a nesting level
        ''' names the outer items OneField. The one with NestingLevel 1 names the items inside each
        ''' inner array and rejects nil entries there. If either name stops matching the response,
        ''' XmlSerializer skips those elements, and the arrays come back empty instead of failing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/ACGetSPref", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal SYBEMEXCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField")> <System.Xml.Serialization.XmlArrayItemAttribute("a"& _ 
                    "", IsNullable:=false, NestingLevel:=1)> String()()
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {SYBEMEXCode})
            ' For example, a response with two OneField elements holding three and one inner items
            ' yields an outer Length of 2, with inner lengths 3 and 1.
            Return CType(results(0),String()())
        End Function
        
        Public Overloads Sub ACGetSPrefAsync(ByVal SYBEMEXCode As String)
            Me.ACGetSPrefAsync(SYBEMEXCode, Nothing)
        End Sub
        
        Public Overloads Sub ACGetSPrefAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            ' The completed event for this operation carries the same jagged array in element 0 of
            ' its results.
            Me.InvokeAsync("ACGetSPref", New Object() {SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends SubGrp and then CustCode, and returns the same OneField-nested shape as
        ''' ACGetSPref. Both parameters are strings, so swapping them in the object array would
        ''' still compile but would send each value under the other's element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/ACGetSuppPref", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSuppPref(ByVal SubGrp As String, ByVal CustCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField")> <System.Xml.Serialization.XmlArrayItemAttribute("a"& _ 
                    "", IsNullable:=false, NestingLevel:=1)> String()()
            Dim results() As Object = Me.Invoke("ACGetSuppPref", New Object() {SubGrp, CustCode})
            Return CType(results(0),String()())
        End Function
        
        Public Overloads Sub ACGetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String)
            Me.ACGetSuppPrefAsync(SubGrp, CustCode, Nothing)
        End Sub
        
        Public Overloads Sub ACGetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String, ByVal userState As Object)
            If (Me.ACGetSuppPrefOperationCompleted Is Nothing) Then
                Me.ACGetSuppPrefOperationCompleted = AddressOf Me.OnACGetSuppPrefOperationCompleted
            End If
            ' The values here must follow the synchronous method's parameter order, because
            ' InvokeAsync maps them by position to that method's metadata.
            Me.InvokeAsync("ACGetSuppPref", New Object() {SubGrp, CustCode}, Me.ACGetSuppPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSuppPrefOperationCompleted(ByVal arg As Object)
            ' ACGetSuppPrefCompleted is raised only when it has a subscriber, and the results
            ' array is passed on unchanged.
            If (Not (Me.ACGetSuppPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSuppPrefCompleted(Me, New ACGetSuppPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XmlSerializer serializes the clsProdGrp instance under an element named prfs from its
        ''' public members, and the service replies with a DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/ACUpPGUser", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACUpPGUser(ByVal prfs As clsProdGrp) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("ACUpPGUser", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub ACUpPGUserAsync(ByVal prfs As clsProdGrp)
            Me.ACUpPGUserAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub ACUpPGUserAsync(ByVal prfs As clsProdGrp, ByVal userState As Object)
            ' Each operation has its own callback field, so a completion of ACUpPGUser never
            ' reaches another operation's handler even when several kinds of call are pending on
            ' one instance.
            If (Me.ACUpPGUserOperationCompleted Is Nothing) Then
                Me.ACUpPGUserOperationCompleted = AddressOf Me.OnACUpPGUserOperationCompleted
            End If
            Me.InvokeAsync("ACUpPGUser", New Object() {prfs}, Me.ACUpPGUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnACUpPGUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACUpPGUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACUpPGUserCompleted(Me, New ACUpPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Flg is boxed as an Integer and serialized as an integer element; the other six values
        ''' are strings. AdminUser and AdminPW are sent next to the new user's values unchanged. Any
        ''' check of them happens only in the service, which reports the outcome in the returned
        ''' DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/AddNewUser", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddNewUser(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("AddNewUser", New Object() {AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub AddNewUserAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String)
            Me.AddNewUserAsync(AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td, Nothing)
        End Sub
        
        Public Overloads Sub AddNewUserAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String, ByVal userState As Object)
            If (Me.AddNewUserOperationCompleted Is Nothing) Then
                Me.AddNewUserOperationCompleted = AddressOf Me.OnAddNewUserOperationCompleted
            End If
            ' The asynchronous array must list the same seven values in the same order as the
            ' synchronous call, with Flg still in sixth place.
            Me.InvokeAsync("AddNewUser", New Object() {AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td}, Me.AddNewUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddNewUserOperationCompleted(ByVal arg As Object)
            ' Raises AddNewUserCompleted only if a handler is attached. Otherwise the response to
            ' the user creation is discarded unseen.
            If (Not (Me.AddNewUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddNewUserCompleted(Me, New AddNewUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes nineteen values. styr and edyr are Integers and eng is a Decimal; the rest are
        ''' strings. Because most neighbouring parameters share the String type, an entry misplaced
        ''' in the object array still compiles and sends data under the wrong element, for example
        ''' Model and SModel swapped.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/AUCD", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AUCD(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String) As DalnoRenResponse
            ' Years is sent as its own string beside the integer styr and edyr, and no relation
            ' between them is checked on this side.
            Dim results() As Object = Me.Invoke("AUCD", New Object() {AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub AUCDAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String)
            Me.AUCDAsync(AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc, Nothing)
        End Sub
        
        Public Overloads Sub AUCDAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String, ByVal userState As Object)
            If (Me.AUCDOperationCompleted Is Nothing) Then
                Me.AUCDOperationCompleted = AddressOf Me.OnAUCDOperationCompleted
            End If
            ' This array repeats the synchronous one element by element. Editing one without the
            ' other makes the two paths send different requests for the same operation.
            Me.InvokeAsync("AUCD", New Object() {AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc}, Me.AUCDOperationCompleted, userState)
        End Sub
        
        Private Sub OnAUCDOperationCompleted(ByVal arg As Object)
            ' Skipped without a subscriber, like the other callbacks. With one, the results array
            ' and any Error go to AUCDCompleted handlers unchanged.
            If (Not (Me.AUCDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AUCDCompleted(Me, New AUCDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/CheckVersion", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersion(ByVal CV As String) As DalnoRenResponse
            ' CV is sent as a string exactly as given. No version comparison happens on this side,
            ' and the outcome comes back only in the DalnoRenResponse.
            Dim results() As Object = Me.Invoke("CheckVersion", New Object() {CV})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub CheckVersionAsync(ByVal CV As String)
            Me.CheckVersionAsync(CV, Nothing)
        End Sub
        
        Public Overloads Sub CheckVersionAsync(ByVal CV As String, ByVal userState As Object)
            If (Me.CheckVersionOperationCompleted Is Nothing) Then
                Me.CheckVersionOperationCompleted = AddressOf Me.OnCheckVersionOperationCompleted
            End If
            ' Starting CheckVersionAsync twice with the same non-Nothing userState while the first
            ' call is pending is rejected by the base class. With Nothing as the state, both calls
            ' run and each raises CheckVersionCompleted.
            Me.InvokeAsync("CheckVersion", New Object() {CV}, Me.CheckVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckVersionCompleted(Me, New CheckVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A separate operation with its own SOAP action and callback field, although its signature
        ''' matches CheckVersion. The action string decides which service operation handles the
        ''' request, so it must not be copied from CheckVersion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/CheckVersionEPS", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersionEPS(ByVal CV As String) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("CheckVersionEPS", New Object() {CV})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub CheckVersionEPSAsync(ByVal CV As String)
            Me.CheckVersionEPSAsync(CV, Nothing)
        End Sub
        
        Public Overloads Sub CheckVersionEPSAsync(ByVal CV As String, ByVal userState As Object)
            If (Me.CheckVersionEPSOperationCompleted Is Nothing) Then
                Me.CheckVersionEPSOperationCompleted = AddressOf Me.OnCheckVersionEPSOperationCompleted
            End If
            ' Uses the CheckVersionEPS callback field, so its completions raise
            ' CheckVersionEPSCompleted and never CheckVersionCompleted.
            Me.InvokeAsync("CheckVersionEPS", New Object() {CV}, Me.CheckVersionEPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVersionEPSOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckVersionEPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckVersionEPSCompleted(Me, New CheckVersionEPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CreateNote and CreateNotePRT take the same clsNotes argument under the element name prfs
        ''' and differ only in operation name and SOAP action. The method chosen decides which
        ''' service operation receives the note.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/CreateNote", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateNote(ByVal prfs As clsNotes) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("CreateNote", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub CreateNoteAsync(ByVal prfs As clsNotes)
            Me.CreateNoteAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub CreateNoteAsync(ByVal prfs As clsNotes, ByVal userState As Object)
            If (Me.CreateNoteOperationCompleted Is Nothing) Then
                Me.CreateNoteOperationCompleted = AddressOf Me.OnCreateNoteOperationCompleted
            End If
            Me.InvokeAsync("CreateNote", New Object() {prfs}, Me.CreateNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateNoteOperationCompleted(ByVal arg As Object)
            ' The guard and wrapping match the other callbacks; without a handler on
            ' CreateNoteCompleted, the DalnoRenResponse is not delivered anywhere.
            If (Not (Me.CreateNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateNoteCompleted(Me, New CreateNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/CreateNotePRT", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateNotePRT(ByVal prfs As clsNotes) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("CreateNotePRT", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub CreateNotePRTAsync(ByVal prfs As clsNotes)
            Me.CreateNotePRTAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub CreateNotePRTAsync(ByVal prfs As clsNotes, ByVal userState As Object)
            If (Me.CreateNotePRTOperationCompleted Is Nothing) Then
                Me.CreateNotePRTOperationCompleted = AddressOf Me.OnCreateNotePRTOperationCompleted
            End If
            Me.InvokeAsync("CreateNotePRT", New Object() {prfs}, Me.CreateNotePRTOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateNotePRTOperationCompleted(ByVal arg As Object)
            ' Raises CreateNotePRTCompleted, not CreateNoteCompleted, so handlers for the two note
            ' operations stay separate.
            If (Not (Me.CreateNotePRTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateNotePRTCompleted(Me, New CreateNotePRTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends two user name and password pairs, UserName with Password and VRMUsername with
        ''' VRMpassword, next to MAMcode, VRM and ProdCodes, all as strings passed unchanged. The
        ''' DataSet result is rebuilt from the schema and data in the response, so its tables and
        ''' columns are whatever the service sends.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/VehicleProductLookup", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VehicleProductLookup(ByVal UserName As String, ByVal Password As String, ByVal MAMcode As String, ByVal VRM As String, ByVal VRMUsername As String, ByVal VRMpassword As String, ByVal ProdCodes As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("VehicleProductLookup", New Object() {UserName, Password, MAMcode, VRM, VRMUsername, VRMpassword, ProdCodes})
            ' A nil response gives Nothing, so test for it before reading Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub VehicleProductLookupAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMcode As String, ByVal VRM As String, ByVal VRMUsername As String, ByVal VRMpassword As String, ByVal ProdCodes As String)
            Me.VehicleProductLookupAsync(UserName, Password, MAMcode, VRM, VRMUsername, VRMpassword, ProdCodes, Nothing)
        End Sub
        
        Public Overloads Sub VehicleProductLookupAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMcode As String, ByVal VRM As String, ByVal VRMUsername As String, ByVal VRMpassword As String, ByVal ProdCodes As String, ByVal userState As Object)
            If (Me.VehicleProductLookupOperationCompleted Is Nothing) Then
                Me.VehicleProductLookupOperationCompleted = AddressOf Me.OnVehicleProductLookupOperationCompleted
            End If
            ' The seven strings are repeated in synchronous order; the DataSet reaches handlers
            ' through VehicleProductLookupCompleted.
            Me.InvokeAsync("VehicleProductLookup", New Object() {UserName, Password, MAMcode, VRM, VRMUsername, VRMpassword, ProdCodes}, Me.VehicleProductLookupOperationCompleted, userState)
        End Sub
        
        Private Sub OnVehicleProductLookupOperationCompleted(ByVal arg As Object)
            If (Not (Me.VehicleProductLookupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VehicleProductLookupCompleted(Me, New VehicleProductLookupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The two credential strings come first, then the clsQuery instance, which XmlSerializer
        ''' writes under the element name prfs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/CreateQuery", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateQuery(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("CreateQuery", New Object() {UserName, Password, prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub CreateQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery)
            Me.CreateQueryAsync(UserName, Password, prfs, Nothing)
        End Sub
        
        Public Overloads Sub CreateQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery, ByVal userState As Object)
            If (Me.CreateQueryOperationCompleted Is Nothing) Then
                Me.CreateQueryOperationCompleted = AddressOf Me.OnCreateQueryOperationCompleted
            End If
            ' Built lazily like the other callbacks; the query's DalnoRenResponse comes back
            ' through CreateQueryCompleted.
            Me.InvokeAsync("CreateQuery", New Object() {UserName, Password, prfs}, Me.CreateQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateQueryOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateQueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateQueryCompleted(Me, New CreateQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Lim is the only Integer and is sent as a number; this method only forwards it, and its
        ''' effect is decided by the service. Mamc, Sg, Mfg, modl, Supp and V are strings passed
        ''' unchanged, and the result is a DataSet as with VehicleProductLookup.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/CWREP", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CWREP(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("CWREP", New Object() {UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub CWREPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer)
            Me.CWREPAsync(UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim, Nothing)
        End Sub
        
        Public Overloads Sub CWREPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer, ByVal userState As Object)
            If (Me.CWREPOperationCompleted Is Nothing) Then
                Me.CWREPOperationCompleted = AddressOf Me.OnCWREPOperationCompleted
            End If
            ' The nine arguments keep the synchronous order, so Lim stays last before userState.
            Me.InvokeAsync("CWREP", New Object() {UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim}, Me.CWREPOperationCompleted, userState)
        End Sub
        
        Private Sub OnCWREPOperationCompleted(ByVal arg As Object)
            If (Not (Me.CWREPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CWREPCompleted(Me, New CWREPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter is named note, so the request element is note rather than the prfs used by
        ''' the other object-taking operations. Renaming it changes the XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsvendor.example/services/ACWeb/DelNote", RequestNamespace:="https://www.partsvendor.example/services/ACWeb/", ResponseNamespace:="https://www.partsvendor.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DelNote(ByVal note As clsDelNote) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("DelNote", New Object() {note})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub DelNoteAsync(ByVal note As clsDelNote)
            Me.DelNoteAsync(note, Nothing)
        End Sub
        
        Public Overloads Sub DelNoteAsync(ByVal note As clsDelNote, ByVal userState As Object)
            If (Me.DelNoteOperationCompleted Is Nothing) Then
                Me.DelNoteOperationCompleted = AddressOf Me.OnDelNoteOperationCompleted
            End If
            ' Returns before the server responds; the outcome reaches only handlers of
            ' DelNoteCompleted.
            Me.InvokeAsync("DelNote", New Object() {note}, Me.DelNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnDelNoteOperationCompleted(ByVal arg As Object)
            ' When no handler is attached to DelNoteCompleted, the DalnoRenResponse in the results
            ' is discarded.
            If (Not (Me.DelNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DelNoteCompleted(Me, New DelNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
    End Class
End Namespace
