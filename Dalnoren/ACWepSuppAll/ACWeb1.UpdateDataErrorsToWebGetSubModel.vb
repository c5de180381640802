' Acts as part of a client proxy for a SOAP web service. Each remote operation has a blocking
' function that hands its arguments to the inherited Invoke and casts the first result, plus a
' pair of Async overloads that start the same call through InvokeAsync. When an asynchronous call
' finishes, a private OnXxxOperationCompleted handler turns the library's InvokeCompletedEventArgs
' into an args object for that operation and raises the matching Completed event. The
' per-operation callback delegate fields and Completed events are shared by every call made on the
' same instance. A caller should attach a Completed handler before the call finishes, because the
' handler list is read only at completion time.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    Partial Public Class ACWeb1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the asynchronous UpdateSuppWeb call. arg is typed Object because
        ''' the callback has the SendOrPostCallback shape, but the base class passes its
        ''' InvokeCompletedEventArgs here.
        ''' </summary>
        Private Sub OnUpdateSuppWebOperationCompleted(ByVal arg As Object)
            ' UpdateSuppWebCompletedEvent is the hidden field Visual Basic generates behind the
            ' UpdateSuppWebCompleted event. It is Nothing while no handler is attached, and the
            ' test skips building an args object that nobody would receive.
            If (Not (Me.UpdateSuppWebCompletedEvent) Is Nothing) Then
                ' The cast holds because the base class hands its own InvokeCompletedEventArgs to
                ' this callback. Calling the handler directly with any other object would throw
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. A failed or
                ' cancelled call therefore still raises the event, and the handler must inspect
                ' Error and Cancelled before trusting any result.
                RaiseEvent UpdateSuppWebCompleted(Me, New UpdateSuppWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute supplies the SOAPAction header and the request and response namespaces.
        ''' With Literal use and Wrapped style, the single prfs argument is serialized as one child
        ''' of an UpdateDataErrors wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpdateDataErrors", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateDataErrors(ByVal prfs As clsDataErrors) As DalnoRenResponse
            ' Invoke finds this method's attribute and parameter list through the name string
            ' passed here, so the string must match the function name exactly. It then serializes
            ' prfs, posts the request and blocks. A server fault is thrown as a SoapException.
            Dim results() As Object = Me.Invoke("UpdateDataErrors", New Object() {prfs})
            ' Element zero of the returned array holds the operation's return value. Any out
            ' parameters would follow it, but this operation has none.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state. A completed event from such
        ''' a call carries no token to tell it apart from other UpdateDataErrors calls.
        ''' </summary>
        Public Overloads Sub UpdateDataErrorsAsync(ByVal prfs As clsDataErrors)
            Me.UpdateDataErrorsAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels with the call and comes back as UserState in the completed event. A
        ''' non-Nothing value must be unique among calls still running on this instance, because the
        ''' base class rejects a duplicate with an ArgumentException.
        ''' </summary>
        Public Overloads Sub UpdateDataErrorsAsync(ByVal prfs As clsDataErrors, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and reused
            ' afterwards, so each operation allocates it at most once per proxy instance.
            If (Me.UpdateDataErrorsOperationCompleted Is Nothing) Then
                Me.UpdateDataErrorsOperationCompleted = AddressOf Me.OnUpdateDataErrorsOperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. The callback is
            ' posted through the synchronization context captured when the call started, so a call
            ' begun on a Windows Forms UI thread raises its completed event on that thread.
            Me.InvokeAsync("UpdateDataErrors", New Object() {prfs}, Me.UpdateDataErrorsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback with the same shape as the UpdateSuppWeb one. Only the event and the
        ''' args type differ.
        ''' </summary>
        Private Sub OnUpdateDataErrorsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateDataErrorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A fresh UpdateDataErrorsCompletedEventArgs is built for every completion, so a
                ' handler may keep a reference to it without a later call overwriting it.
                RaiseEvent UpdateDataErrorsCompleted(Me, New UpdateDataErrorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UpdateVrmErrors sends one clsVrmErrors object and waits for a DalnoRenResponse. Invoke
        ''' blocks the calling thread until the reply arrives or the Timeout property elapses, so
        ''' calling it on the UI thread freezes the form meanwhile.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpdateVrmErrors", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateVrmErrors(ByVal prfs As clsVrmErrors) As DalnoRenResponse
            ' Because Invoke returns only after the reply arrives, the request has already been
            ' serialized by then. The caller may reuse or change the clsVrmErrors instance after
            ' this returns.
            Dim results() As Object = Me.Invoke("UpdateVrmErrors", New Object() {prfs})
            ' The cast passes Nothing through unchanged. If the reply carries no return element,
            ' the caller gets Nothing and must test for it before reading members.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateVrmErrorsAsync(ByVal prfs As clsVrmErrors)
            Me.UpdateVrmErrorsAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Two calls started with Nothing as userState may run at once. Both completions then raise
        ''' UpdateVrmErrorsCompleted and differ only in their results.
        ''' </summary>
        Public Overloads Sub UpdateVrmErrorsAsync(ByVal prfs As clsVrmErrors, ByVal userState As Object)
            If (Me.UpdateVrmErrorsOperationCompleted Is Nothing) Then
                Me.UpdateVrmErrorsOperationCompleted = AddressOf Me.OnUpdateVrmErrorsOperationCompleted
            End If
            ' InvokeAsync looks up the synchronous UpdateVrmErrors function by this name and
            ' serializes with its attribute and parameter list. Renaming or reordering that
            ' function's parameters therefore changes the asynchronous request as well.
            Me.InvokeAsync("UpdateVrmErrors", New Object() {prfs}, Me.UpdateVrmErrorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateVrmErrorsOperationCompleted(ByVal arg As Object)
            ' The event field is read only when the call completes. A handler attached after the
            ' call started but before it finished still receives the result.
            If (Not (Me.UpdateVrmErrorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is the object given to the two-argument overload, or Nothing when the
                ' one-argument overload was used.
                RaiseEvent UpdateVrmErrorsCompleted(Me, New UpdateVrmErrorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action string here becomes the SOAPAction header of every UpdateNote request, both
        ''' synchronous and asynchronous, since the Async overloads resolve to this same function.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpdateNote", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateNote(ByVal prfs As clsNotesUpdate) As DalnoRenResponse
            ' clsNotesUpdate is written with XmlSerializer rules, so only its public fields and
            ' public read-write properties reach the server.
            Dim results() As Object = Me.Invoke("UpdateNote", New Object() {prfs})
            ' A transport failure such as a refused connection or a timeout surfaces as a
            ' WebException from Invoke. This line runs only after a reply was received and parsed.
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpdateNoteAsync(ByVal prfs As clsNotesUpdate)
            Me.UpdateNoteAsync(prfs, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Async overloads return nothing, and the outcome reaches the caller only through
        ''' UpdateNoteCompleted. Calling this with no handler attached discards the reply.
        ''' </summary>
        Public Overloads Sub UpdateNoteAsync(ByVal prfs As clsNotesUpdate, ByVal userState As Object)
            If (Me.UpdateNoteOperationCompleted Is Nothing) Then
                Me.UpdateNoteOperationCompleted = AddressOf Me.OnUpdateNoteOperationCompleted
            End If
            ' Server faults and transport errors are not thrown from here. They arrive in the
            ' Error property of the completion arguments.
            Me.InvokeAsync("UpdateNote", New Object() {prfs}, Me.UpdateNoteOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateNoteOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateNoteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is True when the call was stopped before finishing. The handler should
                ' read neither Error nor the result as meaningful then.
                RaiseEvent UpdateNoteCompleted(Me, New UpdateNoteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' In wrapped literal style each parameter becomes a child element named exactly as the
        ''' parameter, case included. SybemexCode, Br, Mid, ACv, s1 and s2 are therefore wire names and
        ''' must not be renamed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpLog", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpLog(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String) As DalnoRenResponse
            ' The serializer pairs values with element names by position in this array. Swapping
            ' Br and Mid here would send each value under the other's element name.
            Dim results() As Object = Me.Invoke("UpLog", New Object() {SybemexCode, Br, Mid, ACv, s1, s2})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpLogAsync(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String)
            Me.UpLogAsync(SybemexCode, Br, Mid, ACv, s1, s2, Nothing)
        End Sub
        
        ''' <summary>
        ''' A new argument array is built on each call. Since strings are immutable, later changes
        ''' to the caller's variables cannot alter a request already started.
        ''' </summary>
        Public Overloads Sub UpLogAsync(ByVal SybemexCode As String, ByVal Br As String, ByVal Mid As String, ByVal ACv As String, ByVal s1 As String, ByVal s2 As String, ByVal userState As Object)
            If (Me.UpLogOperationCompleted Is Nothing) Then
                Me.UpLogOperationCompleted = AddressOf Me.OnUpLogOperationCompleted
            End If
            ' Same operation name as the synchronous UpLog, so both paths share one attribute, one
            ' namespace and one parameter order.
            Me.InvokeAsync("UpLog", New Object() {SybemexCode, Br, Mid, ACv, s1, s2}, Me.UpLogOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpLogOperationCompleted(ByVal arg As Object)
            ' UpLogCompletedEvent is read without any locking. Attaching and removing handlers on
            ' the thread that receives the posted callback keeps this check consistent.
            If (Not (Me.UpLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the proxy itself as sender, so one handler can serve
                ' several proxy instances and tell them apart.
                RaiseEvent UpLogCompleted(Me, New UpLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UPmsc takes four strings whose element names and order are fixed by the service, as with
        ''' UpLog. The reply is a DalnoRenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPmsc", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPmsc(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String) As DalnoRenResponse
            ' UserName and Password are written as plain element text in the SOAP body, like the
            ' other two strings. The proxy applies no encoding of its own beyond XML escaping.
            Dim results() As Object = Me.Invoke("UPmsc", New Object() {UserName, Password, MAMc, Msc})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPmscAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String)
            Me.UPmscAsync(UserName, Password, MAMc, Msc, Nothing)
        End Sub
        
        ''' <summary>
        ''' With a non-Nothing userState, passing the same object to CancelAsync stops this UPmsc
        ''' call. Its completed event then reports Cancelled as True.
        ''' </summary>
        Public Overloads Sub UPmscAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal Msc As String, ByVal userState As Object)
            If (Me.UPmscOperationCompleted Is Nothing) Then
                Me.UPmscOperationCompleted = AddressOf Me.OnUPmscOperationCompleted
            End If
            ' The four strings keep the order of UPmsc's parameters, the order the serializer
            ' relies on.
            Me.InvokeAsync("UPmsc", New Object() {UserName, Password, MAMc, Msc}, Me.UPmscOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPmscOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPmscCompletedEvent) Is Nothing) Then
                ' The cast to InvokeCompletedEventArgs matches the one in every other completion
                ' handler here, since all share the same callback shape.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPmscCompleted(Me, New UPmscCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UPmsg returns a DataSet, not a DalnoRenResponse. The set is built from the schema and
        ''' data carried in the reply, so its tables and columns depend only on what the server
        ''' sends. A table the server leaves out is simply absent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPmsg", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPmsg(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String) As System.Data.DataSet
            ' Each call deserializes a new DataSet from its own reply. Two calls never share one
            ' instance, and the caller may edit the returned set freely.
            Dim results() As Object = Me.Invoke("UPmsg", New Object() {UserName, Password, Mamc, Msgs, Mammsg})
            ' Code reading this set should look tables up by name and test the set itself for
            ' Nothing, because the cast passes Nothing through unchanged.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub UPmsgAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String)
            Me.UPmsgAsync(UserName, Password, Mamc, Msgs, Mammsg, Nothing)
        End Sub
        
        Public Overloads Sub UPmsgAsync(ByVal UserName As String, ByVal Password As String, ByVal Mamc As String, ByVal Msgs As String, ByVal Mammsg As String, ByVal userState As Object)
            If (Me.UPmsgOperationCompleted Is Nothing) Then
                Me.UPmsgOperationCompleted = AddressOf Me.OnUPmsgOperationCompleted
            End If
            ' Five values are sent in the order UserName, Password, Mamc, Msgs, Mammsg, the same
            ' order as the synchronous UPmsg.
            Me.InvokeAsync("UPmsg", New Object() {UserName, Password, Mamc, Msgs, Mammsg}, Me.UPmsgOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPmsgOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPmsgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet inside invokeArgs.Results is handed over as it is, so the handler
                ' receives the instance the deserializer built.
                RaiseEvent UPmsgCompleted(Me, New UPmsgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SybemexCode is spelt here as in UpLog, while UPmsc and UpTm use MAMc and UPmsg uses Mamc.
        ''' Each spelling is the element name its own operation expects, so they must not be made
        ''' consistent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPPW", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPPW(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String) As DalnoRenResponse
            ' The proxy adds no checks of its own on the four strings. Whether the change
            ' succeeded is known only from the DalnoRenResponse returned.
            Dim results() As Object = Me.Invoke("UPPW", New Object() {UserName, Password, SybemexCode, NPW})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPPWAsync(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String)
            Me.UPPWAsync(UserName, Password, SybemexCode, NPW, Nothing)
        End Sub
        
        Public Overloads Sub UPPWAsync(ByVal UserName As String, ByVal Password As String, ByVal SybemexCode As String, ByVal NPW As String, ByVal userState As Object)
            If (Me.UPPWOperationCompleted Is Nothing) Then
                Me.UPPWOperationCompleted = AddressOf Me.OnUPPWOperationCompleted
            End If
            ' NPW is the last value sent, after UserName, Password and SybemexCode.
            Me.InvokeAsync("UPPW", New Object() {UserName, Password, SybemexCode, NPW}, Me.UPPWOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPPWOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPPWCompletedEvent) Is Nothing) Then
                ' Raising the event on the captured context lets a UI handler update controls
                ' directly, provided the call was started from the UI thread.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPPWCompleted(Me, New UPPWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UPQuery and UPvrmQ take the same four parameters under the same names. Only the
        ''' operation name string and the SOAPAction tell the two remote operations apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPQuery", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPQuery(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String) As DalnoRenResponse
            ' Copying this line for a new operation requires changing the name string as well.
            ' With the wrong string, Invoke would bind to another function's attribute.
            Dim results() As Object = Me.Invoke("UPQuery", New Object() {UserName, Password, Nid, MAMr})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String)
            Me.UPQueryAsync(UserName, Password, Nid, MAMr, Nothing)
        End Sub
        
        Public Overloads Sub UPQueryAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String, ByVal userState As Object)
            If (Me.UPQueryOperationCompleted Is Nothing) Then
                Me.UPQueryOperationCompleted = AddressOf Me.OnUPQueryOperationCompleted
            End If
            ' Nid and MAMr follow UserName and Password, matching the declared parameter order.
            Me.InvokeAsync("UPQuery", New Object() {UserName, Password, Nid, MAMr}, Me.UPQueryOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPQueryOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPQueryCompletedEvent) Is Nothing) Then
                ' The completed args are built only when a handler exists, so an unobserved
                ' UPQuery completion costs no allocation here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPQueryCompleted(Me, New UPQueryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UpSINF follows the same single-object pattern with clsSupUpdate. Its result is a
        ''' DalnoRenResponse, and a fault arrives as an exception rather than as a response value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpSINF", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpSINF(ByVal prfs As clsSupUpdate) As DalnoRenResponse
            ' clsSupUpdate travels as a single element named prfs inside the UpSINF wrapper
            ' element.
            Dim results() As Object = Me.Invoke("UpSINF", New Object() {prfs})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpSINFAsync(ByVal prfs As clsSupUpdate)
            Me.UpSINFAsync(prfs, Nothing)
        End Sub
        
        Public Overloads Sub UpSINFAsync(ByVal prfs As clsSupUpdate, ByVal userState As Object)
            ' The delegate stored here stays attached to this instance, so every later UpSINF call
            ' reuses it.
            If (Me.UpSINFOperationCompleted Is Nothing) Then
                Me.UpSINFOperationCompleted = AddressOf Me.OnUpSINFOperationCompleted
            End If
            Me.InvokeAsync("UpSINF", New Object() {prfs}, Me.UpSINFOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpSINFOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpSINFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler sees Error set when the service replied with a fault, matching the
                ' exception the synchronous UpSINF would have thrown.
                RaiseEvent UpSINFCompleted(Me, New UpSINFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UpTm sends no UserName or Password, unlike UPmsc, UPmsg and UPPW. Only MAMc, Tm and Mchn
        ''' reach the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpTm", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpTm(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String) As DalnoRenResponse
            ' Tm is passed as a string, so the caller decides its text format. The proxy performs
            ' no conversion or validation.
            Dim results() As Object = Me.Invoke("UpTm", New Object() {MAMc, Tm, Mchn})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpTmAsync(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String)
            Me.UpTmAsync(MAMc, Tm, Mchn, Nothing)
        End Sub
        
        Public Overloads Sub UpTmAsync(ByVal MAMc As String, ByVal Tm As String, ByVal Mchn As String, ByVal userState As Object)
            If (Me.UpTmOperationCompleted Is Nothing) Then
                Me.UpTmOperationCompleted = AddressOf Me.OnUpTmOperationCompleted
            End If
            ' The three values go out in the order MAMc, Tm, Mchn.
            Me.InvokeAsync("UpTm", New Object() {MAMc, Tm, Mchn}, Me.UpTmOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpTmOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpTmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UpTmCompletedEventArgs receives the whole Results array, with the response at
                ' index zero as in the synchronous path.
                RaiseEvent UpTmCompleted(Me, New UpTmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UpVrm sends just two strings, Br and VRM, with no credentials.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpVrm", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpVrm(ByVal Br As String, ByVal VRM As String) As DalnoRenResponse
            ' Both values become children of an UpVrm wrapper element, Br first.
            Dim results() As Object = Me.Invoke("UpVrm", New Object() {Br, VRM})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpVrmAsync(ByVal Br As String, ByVal VRM As String)
            Me.UpVrmAsync(Br, VRM, Nothing)
        End Sub
        
        Public Overloads Sub UpVrmAsync(ByVal Br As String, ByVal VRM As String, ByVal userState As Object)
            If (Me.UpVrmOperationCompleted Is Nothing) Then
                Me.UpVrmOperationCompleted = AddressOf Me.OnUpVrmOperationCompleted
            End If
            ' The user state is forwarded unchanged and returns in UpVrmCompletedEventArgs.
            Me.InvokeAsync("UpVrm", New Object() {Br, VRM}, Me.UpVrmOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpVrmOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpVrmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpVrmCompleted(Me, New UpVrmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UpVRMerr carries six strings: UserName, Password and MAMc first, then VRM, Uc and Cdets.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UpVRMerr", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpVRMerr(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String) As DalnoRenResponse
            Dim results() As Object = Me.Invoke("UpVRMerr", New Object() {UserName, Password, MAMc, VRM, Uc, Cdets})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UpVRMerrAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String)
            Me.UpVRMerrAsync(UserName, Password, MAMc, VRM, Uc, Cdets, Nothing)
        End Sub
        
        ''' <summary>
        ''' Only this overload accepts a userState. The shorter overload exists to supply Nothing
        ''' for it.
        ''' </summary>
        Public Overloads Sub UpVRMerrAsync(ByVal UserName As String, ByVal Password As String, ByVal MAMc As String, ByVal VRM As String, ByVal Uc As String, ByVal Cdets As String, ByVal userState As Object)
            If (Me.UpVRMerrOperationCompleted Is Nothing) Then
                Me.UpVRMerrOperationCompleted = AddressOf Me.OnUpVRMerrOperationCompleted
            End If
            ' The array mirrors the six parameters of the synchronous UpVRMerr one for one.
            Me.InvokeAsync("UpVRMerr", New Object() {UserName, Password, MAMc, VRM, Uc, Cdets}, Me.UpVRMerrOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpVRMerrOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpVRMerrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler shared between UpVRMerr and other operations can tell the source by
                ' the args type it receives.
                RaiseEvent UpVRMerrCompleted(Me, New UpVRMerrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UPvrmQ", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UPvrmQ(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String) As DalnoRenResponse
            ' Invoke looks up the UPvrmQ function here, not UPQuery, even though their signatures
            ' match. Each keeps its own attribute and action.
            Dim results() As Object = Me.Invoke("UPvrmQ", New Object() {UserName, Password, Nid, MAMr})
            Return CType(results(0),DalnoRenResponse)
        End Function
        
        Public Overloads Sub UPvrmQAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String)
            Me.UPvrmQAsync(UserName, Password, Nid, MAMr, Nothing)
        End Sub
        
        Public Overloads Sub UPvrmQAsync(ByVal UserName As String, ByVal Password As String, ByVal Nid As String, ByVal MAMr As String, ByVal userState As Object)
            If (Me.UPvrmQOperationCompleted Is Nothing) Then
                Me.UPvrmQOperationCompleted = AddressOf Me.OnUPvrmQOperationCompleted
            End If
            ' Starting UPvrmQ and UPQuery at the same moment is allowed even with equal user
            ' states on different proxies. Uniqueness is checked only within one instance.
            Me.InvokeAsync("UPvrmQ", New Object() {UserName, Password, Nid, MAMr}, Me.UPvrmQOperationCompleted, userState)
        End Sub
        
        Private Sub OnUPvrmQOperationCompleted(ByVal arg As Object)
            If (Not (Me.UPvrmQCompletedEvent) Is Nothing) Then
                ' UPvrmQCompletedEventArgs receives the same four pieces of completion data as
                ' every other args type here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UPvrmQCompleted(Me, New UPvrmQCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UseUniPart returns a DataSet for one SybemexCode. As with UPmsg, the shape of the set comes
        ''' entirely from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/UseUniPart", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UseUniPart(ByVal SybemexCode As String) As System.Data.DataSet
            ' The whole DataSet arrives in one reply and is deserialized in full before this
            ' returns, so a large set is held in memory at once.
            Dim results() As Object = Me.Invoke("UseUniPart", New Object() {SybemexCode})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub UseUniPartAsync(ByVal SybemexCode As String)
            Me.UseUniPartAsync(SybemexCode, Nothing)
        End Sub
        
        Public Overloads Sub UseUniPartAsync(ByVal SybemexCode As String, ByVal userState As Object)
            If (Me.UseUniPartOperationCompleted Is Nothing) Then
                Me.UseUniPartOperationCompleted = AddressOf Me.OnUseUniPartOperationCompleted
            End If
            ' SybemexCode is the single value sent, wrapped in a UseUniPart element.
            Me.InvokeAsync("UseUniPart", New Object() {SybemexCode}, Me.UseUniPartOperationCompleted, userState)
        End Sub
        
        Private Sub OnUseUniPartOperationCompleted(ByVal arg As Object)
            If (Not (Me.UseUniPartCompletedEvent) Is Nothing) Then
                ' The DataSet built from the asynchronous reply reaches the handler inside
                ' UseUniPartCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UseUniPartCompleted(Me, New UseUniPartCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' WebGetMfg takes no parameters, so the request body is just an empty WebGetMfg wrapper
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/WebGetMfg", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetMfg() As System.Data.DataSet
            ' New Object(-1) {} declares an array whose upper bound is -1, which gives zero
            ' elements. This tells Invoke there is nothing to serialize.
            Dim results() As Object = Me.Invoke("WebGetMfg", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub WebGetMfgAsync()
            ' With Nothing as the state, two WebGetMfg calls started this way cannot be told apart
            ' by their completed events.
            Me.WebGetMfgAsync(Nothing)
        End Sub
        
        Public Overloads Sub WebGetMfgAsync(ByVal userState As Object)
            If (Me.WebGetMfgOperationCompleted Is Nothing) Then
                Me.WebGetMfgOperationCompleted = AddressOf Me.OnWebGetMfgOperationCompleted
            End If
            ' The same zero-length array is used for the asynchronous request, matching the empty
            ' parameter list of WebGetMfg.
            Me.InvokeAsync("WebGetMfg", New Object(-1) {}, Me.WebGetMfgOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetMfgOperationCompleted(ByVal arg As Object)
            If (Not (Me.WebGetMfgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the DataSet only when neither Error nor Cancelled is set.
                RaiseEvent WebGetMfgCompleted(Me, New WebGetMfgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameters grow across the three DataSet lookups: none for WebGetMfg, Manuf for
        ''' WebGetModel, and Manuf with Model for WebGetSubModel.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/WebGetModel", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetModel(ByVal Manuf As String) As System.Data.DataSet
            ' Manuf is sent exactly as given. The proxy neither trims nor changes its case.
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
            ' Manuf is the only value in the array, under the element name Manuf.
            Me.InvokeAsync("WebGetModel", New Object() {Manuf}, Me.WebGetModelOperationCompleted, userState)
        End Sub
        
        Private Sub OnWebGetModelOperationCompleted(ByVal arg As Object)
            If (Not (Me.WebGetModelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' WebGetModelCompletedEventArgs is created per completion, like the other args
                ' types.
                RaiseEvent WebGetModelCompleted(Me, New WebGetModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.partsdata.example/services/ACWeb/WebGetSubModel", RequestNamespace:="https://www.partsdata.example/services/ACWeb/", ResponseNamespace:="https://www.partsdata.example/services/ACWeb/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WebGetSubModel(ByVal Manuf As String, ByVal Model As String) As System.Data.DataSet
            ' Manuf comes before Model in the array, matching the parameter order. Swapping them
            ' would send the manufacturer under the Model element name.
            Dim results() As Object = Me.Invoke("WebGetSubModel", New Object() {Manuf, Model})
            ' As with the other DataSet operations, the cast yields Nothing if the reply holds no
            ' return element.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts WebGetSubModel without a user state. The result arrives only through the
        ''' completed event.
        ''' </summary>
        Public Overloads Sub WebGetSubModelAsync(ByVal Manuf As String, ByVal Model As String)
            ' Forwards both strings unchanged and supplies Nothing for the user state.
            Me.WebGetSubModelAsync(Manuf, Model, Nothing)
        End Sub
        
    End Class
    
End Namespace
