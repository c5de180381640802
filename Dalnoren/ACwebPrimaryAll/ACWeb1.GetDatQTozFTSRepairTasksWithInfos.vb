' Client-side SOAP proxy methods that send each call to a remote web service and hand back its
' DataSet or XmlNode result. Every web method follows the same three-part path: a blocking
' function passes its arguments to Invoke and casts the single returned value; a pair of Async
' subs starts the same call with InvokeAsync and a lazily created callback; and an
' On…OperationCompleted handler turns the finished call into a typed Completed event. The callback
' fields and event backing fields are shared class state, reused by every call to the same web
' method on one instance. Callers must attach a Completed handler before starting an Async call if
' they want its result.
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
        
        ''' <summary>
        ''' Runs once per finished GetDataSubGrp async call and is the callback that the matching
        ''' Async sub hands to InvokeAsync. It does no work of its own beyond repackaging the
        ''' outcome, so any change to how results reach callers belongs in the typed event args
        ''' class, not here.
        ''' </summary>
        Private Sub OnGetDataSubGrpOperationCompleted(ByVal arg As Object)
            ' GetDataSubGrpCompletedEvent is the hidden backing field Visual Basic creates for the
            ' GetDataSubGrpCompleted event, and it is Nothing while no handler is attached.
            ' Testing it first skips building the event args when nobody listens, so the result of
            ' that call is simply dropped.
            If (Not (Me.GetDataSubGrpCompletedEvent) Is Nothing) Then
                ' The protocol class always passes its own InvokeCompletedEventArgs to this
                ' callback, so the cast only widens access to Results, Error, Cancelled and
                ' UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed or cancelled call does not throw here; its exception and cancel flag
                ' travel inside the new args, and the userState given to the Async sub comes back
                ' unchanged so a handler can tell overlapping calls apart.
                RaiseEvent GetDataSubGrpCompleted(Me, New GetDataSubGrpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The first argument is the SOAPAction header value, and both namespaces qualify the
        ''' request and response wrapper elements. With Literal use and Wrapped style the request is
        ''' one element named after the web method, holding one child element per parameter, named
        ''' after the Visual Basic parameter name. Renaming any parameter of this function therefore
        ''' changes the XML sent to the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetDatQ", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatQ(ByVal UserName As String, ByVal Password As String, ByVal V As String) As System.Data.DataSet
            ' Invoke finds the method metadata by this exact name string, so it must equal the
            ' function's own name. The array is serialized by position against the parameter list,
            ' so the order here must match the signature: UserName, Password, V.
            Dim results() As Object = Me.Invoke("GetDatQ", New Object() {UserName, Password, V})
            ' The first entry of the returned array is the web method's return value; with no
            ' ByRef parameters there are no further entries. A Nothing result passes through CType
            ' as Nothing, so callers should be ready for a missing DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Convenience overload that starts the call with no userState; use the longer overload
        ''' when several GetDatQ calls may be in flight at once and the handler must know which one
        ''' finished.
        ''' </summary>
        Public Overloads Sub GetDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal V As String)
            Me.GetDatQAsync(UserName, Password, V, Nothing)
        End Sub

        ''' <summary>
        ''' Returns as soon as the request is started; the outcome arrives only through the
        ''' GetDatQCompleted event, so subscribe before calling.
        ''' </summary>
        Public Overloads Sub GetDatQAsync(ByVal UserName As String, ByVal Password As String, ByVal V As String, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in this field, so all GetDatQ
            ' calls on the same instance share one delegate instead of allocating a new one each
            ' time.
            If (Me.GetDatQOperationCompleted Is Nothing) Then
                Me.GetDatQOperationCompleted = AddressOf Me.OnGetDatQOperationCompleted
            End If
            ' The argument array must list the same values, in the same order, as the blocking
            ' GetDatQ, since both are serialized against the same method metadata.
            Me.InvokeAsync("GetDatQ", New Object() {UserName, Password, V}, Me.GetDatQOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Same repackaging as the other completion handlers, raising GetDatQCompleted with a
        ''' GetDatQCompletedEventArgs built from the finished call.
        ''' </summary>
        Private Sub OnGetDatQOperationCompleted(ByVal arg As Object)
            ' Nothing here means no GetDatQCompleted handler is attached, and the finished call's
            ' data is discarded.
            If (Not (Me.GetDatQCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are copied as they are, so a handler should check them
                ' before reading the result.
                RaiseEvent GetDatQCompleted(Me, New GetDatQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Unlike GetDatQ, this web method takes no credentials among its parameters; the request
        ''' wrapper holds only SysNo and Sec elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetExDets", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExDets(ByVal SysNo As String, ByVal Sec As String) As System.Data.DataSet
            ' Two values in signature order, SysNo then Sec; swapping them would still serialize,
            ' but each would go out under the other's element name.
            Dim results() As Object = Me.Invoke("GetExDets", New Object() {SysNo, Sec})
            ' Returns Nothing if the service sent back no DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetExDets with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetExDetsAsync(ByVal SysNo As String, ByVal Sec As String)
            Me.GetExDetsAsync(SysNo, Sec, Nothing)
        End Sub

        ''' <summary>
        ''' The result is delivered only through GetExDetsCompleted.
        ''' </summary>
        Public Overloads Sub GetExDetsAsync(ByVal SysNo As String, ByVal Sec As String, ByVal userState As Object)
            ' Lazily creates and caches the GetExDets callback, shared by every GetExDets call on
            ' this instance.
            If (Me.GetExDetsOperationCompleted Is Nothing) Then
                Me.GetExDetsOperationCompleted = AddressOf Me.OnGetExDetsOperationCompleted
            End If
            ' Keep this array identical in content and order to the one in GetExDets.
            Me.InvokeAsync("GetExDets", New Object() {SysNo, Sec}, Me.GetExDetsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetExDets call into a GetExDetsCompleted event.
        ''' </summary>
        Private Sub OnGetExDetsOperationCompleted(ByVal arg As Object)
            ' Skips the event when no GetExDetsCompleted handler is attached.
            If (Not (Me.GetExDetsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array on, with Error, Cancelled and the caller's
                ' userState.
                RaiseEvent GetExDetsCompleted(Me, New GetExDetsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The only method here whose result is an XmlNode rather than a DataSet, so the response
        ''' body is handed over as raw XML for the caller to read. Its password parameter is spelled
        ''' PassWord, and because Wrapped style names each element after the parameter, that
        ''' spelling is what the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetGroups", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroups(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String) As System.Xml.XmlNode
            ' Nine values in signature order; engs is the only non-string and is serialized as an
            ' XML double, so a whole number such as 2 goes out as a numeric value rather than
            ' text.
            Dim results() As Object = Me.Invoke("GetGroups", New Object() {UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel})
            ' The cast yields the XML node itself; no conversion to a DataSet happens on this
            ' side.
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        ''' <summary>
        ''' Starts GetGroups with a Nothing userState, forwarding all nine values unchanged.
        ''' </summary>
        Public Overloads Sub GetGroupsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String)
            Me.GetGroupsAsync(UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel, Nothing)
        End Sub

        ''' <summary>
        ''' The outcome arrives only through GetGroupsCompleted.
        ''' </summary>
        Public Overloads Sub GetGroupsAsync(ByVal UserName As String, ByVal PassWord As String, ByVal mamcode As String, ByVal manuf As String, ByVal model As String, ByVal smodel As String, ByVal engs As Double, ByVal styr As String, ByVal fuel As String, ByVal userState As Object)
            ' The GetGroups callback is created once and reused for later calls on this instance.
            If (Me.GetGroupsOperationCompleted Is Nothing) Then
                Me.GetGroupsOperationCompleted = AddressOf Me.OnGetGroupsOperationCompleted
            End If
            ' Must carry the same nine values in the same order as the blocking GetGroups.
            Me.InvokeAsync("GetGroups", New Object() {UserName, PassWord, mamcode, manuf, model, smodel, engs, styr, fuel}, Me.GetGroupsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetGroups call into a GetGroupsCompleted event.
        ''' </summary>
        Private Sub OnGetGroupsOperationCompleted(ByVal arg As Object)
            ' With no GetGroupsCompleted handler attached, the returned XML is dropped.
            If (Not (Me.GetGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array still holds the XmlNode as its first entry; Error and
                ' Cancelled go along with it.
                RaiseEvent GetGroupsCompleted(Me, New GetGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes a single string and returns a DataSet; the request element for it is named
        ''' SYBEMEXCode, exactly as the parameter is spelled.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetHOCode", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHOCode(ByVal SYBEMEXCode As String) As System.Data.DataSet
            ' A one-element array, because the web method has one parameter.
            Dim results() As Object = Me.Invoke("GetHOCode", New Object() {SYBEMEXCode})
            ' Returns Nothing when the service sends no DataSet back.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetHOCode with no userState.
        ''' </summary>
        Public Overloads Sub GetHOCodeAsync(ByVal SYBEMEXCode As String)
            Me.GetHOCodeAsync(SYBEMEXCode, Nothing)
        End Sub

        ''' <summary>
        ''' Results arrive only through GetHOCodeCompleted.
        ''' </summary>
        Public Overloads Sub GetHOCodeAsync(ByVal SYBEMEXCode As String, ByVal userState As Object)
            ' Caches the GetHOCode callback on first use.
            If (Me.GetHOCodeOperationCompleted Is Nothing) Then
                Me.GetHOCodeOperationCompleted = AddressOf Me.OnGetHOCodeOperationCompleted
            End If
            ' Sends the same single value as the blocking GetHOCode.
            Me.InvokeAsync("GetHOCode", New Object() {SYBEMEXCode}, Me.GetHOCodeOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetHOCode call into a GetHOCodeCompleted event.
        ''' </summary>
        Private Sub OnGetHOCodeOperationCompleted(ByVal arg As Object)
            ' No handler attached means nothing is raised.
            If (Not (Me.GetHOCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies Results, Error, Cancelled and userState into the typed args.
                RaiseEvent GetHOCodeCompleted(Me, New GetHOCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Its credential parameters are named UName and PWord, not UserName and Password as in
        ''' GetDatQ, so the server sees different element names for this method; keep these
        ''' spellings when editing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetLoginDEC", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLoginDEC(ByVal UName As String, ByVal PWord As String) As System.Data.DataSet
            ' Two values, UName first and PWord second, matching the signature order.
            Dim results() As Object = Me.Invoke("GetLoginDEC", New Object() {UName, PWord})
            ' Returns the DataSet from the response, or Nothing if none came back.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetLoginDEC with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal PWord As String)
            Me.GetLoginDECAsync(UName, PWord, Nothing)
        End Sub

        ''' <summary>
        ''' The outcome is reported only through GetLoginDECCompleted.
        ''' </summary>
        Public Overloads Sub GetLoginDECAsync(ByVal UName As String, ByVal PWord As String, ByVal userState As Object)
            ' Creates the GetLoginDEC callback on first use and reuses it afterwards.
            If (Me.GetLoginDECOperationCompleted Is Nothing) Then
                Me.GetLoginDECOperationCompleted = AddressOf Me.OnGetLoginDECOperationCompleted
            End If
            ' Same two values in the same order as the blocking GetLoginDEC.
            Me.InvokeAsync("GetLoginDEC", New Object() {UName, PWord}, Me.GetLoginDECOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetLoginDEC call into a GetLoginDECCompleted event.
        ''' </summary>
        Private Sub OnGetLoginDECOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.GetLoginDECCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Error and Cancelled through, so handlers must check them before using the
                ' result.
                RaiseEvent GetLoginDECCompleted(Me, New GetLoginDECCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' One string parameter, sent as an element named Vid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetNew", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNew(ByVal Vid As String) As System.Data.DataSet
            ' A one-element array matching the single parameter.
            Dim results() As Object = Me.Invoke("GetNew", New Object() {Vid})
            ' Returns Nothing if no DataSet is in the response.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetNew with no userState.
        ''' </summary>
        Public Overloads Sub GetNewAsync(ByVal Vid As String)
            Me.GetNewAsync(Vid, Nothing)
        End Sub

        ''' <summary>
        ''' The result is delivered only through GetNewCompleted.
        ''' </summary>
        Public Overloads Sub GetNewAsync(ByVal Vid As String, ByVal userState As Object)
            ' Lazily creates the GetNew callback.
            If (Me.GetNewOperationCompleted Is Nothing) Then
                Me.GetNewOperationCompleted = AddressOf Me.OnGetNewOperationCompleted
            End If
            ' Keep this array the same as in the blocking GetNew.
            Me.InvokeAsync("GetNew", New Object() {Vid}, Me.GetNewOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetNew call into a GetNewCompleted event.
        ''' </summary>
        Private Sub OnGetNewOperationCompleted(ByVal arg As Object)
            ' No GetNewCompleted handler means the result is discarded.
            If (Not (Me.GetNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the call's outcome and userState into GetNewCompletedEventArgs.
                RaiseEvent GetNewCompleted(Me, New GetNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Mixes strings and Integers: V and St are serialized as XML ints, so the service receives
        ''' numbers for them and text for Mc and Pg.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetNote", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNote(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String) As System.Data.DataSet
            ' Four values in signature order: Mc, V, St, Pg; the two Integers sit in the middle.
            Dim results() As Object = Me.Invoke("GetNote", New Object() {Mc, V, St, Pg})
            ' Returns Nothing if the response has no DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetNote with a Nothing userState.
        ''' </summary>
        Public Overloads Sub GetNoteAsync(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String)
            Me.GetNoteAsync(Mc, V, St, Pg, Nothing)
        End Sub

        ''' <summary>
        ''' The outcome is reported only through GetNoteCompleted.
        ''' </summary>
        Public Overloads Sub GetNoteAsync(ByVal Mc As String, ByVal V As Integer, ByVal St As Integer, ByVal Pg As String, ByVal userState As Object)
            ' Creates the GetNote callback once per instance.
            If (Me.GetNoteOperationCompleted Is Nothing) Then
                Me.GetNoteOperationCompleted = AddressOf Me.OnGetNoteOperationCompleted
            End If
            ' Must list Mc, V, St and Pg in the same order as the blocking GetNote.
            Me.InvokeAsync("GetNote", New Object() {Mc, V, St, Pg}, Me.GetNoteOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetNote call into a GetNoteCompleted event.
        ''' </summary>
        Private Sub OnGetNoteOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is attached.
            If (Not (Me.GetNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and userState are copied along with Results.
                RaiseEvent GetNoteCompleted(Me, New GetNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sent with its own SOAPAction and method name; GetPartsData3, GetPartsData4 and
        ''' GetPartsDataLJune are separate web methods, not overloads of this one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsData", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Nine values in this order: SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode,
            ' Ft. GetPartsDataLJune takes the same nine. GetPartsData3 drops Ft, and GetPartsData4
            ' also drops EdYr, so keep each array matched to its own signature when editing.
            Dim results() As Object = Me.Invoke("GetPartsData", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Returns the DataSet from the response, or Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetPartsData with no userState, forwarding all nine values.
        ''' </summary>
        Public Overloads Sub GetPartsDataAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub

        ''' <summary>
        ''' The result is delivered only through GetPartsDataCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' Caches the GetPartsData callback on first use.
            If (Me.GetPartsDataOperationCompleted Is Nothing) Then
                Me.GetPartsDataOperationCompleted = AddressOf Me.OnGetPartsDataOperationCompleted
            End If
            ' Same nine values in the same order as the blocking GetPartsData.
            Me.InvokeAsync("GetPartsData", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetPartsData call into a GetPartsDataCompleted event.
        ''' </summary>
        Private Sub OnGetPartsDataOperationCompleted(ByVal arg As Object)
            ' No handler attached means no event.
            If (Not (Me.GetPartsDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and userState into the typed args.
                RaiseEvent GetPartsDataCompleted(Me, New GetPartsDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Differs from GetPartsData only by lacking Ft, and by its method name and SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsData3", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData3(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' Eight values; there is no Ft, so SybemexCode is last.
            Dim results() As Object = Me.Invoke("GetPartsData3", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode})
            ' Returns Nothing when no DataSet is sent back.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetPartsData3 with no userState.
        ''' </summary>
        Public Overloads Sub GetPartsData3Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String)
            Me.GetPartsData3Async(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Nothing)
        End Sub

        ''' <summary>
        ''' The outcome arrives only through GetPartsData3Completed.
        ''' </summary>
        Public Overloads Sub GetPartsData3Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            ' Creates the GetPartsData3 callback once per instance.
            If (Me.GetPartsData3OperationCompleted Is Nothing) Then
                Me.GetPartsData3OperationCompleted = AddressOf Me.OnGetPartsData3OperationCompleted
            End If
            ' Eight values, ending with SybemexCode, exactly as in the blocking GetPartsData3.
            Me.InvokeAsync("GetPartsData3", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode}, Me.GetPartsData3OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetPartsData3 call into a GetPartsData3Completed event.
        ''' </summary>
        Private Sub OnGetPartsData3OperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.GetPartsData3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the call's outcome into GetPartsData3CompletedEventArgs.
                RaiseEvent GetPartsData3Completed(Me, New GetPartsData3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Has neither EdYr nor Ft, so a caller moving from GetPartsData3 must drop the EdYr
        ''' argument too.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsData4", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsData4(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String) As System.Data.DataSet
            ' Seven values; there is no EdYr and no Ft, so SybemexCode follows StYr directly.
            Dim results() As Object = Me.Invoke("GetPartsData4", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode})
            ' Returns the response's DataSet, or Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetPartsData4 with no userState.
        ''' </summary>
        Public Overloads Sub GetPartsData4Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String)
            Me.GetPartsData4Async(SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode, Nothing)
        End Sub

        ''' <summary>
        ''' The result is delivered only through GetPartsData4Completed.
        ''' </summary>
        Public Overloads Sub GetPartsData4Async(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal SybemexCode As String, ByVal userState As Object)
            ' Lazily creates the GetPartsData4 callback.
            If (Me.GetPartsData4OperationCompleted Is Nothing) Then
                Me.GetPartsData4OperationCompleted = AddressOf Me.OnGetPartsData4OperationCompleted
            End If
            ' Seven values, with SybemexCode straight after StYr as in the blocking GetPartsData4.
            Me.InvokeAsync("GetPartsData4", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, SybemexCode}, Me.GetPartsData4OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetPartsData4 call into a GetPartsData4Completed event.
        ''' </summary>
        Private Sub OnGetPartsData4OperationCompleted(ByVal arg As Object)
            ' No handler attached means the result is dropped.
            If (Not (Me.GetPartsData4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and userState go along with Results.
                RaiseEvent GetPartsData4Completed(Me, New GetPartsData4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes the same nine parameters as GetPartsData; only the method name and SOAPAction tell
        ''' the two apart on the wire, so keep both strings matched to this function's name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/GetPartsDataLJune", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsDataLJune(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String) As System.Data.DataSet
            ' Invoke is called with GetPartsDataLJune, not GetPartsData; reusing the other name
            ' here would send the call to GetPartsData.
            Dim results() As Object = Me.Invoke("GetPartsDataLJune", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft})
            ' Returns Nothing if no DataSet comes back.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts GetPartsDataLJune with no userState.
        ''' </summary>
        Public Overloads Sub GetPartsDataLJuneAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String)
            Me.GetPartsDataLJuneAsync(SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft, Nothing)
        End Sub

        ''' <summary>
        ''' Results arrive only through GetPartsDataLJuneCompleted.
        ''' </summary>
        Public Overloads Sub GetPartsDataLJuneAsync(ByVal SubPg As String, ByVal Manuf As String, ByVal Model As String, ByVal SModel As String, ByVal EngS As Double, ByVal StYr As String, ByVal EdYr As String, ByVal SybemexCode As String, ByVal Ft As String, ByVal userState As Object)
            ' Creates the GetPartsDataLJune callback once per instance.
            If (Me.GetPartsDataLJuneOperationCompleted Is Nothing) Then
                Me.GetPartsDataLJuneOperationCompleted = AddressOf Me.OnGetPartsDataLJuneOperationCompleted
            End If
            ' Same nine values in the same order as the blocking GetPartsDataLJune.
            Me.InvokeAsync("GetPartsDataLJune", New Object() {SubPg, Manuf, Model, SModel, EngS, StYr, EdYr, SybemexCode, Ft}, Me.GetPartsDataLJuneOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished GetPartsDataLJune call into a GetPartsDataLJuneCompleted event.
        ''' </summary>
        Private Sub OnGetPartsDataLJuneOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is attached.
            If (Not (Me.GetPartsDataLJuneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies Results, Error, Cancelled and userState into the typed args.
                RaiseEvent GetPartsDataLJuneCompleted(Me, New GetPartsDataLJuneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes one string, sent as an element named VRM.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/zFTSRepairTimeTypes", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTimeTypes(ByVal VRM As String) As System.Data.DataSet
            ' A one-element array for the single parameter.
            Dim results() As Object = Me.Invoke("zFTSRepairTimeTypes", New Object() {VRM})
            ' Returns Nothing if no DataSet is in the response.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts zFTSRepairTimeTypes with no userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeTypesAsync(ByVal VRM As String)
            Me.zFTSRepairTimeTypesAsync(VRM, Nothing)
        End Sub

        ''' <summary>
        ''' The outcome is reported only through zFTSRepairTimeTypesCompleted.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeTypesAsync(ByVal VRM As String, ByVal userState As Object)
            ' Caches the zFTSRepairTimeTypes callback on first use.
            If (Me.zFTSRepairTimeTypesOperationCompleted Is Nothing) Then
                Me.zFTSRepairTimeTypesOperationCompleted = AddressOf Me.OnzFTSRepairTimeTypesOperationCompleted
            End If
            ' Same single value as the blocking zFTSRepairTimeTypes.
            Me.InvokeAsync("zFTSRepairTimeTypes", New Object() {VRM}, Me.zFTSRepairTimeTypesOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished zFTSRepairTimeTypes call into its Completed event.
        ''' </summary>
        Private Sub OnzFTSRepairTimeTypesOperationCompleted(ByVal arg As Object)
            ' No handler attached means nothing is raised.
            If (Not (Me.zFTSRepairTimeTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the call's outcome and userState into
                ' zFTSRepairTimeTypesCompletedEventArgs.
                RaiseEvent zFTSRepairTimeTypesCompleted(Me, New zFTSRepairTimeTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Its parameters are spelled Ident and NodeId with capitals, while zFTSGetRepairTimeInfos
        ''' uses ident and nodeId; since XML element names are case-sensitive and come from these
        ''' names, the two methods send differently named elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/zFTSRepairTimeSubNodes", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTimeSubNodes(ByVal Ident As String, ByVal NodeId As String) As System.Data.DataSet
            ' Ident first, NodeId second, matching the signature.
            Dim results() As Object = Me.Invoke("zFTSRepairTimeSubNodes", New Object() {Ident, NodeId})
            ' Returns the DataSet, or Nothing when none is returned.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts zFTSRepairTimeSubNodes with no userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeSubNodesAsync(ByVal Ident As String, ByVal NodeId As String)
            Me.zFTSRepairTimeSubNodesAsync(Ident, NodeId, Nothing)
        End Sub

        ''' <summary>
        ''' The result is delivered only through zFTSRepairTimeSubNodesCompleted.
        ''' </summary>
        Public Overloads Sub zFTSRepairTimeSubNodesAsync(ByVal Ident As String, ByVal NodeId As String, ByVal userState As Object)
            ' Creates the zFTSRepairTimeSubNodes callback once per instance.
            If (Me.zFTSRepairTimeSubNodesOperationCompleted Is Nothing) Then
                Me.zFTSRepairTimeSubNodesOperationCompleted = AddressOf Me.OnzFTSRepairTimeSubNodesOperationCompleted
            End If
            ' Same two values in the same order as the blocking call.
            Me.InvokeAsync("zFTSRepairTimeSubNodes", New Object() {Ident, NodeId}, Me.zFTSRepairTimeSubNodesOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished zFTSRepairTimeSubNodes call into its Completed event.
        ''' </summary>
        Private Sub OnzFTSRepairTimeSubNodesOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.zFTSRepairTimeSubNodesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are carried into the typed args with Results and userState.
                RaiseEvent zFTSRepairTimeSubNodesCompleted(Me, New zFTSRepairTimeSubNodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Lower-case ident and nodeId become the element names in the request, so keep their
        ''' casing as it is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/zFTSGetRepairTimeInfos", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSGetRepairTimeInfos(ByVal ident As String, ByVal nodeId As String) As System.Data.DataSet
            ' ident first, nodeId second, matching the signature.
            Dim results() As Object = Me.Invoke("zFTSGetRepairTimeInfos", New Object() {ident, nodeId})
            ' Returns the response's DataSet, or Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts zFTSGetRepairTimeInfos with no userState.
        ''' </summary>
        Public Overloads Sub zFTSGetRepairTimeInfosAsync(ByVal ident As String, ByVal nodeId As String)
            Me.zFTSGetRepairTimeInfosAsync(ident, nodeId, Nothing)
        End Sub

        ''' <summary>
        ''' The outcome arrives only through zFTSGetRepairTimeInfosCompleted.
        ''' </summary>
        Public Overloads Sub zFTSGetRepairTimeInfosAsync(ByVal ident As String, ByVal nodeId As String, ByVal userState As Object)
            ' Lazily creates the zFTSGetRepairTimeInfos callback.
            If (Me.zFTSGetRepairTimeInfosOperationCompleted Is Nothing) Then
                Me.zFTSGetRepairTimeInfosOperationCompleted = AddressOf Me.OnzFTSGetRepairTimeInfosOperationCompleted
            End If
            ' Same two values as the blocking zFTSGetRepairTimeInfos.
            Me.InvokeAsync("zFTSGetRepairTimeInfos", New Object() {ident, nodeId}, Me.zFTSGetRepairTimeInfosOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished zFTSGetRepairTimeInfos call into its Completed event.
        ''' </summary>
        Private Sub OnzFTSGetRepairTimeInfosOperationCompleted(ByVal arg As Object)
            ' No handler attached means the result is dropped.
            If (Not (Me.zFTSGetRepairTimeInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies Results, Error, Cancelled and userState into the typed args.
                RaiseEvent zFTSGetRepairTimeInfosCompleted(Me, New zFTSGetRepairTimeInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four string parameters, all sent as text, including vrates and LabourRates; any numeric
        ''' formatting of them is the caller's job.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partscatalog.example/services/ACWeb/zFTSRepairTasksWithInfos", RequestNamespace:="https://www.partscatalog.example/services/ACWeb/", ResponseNamespace:="https://www.partscatalog.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function zFTSRepairTasksWithInfos(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String) As System.Data.DataSet
            ' Order is RepID, Nid, vrates, LabourRates, as in the signature.
            Dim results() As Object = Me.Invoke("zFTSRepairTasksWithInfos", New Object() {RepID, Nid, vrates, LabourRates})
            ' Returns Nothing if the service sends no DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Starts zFTSRepairTasksWithInfos with no userState.
        ''' </summary>
        Public Overloads Sub zFTSRepairTasksWithInfosAsync(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String)
            Me.zFTSRepairTasksWithInfosAsync(RepID, Nid, vrates, LabourRates, Nothing)
        End Sub

        ''' <summary>
        ''' The result is delivered only through zFTSRepairTasksWithInfosCompleted.
        ''' </summary>
        Public Overloads Sub zFTSRepairTasksWithInfosAsync(ByVal RepID As String, ByVal Nid As String, ByVal vrates As String, ByVal LabourRates As String, ByVal userState As Object)
            ' Creates the zFTSRepairTasksWithInfos callback once and reuses it.
            If (Me.zFTSRepairTasksWithInfosOperationCompleted Is Nothing) Then
                Me.zFTSRepairTasksWithInfosOperationCompleted = AddressOf Me.OnzFTSRepairTasksWithInfosOperationCompleted
            End If
            ' Same four values in the same order as the blocking zFTSRepairTasksWithInfos.
            Me.InvokeAsync("zFTSRepairTasksWithInfos", New Object() {RepID, Nid, vrates, LabourRates}, Me.zFTSRepairTasksWithInfosOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts the finished zFTSRepairTasksWithInfos call into its Completed event.
        ''' </summary>
        Private Sub OnzFTSRepairTasksWithInfosOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.zFTSRepairTasksWithInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and userState travel with Results, so a handler sees failures
                ' here instead of an exception.
                RaiseEvent zFTSRepairTasksWithInfosCompleted(Me, New zFTSRepairTasksWithInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

    End Class

End Namespace
