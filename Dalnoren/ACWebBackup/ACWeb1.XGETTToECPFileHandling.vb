' Client-side SOAP proxy calls that send requests to a remote web service and return its replies,
' built on the SoapHttpClientProtocol base class. Each operation follows the same path. A blocking
' function packs its arguments into an object array in declaration order and calls Invoke, which
' writes them as child elements of a wrapper element named after the operation and returns the
' reply values, with element zero as the result. The async overload without userState forwards
' Nothing to the overload that takes it, which creates the completion delegate on first use, keeps
' it in an instance field and starts InvokeAsync. When a call ends, the private completion handler
' turns the library's InvokeCompletedEventArgs into an operation-specific event args object and
' raises the matching Completed event, but only if a handler is attached. The operation name
' strings must match the method names, because the base class finds a call's SOAP metadata by
' looking that name up on this class.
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
        
        '''<remarks/>
        Public Overloads Sub XGETMGCAsync(ByVal UserName As String, ByVal Password As String, ByVal GLC As String)
            ' Passing Nothing as userState means this call cannot be singled out later, for
            ' example with CancelAsync, and subscribers of XGETMGCCompleted see Nothing as its
            ' UserState.
            Me.XGETMGCAsync(UserName, Password, GLC, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub XGETMGCAsync(ByVal UserName As String, ByVal Password As String, ByVal GLC As String, ByVal userState As Object)
            ' The completion delegate is built on the first async XGETMGC call of this instance
            ' and kept in the field, so every later call on the same object reuses it instead of
            ' creating a new delegate.
            If (Me.XGETMGCOperationCompleted Is Nothing) Then
                Me.XGETMGCOperationCompleted = AddressOf Me.OnXGETMGCOperationCompleted
            End If
            ' InvokeAsync returns at once. It captures the current synchronization context and
            ' posts the callback through it, so with a UI or ASP.NET context the handler runs back
            ' on that context. The string must name the blocking method whose SOAP attributes
            ' describe the message, and the array follows its parameter order: UserName, Password,
            ' GLC.
            Me.InvokeAsync("XGETMGC", New Object() {UserName, Password, GLC}, Me.XGETMGCOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the XGETMGC call ends, whether it succeeded, failed or was cancelled, and
        ''' turns the library's completion data into the typed event.
        ''' </summary>
        Private Sub OnXGETMGCOperationCompleted(ByVal arg As Object)
            ' XGETMGCCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' XGETMGCCompleted event. It is Nothing while no handler is attached, and in that case
            ' the reply is dropped without building event args.
            If (Not (Me.XGETMGCCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes its callback an InvokeCompletedEventArgs typed as Object, so
                ' this cast restores the real type. Results carries the reply values, Error holds
                ' the exception of a failed call such as a SOAP fault, and Cancelled shows whether
                ' CancelAsync stopped the call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values pass through unchanged, so a subscriber has to check Error and
                ' Cancelled before using the result.
                RaiseEvent XGETMGCCompleted(Me, New XGETMGCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/XGETT", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XGETT(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String) As System.Data.DataSet
            ' Invoke blocks the calling thread until the reply arrives. It reports failure by
            ' throwing, for example a SoapException for a server fault, rather than by returning
            ' an error value. The four strings go out in this order as UserName, Password, MGC and
            ' CC elements inside an XGETT wrapper.
            Dim results() As Object = Me.Invoke("XGETT", New Object() {UserName, Password, MGC, CC})
            ' In the wrapped literal style the return value is the first entry of results. The XML
            ' serializer has already rebuilt the DataSet from the schema and rows in the reply, so
            ' the cast only restores the static type.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub XGETTAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String)
            ' Example: XGETTAsync(u, p, "M1", "C1") becomes XGETTAsync(u, p, "M1", "C1", Nothing),
            ' and the result reaches XGETTCompleted subscribers with UserState set to Nothing.
            Me.XGETTAsync(UserName, Password, MGC, CC, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub XGETTAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String, ByVal userState As Object)
            ' Each operation has its own delegate field, so an XGETT completion never runs the
            ' XGETMGC handler or raises its event.
            If (Me.XGETTOperationCompleted Is Nothing) Then
                Me.XGETTOperationCompleted = AddressOf Me.OnXGETTOperationCompleted
            End If
            ' No value comes back from this call. The DataSet arrives later as the first entry of
            ' Results, which is passed to XGETTCompletedEventArgs in the handler below.
            Me.InvokeAsync("XGETT", New Object() {UserName, Password, MGC, CC}, Me.XGETTOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGETTOperationCompleted(ByVal arg As Object)
            If (Not (Me.XGETTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array, not just its first entry, goes into
                ' XGETTCompletedEventArgs.
                RaiseEvent XGETTCompleted(Me, New XGETTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/ACDelPGUser", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACDelPGUser(ByVal SYBEMEXCode As String) As DalnoRenResponse
            ' One value goes out, as a single SYBEMEXCode element inside the ACDelPGUser wrapper.
            ' No user name or password is part of this message.
            Dim results() As Object = Me.Invoke("ACDelPGUser", New Object() {SYBEMEXCode})
            ' The reply is read from the ACDelPGUserResult element into a DalnoRenResponse. Its
            ' contents are not checked here, so the caller has to read them.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ACDelPGUserAsync(ByVal SYBEMEXCode As String)
            Me.ACDelPGUserAsync(SYBEMEXCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ACDelPGUserAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' This test keeps one delegate per proxy object; a second ACWeb1 instance builds its
            ' own on its first ACDelPGUser call.
            If (Me.ACDelPGUserOperationCompleted Is Nothing) Then
                Me.ACDelPGUserOperationCompleted = AddressOf Me.OnACDelPGUserOperationCompleted
            End If
            ' Several ACDelPGUser calls can be pending on one instance at a time, and only the
            ' userState passed here tells their completions apart in ACDelPGUserCompleted.
            Me.InvokeAsync("ACDelPGUser", New Object() {SYBEMEXCode}, Me.ACDelPGUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnACDelPGUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACDelPGUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is true only for a call stopped through CancelAsync with this call's
                ' userState.
                RaiseEvent ACDelPGUserCompleted(Me, New ACDelPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/ACGetPGUser", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetPGUser(ByVal SybemexCode As String) As PGType()
            ' Returns an array of PGType that the XML serializer builds from the repeated items
            ' inside the ACGetPGUserResult element, with each item deserialized as one PGType.
            Dim results() As Object = Me.Invoke("ACGetPGUser", New Object() {SybemexCode})
            ' The cast restores the static PGType() type from element zero of results, which holds
            ' the return value.
            Return CType(results(0),PGType())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ACGetPGUserAsync(ByVal SybemexCode As String)
            Me.ACGetPGUserAsync(SybemexCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ACGetPGUserAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.ACGetPGUserOperationCompleted Is Nothing) Then
                Me.ACGetPGUserOperationCompleted = AddressOf Me.OnACGetPGUserOperationCompleted
            End If
            ' SybemexCode is spelled this way only in this operation and its blocking form. Because
            ' parameter names become element names and XML names are case sensitive, this casing
            ' must stay as it is.
            Me.InvokeAsync("ACGetPGUser", New Object() {SybemexCode}, Me.ACGetPGUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Results(0) here holds the PGType array produced by the serializer.
        ''' </summary>
        Private Sub OnACGetPGUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACGetPGUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetPGUserCompleted(Me, New ACGetPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/ACGetSPref", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSPref(ByVal SYBEMEXCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"),  _
                System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' The two XmlArrayItem attributes on the return type shape the reply. Outer items are
            ' OneField elements, and the inner items at nesting level 1 are elements named a,
            ' which may not carry xsi:nil. Example: a result with two OneField elements holding
            ' three a elements each becomes a String()() of length 2 whose rows each have length
            ' 3.
            Dim results() As Object = Me.Invoke("ACGetSPref", New Object() {SYBEMEXCode})
            ' The result is jagged, so rows can differ in length, and callers need to check each
            ' row's bounds instead of assuming a fixed column count.
            Return CType(results(0),String()())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ACGetSPrefAsync(ByVal SYBEMEXCode As String)
            Me.ACGetSPrefAsync(SYBEMEXCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ACGetSPrefAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' The field is shared by all ACGetSPref calls on this instance and is set only on the
            ' first one.
            If (Me.ACGetSPrefOperationCompleted Is Nothing) Then
                Me.ACGetSPrefOperationCompleted = AddressOf Me.OnACGetSPrefOperationCompleted
            End If
            ' Because InvokeAsync reads the metadata of the blocking method named here, the async
            ' path deserializes the same OneField and a nesting as ACGetSPref.
            Me.InvokeAsync("ACGetSPref", New Object() {SYBEMEXCode}, Me.ACGetSPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSPrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACGetSPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSPrefCompleted(Me, New ACGetSPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/ACGetSuppPref", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACGetSuppPref(ByVal SubGrp As String, ByVal CustCode As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"),  _
                System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' SubGrp goes before CustCode. Both are strings, so swapped arguments still compile
            ' but send each value under the other's element name. The reply uses the same OneField
            ' and a nesting as ACGetSPref and is read into a jagged String()().
            Dim results() As Object = Me.Invoke("ACGetSuppPref", New Object() {SubGrp, CustCode})
            Return CType(results(0),String()())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ACGetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String)
            Me.ACGetSuppPrefAsync(SubGrp, CustCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ACGetSuppPrefAsync(ByVal SubGrp As String, ByVal CustCode As String, ByVal userState As Object)
            If (Me.ACGetSuppPrefOperationCompleted Is Nothing) Then
                Me.ACGetSuppPrefOperationCompleted = AddressOf Me.OnACGetSuppPrefOperationCompleted
            End If
            ' The array mirrors the blocking signature, SubGrp then CustCode, and must change
            ' together with it.
            Me.InvokeAsync("ACGetSuppPref", New Object() {SubGrp, CustCode}, Me.ACGetSuppPrefOperationCompleted, userState)
        End Sub
        
        Private Sub OnACGetSuppPrefOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACGetSuppPrefCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACGetSuppPrefCompleted(Me, New ACGetSuppPrefCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/ACUpPGUser", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ACUpPGUser(ByVal prfs As clsProdGrp) As DalnoRenResponse
            ' The whole clsProdGrp travels as one prfs element. The XML serializer writes its
            ' public fields and read-write properties as child elements, so renaming a member of
            ' that class changes the message the server receives.
            Dim results() As Object = Me.Invoke("ACUpPGUser", New Object() {prfs})
            ' Like the other update calls, this returns a DalnoRenResponse that this class does
            ' not read.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ACUpPGUserAsync(ByVal prfs As clsProdGrp)
            Me.ACUpPGUserAsync(prfs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ACUpPGUserAsync(ByVal prfs As clsProdGrp, ByVal userState As Object)
            If (Me.ACUpPGUserOperationCompleted Is Nothing) Then
                Me.ACUpPGUserOperationCompleted = AddressOf Me.OnACUpPGUserOperationCompleted
            End If
            ' Unlike the blocking form, a failure here, such as a SOAP fault or a network error,
            ' is not thrown to the caller. It arrives as Error on ACUpPGUserCompleted.
            Me.InvokeAsync("ACUpPGUser", New Object() {prfs}, Me.ACUpPGUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnACUpPGUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.ACUpPGUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ACUpPGUserCompleted(Me, New ACUpPGUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/AddNewUser", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddNewUser(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String) As DalnoRenResponse
            ' Seven values go by position: the admin credentials, then the new user's name and
            ' password, SYBEMEXCode, Flg as an integer and Td. Swapping AdminUser with NewUser still
            ' compiles, since both are strings, but sends the wrong credentials.
            Dim results() As Object = Me.Invoke("AddNewUser", New Object() {AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td})
            ' The returned DalnoRenResponse is passed straight to the caller without inspection.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddNewUserAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String)
            ' Flg is the only non-string argument and is written as an integer element; this
            ' overload adds Nothing as userState.
            Me.AddNewUserAsync(AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddNewUserAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal NewUser As String, ByVal NewPW As String, ByVal SYBEMEXCode As String, ByVal Flg As Integer, ByVal Td As String, ByVal userState As Object)
            If (Me.AddNewUserOperationCompleted Is Nothing) Then
                Me.AddNewUserOperationCompleted = AddressOf Me.OnAddNewUserOperationCompleted
            End If
            ' These seven values repeat the order of the blocking AddNewUser, so the two arrays
            ' have to change together.
            Me.InvokeAsync("AddNewUser", New Object() {AdminUser, AdminPW, NewUser, NewPW, SYBEMEXCode, Flg, Td}, Me.AddNewUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddNewUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddNewUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddNewUserCompleted(Me, New AddNewUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/AUCD", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AUCD(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String) As DalnoRenResponse
            ' Nineteen values go out in this order: the admin credentials, then Mamcode through
            ' proddesc. styr and edyr are Integers and eng is a Decimal, all written in invariant
            ' XML number format, so an eng of 1.6 is sent as 1.6 whatever the client culture. The
            ' other sixteen are strings, so a transposed pair of them still compiles.
            Dim results() As Object = Me.Invoke("AUCD", New Object() {AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc})
            ' The returned DalnoRenResponse is all the caller learns about the outcome, unless
            ' Invoke throws.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AUCDAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String)
            ' This overload only adds Nothing for userState, so its parameter list has to stay
            ' identical to the other two AUCD signatures.
            Me.AUCDAsync(AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AUCDAsync(ByVal AdminUser As String, ByVal AdminPW As String, ByVal Mamcode As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal ModDesc As String, ByVal Years As String, ByVal styr As Integer, ByVal edyr As Integer, ByVal eng As Decimal, ByVal prod As String, ByVal subpg As String, ByVal partn As String, ByVal xinfo1 As String, ByVal xinfo2 As String, ByVal xinfo3 As String, ByVal bsupp As String, ByVal proddesc As String, ByVal userState As Object)
            If (Me.AUCDOperationCompleted Is Nothing) Then
                Me.AUCDOperationCompleted = AddressOf Me.OnAUCDOperationCompleted
            End If
            ' The async array lists the same nineteen values in the same order as the blocking
            ' call, because the message layout comes from that method's parameters.
            Me.InvokeAsync("AUCD", New Object() {AdminUser, AdminPW, Mamcode, Manuf, Model, SModel, ModDesc, Years, styr, edyr, eng, prod, subpg, partn, xinfo1, xinfo2, xinfo3, bsupp, proddesc}, Me.AUCDOperationCompleted, userState)
        End Sub
        
        Private Sub OnAUCDOperationCompleted(ByVal arg As Object)
            If (Not (Me.AUCDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AUCDCompleted(Me, New AUCDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/CheckVersion", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersion(ByVal CV As String) As DalnoRenResponse
            ' Sends the single string CV and returns the server's DalnoRenResponse; this client
            ' code compares nothing itself.
            Dim results() As Object = Me.Invoke("CheckVersion", New Object() {CV})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckVersionAsync(ByVal CV As String)
            Me.CheckVersionAsync(CV, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckVersionAsync(ByVal CV As String, ByVal userState As Object)
            If (Me.CheckVersionOperationCompleted Is Nothing) Then
                Me.CheckVersionOperationCompleted = AddressOf Me.OnCheckVersionOperationCompleted
            End If
            ' The CheckVersionCompleted event fires only if a handler is attached before the reply
            ' comes back, so a handler attached later misses this call.
            Me.InvokeAsync("CheckVersion", New Object() {CV}, Me.CheckVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckVersionCompleted(Me, New CheckVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/CheckVersionEPS", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersionEPS(ByVal CV As String) As DalnoRenResponse
            ' This has the same shape as CheckVersion but a separate SOAPAction and wrapper
            ' element, so the server tells the two apart only by the operation name.
            Dim results() As Object = Me.Invoke("CheckVersionEPS", New Object() {CV})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckVersionEPSAsync(ByVal CV As String)
            Me.CheckVersionEPSAsync(CV, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckVersionEPSAsync(ByVal CV As String, ByVal userState As Object)
            If (Me.CheckVersionEPSOperationCompleted Is Nothing) Then
                Me.CheckVersionEPSOperationCompleted = AddressOf Me.OnCheckVersionEPSOperationCompleted
            End If
            ' It uses its own delegate field and event, so CheckVersion and CheckVersionEPS can be
            ' pending together without their results mixing.
            Me.InvokeAsync("CheckVersionEPS", New Object() {CV}, Me.CheckVersionEPSOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVersionEPSOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckVersionEPSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckVersionEPSCompleted(Me, New CheckVersionEPSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/CreateNote", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateNote(ByVal prfs As clsNotes) As DalnoRenResponse
            ' CreateNote and CreateNotePRT both take a clsNotes and return a DalnoRenResponse.
            ' They differ only in operation name, and therefore in SOAPAction and wrapper element.
            Dim results() As Object = Me.Invoke("CreateNote", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateNoteAsync(ByVal prfs As clsNotes)
            Me.CreateNoteAsync(prfs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateNoteAsync(ByVal prfs As clsNotes, ByVal userState As Object)
            If (Me.CreateNoteOperationCompleted Is Nothing) Then
                Me.CreateNoteOperationCompleted = AddressOf Me.OnCreateNoteOperationCompleted
            End If
            Me.InvokeAsync("CreateNote", New Object() {prfs}, Me.CreateNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateNoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateNoteCompleted(Me, New CreateNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/CreateNotePRT", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateNotePRT(ByVal prfs As clsNotes) As DalnoRenResponse
            ' This takes the same clsNotes payload as CreateNote, so calling the wrong one of the
            ' two compiles and sends the note to the other operation.
            Dim results() As Object = Me.Invoke("CreateNotePRT", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateNotePRTAsync(ByVal prfs As clsNotes)
            Me.CreateNotePRTAsync(prfs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateNotePRTAsync(ByVal prfs As clsNotes, ByVal userState As Object)
            If (Me.CreateNotePRTOperationCompleted Is Nothing) Then
                Me.CreateNotePRTOperationCompleted = AddressOf Me.OnCreateNotePRTOperationCompleted
            End If
            Me.InvokeAsync("CreateNotePRT", New Object() {prfs}, Me.CreateNotePRTOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateNotePRTOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateNotePRTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateNotePRTCompleted(Me, New CreateNotePRTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/CreateQuery", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateQuery(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery) As DalnoRenResponse
            ' UserName and Password go out as string elements and prfs as a serialized clsQuery,
            ' in that order, inside the CreateQuery wrapper.
            Dim results() As Object = Me.Invoke("CreateQuery", New Object() {UserName, Password, prfs})
            ' The DalnoRenResponse comes back unchanged for the caller to read.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery)
            Me.CreateQueryAsync(UserName, Password, prfs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal prfs As clsQuery, ByVal userState As Object)
            If (Me.CreateQueryOperationCompleted Is Nothing) Then
                Me.CreateQueryOperationCompleted = AddressOf Me.OnCreateQueryOperationCompleted
            End If
            ' The credentials travel in the message body on each call; nothing in this class keeps
            ' them between calls.
            Me.InvokeAsync("CreateQuery", New Object() {UserName, Password, prfs}, Me.CreateQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateQueryOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateQueryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateQueryCompleted(Me, New CreateQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/CWREP", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CWREP(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer) As System.Data.DataSet
            ' Nine values go out. Lim is the only Integer and comes last, and the other eight are
            ' strings in the order shown. As with XGETT, the reply is rebuilt as a DataSet.
            Dim results() As Object = Me.Invoke("CWREP", New Object() {UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim})
            ' Element zero is the DataSet, whose tables come back in whatever layout the server's
            ' schema describes.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CWREPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer)
            Me.CWREPAsync(UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CWREPAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Sg As String, ByVal Mfg As String, ByVal modl As String, ByVal Supp As String, ByVal V As String, ByVal Lim As Integer, ByVal userState As Object)
            If (Me.CWREPOperationCompleted Is Nothing) Then
                Me.CWREPOperationCompleted = AddressOf Me.OnCWREPOperationCompleted
            End If
            ' The async form leaves the calling thread free while the DataSet reply is received
            ' and deserialized.
            Me.InvokeAsync("CWREP", New Object() {UserName, Password, Mamc, Sg, Mfg, modl, Supp, V, Lim}, Me.CWREPOperationCompleted, userState)
        End Sub
        
        Private Sub OnCWREPOperationCompleted(ByVal arg As Object)
            If (Not (Me.CWREPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CWREPCompleted(Me, New CWREPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/DelNote", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DelNote(ByVal note As clsDelNote) As DalnoRenResponse
            ' The element name here is note, not prfs as in the note-creating calls, because in
            ' the wrapped style each parameter name becomes its element name.
            Dim results() As Object = Me.Invoke("DelNote", New Object() {note})
            ' The result is the DalnoRenResponse read from the DelNoteResult element.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DelNoteAsync(ByVal note As clsDelNote)
            Me.DelNoteAsync(note, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DelNoteAsync(ByVal note As clsDelNote, ByVal userState As Object)
            If (Me.DelNoteOperationCompleted Is Nothing) Then
                Me.DelNoteOperationCompleted = AddressOf Me.OnDelNoteOperationCompleted
            End If
            ' As with the other operations, a failed DelNote started this way is reported through
            ' Error, not through an exception.
            Me.InvokeAsync("DelNote", New Object() {note}, Me.DelNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnDelNoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.DelNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DelNoteCompleted(Me, New DelNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.catalogservice.example/services/ACWeb/ECPFileHandling", RequestNamespace:="https://www.catalogservice.example/services/ACWeb/", ResponseNamespace:="https://www.catalogservice.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ECPFileHandling(ByVal UserName As String, ByVal Password As String, ByVal fName As String, ByVal ecpsec As String) As String
            ' Sends UserName, Password, fName and ecpsec as four string elements and blocks until
            ' the reply arrives; a fault is thrown as an exception.
            Dim results() As Object = Me.Invoke("ECPFileHandling", New Object() {UserName, Password, fName, ecpsec})
            ' CStr converts the first reply value, taken from the ECPFileHandlingResult element,
            ' into the returned string.
            Return CStr(results(0))
        End Function
        
    End Class
    
End Namespace
