' Calls remote SOAP operations over HTTP and defines the XML-serializable types exchanged with
' them. Each operation has a blocking method that hands its arguments to Invoke and casts the
' first returned element. It also has asynchronous overloads that call InvokeAsync with a
' completion delegate kept per operation; that delegate repackages the completion data and raises
' the operation's Completed event. Requests and replies use document/literal wrapped SOAP, so
' argument names and their order decide the XML on the wire. The data classes are property bags
' whose names, XML attributes and array shapes fix the element layout, and DalnoRenResponse is an
' abstract base whose listed subclasses can appear wherever it is expected.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts a WebGetSubModel request without blocking; the result arrives later through the
        ''' WebGetSubModelCompleted event, usually on another thread or the caller's synchronization
        ''' context, not as a return value.
        ''' </summary>
        Public Overloads Sub WebGetSubModelAsync(ByVal Manuf As String, ByVal Model As String, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous call and stored, so
            ' later calls reuse the same delegate instead of building a new one each time.
            If (Me.WebGetSubModelOperationCompleted Is Nothing) Then
                Me.WebGetSubModelOperationCompleted = AddressOf Me.OnWebGetSubModelOperationCompleted
            End If
            ' Manuf and Model are placed in the array in parameter order, because the protocol
            ' maps them to request elements by position; userState is carried with the request,
            ' handed back in the event arguments, and is the key CancelAsync matches.
            Me.InvokeAsync("WebGetSubModel", New Object() {Manuf, Model}, Me.WebGetSubModelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback shared by every WebGetSubModel call on this client; it runs for
        ''' success, failure and cancellation alike.
        ''' </summary>
        Private Sub OnWebGetSubModelOperationCompleted(ByVal arg As Object)
            ' WebGetSubModelCompletedEvent is the event's backing delegate, so this only checks
            ' for subscribers; with none attached, the outcome of the call, including any error,
            ' is dropped without notice.
            If (Not (Me.WebGetSubModelCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes its callback an InvokeCompletedEventArgs, which bundles the
                ' result array, any exception, the cancel flag and the caller's userState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are forwarded unchanged, so a handler should read the result
                ' only when Error is Nothing and Cancelled is False.
                RaiseEvent WebGetSubModelCompleted(Me, New WebGetSubModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first argument is the SOAP action header. Literal use with Wrapped style sends
        ''' Manuf, Model and SubModel as child elements of a single WebGetEng element in the request
        ''' namespace, and the reply is expected wrapped the same way in the response namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-data.example/services/ACWeb/WebGetEng", RequestNamespace:="https://www.parts-data.example/services/ACWeb/", ResponseNamespace:="https://www.parts-data.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function WebGetEng(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String) As System.Data.DataSet
            ' Invoke looks up this method's SOAP settings by the name given here, so the string
            ' must stay equal to the method name; renaming one without the other breaks the call
            ' at run time, not at compile time.
            Dim results() As Object = Me.Invoke("WebGetEng", New Object() {Manuf, Model, SubModel})
            ' results(0) is the deserialized return value. A SOAP fault from the server is raised
            ' by Invoke as a SoapException before this line runs, and a reply that does not
            ' deserialize as a DataSet makes the cast throw.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so handlers see Nothing in UserState and cannot tell these
        ''' calls apart by that value.
        ''' </summary>
        Public Overloads Sub WebGetEngAsync(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String)
            Me.WebGetEngAsync(Manuf, Model, SubModel, Nothing)
        End Sub
        
        Public Overloads Sub WebGetEngAsync(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String, ByVal userState As Object)
            ' Same lazy, one-time creation of the completion delegate as for WebGetSubModel, kept
            ' in its own field so each operation's events stay separate.
            If (Me.WebGetEngOperationCompleted Is Nothing) Then
                Me.WebGetEngOperationCompleted = AddressOf Me.OnWebGetEngOperationCompleted
            End If
            ' The operation name, the argument order and the delegate must all belong to
            ' WebGetEng; mixing in another operation's delegate would raise the wrong event.
            Me.InvokeAsync("WebGetEng", New Object() {Manuf, Model, SubModel}, Me.WebGetEngOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the raw completion data for WebGetEng into WebGetEngCompletedEventArgs and raises
        ''' WebGetEngCompleted, but only when at least one handler is attached.
        ''' </summary>
        Private Sub OnWebGetEngOperationCompleted(ByVal arg As Object)
            If (Not (Me.WebGetEngCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync always supplies InvokeCompletedEventArgs to
                ' the callback it is given.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetEngCompleted(Me, New WebGetEngCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal binding as the other operations; the single sec argument becomes a
        ''' sec child element of the WebGetSInfo request element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-data.example/services/ACWeb/WebGetSInfo", RequestNamespace:="https://www.parts-data.example/services/ACWeb/", ResponseNamespace:="https://www.parts-data.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function WebGetSInfo(ByVal sec As String) As System.Data.DataSet
            ' A one-element array still has to be built, because Invoke always takes the arguments
            ' as an object array.
            Dim results() As Object = Me.Invoke("WebGetSInfo", New Object() {sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Overload without userState that forwards Nothing to the full overload below.
        ''' </summary>
        Public Overloads Sub WebGetSInfoAsync(ByVal sec As String)
            Me.WebGetSInfoAsync(sec, Nothing)
        End Sub
        
        Public Overloads Sub WebGetSInfoAsync(ByVal sec As String, ByVal userState As Object)
            ' The delegate field is filled on first use and then reused for every later
            ' WebGetSInfo call from this instance.
            If (Me.WebGetSInfoOperationCompleted Is Nothing) Then
                Me.WebGetSInfoOperationCompleted = AddressOf Me.OnWebGetSInfoOperationCompleted
            End If
            ' The operation name passed here must match WebGetSInfo exactly, as with the blocking
            ' call.
            Me.InvokeAsync("WebGetSInfo", New Object() {sec}, Me.WebGetSInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetSInfoOperationCompleted(ByVal arg As Object)
            ' Skips building the event arguments when WebGetSInfoCompleted has no handlers.
            If (Not (Me.WebGetSInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetSInfoCompleted(Me, New WebGetSInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XGGetSGM takes the user name and password as ordinary body arguments; the client keeps
        ''' no login state, so every call of this kind must supply them again.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-data.example/services/ACWeb/XGGetSGM", RequestNamespace:="https://www.parts-data.example/services/ACWeb/", ResponseNamespace:="https://www.parts-data.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function XGGetSGM(ByVal UserName As String, ByVal Password As String, ByVal CC As String) As System.Data.DataSet
            ' UserName, Password and CC go in that order; swapping them would send each value
            ' under the wrong element name.
            Dim results() As Object = Me.Invoke("XGGetSGM", New Object() {UserName, Password, CC})
            ' A DataSet reply is read from its XML form, schema and data together, by the
            ' serializer before the cast.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub XGGetSGMAsync(ByVal UserName As String, ByVal Password As String, ByVal CC As String)
            ' Convenience overload that sends the call with a Nothing userState.
            Me.XGGetSGMAsync(UserName, Password, CC, Nothing)
        End Sub
        
        Public Overloads Sub XGGetSGMAsync(ByVal UserName As String, ByVal Password As String, ByVal CC As String, ByVal userState As Object)
            ' Delegate created once per client instance for XGGetSGM completions.
            If (Me.XGGetSGMOperationCompleted Is Nothing) Then
                Me.XGGetSGMOperationCompleted = AddressOf Me.OnXGGetSGMOperationCompleted
            End If
            ' Arguments are passed in the same order as in the blocking XGGetSGM call.
            Me.InvokeAsync("XGGetSGM", New Object() {UserName, Password, CC}, Me.XGGetSGMOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGGetSGMOperationCompleted(ByVal arg As Object)
            ' Raises XGGetSGMCompleted only if something has subscribed to it.
            If (Not (Me.XGGetSGMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGGetSGMCompleted(Me, New XGGetSGMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return attributes describe a jagged array: each outer item is an element named
        ''' OneField, and each string inside it is an element named a at nesting level 1. IsNullable
        ''' false means a Nothing string is left out rather than written as a nil element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-data.example/services/ACWeb/XGGetGRP", RequestNamespace:="https://www.parts-data.example/services/ACWeb/", ResponseNamespace:="https://www.parts-data.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function XGGetGRP(ByVal UserName As String, ByVal Password As String, ByVal MGC As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"), System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            ' MGC takes the third position here, where XGGetSGM has CC.
            Dim results() As Object = Me.Invoke("XGGetGRP", New Object() {UserName, Password, MGC})
            ' For example, a result holding two OneField elements, the first with a elements x and
            ' y and the second with a single a element z, comes back as an outer array of length 2
            ' whose items have lengths 2 and 1.
            Return CType(results(0),String()())
        End Function
        
        Public Overloads Sub XGGetGRPAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String)
            ' Forwards to the full overload with Nothing as userState.
            Me.XGGetGRPAsync(UserName, Password, MGC, Nothing)
        End Sub
        
        Public Overloads Sub XGGetGRPAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal userState As Object)
            ' The lazily created delegate for XGGetGRP is kept separately from the other
            ' operations' delegates.
            If (Me.XGGetGRPOperationCompleted Is Nothing) Then
                Me.XGGetGRPOperationCompleted = AddressOf Me.OnXGGetGRPOperationCompleted
            End If
            ' The jagged result is not cast here; it reaches handlers inside
            ' XGGetGRPCompletedEventArgs.
            Me.InvokeAsync("XGGetGRP", New Object() {UserName, Password, MGC}, Me.XGGetGRPOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGGetGRPOperationCompleted(ByVal arg As Object)
            ' Does nothing unless XGGetGRPCompleted has a handler.
            If (Not (Me.XGGetGRPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGGetGRPCompleted(Me, New XGGetGRPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-argument operation; GLC is sent as a GLC element after UserName and Password
        ''' inside the XGETMGC wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-data.example/services/ACWeb/XGETMGC", RequestNamespace:="https://www.parts-data.example/services/ACWeb/", ResponseNamespace:="https://www.parts-data.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function XGETMGC(ByVal UserName As String, ByVal Password As String, ByVal GLC As String) As System.Data.DataSet
            ' The operation name string is the exact-case XGETMGC, which is also what selects this
            ' method's SOAP settings.
            Dim results() As Object = Me.Invoke("XGETMGC", New Object() {UserName, Password, GLC})
            ' Like the other DataSet operations, the reply is cast from the first slot of the
            ' result array.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub XGETMGCAsync(ByVal UserName As String, ByVal Password As String, ByVal GLC As String)
            ' Forwards with Nothing as userState.
            Me.XGETMGCAsync(UserName, Password, GLC, Nothing)
        End Sub
        
        Public Overloads Sub XGETMGCAsync(ByVal UserName As String, ByVal Password As String, ByVal GLC As String, ByVal userState As Object)
            ' The delegate for XGETMGC completions is made once and reused.
            If (Me.XGETMGCOperationCompleted Is Nothing) Then
                Me.XGETMGCOperationCompleted = AddressOf Me.OnXGETMGCOperationCompleted
            End If
            ' Credentials and GLC are sent in parameter order with the caller's userState.
            Me.InvokeAsync("XGETMGC", New Object() {UserName, Password, GLC}, Me.XGETMGCOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGETMGCOperationCompleted(ByVal arg As Object)
            ' Raises XGETMGCCompleted only when there are subscribers.
            If (Not (Me.XGETMGCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGETMGCCompleted(Me, New XGETMGCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only four-argument operation here: UserName, Password, MGC and CC, in that order, as
        ''' children of the XGETT element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.parts-data.example/services/ACWeb/XGETT", RequestNamespace:="https://www.parts-data.example/services/ACWeb/", ResponseNamespace:="https://www.parts-data.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function XGETT(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String) As System.Data.DataSet
            ' The array order must stay UserName, Password, MGC, CC to match the parameters.
            Dim results() As Object = Me.Invoke("XGETT", New Object() {UserName, Password, MGC, CC})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub XGETTAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String)
            ' Overload without userState that forwards Nothing.
            Me.XGETTAsync(UserName, Password, MGC, CC, Nothing)
        End Sub
        
        Public Overloads Sub XGETTAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String, ByVal userState As Object)
            ' The completion delegate for XGETT is stored after its first creation.
            If (Me.XGETTOperationCompleted Is Nothing) Then
                Me.XGETTOperationCompleted = AddressOf Me.OnXGETTOperationCompleted
            End If
            ' Starts XGETT asynchronously; the result comes back through XGETTCompleted.
            Me.InvokeAsync("XGETT", New Object() {UserName, Password, MGC, CC}, Me.XGETTOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGETTOperationCompleted(ByVal arg As Object)
            ' Raises XGETTCompleted only when at least one handler is attached.
            If (Not (Me.XGETTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGETTCompleted(Me, New XGETTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is protected; Shadows re-declares it as public so callers can
        ''' cancel a pending asynchronous call by the userState object they passed when starting it.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Reports whether a url points to the local machine on a port of 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing url returns False before the Uri constructor is reached, since that
            ' constructor throws on Nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for relative or malformed text, so only absolute
            ' urls get past this line.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Abstract base for response types. The XmlInclude attributes tell the serializer about
    ''' UpdatePrefResponseStructure, SYBEMEXError and VerInfo, so a value typed as this base can be
    ''' written or read as any of them through an xsi:type marker.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UpdatePrefResponseStructure)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SYBEMEXError)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VerInfo)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public MustInherit Class DalnoRenResponse
        
        ''' <summary>
        ''' Backing value for Success; False until set, which is also what an unset reply produces.
        ''' </summary>
        Private successField As Boolean
        
        ''' <summary>
        ''' Backing value for TimeStamp; Date.MinValue until set.
        ''' </summary>
        Private timeStampField As Date
        
        ''' <summary>
        ''' Serialized as an XML attribute on the response element rather than as a child element,
        ''' so it must be a simple value.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also an attribute; the Date is written in the serializer's date-time text form, and an
        ''' unset value is still sent as Date.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TimeStamp() As Date
            Get
                Return Me.timeStampField
            End Get
            Set
                Me.timeStampField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Five string properties serialized as child elements a through e in declaration order; a
    ''' property left as Nothing is omitted from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class snote
        
        Private aField As String
        
        Private bField As String
        
        Private cField As String
        
        Private dField As String
        
        Private eField As String
        
        ''' <summary>
        ''' Property order, not field order, sets the element order a, b, c, d, e in the XML.
        ''' </summary>
        Public Property a() As String
            Get
                Return Me.aField
            End Get
            Set
                Me.aField = value
            End Set
        End Property
        
        Public Property b() As String
            Get
                Return Me.bField
            End Get
            Set
                Me.bField = value
            End Set
        End Property
        
        Public Property c() As String
            Get
                Return Me.cField
            End Get
            Set
                Me.cField = value
            End Set
        End Property
        
        Public Property d() As String
            Get
                Return Me.dField
            End Get
            Set
                Me.dField = value
            End Set
        End Property
        
        Public Property e() As String
            Get
                Return Me.eField
            End Get
            Set
                Me.eField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs an array of snote with one mamcode string; the array becomes a notes element with one
    ''' snote child per item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsSupUpdate
        
        ''' <summary>
        ''' When Nothing, no notes element is written; an empty array writes an empty notes element.
        ''' </summary>
        Private notesField() As snote
        
        Private mamcodeField As String
        
        Public Property notes() As snote()
            Get
                Return Me.notesField
            End Get
            Set
                Me.notesField = value
            End Set
        End Property
        
        Public Property mamcode() As String
            Get
                Return Me.mamcodeField
            End Get
            Set
                Me.mamcodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A different XML type from snote: one Integer and two strings, written as V, Nid and Com
    ''' elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class note
        
        ''' <summary>
        ''' Value-typed, so V is always written; an unset value goes out as 0 rather than being left
        ''' out.
        ''' </summary>
        Private vField As Integer
        
        Private nidField As String
        
        Private comField As String
        
        Public Property V() As Integer
            Get
                Return Me.vField
            End Get
            Set
                Me.vField = value
            End Set
        End Property
        
        Public Property Nid() As String
            Get
                Return Me.nidField
            End Get
            Set
                Me.nidField = value
            End Set
        End Property
        
        Public Property Com() As String
            Get
                Return Me.comField
            End Get
            Set
                Me.comField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds an array of note, not snote, so it cannot carry the items of clsSupUpdate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsNotesUpdate
        
        ''' <summary>
        ''' Written as a notes element with one note child per item; Nothing omits the element.
        ''' </summary>
        Private notesField() As note
        
        Public Property notes() As note()
            Get
                Return Me.notesField
            End Get
            Set
                Me.notesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' clsVrmErrors and clsDataErrors share CustCode, UserID, StatusF and SYBEMEXComm but are distinct
    ''' XML types. A value of one cannot be sent where the other is expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsVrmErrors
        
        ''' <summary>
        ''' Elements are written in property order: CustCode, UserID, VRM, UserComm, RetXml,
        ''' StatusF, SYBEMEXComm.
        ''' </summary>
        Private custCodeField As String
        
        Private userIDField As String
        
        Private vRMField As String
        
        Private userCommField As String
        
        ''' <summary>
        ''' RetXml is a plain string, so any XML it holds travels as escaped text, not as nested
        ''' elements.
        ''' </summary>
        Private retXmlField As String
        
        Private statusFField As String
        
        Private sybeMexCommField As String
        
        Public Property CustCode() As String
            Get
                Return Me.custCodeField
            End Get
            Set
                Me.custCodeField = value
            End Set
        End Property
        
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        Public Property VRM() As String
            Get
                Return Me.vRMField
            End Get
            Set
                Me.vRMField = value
            End Set
        End Property
        
        Public Property UserComm() As String
            Get
                Return Me.userCommField
            End Get
            Set
                Me.userCommField = value
            End Set
        End Property
        
        Public Property RetXml() As String
            Get
                Return Me.retXmlField
            End Get
            Set
                Me.retXmlField = value
            End Set
        End Property
        
        Public Property StatusF() As String
            Get
                Return Me.statusFField
            End Get
            Set
                Me.statusFField = value
            End Set
        End Property
        
        Public Property SYBEMEXComm() As String
            Get
                Return Me.sybeMexCommField
            End Get
            Set
                Me.sybeMexCommField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsDataErrors
        
        ''' <summary>
        ''' Where clsVrmErrors has VRM, UserComm and RetXml, this type has VehDet, PrtDet and Comm,
        ''' between the same leading and trailing members.
        ''' </summary>
        Private custCodeField As String
        
        Private userIDField As String
        
        Private vehDetField As String
        
        Private prtDetField As String
        
        Private commField As String
        
        ''' <summary>
        ''' StatusF is free text here too; no values are checked or limited on this side.
        ''' </summary>
        Private statusFField As String
        
        Private sybeMexCommField As String
        
        Public Property CustCode() As String
            Get
                Return Me.custCodeField
            End Get
            Set
                Me.custCodeField = value
            End Set
        End Property
        
        Public Property UserID() As String
            Get
                Return Me.userIDField
            End Get
            Set
                Me.userIDField = value
            End Set
        End Property
        
        Public Property VehDet() As String
            Get
                Return Me.vehDetField
            End Get
            Set
                Me.vehDetField = value
            End Set
        End Property
        
        Public Property PrtDet() As String
            Get
                Return Me.prtDetField
            End Get
            Set
                Me.prtDetField = value
            End Set
        End Property
        
        Public Property Comm() As String
            Get
                Return Me.commField
            End Get
            Set
                Me.commField = value
            End Set
        End Property
        
        Public Property StatusF() As String
            Get
                Return Me.statusFField
            End Get
            Set
                Me.statusFField = value
            End Set
        End Property
        
        Public Property SYBEMEXComm() As String
            Get
                Return Me.sybeMexCommField
            End Get
            Set
                Me.sybeMexCommField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A name and email pair written as sname and email elements; either may be omitted when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class SuppEmail
        
        Private snameField As String
        
        Private emailField As String
        
        Public Property sname() As String
            Get
                Return Me.snameField
            End Get
            Set
                Me.snameField = value
            End Set
        End Property
        
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups a customer id with its list of SuppEmail entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsSuppEmail
        
        Private customerIDField As String
        
        ''' <summary>
        ''' Each item is written as a SuppEmail element inside an emails wrapper element.
        ''' </summary>
        Private emailsField() As SuppEmail
        
        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property
        
        Public Property emails() As SuppEmail()
            Get
                Return Me.emailsField
            End Get
            Set
                Me.emailsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Extends the SuppPref shape with SubGp and PS; the two are separate XML types, so one cannot
    ''' stand in for the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class SuppPrefs
        
        Private secCodeField As String
        
        ''' <summary>
        ''' Integer, so SPref is always sent and defaults to 0.
        ''' </summary>
        Private sPrefField As Integer
        
        Private subGpField As String
        
        Private psField As String
        
        Public Property SecCode() As String
            Get
                Return Me.secCodeField
            End Get
            Set
                Me.secCodeField = value
            End Set
        End Property
        
        Public Property SPref() As Integer
            Get
                Return Me.sPrefField
            End Get
            Set
                Me.sPrefField = value
            End Set
        End Property
        
        Public Property SubGp() As String
            Get
                Return Me.subGpField
            End Get
            Set
                Me.subGpField = value
            End Set
        End Property
        
        Public Property PS() As String
            Get
                Return Me.psField
            End Get
            Set
                Me.psField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Customer id plus an array of the four-member SuppPrefs items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsSuppPrefsNew
        
        Private customerIDField As String
        
        ''' <summary>
        ''' The array items are written as SuppPrefs elements inside a Prefs wrapper element.
        ''' </summary>
        Private prefsField() As SuppPrefs
        
        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property
        
        Public Property Prefs() As SuppPrefs()
            Get
                Return Me.prefsField
            End Get
            Set
                Me.prefsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Two-member preference: SecCode and an Integer SPref that is always serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class SuppPref
        
        Private secCodeField As String
        
        Private sPrefField As Integer
        
        Public Property SecCode() As String
            Get
                Return Me.secCodeField
            End Get
            Set
                Me.secCodeField = value
            End Set
        End Property
        
        Public Property SPref() As Integer
            Get
                Return Me.sPrefField
            End Get
            Set
                Me.sPrefField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as clsSuppPrefsNew, but its items are the two-member SuppPref type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsSuppPrefs
        
        Private customerIDField As String
        
        ''' <summary>
        ''' Items are written as SuppPref elements inside a Prefs wrapper element.
        ''' </summary>
        Private prefsField() As SuppPref
        
        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set
                Me.customerIDField = value
            End Set
        End Property
        
        Public Property Prefs() As SuppPref()
            Get
                Return Me.prefsField
            End Get
            Set
                Me.prefsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single Integer Nid; note.Nid is a String, so the two are not interchangeable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsDelNote
        
        ''' <summary>
        ''' Sent as 0 when unset, since an Integer member is always written.
        ''' </summary>
        Private nidField As Integer
        
        Public Property Nid() As Integer
            Get
                Return Me.nidField
            End Get
            Set
                Me.nidField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the same members as clsNotes plus a trailing Cd string. Yr, Es and V are value types
    ''' and are always written, so an unset query still sends 0 for each.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsQuery
        
        Private manField As String
        
        Private modelField As String
        
        Private smodField As String
        
        Private yrField As Integer
        
        ''' <summary>
        ''' Double, so fractional values such as 1.6 survive the XML round trip.
        ''' </summary>
        Private esField As Double
        
        Private comField As String
        
        Private vField As Integer
        
        Private secField As String
        
        Private partField As String
        
        Private mcField As String
        
        Private nvField As String
        
        ''' <summary>
        ''' Only clsQuery has Cd; it is written last, after Nv.
        ''' </summary>
        Private cdField As String
        
        Public Property Man() As String
            Get
                Return Me.manField
            End Get
            Set
                Me.manField = value
            End Set
        End Property
        
        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
            End Set
        End Property
        
        Public Property Smod() As String
            Get
                Return Me.smodField
            End Get
            Set
                Me.smodField = value
            End Set
        End Property
        
        Public Property Yr() As Integer
            Get
                Return Me.yrField
            End Get
            Set
                Me.yrField = value
            End Set
        End Property
        
        Public Property Es() As Double
            Get
                Return Me.esField
            End Get
            Set
                Me.esField = value
            End Set
        End Property
        
        Public Property Com() As String
            Get
                Return Me.comField
            End Get
            Set
                Me.comField = value
            End Set
        End Property
        
        Public Property V() As Integer
            Get
                Return Me.vField
            End Get
            Set
                Me.vField = value
            End Set
        End Property
        
        Public Property Sec() As String
            Get
                Return Me.secField
            End Get
            Set
                Me.secField = value
            End Set
        End Property
        
        Public Property Part() As String
            Get
                Return Me.partField
            End Get
            Set
                Me.partField = value
            End Set
        End Property
        
        Public Property Mc() As String
            Get
                Return Me.mcField
            End Get
            Set
                Me.mcField = value
            End Set
        End Property
        
        Public Property Nv() As String
            Get
                Return Me.nvField
            End Get
            Set
                Me.nvField = value
            End Set
        End Property
        
        Public Property Cd() As String
            Get
                Return Me.cdField
            End Get
            Set
                Me.cdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Matches clsQuery member for member except that it has no Cd, so the XML types differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsNotes
        
        Private manField As String
        
        Private modelField As String
        
        Private smodField As String
        
        ''' <summary>
        ''' Integer Yr is written even when unset, as 0.
        ''' </summary>
        Private yrField As Integer
        
        Private esField As Double
        
        Private comField As String
        
        Private vField As Integer
        
        Private secField As String
        
        Private partField As String
        
        Private mcField As String
        
        Private nvField As String
        
        Public Property Man() As String
            Get
                Return Me.manField
            End Get
            Set
                Me.manField = value
            End Set
        End Property
        
        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
            End Set
        End Property
        
        Public Property Smod() As String
            Get
                Return Me.smodField
            End Get
            Set
                Me.smodField = value
            End Set
        End Property
        
        Public Property Yr() As Integer
            Get
                Return Me.yrField
            End Get
            Set
                Me.yrField = value
            End Set
        End Property
        
        Public Property Es() As Double
            Get
                Return Me.esField
            End Get
            Set
                Me.esField = value
            End Set
        End Property
        
        Public Property Com() As String
            Get
                Return Me.comField
            End Get
            Set
                Me.comField = value
            End Set
        End Property
        
        Public Property V() As Integer
            Get
                Return Me.vField
            End Get
            Set
                Me.vField = value
            End Set
        End Property
        
        Public Property Sec() As String
            Get
                Return Me.secField
            End Get
            Set
                Me.secField = value
            End Set
        End Property
        
        Public Property Part() As String
            Get
                Return Me.partField
            End Get
            Set
                Me.partField = value
            End Set
        End Property
        
        Public Property Mc() As String
            Get
                Return Me.mcField
            End Get
            Set
                Me.mcField = value
            End Set
        End Property
        
        Public Property Nv() As String
            Get
                Return Me.nvField
            End Get
            Set
                Me.nvField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Four string elements written in the order a, b, mamcode, c, because mamcode is declared
    ''' between b and c.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class pg
        
        Private aField As String
        
        Private bField As String
        
        Private mamcodeField As String
        
        Private cField As String
        
        Public Property a() As String
            Get
                Return Me.aField
            End Get
            Set
                Me.aField = value
            End Set
        End Property
        
        Public Property b() As String
            Get
                Return Me.bField
            End Get
            Set
                Me.bField = value
            End Set
        End Property
        
        Public Property mamcode() As String
            Get
                Return Me.mamcodeField
            End Get
            Set
                Me.mamcodeField = value
            End Set
        End Property
        
        Public Property c() As String
            Get
                Return Me.cField
            End Get
            Set
                Me.cField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds an array of pg, written as a pgs element with one pg child per item; Nothing omits the
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class clsProdGrp
        
        Private pgsField() As pg
        
        Public Property pgs() As pg()
            Get
                Return Me.pgsField
            End Get
            Set
                Me.pgsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mixes layouts: spg is a flat run of repeated elements, err is a child element, and pg is an
    ''' attribute on the PGType element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class PGType
        
        ''' <summary>
        ''' Backing array for spg; Nothing writes no spg elements at all.
        ''' </summary>
        Private spgField() As String
        
        Private errField As String
        
        Private pgField As String
        
        ''' <summary>
        ''' XmlElement on an array drops the wrapper element, so three values produce three sibling
        ''' spg elements directly under PGType.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("spg")>  _
        Public Property spg() As String()
            Get
                Return Me.spgField
            End Get
            Set
                Me.spgField = value
            End Set
        End Property
        
        Public Property err() As String
            Get
                Return Me.errField
            End Get
            Set
                Me.errField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A string attribute named pg; it shares the name of the pg class but holds only text.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property pg() As String
            Get
                Return Me.pgField
            End Get
            Set
                Me.pgField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Concrete response that adds Updated and Description elements after the Success and TimeStamp
    ''' attributes it inherits; it is one of the types DalnoRenResponse lists for inclusion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.parts-data.example/services/ACWeb/")>  _
    Public Class UpdatePrefResponseStructure
        Inherits Dalnoren.ACWepSuppAll.DalnoRenResponse
        
        ''' <summary>
        ''' Separate from the inherited Success flag; both are Booleans, and both default to False.
        ''' </summary>
        Private updatedField As Boolean
        
        Private descriptionField As String
        
        Public Property Updated() As Boolean
            Get
                Return Me.updatedField
            End Get
            Set
                Me.updatedField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class

End Namespace
