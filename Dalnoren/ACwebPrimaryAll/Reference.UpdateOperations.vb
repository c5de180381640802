' Client-side SOAP proxy methods for a remote web service, written as part of a class derived from
' SoapHttpClientProtocol, together with the XML data types its messages carry. Every remote
' operation here has four members: a blocking function, two Async overloads and a private
' callback. The blocking function calls Invoke and casts the first result. The Async overloads
' start InvokeAsync with a callback delegate that is created once, on first use. The callback
' turns the base class's InvokeCompletedEventArgs into an operation-specific completed event.
' Results come back as a DataSet, a jagged string array, or a DalnoRenResponse whose concrete type
' is one of its XmlInclude subtypes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Dalnoren.ACWepSuppAll

Namespace Dalnoren.ACwebPrimaryAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' With Literal use and Wrapped style, the request body is one element named UpVrm in the
        ''' request namespace. It holds one child element per parameter, named exactly as the
        ''' parameter, so renaming Br or VRM here changes the XML that is sent. The first string is
        ''' the SOAPAction value sent with the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/UpVrm", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpVrm(ByVal Br As String, ByVal VRM As String) As DalnoRenResponse
            ' Invoke blocks until the response arrives. It looks up this method's serialization
            ' settings by the name passed in, so the string must match the function's own name. It
            ' writes the array elements in parameter order. A SOAP fault from the service is
            ' thrown here as a SoapException rather than returned as a response object.
            Dim results() As Object = Me.Invoke("UpVrm", New Object() {Br, VRM})
            ' The result is the first element of results. The declared type is abstract, so the
            ' object is one of the types listed in XmlInclude on DalnoRenResponse. Callers cast it
            ' to use anything beyond Success and TimeStamp.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so a handler cannot tell this
        ''' call apart from another one started the same way.
        ''' </summary>
        Public Overloads Sub UpVrmAsync(ByVal Br As String, ByVal VRM As String)
            Me.UpVrmAsync(Br, VRM, Nothing)
        End Sub
        
        Public Overloads Sub UpVrmAsync(ByVal Br As String, ByVal VRM As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and stored for
            ' reuse, so later calls do not create a new delegate. Each operation below repeats
            ' this pattern with its own field.
            If (Me.UpVrmOperationCompleted Is Nothing) Then
                Me.UpVrmOperationCompleted = AddressOf Me.OnUpVrmOperationCompleted
            End If
            ' InvokeAsync returns at once and sends the request in the background. Later it calls
            ' the stored callback with an InvokeCompletedEventArgs that carries the results, any
            ' error, the cancelled flag and userState. Failures are reported through that error
            ' value instead of being thrown from this call.
            Me.InvokeAsync("UpVrm", New Object() {Br, VRM}, Me.UpVrmOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the base class callback, which receives a plain Object, to the typed
        ''' UpVrmCompleted event that callers subscribe to.
        ''' </summary>
        Private Sub OnUpVrmOperationCompleted(ByVal arg As Object)
            ' UpVrmCompletedEvent is the hidden delegate field that Visual Basic creates for the
            ' UpVrmCompleted event. With no handler attached it is Nothing, and the completion is
            ' dropped without building event arguments.
            If (Not (Me.UpVrmCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands this callback an InvokeCompletedEventArgs, so the cast
                ' recovers the four values the typed arguments need.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through unchanged. Nothing
                ' here inspects Error, so a failed call still raises the event, and the handler
                ' must check Error and Cancelled before using the result.
                RaiseEvent UpVrmCompleted(Me, New UpVrmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes six strings, sent as elements UserName, Password, MAMc, VRM, Uc and Cdets in that
        ''' order. As with UpVrm, the answer is a DalnoRenResponse, and the caller must test its
        ''' subtype before reading anything beyond Success and TimeStamp.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/UpVRMerr", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpVRMerr(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String) As DalnoRenResponse
            ' The array order mirrors the parameter list. All six arguments are strings, so
            ' swapping two of them compiles, but the values would be sent under each other's
            ' element names.
            Dim results() As Object = Me.Invoke("UpVRMerr", New Object() {UserName, Password, MAMc, VRM, Uc, Cdets})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpVRMerrAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String)
            Me.UpVRMerrAsync(UserName, Password, MAMc, VRM, Uc, Cdets, Nothing)
        End Sub
        
        Public Overloads Sub UpVRMerrAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String, ByVal userState As Object)
            ' Uses its own delegate field and callback, so UpVRMerr completions are routed only to
            ' UpVRMerrCompleted and never to the UpVrm event.
            If (Me.UpVRMerrOperationCompleted Is Nothing) Then
                Me.UpVRMerrOperationCompleted = AddressOf Me.OnUpVRMerrOperationCompleted
            End If
            Me.InvokeAsync("UpVRMerr", New Object() {UserName, Password, MAMc, VRM, Uc, Cdets}, Me.UpVRMerrOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpVRMerrOperationCompleted(ByVal arg As Object)
            ' When nobody listens the event is skipped, and nothing in this class keeps the
            ' results of that call for later reading.
            If (Not (Me.UpVRMerrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpVRMerrCompleted(Me, New UpVRMerrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four string arguments. The response is read as DalnoRenResponse, as for UpVrm and
        ''' UpVRMerr, and needs the same cast.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/UPvrmQ", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPvrmQ(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String) As DalnoRenResponse
            ' Four strings, sent as UserName, Password, Nid and MAMr in this order and under those
            ' element names.
            Dim results() As Object = Me.Invoke("UPvrmQ", New Object() {UserName, Password, Nid, MAMr})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPvrmQAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String)
            Me.UPvrmQAsync(UserName, Password, Nid, MAMr, Nothing)
        End Sub
        
        Public Overloads Sub UPvrmQAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String, ByVal userState As Object)
            ' userState travels untouched to UPvrmQCompleted. A caller running several UPvrmQ
            ' calls at once can pass a distinct object per call and match each completion to its
            ' request.
            If (Me.UPvrmQOperationCompleted Is Nothing) Then
                Me.UPvrmQOperationCompleted = AddressOf Me.OnUPvrmQOperationCompleted
            End If
            Me.InvokeAsync("UPvrmQ", New Object() {UserName, Password, Nid, MAMr}, Me.UPvrmQOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPvrmQOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPvrmQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPvrmQCompleted(Me, New UPvrmQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a DataSet rather than a typed object. The DataSet is rebuilt from the schema and
        ''' data in the response, so table and column names are set by the service, and nothing in
        ''' this class checks them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/UseUniPart", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UseUniPart(ByVal SybemexCode As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("UseUniPart", New Object() {SybemexCode})
            ' If results(0) is Nothing, CType returns Nothing rather than throwing, so callers
            ' should test for Nothing before reading Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub UseUniPartAsync(ByVal SybemexCode As String)
            Me.UseUniPartAsync(SybemexCode, Nothing)
        End Sub
        
        Public Overloads Sub UseUniPartAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.UseUniPartOperationCompleted Is Nothing) Then
                Me.UseUniPartOperationCompleted = AddressOf Me.OnUseUniPartOperationCompleted
            End If
            ' The single argument is wrapped in a one-element array, and InvokeAsync matches it by
            ' position to the SybemexCode parameter.
            Me.InvokeAsync("UseUniPart", New Object() {SybemexCode}, Me.UseUniPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnUseUniPartOperationCompleted(ByVal arg As Object)
            If (Not (Me.UseUniPartCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UseUniPartCompleted(Me, New UseUniPartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments, so the request body is an empty WebGetMfg element in the request
        ''' namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/WebGetMfg", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetMfg() As System.Data.DataSet
            ' New Object(-1) {} creates an array with upper bound -1, that is, an empty array,
            ' matching the zero parameters of this function.
            Dim results() As Object = Me.Invoke("WebGetMfg", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetMfgAsync()
            Me.WebGetMfgAsync(Nothing)
        End Sub
        
        Public Overloads Sub WebGetMfgAsync(ByVal userState As Object)
            If (Me.WebGetMfgOperationCompleted Is Nothing) Then
                Me.WebGetMfgOperationCompleted = AddressOf Me.OnWebGetMfgOperationCompleted
            End If
            ' The async path sends the same empty array as the blocking path, because both are
            ' serialized against the same empty parameter list.
            Me.InvokeAsync("WebGetMfg", New Object(-1) {}, Me.WebGetMfgOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetMfgOperationCompleted(ByVal arg As Object)
            If (Not (Me.WebGetMfgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetMfgCompleted(Me, New WebGetMfgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' WebGetModel, WebGetSubModel and WebGetEng take a growing argument list: Manuf; then
        ''' Manuf and Model; then Manuf, Model and SubModel. The client keeps no state between these
        ''' calls, so each call must be given every argument again.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/WebGetModel", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetModel(ByVal Manuf As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WebGetModel", New Object() {Manuf})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetModelAsync(ByVal Manuf As String)
            Me.WebGetModelAsync(Manuf, Nothing)
        End Sub
        
        Public Overloads Sub WebGetModelAsync(ByVal Manuf As String, ByVal userState As Object)
            If (Me.WebGetModelOperationCompleted Is Nothing) Then
                Me.WebGetModelOperationCompleted = AddressOf Me.OnWebGetModelOperationCompleted
            End If
            ' Manuf is the only element in the request body; a Nothing value is simply not written
            ' as a child element.
            Me.InvokeAsync("WebGetModel", New Object() {Manuf}, Me.WebGetModelOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetModelOperationCompleted(ByVal arg As Object)
            If (Not (Me.WebGetModelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetModelCompleted(Me, New WebGetModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as WebGetModel with Model added as a second element after Manuf.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/WebGetSubModel", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetSubModel(ByVal Manuf As String, ByVal Model As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WebGetSubModel", New Object() {Manuf, Model})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetSubModelAsync(ByVal Manuf As String, ByVal Model As String)
            Me.WebGetSubModelAsync(Manuf, Model, Nothing)
        End Sub
        
        Public Overloads Sub WebGetSubModelAsync(ByVal Manuf As String, ByVal Model As String, ByVal userState As Object)
            If (Me.WebGetSubModelOperationCompleted Is Nothing) Then
                Me.WebGetSubModelOperationCompleted = AddressOf Me.OnWebGetSubModelOperationCompleted
            End If
            ' Arguments go in the order Manuf, Model, because InvokeAsync matches them to the
            ' parameter list by position.
            Me.InvokeAsync("WebGetSubModel", New Object() {Manuf, Model}, Me.WebGetSubModelOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetSubModelOperationCompleted(ByVal arg As Object)
            If (Not (Me.WebGetSubModelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetSubModelCompleted(Me, New WebGetSubModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings in the order Manuf, Model, SubModel; the result is again a DataSet whose
        ''' layout comes from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/WebGetEng", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetEng(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WebGetEng", New Object() {Manuf, Model, SubModel})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetEngAsync(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String)
            Me.WebGetEngAsync(Manuf, Model, SubModel, Nothing)
        End Sub
        
        Public Overloads Sub WebGetEngAsync(ByVal Manuf As String, ByVal Model As String, ByVal SubModel As String, ByVal userState As Object)
            If (Me.WebGetEngOperationCompleted Is Nothing) Then
                Me.WebGetEngOperationCompleted = AddressOf Me.OnWebGetEngOperationCompleted
            End If
            Me.InvokeAsync("WebGetEng", New Object() {Manuf, Model, SubModel}, Me.WebGetEngOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetEngOperationCompleted(ByVal arg As Object)
            If (Not (Me.WebGetEngCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetEngCompleted(Me, New WebGetEngCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One string argument named sec, sent as an element of that name, returning a DataSet like
        ''' the other lookups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/WebGetSInfo", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetSInfo(ByVal sec As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WebGetSInfo", New Object() {sec})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetSInfoAsync(ByVal sec As String)
            Me.WebGetSInfoAsync(sec, Nothing)
        End Sub
        
        Public Overloads Sub WebGetSInfoAsync(ByVal sec As String, ByVal userState As Object)
            If (Me.WebGetSInfoOperationCompleted Is Nothing) Then
                Me.WebGetSInfoOperationCompleted = AddressOf Me.OnWebGetSInfoOperationCompleted
            End If
            Me.InvokeAsync("WebGetSInfo", New Object() {sec}, Me.WebGetSInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetSInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.WebGetSInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WebGetSInfoCompleted(Me, New WebGetSInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XGGetSGM, XGETMGC and XGETT put UserName and Password first, ahead of the operation's
        ''' own code arguments. Nothing here stores the credentials, so they are sent again on every
        ''' call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/XGGetSGM", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XGGetSGM(ByVal UserName As String, ByVal Password As String, ByVal CC As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("XGGetSGM", New Object() {UserName, Password, CC})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub XGGetSGMAsync(ByVal UserName As String, ByVal Password As String, ByVal CC As String)
            Me.XGGetSGMAsync(UserName, Password, CC, Nothing)
        End Sub
        
        Public Overloads Sub XGGetSGMAsync(ByVal UserName As String, ByVal Password As String, ByVal CC As String, ByVal userState As Object)
            If (Me.XGGetSGMOperationCompleted Is Nothing) Then
                Me.XGGetSGMOperationCompleted = AddressOf Me.OnXGGetSGMOperationCompleted
            End If
            Me.InvokeAsync("XGGetSGM", New Object() {UserName, Password, CC}, Me.XGGetSGMOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGGetSGMOperationCompleted(ByVal arg As Object)
            If (Not (Me.XGGetSGMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGGetSGMCompleted(Me, New XGGetSGMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other lookups, this returns a jagged string array. The outer array's items
        ''' are elements named OneField, and each OneField holds elements named a, one per string,
        ''' at nesting level 1. For example, two OneField elements holding a elements x and y, then
        ''' z, give {{"x","y"},{"z"}}.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/XGGetGRP", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XGGetGRP(ByVal UserName As String, ByVal Password As String, ByVal MGC As String) As <System.Xml.Serialization.XmlArrayItemAttribute("OneField"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("a", IsNullable:=false, NestingLevel:=1)> String()()
            Dim results() As Object = Me.Invoke("XGGetGRP", New Object() {UserName, Password, MGC})
            ' The cast is straight to String()(). Response elements whose names differ from
            ' OneField and a are ignored by the serializer and do not appear in the array.
            Return CType(results(0),String()())
        End Function
        
        Public Overloads Sub XGGetGRPAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String)
            Me.XGGetGRPAsync(UserName, Password, MGC, Nothing)
        End Sub
        
        Public Overloads Sub XGGetGRPAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal userState As Object)
            If (Me.XGGetGRPOperationCompleted Is Nothing) Then
                Me.XGGetGRPOperationCompleted = AddressOf Me.OnXGGetGRPOperationCompleted
            End If
            ' The same three strings as the blocking call, in the same order, with userState
            ' passed through to XGGetGRPCompleted.
            Me.InvokeAsync("XGGetGRP", New Object() {UserName, Password, MGC}, Me.XGGetGRPOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGGetGRPOperationCompleted(ByVal arg As Object)
            If (Not (Me.XGGetGRPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGGetGRPCompleted(Me, New XGGetGRPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GLC is the third argument here, where XGGetGRP and XGETT use MGC. These names must match
        ''' the service exactly because they become element names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/XGETMGC", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XGETMGC(ByVal UserName As String, ByVal Password As String, ByVal GLC As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("XGETMGC", New Object() {UserName, Password, GLC})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub XGETMGCAsync(ByVal UserName As String, ByVal Password As String, ByVal GLC As String)
            Me.XGETMGCAsync(UserName, Password, GLC, Nothing)
        End Sub
        
        Public Overloads Sub XGETMGCAsync(ByVal UserName As String, ByVal Password As String, ByVal GLC As String, ByVal userState As Object)
            If (Me.XGETMGCOperationCompleted Is Nothing) Then
                Me.XGETMGCOperationCompleted = AddressOf Me.OnXGETMGCOperationCompleted
            End If
            Me.InvokeAsync("XGETMGC", New Object() {UserName, Password, GLC}, Me.XGETMGCOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGETMGCOperationCompleted(ByVal arg As Object)
            If (Not (Me.XGETMGCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGETMGCCompleted(Me, New XGETMGCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four arguments: the two credentials, then MGC and CC, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.cyrodor.co.uk/services/ACWeb/XGETT", RequestNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", ResponseNamespace:="https://www.cyrodor.co.uk/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function XGETT(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("XGETT", New Object() {UserName, Password, MGC, CC})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub XGETTAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String)
            Me.XGETTAsync(UserName, Password, MGC, CC, Nothing)
        End Sub
        
        Public Overloads Sub XGETTAsync(ByVal UserName As String, ByVal Password As String, ByVal MGC As String, ByVal CC As String, ByVal userState As Object)
            If (Me.XGETTOperationCompleted Is Nothing) Then
                Me.XGETTOperationCompleted = AddressOf Me.OnXGETTOperationCompleted
            End If
            ' Four-element array in parameter order; InvokeAsync pairs each value with the
            ' parameter at the same position.
            Me.InvokeAsync("XGETT", New Object() {UserName, Password, MGC, CC}, Me.XGETTOperationCompleted, userState)
        End Sub
        
        Private Sub OnXGETTOperationCompleted(ByVal arg As Object)
            If (Not (Me.XGETTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent XGETTCompleted(Me, New XGETTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base class method with the same signature and only forwards to it. The
        ''' pending call started with this userState is aborted, and its completed event is raised
        ''' with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing url returns False before any parsing is tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string, so
            ' callers must pass an absolute URL or handle that exception.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold: a localhost URL on a port below 1024, or a high port on
            ' any other host, falls through to False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Abstract base for the responses of UpVrm, UpVRMerr and UPvrmQ. Because it is MustInherit,
    ''' the serializer needs an xsi:type on the response naming UpdatePrefResponseStructure,
    ''' SYBEMEXError or VerInfo to create an instance. A response naming any other type fails to
    ''' deserialize until that type is added as a further XmlInclude.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UpdatePrefResponseStructure)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SYBEMEXError)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VerInfo)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public MustInherit Class DalnoRenResponse
        
        Private successField As Boolean
        
        Private timeStampField As Date
        
        ''' <summary>
        ''' Written as an XML attribute rather than a child element. A response without the
        ''' attribute leaves the Boolean default, False, so a missing flag reads the same as
        ''' failure.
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
        ''' Also an attribute, serialized as an xs:dateTime. If the service omits it, the value
        ''' stays at Date's default, midnight on 1 January of year 1, which callers can test to
        ''' detect that it is absent.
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
    ''' Holds five strings, written as child elements a, b, c, d and e in the service namespace; no
    ''' code in this class reads or checks them. It is the item type of clsSupUpdate.notes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class snote
        
        Private aField As String
        
        Private bField As String
        
        Private cField As String
        
        Private dField As String
        
        Private eField As String
        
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
    ''' Pairs an array of snote items with a single mamcode string. In XML the array becomes a notes
    ''' element with one snote child per item, and a Nothing array leaves the notes element out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsSupUpdate
        
        ''' <summary>
        ''' A plain array, not a list, so adding an item means building a new, larger array and
        ''' assigning it here.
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
    ''' One item of clsNotesUpdate.notes. V is an Integer, so it is always written, as 0 if never
    ''' set, while a Nothing Nid or Com is left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class note
        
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
    ''' Wraps an array of note in a notes element. Its items are note, not snote as in clsSupUpdate,
    ''' even though both properties share the name notes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsNotesUpdate
        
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
    ''' Seven strings written as child elements in declaration order: CustCode, UserID, VRM,
    ''' UserComm, RetXml, StatusF and SYBEMEXComm. Moving a property changes that order in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsVrmErrors
        
        Private custCodeField As String
        
        Private userIDField As String
        
        Private vRMField As String
        
        Private userCommField As String
        
        ''' <summary>
        ''' RetXml is a String, so any markup placed in it is written as escaped text inside the
        ''' RetXml element, not as nested XML, and comes back as the same string.
        ''' </summary>
        Private retXmlField As String
        
        ''' <summary>
        ''' StatusF is a free string, and nothing here limits which values it may hold.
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
    
    ''' <summary>
    ''' Shares CustCode, UserID, StatusF and SYBEMEXComm with clsVrmErrors but is a separate XML type.
    ''' The serializer does not convert one into the other, and the names in each must match the
    ''' service separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2102.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.cyrodor.co.uk/services/ACWeb/")>  _
    Public Class clsDataErrors
        
        Private custCodeField As String
        
        Private userIDField As String
        
        ''' <summary>
        ''' VehDet, PrtDet and Comm stand where clsVrmErrors has VRM, UserComm and RetXml. Because
        ''' declaration order sets element order, CustCode and UserID come first and StatusF and
        ''' SYBEMEXComm last in both types.
        ''' </summary>
        Private vehDetField As String
        
        Private prtDetField As String
        
        Private commField As String
        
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
    
End Namespace
